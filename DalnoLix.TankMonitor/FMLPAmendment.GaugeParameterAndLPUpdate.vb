' Reads density parameters from an Enraf gauge through the tank's protocol context, shows a
' predicted observed density against the current Hims density, and writes a new LP
' density-correction value back to the gauge. Both the read and the write only send requests.
' Progress is then counted in the gauge's value-received and status-changed handlers, which detach
' themselves and signal a wait handle once the expected replies arrive. The LP write is awaited
' either on a background delegate (the update button) or by polling on the UI thread (the confirm
' dialog). Both paths end by saving a before/after ETHimsAnalyze record and logging it, and mHalt
' is checked throughout so late callbacks do nothing after the form quits.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports System.Threading

Partial Public Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements DalnoLix.Entity.IFormRun, ITankContainer

#Region "Windows Form 设计器生成的代码"

#End Region
    ''' <summary>
    ''' Displays a predicted observed density, its difference from the current Hims density, and the
    ''' reference density derived from it at the tank's current temperature.
    ''' </summary>
    Private Sub showObsDensity(pObsDensity As Double)
        If Me.mHalt Then
            Exit Sub
        End If
        ' Controls must be touched on the UI thread, so a call from another thread re-enters
        ' itself through Invoke and the original call returns.
        If Me.InvokeRequired Then
            Dim method As New Action(Of Double)(AddressOf showObsDensity)
            Me.Invoke(method, pObsDensity)
            Exit Sub
        End If
        Me.xObsDensityCalc.mvalue = pObsDensity
        Me._ObsDiff = pObsDensity - Me.xHimsDensityNow.mvalue
        ' These checks only warn; the value is still shown and converted. The range check flags
        ' 300 or below and above 1000, and only a rise of more than 50 is flagged. For example,
        ' 845 predicted against 790 current gives 55 and the second warning.
        If pObsDensity <= 300 OrElse pObsDensity > 1000 Then
            Me.showMessage("预测视密度值异常，请谨慎使用", EMMessageStatus.mError)
        ElseIf _ObsDiff > 50 Then
            Me.showMessage("预测视密度和当前视密度值差值过大，请谨慎使用", EMMessageStatus.mError)
        End If
        Me.xCalcObsDensityDiff.mvalue = _ObsDiff

        Dim lResult As HandleInfoResult(Of ProductCalcRefDensityResult) = _Tank.mCalculator.mProductCalculator.getRefDensityByObs(pObsDensity, _Tank.mData.fTemperature)

        ' On failure the calculator's message goes into the reference-density control and its
        ' value is left as it was.
        If lResult.mResult <> EMHandleResult.handleOK Then
            Me.xRefDensityCalc.mInfo = lResult.mInfo
            Exit Sub
        End If
        Me.xRefDensityCalc.mvalue = lResult.mValue.mRefDensity
    End Sub

#Region "属性"
    ''' <summary>
    ''' 状态-是否已加载
    ''' </summary>
    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormRun.mLoaded

#End Region
#Region "模块变量"

#End Region

#Region "过程"

    ''' <summary>
    ''' 绑定罐
    ''' </summary>
    Public Sub bindTank()

        ' Searches the whole tree, including child nodes, for a node keyed by the tank's GID; with
        ' no match the selection is left unchanged.
        Dim lNodes() As DevComponents.AdvTree.Node = Me.xTankTree.Nodes.Find(Me.mTank.mGID.ToString, True)
        If Not lNodes Is Nothing AndAlso lNodes.Length > 0 Then
            Me.xTankTree.Tag = False
            Me.xTankTree.SelectedNode = lNodes(0)
        End If
    End Sub

    ''' <summary>
    ''' 开始加载并执行密度分析
    ''' </summary>
    Private Function beginLoadAndAnalyzer() As SuccessFailResult
        If Me.mHalt Then
            Return SuccessFailResult.mDoNothingResult
        End If
        Try

            ' A tank without a Hims-capable gauge fails here. The message tells apart a tank whose
            ' gauges lack that function from a tank with no gauge at all.
            If Me._Tank Is Nothing Then
                Return SuccessFailResult.createFailResult("没有目标罐")
            End If
            If Me._Gauge Is Nothing Then
                If Me._Tank.gaugeCount > 0 Then
                    Me.showMessage("当前罐仪表未配置为Hims功能,无法执行Hims密度分析优化", EMMessageStatus.mFailure)
                    Return SuccessFailResult.createFailResult("当前罐仪表未配置为Hims功能,无法执行Hims密度分析优化")
                Else
                    Me.showMessage("当前罐未配置仪表,无法执行Hims密度分析优化", EMMessageStatus.mFailure)
                    Return SuccessFailResult.createFailResult("当前罐未配置仪表,无法执行Hims密度分析优化")
                End If
            End If

            ' Clears the eight values the gauge read will refill, so numbers from an earlier run
            ' are not taken as new replies.
            Me.xLPNow.mvalue = Nothing
            Me.xLN.mvalue = Nothing
            Me.xLM.mvalue = Nothing
            Me.xLG.mvalue = Nothing
            Me.xRF.mvalue = Nothing
            Me.xRG.mvalue = Nothing
            Me.xP7.mvalue = Nothing
            Me.xHimsDensityNow.mvalue = Nothing

            Me.showProgress()

            ' This only sends the requests; replies arrive later through gaugeValueReceived. The
            ' tree binding, history load and density calculation below run straight after, not
            ' after the replies.
            Dim r As SuccessFailResult = beginReadGaugeParameter()

            ' On failure the controls are restored and the method returns before binding the tree
            ' or loading data.
            If r.mResult <> EMSuccessFail.resultSuccess Then
                Me.showMessage(r.mInfo, EMMessageStatus.mFailure, EMGlobalMessageShowLocation.mContron)
                Me.resetControl()
                Return r.getSelf
            End If
            r = Nothing
            bindTank()
            beginLoadStaticHistoryData()
            beginCalcObsDensityNew()
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' 开始读取仪表参数
    ''' </summary>
    Private Function beginReadGaugeParameter() As SuccessFailResult
        If _Gauge Is Nothing Then
            Return SuccessFailResult.createFailResult("当前罐未配置Enraf仪表，无法读取相关参数")
        End If
        ' Refuses to read when the Hims density or the bottom pressure P1 currently holds a manual
        ' value.
        If _Gauge.mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            Return SuccessFailResult.createFailResult("当前Hims密度为手工值，无法读取相关参数")
        End If
        If _Gauge.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            Return SuccessFailResult.createFailResult("当前罐底压力为手工值，无法读取相关参数")
        End If
        ' Setting these to Nothing resets them to 0 and False before the handler is attached, so
        ' counts from an earlier run cannot carry into this one.
        _readParameterProgress = Nothing
        _readQQComplete = Nothing
        _readP1Complete = Nothing
        bindGaugeValueEvent()
        _readParameterBusy = True

        Dim lRequester As New EnrafProtocolRequesAdapter(_Tank.mContextProtocol)
        ' Nine commands go out in one batch: seven parameters shown directly, QQ, whose reply
        ' arrives as the measured density, and P1.
        Dim lCommandList As New List(Of String)({"LP",
                                                 "LN",
                                                 "LM",
                                                 "LG",
                                                 "RF",
                                                 "RG",
                                                 "P7",
                                                 "QQ",
                                                 "P1"})
        lRequester.requestList(_Gauge, lCommandList)
        Me.showMessage(_Tank.mTankName & "执行密度分析，开始读取仪表参数", EMMessageStatus.CommonStatus)

        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' 仪表参数值接收
    ''' </summary>
    Private Sub gaugeValueReceived(sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
        ' Each recognized reply adds one to the counter; an unknown type exits without checking
        ' completion.
        If mHalt Then Exit Sub
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.mLP
                Me.xLPNow.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mLN
                Me.xLN.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mLM
                Me.xLM.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mLG
                Me.xLG.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mRF
                Me.xRF.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mRG
                Me.xRG.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mP7
                Me.xP7.mvalue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.mMeasureDensity
                Me.xHimsDensityNow.mvalue = e.mValue
                _readParameterProgress += 1
                _readQQComplete = True
            Case DalnoLix.ShareModule.EnumGaugeValueType.mP1
                _readParameterProgress += 1
                _readP1Complete = True
            Case Else
                Exit Sub
        End Select
        ' Completion needs a count of at least 8 plus both the QQ and P1 flags. With all nine
        ' replies the count reaches 9, but it can fire at the eighth if QQ and P1 are among those
        ' eight. The wait handle is then signaled, the handler detached and the state reset, so
        ' later replies are ignored.
        If _readParameterProgress >= 8 AndAlso _readQQComplete AndAlso _readP1Complete Then
            Me._readParameterWait.Set()
            Me.breakGaugeValueEvent()
            _readParameterProgress = Nothing
            _readQQComplete = Nothing
            _readP1Complete = Nothing
            _readParameterBusy = False
        End If
    End Sub

    Private Sub xUpdateLP_Click(sender As Object, e As EventArgs) Handles xUpdateLP.Click

        ' An empty or invalid new LP only triggers checkControl; nothing is sent to the gauge.
        If (Me.xLPNew.mvalue Is Nothing OrElse Not NumericHelper.isRationalNumeric(Me.xLPNew.mvalue, 0, 10)) Then
            Me.checkControl()
            Exit Sub
        End If
        ' The LP must be written to the same gauge its inputs were read from, tracked by
        ' _CurrentParameterGaugeGID.
        If _Gauge.mGID <> _CurrentParameterGaugeGID Then
            Me.showMessage("当前读取参数与选择罐和仪表不一致，请重新刷新参数和重新计算LP值后再更新仪表", EMMessageStatus.mError, EMGlobalMessageShowLocation.mContron)
            Exit Sub
        End If
        Dim lMessage As String
        lMessage = "确实要更新仪表:" & _Gauge.mGaugeName & "的LP值为" & Me.xLPNew.mvalue & "吗？"
        ' Writing to a gauge that is not the tank's main gauge is allowed but flagged in the
        ' confirmation text.
        If Not _Gauge.Equals(_Tank.mMainGauge) Then
            lMessage &= vbCrLf & "请注意此仪表不是此罐的主仪表！"
        End If
        If MsgBox(lMessage, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If
        xLoadAndAnalyze.Enabled = False
        xUpdateLP.Enabled = False
        showProgress()
        Me.showMessage("执行仪表参数更新...", EMMessageStatus.mPrompt)
        Dim r As SuccessFailResult = updateLPToGauge()
        If r.mResult = EMSuccessFail.resultSuccess Then
            ' Waiting runs on a background delegate so the form stays responsive; updateLPComplete
            ' re-enables the controls.
            beginupdateLPWait()
        Else
            Me.showMessage(r.mStatus, EMMessageStatus.mFailure)
        End If
        r = Nothing
    End Sub
    ''' <summary>
    ''' Sends write-enable W2, the LP assignment and EX in one batch. The status handler is attached
    ''' and the before-values captured first, so no status reply or pre-update value is missed.
    ''' </summary>
    Private Function updateLPToGauge() As SuccessFailResult
        If _Gauge Is Nothing Then
            Return SuccessFailResult.createFailResult("没有要更新的目标仪表")
        End If
        If _Gauge.mGID <> _CurrentParameterGaugeGID Then
            Return SuccessFailResult.createFailResult("当前读取参数与选择罐和仪表不一致，请重新刷新参数和重新计算LP值后再更新仪表")
        End If
        Me.bindGaugeStatusEvent()

        Me.gatherUpdateLPBeforeValue()

        Dim lRequester As New EnrafProtocolRequesAdapter(_Tank.mContextProtocol)
        Dim lCommandList As New List(Of String)({"W2=ENRAF2",
                                                 getLPUpdateStr(),
                                                 "EX"})
        lRequester.requestList(_Gauge, lCommandList)
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' BeginInvoke runs updateLPWait on a thread-pool thread and calls updateLPComplete when it
    ''' finishes. The delegate itself is passed as state so the callback can call EndInvoke on it.
    ''' </summary>
    Private Sub beginupdateLPWait()
        _updateLPBusy = True
        Dim lAction As Func(Of SuccessFailResult) = AddressOf updateLPWait
        lAction.BeginInvoke(AddressOf updateLPComplete, lAction)
    End Sub
    Private Function updateLPWait() As SuccessFailResult
        Try
            ' Blocks the worker for up to 60 seconds on the signal set by gaugeStatusChanged.
            If Not Me._updateLPWait.WaitOne(60000) Then
                Return SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "更新仪表密度修正系数LP超时")
            End If
            ' mHalt is checked after the signal, so a form that has quit reports failure rather
            ' than success.
            If mHalt Then
                Return SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "窗体已退出")
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "updateLPWait-1")
            Return SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, ex.Message)
        End Try

        Return SuccessFailResult.mSuccessResult
    End Function
    Private Sub updateLPComplete(pAR As IAsyncResult)
        If mHalt Then
            Exit Sub
        End If
        Try

            ' EndInvoke returns updateLPWait's result and rethrows any exception from it, which
            ' the Catch below logs.
            Dim r As SuccessFailResult = CType(pAR.AsyncState, Func(Of SuccessFailResult)).EndInvoke(pAR)
            If r.mResult = EMSuccessFail.resultFail Then
                showMessage(r.mStatus, EMMessageStatus.mFailure, EMGlobalMessageShowLocation.mLocal)
                Exit Sub
            End If
            Dim lCommand As String = "罐:" & _Tank.mTankName & "仪表：" & _Gauge.mGaugeName & "LP值更新成功"
            showMessage(lCommand, EMMessageStatus.mSuccess, EMGlobalMessageShowLocation.mLocal)
            ' The save marshals itself onto the UI thread. A save failure only adds a message; the
            ' LP update is still reported as successful.
            Dim ri As HandleResult = Me.gatherUpdateLPAfterValueAndSave
            If ri.mResult <> EMHandleResult.handleOK Then
                MyHub.mBase.mMessageCenter.addMessage("保存LP值跟踪记录失败", EMMessageStatus.mFailure)
            End If
            MyHub.mBase.mMessageCenter.addMessage(lCommand, EMMessageStatus.mSuccess)
            MyHub.mBase.mAppLog.addUserLog(EMLogType.mRecord, ExtendModuleEnum.tankMonitor, lCommand)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "updateLPComplete")

        Finally
            ' Clears the busy flag and restores the controls whatever happened inside Try. The
            ' early mHalt exit above skips this.
            _updateLPBusy = False
            Me.clearMessageIfNoStatus()
            Me.resetControl()
        End Try
    End Sub
    ''' <summary>
    ''' Synchronous counterpart used by the confirm-dialog path. It polls the signal every 100 ms up
    ''' to 1200 times, about 120 seconds, and calls DoEvents between polls so the form keeps
    ''' handling messages while waiting on the UI thread. A halted form yields a do-nothing result
    ''' rather than a failure.
    ''' </summary>
    Private Function updateLPWaitForBack() As SuccessFailResult
        Try
            Dim i As Integer = 0
            Do
                If Me._updateLPWait.WaitOne(100) Then
                    Return SuccessFailResult.mSuccessResult
                End If
                Application.DoEvents()
                If Me.mHalt Then
                    Return SuccessFailResult.createDoNothingResult("窗体已退出")
                End If
                i += 1
            Loop While (i < 1200)
            Return SuccessFailResult.createFailResult("更新仪表密度修正系数超时")
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "updateLPWait-1")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' 收集更新之前的参数，用以保存之后的跟踪分析
    ''' </summary>
    Private Sub gatherUpdateLPBeforeValue()
        ' A fresh record is made for every update from the values on screen at send time, tagged
        ' with mode mDifferenceRef.
        _HimsAnalyzeRecord = New ETHimsAnalyze
        With _HimsAnalyzeRecord
            .fTankGID = _Tank.mGID
            .fSaveTime = DateTime.Now
            .fLPBefore = Me.xLPNow.mvalue
            .fLPAnalyze = Me.xLPNew.mvalue
            .fObsDensityBefore = Me.xHimsDensityNow.mvalue
            .fObsDensityCalc = Me.xObsDensityCalc.mvalue
            .fObsTemperature = _Tank.mData.fTemperature
            .fUpdateLPMode = EMUpdateLPMode.mDifferenceRef
        End With
    End Sub
    ''' <summary>
    ''' 收集更新之后的参数，用以保存之后的跟踪分析
    ''' </summary>
    Private Function gatherUpdateLPAfterValueAndSave() As HandleResult
        ' Invoke runs this on the UI thread and hands its result back to the calling worker.
        If Me.InvokeRequired Then
            Dim method As New Func(Of HandleResult)(AddressOf gatherUpdateLPAfterValueAndSave)
            Return Me.Invoke(method)
        End If
        If _HimsAnalyzeRecord Is Nothing Then
            Return HandleResult.mFailResult
        End If
        With _HimsAnalyzeRecord
            ' After-values are copied from the analysed LP and predicted density captured before
            ' sending, not read back from the gauge.
            .fLPAfter = .fLPAnalyze
            .fObsDensityAfter = .fObsDensityCalc
        End With
        Try
            Using lDBO As New DAHimsAnalyze
                Dim lResult As SuccessFailResult(Of Integer) = lDBO.insertAndSubmit(_HimsAnalyzeRecord, False)
                ' OK is returned only when insertAndSubmit reports success; otherwise its message
                ' is passed on.
                If lResult.mResult = EMSuccessFail.resultSuccess Then
                    Return HandleResult.mOKResult
                Else
                    Return HandleResult.createNotOKResult(EMHandleResult.handleFail, lResult.mInfo)
                End If
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, ex.Message)

        End Try
    End Function
    ''' <summary>
    ''' Formats with a plus sign, three integer digits and four decimals, so 1.23456 becomes
    ''' "LP=+001.2346". Value requires xLPNew to hold a number.
    ''' </summary>
    Private Function getLPUpdateStr() As String
        Return "LP=+" & Me.xLPNew.mvalue.Value.ToString("000.0000")
    End Function

    ''' <summary>
    ''' Counts status confirmations in a fixed order: W2, then LP, then mMode, each with
    ''' commonStatus. An out-of-order type or another status does not advance the count. After the
    ''' third, the handler detaches, the counter returns to 0 and _updateLPWait is signaled, waking
    ''' whichever wait is running.
    ''' </summary>
    Private Sub gaugeStatusChanged(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs)
        If mHalt Then Exit Sub
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.mW2
                If e.mValueStatus = DalnoLix.Contracts.Base.EMDataStatus.commonStatus AndAlso _updateProgress = 0 Then
                    _updateProgress += 1
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.mLP
                If e.mValueStatus = DalnoLix.Contracts.Base.EMDataStatus.commonStatus AndAlso _updateProgress = 1 Then
                    _updateProgress += 1
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.mMode
                If e.mValueStatus = DalnoLix.Contracts.Base.EMDataStatus.commonStatus AndAlso _updateProgress = 2 Then
                    _updateProgress = Nothing
                    Me.breakGaugeStatusEvent()
                    _updateLPWait.Set()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 显示确认更新窗体，并执行更新
    ''' </summary>
    Public Function showConfirmDialogAndUpdate() As SuccessFailResult
        ' Returning from inside Using still disposes the dialog on every path.
        Using lForm As New FMConfirmLPUpdate
            ' All three densities must be present before the dialog opens; an empty difference is
            ' passed as 0.
            If Me.xObsDensityCalc.mvalue Is Nothing Then
                Return SuccessFailResult.createFailResult("没有计算出预测视密度值，不能更新Hims密度参数值")
            End If
            If Me.xRefDensityCalc.mvalue Is Nothing Then
                Return SuccessFailResult.createFailResult("没有计算出预测标准密度值，不能更新Hims密度参数值")
            End If
            If Me.xHimsDensityNow.mvalue Is Nothing Then
                Return SuccessFailResult.createFailResult("没有当前视密度值，不能更新Hims密度参数值")
            End If
            lForm.setValue(_Tank, _
                           Me.xObsDensityCalc.mvalue, _
                           Me.xRefDensityCalc.mvalue, _
                           Me.xHimsDensityNow.mvalue, _
                           CDbl(Me.xCalcObsDensityDiff.mvalue.GetValueOrDefault(0D)))
            ' Only OK proceeds. The update then waits on the UI thread through updateLPWaitForBack
            ' instead of the background delegate the button uses.
            If lForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim r As SuccessFailResult = updateLPToGauge()
                If r.mResult <> EMSuccessFail.resultSuccess Then
                    Me.showMessage(r.mInfo, EMMessageStatus.mFailure)
                    Return r.getSelf
                End If
                Dim r1 As SuccessFailResult = updateLPWaitForBack()
                If r1.mResult <> EMSuccessFail.resultSuccess Then
                    Return r1.getSelf
                End If
                Dim lCommand As String = "罐:" & _Tank.mTankName & "仪表：" & _Gauge.mGaugeName & "密度修正参数值更新成功"
                MyHub.mBase.mMessageCenter.addMessage(lCommand, EMMessageStatus.mSuccess)

                Dim ri As HandleResult = Me.gatherUpdateLPAfterValueAndSave

                If ri.mResult <> EMHandleResult.handleOK Then
                    MyHub.mBase.mMessageCenter.addMessage("保存密度修正参数值跟踪记录失败", EMMessageStatus.mFailure)
                End If
                ' When a record exists, the before and after LP and density are appended to the
                ' user-log text.
                If Not _HimsAnalyzeRecord Is Nothing Then
                    lCommand &= vbCrLf & "更新前LP:" & _HimsAnalyzeRecord.fLPBefore & "更新后LP:" & _HimsAnalyzeRecord.fLPAfter
                    lCommand &= vbCrLf & "更新前密度:" & _HimsAnalyzeRecord.fObsDensityBefore & "更新后密度:" & _HimsAnalyzeRecord.fObsDensityAfter
                End If
                MyHub.mBase.mAppLog.addUserLog(EMLogType.mRecord, ExtendModuleEnum.tankMonitor, lCommand)

                Return SuccessFailResult.mSuccessResult
            Else
                Return SuccessFailResult.createDoNothingResult("用户取消密度更新执行")
            End If
        End Using

    End Function


#End Region

    Public Sub bindEvent() Implements DalnoLix.Entity.IFormRun.bindEvent
    End Sub
    ''' <summary>
    ''' Binds the level, P1, vapour-pressure and temperature displays to the tank's status objects,
    ''' so _Tank must be set first.
    ''' </summary>
    Private Sub bindControl()
        Me.xLevel.bindStatusX(_Tank.mData.fLevelStatusX, True)
        Me.xP1.bindStatusX(_Tank.mData.fP1StatusX, True)
        Me.xP3.bindStatusX(_Tank.mData.fVapourPresStatusX, True)
        Me.xObsTemperature.bindStatusX(_Tank.mData.fTemperatureStatusX, True)

    End Sub

    Public Sub breakEvent() Implements DalnoLix.Entity.IFormRun.breakEvent
        breakGaugeEvent()
    End Sub

    ''' <summary>
    ''' Attaches both the value-received and the status-changed handlers to the current gauge.
    ''' </summary>
    Public Sub bindGaugeEvent()
        bindGaugeValueEvent()
        bindGaugeStatusEvent()
    End Sub

    ''' <summary>
    ''' 绑定仪表参数接收事件
    ''' </summary>
    Public Sub bindGaugeValueEvent()
        ' With no gauge selected, nothing is attached.
        If _Gauge IsNot Nothing Then
            ' Any earlier subscription is removed first so only one stays attached. The read
            ' completion removes it through breakGaugeValueEvent.
            RemoveHandler _Gauge.eValueReceived, AddressOf gaugeValueReceived
            AddHandler _Gauge.eValueReceived, AddressOf gaugeValueReceived
        End If
    End Sub

End Class
