' Handles the form's startup, teardown and control events for analysing a tank gauge's history and
' updating its LP value. init fills the time range and the level-limit inputs; run (manual use) or
' autoRun (takes the current tank and its first Hims gauge, then starts loading and analysis) then
' loads the gauge list, binds events and binds controls. The tank tree and gauge list change the
' selected tank and gauge, and most input changes call checkControl. checkControl enables the load
' and LP-update buttons from the selection, busy flags, entered values and user rights.
' showMessage routes text to the help label, the message centre or a message box, and disposeMe
' detaches gauge events, closes the wait objects and sets mHalt so later message calls do nothing.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.HostView
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.Instrumentation
Imports DS = DevComponents.Instrumentation

Partial Public Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements DalnoLix.Entity.IFormRun
    Implements ITankContainer

    ''' <summary>
    ''' Attaches only the status handler; value handlers are attached elsewhere, so pair this with
    ''' breakGaugeStatusEvent or breakGaugeEvent.
    ''' </summary>
    Public Sub bindGaugeStatusEvent()
        If (_Gauge IsNot Nothing) Then
            AddHandler _Gauge.eValueStatusChanged, AddressOf gaugeStatusChanged
        End If
    End Sub


    ''' <summary>
    ''' Detaches both gauge handlers; RemoveHandler for a handler that is not attached has no
    ''' effect, so calling this more than once does no harm.
    ''' </summary>
    Public Sub breakGaugeEvent()
        If (_Gauge IsNot Nothing) Then
            RemoveHandler _Gauge.eValueReceived, AddressOf gaugeValueReceived
            RemoveHandler _Gauge.eValueStatusChanged, AddressOf gaugeStatusChanged
        End If
    End Sub

    Public Sub breakGaugeValueEvent()
        If (_Gauge IsNot Nothing) Then
            RemoveHandler _Gauge.eValueReceived, AddressOf gaugeValueReceived
        End If
    End Sub

    Public Sub breakGaugeStatusEvent()
        If (_Gauge IsNot Nothing) Then
            RemoveHandler _Gauge.eValueStatusChanged, AddressOf gaugeStatusChanged
        End If
    End Sub


    ''' <summary>
    ''' Detaches events before the tank and gauge references are cleared, so the gauge no longer
    ''' calls into this form. mHalt is set last, which makes any later showMessage or
    ''' clearMessageIfNoStatus call return at once.
    ''' </summary>
    Public Sub disposeMe()
        hideProgress()
        breakEvent()
        _Tank = Nothing
        _Gauge = Nothing


        If _readParameterWait IsNot Nothing Then
            _readParameterWait.Close()
        End If
        _readParameterWait = Nothing
        If _showChartWait IsNot Nothing Then
            _showChartWait.Close()
        End If
        _showChartWait = Nothing
        If mCalcCompleteWait IsNot Nothing Then
            mCalcCompleteWait.Close()
        End If
        mCalcCompleteWait = Nothing
        If _updateLPWait IsNot Nothing Then
            _updateLPWait.Close()
        End If
        _updateLPWait = Nothing
        mHalt = True
    End Sub

    Public Property mHalt As Boolean

    ''' <summary>
    ''' With no stored range the form shows the last 30 days up to now. Date pickers get only the
    ''' date part and time pickers the full value; their change handlers recombine the two into
    ''' _beginTime and _endTime.
    ''' </summary>
    Public Function init() As HandleResult
        xItemContainerBegin.Visible = Me.mShowByUser
        xItemContainerEnd.Visible = Me.mShowByUser
        Dim tBeginTime As DateTime
        If (_beginTime.HasValue = False) Then
            tBeginTime = DateTime.Now.AddDays(-30)
        Else
            tBeginTime = _beginTime.Value
        End If
        xBeginDate.Value = tBeginTime.Date
        xBeginTime.Value = tBeginTime
        Dim tEndTime As DateTime
        If (_endTime.HasValue = False) Then
            tEndTime = DateTime.Now
        Else
            tEndTime = _endTime.Value
        End If
        xEndDate.Value = tEndTime.Date
        xEndTime.Value = tEndTime
        ' The level-limit box shows the UI unit text for the level unit class as its button
        ' caption; the saved limit flag and value come back from the module property that
        ' xLoadAndAnalyze_Click writes.
        xLevelMinValue.ButtonCustom.Text = mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Level, "")
        xLevelMinLimit.Checked = mModuleMain.mProperty.mLPAnalyzer_LevelMinLimit
        xLevelMinValue.Text = mModuleMain.mProperty.mLPAnalyzer_LevelMinValue
        Me.initDataGrid()
        _init = True
        Return HandleResult.mOKResult
    End Function

    Public Sub run() Implements DalnoLix.Entity.IFormRun.run
        loadTankList()
        loadSelect()
        bindEvent()
        bindControl()
    End Sub

    ''' <summary>
    ''' A tank already set on the form is kept; otherwise the host's current tank is used. Returns
    ''' the result of beginLoadAndAnalyzer, so the analysis starts without a button press.
    ''' </summary>
    Public Function autoRun() As Lorvinix.ShareModule.SuccessFailResult
        If (_Tank Is Nothing) Then
            _Tank = mModuleMain.mTankView.mCurrentTank
        End If
        If (_Gauge Is Nothing) Then
            _Gauge = _Tank.getFirstHaveHimsEnrafGauge()
        End If
        loadSelect()
        bindEvent()
        bindControl()
        Return Me.beginLoadAndAnalyzer()
    End Function

    ''' <summary>
    ''' Wraps loadGaugeByTank and shows its failure text as an error message.
    ''' </summary>
    Private Function loadSelect() As HandleResult
        Dim tRResult As HandleResult = loadGaugeByTank()
        If (tRResult.mResult = EMHandleResult.handleOK) Then
            Return HandleResult.mOKResult
        Else
            showMessage(tRResult.mInfo, EMMessageStatus.error)
            Return HandleResult.mFailResult
        End If
    End Function

    ''' <summary>
    ''' Does nothing once mHalt is set. In background mode the text goes to the shared message
    ''' centre, and WormLikeTooltip shows a modal box. Otherwise the label is updated on the UI
    ''' thread, with a synchronous Invoke from other threads. Success and waiting show green, error
    ''' and warn show yellow, and other statuses use the default colour. The status is kept for
    ''' clearMessageIfNoStatus.
    ''' </summary>
    Private Sub showMessage(msg As String, ByVal pMsgStatus As EMMessageStatus, Optional ByVal pLocation As EMGlobalMessageShowLocation = EMGlobalMessageShowLocation.BlockBottomText)
        If Not mHalt Then
            If (_runInBack) Then
                mBase.mMessageCenter.addMessage(msg, pMsgStatus)
                Return
            End If
            If (pLocation = EMGlobalMessageShowLocation.WormLikeTooltip) Then
                MsgBox(msg, title:=mBase.appTitle)
                Return
            End If
            If Me.InvokeRequired Then
                Dim tInvoke As New System.Action(Of String, EMMessageStatus, EMGlobalMessageShowLocation)(AddressOf showMessage)
                Me.Invoke(tInvoke, msg, pMsgStatus, pLocation)
            Else
                Me.xHelp.Text = msg
                Select Case pMsgStatus
                    Case EMMessageStatus.success, EMMessageStatus.waiting
                        xHelp.ForeColor = Color.FromArgb(146, 208, 80)
                    Case EMMessageStatus.error, EMMessageStatus.warn
                        xHelp.ForeColor = Color.Yellow
                    Case Else
                        xHelp.ForeColor = System.Drawing.Color.Empty
                End Select
                _LastMsgStatus = pMsgStatus
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the label only when the last status was none or success, but always resets the status
    ''' to none. After an error message, the first call keeps the text and a second call clears it.
    ''' </summary>
    Private Sub clearMessageIfNoStatus()
        If Not mHalt Then
            If Me.InvokeRequired Then
                Dim tInvoke As New System.Action(AddressOf clearMessageIfNoStatus)
                Me.Invoke(tInvoke)
            Else
                If (_LastMsgStatus = EMMessageStatus.none) OrElse (_LastMsgStatus = EMMessageStatus.success) Then
                    Me.xHelp.Text = ""
                    xHelp.ForeColor = System.Drawing.Color.Empty
                End If
                _LastMsgStatus = EMMessageStatus.none
            End If
        End If
    End Sub

    Private Sub xTankTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xTankTree.SelectedIndexChanged
        ' Runs only for visible, enabled, loaded state, so the tree being filled in code does not
        ' switch tanks. A Return inside Try still runs the Finally, so checkControl runs even when
        ' the same tank is chosen again.
        If (xTankTree.Enabled AndAlso xTankTree.Visible AndAlso Me.mLoaded) Then
            Try
                If (xTankTree.SelectedNode IsNot Nothing) Then
                    Dim tGID = CType(xTankTree.SelectedNode.DataKey, Guid)
                    If (tGID = mTank.mGID) Then
                        Return
                    End If
                    Dim tTank = mModuleMain.mTankFarm.getTank(tGID)
                    If (tTank IsNot Nothing) Then
                        mTank = tTank
                        ' The new tank's first Hims gauge becomes the selection before the gauge
                        ' list is reloaded and controls are rebound.
                        mGauge = _Tank.getFirstHaveHimsEnrafGauge()

                        loadGaugeByTank()
                        bindControl()
                    End If
                    ' Other views are told about the selection.
                    mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _Tank.mTankName)
                End If
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex, "xTankTree_SelectedIndexChanged")
            Finally
                checkControl()
            End Try
        End If

    End Sub

    Private Sub xGaugeList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xGaugeList.SelectedIndexChanged
        Try
            ' SelectedIndex is -1 while the list is empty or being cleared.
            If (xGaugeList.SelectedIndex < 0) Then
                Return
            End If
            Dim tGaugeConfig = CType(xGaugeList.SelectedItem, TM_Gauge_Config)
            ' Selecting the gauge that is already active changes nothing.
            If (_Gauge IsNot Nothing AndAlso tGaugeConfig.mGID = _Gauge.mGID) Then
                Return
            End If
            ' Only gauge configs with flag 4 set in fDensityMeasureType are accepted. Otherwise
            ' the user is told no Hims gauge is configured, and no gauge stays selected for
            ' analysis or LP update.
            If ((tGaugeConfig.fDensityMeasureType And 4) = 0) Then
                MsgBox("仪表：" & tGaugeConfig.fGaugeName & "未配置Hims仪表", , title:=mBase.appTitle)
                mGauge = Nothing
                Return
            End If
            ' The gauge object is looked up on the current tank by the config's GID.
            mGauge = _Tank.getGaugeByGID(tGaugeConfig.mGID)
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "xGaugeList_SelectedIndexChanged")
        Finally
            If Me.mLoaded Then
                checkControl()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Columns whose Format string is numeric text use the unit manager as format provider, and the
    ''' matching unit text is appended to the header. The EndsWith check keeps a repeated call from
    ''' appending the unit twice.
    ''' </summary>
    Private Sub initDataGrid()
        For Each tColumn As DataGridViewColumn In xDataGridView1.Columns
            If (IsNumeric(tColumn.DefaultCellStyle.Format)) Then
                tColumn.DefaultCellStyle.FormatProvider = mModuleMain.mUnitManager
                Dim tUnit = mModuleMain.mUnitManager.getUIUnitText(tColumn.DefaultCellStyle.Format)
                If (tColumn.HeaderText.EndsWith(tUnit) = False) Then
                    tColumn.HeaderText = tColumn.HeaderText & tUnit
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies to the columns set up in initDataGrid: when the provider is an ICustomFormatter and
    ''' a format is set, the unit manager formats the value and the grid's own formatting is
    ''' skipped.
    ''' </summary>
    Private Sub xDataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles xDataGridView1.CellFormatting
        If (TypeOf (e.CellStyle.FormatProvider) Is ICustomFormatter AndAlso String.IsNullOrEmpty(e.CellStyle.Format) = False) Then
            e.Value = CType(e.CellStyle.FormatProvider.GetFormat(GetType(ICustomFormatter)), ICustomFormatter).Format(e.CellStyle.Format, e.Value, e.CellStyle.FormatProvider)
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' After a full rebind, each row gets its reference density's deviation from the list average,
    ''' rounded for the density unit, plus that deviation as a percentage of the average. Missing
    ''' densities count as 0 in both. Example: densities 800 and 802 give an average of 801, so the
    ''' 802 row shows 1 and about 0.1248%. A P7 status text is shown as that cell's error marker.
    ''' </summary>
    Private Sub xDataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        If (e.ListChangedType = System.ComponentModel.ListChangedType.Reset AndAlso _historyList IsNot Nothing AndAlso _historyList.Count <> 0) Then
            Dim tAveDensity As Double = _historyList.Average(Function(p) p.fRefDensity.GetValueOrDefault(0))
            For Each tRow As DataGridViewRow In xDataGridView1.Rows
                Dim tData = CType(tRow.DataBoundItem, TankHistoryData)
                Dim tErrorT As Double = mModuleMain.mUnitManager.roundNumberByUIUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Density, tData.fRefDensity.GetValueOrDefault(0) - tAveDensity)
                xDataGridView1.Rows(tRow.Index).Cells(xColumnStdHimsDensityError.Index).Value = tErrorT
                Dim tErrorT2 = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.EMValueType_Percent, (tErrorT / tAveDensity), True, 4)
                xDataGridView1.Rows(tRow.Index).Cells(xColumnRelativeError.Index).Value = tErrorT2
                If (String.IsNullOrEmpty(tData.fP7Status) = False) Then
                    xDataGridView1.Rows(tRow.Index).Cells(Me.fP7.Index).ErrorText = tData.fP7Status
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number right-aligned in the row header, keeping 4 pixels clear at its
    ''' right edge.
    ''' </summary>
    Private Sub xDataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles xDataGridView1.RowPostPaint
        Dim headerBounds As New Rectangle(e.RowBounds.Location, New Drawing.Size(xDataGridView1.RowHeadersWidth - 4, e.RowBounds.Height))
        System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), xDataGridView1.RowHeadersDefaultCellStyle.Font, headerBounds, xDataGridView1.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

    End Sub

    ''' <summary>
    ''' Marshals with BeginInvoke, so a call from a worker thread queues the update and returns
    ''' without waiting. Both buttons stay off while a parameter read, an LP update or the
    ''' completion calculation is busy.
    ''' </summary>
    Private Sub checkControl()
        If (Me.InvokeRequired) Then
            Dim tInvoke As New System.Action(AddressOf checkControl)
            Me.BeginInvoke(tInvoke)
        Else

            Me.xLoadAndAnalyze.Enabled = _Tank IsNot Nothing AndAlso _Gauge IsNot Nothing AndAlso Me._readParameterBusy = False AndAlso Me._updateLPBusy = False AndAlso Me.mCalcCompleteBusy = False
            ' LP update also needs a new LP value within 0 to 10 and a calculated observed density
            ' within 300 to 1000, checked with NumericHelper.isRationalNumeric.
            Me.xUpdateLP.Enabled = (_Gauge IsNot Nothing AndAlso
                                   xLPNew.mValue.HasValue AndAlso NumericHelper.isRationalNumeric(xLPNew.mValue, 0, 10) AndAlso
                                   NumericHelper.isRationalNumeric(xObsDensityCalc.mValue, 300, 1000) AndAlso Me._readParameterBusy = False AndAlso Me._updateLPBusy = False AndAlso Me.mCalcCompleteBusy = False)
            '@RightV3
            With mBase.mUserManager
                ' The state just computed is passed with each button to the user manager's rights
                ' check.
                .disableIfNoRight(Me.xLoadAndAnalyze, Me.xLoadAndAnalyze.Enabled)
                .disableIfNoRight(Me.xUpdateLP, Me.xUpdateLP.Enabled)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Validates the tank and time range first. If either time is unset, the nullable comparison
    ''' yields Nothing and the range check does not stop the run. The messages read "invalid tank
    ''' object" and "begin time cannot be later than end time".
    ''' </summary>
    Private Sub xLoadAndAnalyze_Click(sender As Object, e As EventArgs) Handles xLoadAndAnalyze.Click
        If (_Tank Is Nothing) Then
            showMessage("无效的罐对像", EMMessageStatus.error)
            Return
        End If
        If (_beginTime >= _endTime) Then
            showMessage("开始时间不能晚于结束时间", EMMessageStatus.error)
            Return
        End If
        ' The level-limit settings are saved to the module property before loading, so the
        ' analysis and the next init use them.
        mModuleMain.mProperty.mLPAnalyzer_LevelMinLimit = xLevelMinLimit.Checked
        '@note-4901
        mModuleMain.mProperty.mLPAnalyzer_LevelMinValue = NumericHelper.getDoubleNumeric(xLevelMinValue.Text, True)
        ' The button is disabled and _loadBusy is set before starting, so a second click cannot
        ' start a second run and closing asks for confirmation.
        xLoadAndAnalyze.Enabled = False

        Me._loadBusy = True
        beginLoadAndAnalyzer()
    End Sub

    ''' <summary>
    ''' Builds the begin time from the picker date and the picker time down to the second, dropping
    ''' milliseconds; a time of 14:30:15.500 gives 14:30:15 on the chosen day.
    ''' </summary>
    Private Sub xBeginDate_ValueChanged(sender As Object, e As EventArgs) Handles xBeginDate.ValueChanged
        Dim tDate As Date = Me.xBeginDate.Value
        Dim tTime As Date = Me.xBeginTime.Value
        _beginTime = New Date(tDate.Year, tDate.Month, tDate.Day, tTime.Hour, tTime.Minute, tTime.Second)
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Same combination as the date handler, so either picker changing keeps _beginTime current.
    ''' </summary>
    Private Sub xBeginTime_ValueChanged(sender As Object, e As EventArgs) Handles xBeginTime.ValueChanged
        Dim tDate As Date = Me.xBeginDate.Value
        Dim tTime As Date = Me.xBeginTime.Value
        _beginTime = New Date(tDate.Year, tDate.Month, tDate.Day, tTime.Hour, tTime.Minute, tTime.Second)
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Builds _endTime from the end date and end time pickers, to the second, as for the begin
    ''' time.
    ''' </summary>
    Private Sub xEndDate_ValueChanged(sender As Object, e As EventArgs) Handles xEndDate.ValueChanged
        Dim tDate As Date = Me.xEndDate.Value
        Dim tTime As Date = Me.xEndTime.Value
        _endTime = New Date(tDate.Year, tDate.Month, tDate.Day, tTime.Hour, tTime.Minute, tTime.Second)
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Same combination as the end date handler.
    ''' </summary>
    Private Sub xEndTime_ValueChanged(sender As Object, e As EventArgs) Handles xEndTime.ValueChanged
        Dim tDate As Date = Me.xEndDate.Value
        Dim tTime As Date = Me.xEndTime.Value
        _endTime = New Date(tDate.Year, tDate.Month, tDate.Day, tTime.Hour, tTime.Minute, tTime.Second)
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while a load and analysis is running ("reading and analysis in
    ''' progress, exit anyway?"); No keeps the form open.
    ''' </summary>
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        If _loadBusy Then
            If MsgBox("当前正在执行读取和分析，是否确定要退出?", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                Return
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the text through getDoubleNumeric so the box shows the number that will be used.
    ''' </summary>
    Private Sub xLevelMinValue_LostFocus(sender As Object, e As EventArgs) Handles xLevelMinValue.LostFocus
        '从输入框读取数据:严格执行(@note-4901)
        Me.xLevelMinValue.Text = NumericHelper.getDoubleNumeric(xLevelMinValue.Text, True)
    End Sub

    Private Sub xLevelMinLimit_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xLevelMinLimit.CheckedChanged
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    Private Sub xLevelMinValue_TextChanged(sender As Object, e As EventArgs) Handles xLevelMinValue.TextChanged
        If (Me.mLoaded) Then
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Super-static data and include-dynamic exclude each other. Clearing the other box re-enters
    ''' its handler, which only clears this one when it is checked, so there is no loop.
    ''' </summary>
    Private Sub xSuperStaticData_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xSuperStaticData.CheckedChanged
        _superStaticData = xSuperStaticData.Checked
        If _superStaticData Then
            xIncludeDynamic.Checked = False
        End If
    End Sub

    Private Sub xIncludeDynamic_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xIncludeDynamic.CheckedChanged
        _IncludeDynamic = xIncludeDynamic.Checked
        If _IncludeDynamic Then
            xSuperStaticData.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by both checkboxes. Auto-update can only be on while auto-analysis is on, and it is
    ''' unchecked when auto-analysis is turned off.
    ''' </summary>
    Private Sub xEnableAutoAnalyzer_CheckedChanged(sender As Object, e As EventArgs) Handles xEnableAutoAnalyzer.CheckedChanged, xEnableAutoUpdateLP.CheckedChanged
        If (Me.mLoaded) Then
            xEnableAutoUpdateLP.Enabled = xEnableAutoAnalyzer.Checked
            If xEnableAutoAnalyzer.Checked = False Then
                xEnableAutoUpdateLP.Checked = False
            End If
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Under the lessProfessional licence level both options are hidden and the tank config is not
    ''' read. Otherwise they are loaded from the tank's inner config with the same
    ''' auto-update-depends-on-analysis rule.
    ''' </summary>
    Private Sub showLPAnalyzeConfig()
        If _Tank IsNot Nothing Then
            If (mBase.mSNControler.lessProfessional() = True) Then
                xEnableAutoAnalyzer.Visible = False
                xEnableAutoUpdateLP.Visible = False
                Return
            End If
            xEnableAutoAnalyzer.Checked = _Tank.mConfig.mInnerExtend.mEnableAutoAnalyzeLP
            xEnableAutoUpdateLP.Enabled = xEnableAutoAnalyzer.Checked
            If xEnableAutoAnalyzer.Checked Then
                xEnableAutoUpdateLP.Checked = _Tank.mConfig.mInnerExtend.mEnableAutoUpdateLP
            Else
                xEnableAutoUpdateLP.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' endEdit runs in Finally so the config edit is closed even if an assignment throws, and
    ''' saveConfig then stores the change. Nothing is written under the lessProfessional level,
    ''' matching the hidden options.
    ''' </summary>
    Public Sub saveLPAnalyzeConfig()
        If _Tank IsNot Nothing Then
            If (mBase.mSNControler.lessProfessional() = True) Then
                Return
            End If
            _Tank.mConfig.beginEdit()
            Try
                _Tank.mConfig.mInnerExtend.mEnableAutoAnalyzeLP = xEnableAutoAnalyzer.Checked
                _Tank.mConfig.mInnerExtend.mEnableAutoUpdateLP = xEnableAutoUpdateLP.Checked
            Finally
                _Tank.mConfig.endEdit(True)
            End Try
            _Tank.saveConfig()
        End If
    End Sub

    ''' <summary>
    ''' The settings are saved each time the configuration popup closes.
    ''' </summary>
    Private Sub xLPAnalyzerConfig_PopupClose(sender As Object, e As EventArgs) Handles xLPAnalyzerConfig.PopupClose
        saveLPAnalyzeConfig()
    End Sub

#Region "IContainer"
#End Region

End Class
