' Turns flow readings into a tank's stored flow values and run state, and keeps the tank's alarm
' text and per-field status flags in step with alert events. flowChanged clamps and zeroes each
' reading against the configured limits and writes it into mData inside one edit. It then hands
' the corrected reading to handleVolumeFlow, which debounces the input, output and still states
' using _currentRunState, _RunStateStableBegin and mConfig.flowStableSecond. A committed state
' change raises eRunStateChanged and may post a confirmation request, whose answer
' tankWorkBeginConfirm logs. _DataSnapeBeforeRun holds a copy of mData taken when flow starts, and
' mTOVChange and mMassChange measure movement against it, while the alert handlers use reflection
' on TankData attributes to set or clear fault flags on status fields.
Imports System.Threading
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports DalnoLix.HostSide
Imports DalnoLix.ShareModuleV201
Partial Public Class TankBase
    Implements ITankInfoHostView

#Region "ReceiveData"

    ''' <summary>
    ''' Handler for flow updates. A Nothing argument means no flow data: the tank is forced to still
    ''' and all three flows are zeroed. A real reading is corrected and stored. Both paths end by
    ''' raising the receive-data and flow-changed events.
    ''' </summary>
    Public Sub flowChanged(sender As Object, e As FlowEventArgs)
        If Not IsNothing(e) Then
            ' Corrections below are made on sFlow, obtained through Clone, while mRealFlow keeps
            ' the reference e itself. handleVolumeFlow later checks mRealFlow.hasFlow to decide
            ' whether to take a snapshot.
            Dim sFlow As FlowEventArgs = CType(e.Clone, FlowEventArgs)
            mRealFlow = e
            With mData
                '数据异常时，修正数据 Start
                If sFlow.mLevelFlow > mConfig.fMaxLevelFlow Then
                    sFlow.mLevelFlow = CType(mConfig.fMaxLevelFlow, Double)
                    sFlow.mLevelFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大液位流速")
                ElseIf sFlow.mLevelFlow < -mConfig.fMaxLevelFlow Then
                    sFlow.mLevelFlow = CType(-mConfig.fMaxLevelFlow, Double)
                    sFlow.mLevelFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大液位流速")
                End If
                ' A nonzero reading whose magnitude is under the minimum is treated as noise: with
                ' fMinLevelFlow 0.2 a reading of -0.1 becomes 0 and is flagged exceptionValue. An
                ' exact 0 keeps its status untouched.
                If Math.Abs(sFlow.mLevelFlow) < Math.Abs(mConfig.fMinLevelFlow) AndAlso sFlow.mLevelFlow <> 0 Then
                    sFlow.mLevelFlow = 0
                    sFlow.mLevelFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "低于最小液位流速")
                End If
                If sFlow.mWeightFlow > mConfig.fMaxWeightFlow Then
                    sFlow.mWeightFlow = CType(mConfig.fMaxWeightFlow, Double)
                    sFlow.mWeightFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大重量流速")
                ElseIf sFlow.mWeightFlow < -mConfig.fMaxWeightFlow Then
                    sFlow.mWeightFlow = CType(-mConfig.fMaxWeightFlow, Double)
                    sFlow.mWeightFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大重量流速")
                End If
                If Math.Abs(sFlow.mWeightFlow) < Math.Abs(mConfig.fMinWeightFlow) AndAlso sFlow.mWeightFlow <> 0 Then
                    sFlow.mWeightFlow = 0
                    sFlow.mWeightFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "低于最小重量流速")
                End If
                If sFlow.mVolumeFlow > mConfig.fMaxVolumeFlow Then
                    sFlow.mVolumeFlow = CType(mConfig.fMaxVolumeFlow, Double)
                    sFlow.mVolumeFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大体积流速")
                ElseIf sFlow.mVolumeFlow < -mConfig.fMaxVolumeFlow Then
                    sFlow.mVolumeFlow = CType(-mConfig.fMaxVolumeFlow, Double)
                    sFlow.mVolumeFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "超过最大体积流速")
                End If
                If Math.Abs(sFlow.mVolumeFlow) < Math.Abs(mConfig.fMinVolumeFlow) AndAlso sFlow.mVolumeFlow <> 0 Then
                    sFlow.mVolumeFlow = 0
                    sFlow.mVolumeFlowStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "低于最小体积流速")
                End If
                ' Volume flow decides the run state, so once it is zero the other two flows are
                ' zeroed too. This keeps the stored values consistent with a still tank even if
                ' level or weight alone still shows movement.
                If sFlow.mVolumeFlow = 0 Then
                    sFlow.mWeightFlow = 0
                    sFlow.mLevelFlow = 0
                End If
                '数据异常修正 end

                Try
                    ' The flow values, statuses and timestamp are all written between beginEdit
                    ' and endEdit(True). The Finally closes the edit even if a conversion to
                    ' Decimal throws.
                    .beginEdit()
                    .fLevelFlow = CType(sFlow.mLevelFlow, Decimal)
                    .fVolumeFlow = CType(sFlow.mVolumeFlow, Decimal)
                    .fWeightFlow = CType(sFlow.mWeightFlow, Decimal)
                    ' inheritStatus passes the flags gathered on sFlow, including those added by
                    ' the corrections above, to the matching stored status objects.
                    .fLevelFlowStatusX.inheritStatus(True, sFlow.mLevelFlowStatusX)
                    .fVolumeFlowStatusX.inheritStatus(True, sFlow.mVolumeFlowStatusX)
                    .fWeightFlowStatusX.inheritStatus(True, sFlow.mWeightFlowStatusX)
                    .fFlowTime = DateTime.Now
                Finally
                    .endEdit(True)
                End Try

                ' Run-state handling gets the corrected sFlow, not the raw reading, so clamped and
                ' zeroed values are what decide the state.
                handleVolumeFlow(sFlow)
            End With
        Else
            ' Losing flow data drops the snapshot, so mTOVChange and mMassChange fall back to 0
            ' until flow is seen again.
            _DataSnapeBeforeRun = Nothing
            Dim oldState As DalnoLix.ShareModule.EnumTankWorkState = mData.fRunState
            ' Here the still state is set at once, without the flowStableSecond wait that
            ' handleVolumeFlow applies.
            If (mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.still) Then
                mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.still
            End If
            With mData
                Try
                    .beginEdit()
                    .fLevelFlow = 0
                    .fVolumeFlow = 0
                    .fWeightFlow = 0
                    .fFlowTime = DateTime.Now
                Finally
                    .endEdit(True)
                End Try
            End With
            ' oldState was read before the change, so an event is raised only if the tank was not
            ' already still.
            raiseRunStateChangedEvents(oldState, mData.fRunState)
        End If
        Me.raiseReceiveDataEvent(EnumTankChanged.FlowChanged)
        RaiseEvent eFlowChanged(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' 按体积流速转换储罐的运行状态
    ''' </summary>
    Public Sub handleVolumeFlow(ByVal pFlow As FlowEventArgs)
        ' sOld is assigned only when this call commits a state change, and the check at the end
        ' relies on that.
        Dim sOld As DalnoLix.ShareModule.EnumTankWorkState
        ' A missing total observed volume counts as 0 in the time-to-fill and time-to-empty
        ' calculations.
        Dim sTOV As Double = mData.fTOV.GetValueOrDefault(0)
        ' The snapshot is taken on the first call that sees raw flow while none is held, so it
        ' records the tank as it was when movement began.
        If Not mRealFlow Is Nothing AndAlso mRealFlow.hasFlow Then
            If _DataSnapeBeforeRun Is Nothing Then
                _DataSnapeBeforeRun = CType(mData.Clone, TankData)
            End If
        End If
        ' mFlowFitfulCoefficient acts as a dead band. A corrected volume flow at or above it
        ' counts as input, one at or below its negative counts as output, and anything between
        ' counts as still.
        If pFlow.mVolumeFlow >= mFlowFitfulCoefficient Then
            ' Once input is current, either already or just committed below, the time to fill is
            ' (fMaxSafeVolume - TOV) / flow * 3600. For example, a maximum of 1000, 400 held and a
            ' flow of 120 give 5 * 3600 = 18000. Every early Return leaves the previous time in
            ' place.
            If mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.input Then
                ' All three states are debounced alike. The first reading pointing to a new state
                ' only records it in _currentRunState and starts _RunStateStableBegin. The state
                ' is committed once readings in that direction persist for flowStableSecond
                ' seconds, and a reading in another direction restarts the wait for that
                ' direction.
                If _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                    Dim timeout As TimeSpan = System.DateTime.Now.Subtract(_RunStateStableBegin)
                    ' With flowStableSecond 10, a first input reading at 12:00:00 returns early,
                    ' and a reading at 12:00:10 commits input. CInt rounds the elapsed seconds, so
                    ' 9.6 seconds already counts as 10.
                    If CInt(timeout.TotalSeconds) >= mConfig.flowStableSecond Then
                        ' Input is only expected when the configured mode mRunStateSet is input or
                        ' auto. Otherwise the state still changes, but a flow-abnormal alert
                        ' carrying the flow to two decimals is raised instead of the start
                        ' message.
                        If (Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input OrElse Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto) Then
                            MyHub.mBase.mMessageCenter.addMessage(mTankName & "开始进货", EMMessageStatus.eNormal, EMGlobalMessageShowLocation.eStatusBar)
                            MyHub.mBase.mAppLog.addSystemLog(EMLogType.eTankLog, MyHub.mModuleMain.getExtendKey, Now.ToString & mTankName & "开始进货")
                        Else
                            addTankMonitorAlert("", "非法的进货流量", "非法的进货流量", pFlow.mVolumeFlow.ToString("F2"), DalnoLix.Contracts.Base.EnumAlertType.eFlowAbnormal, TankAlert.mFlowAlertClassGID)
                        End If
                        sOld = mData.fRunState
                        mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.input
                        mData.mRunStatusChanged = True
                        raiseRunStateChangedEvents(sOld, mData.fRunState)
                        If mConfig.notificationUserBeginInput Then
                            showTankWorkBegin()
                        End If
                    Else
                        Return
                    End If
                Else
                    _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.input
                    _RunStateStableBegin = System.DateTime.Now
                    Return
                End If
            End If

            '根据最大安全体积，计算满罐时间
            mData.fTimeToFillEmpty = Math.Min(Integer.MaxValue, CInt(((mConfig.fMaxSafeVolume - sTOV) / pFlow.mVolumeFlow) * 3600))
        ElseIf pFlow.mVolumeFlow <= -mFlowFitfulCoefficient Then
            ' Output mirrors input. The time to empty is (TOV - fMinSafeVolume) / |flow| * 3600,
            ' so TOV 400, a minimum of 100 and a flow of -150 give 2 * 3600 = 7200.
            If mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.output Then
                If _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                    Dim timeout As TimeSpan = System.DateTime.Now.Subtract(_RunStateStableBegin)
                    If CInt(timeout.TotalSeconds) >= mConfig.flowStableSecond Then
                        ' Output outside output or auto mode raises the flow-abnormal alert whose
                        ' text also covers a leaking tank, and the output state is still
                        ' committed.
                        If (Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output OrElse Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto) Then
                            MyHub.mBase.mMessageCenter.addMessage(mTankName & "开始出货", EMMessageStatus.eNormal, EMGlobalMessageShowLocation.eStatusBar)
                            MyHub.mBase.mAppLog.addSystemLog(EMLogType.eTankLog, MyHub.mModuleMain.getExtendKey, Now.ToString & mTankName & "开始出货")
                        Else
                            addTankMonitorAlert("", "非法的出货流量或储罐泄漏", "非法的出货流量或储罐泄漏", pFlow.mVolumeFlow.ToString("F2"), DalnoLix.Contracts.Base.EnumAlertType.eFlowAbnormal, TankAlert.mFlowAlertClassGID)
                        End If
                        sOld = mData.fRunState
                        mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.output
                        mData.mRunStatusChanged = True
                        raiseRunStateChangedEvents(sOld, mData.fRunState)
                        If mConfig.notificationUserBeginOutput Then
                            showTankWorkBegin()
                        End If
                    Else
                        Return
                    End If
                Else
                    _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.output
                    _RunStateStableBegin = System.DateTime.Now
                    Return
                End If
            End If
            '根据最小安全体积，计算空罐时间
            mData.fTimeToFillEmpty = Math.Min(Integer.MaxValue, CInt(((sTOV - CType(mConfig.fMinSafeVolume, Double)) / Math.Abs(pFlow.mVolumeFlow)) * 3600))
        Else
            ' In the dead band the flow on the passed object is set to 0, the time is cleared and
            ' the snapshot is dropped at once, before the still state itself is debounced.
            pFlow.mVolumeFlow = 0
            mData.fTimeToFillEmpty = 0
            _DataSnapeBeforeRun = Nothing
            If mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                If _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.still Then
                    Dim timeout As TimeSpan = System.DateTime.Now.Subtract(_RunStateStableBegin)
                    If CInt(timeout.TotalSeconds) >= mConfig.flowStableSecond Then
                        ' The stop message names the state being left, as read from mData before
                        ' it is overwritten below.
                        If mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                            MyHub.mBase.mMessageCenter.addMessage(mTankName & "出货停止", EMMessageStatus.eNormal, EMGlobalMessageShowLocation.eStatusBar)
                            MyHub.mBase.mAppLog.addSystemLog(EMLogType.eTankLog, MyHub.mModuleMain.getExtendKey, mTankName & "出货停止")
                        ElseIf mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                            MyHub.mBase.mMessageCenter.addMessage(mTankName & "进货停止", EMMessageStatus.eNormal, EMGlobalMessageShowLocation.eStatusBar)
                            MyHub.mBase.mAppLog.addSystemLog(EMLogType.eTankLog, MyHub.mModuleMain.getExtendKey, mTankName & "进货停止")
                        End If

                        sOld = mData.fRunState
                        mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.still
                        mData.mRunStatusChanged = True
                        raiseRunStateChangedEvents(sOld, mData.fRunState)
                    Else
                        Return
                    End If
                Else
                    _currentRunState = DalnoLix.ShareModule.EnumTankWorkState.still
                    _RunStateStableBegin = System.DateTime.Now
                    Return
                End If
            End If
        End If
        ' This applies only to a direct switch between input and output in this call, because a
        ' switch to still has already cleared the snapshot. The old baseline is dropped, and a
        ' fresh copy of mData becomes the baseline for the new run.
        If sOld <> DalnoLix.ShareModule.EnumTankWorkState.still AndAlso sOld <> mData.fRunState AndAlso Not _DataSnapeBeforeRun Is Nothing Then
            _DataSnapeBeforeRun = Nothing
            If mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                _DataSnapeBeforeRun = CType(mData.Clone, TankData)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 触发触罐状态变化事件
    ''' </summary>
    Private Sub raiseRunStateChangedEvents(pOldState As DalnoLix.ShareModule.EnumTankWorkState, pNewState As DalnoLix.ShareModule.EnumTankWorkState)
        ' eRunStateChangedEvent is the event's backing delegate, so nothing is raised without
        ' subscribers, and equal old and new states raise nothing.
        If Not eRunStateChangedEvent Is Nothing AndAlso pOldState <> pNewState Then
            RaiseEvent eRunStateChanged(Me, New TankWorkStateChangedEventArgs(pOldState, pNewState))
        End If
    End Sub
    ''' <summary>
    ''' 显示对罐作业开始消息，要求用户确认
    ''' </summary>
    Private Sub showTankWorkBegin()
        ' The message follows the state from getRunStatusTruly, not the one just set. The method
        ' returns without a message unless that state is input or output.
        Dim runStatus As DalnoLix.ShareModule.EnumTankWorkState = getRunStatusTruly()
        Dim sMessage As String = String.Empty
        Dim sSoundType As String = "SENT"
        If runStatus = DalnoLix.ShareModule.EnumTankWorkState.input Then
            sMessage = "要求用户确认" + mTankName + "进罐作业正常开始"
            ' The sound comes from the tank-monitor module settings, with SENT as the default for
            ' both directions.
            sSoundType = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.tankMonitor, "mInputSound", "SENT")
        ElseIf runStatus = DalnoLix.ShareModule.EnumTankWorkState.output Then
            sMessage = "要求用户确认" + mTankName + "出罐作业正常开始"
            sSoundType = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.tankMonitor, "mOutputSound", "SENT")
        Else
            Return
        End If
        ' The run state is passed with the request so that tankWorkBeginConfirm can read it back
        ' from mCallParameter(0) when the user answers.
        Dim sMsg As ETCombinedMessage = MyHub.mBase.mMessageCenter.createRequestMessage(sMessage, AddressOf tankWorkBeginConfirm, _
                                                      EMConfirmType.eConfirm, Me.mGID, 90, runStatus)
        sMsg.setSoundInfo(sSoundType, 1)
        MyHub.mBase.mMessageCenter.addMessageObject(sMsg)
    End Sub
    Private Sub tankWorkBeginConfirm(ByVal pMsgObj As ETCombinedMessage)
        ' Only confirm and cancel answers are logged, and only for input or output. An empty
        ' parameter list logs nothing.
        If pMsgObj.mCallParameter.Length > 0 Then
            Dim sParameterString As String = String.Empty
            Dim sSendState As DalnoLix.ShareModule.EnumTankWorkState = CType(pMsgObj.mCallParameter(0), DalnoLix.ShareModule.EnumTankWorkState)
            If pMsgObj.fHandleResult = EMMessageHandleResult.eConfirm Then
                If sSendState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                    sParameterString = "用户" + MyHub.mBase.mUserName + "确认" + mTankName + "进罐作业正常开始"
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.eUserOper, ExtendModuleEnum.tankMonitor, sParameterString)
                ElseIf sSendState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                    sParameterString = "用户" + MyHub.mBase.mUserName + "确认" + mTankName + "出罐作业正常开始"
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.eUserOper, ExtendModuleEnum.tankMonitor, sParameterString)
                End If
            ElseIf pMsgObj.fHandleResult = EMMessageHandleResult.eCancel Then
                If sSendState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                    sParameterString = "用户" + MyHub.mBase.mUserName + "取消确认" + mTankName + "进罐作业正常开始"
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.eUserOper, ExtendModuleEnum.tankMonitor, sParameterString)
                ElseIf sSendState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                    sParameterString = "用户" + MyHub.mBase.mUserName + "取消确认" + mTankName + "出罐作业正常开始"
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.eUserOper, ExtendModuleEnum.tankMonitor, sParameterString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Volume moved since the snapshot, signed so that normal movement is positive: current minus
    ''' snapshot for input, snapshot minus current for output. For example, 500 at the start and 620
    ''' now during input gives 120. It is 0 without a snapshot, or when the state read through
    ''' mRunState is neither input nor output.
    ''' </summary>
    Public ReadOnly Property mTOVChange As Double
        Get
            Dim result As Double
            If _DataSnapeBeforeRun Is Nothing Then
                result = 0
            Else
                With _DataSnapeBeforeRun
                    If mRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                        result = mData.TOV - .TOV
                    ElseIf mRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                        result = .TOV - mData.TOV
                    Else
                        result = 0
                    End If
                End With
            End If
            Return result

        End Get
    End Property

    ''' <summary>
    ''' Same rule as mTOVChange, applied to fTotalWeight, with a missing weight on either side
    ''' counted as 0.
    ''' </summary>
    Public ReadOnly Property mMassChange As Double
        Get
            Dim result As Double
            If _DataSnapeBeforeRun Is Nothing Then
                result = 0
            Else
                With _DataSnapeBeforeRun
                    If mRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                        result = mData.fTotalWeight.GetValueOrDefault(0) - .fTotalWeight.GetValueOrDefault(0)
                    ElseIf mRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                        result = .fTotalWeight.GetValueOrDefault(0) - mData.fTotalWeight.GetValueOrDefault(0)
                    Else
                        result = 0
                    End If
                End With
            End If
            Return result
        End Get
    End Property
#Region "AlarmHandle"
    ''' <summary>
    ''' Raised by the alert handlers below after fAlertStatus is updated, passing on the incoming
    ''' alert arguments.
    ''' </summary>
    Public Event eAlertChanged As AlertEventHandler

    ''' <summary>
    ''' 储罐是否有报警
    ''' </summary>
    Public ReadOnly Property mHasAlert As Boolean
        Get
            ' The tank counts as alarmed if it, or any gauge keyed in mGaugeList, has an alert. If
            ' the gauge lock cannot be taken within 1000 ms the answer is False. The Return inside
            ' the loop still passes through Finally, so the read lock is released.
            If MyHub.mModuleMain.mAlert.haveAlertByObjectGID(mGID) Then
                Return True
            Else
                Dim result As Boolean = False
                If Not mRWLockGaugeList Is Nothing Then
                    If mRWLockGaugeList.TryEnterReadLock(1000) Then

                        Try
                            For Each sGID As Guid In mGaugeList.Keys
                                If MyHub.mModuleMain.mAlert.haveAlertByObjectGID(sGID) Then
                                    Return True
                                End If
                            Next
                        Finally
                            mRWLockGaugeList.ExitReadLock()
                        End Try
                    End If
                End If
                Return result
            End If
        End Get
    End Property
    ''' <summary>
    ''' For the tank's own alert, the subject becomes the alarm text and the matching field status
    ''' is flagged. For an alert on one of its gauges, found through existGauge, only the text
    ''' changes.
    ''' </summary>
    Private Sub alert_eNewAlert(ByVal sender As Object, ByVal e As AlertEventArgs)
        If Not (disposedValue) Then
            If e.mAlert.fObjGID = mGID Then
                mData.fAlertStatus = e.mAlert.fAlertSubject
                addAlertToDataStatus(e.mAlert)
                RaiseEvent eAlertChanged(Me, e)
                Me.raiseReceiveDataEvent(EnumTankChanged.AlertChanged)
            Else
                If existGauge(e.mAlert.fObjGID) Then
                    mData.fAlertStatus = e.mAlert.fAlertSubject
                    RaiseEvent eAlertChanged(Me, e)
                    Me.raiseReceiveDataEvent(EnumTankChanged.AlertChanged)
                End If
            End If
        End If
    End Sub

    Private Sub addAlertToDataStatus(ByVal pAlert As DataAlarm)
        ' Reflection links an alert to a status. fAlertEntity names a TankData property that must
        ' carry both ATAlertFieldAttribute and ATStatusXValueAttribute, and the latter's
        ' mStatusXName names the field on mData holding that property's DataStatusManage. If any
        ' link is missing, the method ends without change.
        Dim entityType As Type = GetType(TankData)
        Dim sInfo As Reflection.PropertyInfo = entityType.GetProperty(pAlert.fAlertEntity)
        If Not sInfo Is Nothing AndAlso sInfo.IsDefined(GetType(DalnoLix.Entity.ATAlertFieldAttribute), True) AndAlso sInfo.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
            Dim sAT As DalnoLix.ShareModule.ATStatusXValueAttribute = CType(Attribute.GetCustomAttribute(sInfo, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)
            If Not sAT Is Nothing Then
                Dim sStatus As Reflection.FieldInfo = entityType.GetField(sAT.mStatusXName)
                If Not sStatus Is Nothing Then
                    Dim sSX As DalnoLix.ShareModule.DataStatusManage = CType(sStatus.GetValue(mData), DalnoLix.ShareModule.DataStatusManage)
                    If Not sSX Is Nothing Then
                        ' eHighHigh adds fault with the alert subject plus ha. eLowLow adds fault
                        ' plus la, both rate alerts add fault plus otherAlarm, and eValueAbnormal
                        ' adds fault plus exceptionValue. Types without a body here add nothing.
                        Select Case pAlert.fAlertType
                            Case DalnoLix.Contracts.Base.EnumAlertType.eHigh
                            Case DalnoLix.Contracts.Base.EnumAlertType.eHighHigh
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, pAlert.fAlertSubject)
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "")
                            Case DalnoLix.Contracts.Base.EnumAlertType.eLowLow
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, pAlert.fAlertSubject)
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "")
                            Case DalnoLix.Contracts.Base.EnumAlertType.eRateHigh
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, pAlert.fAlertSubject)
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, "")
                            Case DalnoLix.Contracts.Base.EnumAlertType.eRateLow
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, pAlert.fAlertSubject)
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, "")
                            Case DalnoLix.Contracts.Base.EnumAlertType.eValueAbnormal
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, pAlert.fAlertSubject)
                                sSX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "")
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub alert_eRemoveAlert(ByVal sender As Object, ByVal e As AlertEventArgs)
        If Not disposedValue Then
            Dim sList As List(Of DataAlarm) = Nothing
            ' A Nothing event or alert clears the alert flags on every linked status field, and
            ' the alarm text ends up empty.
            If e Is Nothing OrElse e.mAlert Is Nothing Then
                sList = Nothing
                removeAllAlertFromDataStatus()
            ElseIf e.mAlert.fObjGID = mGID Then
                ' The tank's remaining shown alerts are fetched so that the text can fall back to
                ' another alert still listed for it.
                sList = MyHub.mModuleMain.mAlert.getShowAlertListByObjGID(mGID)
                removeOneAlertFromDataStatus(e.mAlert)
            Else
                ' An alert on one of the gauges removes no status flags but refreshes the text
                ' from the tank's own alert list. If the read lock is not taken within 1000 ms,
                ' sList stays Nothing.
                If Not mRWLockGaugeList Is Nothing AndAlso mRWLockGaugeList.TryEnterReadLock(1000) Then
                    Try
                        For Each sGID As Guid In mGaugeList.Keys
                            If e.mAlert.fObjGID = sGID Then
                                sList = MyHub.mModuleMain.mAlert.getShowAlertListByObjGID(mGID)
                                Exit For
                            End If
                        Next
                    Finally
                        mRWLockGaugeList.ExitReadLock()
                    End Try
                End If
            End If
            ' The text shows the subject of the first alert in the list, or is empty when none
            ' remain.
            If sList Is Nothing OrElse sList.Count = 0 Then
                mData.fAlertStatus = String.Empty
            Else
                mData.fAlertStatus = sList(0).fAlertSubject
            End If
            RaiseEvent eAlertChanged(Me, e)
            Me.raiseReceiveDataEvent(EnumTankChanged.AlertChanged)
        End If
    End Sub
    ''' <summary>
    ''' Walks every TankData property linked through the two attributes, as addAlertToDataStatus
    ''' does for a single one. It removes all alert-related flags from each linked status field in
    ''' one mask.
    ''' </summary>
    Private Sub removeAllAlertFromDataStatus()
    
        Dim entityType As Type = GetType(TankData)
        Dim sInfos As Reflection.PropertyInfo() = entityType.GetProperties
        For Each sInfo As Reflection.PropertyInfo In sInfos
            If Not sInfo Is Nothing AndAlso sInfo.IsDefined(GetType(DalnoLix.Entity.ATAlertFieldAttribute), True) AndAlso sInfo.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
                Dim sAT As DalnoLix.ShareModule.ATStatusXValueAttribute = CType(Attribute.GetCustomAttribute(sInfo, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)
                If Not sAT Is Nothing Then
                    Dim sStatus As Reflection.FieldInfo = entityType.GetField(sAT.mStatusXName)
                    If Not sStatus Is Nothing Then
                        Dim sSX As DalnoLix.ShareModule.DataStatusManage = CType(sStatus.GetValue(mData), DalnoLix.ShareModule.DataStatusManage)
                        If Not sSX Is Nothing Then
                            sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.ha Or DalnoLix.Contracts.Base.EMDataStatus.la Or DalnoLix.Contracts.Base.EMDataStatus.otherAlarm Or DalnoLix.Contracts.Base.EMDataStatus.otherAlarm Or DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, False)
                        End If
                    End If
                End If
            End If
        Next


    End Sub
    ''' <summary>
    ''' Reverse of addAlertToDataStatus: it finds the same status field and removes fault together
    ''' with the flag that alert type added, in one combined mask.
    ''' </summary>
    Private Sub removeOneAlertFromDataStatus(ByVal pAlert As DataAlarm)
        Dim entityType As Type = GetType(TankData)
        Dim sInfo As Reflection.PropertyInfo = entityType.GetProperty(pAlert.fAlertEntity)
        If Not sInfo Is Nothing AndAlso sInfo.IsDefined(GetType(DalnoLix.Entity.ATAlertFieldAttribute), True) AndAlso sInfo.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
            Dim sAttribute As DalnoLix.ShareModule.ATStatusXValueAttribute = CType(Attribute.GetCustomAttribute(sInfo, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)
            If Not sAttribute Is Nothing Then
                Dim sStatus As Reflection.FieldInfo = entityType.GetField(sAttribute.mStatusXName)
                If Not sStatus Is Nothing Then
                    Dim sSX As DalnoLix.ShareModule.DataStatusManage = CType(sStatus.GetValue(mData), DalnoLix.ShareModule.DataStatusManage)
                    If Not sSX Is Nothing Then
                        Select Case pAlert.fAlertType
                            Case DalnoLix.Contracts.Base.EnumAlertType.eHigh
                            Case DalnoLix.Contracts.Base.EnumAlertType.eHighHigh
                                sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.ha, False)
                            Case DalnoLix.Contracts.Base.EnumAlertType.eLowLow
                                sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.la, False)
                            Case DalnoLix.Contracts.Base.EnumAlertType.eRateHigh
                                sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, False)
                            Case DalnoLix.Contracts.Base.EnumAlertType.eRateLow
                                sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, False)
                            Case DalnoLix.Contracts.Base.EnumAlertType.eValueAbnormal
                                sSX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fault Or DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, False)
                            Case Else

                        End Select
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Updates change only the alarm text, and only for alerts on the tank itself. Status flags and
    ''' gauge alerts are left as they are.
    ''' </summary>
    Private Sub alert_eUpdateAlert(ByVal sender As Object, ByVal e As AlertEventArgs)
        If Not disposedValue AndAlso Not e Is Nothing AndAlso Not e.mAlert Is Nothing Then
            If e.mAlert.fObjGID = mGID Then
                mData.fAlertStatus = e.mAlert.fAlertSubject
                RaiseEvent eAlertChanged(Me, e)
                Me.raiseReceiveDataEvent(EnumTankChanged.AlertChanged)
            End If
        End If

    End Sub
#End Region
#End Region

End Class
