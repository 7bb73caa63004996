' Sends one free-text command, held in mCommand, to a gauge and reports the protocol's reply as
' the mission result. run subscribes to the protocol's reply and no-reply events, builds and sends
' the request, opens an access record and starts a one-second timer. Each event is matched against
' the stored request, so events for other requests on the same protocol are ignored. A matching
' reply ends the mission with success. A matching no-reply event, or a reply that carries an
' exception, ends it with an error. The timer reports progress every second and gives up after the
' configured manual-command wait.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Imports Lorvinix.Remoting.DataMessages


Public Class EnrafMeasureManual : Implements Entity.IExtraSoldier : Implements IDisposable

    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf
    ''' <summary>串口数据请求适配器（用于生成命令）</summary>
    ''' <remarks></remarks>
    Private _RequestAdapter As EnrafProtocolRequesAdapter

    ''' <summary>所等待的返回命令</summary>
    ''' <remarks></remarks>
    Private _RequestData As PacketEnrafRequest

#Region "任务级变量"

    Private _Step As Integer
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _SoldierProgress As DalnoLix.ShareModule.MissionProgressCaller
    Private _gaugeAccessRecord As GaugeAccessRecord
    ''' <summary>
    ''' Raw command text. It is passed to the request adapter, written to the debug log and included
    ''' in the result messages.
    ''' </summary>
    Public mCommand As String = String.Empty
#End Region

    ''' <summary>
    ''' One-second ticks counted since run, compared against the configured manual-command wait.
    ''' </summary>
    Private _WaitCount As Integer = 0
    Private WithEvents _Timer As System.Timers.Timer
    Public mBackground As Boolean
    ''' <summary>
    ''' Only changes the access-record label, which gets a 强制执行 prefix when True.
    ''' </summary>
    Public mPower As Boolean = False

#Region "属性"
    Public Property mProtocol() As ProtocolEnraf
        Get
            Return _Protocol
        End Get
        Set(ByVal value As ProtocolEnraf)
            _Protocol = value
        End Set
    End Property

    Public Property mGauge() As GaugeEnraf
        Get
            Return _Gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            _Gauge = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Ends the access record when run got far enough to create it. It then reports through
    ''' BeginInvoke, so the completion callback runs asynchronously.
    ''' </summary>
    Public Sub missionComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage, True, "")
        End If
        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Handles every reply the protocol raises. A reply carrying an exception ends the mission with
    ''' an error before any request matching. Otherwise only a reply whose request equals the stored
    ''' one ends it successfully, with the raw response string as the value.
    ''' </summary>
    Private Sub _Protocol_messageReceived(ByVal sender As Object, ByVal e As ProtocolDataEventArgs)
        If _Halt Then Return
        If e.mException IsNot Nothing Then
            '完成，返回上一级
            MyHub.mBase.mDebugLog.writerDebug("手工命令异常结束" & e.mException.ToString, "GaugeAccess")

            Me.missionComplete(e.mException.Message, e.mCommandData.mResponseString, DalnoLix.Contracts.Base.EMMessageStatus.error)
            Return
        End If
        ' Without a stored request no reply can be matched, so the mission fails here rather than
        ' waiting for the timeout.
        If _RequestData Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("手工命令" & mCommand & "异常结束:因通讯干扰，请求命令丢失.", "GaugeAccess")
            Me.missionComplete("手工命令" & mCommand & "异常结束:因通讯干扰，请求命令丢失.", e.mCommandData.mResponseString, DalnoLix.Contracts.Base.EMMessageStatus.error)
            Return
        End If
        ' Replies to other requests fall through without producing a result.
        If _RequestData.isEqual(e.mCommandData.mRequest) Then
            MyHub.mBase.mDebugLog.writerDebug("手工命令结束" & e.mCommandData.mResponseString, "GaugeAccess")
            '完成，返回上一级
            Me.missionComplete("执行手工命令" & Me.mCommand & " -->返回:" & e.mCommandData.mResponseString, e.mCommandData.mResponseString, DalnoLix.Contracts.Base.EMMessageStatus.succeed)
        End If
    End Sub

    ''' <summary>
    ''' Raised when a request got no answer. Events from other protocol instances are ignored, and a
    ''' timeout is reported only for the stored request.
    ''' </summary>
    Private Sub eMessageNotReceived(ByVal sender As Object, ByVal e As PacketRequestBase)
        If _Halt Then Return
        If Not (sender.Equals(_Protocol)) Then
            Return
        End If
        If _RequestData Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("手工命令异常结束:因通讯干扰，请求命令丢失.", "GaugeAccess")


            Me.missionComplete("手工命令" & Me.mCommand & "异常结束:因通讯干扰，请求命令丢失.", "", DalnoLix.Contracts.Base.EMMessageStatus.error)
            Return
        End If

        If _RequestData.isEqual(e) Then
            Me.missionComplete("命令" & mCommand & "已超时,仪表无返回", "", DalnoLix.Contracts.Base.EMMessageStatus.error)
            '完成，返回上一级
        End If
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    Private _Halt As Boolean = False
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Cleanup runs only once.
        If Not Me.disposedValue Then
            ' Set before anything is released, so handlers already in flight return early instead
            ' of using fields that are about to become Nothing.
            _Halt = True
            If disposing Then

                If Me._Timer IsNot Nothing Then
                    Me._Timer.Stop()
                End If

                If Me._Protocol IsNot Nothing Then
                    ' Both handlers must be removed; otherwise the protocol keeps a reference to
                    ' this instance and keeps calling its handlers.
                    RemoveHandler Me._Protocol.eMessageReceived, AddressOf Me._Protocol_messageReceived
                    RemoveHandler Me._Protocol.eMessageNotReceived, AddressOf Me.eMessageNotReceived
                End If
                If _gaugeAccessRecord IsNot Nothing Then
                    _gaugeAccessRecord.Dispose()
                End If


                Me._Step = 0
            End If
            If Me._Timer IsNot Nothing Then
                _Timer.Dispose()
            End If
            Me._Timer = Nothing
            Me._gaugeAccessRecord = Nothing
            Me._Protocol = Nothing
            Me._RequestAdapter = Nothing
            Me._RequestData = Nothing
            Me._Gauge = Nothing
            Me._Protocol = Nothing
            Me._SoldierProgress = Nothing
            Me._SoldierComplete = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可释放模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清除代码放在上面的 Dispose(ByVal disposing As Boolean) 中。
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Only clears the halt flag so the handlers and timer act again.
    ''' </summary>
    Public Function init() As Boolean Implements Entity.IExtraSoldier.init
        Me._Halt = False
    End Function

    ''' <summary>
    ''' Each tick stops the timer, counts, reports progress, then restarts the timer unless the
    ''' count has passed the configured wait. Example: with a wait of 5, the sixth tick logs the
    ''' count 6, reports a timeout and leaves the timer stopped.
    ''' </summary>
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If Me._Halt Then
            Return
        End If

        ' Dispose can clear the field from another thread, so both uses are guarded.
        If _Timer IsNot Nothing Then
            _Timer.Stop()

            _WaitCount += 1

            _SoldierProgress.Invoke("正在执行手工命令", mBackground)

            If _WaitCount > MyHub.mModuleMain.mProperty.mManualCommandWaitSecond Then
                MyHub.mBase.mDebugLog.writerDebug("手工命令超时" & _WaitCount, "GaugeAccess")

                Me.missionComplete("执行手工命令" & Me.mCommand & " -->超时", Nothing, DalnoLix.Contracts.Base.EMMessageStatus.error)

                Return
            End If

            If _Timer IsNot Nothing Then
                _Timer.Start()
            End If
        End If
    End Sub

    Public Function run(ByVal pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, ByVal pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As Boolean Implements Entity.IExtraSoldier.run
        Me._SoldierProgress = pProgressCaller
        Me._SoldierComplete = pCompleteCaller

        ' Without both, the mission fails immediately and no handler is attached.
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            Me.missionComplete("未传递要操作的仪表和串口协议对像，无法启动此操作。", Nothing, DalnoLix.Contracts.Base.EMMessageStatus.failt)
            Return False
        End If
        Dim mProgressTitle As String = "执行手工命令," & "串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress
        _SoldierProgress.Invoke(mProgressTitle, mBackground)

        Me._RequestAdapter = New EnrafProtocolRequesAdapter(_Protocol)


        ' Handlers are attached before the request is sent, so an early reply or no-reply event is
        ' not missed.
        AddHandler _Protocol.eMessageReceived, AddressOf _Protocol_messageReceived
        AddHandler _Protocol.eMessageNotReceived, AddressOf Me.eMessageNotReceived

        Try
            ' The returned request is kept so the handlers can tell this command's reply apart
            ' from others.
            Me._RequestData = Me._RequestAdapter.request(Me._Gauge, Me.mCommand)
            If Me._RequestData Is Nothing Then
                Me.missionComplete("执行手工命令出错,未生成正常发送命令", Nothing, DalnoLix.Contracts.Base.EMMessageStatus.error)
                Return False
            End If

        Catch ex As Exception
            Me.missionComplete("执行手工命令出错," & ex.Message, Nothing, DalnoLix.Contracts.Base.EMMessageStatus.error)
            Return False
        End Try
        MyHub.mBase.mDebugLog.writerDebug("发送命令" & Me.mCommand, "GaugeAccess")

        Me._Step = 1

        ' The record opens only after the send succeeded; if building the request failed, no
        ' record exists and missionComplete skips it.
        _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.manualCommand, Not mBackground)
        If mPower Then
            _gaugeAccessRecord.beginRecord("强制执行" & mCommand)
        Else
            _gaugeAccessRecord.beginRecord(mCommand)
        End If

        ' 1000 ms interval, so the wait setting counts seconds.
        _Timer = New System.Timers.Timer(1000)
        _Timer.Start()
        Return True
    End Function


    ''' <summary>
    ''' 主动结束任务
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub halt() Implements Entity.IExtraSoldier.halt
        ' Only sets the flag. The reply handlers and the timer then report nothing.
        Me._Halt = True
    End Sub
End Class
