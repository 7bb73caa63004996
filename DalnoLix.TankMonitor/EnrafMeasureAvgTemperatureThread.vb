' Drives an Enraf gauge through a chain of average-temperature readings and reports the outcome
' through caller-supplied progress and completion delegates. run checks that a gauge and protocol
' are set, hooks the gauge's value event, sends the first request through a request adapter, opens
' an access record and starts a 10-second watchdog timer. Each value the gauge then reports
' decides the next request, until a measureMAP value ends the mission. The timer handler, the
' gauge handler and Dispose share the halt flag and the access record. The completion delegate is
' invoked only through missionComplete.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class EnrafMeasureAvgTemperatureThread
    Implements IDisposable

    Private _Protocol As ProtocolEnraf
    Public Property mProtocol As ProtocolEnraf
        Get
            Return _Protocol
        End Get
        Set(value As ProtocolEnraf)
            _Protocol = value
        End Set
    End Property
    Private _Gauge As GaugeEnraf
    Public Property mGauge() As GaugeEnraf
        Get
            Return _Gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            _Gauge = value
        End Set
    End Property
    Private _RequestAdapter As EnrafProtocolRequesAdapter
    Private _gaugeAccessRecord As GaugeAccessRecord
    Private _Step As Integer
    Private _MissionComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _MissionProgress As DalnoLix.ShareModule.MissionProgressCaller


    Private WithEvents _Timer As Timers.Timer
    Private _WaitCount As Integer = 0
    Private _ErrorCount As Integer = 0


    ''' <summary>
    ''' Runs on whichever thread raises eValueReceived. The type of the value just received picks
    ''' the next request, so the order of steps follows the gauge's replies. Value types not listed
    ''' here issue nothing; if no further value then arrives, the watchdog eventually reports a
    ''' timeout.
    ''' </summary>
    Private Sub _Gauge_valueReceived(ByVal sender As Object, ByVal e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.measureMK
                _MissionProgress.Invoke("获取平均温度计位置", mBackground)
                _RequestAdapter.requestMeasureMK(Me._Gauge)


            Case DalnoLix.ShareModule.EnumGaugeValueType.measureMI
                _MissionProgress.Invoke("获取平均温度计安装总高", mBackground)
                _RequestAdapter.requestMeasureMI(Me._Gauge)


            Case DalnoLix.ShareModule.EnumGaugeValueType.measureAG

                _MissionProgress.Invoke("获取平均温度计液位下之滞后值", mBackground)
                _RequestAdapter.requestMeasureAG(Me._Gauge)


            Case DalnoLix.ShareModule.EnumGaugeValueType.measureAP

                _MissionProgress.Invoke("获取气相平均温度", mBackground)
                _RequestAdapter.requestMeasureAP(Me._Gauge)

            ' A measureMAP value ends the chain, and its value is passed on unchanged as the
            ' mission result.
            Case DalnoLix.ShareModule.EnumGaugeValueType.measureMAP

                missionComplete("平均温度测量完成", e.mValue, EMMessageStatus.mInfo)

        End Select
    End Sub

    ''' <summary>
    ''' Passed to every progress call here and, negated, to the access record; set it before run.
    ''' </summary>
    Public mBackground As Boolean
    ''' <summary>
    ''' Closes the access record with the message and value joined as text. The completion delegate
    ''' is then fired with BeginInvoke, so the call returns at once instead of waiting for the
    ''' caller's handler. The record is skipped while it is still Nothing, as on run's early failure
    ''' path, which reaches here before the record is created.
    ''' </summary>
    Public Sub missionComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage & pValue, True, "")
        End If
        _MissionComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)
    End Sub

#Region " IDisposable Support 资源释放"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Set first so that timer ticks arriving during teardown return at once.
                _Halt = True
                If _Timer IsNot Nothing Then _Timer.Stop()
                If _Gauge IsNot Nothing Then RemoveHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived

                If _gaugeAccessRecord IsNot Nothing Then _gaugeAccessRecord.Dispose()
            End If
            ' Runs even when disposing is False, and every reference is dropped afterwards;
            ' disposedValue stops a second call from repeating this.
            If _Timer IsNot Nothing Then
                _Timer.Dispose()
            End If
            _Timer = Nothing
            _Gauge = Nothing
            _RequestAdapter = Nothing
            _gaugeAccessRecord = Nothing
            _Protocol = Nothing
            _MissionProgress = Nothing
            _MissionComplete = Nothing
            _gaugeAccessRecord = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private _Halt As Boolean
    ''' <summary>
    ''' Clears the halt flag so a halted instance can tick again; call it before run.
    ''' </summary>
    Public Function init() As Boolean
        _Halt = False
    End Function

    ''' <summary>
    ''' The delegates are stored before validation because the failure path reports through
    ''' missionComplete, which needs _MissionComplete. The handler is attached before the first
    ''' request is sent, so the first reply has somewhere to go. The access record and timer are
    ''' created only after that request.
    ''' </summary>
    Public Function run(ByVal pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, ByVal pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As Boolean
        _MissionComplete = pCompleteCaller
        _MissionProgress = pProgressCaller

        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            missionComplete("未传递要操作的仪表和串口协议对像，无法启动测水操作。", Nothing, EMMessageStatus.mError)
            Return False
        End If

        Dim pMessage As String = "开始测量平均温度,串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress
        _MissionProgress.Invoke(pMessage, mBackground)

        AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
        _RequestAdapter = New EnrafProtocolRequesAdapter(mGauge)
        _RequestAdapter.requestMeasureMO(Me._Gauge)
        '创建测量日志对象
        _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.avgTemMeasure, Not mBackground)
        _gaugeAccessRecord.beginRecord(String.Format("读取仪表{0}平均温度", _Gauge.mAddress))



        '启动控制时钟
        _Timer = New Timers.Timer(10000)
        _Timer.Start()
        _Step = 1
        Return True
    End Function

    ''' <summary>
    ''' Stops the timer while a tick is handled and restarts it in Finally unless the mission ended,
    ''' so a slow tick is not followed by another until it finishes. Every tick counts one wait, and
    ''' gauge replies never reset _WaitCount.
    ''' </summary>
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If _Halt = True Then Return
        _Timer.Stop()
        _WaitCount += 1
        Dim pCanTimerStart As Boolean = True
        Dim pWaitMaxnu As Integer = 60
        Try
            '大于六十次提示超时
            If _WaitCount > pWaitMaxnu Then
                pCanTimerStart = False
                missionComplete("检测平均温度超时", Nothing, EMMessageStatus.mTimeOut)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("EnrafMeasureTemperatureThread._Timer_Elapsed", ex)
            ' On the sixth caught exception the timer is left stopped and the mission is reported
            ' as failed.
            _ErrorCount += 1
            If _ErrorCount > 5 Then
                pCanTimerStart = False
                missionComplete("检测平均温度出错次数超过5次，检测任务终止", Nothing, EMMessageStatus.mError)
            End If
        Finally
            If pCanTimerStart = True Then
                _Timer.Start()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Only sets the flag. Ticks then return early, but the gauge handler stays attached and keeps
    ''' issuing requests until Dispose removes it.
    ''' </summary>
    Public Sub halt()
        _Halt = True
    End Sub
End Class
