' Exposes tank and gauge values as OPC tags through the native server functions wrapped by
' OPCFunction. init must run first: it reads the server identity from module settings, registers
' and initializes the native server, then builds one OPCTag per configured row. start then queues
' one full tag refresh on the thread pool, queues another on every system-timer minute event, and
' runs a one-second timer that polls the client count. mTagHandle is shared between the refresh
' work and Dispose under _lock, and mHalt plus isPause stop every periodic path. Dispose unhooks
' both timers, disposes the tags, asks clients to disconnect and shuts the native server down.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Timers
Imports DalnoLix.TankMonitor
Imports DalnoLix.Contracts
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy


''' <summary>
''' The identity byte arrays are filled only by loadConfig, so init must have run before
''' registerOPC, initOPC or unRegOPC index them.
''' </summary>
Public Class OPCServer
    Inherits ExportManagerBase

#Region "註冊到系統環境中所提供的API函數"
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef dest As Object, _
         ByRef source As Object, ByVal numbytes As Integer)
#End Region

#Region "Public members"
    Public Shared sClassGID As New Guid("{0D8F4470-F68D-49FC-ABF0-EF90AD0FFC83}")
    Public Const cDLLFile = "WtOPCSvr.dll"
    Public mTagHandle As List(Of OPCTag) 'OPC Output Tag List, the index is the OPC Tag 
    ''' <summary>
    ''' Each identity buffer is Nothing until loadConfig; the native calls receive its element 0.
    ''' </summary>
    Public mOPCGuid() As Byte
    Public mServerName() As Byte
    Public mServerDesc() As Byte
    Public mExePath() As Byte
    Public mVendorInfo() As Byte
    ''' <summary>
    ''' Owning export manager; each OPCTag reaches the tank farm and the rebind event through this
    ''' field.
    ''' </summary>
    Public mManager As TankMonitorExportBase
    Protected mAppConfigProxy As AppConfigProxy

#End Region

    Public Sub MyWriteCallback(ByVal Itemhandle As Integer, ByRef newValue As Object, ByRef DeviceError As Integer)
    End Sub

    Public Sub MyUnknownItemCallback(ByRef Path As Byte, ByRef Item As Byte)
    End Sub
   
    ''' <summary>
    ''' Only stores dependencies and the event mask; no native call happens until init.
    ''' </summary>
    Public Sub New(ByVal pManager As TankMonitorExportBase, ByVal pAppConfigProxy As AppConfigProxy)
        MyBase.New(sClassGID, "OPC Export")
        '輸出處理的間隔，與服務器狀態不同，否則和LoadManager的tickcounter會有siingle-threading問題
        _enableEvents = EMEnableEvents.AlarmEvent Or EMEnableEvents.TankPropertyEvent Or EMEnableEvents.StatusEvent _
                        Or EMEnableEvents.GaugePropertyEvent Or EMEnableEvents.CommunicationBeatsEvents
        mManager = pManager
        mAppConfigProxy = pAppConfigProxy
    End Sub

#Region "Override CommBase Function"
    ''' <summary>
    ''' Client count from the previous beat; comparing against it turns the polled count into
    ''' connect and disconnect events. Example: 0 then 2 raises one connection event and stores 2; 2
    ''' then 1 raises one disconnection event and stores 1.
    ''' </summary>
    Dim _lastNumberClients As Integer = 0
    Protected Overrides Sub raiseEventCommBeats(Optional e As CommEventArgs = Nothing)
        If mHalt OrElse isPause Then
            Exit Sub
        End If
        Dim mClientCount As Integer
        Try
            mClientCount = OPCFunction.NumbrClientConnections()
            If _lastNumberClients <> mClientCount Then
                If _lastNumberClients < mClientCount Then
                    Me.raiseEventClientConnection(e)
                ElseIf _lastNumberClients > mClientCount Then
                    Me.raiseEventClientDisconnection(e)
                End If
                _lastNumberClients = mClientCount
            End If
            ' With no client attached the base beat is skipped, so beats reach the base only when
            ' the native count query succeeded and returned more than zero.
            If mClientCount<=0 then
                Return
            End If
        Catch ex As Exception
            ' A failing native count query drops this beat without logging; the next timer tick
            ' tries again.
            Exit Sub
        End Try
        MyBase.raiseEventCommBeats(e)
    End Sub
#End Region

#Region "Private Class Function"
    Private Sub loadConfig()
        Dim mguidstring As String = mAppConfigProxy.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "opcGuid", "7473334E-FB8B-46C6-A6DF-C698DF0FCA24")
        ' New Guid throws FormatException on a malformed setting; init catches it and returns a
        ' fail result.
        Dim mguid As Guid = New Guid(mguidstring)
        mOPCGuid = mguid.ToByteArray()

        Dim mServerNamestring As String = mAppConfigProxy.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "opcServerName_LNG", "ElbeniaLNG.TankMonitor")
        ' Encoding.ASCII replaces every non-ASCII character with '?', so configured names and
        ' descriptions reach the native server only as their ASCII form.
        mServerName = Encoding.ASCII.GetBytes(mServerNamestring)

        Dim mServerDescstring As String = mAppConfigProxy.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "opcServerDesc_LNG", "ElbeniaLNG.TankMonitor’s OPC Server")
        mServerDesc = Encoding.ASCII.GetBytes(mServerDescstring)

        Dim mVendorInfostring As String = mAppConfigProxy.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "opcVendorInfo", "PelvoTro Corp.")
        mVendorInfo = Encoding.ASCII.GetBytes(mVendorInfostring)

        ' Path of the running executable, built from the application folder and assembly name;
        ' registerOPC hands it to UpdateRegistry.
        Dim mexepath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
        Me.mExePath = Encoding.ASCII.GetBytes(mexepath)
    End Sub

    ''' <summary>
    ''' Rows read from DAConfigOPCServer; each row becomes one OPCTag that keeps a reference to it
    ''' and disposes it.
    ''' </summary>
    Private _OPCConfigTable As DBList(Of ETConfigOPCServer)

    Private Sub build()
        ' The data-access object is disposed as soon as the list is fetched; the rows remain in
        ' _OPCConfigTable.
        Using Dacfg As New DAConfigOPCServer
            _OPCConfigTable = Dacfg.getTMList
        End Using
        Me.mTagHandle = New List(Of OPCTag)
        For Each vConfig In Me._OPCConfigTable
            ' A row that raises ConfigErrorException, such as one with an unknown object type, is
            ' logged and skipped so the other rows still get tags; any other exception escapes to
            ' init, which then fails.
            Try
                Me.mTagHandle.Add(New OPCTag(vConfig, Me))
            Catch ex As ConfigErrorException
                MyHub.mBase.mDebugLog.writeOftenError(Me,ex, "OPCServer.build", "OPCServer.build")
            End Try
        Next
    End Sub
    ''' <summary>
    ''' 更新所有Tag的值
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateAllTag()
        ' Same lock as Dispose, so a refresh cannot iterate the list while Dispose disposes and
        ' clears it.
        SyncLock _lock
            If Me.mTagHandle IsNot Nothing AndAlso Me.mTagHandle.Count > 0 Then
                For Each vTag As OPCTag In Me.mTagHandle
                    ' With no property name passed, each tag rereads and pushes its configured
                    ' field.
                    vTag.updateValue()
                Next
            End If
        End SyncLock
    End Sub

    '註冊公司客戶的化才可以使用Serial No
    Public Sub registerOPC()
        Dim activationKey As String = "YOUR_ACTIVATION_KEY"
        OPCFunction.Deactivate30MinTimer(Encoding.ASCII.GetBytes(activationKey)(0))

        ' UpdateRegistry reports success as 1; any other result is shown in a message box but does
        ' not stop init.
        Dim res As Integer = OPCFunction.UpdateRegistry(mOPCGuid(0), mServerName(0), mServerDesc(0), mExePath(0))
        If res <> 1 Then
            MsgBox("UpdateRegistry failed Result=" + res.ToString)
        End If
    End Sub

    Private Sub initOPC()
        ' Failures here are logged and shown, yet init continues and still marks the server as
        ' initialized.
        If OPCFunction.SetVendorInfo(mVendorInfo(0)) <> True Then
            MyHub.mBase.mDebugLog.writerTrace("SetVendorInfo failed Result=false", "OPC")
            MsgBox("SetVendorInfo failed Result=false", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
        If OPCFunction.InitWTOPCsvr(mOPCGuid(0), 1000) <> True Then
            MyHub.mBase.mDebugLog.writerTrace("InitWTOPCsvr failed Result=false", "OPC")
            MsgBox("InitWTOPCsvr failed Result=false", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
    End Sub

    Private Sub unRegOPC()
        ' Uses the same GUID and name buffers that loadConfig filled and registerOPC registered.
        If OPCFunction.UnregisterServer(mOPCGuid(0), mServerName(0)) <> True Then
            MyHub.mBase.mDebugLog.writerTrace("UnregisterServer failed Result=false", "OPC")
            MsgBox("UnregisterServer failed Result false", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
    End Sub
#End Region

#Region "Public Class Function"
    ''' <summary>
    ''' While clients are connected it asks the user: Yes requests their disconnect and allows
    ''' closing, No returns a cancel result with a message. If the native query throws, the error is
    ''' logged and closing is allowed.
    ''' </summary>
    Public Function canClose() As OKCancelResult
        Try
            Dim mClientCount As Integer = OPCFunction.NumbrClientConnections()
            If mClientCount <> 0 Then
                If MsgBox(String.Format(My.Resources.rConfirmOPCExitFmt, mClientCount), MsgBoxStyle.YesNo, MyHub.mMain.getExtendName) = MsgBoxResult.Yes Then
                    OPCFunction.RequestDisconnect()
                    Return OKCancelResult.mOKResult
                Else
                    Return OKCancelResult.createCancel(My.Resources.rInfoNotExitOPC)
                End If
            Else
                Return OKCancelResult.mOKResult
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("OPCServer", ex)
            Return OKCancelResult.mOKResult
        End Try
    End Function

    Public Function getClientNumber() As Integer
        Try
            Return OPCFunction.NumbrClientConnections()
        Catch ex As Exception
            ' After a logged exception the function ends without Return, so VB gives the default
            ' 0.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Function
#End Region

#Region "IDisposable Members"
    Private disposedValue As Boolean = False
    ''' <summary>
    ''' Guards mTagHandle between updateAllTag and Dispose.
    ''' </summary>
    Private _lock As Object = New Object

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Not Me.disposedValue Then
            ' Set first so beats, minute updates and already queued refreshes that run during
            ' teardown exit early.
            mHalt = True
            If Disposing Then
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.TankMonitor, String.Format("{0}...", My.Resources.rOPCOutputCosing))
                ' The one-second timer is stopped and its handler removed before the tags go away,
                ' so it stops starting new beats.
                If _Timer IsNot Nothing Then
                    _Timer.Stop()
                    RemoveHandler _Timer.Elapsed, AddressOf commBeats
                End If
                If MyHub.mBase.mSystemTimer IsNot Nothing Then
                    RemoveHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf intevalUpdate
                End If
                
                ' 第2步，釋放資源(按資源從高 level 到低 level 的順序)
                SyncLock _lock
                    If mTagHandle IsNot Nothing Then
                        For Each vTag As OPCTag In mTagHandle
                            vTag.Dispose()
                        Next
                        mTagHandle.Clear()
                        mTagHandle = Nothing
                    End If
                End SyncLock
                ' Native shutdown runs only if init finished; connected clients are asked to
                ' disconnect and given 500 ms before UninitWTOPCsvr.
                If mInitOK Then
                    Dim mClientCount As Integer = OPCFunction.NumbrClientConnections()
                    If mClientCount > 0 Then
                        OPCFunction.RequestDisconnect()
                        If Disposing Then
                            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.TankMonitor, String.Format(My.Resources.rOPCCloseClientConnectFmt, mClientCount))
                        End If
                        System.Threading.Thread.Sleep(500)
                        If Disposing Then
                            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.TankMonitor, String.Format("{0}...", My.Resources.rOPCDisconnectClient))
                        End If
                    End If
                    OPCFunction.UninitWTOPCsvr()
                End If

                MyHub.mBase.mMessageCenter.addMessageBase("OPC Server closed", sClassGID, EMMessageStatus.SystemRunStatus, EMGlobalMessageShowLocation.SystemTray, EMImportanceDegree.Medium, 30)
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.TankMonitor, String.Format("{0}...", My.Resources.rOPCServerClosed))
            End If
            ' Base disposal runs on both the managed and the finalizer path; disposedValue then
            ' blocks any second pass.
            MyBase.Dispose(Disposing)
            _Timer = Nothing
        End If
        Me.disposedValue = True
    End Sub
#End Region

#Region "Override EventSource"
    ''' <summary>
    ''' Returns do-nothing until the system configuration is ready and fails when the native DLL is
    ''' missing; File.Exists resolves the bare file name against the current directory. Otherwise it
    ''' runs loadConfig, registerOPC, initOPC and build in that order, and any exception becomes a
    ''' fail result with mInitOK left False.
    ''' </summary>
    Public Function init() As SuccessFailResult
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If Not IO.File.Exists(cDLLFile) Then
            Return SuccessFailResult.createFailResult(String.Format(My.Resources.rOPCInitFailFmt, cDLLFile))
        End If
        Try
            loadConfig()
            registerOPC()
            initOPC()
            build()
            ' Set only after every step returned; Dispose checks it before calling native
            ' shutdown.
            mInitOK = True
            MyHub.mBase.mMessageCenter.addMessageBase("OPC Server init complete", sClassGID, EMMessageStatus.SystemRunStatus, EMGlobalMessageShowLocation.SystemTray, EMImportanceDegree.Medium, 30)
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Return SuccessFailResult.createFailResultAutoConcat("OPC Server init", ex).getSelf
        End Try
    End Function

    Private _Timer As Timers.Timer
    ''' <summary>
    ''' Does nothing while halted, paused or before the configuration is ready. Otherwise it hooks
    ''' the minute event, queues one immediate refresh and starts the one-second beat timer,
    ''' creating the timer only on the first call and reusing it afterwards.
    ''' </summary>
    Public Function start() As SuccessFailResult
        If mHalt Or isPause Then
            Return SuccessFailResult.mDoNothingResult
        Else
            If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
                Return SuccessFailResult.mDoNothingResult
            End If
            AddHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf intevalUpdate
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf runThread, Nothing)
            If _Timer Is Nothing Then
                _Timer = New System.Timers.Timer(1000)
                AddHandler _Timer.Elapsed, AddressOf commBeats
            End If
            _Timer.Start()
            MyHub.mBase.mMessageCenter.addMessageBase("OPC Server start", sClassGID, EMMessageStatus.SystemRunStatus, EMGlobalMessageShowLocation.SystemTray, EMImportanceDegree.Medium, 30)
            Return SuccessFailResult.mSuccessResult
        End If
    End Function

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, so each beat and its native
    ''' client query run off the caller's thread.
    ''' </summary>
    Private Sub commBeats(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Me.raiseEventCommBeats(Nothing)
    End Sub

    ''' <summary>
    ''' Thread-pool entry for a full refresh; it checks both the global and local halt flags, and
    ''' logs only when the logger still exists.
    ''' </summary>
    Private Sub runThread(ByVal pData As Object)
        If MyHub.mBase.mHalt OrElse mHalt OrElse isPause Then
            Exit Sub
        End If
        Try
            updateAllTag()
        Catch ex As Exception
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "OPCServer.runThread", "OPCServer.runThread")
        End Try
    End Sub

    ''' <summary>
    ''' Minute-event handler; it queues the refresh instead of running it, so the raising thread is
    ''' not held by the tag updates.
    ''' </summary>
    Private Sub intevalUpdate(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt Or isPause Then
            Exit Sub
        End If
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf runThread, Nothing)
    end Sub

    Private _mHalt As Boolean
    ''' <summary>
    ''' Set by Dispose; read by every periodic path and by OPCTag before each update.
    ''' </summary>
    Public Property mHalt() As Boolean
        Get
            Return _mHalt
        End Get
        Set(ByVal Value As Boolean)
            _mHalt = Value
        End Set
    End Property

    Private _mInitOK As Boolean
    ''' <summary>
    ''' True only after init completed every step; gates native shutdown in Dispose.
    ''' </summary>
    Public Property mInitOK() As Boolean
        Get
            Return _mInitOK
        End Get
        Set(ByVal Value As Boolean)
            _mInitOK = Value
        End Set
    End Property

#End Region

End Class
