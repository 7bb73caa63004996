' Builds Modbus output protocol channels from stored communication settings, runs them and relays
' their connection events through the export-manager base. init must run before start. It reads
' the Modbus address, loads the settings, creates one protocol per usable entry keyed by the
' entry's GID, and then creates the request handler. start attaches four event handlers and starts
' each protocol. Dispose detaches those handlers and disposes everything. Shared helpers check
' whether configured limits fit the register data type after scaling.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor.ModbusParser
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitor.Tool
Imports DalnoLix.TankMonitorInterface
Imports System.Diagnostics.Debug

Public Class ModbusExport : Inherits ExportManagerBase
    ''' <summary>
    ''' Identifier handed to the base constructor and used as the source id on every message-center
    ''' entry this class posts.
    ''' </summary>
    Public Shared sClassGID As New Guid("{2AA26A91-978C-4BEE-815B-495782DDB6AB}")

    Public Sub New(pManager As ITankMonitorExportMain)
        MyBase.New(sClassGID, "Modbus Output")
        ' Bit flags combined with Or, so both the timeout and the beat event kinds are marked
        ' enabled on the base.
        _enableEvents = EMEnableEvents.CommTimeout Or EMEnableEvents.CommBeats
        Me.mManager = pManager
    End Sub

    Public mManager As ITankMonitorExportMain
    Private _RequestHandler As ModbusRequestHandler
    ''' <summary>
    ''' Filled by init and keyed by each communication entry's mGID. Dispose clears it and then sets
    ''' it to Nothing, so mProtocolList returns Nothing after disposal.
    ''' </summary>
    Private _ProtocolList As New Dictionary(Of Guid, ModbusProtocolBase)
    Public ReadOnly Property mProtocolList As Dictionary(Of Guid, ModbusProtocolBase)
        Get
            Return _ProtocolList
        End Get
    End Property
    Public Property mRequestHandler As ModbusRequestHandler
        Get
            Return _RequestHandler
        End Get
        Set(ByVal value As ModbusRequestHandler)
            _RequestHandler = value
        End Set
    End Property

    ''' <summary>
    ''' Copied from the manager's property in init and assigned to every protocol created there.
    ''' </summary>
    Public mAddress As Byte


    Private disposedValue As Boolean = False        ' To detect redundant calls
    ''' <summary>
    ''' Managed cleanup runs only when disposing is True, while the fields are set to Nothing in
    ''' either case. disposedValue stops a second pass through this cleanup, but MyBase.Dispose is
    ''' still called on every call.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                mHalt = True
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.ProtocolCosting, $"{My.Resources.rModbusOutputCosing}...")
                If _ProtocolList IsNot Nothing Then
                    ' Protocols are walked through their CommunicationBase type. The handlers that
                    ' start attached are removed before each protocol is disposed, so the disposal
                    ' cannot raise events back into this object.
                    For Each lCommunication As CommunicationBase In _ProtocolList.Values
                        RemoveHandler lCommunication.eCommBeats, AddressOf protocolCommBeats
                        RemoveHandler lCommunication.eClosed, AddressOf protocolClosed
                        RemoveHandler lCommunication.eCommTimeout, AddressOf protocolCommTimeout
                        RemoveHandler lCommunication.eCommRenewed, AddressOf protocolCommRenewed
                        lCommunication.Dispose()
                    Next
                    _ProtocolList.Clear()
                End If
                If _RequestHandler IsNot Nothing Then
                    _RequestHandler.Dispose()
                End If
                If mCommunicationList IsNot Nothing Then
                    ' The loaded configuration entities are disposed one by one before the list is
                    ' emptied and released.
                    mCommunicationList.ForEach(Sub(p) p.Dispose())
                    mCommunicationList.Clear()
                End If
                MyHub.mBase.mMessageCenter.addMessageBase(My.Resources.rModbusOutputClosed, ModbusExport.sClassGID,
                 Contracts.Base.EMMessageStatus.Normal,
                 Contracts.Base.EMGlobalMessageShowLocation.DetailPart,
                 Contracts.Base.EMImportanceDegree.Normal, 30)
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.ProtocolCosting, $"{My.Resources.rModbusOutputCosed}...")
            End If
            _ProtocolList = Nothing
            _RequestHandler = Nothing
            mManager = Nothing
            mCommunicationList = Nothing
        End If
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub


    'Config_CommunicationDA
    Public mCommunicationList As List(Of Entity.Config_Communication)
    Private Function loadData() As SuccessFailResult
        ' Expects the list not to be loaded yet, so a second init trips this assertion in debug
        ' builds.
        Debug.Assert(mCommunicationList Is Nothing)
        Try
            Dim ldb As New TankMonitor.Config_CommunicationDA
            ' Only entries belonging to the tank monitor facade module are loaded.
            mCommunicationList = ldb.loadAllCommData(Contracts.Base.ExtendModuleEnum.tankMonitorFacade)
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim lResult = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedLoadModbusOutputConfig, ex)
            MyHub.mBase.mDebugLog.writerError(Me, ex, lResult.mInfo)
            ' The error is logged with the concatenated message before the same fail result is
            ' returned.
            Return lResult.getSelf
        End Try
    End Function

    Public Function init() As SuccessFailResult
        ' When the system configuration is not OK, nothing is read or created and a do-nothing
        ' result is returned.
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then Return SuccessFailResult.mDoNothingResult

        mAddress = mManager.mProperty.mModbusAddress
        Try
            ' These result checks sit inside the Try, so any exception they raise becomes the
            ' result built in the Catch, and init stops at the first failure.
            initBaseInternal.throwIfFalse()
            loadData.throwIfFalse()
            ' A missing or empty configuration list ends init with a not-configured fail before
            ' any protocol or request handler exists.
            If mCommunicationList Is Nothing OrElse mCommunicationList.Count <= 0 Then
                Return SuccessFailResult.createFail(My.Resources.rNotConfigModbusOutput)
            End If
            Dim lFactory As New ModbusProtocolFactory
            For Each lConfig In mCommunicationList
                ' Three kinds of entry are skipped without any message: paused entries, entries
                ' whose protocol extension lookup does not succeed, and entries the factory
                ' returns Nothing for.
                If lConfig.fPause Then Continue For
                If TankProtocolFactory.getProtocolExtend(lConfig).mResult <> Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then Continue For
                Dim lProtocol As ModbusProtocolBase = lFactory.make(Me, lConfig)
                If lProtocol Is Nothing Then Continue For
                lProtocol.mAddress = Me.mAddress
                lProtocol.mManager = Me
                lProtocol.setComConfig(lConfig)
                ' Dictionary.Add throws on a duplicate GID, which the Catch turns into a failed
                ' init.
                mProtocolList.Add(lConfig.mGID, lProtocol)
            Next

            ' The request handler is created only after every protocol is in the list, and it
            ' receives this export as its owner.
            mRequestHandler = New ModbusRequestHandler(Me)
            mRequestHandler.init.throwIfFalse()
            MyHub.mBase.mMessageCenter.addMessageBase($"{My.Resources.rModbusOutputInit}", ModbusExport.sClassGID,
                                 Contracts.Base.EMMessageStatus.Normal,
                                 Contracts.Base.EMGlobalMessageShowLocation.DetailPart,
                                 Contracts.Base.EMImportanceDegree.Normal, 30)
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try

    End Function

    Public Function start() As SuccessFailResult
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then Return SuccessFailResult.mDoNothingResult
        ' Fails when init skipped every entry, and also after Dispose, when the list is Nothing.
        If mProtocolList Is Nothing OrElse mProtocolList.Count <= 0 Then Return SuccessFailResult.createFailResult(My.Resources.rNotConfigModbusOutput)
        Try
            For Each lItem In mProtocolList.Values
                ' If one protocol's start throws, the protocols before it stay hooked up and
                ' running, and the Catch only logs and returns a fail.
                AddHandler lItem.eClosed, AddressOf protocolClosed
                AddHandler lItem.eCommBeats, AddressOf protocolCommBeats
                AddHandler lItem.eCommTimeout, AddressOf protocolCommTimeout
                AddHandler lItem.eCommRenewed, AddressOf protocolCommRenewed
                lItem.start()
            Next
            MyHub.mBase.mMessageCenter.addMessageBase(My.Resources.rModbusOutputStart, ModbusExport.sClassGID,
                                 Contracts.Base.EMMessageStatus.Normal,
                                 Contracts.Base.EMGlobalMessageShowLocation.DetailPart,
                                 Contracts.Base.EMImportanceDegree.Normal, 30)
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim lResult = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedModbusOutputModuleStart, ex)
            MyHub.mBase.mDebugLog.writerError(Me, ex, lResult.mInfo)
            Return lResult.getSelf
        End Try
    End Function

    Private Sub protocolCommTimeout(ByVal sender As Object, ByVal e As CommEventArgs)
        ' Timeout, renewal and closed events are forwarded with their original arguments; the
        ' sender is not passed on.
        MyBase.raiseEventCommTimeout(e)
    End Sub

    Private Sub protocolCommRenewed(ByVal sender As Object, ByVal e As CommEventArgs)
        MyBase.raiseEventCommRenewed(e)
    End Sub

    Private Sub protocolCommBeats(ByVal sender As Object, ByVal e As EventArgs)
        ' The beat's own arguments are dropped, and the base receives Nothing.
        MyBase.raiseEventCommBeats(Nothing)
    End Sub

    Private Sub protocolClosed(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.raiseEventConnectionClosed(e)
    End Sub

    Property mHalt As Boolean

    Public Property mInitOK As Boolean

    ''' <summary>
    ''' Checks fMin first, then fMax, and finally the user-defined export value, but only when null
    ''' handling is UserDefind. The first value out of range decides the message. A missing
    ''' user-defined value is tested as 0.
    ''' </summary>
    Public Shared Function checkRangeValueOver(ByVal pRow As ETConfigModbusExport) As SuccessFailResult
        If checkValueOverCore(pRow.fMin, pRow) Then
            Return SuccessFailResult.createFail(My.Resources.rMinExceedRange)
        ElseIf checkValueOverCore(pRow.fMax, pRow) Then
            Return SuccessFailResult.createFail(My.Resources.rMaxExceedRange)
        End If
        If pRow.fNullValueHandle = EMNullValueHandle.UserDefind Then
            If checkValueOverCore(pRow.fUserDefindExport.GetValueOrDefault(0), pRow) Then
                Return SuccessFailResult.createFail(My.Resources.rUserDefindExceedRange)
            End If
        End If
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Scales the value into the register's raw units before comparing it with the type's limits.
    ''' For example, 12.5 with fUnitAdjust 2 and fPrecision 0.1 gives 250. Infinite or NaN inputs
    ''' and results count as out of range, including those produced by a zero fPrecision.
    ''' </summary>
    Public Shared Function checkValueOverCore(ByVal pValue As Double, ByVal pRow As ETConfigModbusExport) As Boolean
        If Double.IsInfinity(pValue) OrElse Double.IsNaN(pValue) Then Return True
        Dim lValue As Double = pValue * pRow.fUnitAdjust / pRow.fPrecision
        If Double.IsInfinity(lValue) OrElse Double.IsNaN(lValue) Then Return True
        Dim lMinValue As Double = ModbusHelper.getDefaultMinValueByType(pRow.fDataType)
        Dim lMaxValue As Double = ModbusHelper.getDefaultMaxValueByType(pRow.fDataType)
        If (lValue < lMinValue) OrElse (lValue > lMaxValue) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reverses the scaling used in checkValueOverCore, giving the smallest engineering value the
    ''' type can hold. For example, a type minimum of -100 with fPrecision 0.1 and fUnitAdjust 2
    ''' gives -5.
    ''' </summary>
    Public Shared Function getCorrectMinValue(ByVal pRow As ETConfigModbusExport) As Double
        Return ModbusHelper.getDefaultMinValueByType(pRow.fDataType) * pRow.fPrecision / pRow.fUnitAdjust
    End Function

    Public Shared Function getCorrectMaxValue(ByVal pRow As ETConfigModbusExport) As Double
        ' Same reverse scaling applied to the type maximum. A negative fUnitAdjust would make this
        ' result smaller than getCorrectMinValue.
        Return ModbusHelper.getDefaultMaxValueByType(pRow.fDataType) * pRow.fPrecision / pRow.fUnitAdjust
    End Function

End Class
