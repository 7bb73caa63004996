' Answers Modbus read requests from a table of export mappings. ModbusRequestHandler.init loads
' the mapping rows, keyed by register address, and expands repeated rows into extra addresses. For
' each requested register, requestValue then finds the row, reads the tank or gauge field through
' reflection, applies range and missing-value handling and scaling, and appends the result to the
' packet. The handler must be constructed with its ModbusExport and then initialised before
' requests return values. ModbusProtocolBase is the abstract base for the protocol classes: it
' holds the communication config, unit address, timer and receive buffer, and offers a static
' value-to-bytes converter.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.TankMonitor
Imports System.Threading
Imports System.Timers

Public Class ModbusRequestHandler
    Implements IDisposable
    ''' <summary>
    ''' 陣列長度1025+1 Size Base Zero. 
    ''' 資料從1開始算，0不使用，資料範圍實際上為0-1023
    ''' 
    ''' functionCode	DataAddress 	DalnoLix	            ABBMeter	AdvanceMeter1	AdvanceMeter2	AutometMeter
    ''' 3	        1000 - 1015 	所有單精度浮點數	所有單精度浮點數	所有單精度浮點數	所有單精度浮點數	所有單精度浮點數
    ''' 3	        1016 - 1023 	所有雙精度浮點數	所有雙精度浮點數	所有雙精度浮點數	所有雙精度浮點數	所有雙精度浮點數
    ''' 4	        1000 - 1004 	所有短整數	        所有短整數	        所有短整數	        所有短整數	        所有短整數
    ''' 4	        1005 - 1023 	無	                所有短整數	        所有短整數	        所有短整數	        所有短整數
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private _syncLock As New Object
    ''' <summary>
    ''' Mapping rows keyed by the register address that requestValue computes with
    ''' getRealBeginAddress. This stays Nothing until init succeeds, and requestValue returns
    ''' DoNothing in that case. Dispose clears the list and releases it.
    ''' </summary>
    Private _ConfigModbusExportList As SortedList(Of Integer, ETConfigModbusExport)
    ''' <summary>
    ''' Owning export object. requestValue checks its isPause flag and its mManager.mHalt flag, and
    ''' the value path reads mManager.mManager for the tank farm and the export data mode.
    ''' </summary>
    Public mManager As ModbusExport

    ''' <summary>
    ''' 讀取應更新的資料。
    ''' DalnoLix 為 0-???
    ''' </summary>
    ''' <param name="pProtocol"></param>
    ''' <param name="pPacket"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function requestValue(ByVal pProtocol As ModbusProtocolBase, ByVal pPacket As PacketModbusBase) As SuccessFailResult

        ' Both arguments are required: getRealBeginAddress reads the protocol's config, and the
        ' packet supplies the range and the result list.
        If pProtocol Is Nothing OrElse pPacket Is Nothing Then
            Return SuccessFailResult.createFail(String.Format(My.Resources.rCannotEmptyObjectFmt2, "pProtocol or pPacket", "{DBAD1661-3242-4E11-B0DB-5C543E1BDA5F}"))
        End If

        ' While the hub is cancelled or in an unknown state, or the export is paused or halted, no
        ' values are read and the DoNothing result is marked setNextEnd.
        If MyHub.canRun.isCancelOrUnknown OrElse Me.mManager.isPause OrElse Me.mManager.mManager.mHalt Then
            Return SuccessFailResult.createDoNothing(String.Format(My.Resources.rCannotEmptyObjectFmt2, "pProtocol", "{DBAD1661-3242-4E11-B0DB-5C543E1BDA5F}")).setNextEnd
        End If

        Try
            ' The lock serialises concurrent requests, so each packet's mResValues is built in one
            ' uninterrupted pass over the mapping list.
            SyncLock _syncLock
                If _ConfigModbusExportList Is Nothing Then
                    Return SuccessFailResult.createDoNothing(My.Resources.rFailedModbusOutputModuleInit)
                End If
                ' The result list is rebuilt for every request. Entries are appended in address
                ' order: one per mapped value, plus one placeholder for each unmapped register.
                pPacket.mResValues.Clear()
                Dim iObject As Object = Nothing
                ' The end bound is exclusive (mEnd - 1), and i is also advanced inside the loop to
                ' skip registers that a multi-register value already fills.
                For i = pPacket.mBegin To pPacket.mEnd - 1
                    ' With the +1 rule, a request for protocol register 999 looks up mapping key
                    ' 1000. With valueAddressBeginZero it looks up 999.
                    Dim iAddress = getRealBeginAddress(pProtocol, i)
                    If _ConfigModbusExportList.ContainsKey(iAddress) = False Then
                        ' An unmapped register still gets an entry: a Nothing config with a UInt16
                        ' zero, so the response keeps one register per unmapped address.
                        pPacket.mResValues.Add(New TwoParameter(Of ETConfigModbusExport, Object)(Nothing, Convert.ToUInt16(0)))
                        Continue For
                    End If
                    Dim cfg As ETConfigModbusExport = _ConfigModbusExportList(iAddress)
                    ' If the value obtained is Nothing, the request ends with DoNothing for this
                    ' address, and the entries already appended stay in mResValues.
                    iObject = getObject(cfg).throwIfFalseOrNothing.mValue
                    If iObject Is Nothing Then
                        Return SuccessFailResult.createDoNothing(String.Format(My.Resources.rAddressBitCannotObtainDataFmt, iAddress))
                    Else
                        pPacket.mResValues.Add(New TwoParameter(Of ETConfigModbusExport, Object)(cfg, iObject))
                        Try
                            'Skip 多的測點
                            ' A UInt16 value fills one register, whatever fDataType says.
                            If iObject.GetType Is GetType(UInt16) Then Exit Try
                            ' The data type decides how many extra registers the value takes, and
                            ' the loop's own Next adds one more. Int and Float therefore span 2
                            ' registers, and Double spans 4. For example, a Double at i = 1016
                            ' sets i to 1019, and Next moves on to 1020. Other types add nothing,
                            ' and a failed Enum.Parse is swallowed by the inner Catch, leaving i
                            ' unchanged.
                            Select Case CType([Enum].Parse(GetType(EMModbusDataType), CInt(cfg.fDataType)), EMModbusDataType)
                                Case EMModbusDataType.Int, EMModbusDataType.UnsignedInt
                                    '指標只要加1
                                    i += 1
                                Case EMModbusDataType.Float, EMModbusDataType.ReverseFloat
                                    '指標只要加1
                                    i += 1
                                Case EMModbusDataType.Double, EMModbusDataType.ReverseDouble
                                    '指標只要加3
                                    i += 3
                            End Select
                        Catch ex As Exception
                            'Do nothing
                        End Try
                    End If
                Next
            End SyncLock
            ' Reached only when every register in the range produced an entry.
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Modbus的起始與實際Register可能有落差。產生的Address為與實際Register對應地址，而非頁面上顯示地址。
    ''' 故指標值需要由產生的Address轉換，須考慮補1的規則。補1規則為，基本上呈現使用者的Address都會補1，
    ''' 但如果CIU 設定值勾選「資料位址從0開始」，則不補1（也就是說直接以真實指標對照contact）。
    ''' </summary>
    ''' <param name="pProtocol"></param>
    ''' <param name="pAddress"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function getRealBeginAddress(ByVal pProtocol As ModbusProtocolBase, ByVal pAddress As Integer) As Integer
        ' mExtend is read as the CIU config. When it is Nothing, the default +1 shift applies.
        Dim pConfig As DalnoLix.Entity.IModbusCIUBaseConfig = pProtocol.mCommConfig.mExtend
        If pConfig Is Nothing Then
            Return pAddress + 1
        Else
            If pConfig.valueAddressBeginZero Then
                Return pAddress
            Else
                Return pAddress + 1
            End If
        End If
    End Function


    ''' <summary>
    ''' Builds the value for one row in stages. getFieldValue supplies the raw value. A missing or
    ''' out-of-range value goes to returnObjectAbnormal. Otherwise the value is clamped to
    ''' fMin..fMax and shaped by the export data mode: standard uses the row's data type, Int16Mode
    ''' scales to UInt16, and any other mode gives DoNothing.
    ''' </summary>
    Private Function getObject(pRow As ETConfigModbusExport) As SuccessFailResult(Of Object)
        Try
            Dim iValue As SuccessFailResult(Of Object) = Me.getFieldValue(pRow).throwIfFalse
            ' Results marked isEndNext pass through untouched, so the caller sees that marker.
            If iValue.isEndNext Then Return iValue
            If iValue.isNothing OrElse iValue.mValue Is Nothing Then
                Return returnObjectAbnormal(pRow)
            Else
                ' Every field value is converted to Double, so all numeric field types share one
                ' clamping and scaling path.
                Dim tValue As Double = Convert.ToDouble(iValue.mValue)
                If ModbusExport.checkValueOverCore(tValue, pRow) Then
                    ' Out-of-range or missing values go through returnObjectAbnormal in every
                    ' mode, so they follow fDataType even in Int16Mode.
                    Return returnObjectAbnormal(pRow)
                Else
                    ' The clamp is a second guard after checkValueOverCore. With fMin 0 and fMax
                    ' 100, a value of 105 that was not flagged becomes 100.
                    If tValue < pRow.fMin Then tValue = pRow.fMin
                    If tValue > pRow.fMax Then tValue = pRow.fMax
                End If
                If mManager.mManager.mProperty.mModusExportDataMode = EMModbusExportDataMode.standard Then
                    Return SuccessFailResult(Of Object).createSuccess(getObjectByDataType(tValue, pRow))
                ElseIf mManager.mManager.mProperty.mModusExportDataMode = EMModbusExportDataMode.Int16Mode Then
                    ' Equal bounds would make the scaling divide by zero, so no value is produced.
                    If pRow.fMax = pRow.fMin Then Return SuccessFailResult(Of Object).mDoNothing
                    ' Int16Mode maps the clamped value onto the full UInt16 range and ignores
                    ' fDataType. For example, fMin 0, fMax 20 and value 5 give 0.25 * 65535 =
                    ' 16383.75, floored to 16383. Clamping keeps the ratio within 0..1, so the
                    ' conversion cannot overflow.
                    Return SuccessFailResult(Of Object).createSuccess(Convert.ToUInt16(Math.Floor(((tValue - pRow.fMin) / (pRow.fMax - pRow.fMin)) * 65535)))
                Else
                    Return SuccessFailResult(Of Object).mDoNothing
                End If
            End If
        Catch ex As Exception
            Return SuccessFailResult(Of Object).createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Substitutes a value for a missing or out-of-range reading according to fNullValueHandle.
    ''' Zero, Max and Min export 0, fMax or fMin. UserDefind exports fUserDefindExport only when it
    ''' has a value. Any other case returns DoNothing. Each substitute is shaped by
    ''' getObjectByDataType. For example, with fMax 20, fUnitAdjust 1 and type Float, the Max
    ''' handling exports Single 20.
    ''' </summary>
    Private Function returnObjectAbnormal(pRow As ETConfigModbusExport) As SuccessFailResult(Of Object)
        Select Case pRow.fNullValueHandle
            Case Entity.EMNullValueHandle.Zero
                Return SuccessFailResult(Of Object).createSuccess(getObjectByDataType(0, pRow))
            Case Entity.EMNullValueHandle.Max
                Dim bObject As Double = pRow.fMax
                Return SuccessFailResult(Of Object).createSuccess(getObjectByDataType(bObject, pRow))
            Case Entity.EMNullValueHandle.Min
                Dim bObject As Double = pRow.fMin
                Return SuccessFailResult(Of Object).createSuccess(getObjectByDataType(bObject, pRow))
            Case Entity.EMNullValueHandle.UserDefind
                If pRow.fUserDefindExport.HasValue Then
                    Dim bObject As Double = pRow.fUserDefindExport
                    Return SuccessFailResult(Of Object).createSuccess(getObjectByDataType(bObject, pRow))
                End If
        End Select
        Return SuccessFailResult(Of Object).mDoNothing
    End Function


    ''' <summary>
    ''' Integer types use value * fUnitAdjust / fPrecision, and Convert rounds to the nearest whole
    ''' number, with ties going to even. For example, 3.25 with fUnitAdjust 1 and fPrecision 0.5
    ''' gives 6.5, which becomes 6 as ShortInt. A result outside the target type throws
    ''' OverflowException, and getObject turns that into an exception result. Float and Double types
    ''' apply only fUnitAdjust, and unlisted types return the Double unchanged.
    ''' </summary>
    Private Function getObjectByDataType(pObject As Double, pRow As ETConfigModbusExport) As Object
        Select Case pRow.fDataType
            Case EMModbusDataType.ShortInt
                Return Convert.ToInt16((pObject * pRow.fUnitAdjust) / pRow.fPrecision)
            Case EMModbusDataType.UnsignedShortInt
                Return Convert.ToUInt16((pObject * pRow.fUnitAdjust) / pRow.fPrecision)
            Case EMModbusDataType.Int
                Return Convert.ToInt32((pObject * pRow.fUnitAdjust) / pRow.fPrecision)
            Case EMModbusDataType.UnsignedInt
                Return Convert.ToUInt32((pObject * pRow.fUnitAdjust) / pRow.fPrecision)
            Case EMModbusDataType.Float, EMModbusDataType.ReverseFloat
                Return Convert.ToSingle(pObject * pRow.fUnitAdjust)
            Case EMModbusDataType.Double, EMModbusDataType.ReverseDouble
                Return Convert.ToDouble(pObject * pRow.fUnitAdjust)
            Case Else
                Return pObject
        End Select
    End Function

    ''' <summary>
    ''' 找出真實資料來源
    ''' </summary>
    ''' <param name="pRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFieldValue(pRow As ETConfigModbusExport) As SuccessFailResult(Of Object)
        Dim iProp As String = pRow.fFieldName

        Try
            ' Finds the row's object by fObjectGID in the tank farm, then reads the property named
            ' fFieldName from its mData by reflection.
            If pRow.fObjectType = Entity.EMObjectType.Tank Then
                Dim iTank As TankBase = Me.mManager.mManager.mTankFarm.getTankByGIDWR(pRow.fObjectGID).nothingAsFalse.throwIfFalseOrNothing.mValue

                If iTank Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Tank {0} is null when getFieldValue", pRow.fObjectGID))
                End If

                If iTank.mData Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Tank Data {0} is null when getFieldValue", pRow.fObjectGID))
                End If

                Dim iPropertyInfo As System.Reflection.PropertyInfo = iTank.mData.GetType().GetProperty(pRow.fFieldName)

                If iPropertyInfo Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Tank Data Field {0} is null when getFieldValue", pRow.fFieldName))
                End If

                ' The ExportDataAttribute on the property marks date and string fields. These have
                ' no numeric register form, so they yield DoNothing.
                Dim iAtts As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(iPropertyInfo, GetType(Entity.ExportDataAttribute))

                If iAtts.mEMDataType = Entity.EMExportDataAttribute.emDateTime OrElse iAtts.mEMDataType = Entity.EMExportDataAttribute.emString Then
                    Return SuccessFailResult(Of Object).mDoNothing
                End If

                Dim value As Object
                ' For repeated rows the property is read as indexed, with mRepeatIndex as the
                ' index. createRepeatConfig sets that index to 1..fRepeatNumber on each clone.
                If pRow.fRepeat Then
                    Dim methodArgs As Object() = New Object() {pRow.mRepeatIndex}
                    value = iPropertyInfo.GetValue(iTank.mData, DirectCast(methodArgs, Object()))
                Else
                    value = iPropertyInfo.GetValue(iTank.mData, Nothing)

                End If
                If value Is Nothing Then
                    Return SuccessFailResult(Of Object).mDoNothing
                End If
                ' A successful read always carries a Double, whatever the property's own type.
                Return SuccessFailResult(Of Object).createSuccess(Convert.ToDouble(value))
            ElseIf pRow.fObjectType = Entity.EMObjectType.Gauge Then
                Dim iTank As GaugeBase = Me.mManager.mManager.mTankFarm.getGaugeByGIDWR(pRow.fObjectGID).nothingAsFalse.throwIfFalseOrNothing.mValue

                If iTank Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Gauge {0} is null when getFieldValue", pRow.fObjectGID))
                End If

                If iTank.mData Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Gauge Data {0} is null when getFieldValue", pRow.fObjectGID))
                End If

                Dim iPropertyInfo As System.Reflection.PropertyInfo = iTank.mData.GetType().GetProperty(pRow.fFieldName)

                If iPropertyInfo Is Nothing Then
                    Return SuccessFailResult(Of Object).createFail(String.Format("Gauge Data Field {0} is null when getFieldValue", pRow.fFieldName))
                End If

                Dim iAtts As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(iPropertyInfo, GetType(Entity.ExportDataAttribute))

                If iAtts.mEMDataType = Entity.EMExportDataAttribute.emDateTime OrElse iAtts.mEMDataType = Entity.EMExportDataAttribute.emString Then
                    Return SuccessFailResult(Of Object).mDoNothing
                End If

                Dim value As Object
                If pRow.fRepeat Then
                    Dim methodArgs As Object() = New Object() {pRow.mRepeatIndex}
                    value = iPropertyInfo.GetValue(iTank.mData, DirectCast(methodArgs, Object()))
                Else
                    value = iPropertyInfo.GetValue(iTank.mData, Nothing)

                End If
                If value Is Nothing Then
                    Return SuccessFailResult(Of Object).mDoNothing
                End If
                Return SuccessFailResult(Of Object).createSuccess(Convert.ToDouble(value))
            Else
                Return SuccessFailResult(Of Object).mDoNothing
            End If
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try

    End Function


    ''' <summary>
    ''' For Debug用，可刪除
    ''' </summary>
    ''' <param name="pRow"></param>
    ''' <remarks></remarks>
    Private Sub loadFieldAttributeDefine(pRow As ETConfigModbusExport)
        Dim iProp As String = pRow.fFieldName

        Try
            ' Walks the same lookup chain as getFieldValue and returns at the first missing piece.
            ' Nothing is stored, and exceptions go to the debug log.
            If pRow.fObjectType = Entity.EMObjectType.Tank Then
                Dim iResult As SuccessFailResult(Of DalnoLix.TankMonitor.TankBase) = Me.mManager.mManager.mTankFarm.getTankByGIDWR(pRow.fObjectGID)
                If iResult.mResult <> EMSuccessFail.resultSuccess Then Return
                Dim iTank As TankBase = iResult.mValue

                If iTank Is Nothing Then
                    Return
                End If

                Dim iPropertyInfo As System.Reflection.PropertyInfo = iTank.mData.GetType().GetProperty(pRow.fFieldName)

                If iPropertyInfo Is Nothing Then
                    Return
                End If

                Dim iAtts As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(iPropertyInfo, GetType(Entity.ExportDataAttribute))

                If iAtts Is Nothing Then
                    Return
                End If

            ElseIf pRow.fObjectType = Entity.EMObjectType.Gauge Then
                Dim iResult As SuccessFailResult(Of GaugeBase) = Me.mManager.mManager.mTankFarm.getGaugeByGIDWR(pRow.fObjectGID)
                If iResult.mResult <> EMSuccessFail.resultSuccess Then Return
                Dim iTank As GaugeBase = iResult.mValue

                If iTank Is Nothing Then
                    Return
                End If

                Dim iPropertyInfo As System.Reflection.PropertyInfo = iTank.mData.GetType().GetProperty(pRow.fFieldName)

                If iPropertyInfo Is Nothing Then
                    Return
                End If

                Dim iAtts As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(iPropertyInfo, GetType(Entity.ExportDataAttribute))

            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ModbusRequestHandler.loadFieldAttributeDefine", "ModbusRequestHandler.loadFieldAttributeDefine")
        End Try
    End Sub

    ''' <summary>
    ''' Gives each row with fRepeat set fRepeatNumber clones. Each clone gets a new GID, an address
    ''' shifted by getRepeatIncrement() * i, and mRepeatIndex i. For example, base address 1000 with
    ''' increment 2 and fRepeatNumber 3 gives 1002, 1004 and 1006 with indexes 1, 2 and 3. Clones
    ''' are first gathered in a separate list, because adding to pConfigModbusExportList while
    ''' enumerating its Values would break the enumerator.
    ''' </summary>
    Private Sub createRepeatConfig(pConfigModbusExportList As SortedList(Of Integer, ETConfigModbusExport))
        Dim iSortList As New SortedList(Of Integer, ETConfigModbusExport)
        '先處理重複設定
        Dim ie As IEnumerator(Of ETConfigModbusExport) = pConfigModbusExportList.Values.GetEnumerator
        While ie.MoveNext
            If ie.Current.fRepeat Then
                For i = 1 To ie.Current.fRepeatNumber
                    Dim iBaseConfig As ETConfigModbusExport = ie.Current.Clone()
                    iBaseConfig.fGID = Guid.NewGuid
                    iBaseConfig.fValueAddress += (ie.Current.getRepeatIncrement() * i)
                    iBaseConfig.mRepeatIndex = i
                    Try
                        ' When clones collide on an address, the first one generated keeps it.
                        If iSortList.ContainsKey(iBaseConfig.fValueAddress) = False Then
                            iSortList.Add(iBaseConfig.fValueAddress, iBaseConfig)
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
        End While
        Dim ieRepeat As IEnumerator(Of KeyValuePair(Of Integer, ETConfigModbusExport)) = iSortList.GetEnumerator
        While ieRepeat.MoveNext
            ' Rows already configured keep their address, and a clone landing on the same key is
            ' dropped.
            If pConfigModbusExportList.ContainsKey(ieRepeat.Current.Key) = False Then
                pConfigModbusExportList.Add(ieRepeat.Current.Key, ieRepeat.Current.Value)
            End If
        End While
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 偵測多餘的呼叫

    ''' <summary>
    ''' Releases the mapping list and the manager reference. Once this has run, init must be called
    ''' again before the list is usable.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._ConfigModbusExportList IsNot Nothing Then
                    Me._ConfigModbusExportList.Clear()
                End If
            End If

            Me._ConfigModbusExportList = Nothing
            Me.mManager = Nothing
        End If
        ' Set unconditionally, so any later call does nothing.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region
    ''' <summary>
    ''' Stores only the manager. init must run before requestValue can return values.
    ''' </summary>
    Public Sub New(ByVal pManager As ModbusExport)
        Me.mManager = pManager
    End Sub

    ''' <summary>
    ''' Loads the mapping rows, releasing the data access object through Using, then adds the repeat
    ''' clones. If loading throws, the field keeps its previous value and an exception result is
    ''' returned.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Try
            Using gDA As New DAConfigModbusExport()
                Me._ConfigModbusExportList = gDA.getTMDict
            End Using
            createRepeatConfig(Me._ConfigModbusExportList)
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

End Class

''' <summary>
''' Abstract base for the Modbus export protocols. It keeps the communication config used for
''' address mapping, the unit address, a cycle timer and a locked receive buffer, and supplies the
''' byte conversion for exported values.
''' </summary>
Public MustInherit Class ModbusProtocolBase
    Inherits ExportProtocolBase

    ''' <summary>
    ''' The function codes 1 to 4 that the export side lists.
    ''' </summary>
    Public Shared sModbusFunctionList As Byte() = New Byte() {1, 2, 3, 4}
    Public mManager As ModbusExport
    Public mCommConfig As DalnoLix.Entity.Config_Communication

    Public Property mGID As Guid
    ''' <summary>
    ''' The unit address is exposed as a Byte but stored in the Integer field _Address.
    ''' </summary>
    Public Property mAddress As Byte
        Get
            Return _Address
        End Get
        Set(value As Byte)
            _Address = value
        End Set
    End Property

    Protected xCycleTimerCtrl As System.Timers.Timer

    ''' <summary>
    ''' Always False in this base class.
    ''' </summary>
    Public ReadOnly Property mIsThreadMode As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Stores the config and copies its GID to mGID. It must run before requests reach
    ''' getRealBeginAddress, because that method reads mCommConfig.mExtend and the constructor does
    ''' not set mCommConfig.
    ''' </summary>
    Public Overridable Function setComConfig(ByVal pComConfig As Entity.Config_Communication) As SuccessFailResult
        If pComConfig Is Nothing Then
            Return SuccessFailResult.createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "pComConfig", "{3F9FEC24-59B8-40C8-AEFE-63AAFA64301A}"))
        End If
        Me.mCommConfig = pComConfig
        Me.mGID = pComConfig.mGID
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Received bytes. Access is guarded by _receivedBufferLock, and the buffer becomes Nothing
    ''' after Dispose.
    ''' </summary>
    Protected _ReceivedBuffer As New List(Of Byte)
    Protected _receivedBufferLock As New Object

    Protected _Address As Integer

#Region " Dispose "

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Stops the timer first, then clears the buffer under its lock, waiting at most 3000 ms.
        ' If the lock is not obtained, the buffer is not cleared, but it is still released below.
        ' The timer and config are always dropped, and the base Dispose runs on every call.
        If Not Me.disposedValue Then
            If disposing Then
                'Remove Timer
                If xCycleTimerCtrl IsNot Nothing AndAlso xCycleTimerCtrl.Enabled Then
                    xCycleTimerCtrl.Enabled = False
                End If
                If Monitor.TryEnter(Me._receivedBufferLock, 3000) Then
                    Try
                        If Me._ReceivedBuffer IsNot Nothing Then
                            Me._ReceivedBuffer.Clear()
                        End If
                        Me._ReceivedBuffer = Nothing
                    Finally
                        Monitor.Exit(Me._receivedBufferLock)
                    End Try
                End If
            End If
            If xCycleTimerCtrl IsNot Nothing Then
                xCycleTimerCtrl.Dispose()
            End If

            xCycleTimerCtrl = Nothing
            Me._ReceivedBuffer = Nothing
            Me.mCommConfig = Nothing
        End If
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Protected Overrides Sub commNormalInternal()
        ' Refreshes the auto-check receive time on each normal communication. After a
        ' disconnection, the first call clears the flag and raises CommRenewed once.
        If Me._AutoCheckCommunication AndAlso Me._AutoCheckCommunicationObject IsNot Nothing Then
            Me._AutoCheckCommunicationObject.mReceiveTime = Date.Now
        End If
        If Me._disConnected Then
            Me._disConnected = False
            Me.raiseEventCommRenewed(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 只有AdvanceCIU使用
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected MustOverride Function openCommAdapter() As SuccessFailResult

    Private _activeCount As Integer = 10
    Private _Parent As ModbusExport

    ''' <summary>
    ''' Sets mInitOK and then runs the base communication initialisation, returning its result.
    ''' </summary>
    Public Overridable Function init() As SuccessFailResult
        Me.mInitOK = True
        Return Me.initBaseInternal 'Init CommunicationBase
    End Function

    ''' <summary>
    ''' The base start does nothing and reports success.
    ''' </summary>
    Public Overridable Function start() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Marks the communication normal, then raises the received event with the message.
    ''' </summary>
    Public Sub showCommInfo(Optional pMessage As String = "Running")
        Me.commNormalInternal()
        Me.raiseEventCommReceived(pMessage)
    End Sub


    ''' <summary>
    ''' pComConfig must not be Nothing, because its GID and name are read for the base constructor.
    ''' The raw data, status, exception, request and response events are all enabled.
    ''' </summary>
    Public Sub New(ByVal pParent As ModbusExport, ByVal pComConfig As DalnoLix.Entity.Config_Communication)
        MyBase.New(pComConfig.mGID, pComConfig.fName)
        Me._enableEvents = CommunicationBase.EMEnableEvents.RawData Or CommunicationBase.EMEnableEvents.Status Or CommunicationBase.EMEnableEvents.RawException Or CommunicationBase.EMEnableEvents.RawRequest Or CommunicationBase.EMEnableEvents.RawResponse
        Me._Parent = pParent
    End Sub

    Public Property mInitOK As Boolean
    Public Property mHalt As Boolean

    ''' <summary>
    ''' Picks a ModbusBinaryConverter overload by exact runtime type. Single and Double use their
    ''' dedicated methods. Nothing, or any type not listed, such as Decimal or String, returns a
    ''' one-byte zero array, and an unlisted type is also logged.
    ''' </summary>
    Public Shared Function getByte(ByVal pObject As Object) As Byte()
        If pObject Is Nothing Then
            Return New Byte(0) {}
        Else
            If pObject.GetType Is GetType(Boolean) Then
                Return ModbusBinaryConverter.getBytes(CBool(pObject))
            ElseIf pObject.GetType Is GetType(Byte) Then
                Return ModbusBinaryConverter.getBytes(CByte(pObject))
            ElseIf pObject.GetType Is GetType(Single) Then
                Return ModbusBinaryConverter.getSingleBytes(CSng(pObject))
            ElseIf pObject.GetType Is GetType(Double) Then
                Return ModbusBinaryConverter.getDoubleBytes(CDbl(pObject))
            ElseIf pObject.GetType Is GetType(UInt16) Then
                Return ModbusBinaryConverter.getBytes(CUShort(pObject))
            ElseIf pObject.GetType Is GetType(Int16) Then
                Return ModbusBinaryConverter.getBytes(CShort(pObject))
            ElseIf pObject.GetType Is GetType(Int32) Then
                Return ModbusBinaryConverter.getBytes(CInt(pObject))
            ElseIf pObject.GetType Is GetType(UInt32) Then
                Return ModbusBinaryConverter.getBytes(CUInt(pObject))
            ElseIf pObject.GetType Is GetType(Int64) Then
                Return ModbusBinaryConverter.getBytes(CLng(pObject))
            ElseIf pObject.GetType Is GetType(UInt64) Then
                Return ModbusBinaryConverter.getBytes(CULng(pObject))
            Else
                Dim iMessage As String = String.Format(My.Resources.rDetectedIllegalDataFmt2, pObject.GetType().ToString, pObject.ToString)
                MyHub.mBase.mDebugLog.writeOftenError(iMessage, "ModbusProtocolBase.getByte")
                Return New Byte(0) {}
            End If
        End If
    End Function

End Class
