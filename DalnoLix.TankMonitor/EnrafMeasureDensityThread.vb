' Runs one Enraf servo density measurement on a gauge as a step-driven exchange. run subscribes to
' the gauge's value events, sends the TP request, opens an access record and starts a background
' loop. _Gauge_valueReceived handles each reply: it advances _Step and sends the next request, so
' the gauge's answers pace the measurement. The loop in runThread wakes every 10 seconds to check
' that the tank is still active, to re-poll while the gauge reports WAIT, and to enforce a
' timeout. Every ending goes through measureComplete, and halt and Dispose stop the loop.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Public Class EnrafMeasureDensityThread
    Implements IGaugeAccessMission
    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf
    Private _RequestAdapter As EnrafProtocolRequesAdapter
    Private _gaugeAccessRecord As GaugeAccessRecord
    ''' <summary>
    ''' Progress marker: 1 after run, 2 once the status shows the action flag, 3 on INIT, 4 on WAIT,
    ''' 5 on OK, 6 once position data starts and 7 at the last value; halt, interval and
    ''' measureComplete branch on it.
    ''' </summary>
    Private _Step As Integer
    Private _Thread As System.Threading.Thread
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _SoldierProgress As DalnoLix.ShareModule.MissionProgressCaller
    ''' <summary>
    ''' Passed as the alert class identifier when a status reply without the action flag raises a
    ''' gauge alert.
    ''' </summary>
    Private _DensityAlertClassGID As Guid = New Guid("{A49BCE7E-3493-4c0d-969C-33F3273C0D12}")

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
    ''' Counts passes of the runThread loop, one per 10 second sleep, and is never reset, so the
    ''' timeout in interval is measured from the thread's start.
    ''' </summary>
    Private _WaitCount As Integer = 0
    ''' <summary>
    ''' Runs on the background thread on each pass, and a failed tank check ends the measurement
    ''' before anything else is tried.
    ''' </summary>
    Private Sub interval()
        Dim lError As String = _Gauge.tankIsActive()
        If Not String.IsNullOrEmpty(lError) Then
            lError &= "，密度测量无法继续,立即停止"
            measureComplete(lError, Nothing, EMMessageStatus.Fail)
            Return
        End If
        ' Only while the gauge reports WAIT does the loop itself re-request SC; other steps rely
        ' on each reply triggering the next request.
        If _Step = 4 AndAlso _RequestAdapter IsNot Nothing AndAlso _Gauge IsNot Nothing Then
            _RequestAdapter.requestMeasureSC(_Gauge)
        End If
        ' More than 480 passes of about 10 seconds each (480 × 10 s = 4800 s) is roughly 80
        ' minutes before the timeout failure is reported.
        If _WaitCount > 60 * 8 Then
            lError = "检测密度超时"
            measureComplete(lError, Nothing, EMMessageStatus.Fail)
        End If
    End Sub

    Private _ThreadStop As Boolean = False
    ''' <summary>
    ''' Shared ending for success, failure and timeout; it leaves the gauge in a finished state,
    ''' closes the access record and notifies the caller.
    ''' </summary>
    Private Sub measureComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        ' Once the servo has started (step 2 or later), or on success, it reads I1 and prunes
        ' stale status entries; a failure before that sends RS instead.
        If pResultStatus = EMMessageStatus.Complete OrElse _Step >= 2 Then
            '密度测量完成的情况下不需要再次读取所有结果,多点密度已经完成,后续只需要读取单点密度
            _RequestAdapter.requestMeasureI1(_Gauge)
            _Gauge.mData.fServoDensityStatusX.removeNoneffectiveStatus(False)
        ElseIf pResultStatus <> EMMessageStatus.Complete Then
            _RequestAdapter.requestMeasureRS(_Gauge)
        End If
        ' The action flag is cleared in every case, so the gauge no longer shows a measurement in
        ' progress.
        _Gauge.mData.fServoDensityStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.action, False)
        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage & _Gauge.mData.fServoDensity, True, "")
        End If
        ' BeginInvoke hands the completion to the delegate asynchronously, so this handler or the
        ' polling thread does not block on the caller's work.
        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each reply drives the next request: status, then RN state, then alternating DX position and
    ''' RX value reads, ending when servoDensity10 arrives.
    ''' </summary>
    Private Sub _Gauge_valueReceived(sender As Object, e As GaugeValueReceivedEventArgs)
        If e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityStatus Then
            If e.mAdditionalData IsNot Nothing Then
                ' A status that carries the action flag means the servo is running; one without it
                ' is taken as a fault, raising an alert and failing the measurement.
                If CType(e.mAdditionalData, DalnoLix.ShareModule.DataStatusManage).containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then
                    ' The step checks only move _Step forward, so repeated or late replies neither
                    ' lower it nor repeat a progress message.
                    If _Step < 2 Then
                        _Step = 2
                        _SoldierProgress.Invoke("伺服测量已开始，等待测量完成...", mBackground)
                    End If
                    _RequestAdapter.requestMeasureSC(_Gauge)
                Else
                    MyHub.mModuleMain.mAlert.addGaugeAlert(_Gauge.mContextTank.mGID, "伺服密度检测", "伺服密度检测出错:", _Gauge.mData.fServoDensityStatusX.getSingleStatusString(DalnoLix.Contracts.Base.EMDataStatus.fault, ""), DalnoLix.Contracts.Base.EnumAlertType.Error, _Gauge.mContextTank.mTankName, _Gauge.mGID, _DensityAlertClassGID)
                    measureComplete("伺服测量遇到问题，无法完成测量.", "", EMMessageStatus.Fail)
                End If
            End If
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityRN Then
            Dim lValue As String = e.mValue.ToString()
            ' The RN reply reports the servo state: OK moves on to reading values, INIT and WAIT
            ' keep polling, and any other text fails the measurement.
            If lValue = "OK" Then
                If _Step < 5 Then
                    _Step = 5
                    _SoldierProgress.Invoke("伺服测量已完成，开始读取多点密度值...", mBackground)
                End If
                _RequestAdapter.requestMeasureDX(_Gauge, 0)
            ElseIf lValue = "INIT" Then
                If _Step < 3 Then
                    _Step = 3
                    _SoldierProgress.Invoke("伺服测量，已开始...", mBackground)
                End If
                _RequestAdapter.requestMeasureSC(_Gauge)
            ElseIf lValue = "WAIT" Then
                ' Step 4 switches on SC polling in interval; no request is sent here because the
                ' loop repeats it every 10 seconds.
                If _Step < 4 Then
                    _Step = 4
                    _SoldierProgress.Invoke("正在进行伺服测量...", mBackground)
                End If
            Else
                ' For example, a reply of "ERR" reaches this branch and fails with the low-level
                ' hint.
                measureComplete("伺服测量遇到问题，测量失败，请确认是否液位太低.", "", EMMessageStatus.Fail)
            End If
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition1 Then
            ' From here on _Step is set without a forward check, so step 6 marks that multi-point
            ' reads are under way, which halt treats as past the point of sending UN.
            _Step = 6
            _SoldierProgress.Invoke("获取伺服密度位置1", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 1)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity1 Then
            _SoldierProgress.Invoke("获取伺服密度值1", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 1)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition2 Then
            _SoldierProgress.Invoke("获取伺服密度位置2", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 2)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity2 Then
            _SoldierProgress.Invoke("获取伺服密度值2", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 2)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition3 Then
            _SoldierProgress.Invoke("获取伺服密度位置3", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 3)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity3 Then
            _SoldierProgress.Invoke("获取伺服密度值3", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 3)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition4 Then
            _SoldierProgress.Invoke("获取伺服密度位置4", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 4)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity4 Then
            _SoldierProgress.Invoke("获取伺服密度值4", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 4)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition5 Then
            _SoldierProgress.Invoke("获取伺服密度位置5", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 5)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity5 Then
            _SoldierProgress.Invoke("获取伺服密度值5", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 5)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition6 Then
            _SoldierProgress.Invoke("获取伺服密度位置6", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 6)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity6 Then
            _SoldierProgress.Invoke("获取伺服密度值6", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 6)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition7 Then
            _SoldierProgress.Invoke("获取伺服密度位置7", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 7)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity7 Then
            _SoldierProgress.Invoke("获取伺服密度值7", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 7)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition8 Then
            _SoldierProgress.Invoke("获取伺服密度位置8", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 8)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity8 Then
            _SoldierProgress.Invoke("获取伺服密度值8", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 8)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition9 Then
            _SoldierProgress.Invoke("获取伺服密度位置9", mBackground)
            _RequestAdapter.requestMeasureDX(_Gauge, 9)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity9 Then
            _SoldierProgress.Invoke("获取伺服密度值9", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 9)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensityPosition10 Then
            _SoldierProgress.Invoke("获取伺服密度位置10", mBackground)
            _RequestAdapter.requestMeasureRX(_Gauge, 0)
        ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.servoDensity10 Then
            ' The tenth density value ends the chain and reports success through measureComplete.
            _Step = 7
            _SoldierProgress.Invoke("获取伺服密度值10", mBackground)
            measureComplete("伺服密度测量完毕", Nothing, EMMessageStatus.Complete)
        End If
    End Sub
    Public Sub Dispose() Implements IGaugeAccessMission.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Sets both loop flags, waits at most 100 ms for the thread, then unsubscribes so later
    ''' replies no longer reach this instance. A thread still asleep exits on its next pass, because
    ''' _Halt is checked first.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            _Halt = True
            If disposing Then
                _Halt = True
                _ThreadStop = True
                If _Thread IsNot Nothing Then
                    _Thread.Join(100)
                End If
                If _Gauge IsNot Nothing Then
                    RemoveHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
                End If
                If _gaugeAccessRecord IsNot Nothing Then
                    _gaugeAccessRecord.Dispose()
                End If
            End If
            ' References are released even when called without disposing, so later calls on this
            ' instance find no gauge or adapter.
            _gaugeAccessRecord = Nothing
            _Protocol = Nothing
            _RequestAdapter = Nothing
            _SoldierProgress = Nothing
            _SoldierComplete = Nothing
            _Gauge = Nothing
            _Thread = Nothing
        End If
        Me.disposedValue = True
    End Sub
    Public Function init() As SuccessFailResult Implements IGaugeAccessMission.init
        _Halt = False
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' A thrown exception is logged and counted instead of ending the loop, so single transient
    ''' errors leave the measurement running.
    ''' </summary>
    Public Sub runThread()
        Dim iErrorCount As Integer = 0
        Do
            _WaitCount += 1
            Try
                If _Halt Then
                    Exit Do
                End If
                interval()
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("EnrafMeasureDensityThread.runThread", ex)
                iErrorCount += 1
                ' After the eleventh exception the loop stops and the error is reported
                ' synchronously through the completion caller.
                If iErrorCount > 10 Then
                    _ThreadStop = True
                    _SoldierComplete.Invoke(mGauge.mContextTank.mTankName & "测密度任务出错次数超过5次，测密度任务终止", Nothing, EMMessageStatus.Error)
                End If
            End Try
            ' This sleep sets the 10 second pace that the timeout count depends on.
            System.Threading.Thread.Sleep(10000)
        Loop While Not _ThreadStop
    End Sub


    ''' <summary>
    ''' Both callers are stored before the null check, so a missing gauge or protocol can still be
    ''' reported through the completion caller.
    ''' </summary>
    Public Function run(pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As SuccessFailResult Implements IGaugeAccessMission.run
        _SoldierProgress = pProgressCaller
        _SoldierComplete = pCompleteCaller
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            Dim lResult As SuccessFailResult = SuccessFailResult.createFailResult("未传递要操作的仪表和串口协议对像，无法启动测密度操作。")
            _SoldierComplete.Invoke(lResult.mInfo, Nothing, EMMessageStatus.Error)
            Return lResult.getSelf
        End If
        _RequestAdapter = New EnrafProtocolRequesAdapter(_Gauge)
        ' The handler is attached before the first request is sent, so the gauge's first reply is
        ' not missed.
        AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
        _RequestAdapter.requestMeasureTP(_Gauge)
        _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.servoDensityMeasure, Not mBackground)
        _gaugeAccessRecord.beginRecord(String.Format("读取仪表{0}伺服密度", _Gauge.mAddress))
        ' _Step and the access record are set before the thread starts, so its first pass sees a
        ' measurement in progress.
        _Step = 1
        _Thread = New System.Threading.Thread(AddressOf runThread)
        _Thread.Start()
        Dim lFinalResult As SuccessFailResult = SuccessFailResult.createSuccessResult(mGauge.mContextTank.mTankName & "开始测量密度,串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress)
        _SoldierProgress.Invoke(lFinalResult.mInfo, mBackground)
        Return lFinalResult.getSelf
    End Function
    ''' <summary>
    ''' Setting _Halt makes runThread leave on its next pass.
    ''' </summary>
    Public Sub halt() Implements IGaugeAccessMission.halt
        _Halt = True
        ' Steps 1 to 4 mean the servo measurement has not yet reported OK, so UN is sent to the
        ' gauge; from step 5 on only readings remain and no UN is sent.
        If _Step > 0 AndAlso _Step < 5 AndAlso _RequestAdapter IsNot Nothing AndAlso _Gauge IsNot Nothing Then
            _RequestAdapter.requestMeasureUN(_Gauge)
        End If
    End Sub
End Class
