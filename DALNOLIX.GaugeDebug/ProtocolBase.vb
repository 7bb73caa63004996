' Base for one communication line and its gauges that tracks a single sent command at a time and
' drives polling from a 50 ms timer. Each tick, under _MutexPatrol, checkSentCommandIsNothing
' tests the pending command; once it is older than max(500, cycleInterval) ms, clearSentCommand
' resends it or, after _tryCountMax tries, drops it and raises eMessageNotReceived. Only when no
' command is pending and cycleInterval has passed since the last beat does the tick call the
' subclass's heartBeat. init must run before run, since the tick reads mCommConfig.
Imports DALNOLIX.Common
Imports System.IO.Ports

#Region "delegate"

''' <summary>
''' sender is typed Object here, while the not-received handler takes ProtocolBase, so listeners
''' to this event must cast it.
''' </summary>
Public Delegate Sub InstrumentMessageReceivedEventHandler(ByVal sender As Object, ByVal e As ProtocolDataEventArgs)
Public Delegate Sub InstrumentMessageNotReceiveEventHandler(ByVal sender As ProtocolBase, ByVal e As ProtocolErrorDataEventArgs)

#End Region 'delegate

''' <summary>
''' 通讯协议基类：一条通讯线路(CIU)及其仪表。同一时刻只跟踪一条已发送的命令；
''' 超过 cycleInterval(至少 500 ms) 未应答的命令重发，发满 _tryCountMax 次后作废并发出 eMessageNotReceived。
''' </summary>
Public MustInherit Class ProtocolBase
    Implements IProtocolRequest, IDisposable

    Public mGID As Guid
    Public mCommConfig As Config_CIU
    Public mCIUAddress As Integer = 0
    Public mGaugeList As New Dictionary(Of Integer, GaugeBase)
    Public mPriorityGauge As GaugeBase
    Public mAutoPatrol As Boolean
    Public mCIUFound As Boolean = False
    ''' <summary>
    ''' Cleared by init and set by Dispose; while True every timer tick returns at once.
    ''' </summary>
    Public mHalt As Boolean = False
    Public mWaitGauge As GaugeBase

    Protected _ReceivedBuffer As New List(Of Byte)
    Protected _GaugeEnumerator As IEnumerator
    Protected _GaugeCount As Integer
    Protected _LastTime As DateTime
    Protected _pause As Boolean = False
    Protected _restartCounter As Integer = 0
    Protected _tryCountMax As Integer = 3
    ''' <summary>
    ''' Timers.Timer can raise Elapsed on several pool threads at once, and this mutex lets only one
    ''' tick work; a tick that cannot get it within 20 ms is skipped.
    ''' </summary>
    Protected _MutexPatrol As New Threading.Mutex
    Protected _lockWaitGauge As New Threading.Mutex
    Protected _lockSentCommandData As New Threading.Mutex
    ''' <summary>
    ''' The one command awaiting an answer, guarded by _lockSentCommandData; Nothing means the line
    ''' is free for a heartbeat.
    ''' </summary>
    Protected _SentCommandData As PacketRequestBase

    Private _CycleTimer As Timers.Timer
    ''' <summary>
    ''' Starts at construction time, so the first heartBeat comes no sooner than cycleInterval after
    ''' the object is built.
    ''' </summary>
    Private _LastBeatTime As DateTime = DateTime.Now
    Private _RWLockWaitCommand As New Threading.ReaderWriterLock

    Public Event eMessageNotReceived As InstrumentMessageNotReceiveEventHandler

    Public MustOverride ReadOnly Property mIsRun() As Boolean
    Public MustOverride Property mIOAdapter() As IOAdapterBase
    Protected MustOverride Sub createIOAdapter()
    Protected MustOverride Sub restartIOAdapter()
    Protected MustOverride Sub sendCommandBase(ByVal pSendData As PacketRequestBase)
    Public MustOverride Sub heartBeat()
    Public MustOverride Function runMainComm() As Boolean
    Public MustOverride Sub getInputMessage(ByVal pMessage() As Byte)

    Public Sub New(ByVal pGID As Guid)
        mGID = pGID
    End Sub

    Public Function init(ByVal pComm As Config_CIU) As Boolean
        mCommConfig = pComm
        mCIUAddress = pComm.fCIUAddress
        mHalt = False
        Return True
    End Function

    ''' <summary>
    ''' 巡视间隔，即配置的延迟毫秒数
    ''' </summary>
    Public ReadOnly Property cycleInterval() As Integer
        Get
            ' Throws if init has not set mCommConfig, and the timer tick reads it on every pass.
            Return mCommConfig.fDelayMSecond
        End Get
    End Property

    ''' <summary>
    ''' 启动巡视定时器：检查已发送命令是否超时，线路空闲时按 cycleInterval 调用 heartBeat。
    ''' </summary>
    Public Overridable Function run() As Boolean
        If _CycleTimer Is Nothing Then
            _CycleTimer = New Timers.Timer(50)
            AddHandler _CycleTimer.Elapsed, AddressOf cycleTimer_Elapsed
        End If
        _CycleTimer.Enabled = True
        Return True
    End Function

    Private Sub cycleTimer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        If mHalt OrElse _pause Then Exit Sub
        If _MutexPatrol.WaitOne(20, False) Then
            Try
                If checkSentCommandIsNothing() = False Then Exit Sub
                ' E.g. with cycleInterval 1000, a tick 950 ms after the last beat exits; the beat
                ' comes on the first tick past 1000 ms.
                If DateTime.Now.Subtract(_LastBeatTime).TotalMilliseconds < cycleInterval Then Exit Sub
                ' Set before heartBeat, and the Catch swallows its exceptions, so a failing
                ' heartBeat only costs that one beat.
                _LastBeatTime = DateTime.Now
                heartBeat()
            Catch ex As Exception
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' True 表示没有等待应答的命令
    ''' </summary>
    Protected Function checkSentCommandIsNothing() As Boolean
        ' A lock not obtained within 100 ms yields False, which the tick treats like a pending
        ' command.
        If _lockSentCommandData.WaitOne(100, False) Then
            Try
                If _SentCommandData Is Nothing Then Return True
                If DateTime.Now.Subtract(_SentCommandData.mRequestTime).TotalMilliseconds < Math.Max(500, cycleInterval) Then Return False
                ' The Mutex is owned by this thread, so the nested WaitOne in clearSentCommand
                ' succeeds and is matched by its own ReleaseMutex.
                Return clearSentCommand()
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' 清除已发送的命令，未达到最大次数时重发
    ''' </summary>
    ''' <returns>True 表示命令已清除，False 表示命令已重发</returns>
    Protected Function clearSentCommand() As Boolean
        Dim lLost As PacketRequestBase = Nothing
        If _lockSentCommandData.WaitOne(100, False) Then
            Try
                If _SentCommandData IsNot Nothing Then
                    _SentCommandData.mTryCounter += 1
                    ' E.g. with _tryCountMax 3 and a counter starting at 0, the command is resent
                    ' at the first and second timeout and dropped at the third.
                    If _SentCommandData.mTryCounter >= _tryCountMax Then
                        lLost = _SentCommandData
                        _SentCommandData = Nothing
                    Else
                        sendCommandBase(_SentCommandData)
                        ' False tells the caller the command is still pending, so no heartbeat
                        ' follows the resend.
                        Return False
                    End If
                End If
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try
            ' Raised after the inner release; when reached from checkSentCommandIsNothing the
            ' outer hold of the same mutex is still active.
            If lLost IsNot Nothing Then
                RaiseEvent eMessageNotReceived(Me, New ProtocolErrorDataEventArgs(lLost, "命令发送" & lLost.mTryCounter & "次无应答"))
            End If
            Return True
        End If
        Return False
    End Function

    Protected Sub clearWaitGauge()
        If _lockWaitGauge.WaitOne(1000, False) Then
            Try
                mWaitGauge = Nothing
            Finally
                _lockWaitGauge.ReleaseMutex()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 发送请求对象中等待的命令，并清空其等待位置
    ''' </summary>
    Public Function sendWaitCommand(ByVal pRequestObject As IProtocolRequest) As Boolean
        Dim lCommand As PacketRequestBase = pRequestObject.mWaitCommandQueue
        If lCommand Is Nothing Then Return False
        ' The slot is emptied before sending, so the same command is not sent twice through this
        ' path.
        pRequestObject.mWaitCommandQueue = Nothing
        sendCommandBase(lCommand)
        Return True
    End Function

    Protected Sub closeIOAdapter()
        If mIOAdapter IsNot Nothing Then
            mIOAdapter.Dispose()
            mIOAdapter = Nothing
        End If
    End Sub

#Region "IProtocolRequest"
    Public ReadOnly Property mRWLockWaitCommand() As Threading.ReaderWriterLock Implements IProtocolRequest.mRWLockWaitCommand
        Get
            Return _RWLockWaitCommand
        End Get
    End Property

    Public Property mWaitCommandQueue() As PacketProtocolBase Implements IProtocolRequest.mWaitCommandQueue

    Public ReadOnly Property mAddress() As Integer Implements IProtocolRequest.mAddress
        Get
            Return mCIUAddress
        End Get
    End Property
#End Region

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' mHalt is set first so ticks already queued return at once, then the timer is detached
        ' and the adapter disposed and released.
        mHalt = True
        If _CycleTimer IsNot Nothing Then
            RemoveHandler _CycleTimer.Elapsed, AddressOf cycleTimer_Elapsed
            _CycleTimer.Enabled = False
            _CycleTimer = Nothing
        End If
        closeIOAdapter()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
