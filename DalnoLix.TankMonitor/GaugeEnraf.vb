' Runs measuring tasks, the patrol command schedule and value handling for a tank gauge reached
' through a ProtocolEnraf connection. Each task (water, density, multi-point and average
' temperature, pressure, error code, manual command) is a worker object held in its own field. A
' non-null field marks the gauge as busy, and the matching completion callback disposes the worker
' and clears the field. Tasks start either from the UI (foreground) or from global timer events
' (background); this flag decides whether results go to user or system logs and whether a module
' message is raised. readFromBase must fill the header and hour queues before getNextPatrolCommand
' rotates through them, and parsed readings come back through the push and handle methods, which
' update mData, statuses and alerts.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Remoting
Imports Lorvinix.OpcClient



''' <summary>
''' Abstract base for these gauges: subclasses supply the two status handlers below, while task
''' bookkeeping, patrol queues, alerts and value pushing live here and are shared.
''' </summary>
Public MustInherit Class GaugeEnraf
    Inherits GaugeBase

    ''' <summary>
    ''' Each subclass decides how a single status character from the gauge maps onto alarm state;
    ''' the water and temperature counterparts are implemented further down in this class.
    ''' </summary>
    Public MustOverride Function handleGaugeAlarmStatus(ByVal pGaugeStatus As Char) As SuccessFailResult
    Public MustOverride Function handleLevelStatus(ByVal pLevelStatus As Char) As SuccessFailResult

#Region "Event Handler"

    ''' <summary>
    ''' Assigning this WithEvents field in init is what attaches the Handles clause below; Dispose
    ''' sets it back to Nothing, which detaches the handler so timer ticks can no longer start tasks
    ''' during teardown.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' The global timer is shared by every module and object, so the handler ignores ticks unless
    ''' both the module key and the object GID match this gauge.
    ''' </summary>
    Private Sub _GlobalEvent_eGlobalTimer(sender As Object, e As TimerEventArgs) Handles _GlobalEvent.eGlobalTimer
        If e.mModule <> MyHub.mModuleMain.getExtendKey() Then
            Exit Sub
        End If
        If mGID <> e.mObjGID Then
            Exit Sub
        End If
        Try
            ' Every timer-driven start passes True for background, so these runs log to the system
            ' log and post module messages rather than showing modal boxes.
            Select Case CType(e.mTimerType, EnumTankTimerType)
                Case EnumTankTimerType.cTemDensityTimer
                    startDensityMeasuring(True)
                Case EnumTankTimerType.cTemPressureTimer
                    startPressureMeasuring(True)
                Case EnumTankTimerType.cTemTemperatureTimer
                    startTemMeasuring(True)
                Case EnumTankTimerType.cTemAvgTempTimer
                    startAvgTemMeasuring(True)
                Case EnumTankTimerType.cTemWaterTimer
                    startWaterMeasuring(True)
                Case EnumTankTimerType.cTemManualTimer
                    ' For a manual timer, the command text comes from the event's custom data;
                    ' pPower is False, but background starts skip the tank-state check anyway.
                    startManualMeasuring(e.mCustomData, True, False)
            End Select
        Catch ex As Exception
            ' Errors are logged only when both the base and its debug log exist; otherwise the
            ' exception is swallowed so a failed tick cannot break the shared timer.
            If Not MyHub.mBase Is Nothing AndAlso Not MyHub.mBase.mDebugLog Is Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "GaugeEnraf.TimerMeasure")
            End If
        End Try

    End Sub
#End Region


#Region "任务管理-检查条件"

    ''' <param name="pPower">消除采样桶过重</param>
    ''' <returns>返回忙的提示信息</returns>
    Private Function checkMeasure(ByVal pPower As Boolean) As String
        Dim vMessage As String = String.Empty
        ' The busy check runs first: any live task field makes mIsCommDirectly True, and the
        ' message names the running task through getMeasureInfo.
        If mIsCommDirectly = True Then
            vMessage = mContextTank.mTankName + "正在执行" + getMeasureInfo() + "，无法执行新的检测指令"
            Return vMessage
        End If
        ' The port must be bound to a ProtocolEnraf instance; a missing protocol or any other
        ' protocol type gets the same refusal.
        If mContextProtocol Is Nothing OrElse TypeOf mContextProtocol Is ProtocolEnraf = False Then
            vMessage = "当前仪表未配置通讯端口或端口未配置为Enraf液位计通讯协议，不能进行此操作！"
            Return vMessage
        End If

        ' With pPower set, a tank that is filling or emptying does not block the command.
        ' Otherwise tankIsActive's text, which ends in a comma, gets the refusal suffix appended,
        ' and an empty return means the task may start.
        If pPower Then '消除采样桶过重不检查罐状态
            Return String.Empty
        Else
            vMessage = tankIsActive()
            If String.IsNullOrEmpty(vMessage) = False Then
                vMessage = vMessage + "不能进行此操作！"
                Return vMessage
            End If
        End If

        Return vMessage
    End Function '检查罐状态

    ''' <summary>
    ''' 不检查罐状态
    ''' </summary>
    ''' <returns>返回忙的提示信息</returns>
    Private Function checkMeasureIgnoreTankState() As String
        Dim vMessage As String = String.Empty
        ' Behaves exactly like checkMeasure(True): it checks for a busy gauge and for the protocol
        ' type, but never checks the tank state. Background starts use this version.
        If mIsCommDirectly = True Then
            vMessage = mContextTank.mTankName + "正在执行" + getMeasureInfo() + "，无法执行新的检测指令"
            Return vMessage
        End If
        If mContextProtocol Is Nothing OrElse TypeOf mContextProtocol Is ProtocolEnraf = False Then
            vMessage = "当前仪表未配置通讯端口或端口未配置为Enraf液位计通讯协议，不能进行此操作！"
            Return vMessage
        End If
        Return vMessage
    End Function
#End Region


#Region "任务管理-启动测试任务"

#Region "测水-测密度"


    ''' <summary>
    ''' A non-null value means a water task is running. The completion callback or stopMeasure is
    ''' the only code here that clears it.
    ''' </summary>
    Private _MeasureWater As EnrafMeasureWaterThread
    ''' <summary>
    ''' 启动测水任务
    ''' </summary>
    Public Function startWaterMeasuring(ByVal pbackground As Boolean) As SuccessFailResult
        ' Background callers post a message-box entry to the message centre instead of a modal
        ' MsgBox, so an unattended timer run never blocks waiting for a click.
        If mContextEnrafProtocol Is Nothing Then
            Dim vResult As SuccessFailResult = SuccessFailResult.createFailResult("当前串口或协议类不存在，无法进行测水任务")
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessageBoxMessage(vResult.mInfo, EMMessageStatus.cError, 30)
            Else
                MsgBox(vResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return vResult.getSelf
        End If
        '检查是否可以开始任务
        Dim vMessage As String = checkMeasure(False)
        ' Water measurement always checks the tank state, even when started in the background. A
        ' tank set to input or output, or detected as filling or emptying, refuses the task.
        If String.IsNullOrEmpty(vMessage) = True Then '可以开始
            ' The field is set before run, so the gauge already counts as busy while the worker
            ' starts and any second start is refused.
            _MeasureWater = New EnrafMeasureWaterThread
            _MeasureWater.mGauge = Me
            _MeasureWater.mProtocol = Me.mContextEnrafProtocol
            If pbackground = False Then
                ' Only foreground starts claim the shared protocol's priority gauge slot;
                ' background runs leave whatever gauge currently holds it.
                mContextProtocol.mPriorityGauge = Me
            End If
            _MeasureWater.mBackground = pbackground

            ' run takes two callbacks. measureProgress is called for intermediate messages, and
            ' waterMeasureComplete is called once at the end; the returned result says only
            ' whether the start succeeded.
            Dim vResult As SuccessFailResult = _MeasureWater.run(AddressOf measureProgress, AddressOf waterMeasureComplete)
            '处理结果
            If vResult.mResult = EMSuccessFail.resultSuccess Then
                '添加日志和消息
                MyHub.mBase.mMessageCenter.addMessage(vResult.mInfo, EMMessageStatus.cInformation, EMGlobalMessageShowLocation.Message, EMImportanceDegree.cImportanceImportant)
                ' The worker's own background flag, set just above, picks the system log or the
                ' user log; both branches use the same log type.
                If _MeasureWater.mBackground Then
                    MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                Else
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                End If
                '任务开始事件
                raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cWaterMeasure, "测水开始", EMMessageStatus.cInformation)
            Else
                MyHub.mBase.mMessageCenter.addMessage(vResult.mInfo, EMMessageStatus.cFail, EMGlobalMessageShowLocation.Message, EMImportanceDegree.cImportanceImportant)
                If _MeasureWater.mBackground Then
                    MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemFail, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                Else
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemFail, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                End If
            End If
            Return vResult.getSelf
        End If
        ' Reached only when checkMeasure returned a reason. measureBusy raises the busy mission
        ' event and records the reason before the failure is returned.
        Dim vErrorResult As SuccessFailResult = SuccessFailResult.createFailResult(vMessage)
        '检测忙
        measureBusy(vMessage, pbackground)

        Return vErrorResult.getSelf
    End Function

    ''' <summary>
    ''' 测水任务完成
    ''' </summary>
    ''' <param name="pResultStatus">成功失败的状态</param>
    Public Sub waterMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        ' The background flag is read before the worker is disposed, because disposing it and
        ' setting the field to Nothing loses the flag and frees the gauge for a new task.
        Dim vIsBackground As Boolean = False
        If _MeasureWater IsNot Nothing Then
            vIsBackground = _MeasureWater.mBackground
            _MeasureWater.Dispose()
            _MeasureWater = Nothing
        End If
        If String.IsNullOrEmpty(pMessage) Then
            ' A caller can pass an empty message; the default then depends only on the status, so
            ' any status other than cFinish is reported as a failure.
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "测水完成", "测水失败")
        End If
        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cResultWaterMeasure, pMessage, pResultStatus, pValue)
        ' The mission event gets the raw message, while logs and messages get it with the tank
        ' name in front. A message that already starts with the name is left as it is, so the name
        ' never appears twice.
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        '添加日志和消息
        MyHub.mBase.mMessageCenter.addMessage(pMessage, pResultStatus, EMGlobalMessageShowLocation.Message)
        ' Only background completions raise the module-wide cGaugeMeasureResult message, because a
        ' foreground user already sees the result in the UI.
        If vIsBackground = True Then
            '后台检测，发送消息
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTMMessage.cGaugeMeasureResult, pMessage, pResultStatus)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
    End Sub

    Private _MeasureDensity As EnrafMeasureDensityThread
    Public Function startDensityMeasuring(ByVal pbackground As Boolean) As SuccessFailResult
        If mContextEnrafProtocol Is Nothing Then
            Dim vResult As SuccessFailResult = SuccessFailResult.createFailResult("当前串口或协议类不存在，无法进行测密度任务")
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessageBoxMessage(vResult.mInfo, EMMessageStatus.cError, 30)
            Else
                MsgBox(vResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return vResult.getSelf
        End If

        '检查是否可以开始任务
        Dim vMessage As String = checkMeasure(False)
        ' Like water, density always requires an idle tank. Unlike water, the success message of
        ' the start is posted with cFinish status rather than cInformation.
        If String.IsNullOrEmpty(vMessage) = True Then '可以开始
            _MeasureDensity = New EnrafMeasureDensityThread
            _MeasureDensity.mGauge = Me
            _MeasureDensity.mProtocol = Me.mContextEnrafProtocol
            _MeasureDensity.mBackground = pbackground
            If pbackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If
            Dim vResult As SuccessFailResult = _MeasureDensity.run(AddressOf measureProgress, AddressOf densityMeasureComplete)
            '处理结果
            If vResult.mResult = EMSuccessFail.resultSuccess Then
                '添加日志和消息
                MyHub.mBase.mMessageCenter.addMessage(vResult.mInfo, EMMessageStatus.cFinish, EMGlobalMessageShowLocation.Message, EMImportanceDegree.cImportanceImportant)
                If _MeasureDensity.mBackground Then
                    MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                Else
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                End If

                '任务开始事件
                raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cDensityMeasure, "测密度开始", EMMessageStatus.cInformation)
            Else
                MyHub.mBase.mMessageCenter.addMessage(vResult.mInfo, EMMessageStatus.cFail, EMGlobalMessageShowLocation.Message, EMImportanceDegree.cImportanceImportant)
                If _MeasureDensity.mBackground Then
                    MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemFail, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                Else
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemFail, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
                End If
            End If
            Return vResult.getSelf
        End If
        measureBusy(vMessage, pbackground)
        Return SuccessFailResult.createFailResult(vMessage)
    End Function

    ''' <summary>
    ''' Same teardown order as the water callback. The default message here already contains the
    ''' tank name, and no module message is raised for background runs.
    ''' </summary>
    Public Sub densityMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasureDensity IsNot Nothing Then
            vIsBackground = _MeasureDensity.mBackground
            _MeasureDensity.Dispose()
            _MeasureDensity = Nothing
        End If
        If String.IsNullOrEmpty(pMessage) Then
            pMessage = mContextTank.mTankName + IIf(pResultStatus = EMMessageStatus.cFinish, "密度检测成功", "密度检测失败")
        End If
        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cResultDensityMeasure, pMessage, pResultStatus, pValue)
        '添加日志和消息
        MyHub.mBase.mMessageCenter.addMessage(pMessage, pResultStatus, EMGlobalMessageShowLocation.Message)

        If vIsBackground = True Then '后台检测
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else '前台检测
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If

        ' The multi-point density list is saved to history only when the task finished with
        ' cFinish; a failure or a user stop leaves the database untouched.
        If pResultStatus = EMMessageStatus.cFinish Then
            saveMultiDensity()
        End If
    End Sub
#End Region

#Region "多点温度"

    Private _MeasureTemperature As EnrafMeasureTemperatureThread
    Public Function startTemMeasuring(ByVal pbackground As Boolean) As Boolean
        If mContextEnrafProtocol Is Nothing Then

            Dim vMessage As String = "当前串口或协议类不存在，无法进行测多点温度任务"
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessage(vMessage, EMMessageStatus.cError, EMGlobalMessageShowLocation.Message)
            Else
                MsgBox(vMessage, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return False
        End If
        '检查是否可以开始任务
        Dim vMessage1 As String
        ' Both branches skip the tank-state check: background runs use checkMeasureIgnoreTankState
        ' and foreground runs use checkMeasure(True), so temperature can be read while the tank
        ' moves.
        If pbackground = True Then
            vMessage1 = checkMeasureIgnoreTankState()
        Else
            vMessage1 = checkMeasure(True)
        End If

        If String.IsNullOrEmpty(vMessage1) = True Then '可以开始
            _MeasureTemperature = New EnrafMeasureTemperatureThread
            _MeasureTemperature.mGauge = Me
            _MeasureTemperature.mProtocol = Me.mContextEnrafProtocol
            _MeasureTemperature.mBackground = pbackground
            If pbackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If
            ' The result of run is not inspected. True means only that a worker was created and
            ' started, and the outcome arrives later through temMeasureComplete.
            _MeasureTemperature.run(AddressOf temMeasureProgress, AddressOf temMeasureComplete)

            If pbackground Then
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, ExtendModuleEnum.tankMonitor, "执行温度检测任务,罐" + mContextTank.mTankName)
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, ExtendModuleEnum.tankMonitor, "执行温度检测任务,罐" + mContextTank.mTankName)
            End If
            '任务开始事件
            raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cTemMeasure, "多点温度检测开始", EMMessageStatus.cInformation)
            Return True
        End If
        measureBusy(vMessage1, pbackground)
        Return False
    End Function

    ''' <summary>
    ''' Unlike measureProgress, this only raises the progress mission event; it writes no debug line
    ''' and posts no message-centre entry.
    ''' </summary>
    Public Sub temMeasureProgress(ByVal pMessage As String, ByVal pBackground As Boolean)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cMeasureProgress, pMessage, EMMessageStatus.cFinish)
    End Sub

    ''' <summary>
    ''' Overridable, so subclasses can add to temperature completion; the base version clears the
    ''' worker, reports the result and throttles the database save.
    ''' </summary>
    Public Overridable Sub temMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasureTemperature IsNot Nothing Then
            vIsBackground = _MeasureTemperature.mBackground
            _MeasureTemperature.Dispose()
            _MeasureTemperature = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "温度检测成功", "温度检测失败")
        End If

        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cTemGaugemget, pMessage, pResultStatus, pValue)
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If

        If vIsBackground Then
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTMMessage.cGaugeMeasureResult, pMessage, pResultStatus)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
        ' A missing save time defaults to one day ago, so the first successful run always saves.
        ' Example: last saved at 10:00:00, then a finish at 10:00:45 gives 45 s and no save, while
        ' a finish at 10:01:01 gives 61 s and saves, which also moves the stamp forward.
        If pResultStatus = EMMessageStatus.cFinish Then
            '超过60秒存储一次
            If DateTime.Now.Subtract(mData.fMultiTemTime.GetValueOrDefault(DateTime.Now.AddDays(-1))).TotalSeconds > 60 Then
                saveMultiTemperature()
                mData.fMultiTemTime = DateTime.Now
            End If
        End If
    End Sub

#End Region

#Region "平均温度-测试次数从仪表参数获取"

    Private _MeasureAvgTem As EnrafMeasureAvgTemperatureThread
    ''' <summary>
    ''' Follows the same start pattern as multi-point temperature. The debug log gets only the
    ''' completion message, not the start.
    ''' </summary>
    Public Function startAvgTemMeasuring(ByVal pbackground As Boolean) As Boolean
        If mContextEnrafProtocol Is Nothing Then
            Dim vMessage As String = "当前串口或协议类不存在，无法进行测平均温度任务"
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessageBoxMessage(vMessage, EMMessageStatus.cError, 30)
            Else
                MsgBox(vMessage, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return False
        End If
        '检查是否可以开始任务
        Dim vMessage1 As String
        If pbackground = True Then
            vMessage1 = checkMeasureIgnoreTankState()
        Else
            vMessage1 = checkMeasure(True)
        End If

        If String.IsNullOrEmpty(vMessage1) = True Then '可以开始
            _MeasureAvgTem = New EnrafMeasureAvgTemperatureThread
            _MeasureAvgTem.mProtocol = Me.mContextEnrafProtocol
            _MeasureAvgTem.mGauge = Me
            _MeasureAvgTem.mBackground = pbackground
            If pbackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If
            ' Progress goes through the shared measureProgress, and completion through
            ' avgTemMeasureComplete, which clears _MeasureAvgTem.
            _MeasureAvgTem.run(AddressOf measureProgress, AddressOf avgTemMeasureComplete)
            If _MeasureAvgTem.mBackground Then
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "执行平均温度检测任务,罐" + mContextTank.mTankName)
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "执行平均温度检测任务,罐" + mContextTank.mTankName)
            End If

            '任务开始事件
            raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cAvgTemMeasure, "平均温度检测开始", EMMessageStatus.cInformation)
            Return True
        End If
        measureBusy(vMessage1, pbackground)
        Return False
    End Function

    ''' <summary>
    ''' Mirrors the temperature callback, but it writes the debug line for both modes and never
    ''' stores the average to the database.
    ''' </summary>
    Public Sub avgTemMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasureAvgTem IsNot Nothing Then
            vIsBackground = _MeasureAvgTem.mBackground
            _MeasureAvgTem.Dispose()
            _MeasureAvgTem = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "平均温度检测成功", "平均温度检测失败")
        End If
        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cResultAvgTemMeasure, pMessage, pResultStatus, pValue)
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        If vIsBackground Then
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTMMessage.cGaugeMeasureResult, pMessage, pResultStatus)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
    End Sub
#End Region

#Region "测压力"
    Private _MeasurePressure As EnrafMeasurePressureThread
    ''' <summary>
    ''' The returned success result is built locally with a fixed text, because the return value of
    ''' run is not used here.
    ''' </summary>
    Public Function startPressureMeasuring(ByVal pbackground As Boolean) As SuccessFailResult
        If mContextEnrafProtocol Is Nothing Then

            Dim vResult As SuccessFailResult = SuccessFailResult.createFailResult("当前串口或协议类不存在，无法进行测压力任务")
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessage(vResult.mInfo, EMMessageStatus.cError, EMGlobalMessageShowLocation.Message)
            Else
                MsgBox(vResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return vResult.getSelf
        End If
        '检查是否可以开始任务
        Dim vMessage As String
        If pbackground = True Then
            vMessage = checkMeasureIgnoreTankState()
        Else
            vMessage = checkMeasure(True)
        End If


        If String.IsNullOrEmpty(vMessage) = True Then '可以开始
            _MeasurePressure = New EnrafMeasurePressureThread
            _MeasurePressure.mGauge = Me
            _MeasurePressure.mProtocol = Me.mContextEnrafProtocol
            _MeasurePressure.mBackground = pbackground
            If pbackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If

            _MeasurePressure.run(AddressOf measureProgress, AddressOf pressureMeasureComplete)

            Dim vResult As SuccessFailResult
            vResult = SuccessFailResult.createSuccessResult("执行测压力任务,罐" + mContextTank.mTankName)

            If _MeasurePressure.mBackground Then
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, vResult.mInfo)
            End If
            '任务开始事件
            raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cPressureMeasure, "测压力开始", EMMessageStatus.cInformation)
            Return vResult.getSelf
        End If
        Dim vErrorResult As SuccessFailResult = SuccessFailResult.createFailResult(vMessage)
        measureBusy(vMessage, pbackground)
        Return vErrorResult.getSelf
    End Function

    Public Sub pressureMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasurePressure IsNot Nothing Then
            vIsBackground = _MeasurePressure.mBackground
            _MeasurePressure.Dispose()
            _MeasurePressure = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "测压力成功", "测压力失败")
        End If

        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cPressureResultMeasure, pMessage, pResultStatus, pValue)
        ' Pressure completion is posted to the Progress location with low importance rather than
        ' to the main message list, and no module message is raised.
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        '添加日志和消息
        MyHub.mBase.mMessageCenter.addMessage(pMessage, pResultStatus, EMGlobalMessageShowLocation.Progress, EMImportanceDegree.cImportanceLow)

        If vIsBackground Then '后台检测
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else '前台检测
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Shared progress callback for most workers. It logs the raw text, raises cMeasureProgress
    ''' with cFinish status, then posts a tank-prefixed entry that is not saved.
    ''' </summary>
    Public Sub measureProgress(ByVal pMessage As String, ByVal pBackground As Boolean)
        MyHub.mBase.mDebugLog.writerDebug("返回进度信息" + pMessage, "GaugeAccess")
        '任务进度事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cMeasureProgress, pMessage, EMMessageStatus.cFinish)
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If

        ' addNotSaveMessage keeps frequent progress lines out of the stored message history.
        MyHub.mBase.mMessageCenter.addNotSaveMessage(pMessage, EMMessageStatus.cInformation, EMGlobalMessageShowLocation.NextMessageProgress, EMImportanceDegree.cImportanceNormal)
    End Sub

    ''' <summary>
    ''' 仪表忙，发出任务事件并记录消息和日志
    ''' </summary>
    Private Sub measureBusy(ByVal pMessage As String, ByVal pBackground As Boolean)
        '任务仪表忙事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cMeasureBusy, pMessage, EMMessageStatus.cFail)
        ' Example: the protocol refusal text does not begin with the tank name, so it is prefixed;
        ' the busy and tank-state texts from checkMeasure already begin with it and stay
        ' unchanged.
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        '添加日志和消息
        MyHub.mBase.mMessageCenter.addMessage(pMessage, EMMessageStatus.cFail, EMGlobalMessageShowLocation.Message)

        If pBackground Then
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
    End Sub

#Region "读取错误码"
    Private _MeasureErrorCode As EnrafMeasureErrorCode
    ''' <summary>
    ''' Reading the error code never checks the tank state. The log entries identify the gauge by
    ''' mAddress rather than by tank name.
    ''' </summary>
    Public Function startGetErrorCode(ByVal pBackground As Boolean) As Boolean
        If mContextEnrafProtocol Is Nothing Then
            Dim vMessage As String = "当前串口或协议类不存在，无法进行读取错误码任务"
            If pBackground Then
                MyHub.mBase.mMessageCenter.addMessageBoxMessage(vMessage, EMMessageStatus.cError, 30)
            Else
                MsgBox(vMessage, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return False
        End If
        '检查是否可以开始任务
        Dim vMessage1 As String
        If pBackground = True Then
            vMessage1 = checkMeasureIgnoreTankState()
        Else
            vMessage1 = checkMeasure(True)
        End If

        If String.IsNullOrEmpty(vMessage1) = True Then '可以开始
            _MeasureErrorCode = New EnrafMeasureErrorCode
            _MeasureErrorCode.mGauge = Me
            _MeasureErrorCode.mProtocol = Me.mContextEnrafProtocol
            _MeasureErrorCode.mBackground = pBackground
            If pBackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If
            MyHub.mBase.mDebugLog.writerDebug("开始读取错误码", "GaugeAccess")
            _MeasureErrorCode.run(AddressOf measureProgress, AddressOf getErrorCodeComplete)
            '任务开始事件
            raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cErrorCodeMeasure, "读取错误码开始", EMMessageStatus.cInformation)
            If _MeasureErrorCode.mBackground Then
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "读取仪表" & mAddress & " 错误码。")
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "读取仪表" & mAddress & " 错误码。")
            End If
            Return True
        End If
        measureBusy(vMessage1, pBackground)
        Return False
    End Function

    Public Sub getErrorCodeComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasureErrorCode IsNot Nothing Then
            vIsBackground = _MeasureErrorCode.mBackground
            _MeasureErrorCode.Dispose()
            _MeasureErrorCode = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "获取错误码成功", "获取错误码失败")
        End If
        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cResultErrorCodeMeasure, pMessage, pResultStatus, pValue)
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        ' The completion is written at trace level, unlike the other callbacks, which use
        ' writerDebug.
        MyHub.mBase.mDebugLog.writerTrace(pMessage, "GaugeAccess")
        MyHub.mBase.mMessageCenter.addMessage(pMessage, pResultStatus, EMGlobalMessageShowLocation.Message)
        If vIsBackground Then
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTMMessage.cGaugeMeasureResult, pMessage, pResultStatus)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
    End Sub
#End Region

#Region "手工命令"
    Private _MeasureManual As EnrafMeasureManual
    ''' <summary>
    ''' Runs pManualCommand as given. pPower affects only foreground starts, where it lets the
    ''' command run while the tank is moving; it is also passed on to the worker.
    ''' </summary>
    Public Function startManualMeasuring(ByVal pManualCommand As String, ByVal pBackground As Boolean, ByVal pPower As Boolean) As Boolean
        If mContextEnrafProtocol Is Nothing Then
            Dim vMessage As String = "当前串口或协议类不存在，无法进行手工命令任务"
            If pBackground Then
                MyHub.mBase.mMessageCenter.addMessage(vMessage, EMMessageStatus.cError, EMGlobalMessageShowLocation.Message)

            Else
                MsgBox(vMessage, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            Return False
        End If
        '检查是否可以开始任务
        Dim vMessage1 As String
        If pBackground = True Then
            vMessage1 = checkMeasureIgnoreTankState()
        Else
            vMessage1 = checkMeasure(pPower)
        End If

        If String.IsNullOrEmpty(vMessage1) = True Then '可以开始
            _MeasureManual = New EnrafMeasureManual
            _MeasureManual.mGauge = Me
            _MeasureManual.mProtocol = Me.mContextEnrafProtocol

            _MeasureManual.mBackground = pBackground
            If pBackground = False Then
                mContextProtocol.mPriorityGauge = Me
            End If
            ' The power flag and the command text are set before run, so the worker sees them when
            ' it starts.
            _MeasureManual.mPower = pPower
            _MeasureManual.mCommand = pManualCommand

            _MeasureManual.run(AddressOf measureProgress, _
                               AddressOf manualMeasureComplete)
            MyHub.mBase.mDebugLog.writerDebug("启动手工命令" + pManualCommand, "GaugeAccess")
            If _MeasureManual.mBackground Then
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "对仪表" & mAddress & "执行了手工命令:" & pManualCommand)
                ' Background manual runs also post a Progress message so an unattended start is
                ' visible; foreground runs log only.
                MyHub.mBase.mMessageCenter.addMessage("开始执行自定义手工指令" + mContextTank.mTankName, EMMessageStatus.cInformation, EMGlobalMessageShowLocation.Progress)
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, "对仪表" & mAddress & "执行了手工命令:" & pManualCommand)
            End If
            '任务开始事件
            raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cManualMeasure, "开始执行手工命令" + pManualCommand, EMMessageStatus.cInformation)
            Return True
        Else
            measureBusy(vMessage1, pBackground)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Background completions go to the Progress message location and to the module message;
    ''' foreground completions are logged only to the user log.
    ''' </summary>
    Public Sub manualMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        Dim vIsBackground As Boolean = False
        If _MeasureManual IsNot Nothing Then
            vIsBackground = _MeasureManual.mBackground
            _MeasureManual.Dispose()
            _MeasureManual = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.cFinish, "手工命令执行成功", "手工命令执行失败")
        End If
        '任务完成事件
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.cResultManualMeasure, pMessage, pResultStatus, pValue)
        If pMessage.StartsWith(mContextTank.mTankName) = False Then
            pMessage = mContextTank.mTankName + pMessage
        End If
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        If vIsBackground Then
            MyHub.mBase.mMessageCenter.addMessage(pMessage, pResultStatus, EMGlobalMessageShowLocation.Progress)
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTMMessage.cGaugeMeasureResult, pMessage, pResultStatus)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        Else
            MyHub.mBase.mAppLog.addUserLog(EMLogType.cSystemError, MyHub.mModuleMain.getExtendKey, pMessage)
        End If
    End Sub

#End Region


#End Region

#Region "任务判断"

    ''' <summary>
    ''' The configured run state is checked before the detected run state. An empty string means the
    ''' tank is idle, and any other text ends with a comma so callers can append a reason.
    ''' </summary>
    Public Function tankIsActive() As String
        If mContextTank.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input Then
            Return mContextTank.mTankName + "罐设置为进罐状态，"
        ElseIf mContextTank.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output Then
            Return mContextTank.mTankName + "罐设置为出罐状态，"
        ElseIf DirectCast(mContextTank.mData, TankData).fRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
            Return mContextTank.mTankName + "罐被检测到正在进罐，"
        ElseIf DirectCast(mContextTank.mData, TankData).fRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
            Return mContextTank.mTankName + "罐被检测到正在出罐，"
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' 当前正在执行的任务名称
    ''' </summary>
    Public Overrides Function getMeasureInfo() As String
        ' The start methods refuse a new task while any field is set, so normally at most one is
        ' non-null. The order here decides the name reported if more than one ever is.
        If Not _MeasureWater Is Nothing Then
            Return "测水任务"
        ElseIf Not _MeasureAvgTem Is Nothing Then
            Return "测平均温度任务"
        ElseIf Not _MeasureDensity Is Nothing Then
            Return "测密度任务"
        ElseIf Not _MeasurePressure Is Nothing Then
            Return "测压力任务"
        ElseIf Not _MeasureTemperature Is Nothing Then
            Return "测多点温度任务"
        ElseIf Not _MeasureErrorCode Is Nothing Then
            Return "获取错误码任务"
        ElseIf Not _MeasureManual Is Nothing Then
            Return "执行手工命令"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 停止所有正在执行的任务
    ''' </summary>
    Public Sub stopMeasure()
        ' Each running worker is halted, then its completion callback runs with cFail. That
        ' callback disposes the worker and clears the field, so afterwards the gauge reports idle;
        ' Dispose depends on this.
        If Not _MeasureWater Is Nothing Then
            _MeasureWater.halt()
            waterMeasureComplete("用户中止测水任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasureDensity Is Nothing Then
            _MeasureDensity.halt()
            densityMeasureComplete("用户停止测密度任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasureTemperature Is Nothing Then
            _MeasureTemperature.halt()
            temMeasureComplete("用户停止测多点温度任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasureAvgTem Is Nothing Then
            _MeasureAvgTem.halt()
            avgTemMeasureComplete("用户停止测平均温度任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasurePressure Is Nothing Then
            _MeasurePressure.halt()
            pressureMeasureComplete("用户停止测压力任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasureErrorCode Is Nothing Then
            _MeasureErrorCode.halt()
            getErrorCodeComplete("用户停止获取错误码任务", "", EMMessageStatus.cFail)
        End If
        If Not _MeasureManual Is Nothing Then
            _MeasureManual.halt()
            manualMeasureComplete("用户停止手工命令任务", "", EMMessageStatus.cFail)
        End If
    End Sub

    ''' <summary>
    ''' 仪表 是否占用串口
    ''' </summary>
    Public Overrides ReadOnly Property mIsCommDirectly() As Boolean
        Get
            ' Counts all seven task fields; checkMeasure uses it to refuse overlapping tasks on
            ' the shared port.
            If Not _MeasureWater Is Nothing Then Return True
            If Not _MeasureDensity Is Nothing Then Return True
            If Not _MeasureTemperature Is Nothing Then Return True
            If Not _MeasureAvgTem Is Nothing Then Return True
            If Not _MeasurePressure Is Nothing Then Return True
            If Not _MeasureManual Is Nothing Then Return True
            If Not _MeasureErrorCode Is Nothing Then Return True
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property mShowTaskInfo() As Boolean
        Get
            ' Narrower than mIsCommDirectly: only water, density and manual runs count as task
            ' information to show, so temperature, pressure and error-code runs do not.
            If Not _MeasureWater Is Nothing Then Return True
            If Not _MeasureDensity Is Nothing Then Return True
            If Not _MeasureManual Is Nothing Then Return True

            Return False
        End Get
    End Property


    Protected ReadOnly Property mIsWaterMeasing() As Boolean
        Get
            Return Not _MeasureWater Is Nothing
        End Get
    End Property

    Protected ReadOnly Property mIsDensityMeasing() As Boolean
        Get
            Return Not _MeasureDensity Is Nothing
        End Get
    End Property
#End Region

#Region "保存检测数据"
    ''' <summary>
    ''' 保存多点密度,目的只历史
    ''' </summary>
    Public Sub saveMultiDensity()
        ' Saves under this gauge's GID. The Using block disposes the data-access object even when
        ' save throws.
        Using lDatabase As New ServoMultiDensityDBAccess
            lDatabase.save(mGID, mData.mMultiDensityList)
        End Using
    End Sub
    Public Sub saveMultiTemperature()
        Using lDatabase As New MultiTemperatureDBAccess
            lDatabase.save(mGID, mData.mMultiTemperature)
        End Using
    End Sub
#End Region


#Region "读取下一个命令"

    ''' <summary>
    ''' Hands out one command per call. When the current round is empty, it builds a new one from
    ''' the first due header command plus its follow-ups, then appends the due hour commands.
    ''' </summary>
    Public Function getNextPatrolCommand() As NextStepResult(Of EnrafCommand)
        Dim vPatrolCommand As EnrafCommand = Nothing
        ' A fail end result here means no header command is due yet, so the patrol has nothing to
        ' do this round.
        If mCurrentPatrolCommands Is Nothing OrElse mCurrentPatrolCommands.Count = 0 Then '一轮结束
            Dim vCreateReuslt As OKCancelResult(Of Queue(Of EnrafCommand)) = createCurrentPatrolCommands()
            If vCreateReuslt.mResult = EMOKCancel.resultCancel Then '没有轮循指令,巡检完成
                Return NextStepResult(Of EnrafCommand).createEndResult(EMSuccessFail.resultFail, vCreateReuslt.mInfo)
            End If
            vCreateReuslt = Nothing

            Dim vHourResult As OKCancelResult(Of Queue(Of EnrafCommand)) = getCurrentHourCommands()
            If vHourResult.mResult = EMOKCancel.resultOK Then '添加到轮循列表轮循
                ' VB evaluates the For bound once, so dequeuing inside the loop still moves every
                ' hour command into the patrol queue.
                For vIndex As Int32 = 0 To vHourResult.mValue.Count - 1
                    mCurrentPatrolCommands.Enqueue(vHourResult.mValue.Dequeue)
                Next
            End If
            vHourResult = Nothing
            If mCurrentPatrolCommands.Count = 0 Then
                Return NextStepResult(Of EnrafCommand).createEndResult(EMSuccessFail.resultFail)
            End If
        End If


        ' The dequeued command is stamped with the current time, which marks it as just executed
        ' for this round.
        vPatrolCommand = mCurrentPatrolCommands.Dequeue()
        vPatrolCommand.mLastExecuteTime = DateTime.Now
        ' A continue result means more commands remain in this round. The last command comes back
        ' as an end result, so the next call starts a fresh round.
        If mCurrentPatrolCommands.Count > 0 Then
            Return NextStepResult(Of EnrafCommand).createContinueResult(vPatrolCommand)
        Else
            Return NextStepResult(Of EnrafCommand).createEndResult(vPatrolCommand)
        End If

    End Function

    Private Function createCurrentPatrolCommands() As OKCancelResult(Of Queue(Of EnrafCommand))
        ' A round still in progress is returned unchanged; a new queue is built only when the
        ' previous one has been used up.
        If Not mCurrentPatrolCommands Is Nothing AndAlso mCurrentPatrolCommands.Count > 0 Then
            Return OKCancelResult(Of Queue(Of EnrafCommand)).createOKResult(mCurrentPatrolCommands)
        End If
        mCurrentPatrolCommands = New Queue(Of EnrafCommand)()
        ' Every header is rotated to the back before it is tested, so the search begins after the
        ' last one that was due. Example: with [A,B,C] and only B due, A and B move to the back,
        ' giving [C,A,B], and the next round starts testing at C.
        For vIndex As Int32 = 0 To mHeaderCommands.Count - 1
            Dim vHeaderCommand As EnrafCommand = mHeaderCommands.Dequeue()
            mHeaderCommands.Enqueue(vHeaderCommand)
            If vHeaderCommand.arriveTime Then
                mCurrentPatrolCommands.Enqueue(vHeaderCommand)
                ' Follow-ups are configured commands marked to run continuously whose mRunAfter
                ' equals this header's command text; they join the round right after it.
                Dim vAssociationCommands As List(Of EnrafCommand) = mConfig.mInnerExtend.enrafCommandConfig.FindAll(Function(p) _
                                                                                                           p.mRunContinuously AndAlso (p.mRunAfter = vHeaderCommand.mCommand))
                If Not vAssociationCommands Is Nothing AndAlso vAssociationCommands.Count > 0 Then
                    For Each lCommand As EnrafCommand In vAssociationCommands
                        mCurrentPatrolCommands.Enqueue(lCommand)
                    Next
                End If
                Return OKCancelResult(Of Queue(Of EnrafCommand)).createOKResult(mCurrentPatrolCommands)
            End If
        Next
        ' Reached only when no header was due, or when the header queue is empty.
        Return OKCancelResult(Of Queue(Of EnrafCommand)).mCancel
    End Function

    Private Function getCurrentHourCommands() As OKCancelResult(Of Queue(Of EnrafCommand))
        Dim vResult As New Queue(Of EnrafCommand)()
        Dim vNow As DateTime = DateTime.Now
        ' A full rotation tests every hour command and leaves the queue in its original order; the
        ' due ones are copied out in the same order.
        For vIndex As Int32 = 0 To mHourCommands.Count - 1
            Dim vHourCommand As EnrafCommand = mHourCommands.Dequeue()
            mHourCommands.Enqueue(vHourCommand)

            If vHourCommand.arriveTimeForHour Then
                vResult.Enqueue(vHourCommand)
            End If

        Next
        If vResult.Count <= 0 Then
            Return OKCancelResult(Of Queue(Of EnrafCommand)).mCancel
        Else
            Return OKCancelResult(Of Queue(Of EnrafCommand)).createOKResult(vResult)
        End If
    End Function

    ''' <summary>
    ''' Counts the configured command list only. The built-in commands that readFromBase adds and
    ''' the hour commands are not included.
    ''' </summary>
    Public ReadOnly Property mPatrolCommandsCount() As Int32
        Get
            Return mConfig.mInnerExtend.enrafCommandConfig.Count
        End Get
    End Property
#End Region

#Region "保存数据库"
    ''' <summary>
    ''' Looks only at configured commands, so a value type covered only by a built-in command added
    ''' in readFromBase reports False.
    ''' </summary>
    Public Overrides Function haveGaugeValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType) As Boolean
        Return mConfig.mInnerExtend.enrafCommandConfig.Exists(Function(p) p.mGaugeValueType = pGaugeValueType)
    End Function

    ''' <summary>
    ''' 1.默认命令 2.整点命令
    ''' </summary>
    Protected Overrides Sub readFromBase()
        ' Headers are the configured commands not marked to run continuously; the continuous ones
        ' run only as follow-ups picked in createCurrentPatrolCommands.
        MyBase.readFromBase()

        '默认命令
        Dim vHeaderCommands As List(Of EnrafCommand) = mConfig.mInnerExtend.enrafCommandConfig.FindAll(Function(p) Not p.mRunContinuously)
        mHeaderCommands = New Queue(Of EnrafCommand)
        If Not vHeaderCommands Is Nothing AndAlso vHeaderCommands.Count > 0 Then
            For Each lCommand As EnrafCommand In vHeaderCommands
                mHeaderCommands.Enqueue(lCommand)
            Next
        End If

        ' Hour commands come from a separate configuration list and go into their own queue.
        ' getNextPatrolCommand tests them with arriveTimeForHour.
        vHeaderCommands = mConfig.mInnerExtend.enrafHourCommandConfig
        mHourCommands = New Queue(Of EnrafCommand)
        If Not vHeaderCommands Is Nothing AndAlso vHeaderCommands.Count > 0 Then
            For Each lCommand As EnrafCommand In vHeaderCommands
                mHourCommands.Enqueue(lCommand)
            Next
        End If

        ' Each flag bit set in the measure type adds a built-in header command, unless the
        ' configuration already has one with that exact text; haveCommand searches only the
        ' non-hour list.
        If (mPressMeasureType And EnumPressMeasureType.P1) > 0 AndAlso haveCommand("BZP1") = False Then

            mHeaderCommands.Enqueue(New EnrafCommand("BZP1", 10, DalnoLix.ShareModule.EnumGaugeValueType.cP1))
        End If
        If (mPressMeasureType And EnumPressMeasureType.P2) > 0 AndAlso haveCommand("BZP2") = False Then

            mHeaderCommands.Enqueue(New EnrafCommand("BZP2", 10, DalnoLix.ShareModule.EnumGaugeValueType.cP2))
        End If
        If (mPressMeasureType And EnumPressMeasureType.P3) > 0 AndAlso haveCommand("BZP3") = False Then

            mHeaderCommands.Enqueue(New EnrafCommand("BZP3", 10, DalnoLix.ShareModule.EnumGaugeValueType.cP3))
        End If
        If (mDensityMeasureType And EMDensityMeasureType.HIMS) > 0 AndAlso haveCommand("BZQQ") = False Then

            mHeaderCommands.Enqueue(New EnrafCommand("BZQQ", 10, DalnoLix.ShareModule.EnumGaugeValueType.cRo))
        End If
        If (mDensityMeasureType And EMDensityMeasureType.HTG) > 0 AndAlso haveCommand("BZDQ") = False Then

            mHeaderCommands.Enqueue(New EnrafCommand("BZDQ", 10, DalnoLix.ShareModule.EnumGaugeValueType.cTemperatureT))
        End If
    End Sub
    ''' <summary>
    ''' The match is exact string equality on the command text.
    ''' </summary>
    Private Function haveCommand(ByVal pCommand As String) As Boolean
        Return mConfig.mInnerExtend.enrafCommandConfig.FindIndex(Function(p) p.mCommand = pCommand) >= 0
    End Function
#End Region

#Region "Property"

    ''' <summary>
    ''' 当前连接仪表的协议
    ''' </summary>
    Public Property mContextEnrafProtocol() As ProtocolEnraf
        Get
            ' TryCast returns Nothing for a missing protocol and for another protocol type. The
            ' start methods read this before checkMeasure's type test.
            Return TryCast(mContextProtocol, ProtocolEnraf)
        End Get
        Set(ByVal value As ProtocolEnraf)
            ' Setting stores the protocol in mContextProtocol. Reading returns Nothing whenever
            ' that protocol is not a ProtocolEnraf, which is the case every start method tests
            ' first.
            mContextProtocol = value
        End Set
    End Property

#End Region

#Region "生命周期-新建-初始化-销毁"
    ''' <summary>
    ''' Subscribing here means timer-driven tasks can begin only after init has run.
    ''' </summary>
    Public Overrides Function init() As HandleResult
        MyBase.init()
        _GlobalEvent = MyHub.mBase.mGlobalEvent

        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Desc:返回开始结果
    ''' </summary>
    Public Overrides Function start() As SuccessFailResult
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

    Public Overrides Sub act()

    End Sub
#End Region

#Region "不同值报警"
    Private _TemAlarm As DalnoLix.Contracts.Base.EnumAlertType
    Private _WaterAlarm As DalnoLix.Contracts.Base.EnumAlertType

    ''' <summary>
    ''' Stores the state, then either raises an alert for the level alert class or removes it.
    ''' Alerts for level are keyed by tank GID, and the readable value defaults to 0 when no level
    ''' is held.
    ''' </summary>
    Public Sub showGaugeLevelAlarm(ByVal pGaugeLevelAlarm As DalnoLix.Contracts.Base.EnumAlertType)
        _GaugeLevelAlarm = pGaugeLevelAlarm
        Select Case _GaugeLevelAlarm
            Case DalnoLix.Contracts.Base.EnumAlertType.cHigh
                Dim vErrorMessage As String = "现场仪表：液位超上限"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, CStr(mData.fLevel.GetValueOrDefault(0)), DalnoLix.Contracts.Base.EnumAlertType.cHigh, mContextTank.mTankName, Me.mGID, TankAlert.mInstrumentLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cLow
                Dim vErrorMessage As String = "现场仪表：液位超下限"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, CStr(mData.fLevel.GetValueOrDefault(0)), DalnoLix.Contracts.Base.EnumAlertType.cLow, mContextTank.mTankName, Me.mGID, TankAlert.mInstrumentLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid
                Dim vErrorMessage As String = "现场仪表：液位数据无效"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, "", DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid, mContextTank.mTankName, Me.mGID, TankAlert.mInstrumentLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cNormal
                MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mInstrumentLevelAlertClassGID, mGID)
        End Select
    End Sub


    Public Sub setTemperatureAlarm(pTemAlarm As DalnoLix.Contracts.Base.EnumAlertType)
        _TemAlarm = pTemAlarm
        Select Case _TemAlarm
            Case DalnoLix.Contracts.Base.EnumAlertType.cHigh
                Dim vErrorMessage As String = "现场仪表：温度超上限"
                ' Temperature and water alerts label their source as tank name plus gauge address,
                ' so several gauges on one tank stay apart.
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, CStr(mData.fTemperature.Value), DalnoLix.Contracts.Base.EnumAlertType.cHigh, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentTemAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cLow
                Dim vErrorMessage As String = "现场仪表：温度超下限"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, CStr(mData.fTemperature.Value), DalnoLix.Contracts.Base.EnumAlertType.cLow, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentTemAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid
                Dim vErrorMessage As String = "现场仪表：温度数据无效"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, "", DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentTemAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cNormal
                MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mInstrumentTemAlertClassGID, mGID)
        End Select
    End Sub
    Public Sub setWaterAlarm(pWaterAlarm As DalnoLix.Contracts.Base.EnumAlertType)
        _WaterAlarm = pWaterAlarm
        Select Case _WaterAlarm
            Case DalnoLix.Contracts.Base.EnumAlertType.cHigh
                Dim vErrorMessage As String = "现场仪表：水尺超上限"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, "", DalnoLix.Contracts.Base.EnumAlertType.cHigh, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentWaterLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cLow
                Dim vErrorMessage As String = "现场仪表：水尺超下限"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, "", DalnoLix.Contracts.Base.EnumAlertType.cLow, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentWaterLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid
                Dim vErrorMessage As String = "现场仪表：水尺数据无效"
                MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, vErrorMessage, vErrorMessage, "", DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid, mContextTank.mTankName & "-" & mAddress, Me.mGID, TankAlert.mInstrumentWaterLevelAlertClassGID)
            Case DalnoLix.Contracts.Base.EnumAlertType.cNormal
                MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mInstrumentWaterLevelAlertClassGID, mGID)
        End Select
    End Sub
#End Region


#Region "推进数据值-交锋机数据"

    ''' <summary>
    ''' Returns do-nothing while the tank's empty lock is set or the water status holds the other
    ''' flag, and in that case the value is not stored.
    ''' </summary>
    Public Function pushWaterLevel(ByVal pWaterLevel As Double) As SuccessFailResult

        Try
            If mContextTank.mConfig.emptyLock Then
                Return SuccessFailResult.mDoNothingResult
            End If
            If mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) = True Then
                Return SuccessFailResult.mDoNothingResult
            End If

            mData.fWaterLevel = pWaterLevel
            ' The water reading stamps its own time, so pushLevel's 2-second jump window is left
            ' to level readings alone.
            mData.fWaterLevelTime = DateTime.Now

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnraf.setWaterLevel", "GaugeEnraf.setWaterLevel")
            Return SuccessFailResult.createFailResult(ex.Message)
        Finally
            ' Because this sits in Finally, the value-received event fires for every call,
            ' including skipped and failed ones.
            raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, pWaterLevel)
        End Try
    End Function

    ''' <summary>
    ''' 温度状态与温度原始状态必须分开存储，因为后者只是状态描述，而前者还包括内部控制用的
    ''' </summary>
    Public Function handleTemperatureStatus(ByVal pStatus As Char) As SuccessFailResult
        ' Only F marks the temperature invalid; any other character clears non-effective flags and
        ' removes the temperature alert.
        Select Case pStatus
            Case "F"c
                setTemperatureAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                mData.fTemperatureStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Temperature, mData.fTemperatureStatusX)
            Case Else
                setTemperatureAlarm(DalnoLix.Contracts.Base.EnumAlertType.cNormal)
                mData.fTemperatureStatusX.removeNoneffectiveStatus(False)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Temperature, mData.fTemperatureStatusX)
        End Select
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' Skipped while the temperature status holds the other flag. The raw gauge value is converted
    ''' to display units before it is stored through the status object.
    ''' </summary>
    Public Function pushTemperature(ByVal pValue As Double) As SuccessFailResult
        Try
            If mData.fTemperatureStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
                Return SuccessFailResult.mDoNothingResult
            End If

            Dim vValue As Decimal = MyHub.mModuleMain.mUnitManager.temperatureFromGauge(pValue)

            mData.fTemperatureStatusX.setValueOnly(mData.fTemperature, vValue)

            mData.fTemperatureTime = DateTime.Now
            raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.Temperature, mData.fTemperature)

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnraf.pushTemperature", "GaugeEnraf.pushTemperature")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Overridable level intake. Nothing is stored while the empty lock is set or the level status
    ''' is value-locked, and sudden jumps are filtered before the status object receives the value.
    ''' </summary>
    Public Overridable Function pushLevel(ByVal pValue As Decimal, ByVal pValueStatus As Char) As SuccessFailResult

        Try

            If mContextTank.mConfig.emptyLock Then
                Return SuccessFailResult.mDoNothingResult
            End If

            If mData.fLevelStatusX.valueLocked Then
                Return SuccessFailResult.mDoNothingResult
            End If


            ' A jump is more than half the current level. Example: stored 1000 and new 1600 gives
            ' a difference of 600, which is over 500, so the value is dropped if the last level
            ' time is at most 2 s old; later arrivals are accepted.
            If Math.Abs(pValue - mData.fLevel.GetValueOrDefault(0)) > mData.fLevel.GetValueOrDefault(0) * 0.5 Then
                If mData.fLevelTime.HasValue AndAlso DateTime.Now.Subtract(mData.fLevelTime.Value).TotalSeconds <= 2 Then
                    Return SuccessFailResult.mDoNothingResult
                End If
            End If
            mData.fLevelStatusX.receiveData(mData.fLevel, pValue, False)

            raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.Level, pValue)


            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnraf.pushLevel", "GaugeEnraf.pushLevel")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Handles one pressure value. The P1 branch does nothing, while P2 and P3 share identical
    ''' logic: flag the value, store it and raise the event.
    ''' </summary>
    Public Sub handlePressure(ByVal pValue As Double, ByVal pStatus As String, ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType)
        Try
            If (mPressMeasureType And EnumPressMeasureType.P1) > 0 AndAlso pGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.cP1 Then
                'P1不单独处理
            ElseIf (mPressMeasureType And EnumPressMeasureType.P2) > 0 AndAlso pGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.cP2 Then
                mData.fP2StatusX.removeNoneffectiveStatus(False)
                ' A value of 99999 or more is stored as 0 and flagged as an exception. Otherwise
                ' the flag depends only on whether pStatus starts with the @@AAB prefix.
                If pValue >= 99999 Then
                    pValue = 0
                    mData.fP2StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP2, mData.fP2StatusX)
                Else
                    If pStatus.StartsWith("@@AAB") Then
                        mData.fP2StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
                        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP2, mData.fP2StatusX)
                    Else
                        mData.fP2StatusX.removeNoneffectiveStatus(False)
                        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP2, mData.fP2StatusX)
                    End If
                End If
                mData.fP2 = pValue
                raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.cP2, pValue)
            ElseIf (mPressMeasureType And EnumPressMeasureType.P3) > 0 AndAlso pGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.cP3 Then
                mData.fP3StatusX.removeNoneffectiveStatus(False)
                If pValue >= 99999 Then
                    pValue = 0
                    mData.fP3StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP3, mData.fP3StatusX)
                Else
                    If pStatus.StartsWith("@@AAB") Then
                        mData.fP3StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
                        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP3, mData.fP3StatusX)
                    Else
                        mData.fP3StatusX.removeNoneffectiveStatus(False)
                        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.cP3, mData.fP3StatusX)
                    End If
                End If
                mData.fP3 = pValue
                raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.cP3, pValue)
            End If
            ' Raised after every call, even when the type matched no enabled pressure channel.
            raiseEventReceiveEnd()

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, String.Format("pValue={0},pPressure={1}", pValue, pGaugeValueType), "GaugeEnraf.setPressure")
        End Try
    End Sub
#End Region


#Region "表头-水位"

    Public Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)
        MyBase.New(pConfig, pData)
    End Sub

    Private _LastSaveTime As DateTime = DateTime.Now '最后保存时间

    ''' <summary>
    ''' Order matters: unhooking the timer first stops new background starts, and stopMeasure then
    ''' halts and reports every running task before the command queues are emptied.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _GlobalEvent = Nothing
            stopMeasure()
            If Not mHeaderCommands Is Nothing Then
                mHeaderCommands.Clear()
                mHeaderCommands = Nothing
            End If
            If Not Me.mCurrentPatrolCommands Is Nothing Then
                mCurrentPatrolCommands.Clear()
                mCurrentPatrolCommands = Nothing
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Header queue rotated by createCurrentPatrolCommands; it holds configured non-continuous
    ''' commands plus the built-in ones added in readFromBase.
    ''' </summary>
    Public mHeaderCommands As Queue(Of EnrafCommand)
    Public mHourCommands As Queue(Of EnrafCommand)

    ''' <summary>
    ''' Commands still to be handed out in the current patrol round; empty or Nothing means a new
    ''' round is built on the next call.
    ''' </summary>
    Public mCurrentPatrolCommands As Queue(Of EnrafCommand)

    ''' <summary>
    ''' 交锋机数据处理
    ''' </summary>
    Public Sub handleWaterDetector(ByVal pMessage As String)
        ' While the water status holds the other flag, detector messages are ignored completely.
        If mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) = True Then
            Exit Sub
        End If
        ' The message must start with two status characters followed by at least eight numeric
        ' characters. The first two are read before the Try, so a message shorter than two
        ' characters throws to the caller.
        Dim vPosition As Integer = 0
        Dim vStatusA As Char = pMessage.Chars(vPosition)
        vPosition += 1
        Dim vStatusB As Char = pMessage.Chars(vPosition)
        vPosition += 1

        Try
            mData.fWaterLevelStatusX.removeNoneffectiveStatus(False)
            Dim vWaterLevel As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(vPosition, 8))
            Dim vDesc As String = ""
            ' F, A and Z raise the invalid alert and exit without storing a level; H, L and - set
            ' the status and fall through. Any other character stores the level without touching
            ' the status.
            Select Case vStatusA
                Case "F"c
                    vDesc = "invalid water alarm data"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                    mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                    Exit Sub
                Case "A"c
                    vDesc = "water above probe warning"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                    mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                    Exit Sub
                Case "Z"c
                    vDesc = "water below probe warning"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                    mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                    Exit Sub
                Case "H"c
                    vDesc = "高报警"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cHigh)
                    mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                Case "L"c
                    vDesc = "低报警"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cLow)
                    mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.la, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                Case "-"c
                    vDesc = "正常"
                    setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cNormal)
                    mData.fWaterLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, vDesc)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
            End Select
            ' Example: if the eight characters parse to 1234, pushWaterLevel receives 123.4.
            pushWaterLevel(vWaterLevel / 10) 'mm->cm
            raiseEventReceiveEnd()

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "GaugeEnraf.handleWaterDetector")
            MyHub.mBase.mMessageCenter.addMessage("测水数据格式出错", EMMessageStatus.cError, EMGlobalMessageShowLocation.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Status only, with no level. The time is stamped before the switch, so even an invalid status
    ''' refreshes the water timestamp.
    ''' </summary>
    Public Sub handleWaterStatus(ByVal pWaterStatus As Char)
        mData.fWaterLevelTime = DateTime.Now

        Dim vDesc As String = ""
        Select Case pWaterStatus
            Case "F"c
                vDesc = "invalid water alarm data"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                Exit Sub
            Case "A"c
                vDesc = "water above probe warning"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                Exit Sub
            Case "Z"c
                vDesc = "water below probe warning"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cAlarmInvalid)
                mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, vDesc)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
                Exit Sub
            Case "H"c
                vDesc = "高报警"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cHigh)
                mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, vDesc)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
            Case "L"c
                vDesc = "低报警"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cLow)
                mData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.la, vDesc)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
            Case "-"c
                vDesc = "正常"
                setWaterAlarm(DalnoLix.Contracts.Base.EnumAlertType.cNormal)
                ' For -, the high, low and exception flags are removed together, while the
                ' detector path clears non-effective flags and then tries the common status.
                mData.fWaterLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.la Or DalnoLix.Contracts.Base.EMDataStatus.ha Or DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, False)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.WaterLevel, mData.fWaterLevelStatusX)
        End Select
    End Sub

#End Region

#Region "错误码"

    ''' <summary>
    ''' 根据SPU错误码返回错误说明
    ''' </summary>
    Public Function getSPUErrorInfo(ByVal pErrorCode As Integer) As String
        ' A fixed lookup from the gauge's SPU error codes to description text.
        Select Case pErrorCode
            Case 0
                Return "无错误"
            Case 2
                Return "RAM芯片出错"
            Case 3
                Return "EPROM校验错-须更换"
            Case 4
                Return "非法参数数目，检查XPU&SPU软件是否兼容"
            Case 24
                Return "CC范围错"
            Case 34
                Return "DA范围错"
            Case 44
                Return "DC范围错"
            Case 64
                Return "[DW]范围错"
            Case 74
                Return "[DV]范围错"
            Case 80
                Return "[EQ]马达位置语法错，用[AR]解决"
            Case 81
                Return "[EQ]语法错，用[AR]解决"
            Case 82
                Return "[EQ]马达场位置错，用[AR]解决"
            Case 407
                Return "马达被锁 或 压力传感器拉线断裂 或 压力传感器必须更换"
            Case 556
                Return "无法校准，检查马达限位开关设置"
            Case 601
                Return "压力传感器错误1，压力传感频率太低"
            Case 602
                Return "压力传感器错误2，压力传感频率太高"
            Case 605
                Return "无线张力，检查钢丝以及压力传感器与马达之间的拉线，确认马达未锁住，可试用RS指令重新初始化"
            Case 606
                Return "马达/参考编码器同步错，检查[WT]=EDE并同步编码器"
            Case 611
                Return "线张力太大，试试下面指令：W2=ENRAF2<enter>" & vbCrLf & "SM<enter>" & vbCrLf & "GD<enter>" & vbCrLf & "FR<enter>" & vbCrLf & "SO<enter>" & vbCrLf & "EX<enter>"
            Case 851
                Return "继电器1坏，没安装或无法工作"
            Case 852
                Return "继电器2坏，没安装或无法工作"
            Case Else
                ' Codes not in the table are returned as the number followed by a note to consult
                ' the manual.
                Return CStr(pErrorCode) & "错误码，请查相关手册"
        End Select
    End Function

#End Region

End Class
