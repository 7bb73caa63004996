' Manages the link to a partner process for redundant operation through a LorvinixRemoting object,
' relaying commands and keyed string data between the two sides. init resolves the partner
' address, builds the remoting object from configured ports and subscribes to its message, command
' and data events. run then starts the object and releases anything waiting on mWaitRemoting, so
' init must come first. Incoming data and commands are parsed into enum values and handed to the
' protocol manager; the public send methods carry port requests, responses and port-use commands
' to the partner. The pause and halt flags gate both directions, and Dispose halts before
' releasing the remoting object under a lock with a bounded wait.
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.Remoting
Imports Lorvinix.RDLFProxy
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports System.Threading

''' <summary>
''' 与远程服务端的通讯。
''' .1 系统启动时，向远程服务获取一些于本地相关的配置数据，例如运行状态，实时液位等等。
''' .2 本地计算全部在本地进行，然后将结果实时的通过代理提交到远程服务，以实现数据的备份
''' </summary>
''' <remarks>
''' PCMax网络结构，没有使用任何方式的跨域连接，所以在双机热备方案中，将不使用跨域服务连接，
''' 使用面向消息的RDLF作为两个服务之间的通讯协议，系统本身不存在需要实现连接池，配置管理等功能。
''' 双机计算分配功能一方面使用常规的消息通讯，另一方面通过共享数据库的方式实现初步和状态更新。
''' </remarks>
Partial Public Class TMRemotingManager
    Implements IDisposable


    Public mRemotingObject As LorvinixRemoting
    Private _lockServerProxy As Object = New Object()


    Private Delegate Sub GetMessageCaller(ByVal pRemotingStatus As EnumRemotingStatus, ByVal pMessage As String)
    Private Delegate Sub TMRemotingCallerHandler()

    Public _IsRun As Boolean = False

    Private _LockSendRemotingCommand As Object = New Object()
    Private _LockSendRemotingData As Object = New Object()


#Region " Init & View 启动初始化相关操作"
    ''' <summary>
    ''' Returns mCancelResult without creating mRemotingObject when remoting is disabled, so run and
    ''' the status properties would then find it Nothing. Only the first IPv4 address that DNS
    ''' returns is used. If there is none, Array.Find yields Nothing and the IPEndPoint constructor
    ''' throws ArgumentNullException.
    ''' </summary>
    Public Function init() As HandleResult
        '.1 
        If MyHub.mModuleMain.mProperty.mRemotingEnable = False Then
            Return HandleResult.mCancelResult
        End If
        '.2
        ' The partner is given as an IP or a name (the options' hint); the listener takes IPv4.
        Dim ipAddr As Net.IPAddress = Array.Find(Net.Dns.GetHostAddresses(MyHub.mModuleMain.mProperty.mRemotingServer), Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork)
        ' This machine listens on its own port as master (mRemotingHostPort) and looks for the partner on the partner's.
        mRemotingObject = New LorvinixRemoting(MyHub.mModuleMain.mProperty.mRemotingHostPort, New Net.IPEndPoint(ipAddr, MyHub.mModuleMain.mProperty.mRemotingServerPort), MyHub.mModuleMain.mProperty.mRemotingClientPort)
        '.3
        AddHandler mRemotingObject.eRemotingMessage, AddressOf getMessage
        ' Attached before run starts the object, so events raised once the link starts reach
        ' getCommand and getData.
        AddHandler mRemotingObject.eReceiveCommand, AddressOf getCommand
        AddHandler mRemotingObject.eReceiveData, AddressOf getData

        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mInit, "冗余模块初始化完成...")
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Turns link status into application events. mData is ignored and changing only updates the
    ''' busy text. On changeToMaster, the status event is raised before useAllActualComm is called
    ''' on the protocol manager.
    ''' </summary>
    Private Sub getMessage(ByVal pRemotingStatus As EnumRemotingStatus, ByVal pMessage As String)
        Select Case pRemotingStatus
            Case EnumRemotingStatus.mData

            Case EnumRemotingStatus.changing
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mInit, pMessage)

            Case EnumRemotingStatus.changeToMaster
                '如果接收到返回的是一个changeToMaster状态，表明自己的伙伴启动完成，自己开始执行任务。
                MyHub.mBase.mGlobalEvent.raiseTMRemotingStatusChangeEvent(Me, EnumRemotingStatus.changeToMaster, pMessage)

                '//做一个全面的更新
                MyHub.mModuleMain.mProtocolManager.useAllActualComm()

            Case EnumRemotingStatus.error
                MyHub.mBase.mGlobalEvent.raiseTMRemotingStatusChangeEvent(Me, EnumRemotingStatus.error, pMessage)

            Case EnumRemotingStatus.searching
                MyHub.mBase.mGlobalEvent.raiseTMRemotingStatusChangeEvent(Me, EnumRemotingStatus.searching, pMessage)

            ' isSlaver is raised as a status event and also shown as busy text.
            Case EnumRemotingStatus.isSlaver
                MyHub.mBase.mGlobalEvent.raiseTMRemotingStatusChangeEvent(Me, EnumRemotingStatus.isSlaver, pMessage)
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mInit, pMessage)
        End Select
    End Sub
#End Region

#Region " run 运行"


    '.1 
    Public Function run() As HandleResult
        '.1
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mInit, "冗余模块开始启动")
        ' Needs the object created by init. The wait handle is set only after this call returns,
        ' so waiters resume with the link already started.
        mRemotingObject.run()

        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mInit, "冗余模块启动完成...")
        MyHub.mModuleMain.mWaitRemoting.Set()

        Return HandleResult.mOKResult
    End Function


#End Region

#Region " Data 收到来自远程端的数据и向远程端发送数据"

    ''' <summary>
    ''' Drops incoming data while paused or halted; nothing is queued for later. pType must name an
    ''' EnumRemotingData member, or Enum.Parse throws ArgumentException, and pKey must parse as a
    ''' Guid. A request is answered with responseCommData under the same key, so the partner can
    ''' match the answer to its port. An empty answer sends nothing.
    ''' </summary>
    Private Sub getData(ByVal pType As String, ByVal pKey As String, ByVal pValue As String)
        If _pause = True Or _Halt = True Then
            Return
        End If
        Dim pDataType As EnumRemotingData = System.Enum.Parse(GetType(EnumRemotingData), pType)
        Select Case pDataType
            Case EnumRemotingData.requestCommData
                Dim pCommGID As New Guid(pKey)
                Dim pCommData As String = MyHub.mModuleMain.mProtocolManager.requestVirtualCommData(pCommGID, pValue)
                If String.IsNullOrEmpty(pCommData) = True Then Return

                Me.sendRemotingData(EnumRemotingData.responseCommData, pKey, pCommData)

            Case EnumRemotingData.responseCommData
                Dim pCommGID As New Guid(pKey)
                MyHub.mModuleMain.mProtocolManager.responseVirtualCommData(pCommGID, pValue)
        End Select
    End Sub
#End Region

#Region " Command 收到来自远程端的命令и向远程端发送命令"

    ''' <summary>
    ''' Uses the same pause and halt gate as getData. pParameter carries the port Guid as text and
    ''' pParameter2 is ignored. Any parsed command other than useActualComm is accepted but does
    ''' nothing.
    ''' </summary>
    Private Sub getCommand(ByVal pCommand As String, ByVal pParameter As String, ByVal pParameter2 As String)
        If _pause = True Or _Halt = True Then
            Return
        End If
        Dim pCommand2 As EnumRemotingCommand = System.Enum.Parse(GetType(EnumRemotingCommand), pCommand)
        Select Case pCommand2
            Case EnumRemotingCommand.useActualComm
                Dim pCommGID As New Guid(pParameter)
                MyHub.mModuleMain.mProtocolManager.useActualComm(pCommGID)
        End Select
    End Sub

#End Region

#Region " 状态和属性"
    ''' <summary>
    ''' These read mRemotingObject directly, so they throw NullReferenceException when init returned
    ''' early or after Dispose.
    ''' </summary>
    Public ReadOnly Property mIsClient() As Boolean
        Get
            Return mRemotingObject.mIsServer = False
        End Get
    End Property
    Public ReadOnly Property mIsActive() As Boolean
        Get
            Return mRemotingObject.mIsActived
        End Get
    End Property
    Public ReadOnly Property mAssociateActive() As Boolean
        Get
            Return mRemotingObject.mAssociateActive
        End Get
    End Property

#End Region

#Region " 与伙伴进程之间的通讯"

    Public Sub commandPartnerUseVirtualComm(ByVal pCommGID As Guid)
        '向伙伴进程发送一个命令，要求其使用虚拟串口进行通讯
        sendRemotingCommand(EnumRemotingCommand.useVirtualComm, pCommGID.ToString())
    End Sub
    Public Sub commandPartnerUseActualComm(ByVal pCommGID As Guid)
        sendRemotingCommand(EnumRemotingCommand.useActualComm, pCommGID.ToString())
    End Sub
    ''' <summary>
    ''' A command is dropped silently unless the link is active and neither paused nor halted. The
    ''' command travels as the enum's name so the partner's getCommand can parse it back, and the
    ''' third field is sent empty.
    ''' </summary>
    Protected Sub sendRemotingCommand(ByVal pCommand As EnumRemotingCommand, ByVal pCommandData As String)
        If mIsActive = False Then Return
        If _pause = True Or _Halt = True Then
            Return
        End If
        mRemotingObject.sendCommad(pCommand.ToString(), pCommandData, "")
    End Sub

    ''' <summary>
    ''' Sends a request keyed by the port's Guid; the partner's getData answers with
    ''' responseCommData under the same key.
    ''' </summary>
    Public Sub requestCommData(ByVal pCommGID As Guid, ByVal pRequestData As String)
        sendRemotingData(EnumRemotingData.requestCommData, pCommGID.ToString(), pRequestData)
    End Sub
    Public Sub responseCommData(ByVal pCommGID As Guid, ByVal pResponseData As String)
        sendRemotingData(EnumRemotingData.responseCommData, pCommGID.ToString(), pResponseData)
    End Sub
    ''' <summary>
    ''' Unlike commands, data is gated only on the halt and pause flags, not on mIsActive. The type
    ''' goes out as the enum's name for the partner's getData to parse.
    ''' </summary>
    Protected Sub sendRemotingData(ByVal pDataType As EnumRemotingData, ByVal pKey As String, ByVal pData As String)
        If _Halt = True Then Return
        If _pause = True Then
            Return
        End If
        mRemotingObject.sendData(pDataType.ToString(), pKey, pData)
    End Sub
#End Region

#Region " IDisposable Support 资源释放"

    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' _Halt is set first so the incoming handlers and both send paths stop before the remoting
        ' object goes away.
        If Not Me.disposedValue Then
            _Halt = True
            ' 释放其他状态(托管对象)。


            '使用了线程锁，提供中断等待的超时时间为3秒钟。
            If System.Threading.Monitor.TryEnter(_lockServerProxy, 3000) Then
                Try
                    If mRemotingObject IsNot Nothing Then
                        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mHalt, "系统正在关闭远程服务端模块...", EMMessageStatus.mDebug)

                        mRemotingObject.Dispose()
                    End If
                Finally
                    System.Threading.Monitor.Exit(_lockServerProxy)
                End Try
            Else
                MyHub.mBase.mDebugLog.writerDebug("Dispose超时", "_MutexServerProxy")
            End If
            mRemotingObject = Nothing
            ' The lock object is nulled too; disposedValue stops a later call from reaching
            ' Monitor.TryEnter with Nothing.
            _lockServerProxy = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mHalt, "系统正在关闭远程模块...", EMMessageStatus.mDebug)
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


#Region " Suspending & Comeback 挂起和返回"
    ''' <summary>
    ''' While set, incoming data and commands and both send paths discard their work rather than
    ''' buffer it; comeback clears the flag. Both methods always return True.
    ''' </summary>
    Protected _pause As Boolean = False
    Public Function comeback() As Boolean
        _pause = False
        Return True
    End Function

    Public Function suspend() As Boolean
        _pause = True
        Return True
    End Function
#End Region


#Region " Halt 中止"
    ''' <summary>
    ''' Gates traffic like _pause but is also set by Dispose, and the property lets callers set or
    ''' clear it directly.
    ''' </summary>
    Protected _Halt As Boolean
    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property
#End Region

#Region " 初始化顺序 ILifecycle.ISoldier 接口实现"
    Dim _mInitOK As Boolean
    Public Property mInitOK() As Boolean
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property
#End Region

End Class
