' Reads three pressure values from an Enraf gauge in sequence. run sends the first PX request and
' subscribes to the gauge's replies. The handler answers P1 with the request for 2 and P2 with the
' request for 3, and finishes on P3. A one-second timer counts the seconds since the last reply
' and fails the mission once the configured maximum is passed. Completion and failure both close
' the access record and notify the caller asynchronously.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Public Class EnrafMeasurePressureThread

    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf
    Private _RequestAdapter As EnrafProtocolRequesAdapter
    Private _gaugeAccessRecord As GaugeAccessRecord
    Private _Step As Integer
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _SoldierProgress As DalnoLix.ShareModule.MissionProgressCaller
    ''' <summary>
    ''' Seconds since the last pressure reply; each reply resets it, so the timeout applies to each
    ''' step and not to the whole mission.
    ''' </summary>
    Private _WaitCount As Integer = 0
    Private WithEvents _Timer As Timers.Timer
    Public mBackground As Boolean
    Public Property mProtocol As ProtocolEnraf
        Get
            Return _Protocol
        End Get
        Set(v As ProtocolEnraf)
            _Protocol = v
        End Set
    End Property
    Public Property mGauge As GaugeEnraf
        Get
            Return _Gauge
        End Get
        Set(v As GaugeEnraf)
            _Gauge = v
        End Set
    End Property
    ''' <summary>
    ''' The P3 value becomes the result value passed to the completion caller.
    ''' </summary>
    Private Sub _Gauge_valueReceived(sender As Object, e As GaugeValueReceivedEventArgs)
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.multiPressure1
                MyHub.mBase.mDebugLog.writerDebug("获得压力P1值" & e.mValue, "GaugeAccess")
                _WaitCount = 0
                _RequestAdapter.requestMeasurePX(_Gauge, 2)
            Case DalnoLix.ShareModule.EnumGaugeValueType.multiPressure2
                MyHub.mBase.mDebugLog.writerDebug("获得压力P2值" & e.mValue, "GaugeAccess")
                _WaitCount = 0
                _RequestAdapter.requestMeasurePX(_Gauge, 3)
            Case DalnoLix.ShareModule.EnumGaugeValueType.multiPressure3
                MyHub.mBase.mDebugLog.writerDebug("获得压力P3值" & e.mValue, "GaugeAccess")
                _WaitCount = 0
                missionComplete("压力测量已完成", e.mValue, EMMessageStatus.Complete)
        End Select
    End Sub
    ''' <summary>
    ''' The record check covers a failure in run that happens before the access record exists.
    ''' </summary>
    Public Sub missionComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage, True, "")
        End If
        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)
    End Sub

    Private disposedValue As Boolean = False        ' 检测冗余的调用
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Stops the timer and unsubscribes first, so no tick or reply reaches the released fields that
    ''' follow; the timer is disposed even without disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            _Halt = True
            If disposing Then
                If _Timer IsNot Nothing Then
                    _Timer.Stop()
                End If
                If _Gauge IsNot Nothing Then
                    RemoveHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
                End If
                _Step = 0
                If _gaugeAccessRecord IsNot Nothing Then
                    _gaugeAccessRecord.Dispose()
                End If
            End If
            If _Timer IsNot Nothing Then
                _Timer.Dispose()
            End If
            _Timer = Nothing
            _gaugeAccessRecord = Nothing
            _RequestAdapter = Nothing
            _Gauge = Nothing
            _Protocol = Nothing
            _SoldierProgress = Nothing
            _SoldierComplete = Nothing

        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose()
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Public Function init() As Boolean
        _Halt = False
        Return False
    End Function
    ''' <summary>
    ''' Stopping the timer during the handler keeps a second tick from running alongside this one,
    ''' and ticks do nothing while _Halt is set.
    ''' </summary>
    Private Sub _Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If Not _Halt Then
            _Timer.Stop()
            _WaitCount += 1
            _SoldierProgress.Invoke("正在测量压力", mBackground)
            ' With a maximum of 30, the 31st tick without a reply fails the mission, and the timer
            ' is not restarted.
            If _WaitCount > MyHub.mModuleMain.mProperty.mCIUWaitMaxSecond Then
                missionComplete("压力测量超时，压力测量自动退出。", Nothing, EMMessageStatus.Fail)
            Else
                _Timer.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when the gauge or protocol is missing; the pressure values themselves
    ''' come back later through the handler and the completion caller.
    ''' </summary>
    Public Function run(pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As Boolean
        _SoldierProgress = pProgressCaller
        _SoldierComplete = pCompleteCaller
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            missionComplete("未传递要操作的仪表和串口协议对像，无法启动此操作。", Nothing, EMMessageStatus.Fail)
            Return False
        End If
        Dim lSuccess As String = "开始测量压力,串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress
        _SoldierProgress.Invoke(lSuccess, mBackground)
        _RequestAdapter = New EnrafProtocolRequesAdapter(mGauge)
        AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
        _RequestAdapter.requestMeasurePX(_Gauge, 1)
        _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.multiPressMeasure, Not mBackground)
        _gaugeAccessRecord.beginRecord(String.Format("读取仪表{0}多点压力", _Gauge.mAddress))
        _Step = 1
        ' A 1000 ms interval makes each tick count one second against the configured maximum.
        _Timer = New Timers.Timer(1000.0)
        _Timer.Start()
        Return True
    End Function
    ''' <summary>
    ''' Stops only the timeout counting; no cancel request is sent to the gauge.
    ''' </summary>
    Public Sub halt()
        _Halt = True
    End Sub
End Class
