' Follows one tank's run-state changes and, once a still→input, input→still, still→input sequence
' passes its timing checks, raises a cycle-complete event and tries to start a density parameter
' analysis over the last three months of history. The constructor hooks configuration changes, and
' each one calls init, which rebinds the run-state handler and clears the three flags. A
' qualifying cycle goes through analyzeHistoryData, which checks licence, settings, a shared busy
' flag and the stored row count before running analyzeHistoryInternal on the main form's thread.
' The shared flag lets only one instance at a time run an analysis, until that form work ends.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
''' Tracks one tank's still/input transitions as a small state machine (first input, first output,
''' second input) and starts a history-based density parameter analysis when a cycle closes.
''' Call init before use, because the constructor only listens for config changes.
''' </summary>
Public Class LPAmendment
    Implements IDisposable
#Region "var"
    ''' <summary>
    ''' 第1次输入 (时间戳，是否输入)
    ''' </summary>
    ''' <remarks></remarks>
    Private _firstInputFalg As TwoParameter(Of Boolean, DateTime)
    ''' <summary>
    ''' 第1次输出 (时间戳，是否输出) 
    ''' 用以验证输入开始。
    ''' </summary>
    ''' <remarks></remarks>
    Private _firstOutputFalg As TwoParameter(Of Boolean, DateTime)
    ''' <summary>
    ''' 当出现第二次输入成功时，即完成一个周期
    ''' 如果进入的静态，静态结束小于预期的固定时长则抛弃
    ''' </summary>
    ''' <remarks></remarks>
    Private _secondInputFalg As TwoParameter(Of Boolean, DateTime)
    ''' <summary>
    ''' 绑定一个罐，避免多个罐有自己一样的实例，导致事件冲突
    ''' </summary>
    ''' <remarks></remarks>
    Private _tank As TankBase
    ''' <summary>
    ''' 控制多个罐
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared mOnlyOneTankDoLock As Boolean
    ''' <summary>
    ''' 形成一个完成的入库出库周期
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eTankInOutCycleComplete As EventHandler(Of TwoEventArgs(Of Date, Date))
    ''' <summary>
    ''' 60 * 60 = 3600 s. A still→input change must come more than this long after the recorded
    ''' first input to close a cycle; sooner, the cycle is dropped and restarted.
    ''' </summary>
    Private Const cInputNormalTimeSpan = 60 * 60
    ''' <summary>
    ''' 60 * 10 = 600 s (ten minutes) must pass after first input before an input→still change is taken
    ''' as the first output.
    ''' </summary>
    Private Const cOutputNormalTimeSpan = 60 * 10
    ''' <summary>
    ''' 完全结束时的锁能
    ''' </summary>
    ''' <remarks></remarks>
    Private _halt As Boolean
#End Region

#Region "ctor"
    ''' <summary>
    ''' Only the configuration-change handler is attached here. Run-state tracking begins when init
    ''' binds it, so an instance that was never initialised ignores tank state changes.
    ''' </summary>
    Public Sub New(pTank As TankBase)
        _tank = pTank
        If _tank IsNot Nothing Then
            AddHandler _tank.eExtendPropertyChanged, AddressOf tankExtendPropertyChanged
        End If
    End Sub
#End Region

#Region "起停控制 初始化 起用停止"
    ''' <summary>
    ''' breakEvent runs first so that repeated calls from configuration changes never stack
    ''' duplicate handlers. The early returns leave the handler removed, which stops tracking on a
    ''' client, on a lower licence or when the feature is disabled. On success all three flags are
    ''' cleared and stamped with the current time.
    ''' </summary>
    Public Function init() As SuccessFailResult
        breakEvent()
        If MyHub.mBase.mLocalIsServer = False Then Return SuccessFailResult.mDoNothingResult
        If MyHub.mBase.mSNControler.lessProfessional() Then Return SuccessFailResult.mDoNothingResult
        If _tank Is Nothing Then Return SuccessFailResult.createFailResult("未绑定有效的罐对像")
        If _tank.mConfig.mInnerExtend.mEnableAutoAnalyzeLP = False Then Return SuccessFailResult.createFailResult("未启用密度参数分析功能")
        _firstInputFalg = New TwoParameter(Of Boolean, Date)(False, Date.Now)
        _firstOutputFalg = New TwoParameter(Of Boolean, Date)(False, Date.Now)
        _secondInputFalg = New TwoParameter(Of Boolean, Date)(False, Date.Now)
        bindEvent()
        Return SuccessFailResult.mSuccessResult
    End Function
#End Region

#Region "事件 绑定和中断"
    ''' <summary>
    ''' 扩展属性发生变化时
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>注意:这个函数会在界面线程线程中触发</remarks>
    Private Sub tankExtendPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' An empty or null property name is taken to mean that every property changed, so it also
        ' re-runs init.
        If String.IsNullOrEmpty(e.PropertyName) OrElse e.PropertyName = "lpAmendmentConfig" Then
            init()
        End If
    End Sub
    Private Sub bindEvent()
        If _tank Is Nothing Then Return
        AddHandler _tank.eRunStateChanged, AddressOf tankRunStateChanged
    End Sub

    Private Sub breakEvent()
        If _tank Is Nothing Then Return
        RemoveHandler _tank.eRunStateChanged, AddressOf tankRunStateChanged
    End Sub
    Private Sub raiseTankInOutCycleCompleteEvents(pBeginTime As DateTime, pEndTime As DateTime)
        If eTankInOutCycleCompleteEvent IsNot Nothing Then
            RaiseEvent eTankInOutCycleComplete(Me, New TwoEventArgs(Of Date, Date)(pBeginTime, pEndTime))
        End If
    End Sub

    ''' <summary>
    ''' 罐状态发生变化 确定开始，上一次的结束状态，表明输入开始，如果亥冬化时是静态，亥冬化时设置静态之后才处于装罐的过程，这个过程可以忽略，直接按输入计算
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tankRunStateChanged(sender As Object, e As TankWorkStateChangedEventArgs)
        Try
            ' Only these two transitions are handled; any other before/after pair changes nothing.
            If e.mBeforeState = DalnoLix.ShareModule.EnumTankWorkState.still AndAlso e.mAfterState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                If Not _firstInputFalg.mValue1 Then
                    _firstInputFalg.mValue1 = True
                    _firstInputFalg.mValue2 = Date.Now
                Else
                    If Not _firstOutputFalg.mValue1 Then
                        ' Before any output is seen, a repeated still→input change moves the cycle
                        ' start forward, so the span is measured from the latest entry.
                        _firstInputFalg.mValue2 = Date.Now
                        Return
                    End If
                    ' Example: first input at 08:00 and first output at 08:15. Input again at
                    ' 09:10 is 4200 s > 3600, so the cycle completes. Input again at 08:40 is 2400
                    ' s, so no event fires and reset starts over from 08:40.
                    If Date.Now.Subtract(_firstInputFalg.mValue2).TotalSeconds > cInputNormalTimeSpan Then
                        _secondInputFalg.mValue1 = True
                        _secondInputFalg.mValue2 = Date.Now
                        ' Handlers receive the first-input time as the begin time and this second
                        ' input as the end time.
                        raiseTankInOutCycleCompleteEvents(_firstInputFalg.mValue2, _secondInputFalg.mValue2)
                        ' The analysis window is the last three months up to now, not the cycle's
                        ' own time span.
                        Dim mRT = analyzeHistoryData(Date.Now.AddMonths(-3), Date.Now)
                        ' Anything but resultContinue means the analysis did not start, whether
                        ' it was disabled, busy or short of data. That case is only traced.
                        If mRT.mResult <> EMProcessResult.resultContinue Then
                            MyHub.mBase.mDebugLog.writerTrace("密度参数自动分析修正未启动：" & mRT.mInfo, "Hims密度分析")
                        End If
                        mRT = Nothing
                    End If
                    ' Runs whether or not the cycle qualified, so this still→input change becomes
                    ' the first input of the next cycle.
                    reset()
                End If
            ElseIf e.mBeforeState = DalnoLix.ShareModule.EnumTankWorkState.input AndAlso e.mAfterState = DalnoLix.ShareModule.EnumTankWorkState.still Then
                ' An input→still change before any first input is recorded cannot be an output, so
                ' it is ignored.
                If Not _firstInputFalg.mValue1 Then Return
                ' After the first output is recorded, later input→still changes only refresh its
                ' timestamp and never restart the cycle.
                If _firstOutputFalg.mValue1 Then
                    _firstOutputFalg.mValue2 = Date.Now
                    Return
                End If
                ' Example: first input at 08:00. Input→still at 08:05 (300 s) is ignored and the
                ' cycle waits. At 08:15 (900 s > 600) it becomes the first output.
                If Date.Now.Subtract(_firstInputFalg.mValue2).TotalSeconds > cOutputNormalTimeSpan Then
                    _firstOutputFalg.mValue1 = True
                    _firstOutputFalg.mValue2 = Date.Now
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged and never rethrown, so the tank's event raiser is not
            ' interrupted.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "tankRunStateChanged", "LPAmendment.tankRunStateChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike init, this marks the first input as already seen. It relies on the flag objects that
    ''' init creates.
    ''' </summary>
    Public Sub reset()
        _firstInputFalg.mValue1 = True
        _firstInputFalg.mValue2 = Date.Now
        _firstOutputFalg.mValue1 = False
        _firstOutputFalg.mValue2 = Date.Now
        _secondInputFalg.mValue1 = False
        _secondInputFalg.mValue2 = Date.Now
    End Sub

    ''' <summary>
    ''' Becomes True once Dispose has run.
    ''' </summary>
    Public ReadOnly Property mHalt As Boolean
        Get
            Return _halt
        End Get
    End Property

    Public Function start() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

#End Region

#Region "分析历史数据"
    ''' <summary>
    ''' 分析历史数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Function analyzeHistoryData(pBeginTime As Date, pEndTime As Date) As ProcessResult
        ' The gates are checked in this order, and each returns a failed end result whose message
        ' the caller traces. The shared busy flag is read only after the per-tank settings pass.
        If MyHub.mBase.mSNControler.lessProfessional Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "用户不具备此功能")
        If MyHub.mModuleMain.mProperty.mEnableLPAnalyzer = False Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "用户关闭HIMS密度分析优化功能")
        If _tank.mConfig.mInnerExtend.mEnableAutoAnalyzeLP = False Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, _tank.mTankName & "被用户关闭了Hims密度参数自动分析与提醒功能")
        If _tank.mConfig.mInnerExtend.mAutoLPAmendmentMode <> EMLPAmendmentMode.IntervalPeriod Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, _tank.mTankName & "用户未启用历史数据分析模式")
        If mOnlyOneTankDoLock Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "LP分析正忙")
        Dim mHasEnough As OKCancelResult = haveEnoughData(pBeginTime, pEndTime)
        ' The count failure is passed on with its own message, so the trace says why the analysis
        ' did not start.
        If mHasEnough.mResult <> EMOKCancel.resultOK Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, mHasEnough.mInfo)
        mHasEnough = Nothing
        ' The flag is set only after every check passes. The Finally in analyzeHistoryInternal
        ' clears it again, so it stays set for the whole dialog run.
        mOnlyOneTankDoLock = True
        Dim mFunc = New Func(Of Date, Date, SuccessFailResult)(AddressOf analyzeHistoryInternal)
        ' Invoke runs the analysis synchronously on the main form's thread and blocks the
        ' caller until the dialog work finishes. Its result is discarded, and resultContinue is
        ' returned whatever it was.
        MyHub.globalMainFormAdapter.getForm().Invoke(mFunc, pBeginTime, pEndTime)
        Return ProcessResult.mContinueResult
    End Function
    ''' <summary>
    ''' 确定是否有足够的数据
    ''' </summary>
    ''' <param name="pBeginTime"></param>
    ''' <param name="pEndTime"></param>
    ''' <remarks></remarks>
    Private Function haveEnoughData(pBeginTime As Date, pEndTime As Date) As OKCancelResult
        ' Counts history rows saved in the still state within [pBeginTime, pEndTime), optionally
        ' only at or above a minimum level. At least 500 rows are needed.
        If _tank Is Nothing Then Return OKCancelResult.createCancelResult("无效的罐对像")
        ' Equal times are rejected too, since such a range would hold no rows.
        If pBeginTime >= pEndTime Then Return OKCancelResult.createCancelResult("开始时间不能晚于结束时间")
        Try
            Using mHBAccess = New TankHistoryDataDBAccess(_tank.mGID)
                With mHBAccess.mDBAgent
                    .addConditionB2("fSaveTime", CompareType.BigAndEqual, pBeginTime, LogicType.And, "开始时间")
                    .addConditionB2("fSaveTime", CompareType.Small, pEndTime, LogicType.And, "结束时间")
                    ' Only rows saved in the still state count toward the data requirement.
                    .addCondition2("fRunState", CompareType.Equal, DalnoLix.ShareModule.EnumTankWorkState.still, "静态")
                    If MyHub.mModuleMain.mProperty.mLPAnalyzer_LevelMinLimit Then
                        ' The configured minimum is entered in display units and converted to the
                        ' default level unit, so it can be compared with stored fLevel values.
                        Dim mUnitLevelMinLimit As Decimal = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(DalnoLix.Contracts.Base.EMUnitClass.level_meter, MyHub.mModuleMain.mProperty.mLPAnalyzer_LevelMinValue)
                        .addCondition2("fLevel", CompareType.BigAndEqual, mUnitLevelMinLimit, "最低液位")
                    End If
                End With
                ' With 499 rows the analysis is cancelled, and with 500 it continues.
                If mHBAccess.mFunctions.getCount(Nothing) < 500 Then
                    Return OKCancelResult.createCancelResult("数据点数太少不满足要求")
                End If
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "LPAmendment.haveEnoughData")
            ' Database errors become a cancel result that carries the exception message, so the
            ' caller reports a failure instead of throwing.
            Return OKCancelResult.createCancelResult(ex.Message)
        End Try
        Return OKCancelResult.mOKResult
    End Function

    ''' <summary>
    ''' 从历史记录中分析
    ''' </summary>
    ''' <param name="pBeginTime"></param>
    ''' <param name="pEndTime"></param>
    ''' <remarks></remarks>
    Private Function analyzeHistoryInternal(pBeginTime As Date, pEndTime As Date) As SuccessFailResult
        ' The form is driven without user interaction: set the range, init it, attach the tank,
        ' then autoRun. If autoRun succeeds, waitCalcComplete is polled up to 1200 times, with
        ' Application.DoEvents pumping messages between polls so the form can keep calculating on
        ' this thread.
        Try
            Using mForm = New FMLPAmendment
                Try
                    mForm.mShowByUser = False
                    mForm.setTimeRange(pBeginTime, pEndTime, True)
                    mForm.init()
                    mForm.mTank = _tank
                    If mForm.autoRun().mResult = EMSuccessFail.resultSuccess Then
                        Dim mIdx = 0
                        Do
                            If mForm.waitCalcComplete() Then
                                Dim mUpdateLP = mForm.needUpdateLP
                                ' If the results call for no parameter update, the run ends as a
                                ' failure that is traced and posted as a Wrong message. No
                                ' confirmation dialog is shown.
                                If mUpdateLP.mResult <> EMOKCancel.resultOK Then
                                    Dim mInfo As SuccessFailResult = SuccessFailResult.createFailResult("密度参数分析自动退出：" & mUpdateLP.mInfo)
                                    MyHub.mBase.mDebugLog.writerTrace(mInfo.mInfo, "Hims密度分析")
                                    MyHub.mBase.mMessageCenter.addMessage(mInfo.mInfo, EMMessageStatus.Wrong)
                                    Return mInfo
                                End If
                                ' Shows the confirmation dialog and applies the update. A failure
                                ' is posted to the message centre, the trace and the user log, and
                                ' the result is returned either way.
                                Dim mConfirmResult = mForm.showConfirmDialogAndUpdate
                                If mConfirmResult.mResult <> EMSuccessFail.resultSuccess Then
                                    MyHub.mBase.mMessageCenter.addMessage(mConfirmResult.mInfo, EMMessageStatus.Wrong)
                                    MyHub.mBase.mDebugLog.writerTrace("密度参数更新失败：" & mConfirmResult.mInfo, "Hims密度分析")
                                    MyHub.mBase.mAppLog.addUserLog(EMLogType.Error, ExtendModuleEnum.TankMonitor, mConfirmResult.mInfo)
                                End If
                                Return mConfirmResult.getSelf()
                            End If
                            Application.DoEvents()
                            mIdx += 1
                            ' Ends polling after 1200 attempts without a completed calculation,
                            ' and the timeout is then traced below.
                            If mIdx >= 60 * 20 Then Exit Do
                        Loop
                        If mIdx >= 60 * 20 Then
                            MyHub.mBase.mDebugLog.writerTrace("密度参数分析超时,自动退出", "Hims密度分析")
                        End If
                    End If
                Catch ex As Exception
                    ' Form errors are only logged here, so execution still reaches the outer
                    ' Finally that clears the busy flag.
                    MyHub.mBase.mDebugLog.writerError(Me, ex, "密度参数更新失败：" & ex.Message)
                Finally
                    ' Runs on every exit, including the Returns inside the polling loop, so the
                    ' form is closed before Using disposes it.
                    mForm.Close()
                End Try
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "analyzeHistoryData2")
            Return SuccessFailResult.createFailResult(ex.Message)
        Finally
            ' Clearing the shared flag on every path lets the next qualifying cycle, on this tank
            ' or another, start an analysis.
            mOnlyOneTankDoLock = False
        End Try
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' _halt is set whether or not disposing. Both handlers are removed before _tank is
        ' cleared, because breakEvent and RemoveHandler need the tank reference. Clearing the
        ' event backing field detaches every cycle-complete subscriber.
        If Not Me.disposedValue Then
            _halt = True
            If disposing Then
                If _tank IsNot Nothing Then
                    RemoveHandler _tank.eExtendPropertyChanged, AddressOf tankExtendPropertyChanged
                End If
                breakEvent()
            End If
            eTankInOutCycleCompleteEvent = Nothing
            _tank = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上述 Dispose(disposing As Boolean) 中。
        Dispose(True)
        ' Tells the garbage collector not to call a finalizer for this object, since cleanup has
        ' already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
