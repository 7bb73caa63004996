Imports DalnoLix.Entity

''' <summary>
''' A gauge read over Modbus. Its Modbus items (TM_ModbusRequest_Config rows of this gauge) are
''' held by its own content manager: a separate device is polled with its own commands
''' (createNextCommand), otherwise the protocol imports the items and polls them itself.
''' </summary>
Public MustInherit Class GaugeModbusBase
    Inherits GaugeBase
    Implements IModbusDevice

    Public mContentManager As ModbusContentManager

    Public Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)
        MyBase.New(pConfig, pData)
    End Sub

    ''' <summary>
    ''' The gauge's protocol as the Modbus protocol it is, which takes its read and write requests.
    ''' </summary>
    Public Shadows ReadOnly Property mContextProtocol As ProtocolModbusBase
        Get
            Return TryCast(MyBase.mContextProtocol, ProtocolModbusBase)
        End Get
    End Property

    Public Overrides Function init() As HandleResult
        mContentManager = New ModbusContentManager(Me)
        loadModbusItem()
        Return MyBase.init()
    End Function

    Public Overrides Function start() As SuccessFailResult
        Dim sResult As SuccessFailResult = mContentManager.start()
        If sResult.mResult = EMSuccessFail.resultFail Then Return sResult
        Return MyBase.start()
    End Function

    ''' <summary>
    ''' Loads this gauge's Modbus items.
    ''' </summary>
    Protected Overridable Sub loadModbusItem()
        Using rDB As New TM_ModbusRequestDA()
            mContentManager.addModbusItem(rDB.getListByObject(mGID))
        End Using
    End Sub

    ''' <summary>
    ''' Marks every value of pDataType that has a status manager (getStatusManager) as disabled.
    ''' </summary>
    Protected Sub disableAllGaugeDataField(ByVal pDataType As Type)
        For Each vProperty In pDataType.GetProperties()
            Dim vStatus = getStatusManager(vProperty)
            If vStatus IsNot Nothing Then vStatus.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.disable)
        Next
    End Sub

    ''' <summary>
    ''' Clears the disabled mark of the values that a Modbus item reads.
    ''' </summary>
    Protected Sub enableModbusItemDataField(ByVal pItems As List(Of ModbusItem), ByVal pDataType As Type)
        If pItems Is Nothing Then Return
        For Each vItem In pItems
            If String.IsNullOrEmpty(vItem.mModbusField) Then Continue For
            Dim vProperty = pDataType.GetProperty(vItem.mModbusField)
            If vProperty Is Nothing Then Continue For
            Dim vStatus = getStatusManager(vProperty)
            If vStatus IsNot Nothing Then vStatus.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.disable)
        Next
    End Sub

    Private Function getStatusManager(ByVal pProperty As System.Reflection.PropertyInfo) As DalnoLix.ShareModule.DataStatusManage
        ' The status manager named by the property's ATStatusXValue attribute, otherwise the one the gauge
        ' data names after the property (fLevel -> fLevelStatusX).
        Dim vAttr = CType(Attribute.GetCustomAttribute(pProperty, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)
        Dim vName As String = If(vAttr Is Nothing OrElse String.IsNullOrEmpty(vAttr.mStatusXName), pProperty.Name & "StatusX", vAttr.mStatusXName)
        Dim vField = mData.GetType.GetField(vName)
        If vField IsNot Nothing Then Return TryCast(vField.GetValue(mData), DalnoLix.ShareModule.DataStatusManage)
        Dim vStatusProperty = mData.GetType.GetProperty(vName)
        If vStatusProperty IsNot Nothing Then Return TryCast(vStatusProperty.GetValue(mData, Nothing), DalnoLix.ShareModule.DataStatusManage)
        Return Nothing
    End Function

    ''' <summary>
    ''' The next read command of this gauge's items, filled into pPacket by the content manager.
    ''' </summary>
    Protected Function getNextCommand(ByVal pPacket As PacketModbusRequestBase) As PacketModbusRequestBase
        Dim getResult As SuccessFailResult(Of PacketModbusRequestBase) = mContentManager.getNextCommand(pPacket)
        If getResult.mResult = EMSuccessFail.resultSuccess Then Return getResult.mValue
        Return Nothing
    End Function

    Public Function createWriteCommand(ByVal pModbusDevice As IModbusDevice, ByVal pFunction As EMModbusFunction, ByVal pField As String) As PacketModbusRequestBase
        Return mContentManager.createWriteCommand(pModbusDevice, pFunction, pField)
    End Function

    Public Function getNextCommandForName(ByVal pCommandName As String, ByVal pItemIndex As ModbusItemIndex, ByRef pFirst As Boolean, ByRef pFirstBeginIndex As Integer, Optional ByVal pReadItemCount As Integer = 0) As SuccessFailResult(Of PacketModbusRequestBase)
        Return mContentManager.getNextCommandForName(pCommandName, pItemIndex, pFirst, pFirstBeginIndex, pReadItemCount)
    End Function

    ''' <summary>
    ''' Whether one of this gauge's Modbus items reads the value (see ModbusContentManager).
    ''' </summary>
    Public Overrides Function haveGaugeValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType) As Boolean
        If mContentManager Is Nothing Then Return False
        Return mContentManager.haveGaugeValue(pGaugeValueType)
    End Function

    ''' <summary>
    ''' A Modbus item read back (handed over as the received value's additional data) is stored into
    ''' the gauge data of this gauge's type; every other value goes the common way.
    ''' </summary>
    Public Overrides Function receiveValueCallCenter(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult
        If TypeOf e.mAdditionalData Is ModbusItem Then
            Return receiveValueForType(mData.GetType, DirectCast(e.mAdditionalData, ModbusItem))
        End If
        Return MyBase.receiveValueCallCenter(e)
    End Function

    ''' <summary>
    ''' Stores the value of pItem into the property of pType that its field (mModbusField) names: a
    ''' value with a status manager through the manager (a manual or frozen value stays), P1/P2 as
    ''' pressures, others as they are; a stored value is raised as received.
    ''' </summary>
    Public Function receiveValueForType(ByVal pType As Type, ByVal pItem As ModbusItem) As SuccessFailResult
        If pItem Is Nothing Then Return SuccessFailResult.createFailResult("Modbus返回数据对像为空")
        Dim re = DalnoLix.Entity.GaugeDataAttribute.searchAndHandleGaugeDataType(pType, pItem.mModbusField, New Object() {pItem}, AddressOf receiveValueForTypeSecond)
        Return New SuccessFailResult(re.mResult, re.mInfo)
    End Function

    Private Function receiveValueForTypeSecond(ByVal pType As Type, ByVal pProperty As Reflection.PropertyInfo, ByVal pGaugeAttr As DalnoLix.Entity.GaugeDataAttribute, ByVal pUserValue() As Object) As ProcessResult
        Dim vItem = TryCast(pUserValue(0), ModbusItem)
        If vItem Is Nothing OrElse pGaugeAttr Is Nothing Then Return ProcessResult.mContinueResult
        If vItem.mReadValue Is Nothing OrElse Not IsNumeric(vItem.mReadValue) Then Return ProcessResult.mContinueResult
        Dim vValue As Double = Convert.ToDouble(vItem.mReadValue)
        If pGaugeAttr.mValueType = DalnoLix.ShareModule.EnumGaugeValueType.PositionP1 Then
            setP1(vValue, "", DalnoLix.ShareModule.EnumGaugeValueType.PositionP1)
        ElseIf pGaugeAttr.mValueType = DalnoLix.ShareModule.EnumGaugeValueType.PositionP2 Then
            setP2(vValue, "", DalnoLix.ShareModule.EnumGaugeValueType.PositionP2)
        Else
            Dim vStatus = getStatusManager(pProperty)
            If vStatus IsNot Nothing Then
                If vStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) OrElse vStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
                    Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "状态为手工或冻结")
                End If
                vStatus.setActiveAndValue(mData, pProperty, vItem.mReadValue)
            Else
                PropertyInfoHelper.writePropertyValue(pProperty, mData, vItem.mReadValue, Nothing)
            End If
        End If
        If pGaugeAttr.mValueType <> DalnoLix.ShareModule.EnumGaugeValueType.None Then raiseEventValueReceivedHandler(pGaugeAttr.mValueType, CDec(vValue))
        Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, pGaugeAttr.mValueType.ToString)
    End Function

    Private _BatchPackets As New Queue(Of PacketModbusRequestBase)

    ''' <summary>
    ''' Queues a write of pValue to the item of pField for one batch (requestWriteBatch); pFirst starts a new batch.
    ''' </summary>
    Protected Sub addBatchPacket(ByVal pFunction As EMModbusFunction, ByVal pField As String, ByVal pValue As Object, ByVal pFirst As Boolean)
        If pFirst Then _BatchPackets = New Queue(Of PacketModbusRequestBase)
        Dim vRequest As PacketModbusRequestBase = If(mIsSeparateDevice, createWriteCommand(Me, pFunction, pField), createWriteCommand(mContextProtocol, pFunction, pField))
        If vRequest Is Nothing Then Return
        vRequest.mValue = pValue
        _BatchPackets.Enqueue(vRequest)
    End Sub

    ''' <summary>
    ''' The batch queued by addBatchPacket (a new batch starts after it).
    ''' </summary>
    Protected Function getBatchPacket() As Queue(Of PacketModbusRequestBase)
        Dim vBatch = _BatchPackets
        _BatchPackets = New Queue(Of PacketModbusRequestBase)
        Return vBatch
    End Function

    Private ReadOnly _ExtendControllers As New Dictionary(Of String, IModbusExtendController)

    ''' <summary>
    ''' The extend controller of this gauge for pKey (its modbusExtendClass, e.g. the shell temperature):
    ''' made once, as the Modbus gauge dialog makes them (bound to the tank or to the gauge), and run;
    ''' Nothing when no controller has that key or it does not run.
    ''' </summary>
    Public Function getExtendByKey(ByVal pKey As String) As IModbusExtendController
        SyncLock _ExtendControllers
            If _ExtendControllers.ContainsKey(pKey) Then Return _ExtendControllers(pKey)
            For Each vType In Reflection.Assembly.GetExecutingAssembly.GetTypes
                If Not vType.IsClass OrElse vType.IsAbstract OrElse vType.GetInterface("IModbusExtendController") Is Nothing Then Continue For
                Dim vController As IModbusExtendController = Activator.CreateInstance(vType)
                If vController.modbusExtendClass <> pKey Then Continue For
                If vController.bindByTank Then
                    vController.initByTankGID(mConfig.fTankGID)
                Else
                    vController.initByGaugeGID(mGID)
                End If
                If vController.run().mResult <> EMSuccessFail.resultSuccess Then Return Nothing
                _ExtendControllers(pKey) = vController
                Return vController
            Next
        End SyncLock
        Return Nothing
    End Function

    Public Overrides Sub act()
    End Sub

#Region " IModbusDevice "
    Public MustOverride Function createNextCommand() As PacketRequestBase Implements IModbusDevice.createNextCommand
    Public MustOverride Function getEmptyCommand() As PacketRequestBase Implements IModbusDevice.getEmptyCommand

    Public Function getDeviceName() As String Implements IModbusDevice.getDeviceName
        Return mGaugeName
    End Function

    Public Function getDeviceAddress() As UShort Implements IModbusDevice.getDeviceAddress
        Return CUShort(mAddress)
    End Function

    Public Function getDeviceDataType() As Type Implements IModbusDevice.getDeviceDataType
        Return mData.GetType
    End Function

    Public Function getCommConfig() As DalnoLix.Entity.Config_Communication Implements IModbusDevice.getCommConfig
        Return mCommConfig
    End Function

    Public Function handlerReadCommandReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerReadCommandReturn
        If pPacketResponse Is Nothing Then Return SuccessFailResult.mDoNothingResult
        Return mContentManager.handlerReadCommandReturn(Me, pPacketResponse, AddressOf callParse).getSelf()
    End Function

    Private Function callParse(ByVal pModbusItem As ModbusItem) As SuccessFailResult(Of GaugeBase)
        Return receiveValue(pModbusItem).toSuccessFailResult(CType(Me, GaugeBase))
    End Function

    Public Function handlerWriteCommandReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerWriteCommandReturn
        If pPacketResponse Is Nothing Then Return SuccessFailResult.mDoNothingResult
        Return mContentManager.handlerWriteCommandReturn(Me, pPacketResponse).getSelf()
    End Function

    Public Function handlerExceptionReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerExceptionReturn
        If pPacketResponse Is Nothing Then Return SuccessFailResult.mDoNothingResult
        Return mContentManager.handlerExceptionReturn(Me, pPacketResponse).getSelf()
    End Function
#End Region

End Class
