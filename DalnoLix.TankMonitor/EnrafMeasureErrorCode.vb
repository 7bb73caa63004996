' Reads a gauge's error codes over its serial protocol as a chain of five requests, each sent only
' after the gauge reports the previous value. run checks that a gauge and protocol were assigned,
' subscribes to the gauge's value event and sends the first request. _Gauge_valueReceived appends
' each value to a shared text buffer and sends the next request, and the fifth value completes the
' mission successfully with the whole buffer. Meanwhile a one-second timer counts ticks and ends
' the mission with an error once the count passes the configured wait. The value handler, the
' timer and Dispose share the _Halt flag and _TimerLock.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.Remoting.DataMessages
Imports System.Text
Imports DalnoLix.ShareModuleV201.StringFormater

Public Class EnrafMeasureErrorCode : Implements Entity.IExtraSoldier : Implements IDisposable

    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf

    ''' <summary>串口数据请求适配器（用于生成命令）</summary>
    ''' <remarks></remarks>
    Private _RequestAdapter As EnrafProtocolRequesAdapter

    ''' <summary>所等待的返回命令</summary>
    ''' <remarks></remarks>
    Private _RequestData As PacketEnrafRequest

    ''' <summary>
    ''' Created only after the first request has gone out, so it stays Nothing when run fails early;
    ''' missionComplete checks for that.
    ''' </summary>
    Private _gaugeAccessRecord As GaugeAccessRecord

    Private _Step As Integer
    ''' <summary>
    ''' Both callbacks are stored by run. Every received value reports through the progress one, and
    ''' missionComplete invokes the completion one asynchronously.
    ''' </summary>
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _SoldierProgress As DalnoLix.ShareModule.MissionProgressCaller

    ''' <summary>
    ''' Number of one-second ticks since run started, compared against the configured error-code
    ''' wait to detect a timeout.
    ''' </summary>
    Private _WaitCount As Integer = 0
    Private WithEvents _Timer As System.Timers.Timer
    ''' <summary>
    ''' 检查超时的所
    ''' </summary>
    ''' <remarks></remarks>
    Private _TimerLock As Object = New Object()

    ''' <summary>
    ''' Passed with every progress report; the access record is created with the negated value.
    ''' </summary>
    Public mBackground As Boolean
    ''' <summary>
    ''' Collects one line per value, label then reading, in request order. For example, readings 3,
    ''' 0, 0, 0, 1 give five lines from ES：3 down to EE.0.1：1, and that text becomes the success
    ''' payload.
    ''' </summary>
    Private _stringBuilder As StringBuilder = New Text.StringBuilder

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
    ''' Drives the request chain: the value type of each reply picks its label and the next request,
    ''' in the order ES, EP, EM, EH and finally EE. Other value types from the gauge neither record
    ''' anything nor advance the chain.
    ''' </summary>
    Private Sub _Gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
        Select Case e.mGaugeValueType

            Case DalnoLix.ShareModule.EnumGaugeValueType.fSPUError
                _stringBuilder.Append("ES：").AppendLine(e.mValue.ToString())
                _SoldierProgress.Invoke("成功获取ES值:" & e.mValue.ToString(), Me.mBackground)

                _RequestAdapter.requestZEP(_Gauge)

            Case DalnoLix.ShareModule.EnumGaugeValueType.fXPUError
                _stringBuilder.Append("EP：").AppendLine(e.mValue.ToString())
                _SoldierProgress.Invoke("成功获取EP值:" & e.mValue.ToString(), Me.mBackground)

                _RequestAdapter.requestZEM(_Gauge)

            Case DalnoLix.ShareModule.EnumGaugeValueType.EM
                _stringBuilder.Append("EM：").AppendLine(e.mValue.ToString())
                _SoldierProgress.Invoke("成功获取EM值:" & e.mValue.ToString(), Me.mBackground)

                _RequestAdapter.requestZEH(_Gauge)

            Case DalnoLix.ShareModule.EnumGaugeValueType.EH
                _stringBuilder.Append("EH：").AppendLine(e.mValue.ToString())
                _SoldierProgress.Invoke("成功获取EH值:" & e.mValue.ToString(), Me.mBackground)

                _RequestAdapter.requestZEE(_Gauge)

            Case DalnoLix.ShareModule.EnumGaugeValueType.EE
                _stringBuilder.Append("EE.0.1：").AppendLine(e.mValue.ToString())
                ' Halt is set first so later ticks skip their work. The stop is done under the
                ' same lock the tick handler holds while counting.
                Me._Halt = True
                SyncLock (Me._TimerLock)
                    If _Timer IsNot Nothing Then _Timer.Stop()
                End SyncLock
                ' Success carries the accumulated buffer text as its value.
                Me.missionComplete("成功获取错误码", _stringBuilder.ToString, EMMessageStatus.succeed)
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Closes the access record with the message when one exists. It then hands message, value and
    ''' status to the completion callback through BeginInvoke, so the callback runs on a thread-pool
    ''' thread and this method returns at once.
    ''' </summary>
    Public Sub missionComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage, True, "")
        End If
        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)

    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    Private _Halt As Boolean = False

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Cleanup runs only once; later calls just set the flag again.
        If Not Me.disposedValue Then
            ' Set before anything is released, so timer ticks during or after disposal skip their
            ' work.
            Me._Halt = True
            If disposing Then
                SyncLock (Me._TimerLock)
                    If Me._Timer IsNot Nothing Then
                        Me._Timer.Close()
                    End If
                End SyncLock
                '提前关闭线程

                If Me._Gauge IsNot Nothing Then
                    ' Unsubscribing keeps gauge values from reaching an instance whose fields are
                    ' about to become Nothing.
                    RemoveHandler Me._Gauge.eValueReceived, AddressOf Me._Gauge_valueReceived
                End If

                If _gaugeAccessRecord IsNot Nothing Then
                    _gaugeAccessRecord.Dispose()
                End If
            End If

            If _Timer IsNot Nothing Then
                _Timer.Dispose()
            End If

            ' All references are dropped. Calling run afterwards ends at the missing
            ' gauge/protocol check unless mGauge and mProtocol are set again.
            Me._Timer = Nothing
            Me._RequestAdapter = Nothing
            Me._RequestData = Nothing
            Me._Gauge = Nothing
            Me._Protocol = Nothing
            Me._gaugeAccessRecord = Nothing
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

    Public Function init() As Boolean Implements Entity.IExtraSoldier.init
        ' Clears the halt flag set by halt, Dispose or the final value, so timer ticks count
        ' again.
        Me._Halt = False


        Return Nothing
    End Function

    ''' <summary>
    ''' The timer is stopped while counting and restarted only if the wait has not run out. Example:
    ''' with a configured wait of 10, the eleventh tick, about eleven seconds after run, reports the
    ''' timeout and leaves the timer stopped.
    ''' </summary>
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If Not Me._Halt Then
            SyncLock (Me._TimerLock)
                _Timer.Stop()

                _WaitCount += 1
                If _WaitCount > MyHub.mModuleMain.mProperty.mErrorCodeMeasureWaitSecond Then

                    Me.missionComplete("获取错误码超时，自动退出。", "", EMMessageStatus.error)

                    Return
                End If
                _Timer.Start()
            End SyncLock
        End If

    End Sub

    Public Function run(ByVal pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, ByVal pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As Boolean Implements Entity.IExtraSoldier.run
        Me._SoldierProgress = pProgressCaller
        Me._SoldierComplete = pCompleteCaller

        ' Both must be set through mGauge and mProtocol before run. Without them the mission fails
        ' at once, and no request or timer is started.
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            Me.missionComplete("未传递要操作的仪表和串口协议对像，无法启动此操作。", "", EMMessageStatus.failt)
            Return False
        End If
        Dim mProgressTitle As String = "获取错误码," & "串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress
        Me._SoldierProgress.Invoke(mProgressTitle, Me.mBackground)


        Me._RequestAdapter = New EnrafProtocolRequesAdapter(_Protocol)
        ' Subscribed before the first request is sent, so an immediate reply still reaches the
        ' chain.
        AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
        Try
            '发送
            Me._RequestData = Me._RequestAdapter.requestZES(Me._Gauge)
            ' A Nothing result means no command was built; the mission ends before the access
            ' record and timer exist.
            If Me._RequestData Is Nothing Then
                Me.missionComplete("读取错误码出错,未生成正常发送命令", "", EMMessageStatus.error)
                Return False
            End If

        Catch ex As Exception
            Me.missionComplete("读取错误码出错," & ex.Message, "", EMMessageStatus.error)
            Return False
        End Try

        ' The record is opened only once the first request has gone out.
        Me._gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.errorCodeMeasure, Not mBackground)
        _gaugeAccessRecord.beginRecord(String.Format("读取仪表{0}错误码", _Gauge.mAddress))

        Me._Step = 1

        ' Ticks every 1000 ms, so the configured wait is counted in seconds.
        _Timer = New System.Timers.Timer(1000)
        _Timer.Start()
        Return True

    End Function


    ''' <summary>
    ''' 主动结束任务
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub halt() Implements Entity.IExtraSoldier.halt
        ' Only sets the flag; later timer ticks then skip their counting and report nothing.
        Me._Halt = True
    End Sub

End Class
