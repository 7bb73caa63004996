' Runs a multi-point temperature reading on one Enraf gauge as a chain of requests, where each
' request is sent only after the gauge reports the previous value. run checks that a gauge and a
' protocol were set, hooks the gauge's eValueReceived event, sends the first VX request and starts
' a 10-second timer. _Gauge_valueReceived then answers each aim reply with the next VX index. For
' foreground missions it also answers each abs reply with the next UX index. The timer only counts
' idle ticks and ends the mission on timeout, while missionComplete closes the access record and
' reports the result. Dispose is what unhooks the event and stops the timer.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Public Class EnrafMeasureTemperatureThread
    Implements IDisposable


    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf
    ''' <summary>
    ''' Built in run from _Gauge and used for every VX and UX request in the chain; it stays Nothing
    ''' until run passes its validation.
    ''' </summary>
    Private _RequestAdapter As EnrafProtocolRequesAdapter
    ''' <summary>
    ''' Created only for foreground missions, so it is Nothing for background runs and each use
    ''' checks for that.
    ''' </summary>
    Private _gaugeAccessRecord As GaugeAccessRecord

    Private _Step As Integer
    ''' <summary>
    ''' Both callbacks are stored by run; progress is invoked synchronously at each step, while
    ''' completion is raised asynchronously through BeginInvoke in missionComplete.
    ''' </summary>
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _SoldierProgress As DalnoLix.ShareModule.MissionProgressCaller
    ''' <summary>
    ''' WithEvents wires _Timer_Elapsed to this timer, which fires on a thread-pool thread every 10
    ''' seconds once run starts it.
    ''' </summary>
    Private WithEvents _Timer As System.Timers.Timer

    ''' <summary>
    ''' Timer ticks since the last handled reply; every reply case except abs16 resets it to 0, and
    ''' a value above 60 ends the mission.
    ''' </summary>
    Private _WaitCount As Integer = 0
    ''' <summary>
    ''' Caught errors in the tick handler; the sixth one ends the mission.
    ''' </summary>
    Private _ErrorCount As Integer = 0


#Region "IMission"
    ''' <summary>
    ''' 是否后台任务  True:是 False:否
    ''' </summary>
    ''' <remarks></remarks>
    Public mBackground As Boolean

#End Region


#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    ''' <summary>
    ''' Set by Dispose and halt and cleared by init; only _Timer_Elapsed reads it, so the reply
    ''' handler keeps sending requests after halt.
    ''' </summary>
    Private _Halt As Boolean = False

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Me.disposedValue = False Then
            ' Raised before anything is torn down so a tick already queued on the timer returns at
            ' once instead of using fields that are about to be cleared.
            _Halt = True
            If disposing Then
                If _Timer IsNot Nothing Then
                    _Timer.Stop()
                End If

                If _Gauge IsNot Nothing Then
                    ' The gauge is supplied from outside, so without unhooking, later replies from
                    ' it would keep calling into this instance.
                    RemoveHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
                End If

                If _gaugeAccessRecord IsNot Nothing Then
                    _gaugeAccessRecord.Dispose()
                End If

            End If

            ' The timer is disposed whether or not disposing is True; the references below are
            ' then cleared so nothing keeps the gauge or callbacks alive.
            If _Timer IsNot Nothing Then
                _Timer.Dispose()
            End If

            _Timer = Nothing
            _gaugeAccessRecord = Nothing
            _Gauge = Nothing
            _RequestAdapter = Nothing
            _Protocol = Nothing
            _SoldierProgress = Nothing
            _SoldierComplete = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' 添加此代码以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region

    Public Function init() As Boolean
        ' Clears the halt flag so timer ticks are processed again; the disposed state is not
        ' reset.
        _Halt = False
    End Function


    Public Property mProtocol As ProtocolEnraf
        Get
            Return _Protocol
        End Get
        Set(value As ProtocolEnraf)
            _Protocol = value
        End Set
    End Property

    Public Property mGauge As GaugeEnraf
        Get
            Return _Gauge
        End Get
        Set(value As GaugeEnraf)
            _Gauge = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False after reporting a tip-level completion when the gauge or protocol is missing;
    ''' otherwise it starts the request chain and returns True without waiting for any reply.
    ''' </summary>
    Public Function run(pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As Boolean
        '添加开始测量的提示语
        _SoldierProgress = pProgressCaller
        _SoldierComplete = pCompleteCaller
        ' The completion callback is stored before this check so missionComplete can report the
        ' failure.
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            missionComplete("未传递要操作的仪表和串口协议对像，无法启动测温度操作。", Nothing, EMMessageStatus.mTip)

            Return False
        Else

            Dim mMessage As String = "开始测量温度,串口" & _Protocol.mIOAdapter.portName & "," & "仪表" & _Gauge.mAddress
            _SoldierProgress.Invoke(mMessage, mBackground)

            ' The adapter must exist before the handler is hooked, because the handler uses it for
            ' every next request.
            _RequestAdapter = New EnrafProtocolRequesAdapter(_Gauge)
            ' Hooked before the first request so that even a quick reply to index 0 is handled.
            AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
            _RequestAdapter.requestMeasureVX(_Gauge, 0)

            If mBackground = False Then
                ' Inside this branch Not mBackground is always True.
                _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.multiTemMeasure, Not mBackground)
                _gaugeAccessRecord.beginRecord(String.Format("读取仪表{0}多点温度", _Gauge.mAddress))
            End If


            ' With a 10000 ms interval and a limit of 60, a mission gets no reply for 61 ticks,
            ' about 610 seconds, before it times out.
            _Timer = New System.Timers.Timer(10000)
            _Timer.Start()
            _Step = 1
            Return True
        End If
    End Function


    ''' <summary>
    ''' Drives the chain: aim1 to aim15 request VX 1 to 15; aim16 switches to UX 0 in the foreground
    ''' or finishes in the background; abs1 to abs15 request UX 1 to 15; abs16 finishes. A
    ''' foreground run therefore sends 16 VX and 16 UX requests, and a background run sends 16 VX
    ''' requests. Reply types not listed fall through and do not reset _WaitCount.
    ''' </summary>
    Private Sub _Gauge_valueReceived(sender As Object, e As GaugeValueReceivedEventArgs)
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim1
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第1点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 1)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim2
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第2点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 2)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim3
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第3点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 3)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim4
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第4点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 4)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim5
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第5点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 5)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim6
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第6点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 6)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim7
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第7点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 7)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim8
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第8点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 8)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim9
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第9点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 9)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim10
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第10点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 10)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim11
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第11点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 11)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim12
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第12点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 12)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim13
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第13点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 13)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim14
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第14点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 14)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim15
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第15点温度", mBackground)
                _RequestAdapter.requestMeasureVX(_Gauge, 15)
            Case DalnoLix.ShareModule.EnumGaugeValueType.aim16
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第16点温度", mBackground)
                ' Background missions stop after the temperatures, while foreground ones go on to
                ' read the thermometer positions, starting at UX index 0.
                If mBackground Then
                    '后台任务只需要温度，不需要温度计位置。
                    missionComplete("多点温度测量结束", Nothing, EMMessageStatus.mInfo)
                Else
                    _RequestAdapter.requestMeasureUX(_Gauge, 0)
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs1
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第1点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 1)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs2
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第2点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 2)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs3
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第3点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 3)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs4
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第4点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 4)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs5
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第5点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 5)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs6
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第6点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 6)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs7
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第7点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 7)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs8
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第8点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 8)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs9
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第9点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 9)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs10
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第10点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 10)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs11
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第11点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 11)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs12
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第12点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 12)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs13
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第13点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 13)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs14
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第14点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 14)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs15
                _WaitCount = 0
                _SoldierProgress.Invoke("获取第15点温度计位置", mBackground)
                _RequestAdapter.requestMeasureUX(_Gauge, 15)
            Case DalnoLix.ShareModule.EnumGaugeValueType.abs16
                '完成
                missionComplete("多点温度测量结束", Nothing, EMMessageStatus.mInfo)
        End Select
    End Sub

    ''' <summary>
    ''' Closes the access record for foreground missions, then raises the completion callback with
    ''' BeginInvoke so the calling reply or timer thread does not wait for the caller's handler.
    ''' </summary>
    Public Sub missionComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        If Not mBackground Then
            If _gaugeAccessRecord IsNot Nothing Then
                _gaugeAccessRecord.endRecord(pMessage, True, "")
            End If
        End If

        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Stops the timer while it works and restarts it in Finally unless the mission ended, so ticks
    ''' never overlap. For example, if the gauge stops replying after aim5, _WaitCount climbs from 0
    ''' and the 61st tick exceeds 60 and reports the timeout.
    ''' </summary>
    Private Sub _Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If _Halt Then
            Return
        End If
        _Timer.Stop()
        _WaitCount += 1
        Dim mDoAgain As Boolean = True
        Try
            If _WaitCount > 60 Then
                mDoAgain = False
                missionComplete("检测多点温度超时", Nothing, EMMessageStatus.mError)

                Return
            End If
        Catch ex As Exception
            ' Each error is logged and counted; up to five let the timer restart, and the sixth
            ' reports a tip and stops the timer.
            MyHub.mBase.mDebugLog.writerError("EnrafMeasureTemperatureThread._Timer_Elapsed", ex)
            _ErrorCount += 1
            If _ErrorCount > 5 Then
                mDoAgain = False
                missionComplete("检测多点温度出错次数超过5次，检测任务终止", Nothing, EMMessageStatus.mTip)
            End If
        Finally
            If mDoAgain Then
                _Timer.Start()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the flag: the timer still ticks but returns at once, and the gauge handler stays
    ''' hooked.
    ''' </summary>
    Public Sub halt()
        _Halt = True
    End Sub


End Class
