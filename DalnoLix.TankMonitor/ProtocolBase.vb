' Runs a polled tank-gauge protocol over an IO adapter. A timer calls heartBeatBegin, which lets
' the subclass's heartBeat run only when no sent request is outstanding and the patrol interval
' has passed. One outstanding request is held in _SentCommandData; it is resent after a timeout
' until the configured try count is reached, then reported through eMessageNotReceived. Commands
' queued on IProtocolRequest objects go out through sendWaitCommand under the same patrol mutex.
' The adapter can also be swapped between the real port and a virtual one backed by a redundancy
' partner, whose queries are answered from a response cache; init(pComm) must precede run(), and
' Dispose undoes init's event subscription.
Imports DalnoLix.Base
Imports Lorvinix.DBProxy.DBFacade

Public MustInherit Class ProtocolBase : Implements IDisposable, ISoldier, IProtocolRequest

    ''' <summary>
    ''' Starts at 5000 ms in run(); the first tick switches it to 50 ms, so later ticks fire often
    ''' and heartBeatBegin does the real pacing by cycleInterval.
    ''' </summary>
    Protected xCycleTimerCtrl As Timers.Timer
    Protected _ReceivedBuffer As New List(Of Byte)
    Public mCommConfig As DalnoLix.Entity.Config_Communication
    Protected _CommPort As DalnoLix.Entity.Config_PortBase
    Protected _GaugeEnumerator As IEnumerator
    Protected _GaugeCount As Integer = 1

    ''' <summary>
    ''' Serializes heartbeats, queued-command sends and adapter swaps, so only one of them touches
    ''' the line at a time.
    ''' </summary>
    Protected _MutexPatrol As New Threading.Mutex
    ''' <summary>
    ''' Copied from the port configuration in init(pComm) and exposed as mAddress; it also addresses
    ''' packets built for remote cache requests.
    ''' </summary>
    Public mCIUAddress As Integer = 0
    Protected _viaCIU As Boolean
    Public mAutoPatrol As Boolean
    Protected _CIUWaitSecond As Integer = 60
    Protected _gaugeWaitSecond As Int32 = 5

    Protected _tryCountMax As Int32 = 3
    Protected _WaitGauge As GaugeBase
    Protected _lockWaitGauge As New Threading.Mutex            '操作gauge时锁定,保证修改不冲突
    Public mPriorityGauge As GaugeBase                        '优先采集 
#Region "队列命令"
    Protected _RWLockCommand As Threading.ReaderWriterLock               '控制队列的工具
    ''' <summary>
    ''' 一个Tank当前等待的命令队列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>waitCommandQueue ,mRWLockWaitCommand</remarks>
    ReadOnly Property mRWLockWaitCommand() As Threading.ReaderWriterLock Implements IProtocolRequest.mRWLockWaitCommand
        Get
            ' Created on first use, so callers can lock the queue even before init has run.
            If _RWLockCommand Is Nothing Then
                _RWLockCommand = New Threading.ReaderWriterLock
            End If
            Return _RWLockCommand
        End Get
    End Property
    Protected _CommandList As Queue(Of PacketProtocolBase)
    ReadOnly Property mWaitCommandQueue() As Queue(Of PacketProtocolBase) Implements IProtocolRequest.mWaitCommandQueue
        Get
            ' Lazily created here, but init() always replaces it with a fresh queue.
            If _CommandList Is Nothing Then
                _CommandList = New Queue(Of PacketProtocolBase)
            End If
            Return _CommandList
        End Get
    End Property
#End Region

    Protected _connectCIUTryCount As Int32 = 0
    Protected _connectVCIUTryCount As Int32 = 0
    Private _CIUFound As Boolean = True
    Private _CIUFoundCounter As Int32 = 0
    ''' <summary>
    ''' 能否连接上CInit
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>开始通讯为False,通讯连通为True</remarks>
    Public Property mCIUFound() As Boolean
        Get
            Return _CIUFound
        End Get
        Set(ByVal value As Boolean)
            ' Counts successful contacts; a False-to-True transition raises the recovery event and
            ' resets both connect retry counters, while staying True only logs on every 10th
            ' contact (10, 20, 30...).
            If value Then
                _CIUFoundCounter += 1
                If _CIUFound = False Then
                    MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.ciuConnected, "CIU通讯恢复", "")
                    MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "CIU通讯恢复", DalnoLix.Entity.EnumMessageStatus.loginGood)
                    _connectCIUTryCount = 0
                    _connectVCIUTryCount = 0
                ElseIf _CIUFoundCounter Mod 10 = 0 Then
                    MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "CIU正在通讯", DalnoLix.Entity.EnumMessageStatus.loginGood)
                End If
                ' Wraps the counter back to zero before it can grow without bound; the Mod 10
                ' cadence simply restarts.
                If _CIUFoundCounter > 1000000 Then
                    _CIUFoundCounter = 0
                End If
            End If
            _CIUFound = value
        End Set
    End Property
    ''' <summary>
    ''' Marks the CIU as found without raising the recovery event or touching the counter.
    ''' </summary>
    Protected Sub setTempCIUFound()
        _CIUFound = True
    End Sub

    Protected Sub clearWaitGauge()
        ' Waits at most one second; if the mutex is not obtained, the waiting gauge is left
        ' unchanged.
        If _lockWaitGauge.WaitOne(1000) Then
            Try
                _WaitGauge = Nothing
            Finally
                _lockWaitGauge.ReleaseMutex()
            End Try
        End If
    End Sub

    Protected _SentCommandData As PacketRequestBase
    Protected _LastTime As DateTime
    ''' <summary>
    ''' 命令是否完毕
    ''' </summary>
    ''' <returns>真表示没有命令，假表示正在处理命令</returns>
    ''' <remarks></remarks>
    Protected _lockSentCommandData As New Threading.Mutex
    ''' <summary>
    ''' Returns True when the line is free for a new heartbeat. A pending request younger than
    ''' Max(500 ms, cycleInterval) returns False; an older one goes to clearSentCommand. For
    ''' example, with cycleInterval 200 the threshold is 500 ms, and a request 700 ms old is either
    ''' resent (False) or dropped (True).
    ''' </summary>
    Protected Overridable Function checkSentCommandIsNothing() As Boolean
        ' If the lock cannot be taken within 100 ms, the line is treated as busy and False is
        ' returned.
        If _lockSentCommandData.WaitOne(100) Then
            Try
                If _SentCommandData IsNot Nothing Then   '
                    Dim xTime = DateTime.Now.Subtract(_SentCommandData.mRequestTime)
                    '如果等待时间小于0.5秒,表示还没轮到接收数据
                    '如果等待时间大于0.5小于柜顺序时间,表示该命令还没完成,继续等待
                    '否则表示错过了该命令的通讯时间.通知客户
                    '通过重发命令.
                    If xTime.TotalMilliseconds < Math.Max(500, cycleInterval) Then '命令刚刚发送
                        Return False
                    ElseIf clearSentCommand() = False Then      '加3次命令作废
                        Return False
                    End If
                End If
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try
            Return True
        End If
        Return False
    End Function

    Public Event eMessageNotReceived As InstrumentMessageNotReceiveEventHandler
    ''' <summary>
    ''' Lets subscribers learn that a request exhausted its retries without an answer.
    ''' </summary>
    Protected Sub sentCommandNotReceived(ByVal pPakcet As PacketRequestBase)
        RaiseEvent eMessageNotReceived(Me, pPakcet)
    End Sub

    ''' <summary>
    ''' 清除已发送的命令,未达到最大次数时重发
    ''' </summary>
    ''' <returns>真表示命令已清除,假表示命令已重发</returns>
    ''' <remarks></remarks>
    Protected Function clearSentCommand() As Boolean
        ' Each expiry adds one try. With _tryCountMax 3, the first and second expiries resend the
        ' same packet, and the third raises eMessageNotReceived and discards it.
        If _lockSentCommandData.WaitOne(100) Then
            Try
                If _SentCommandData IsNot Nothing Then
                    _SentCommandData.mTryCounter += 1
                    If _SentCommandData.mTryCounter >= _tryCountMax Then
                        sentCommandNotReceived(_SentCommandData)
                        _SentCommandData = Nothing
                    Else
                        sendCommandBase(_SentCommandData)
                        Return False
                    End If
                End If
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try
            ' Reached whenever the slot ends up empty, even if it was already empty; this drops
            ' any pending remote-response callback so the next cache miss can issue a fresh
            ' request.
            If returnVirtualCommRequestCaller IsNot Nothing Then
                returnVirtualCommRequestCaller = Nothing
            End If
            Return True
        End If
        Return False
    End Function

    Public Sub addGauge(ByVal pGauge As GaugeBase)
        ' Gauges are keyed by address, and a second gauge with an address already present is
        ' silently ignored, so the first one registered wins.
        If mGaugeList.ContainsKey(pGauge.mData.fGaugeAddress) = False Then
            mGaugeList.Add(pGauge.mData.fGaugeAddress, pGauge)
        End If
    End Sub

    Public mGaugeList As New Dictionary(Of Int32, GaugeBase)


    Private _firstBegin As Boolean = False
    ''' <summary>
    ''' 运行通讯协议
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>包括启动IO通讯,初始化"呼叫命令",启动巡视</remarks>
    Public Overridable Function run() As Boolean
        ' The first timer tick uses this flag to start the IO adapter instead of running a
        ' heartbeat.
        _firstBegin = True
        xCycleTimerCtrl = New Timers.Timer(5000)
        AddHandler xCycleTimerCtrl.Elapsed, AddressOf xCycleTimerCtrl_Elapsed
        xCycleTimerCtrl.Enabled = True
    End Function

    Private _heartBeatErrorCount As Int32
    Protected _heartBeatBusy As Boolean = False
    ''' <summary>
    ''' 用户停止通讯
    ''' </summary>
    ''' <remarks></remarks>
    Protected _pause As Boolean = False
    Private _lastBeatTime As DateTime = DateTime.Now
    ''' <summary>
    ''' Each tick counts against _heartBeatErrorCount. The count returns to zero whenever a tick
    ''' actually gets through the busy guard, so it only grows while ticks keep finding a heartbeat
    ''' still running.
    ''' </summary>
    Protected Sub xCycleTimerCtrl_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' A halted protocol stops its own timer from within the tick.
        If _Halt Then
            closeTimer()
            Exit Sub
        End If
        ' Set by restartIOAdapter while it rebuilds the adapter; ticks are skipped and do not
        ' count toward the busy limit.
        If _pause Then
            Exit Sub
        End If
        _heartBeatErrorCount += 1
        If _heartBeatBusy = False Then
            Try
                _heartBeatBusy = True
                If _firstBegin Then
                    _firstBegin = False
                    ' From here on the timer polls every 50 ms; cycleInterval limits how often
                    ' heartBeat actually runs.
                    xCycleTimerCtrl.Interval = 50
                    _LastTime = DateTime.Now
                    Try
                        mIOAdapter.run()
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writerError("TankProtocolBase.xCycleTimerCtrl_Elapsed.firstBegin", ex)
                        MsgBox("启动通讯时出现错误:" & ex.Message, vbOKOnly, MyHub.mBase.appTitle)
                    End Try
                    ' The Finally below still resets the busy flag and error count after this
                    ' early exit.
                    Exit Sub
                End If
                heartBeatBegin()
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("TankProtocolBase.xCycleTimerCtrl_Elapsed", ex)
            Finally
                _heartBeatErrorCount = 0
                _heartBeatBusy = False
            End Try
        End If
        ' At the 50 ms interval, about 1000 consecutive blocked ticks is roughly 50 seconds of a
        ' heartbeat never finishing; the timer is then stopped for good, and the user is told to
        ' restart.
        If _heartBeatErrorCount > 1000 Then
            closeTimer()
            Dim xMessage = "串口" & mPortName & "因系统或硬件故障，已停止工作，要恢复请排除故障以后重启软件或电脑。"
            MyHub.mBase.mAppLog.writeLog(xMessage, ExtendModuleEnum.TankComm)
            MsgBox(xMessage, vbOKOnly, MyHub.mBase.appTitle)
        End If
        Return
    End Sub

    Public Sub heartBeatBegin()
        ' Gives up after 20 ms if a queued send or adapter swap holds the line; the next tick
        ' tries again.
        If _MutexPatrol.WaitOne(20) Then
            Try
                If _Halt Then
                    Exit Sub
                End If
                ' May itself resend or drop a timed-out request as a side effect before reporting
                ' that the line is busy.
                If checkSentCommandIsNothing() = False Then
                    '通讯正在通话中,其它命令只能等待,让它们重新设置时间.
                    Return
                End If
                Dim xNowTime = DateTime.Now.Subtract(_lastBeatTime)
                ' Example: with patrolInterval 1000, ticks every 50 ms call heartBeat about once
                ' per second.
                If xNowTime.TotalMilliseconds < cycleInterval Then
                    Return
                End If
                _lastBeatTime = DateTime.Now
                heartBeat()
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Called only from heartBeatBegin, while the patrol mutex is held and no request is
    ''' outstanding.
    ''' </summary>
    Public MustOverride Sub heartBeat()

    Protected Sub closeTimer()
        ' Detaching the handler first keeps a tick that is already queued from reaching this
        ' instance through the timer again.
        If xCycleTimerCtrl IsNot Nothing Then
            RemoveHandler xCycleTimerCtrl.Elapsed, AddressOf xCycleTimerCtrl_Elapsed
            xCycleTimerCtrl.Enabled = False
            xCycleTimerCtrl = Nothing
        End If
    End Sub
    ''' <summary>
    ''' 发送验证命令表示通讯线路OK
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride ReadOnly Property mIsRun() As Boolean

    ''' <summary>
    ''' 传感器巡回时间间隔
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property cycleInterval() As Integer
        Get
            ' Read from the port configuration, so init(pComm) must have set _CommPort before any
            ' heartbeat or timeout check runs.
            Return _CommPort.patrolInterval
        End Get
    End Property

    ''' <summary>
    ''' Returns True when a command was sent or the line is busy, and False when nothing was sent,
    ''' including when the patrol mutex is not free within 100 ms.
    ''' </summary>
    Public Function sendWaitCommand(ByVal pRequestObject As IProtocolRequest) As Boolean
        If _MutexPatrol.WaitOne(100, False) Then
            Try
                Return patrolWaitCommand(pRequestObject)
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
        Return False
    End Function

    Protected Function patrolWaitCommand(ByVal pObject As IProtocolRequest) As Boolean
        ' A halted protocol reports busy so callers do not keep pushing commands.
        If _Halt Then
            Return True
        End If
        If _lockSentCommandData.WaitOne(100) Then
            Try
                ' While a request awaits its reply, the queue is left untouched.
                If _SentCommandData IsNot Nothing Then
                    Return True '正在收取命令不发送新命令
                End If
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try
            Try
                ' ReaderWriterLock throws ApplicationException when this 100 ms wait expires; the
                ' Catch below turns that into a False result.
                pObject.mRWLockWaitCommand.AcquireWriterLock(100)
                Try
                    If pObject.mWaitCommandQueue.Count > 0 Then
                        ' Queued items are typed as the base packet class and are converted to
                        ' this request type when assigned.
                        Dim xCmd As PacketEnrafRequest
                        xCmd = pObject.mWaitCommandQueue.Dequeue()
                        ' Only one command leaves per call; the rest stay queued for later calls.
                        sendCommandBase(xCmd)
                        '正在发送命令,这时通讯线路正忙.
                        Return True
                    Else
                        Return False
                    End If
                Finally
                    pObject.mRWLockWaitCommand.ReleaseWriterLock()
                End Try
            Catch ex As ApplicationException
                MyHub.mBase.mDebugLog.writerDebugError(Me, ex, "mRWLockWaitCommand")
                Return False
            End Try
        End If
    End Function

#Region "IO Device 通讯类"

    Public MustOverride Function runMainComm() As Boolean
    Public ReadOnly Property mIsUseBackupComm() As Boolean
        Get
            ' With no adapter yet, the protocol reports that it is not on the backup line.
            If mIOAdapter Is Nothing Then Return False
            Return mIOAdapter.mIsBackup
        End Get
    End Property
    ''' <summary>
    ''' IO Device接收数据,并解释成命令
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public MustOverride Sub getInputMessage(ByVal pMessage() As Byte)
    Protected MustOverride Sub createIOAdapter()



    Protected MustOverride Sub sendCommandBase(ByVal pSendData As PacketRequestBase)
    ''' <summary>
    ''' Copies port settings, including retry limit, CIU address and protocol type, before calling
    ''' the overridable init().
    ''' </summary>
    Public Function init(ByVal pComm As DalnoLix.Entity.Config_Communication) As Boolean
        mCommConfig = pComm
        _CommPort = pComm.mContextPort
        _tryCountMax = pComm.mContextPort.maxTryCount
        mCIUAddress = pComm.mContextPort.fCIUAddress
        mProtocolType = pComm.mContextPort.fProtocolType
        init()
    End Function
    Public ReadOnly Property mPortName() As String
        Get
            ' Before an adapter exists, the configured name stands in for the physical port name.
            If Me.mIOAdapter Is Nothing Then
                Return mCommConfig.fName
            Else
                Return mIOAdapter.portName
            End If
        End Get
    End Property
    Protected Sub closeIOAdapter()
        '重新启动时,清除当前命令.因为新的连接已启动.不能指望重新能有返回值.
        _SentCommandData = Nothing
        If mIOAdapter IsNot Nothing Then
            ' The halt flag is set on the adapter before disposal so the adapter can stop its own
            ' activity first.
            mIOAdapter.mHalt = True
            mIOAdapter.Dispose()
            mIOAdapter = Nothing
        End If
    End Sub
    ''' <summary>
    ''' 所属的IOAdapter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Property mIOAdapter() As IOAdapterBase
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Set on every call, even a repeated one, so timer ticks and queued sends stop right away.
        _Halt = True
        If Not Me.disposedValue Then
            ' The handler init added goes with the protocol: a disposed protocol follows no redundancy switch.
            If _GlobalEvent IsNot Nothing Then RemoveHandler _GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
            If disposing Then
                closeTimer()
                closeIOAdapter()
                _GaugeEnumerator = Nothing
                ' Waits at most 100 ms; if the lock is held, the pending request is left for
                ' closeIOAdapter's earlier unguarded clear.
                If _lockSentCommandData.WaitOne(100) Then
                    Try
                        _SentCommandData = Nothing
                    Finally
                        _lockSentCommandData.ReleaseMutex()
                    End Try
                End If
                clearCommCahce()
                ' The 6 is passed to the global message event as given.
                MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(6, "系统正在清除命令队列...", DalnoLix.Entity.EnumMessageStatus.loginNormal)
                ' Waits up to 10 seconds for any queue user to finish before the queue is emptied
                ' and released.
                mRWLockWaitCommand.AcquireWriterLock(10000)
                Try
                    With _CommandList
                        .Clear()
                    End With
                    _CommandList = Nothing
                Finally
                    mRWLockWaitCommand.ReleaseWriterLock()
                End Try
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' 此代码添加了以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请不要更改此代码。将清理代码放入上面的 Dispose( disposing as Boolean ) 中。
        Dispose(True)
        ' Finalization is suppressed because Dispose(True) has already released everything this
        ' class holds.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "属性"

    Private _mGID As Guid
    ''' <summary>
    ''' 仪器实体GID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mGID() As Guid
        Get
            Return _mGID
        End Get
        Set(ByVal value As Guid)
            _mGID = value
        End Set
    End Property
    ''' <summary>
    ''' Only the GID is set here; a protocol is not usable until init(pComm) and run() have been
    ''' called.
    ''' </summary>
    Public Sub New(ByVal pGID As Guid)
        mGID = pGID
    End Sub
#End Region

#Region "启动和关闭"
    Private _ExtendProperty As PortExtendProperty
    ReadOnly Property mExtendProperty() As PortExtendProperty
        Get
            ' Built and loaded on first access, keyed by this protocol's GID.
            If _ExtendProperty Is Nothing Then
                _ExtendProperty = New PortExtendProperty(mGID)
                _ExtendProperty.load()
            End If
            Return _ExtendProperty
        End Get
    End Property
    ''' <summary>
    ''' 初始化所需对话窗口和日志
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>GaugeProtocol,mCaseProtocol为空,则设置,TankProtocol为重设GaugeProtocol对话窗口(2)</remarks>
    Public Overridable Function init() As Boolean
        _Halt = False
        ' A fresh queue replaces any existing one, so commands queued before init are discarded.
        _CommandList = New Queue(Of PacketProtocolBase)
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        ' Subscribes to redundancy status changes; Dispose removes this same handler.
        AddHandler _GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
        _CIUWaitSecond = MyHub.mModuleMain.mProperty.mCIUWaitMaxSecond
        MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "通讯模块初始化完成", DalnoLix.Entity.EnumMessageStatus.loginNormal)
    End Function

#End Region

#Region "公共代码"
    Protected Function isHexNumberChar(ByVal pChar As Char) As Boolean

        ' The character is upper-cased first, so 'a' to 'f' count as hex digits too.
        Select Case Char.ToUpper(pChar)
            Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, _
            "6"c, "7"c, "8"c, "9"c, "A"c, "B"c, "C"c, _
            "D"c, "E"c, "F"c
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Accepts sign and decimal point as well as digits, so parseNumerString can collect values
    ''' such as "-3.2".
    ''' </summary>
    Public Shared Function isDigitNumberChar(ByVal pChar As Char) As Boolean
        Select Case pChar
            Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, _
                "6"c, "7"c, "8"c, "9"c, "+"c, "-"c, "."c
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private _requestTryCount As Int32 = 0
    ''' <summary>
    ''' Collects the first contiguous run of digit, sign or dot characters and lets Val parse it.
    ''' "T=+12.5mm" yields "+12.5", giving 12.5; "L 12-3" yields "12-3", and Val stops at the minus,
    ''' giving 12. Input with no such characters yields 0.
    ''' </summary>
    Public Shared Function parseNumerString(ByVal pMessage As String) As Double
        Dim i As Int32

        Dim xHadNumbers As Boolean = False
        Dim xNumber As String = String.Empty
        For i = 0 To pMessage.Length - 1

            Dim xC As Char = pMessage.Chars(i)
            If isDigitNumberChar(xC) Then
                xNumber += xC.ToString
                xHadNumbers = True
            Else
                ' Characters before the first number are skipped; the first non-number after it
                ' ends the scan.
                If xHadNumbers Then
                    Exit For
                End If
            End If
        Next
        Return Val(xNumber)
    End Function

    ''' <summary>
    ''' 是否初始化成功
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _InitOK As Boolean = False
    ReadOnly Property mInitOK() As Boolean
        Get
            Return _InitOK
        End Get
    End Property
#End Region
    ReadOnly Property mAddress() As Integer Implements IProtocolRequest.mAddress
        Get
            Return mCIUAddress
        End Get
    End Property

    Public Property mHalt() As Boolean
        Get
            ' Backed by the same flag that Dispose and init set.
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
            ' Halting stops the timer and the adapter; setting False does not restart either, so
            ' run() is needed again.
            If _Halt Then
                closeTimer()
                If mIOAdapter IsNot Nothing Then
                    mIOAdapter.mHalt = True
                End If

            End If
        End Set
    End Property

    ''' <summary>
    ''' Called when a reply arrives: it marks the CIU as reachable, which may raise the recovery
    ''' event, and refreshes _LastTime.
    ''' </summary>
    Protected Sub receiveMessageCommon()
        mCIUFound = True
        '要接收的命令接收到了,更新最后时间
        _LastTime = DateTime.Now
        '取消仪器通不上的警报
        If MyHub.mModuleMain.mProperty.mCommAlertKeepOnConnected = False Then
            MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mCommPortAlertClassGID, mIOAdapter.portName)
        End If
    End Sub

    Protected _restartCounter As Int32 = 0

    ''' <summary>
    ''' I/O线路通了,重新启动所有通讯设备.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub restartIOAdapter()
        ' Pausing makes timer ticks return at once, so no heartbeat uses the adapter while it is
        ' replaced.
        _pause = True
        _restartCounter = 0
        Try
            Do
                _restartCounter += 1
                Try
                    closeIOAdapter()
                    createIOAdapter()
                    ' Both outcomes of run() return, so only an exception leads to another
                    ' attempt.
                    If mIOAdapter.run() = False Then
                        Return
                    End If
                    Return
                Catch ex As Exception
                    ' Makes at most four attempts: failures on attempts one to three wait one
                    ' second and retry, and a failure on the fourth is logged and raised as a
                    ' disconnect.
                    If _restartCounter > 3 Then
                        MyHub.mBase.mDebugLog.writerError(Me, ex, "重启通讯类失败.")
                        MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.ciuDisconnected, "通讯中断", "")
                        Return
                    Else
                        System.Threading.Thread.Sleep(1000)
                    End If
                End Try
            Loop Until _restartCounter > 10
        Finally
            ' The Finally resumes heartbeats on every exit path, including the early Returns
            ' above.
            _pause = False
        End Try

    End Sub

#Region "虚拟通讯"

    ''' <summary>
    ''' Maps a request's string form to the raw response bytes last received for it, so partner
    ''' queries can be answered without using the line.
    ''' </summary>
    Protected _CommDataCache As Dictionary(Of String, Byte())
    Private _RWLockCommCache As New Threading.ReaderWriterLock
    Protected _Halt As Boolean
    Private _GlobalEvent As GlobalEvent
    '请求在接收数据后返回的命令
    Public Delegate Sub returnVirtualCommRequest2Handler(ByVal pCommGID As Guid, ByVal pResponseData As String)
    ''' <summary>
    ''' Non-Nothing while a request started for a partner query is still awaiting its answer;
    ''' requestCommCacheData uses it to avoid issuing duplicates.
    ''' </summary>
    Private returnVirtualCommRequestCaller As returnVirtualCommRequest2Handler
    Protected _CIUCommandResult As String
    Protected Sub addCommCache(ByVal pCmd As PacketEnrafRequest)
        ' The command's ToString text is the cache key and must match the string that
        ' requestCommCacheData receives.
        Dim pData = pCmd.ToString
        Try
            _RWLockCommCache.AcquireWriterLock(1000)
            Try
                If _CommDataCache Is Nothing Then
                    _CommDataCache = New Dictionary(Of String, Byte())
                End If
                ' A newer response for the same command replaces the older one.
                If _CommDataCache.ContainsKey(pData) Then
                    _CommDataCache(pData) = pCmd.mResponse.mResponseBufferBytes
                Else
                    _CommDataCache.Add(pData, pCmd.mResponse.mResponseBufferBytes)
                End If
            Finally
                _RWLockCommCache.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("addCommCache", ex, "Remoting.Add" & mPortName)
        End Try
    End Sub
    Protected Sub returnVirtualCommRequest(ByVal pCmd As PacketEnrafRequest)
        ' Only requests flagged as remoting requests are answered to the partner; the call is
        ' asynchronous, so reception is not held up by remote delivery.
        If pCmd.mIsRemotingRequest AndAlso returnVirtualCommRequestCaller IsNot Nothing Then
            returnVirtualCommRequestCaller.BeginInvoke(mCommConfig.mGID, pCmd.mResponse.mResponseString, Nothing, Nothing)
        End If
        ' Cleared in every case so the next cache miss can start a new request.
        returnVirtualCommRequestCaller = Nothing
    End Sub
    Protected Sub clearCommCahce()
        Try
            _RWLockCommCache.AcquireWriterLock(1000)
            Try
                If _CommDataCache Is Nothing Then
                    Exit Sub
                End If
                _CommDataCache.Clear()
            Finally
                _RWLockCommCache.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("clearCommCahce", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the cached ASCII response, or an empty string on a miss, a lock timeout or an error.
    ''' The first miss starts a real request, and later misses count while it is pending. Trace:
    ''' miss 1 requests, misses 2 to 4 raise the count to 3, miss 5 clears the pending callback, and
    ''' miss 6 requests again.
    ''' </summary>
    Public Function requestCommCacheData(pCmdString As String) As String
        Dim pData As String
        Try
            _RWLockCommCache.AcquireReaderLock(1000)

            Try
                pData = String.Empty
                If _CommDataCache Is Nothing Then
                    pData = String.Empty
                ElseIf _CommDataCache.ContainsKey(pCmdString) Then
                    pData = (System.Text.Encoding.ASCII.GetString(_CommDataCache(pCmdString)))
                Else
                    If returnVirtualCommRequestCaller Is Nothing Then
                        returnVirtualCommRequestCaller = AddressOf returnVirtualCommRequest2
                        ' A string that does not parse as a command sends nothing, yet the
                        ' callback stays set, so retries are counted as if a request were pending.
                        Dim xPackeg As New PacketEnrafRequest(mCIUAddress)
                        If xPackeg.parseCommandString(pCmdString) Then
                            xPackeg.mIsRemotingRequest = True
                            Dim xRequest As New EnrafProtocolRequesAdapter(Me, Me)
                            xRequest.request(xPackeg)
                        End If
                        _requestTryCount = 0
                    ElseIf _requestTryCount > 2 Then
                        _requestTryCount = 0
                        returnVirtualCommRequestCaller = Nothing
                    Else
                        _requestTryCount += 1
                    End If
                    pData = String.Empty
                End If
            Finally
                _RWLockCommCache.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "requestCommCacheData")
            pData = String.Empty
        End Try
        Return pData
    End Function
    Protected Sub returnVirtualCommRequest2(pCommGID As Guid, pResponseData As String)
        MyHub.mModuleMain.mRemoting.responseCommData(pCommGID, pResponseData)
    End Sub
    Public Sub responseCommCacheData(ByVal pData As String)
        ' ASCII-encoded, matching how requestCommCacheData decodes the cached bytes.
        Dim xDATA() As Byte = System.Text.Encoding.ASCII.GetBytes(pData)
        Dim xDataSource = "虚拟串口"
        ' Raised with the virtual-port label as its source before parsing, so monitors see the
        ' data as if it came off the line.
        MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(False, xDATA, mCommConfig, xDataSource)
        getInputMessage(xDATA)
    End Sub

    Private Sub _GlobalEvent_eRemotingStatusChange(ByVal sender As Object, ByVal e As DalnoLix.RemotingStatusChangeEventArgs)
        ' Only the first partner connection, while still on the real adapter, triggers the switch
        ' to the virtual port.
        If e.mStatus = Lorvinix.Remoting.EnumRemotingStatus.partnerConnected AndAlso _firstConvertToVirtual = False AndAlso mIsUseVirtualComm = False Then
            _firstConvertToVirtual = True
            useVirtualComm()
        ElseIf e.mStatus = Lorvinix.Remoting.EnumRemotingStatus.remotingConnected Then
            ' Once the remoting link itself is up, the flag is set without switching, so a later
            ' partner connection does not force a switch; nothing in this class sets it back to
            ' False.
            _firstConvertToVirtual = True
        End If
    End Sub
    Private _firstConvertToVirtual As Boolean = False
    ''' <summary>
    ''' Returns True when a switch has been started; the switch runs asynchronously because
    ''' useVirtualComm can wait up to 5 seconds for the patrol mutex and then sleeps.
    ''' </summary>
    Protected Function runVirtualComm() As Boolean
        If MyHub.mModuleMain.mRemoting IsNot Nothing AndAlso MyHub.mModuleMain.mRemoting.mAssociateActive Then
            MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "真实串口中断,启用虚拟串口...", DalnoLix.Entity.EnumMessageStatus.loginWaiting)
            Dim xHandler As New useVirtualCommHandler(AddressOf useVirtualComm)
            xHandler.BeginInvoke(Nothing, Nothing)
            Return True
        Else
            MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "无冗余机器或冗余机器无法连接,继续使用主串口连接", DalnoLix.Entity.EnumMessageStatus.loginXXXX)
            Return False
        End If
    End Function

    Private Delegate Sub useVirtualCommHandler()
    ''' <summary>
    ''' 因为到通讯分站的串口断了，停止使用主机通讯。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub useVirtualComm()
        ' If the line stays busy for 5 seconds, nothing is switched.
        If _MutexPatrol.WaitOne(5000, False) Then
            Try
                ' The partner is told to take the real port before this side gives it up and
                ' dispose its own adapter.
                MyHub.mModuleMain.mRemoting.commandPartnerUseActualComm(mCommConfig.mGID)
                If mIOAdapter IsNot Nothing Then
                    mIOAdapter.Dispose()
                    mIOAdapter = Nothing
                End If
                ' Received virtual data is routed into the same getInputMessage path as real port
                ' data.
                mIOAdapter = New VirtualIOAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
                mIOAdapter.init()
                mIOAdapter.run()
                MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "虚拟串口启用", DalnoLix.Entity.EnumMessageStatus.loginWaiting)
                ' Holding the patrol mutex for one more second keeps heartbeats and queued sends
                ' off the new adapter while it settles.
                System.Threading.Thread.Sleep(1000)
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
    End Sub

#Region "恢复到主通讯器"
    ''' <summary>
    ''' 切换回到主串口
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub runMainCommFromVirtual()
        '查看通讯设备是否通了
        If _MutexPatrol.WaitOne(5000, False) Then
            Try

                ' Already on the real port, so there is nothing to switch; the Finally still
                ' releases the mutex.
                If mIOAdapter IsNot Nothing AndAlso mIOAdapter.mIsVirtual = False Then
                    Exit Sub
                End If
                If mIOAdapter IsNot Nothing Then
                    MyHub.mBase.mAppLog.writeLog("关闭虚拟串口" & mPortName, ExtendModuleEnum.TankComm)
                    mIOAdapter.Dispose()
                    mIOAdapter = Nothing
                End If
                MyHub.mBase.mAppLog.writeLog("生成真实串口" & mPortName, ExtendModuleEnum.TankComm)
                ' The real adapter is created and running before the partner is told to drop the
                ' real port, which is the reverse of the order used in useVirtualComm.
                mIOAdapter = New TankCommunicationAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
                mIOAdapter.init()
                mIOAdapter.run()
                MyHub.mBase.mDebugLog.writerDebug("真实串口启用", mPortName & "useActualComm")
                MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "真实串口启用", DalnoLix.Entity.EnumMessageStatus.loginWaiting)
                '通知伙伴
                MyHub.mBase.mDebugLog.writerDebug("通知伙伴机", mPortName & "useActualComm")
                '再命令分站的Virtual串口停用.
                MyHub.mModuleMain.mRemoting.commandPartnerUseVirtualComm(mCommConfig.mGID)
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
        ' Logged even when the mutex was not obtained or no switch was needed.
        MyHub.mBase.mDebugLog.writerDebug("真实串口切换完毕", mPortName & "useActualComm")
    End Sub
#End Region

    ''' <summary>
    ''' 是否正在使用虚拟串口的通讯器
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mIsUseVirtualComm() As Boolean
        Get
            ' With no adapter, this reports the real port rather than the virtual one.
            If mIOAdapter Is Nothing Then Return False
            Return mIOAdapter.mIsVirtual
        End Get
    End Property
#End Region
#Region "转储数据"
    ''' <summary>
    ''' Set from the port configuration in init(pComm).
    ''' </summary>
    Public mProtocolType As DalnoLix.Entity.EnumProtocolType
#End Region

End Class
