Imports System.Reflection
Imports DevComponents.DotNetBar.SuperGrid
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's operating jobs as an operator works them, and the
''' alarm and reminder rules they rest on.
''' </summary>
<Collection("TankMonitor")>
<TestCaseOrderer("DalnoLix.TankMonitor.Tests.RestartLastOrderer", "DalnoLix.TankMonitor.Tests")>
Partial Public Class OperationJobTests
    Private ReadOnly _Fixture As TankMonitorFixture
    Private Const _User As String = "opsuser"
    Private Const _Password As String = "pwops"

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>This test's operator logged in (the jobs need a login and ask its password again; another test may have left its own operator logged in).</summary>
    Private Sub login()
        _Fixture.loginAs(_User, _Password, "OPS")
    End Sub

    Private ReadOnly Property mMain As FMTMMain
        Get
            Return DalnoLix.TankMonitor.MyHub.mModuleMainForm
        End Get
    End Property

    Private ReadOnly Property mTank As TankBase
        Get
            Return _Fixture.mTankMonitor.mTankFarm.getTank(_Fixture.mTankGID)
        End Get
    End Property

    ''' <summary>
    ''' The operator picks the tank in the ribbon's tank list, opens Manual data from the ribbon,
    ''' enters a manual level and confirms it; the tank's data holds the level as a manual value.
    ''' </summary>
    <Fact>
    Public Sub ManualLevelIsEnteredForTheTank()
        login()
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FMManualData)(
            Sub(pForm, pCount)
                enterManualValue(pForm, "fLevel", "12345")
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xButtonManualData"))
        End Using
        Assert.Equal({"确定要把罐液位设为手工值吗？"}, lMessages)
        Assert.Equal(12345.0, CDbl(mTank.mData.fLevel), 1)
        Assert.True(mTank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue))
    End Sub

    ''' <summary>A manual value ticked and entered for a field on the tank's panel of the manual data dialog, then confirmed.</summary>
    Private Shared Sub enterManualValue(pForm As FMManualData, pField As String, pValue As String)
        Dim lPanel As UCManualData = CType(item(Of Control)(pForm, "xControlContainer").Controls(0), UCManualData)
        Dim lGrid As SuperGridControl = item(Of SuperGridControl)(lPanel, "xSuperGrid")
        For Each lRow As GridRow In lGrid.PrimaryGrid.Rows
            If CType(lRow.Tag, ArrayList)(5).Name = pField Then
                lRow.Cells(2).Value = pValue
                lRow.Cells(1).Value = True
            End If
        Next
        click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK"))
    End Sub

    ''' <summary>
    ''' With no current tank (none picked yet): the manual data dialog opens with no tank's panel
    ''' and OK disabled; the operator clicks the tank in the dialog's tank list and enters its water level.
    ''' </summary>
    <Fact>
    Public Sub ManualDataWithNoCurrentTankTakesTheTankClickedInItsList()
        login()
        _Fixture.mTankMonitor.mTankView.changCurrentTank(CType(Nothing, TankBase), True)
        Dim lMessages As New List(Of String)
        Dim lErrors As New List(Of Exception)
        Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FMManualData)(
            Sub(pForm, pCount)
                Try
                    Assert.Equal(0, item(Of Control)(pForm, "xControlContainer").Controls.Count)
                    Assert.False(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK").Enabled)
                    clickRow(item(Of SuperGridControl)(item(Of Control)(pForm, "xTankTree"), "xGridTreeTank"), TankMonitorFixture.mTankName)
                    enterManualValue(pForm, "fWaterLevel", "150")
                Catch ex As Exception
                    lErrors.Add(ex)
                    pForm.Close()
                End Try
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xButtonManualData"))
            Assert.Equal(1, lDriver.mCount)
        End Using
        Assert.Empty(lErrors)
        Assert.Matches("^确定要把.+设为手工值吗？$", Assert.Single(lMessages))
        Assert.Equal(150.0, CDbl(mTank.mData.fWaterLevel), 1)
        Assert.True(mTank.mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue))
    End Sub

    ''' <summary>A click on the row of a SuperGrid whose first cell shows pText (on a cell, away from its expand and check boxes).</summary>
    Private Shared Sub clickRow(pGrid As SuperGridControl, pText As String)
        Dim lHitTest = GetType(SuperGridControl).GetMethod("HitTest", BindingFlags.Instance Or BindingFlags.NonPublic)
        For y As Integer = 0 To pGrid.ClientSize.Height Step 2
            For x As Integer = 0 To pGrid.ClientSize.Width Step 4
                Dim lArgs As Object() = {New Drawing.Point(x, y), Nothing, Nothing, Nothing}
                Dim lRow = CType(lHitTest.Invoke(pGrid, lArgs), GridRow)
                If lRow IsNot Nothing AndAlso lArgs(1) IsNot Nothing AndAlso CInt(lArgs(3)) = 0 AndAlso Convert.ToString(lRow.Cells(0).Value) = pText Then
                    GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pGrid, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                    Return
                End If
            Next
        Next
        Throw New ArgumentException("no row " & pText)
    End Sub
    ''' <summary>
    ''' A high level limit of 15000 mm for the tank, enabled, its sound played once, added in the
    ''' alarm limits form of the ribbon; with pTemporary one that does not end by itself and allows a
    ''' temporary value. The texts of the message boxes are returned.
    ''' </summary>
    Private Function addHighLevelLimit(pTemporary As Boolean) As List(Of String)
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FrmBaseAlert)(
            Sub(pForm, pCount)
                Using lModify As New FormDriver(Of FrmBaseAlertModify)(
                    Sub(pDialog, pShown)
                        Dim lTank = ctl(Of ComboBox)(pDialog, "xComboBoxTank")
                        lTank.SelectedIndex = lTank.FindStringExact(TankMonitorFixture.mTankName)
                        ctl(Of ComboBox)(pDialog, "xComboBoxAlertEntity").SelectedValue = "fLevel"
                        Dim lType = ctl(Of ComboBox)(pDialog, "xComboBoxAlertType")
                        lType.SelectedIndex = lType.FindStringExact("高报警")
                        ctl(Of DevComponents.Editors.DoubleInput)(pDialog, "xNumericUpDownAlertValue").Value = 15000
                        ctl(Of RadioButton)(pDialog, "xSoundPlayRepeat1").Checked = True
                        If pTemporary Then
                            ' An alarm that ends by itself allows no temporary value.
                            ctl(Of CheckBox)(pDialog, "xAutoReply").Checked = False
                            ctl(Of CheckBox)(pDialog, "xEnableTempChangeAlertValue").Checked = True
                        End If
                        ctl(Of CheckBox)(pDialog, "xEnabled").Checked = True
                        click(ctl(Of Button)(pDialog, "xButtonOK"))
                    End Sub)
                    click(item(Of ToolStripButton)(pForm, "xButtonAdd"))
                End Using
                pForm.Close()
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xMenuAlert"))
        End Using
        Return lMessages
    End Function

    ''' <summary>
    ''' Alarm limits: the operator adds a high level limit for the tank in the alarm limits form; the
    ''' rule is stored (Alarm_Config) and, once the form is closed, a level above it raises an alarm.
    ''' </summary>
    <Fact>
    Public Sub HighLevelLimitIsAddedAndRaisesAnAlarm()
        login()
        Dim lMessages = addHighLevelLimit(False)
        Assert.Empty(lMessages)
        Assert.Equal(15000.0, CDbl(_Fixture.scalar("SELECT fAlertValue FROM Alarm_Config WHERE fObjGID = @p0 AND fAlertEntity = 'fLevel'", _Fixture.mTankGID)), 1)
        Dim lAlert As TankAlert = _Fixture.mTankMonitor.mAlert
        mTank.mData.fLevel = 16000
        lAlert.checkTankAlertByUserDefind(mTank)
        Assert.Contains(lAlert.getActvieAlertListByObjGID(_Fixture.mTankGID), Function(p) p.fAlertEntity = "fLevel")
    End Sub
    ''' <summary>The limits the alarms hold (as loadBaseAlert loads them from Alarm_Config).</summary>
    Private ReadOnly Property mRules As List(Of DalnoLix.Entity.Base_Alarm)
        Get
            Return item(Of List(Of DalnoLix.Entity.Base_Alarm))(_Fixture.mTankMonitor.mAlert, "mBase_Alarms")
        End Get
    End Property

    ''' <summary>A limit of the tank's level as the limits form makes it (no sound), held by the alarms.</summary>
    Private Function addRule(pType As DalnoLix.Contracts.Base.EnumAlertType, pValue As Double, pWave As Double, pAutoEnd As Boolean) As DalnoLix.Entity.Base_Alarm
        Dim lRule As New DalnoLix.Entity.Base_Alarm
        With lRule
            .fGID = Guid.NewGuid
            .fObjGID = _Fixture.mTankGID
            .fAlertEntity = "fLevel"
            .fAlertType = pType
            .fAlertSubject = "液位" & pType.ToString & pValue
            .fAlertContent = String.Empty
            .fAlertValue = pValue
            .fAlertValueWave = pWave
            .fEnabled = True
            .fAutoEnd = pAutoEnd
            .fSoundPlayRepeat = -1
            .fSoundFile = String.Empty
            .fRemark = String.Empty
            .fCreator = _User
            .fUpdator = _User
            .fCreatTime = Date.Now
            .fUpdateTime = Date.Now
        End With
        mRules.Add(lRule)
        Return lRule
    End Function

    Private Sub removeRules(ParamArray pRules As DalnoLix.Entity.Base_Alarm())
        For Each lRule In pRules
            mRules.Remove(lRule)
        Next
    End Sub

    ''' <summary>Whether the level, checked against the tank's limits, has an active alarm of the rule.</summary>
    Private Function alarmOf(pRule As DalnoLix.Entity.Base_Alarm, pLevel As Double) As Boolean
        mTank.mData.fLevel = pLevel
        _Fixture.mTankMonitor.mAlert.checkTankAlertByUserDefind(mTank)
        Return isActive(pRule)
    End Function

    Private Function isActive(pRule As DalnoLix.Entity.Base_Alarm) As Boolean
        Return _Fixture.mTankMonitor.mAlert.getActvieAlertListByObjGID(_Fixture.mTankGID).Exists(Function(p) p.fClassGID = pRule.fGID)
    End Function

    ''' <summary>
    ''' Limits: a high limit fires at and above its value, a low limit at and below it; a limit with a
    ''' wave time fires only once the value has stayed past it that long.
    ''' </summary>
    <Fact>
    Public Sub LimitsFireAtTheirValueAndAfterTheirWave()
        Dim lHigh = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 17000, 0, False)
        Dim lLow = addRule(DalnoLix.Contracts.Base.EnumAlertType.L, 500, 0, False)
        Dim lWave = addRule(DalnoLix.Contracts.Base.EnumAlertType.HH, 18000, 1, False)
        Try
            Assert.False(alarmOf(lHigh, 16999))
            Assert.True(alarmOf(lHigh, 17000))
            Assert.False(alarmOf(lLow, 501))
            Assert.True(alarmOf(lLow, 500))
            Assert.False(alarmOf(lWave, 18500))
            Threading.Thread.Sleep(1200)
            Assert.True(alarmOf(lWave, 18500))
        Finally
            removeRules(lHigh, lLow, lWave)
        End Try
    End Sub

    ''' <summary>
    ''' Auto completion: an alarm of a limit that ends by itself stays while the value is at the limit
    ''' and is completed once the value is back inside it; one that doesn't end by itself stays.
    ''' </summary>
    <Fact>
    Public Sub AlarmsEndByThemselvesOnlyWhenTheValueIsBackInside()
        Dim lAuto = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 16000, 0, True)
        Dim lManual = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 16500, 0, False)
        Dim lAlert As TankAlert = _Fixture.mTankMonitor.mAlert
        Try
            Assert.True(alarmOf(lAuto, 16600))
            Assert.True(isActive(lManual))
            mTank.mData.fLevel = 16000
            lAlert.checkOneTankAlertAutoCompleted(mTank)
            Assert.True(isActive(lAuto))
            mTank.mData.fLevel = 10000
            lAlert.checkOneTankAlertAutoCompleted(mTank)
            Assert.False(isActive(lAuto))
            Assert.True(isActive(lManual))
        Finally
            removeRules(lAuto, lManual)
        End Try
    End Sub

    ''' <summary>
    ''' Alarm panel: paused from the ribbon (authorised with the operator's password) a level past
    ''' a limit raises no alarm, resumed it does; the panel opened from the ribbon shows the alarm, its
    ''' sound (the default alarm sound, repeated until silenced) plays, and the panel's silence button
    ''' stops it.
    ''' </summary>
    <Fact>
    Public Sub AlarmPanelShowsAlarmsAndPauseHoldsThemBack()
        login()
        Dim lRule = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 15500, 0, False)
        lRule.fSoundPlayRepeat = 0
        Dim lAlert As TankAlert = _Fixture.mTankMonitor.mAlert
        ' The program plays its sounds from the folder Sound beside itself: here, without an entry
        ' program, beside the test runner (the build puts them beside the tests).
        Dim lSounds As String = IO.Path.Combine(Application.StartupPath, "Sound")
        Dim lCopied As Boolean = Not IO.Directory.Exists(lSounds)
        Try
            If lCopied Then
                IO.Directory.CreateDirectory(lSounds)
                IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sound", "ALARM6.WAV"), IO.Path.Combine(lSounds, "ALARM6.WAV"))
            End If
            Using lPassword = TankMonitorFixture.answerPassword(_Password)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuAlertPause"))
            End Using
            Assert.True(_Fixture.mTankMonitor.mProperty.mAlertPause)
            Assert.False(alarmOf(lRule, 15600))
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuAlertStart"))
            Assert.False(_Fixture.mTankMonitor.mProperty.mAlertPause)
            Assert.True(alarmOf(lRule, 15600))
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xMenuAlertView"))
            Application.DoEvents()
            Dim lPanel As UCAlertShow = item(Of UCAlertShow)(mMain, "xAlertShow")
            Assert.True(lPanel.Visible AndAlso lPanel.Parent.Visible, "the alarm panel is hidden")
            Dim lGrid As DataGridView = item(Of DataGridView)(lPanel, "xGrid")
            Assert.Contains(lGrid.Rows.Cast(Of DataGridViewRow), Function(r) CType(r.DataBoundItem, DalnoLix.Entity.DataAlarm).fClassGID = lRule.fGID)
            Assert.True(lAlert.mSoundPlaying, "no alarm sound")
            ' The next reading of the tank updates the alarm, and the panel with it.
            alarmOf(lRule, 15700)
            Dim lSilence As Button = item(Of Button)(lPanel, "xStopSound")
            Assert.True(waitFor(Function() lSilence.Enabled, 5), "the silence button stays disabled")
            click(lSilence)
            Assert.True(waitFor(Function() Not lAlert.mSoundPlaying, 5), "the sound goes on")
        Finally
            removeRules(lRule)
            If lCopied Then
                ' The sound's thread ends before its file goes.
                lAlert.stopAllSound()
                Threading.Thread.Sleep(1000)
                IO.Directory.Delete(lSounds, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With the task manager in use and tasks made by the tank's flow, an inflow opens an automatic
    ''' task on the tank; the main window's exit asks about it, and the operator's No cancels the
    ''' close before the exit is confirmed.
    ''' </summary>
    <Fact>
    Public Sub ClosingWithAnOpenAutomaticTaskIsCancelledByNo()
        Dim lProperty = _Fixture.mTankMonitor.mProperty
        Dim lUseBefore As Boolean = lProperty.mUseTaskManager
        Dim lStableBefore As Integer = mTank.mConfig.flowStableSecond, lSetBefore = mTank.mConfig.fRunStateSet
        lProperty.mUseTaskManager = True
        ' Inflow and outflow expected (no alert for the inflow), each taken at once.
        mTank.mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto
        mTank.mConfig.mAutoCreateTask = True
        mTank.mConfig.flowStableSecond = 0
        Dim lMessages As New List(Of String)
        Dim lOwn As TankTaskAutoManager = _Fixture.mTankMonitor.mTankTask.mAutoManager
        Using lManager As New TankTaskAutoManager
            Try
                ' The manager that the start makes with the task manager in use.
                lManager.init()
                _Fixture.mTankMonitor.mTankTask.mAutoManager = lManager
                ' The tank at rest, then an inflow: the first reading of a state starts its stable
                ' time, the next one holds it.
                mTank.handleVolumeFlow(New FlowEventArgs(0))
                mTank.handleVolumeFlow(New FlowEventArgs(0))
                mTank.handleVolumeFlow(New FlowEventArgs(1000))
                mTank.handleVolumeFlow(New FlowEventArgs(1000))
                Using lBoxes = answerMessages(lMessages, DialogResult.No)
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "mnu2Exit"))
                End Using
            Finally
                _Fixture.mTankMonitor.mTankTask.mAutoManager = lOwn
                ' The flow stops, which ends the task.
                mTank.handleVolumeFlow(New FlowEventArgs(0))
                mTank.handleVolumeFlow(New FlowEventArgs(0))
                mTank.mConfig.mAutoCreateTask = False
                mTank.mConfig.flowStableSecond = lStableBefore
                mTank.mConfig.fRunStateSet = lSetBefore
                lProperty.mUseTaskManager = lUseBefore
            End Try
        End Using
        Assert.Equal(2, lMessages.Count)
        Assert.Contains("正在作业", lMessages(0))
        ' The close is refused with the tank's cancel (no text), before the exit asks for a login.
        Assert.True(String.IsNullOrEmpty(lMessages(1)), lMessages(1))
    End Sub

    ''' <summary>
    ''' From the tank's context menu the operator sets the tank to inflow (confirmed); the tank's
    ''' run state follows.
    ''' </summary>
    <Fact>
    Public Sub ContextMenuSetsTheTankRunState()
        login()
        Dim lMessages As New List(Of String)
        withTheTanksContextMenu(
            Sub(pMenu)
                Using lBoxes = answerMessages(lMessages)
                    click(item(Of ToolStripMenuItem)(mMain, "xMenuTankStatusInput"))
                End Using
            End Sub)
        Assert.Equal(1, lMessages.Count)
        Assert.Equal(DalnoLix.ShareModule.EnumTankWorkState.input, mTank.mRunStateSet)
    End Sub
    ''' <summary>
    ''' The operator changes the gauge wait time in the module options (authorised) and confirms;
    ''' the module's property is saved. Then the module is restarted from the ribbon (confirmed) and
    ''' comes back with its tank and the saved option.
    ''' </summary>
    <Fact>
    Public Sub OptionsAreSavedAndTheModuleRestarts()
        login()
        Dim lMessages As New List(Of String)
        Dim lWait As Integer = If(_Fixture.mTankMonitor.mProperty.mCIUWaitMaxSecond = 42, 43, 42)
        Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword(_Password), lDriver As New FormDriver(Of FrmOptions)(
            Sub(pForm, pCount)
                ctl(Of NumericUpDown)(pForm, "xWaitCount").Value = lWait
                click(ctl(Of Button)(pForm, "xOK"))
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMOptions"))
        End Using
        Assert.Equal({"部份设置需要重新启动监控系统后才能生效。"}, lMessages)
        Assert.Equal(lWait, _Fixture.mTankMonitor.mProperty.mCIUWaitMaxSecond)

        lMessages.Clear()
        ' The confirmation is answered Yes; an offer to try a failed restart again is answered No.
        Using lBoxes = answerMessagesNo(lMessages), lPassword = TankMonitorFixture.answerPassword(_Password)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuRestart"))
            ' The module restarts on the main form's thread.
            Dim lEnd As Date = Date.Now.AddSeconds(15)
            Do While _Fixture.mTankMonitor.mTankFarm.getTank(_Fixture.mTankGID) Is Nothing AndAlso Date.Now < lEnd
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
        End Using
        Assert.Equal({"确定要重启罐监控模块吗？请注意，重启会影响数据计算。"}, lMessages)
        Dim lModule = _Fixture.mTankMonitor
        Assert.NotNull(lModule.mTankFarm.getTank(_Fixture.mTankGID))
        Assert.NotNull(lModule.mAlert)
        Assert.Equal(lWait, lModule.mProperty.mCIUWaitMaxSecond)
    End Sub
    ''' <summary>
    ''' With the reference temperature stored as 15 °C, the operator changes only the gauge wait
    ''' time in the module options and confirms: the reference temperature stays 15.
    ''' </summary>
    <Fact>
    Public Sub OptionsKeepAStoredReferenceTemperatureOf15()
        login()
        Dim lProperty = _Fixture.mTankMonitor.mProperty
        Dim lOld As Decimal = lProperty.mRefTemperature
        lProperty.mRefTemperature = 15
        Try
            Using lBoxes = answerMessages(New List(Of String)), lPassword = TankMonitorFixture.answerPassword(_Password), lDriver As New FormDriver(Of FrmOptions)(
                Sub(pForm, pCount)
                    ctl(Of NumericUpDown)(pForm, "xWaitCount").Value = If(lProperty.mCIUWaitMaxSecond = 42, 43, 42)
                    click(ctl(Of Button)(pForm, "xOK"))
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMOptions"))
            End Using
            Assert.Equal(15D, lProperty.mRefTemperature)
        Finally
            lProperty.mRefTemperature = lOld
            lProperty.save()
        End Try
    End Sub
    ''' <summary>
    ''' The operator adds two timers in the timer form of the ribbon (authorised): a real-time
    ''' report every two seconds, and one of the type 手工命令 for the tank's gauge with the command CA.
    ''' Both are stored (Config_Timer), the manual-command timer as such with its command, and the form
    ''' lists it with its type and status texts; once the form is closed, the report is exported on
    ''' time to the export folder of the options.
    ''' </summary>
    <Fact>
    Public Sub TimersAreAddedListedAndTheReportIsExported()
        login()
        _Fixture.giveTheTankAGauge()
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalnolix-report-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(lFolder)
        With _Fixture.mTankMonitor.mProperty
            .mRealReportExportMode = 1
            .mRealReportExportFilePath = lFolder
        End With
        Dim lMessages As New List(Of String)
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lReport As String = "T9定时报表" & lKey, lCommand As String = "T9手工命令" & lKey
        Dim lListed As DataGridViewRow = Nothing
        Dim lTypeColumn, lStatusColumn As Integer
        Try
            Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword(_Password), lDriver As New FormDriver(Of FrmTimer)(
                Sub(pForm, pCount)
                    For Each lCaption In {lReport, lCommand}
                        Using lModify As New FormDriver(Of FrmTimerModify)(
                            Sub(pDialog, pShown)
                                Dim lType = ctl(Of ComboBox)(pDialog, "xCmbTimerType")
                                lType.SelectedIndex = lType.FindStringExact(If(lCaption = lReport, "输出即时报表", "手工命令"))
                                If lCaption = lCommand Then
                                    Dim lGauge = ctl(Of GaugeSelect)(pDialog, "xGaugeSelect")
                                    lGauge.mTankName = TankMonitorFixture.mTankName
                                    lGauge.mGaugeAddress = 1
                                    ctl(Of ComboBox)(ctl(Of UCHandCommandInput)(pDialog, "xHandCommand"), "xCommandList").Text = "CA"
                                    ctl(Of TextBox)(ctl(Of UCHandCommandInput)(pDialog, "xHandCommand"), "xCommand").Text = "CA"
                                End If
                                ctl(Of TabControl)(pDialog, "TabControl1").SelectedIndex = 0
                                ctl(Of ComboBox)(pDialog, "xSecond1").SelectedItem = If(lCaption = lReport, "02", "30")
                                ctl(Of TextBox)(pDialog, "xCaptain").Text = lCaption
                                click(ctl(Of Button)(pDialog, "xBtnOK"))
                            End Sub)
                            click(item(Of ToolStripButton)(pForm, "xBtnAdd"))
                        End Using
                    Next
                    Dim lCaptionColumn As Integer = item(Of DataGridViewColumn)(pForm, "FCaptionDataGridViewTextBoxColumn").Index
                    lListed = item(Of DataGridView)(pForm, "DataGridView1").Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(lCaptionColumn).Value) = lCommand)
                    lTypeColumn = item(Of DataGridViewColumn)(pForm, "xColumnTimerType").Index
                    lStatusColumn = item(Of DataGridViewColumn)(pForm, "xColumnStatusText").Index
                    pForm.Close()
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTimer"))
                Assert.Equal("当前间隔时间小于1分钟，不推荐设置如此小的间隔时间，是否继续保存？", lMessages.First)
                Assert.True(lMessages.All(Function(p) p.StartsWith("当前间隔时间小于")), String.Join(" | ", lMessages))
                Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM Config_Timer WHERE fCaption = @p0", lReport)))
                waitFor(Function() IO.Directory.GetFiles(lFolder).Length > 0, 15)
            End Using
            Assert.NotEmpty(IO.Directory.GetFiles(lFolder))
            Assert.Equal(10, CInt(_Fixture.scalar("SELECT fTimerType FROM Config_Timer WHERE fCaption = @p0", lCommand)))
            Assert.Equal("CA", CStr(_Fixture.scalar("SELECT fCustomData FROM Config_Timer WHERE fCaption = @p0", lCommand)))
            Assert.NotNull(lListed)
            Assert.Equal("手工命令", CStr(lListed.Cells(lTypeColumn).Value))
            Assert.False(String.IsNullOrEmpty(CStr(lListed.Cells(lStatusColumn).Value)))
        Finally
            ' The timers are deleted as the timer form deletes them.
            Dim lTimers As Object = _Fixture.mTankMonitor.mTankTimer.mDSTankTimer.Config_Timer
            For Each lRow As Object In lTimers.Select("fCaption IN ('" & lReport & "', '" & lCommand & "')")
                _Fixture.mTankMonitor.mTankTimer.deleteTimer(lRow)
            Next
            IO.Directory.Delete(lFolder, True)
        End Try
    End Sub
    ''' <summary>
    ''' With the task manager in use (advanced edition), the operator opens the task panel from the ribbon and starts
    ''' a task on the tank with a reminder (target level 15000 mm, notices from 300 mm before it, no
    ''' sound), then a task on a second tank. Both are stored and listed with their type; the reminder
    ''' is stored and watched. Ending the first task from the panel (confirmed) archives it, the panel
    ''' lists only the other, and its reminder is no longer watched. The task manager restarted runs
    ''' again with the other task, which the panel still lists.
    ''' </summary>
    <Fact>
    Public Sub TankTaskWithAReminderIsStartedAndEndedFromThePanel()
        login()
        ' Reminders come with the advanced edition (the licence data of such a code).
        Dim lLicenceBefore = DalnoLix.MyHub.mBase.mSNControler.mSNData
        Dim lLicence = TankMonitorFixture.createLicence()
        lLicence.mFunction = lLicence.mFunction Or EnumSNFunction.advanced
        DalnoLix.MyHub.mBase.mSNControler.mSNData = lLicence
        Try
            ' A second tank of the farm (as the tank configuration adds one and restarts the module).
            Dim lOtherGID As Guid = Guid.NewGuid
            Dim lOther As String = "T13-" & lOtherGID.ToString("N").Substring(0, 4)
            _Fixture.addTank(lOtherGID, lOther, 20000D, 18000D)
            _Fixture.createTankTables(lOtherGID)
            _Fixture.restartForTank(lOtherGID)
            _Fixture.mTankMonitor.mProperty.mUseTaskManager = True
            Dim lMessages As New List(Of String)
            Using lBoxes = answerMessages(lMessages)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xMenuTankTask"))
                Application.DoEvents()
            End Using
            Dim lPanel As UCTankTask = CType(_Fixture.mMainForm.Controls.Find("UCTankTask", True).Single, UCTankTask)
            For Each lTank In {TankMonitorFixture.mTankName, lOther}
                Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FrmTankTaskModify)(
                    Sub(pForm, pCount)
                        item(Of TankSelect)(pForm, "xTankSelect1").mTankName = lTank
                        ctl(Of TextBox)(pForm, "xTxtRemark").Text = "T13"
                        If lTank = TankMonitorFixture.mTankName Then
                            Using lRemind As New FormDriver(Of FMTankTaskRemind)(
                                Sub(pDialog, pShown)
                                    ctl(Of NumericUpDown)(pDialog, "xExpectedLevel").Value = 15000
                                    ctl(Of NumericUpDown)(pDialog, "xLevelSurge").Value = 300
                                    ctl(Of RadioButton)(pDialog, "xSoundPlayRepeat1").Checked = True
                                    click(ctl(Of Button)(pDialog, "xOK"))
                                End Sub)
                                click(ctl(Of Button)(pForm, "xRemind1"))
                                Assert.Equal(1, lRemind.mCount)
                            End Using
                        End If
                        click(ctl(Of Button)(pForm, "xBtnOK"))
                    End Sub)
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(lPanel, "xBtnNewTask"))
                End Using
            Next
            Assert.Empty(lMessages)
            Dim lTasks = _Fixture.mTankMonitor.mTankTask
            Assert.True(lTasks.haveActiveTask(_Fixture.mTankGID))
            Assert.True(lTasks.haveActiveTask(lOtherGID))
            Dim lTask = lTasks.getTankTaskDataByTankGID(_Fixture.mTankGID)
            Assert.True(lTask.fRemindGID.HasValue, "the task has no reminder")
            Assert.Equal(15000.0, CDbl(_Fixture.scalar("SELECT fExpectedValue FROM TM_Data_TankTask_Remind2 WHERE fGID = @p0", lTask.fRemindGID.Value)))
            Assert.NotNull(lTasks.mTaskRemindManager.getRemind(lTask.fRemindGID.Value))
            Dim lGrid = item(Of DataGridView)(lPanel, "xDataGridView1")
            Dim lTypeText As Integer = item(Of DataGridViewColumn)(lPanel, "xColumnTaskTypeText").Index
            Dim lRows = Function() lGrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) {_Fixture.mTankGID, lOtherGID}.Contains(CType(r.DataBoundItem, DalnoLix.Entity.TM_Data_TankTask).fTankGID)).ToList
            Assert.Equal(2, lRows().Count)
            Assert.All(lRows(), Sub(r) Assert.Equal("进货", CStr(r.Cells(lTypeText).Value)))

            ' The first task (the older one, listed last) ended from the panel.
            lGrid.CurrentCell = lRows().Single(Function(r) CType(r.DataBoundItem, DalnoLix.Entity.TM_Data_TankTask).fTankGID = _Fixture.mTankGID).Cells(lTypeText)
            Using lBoxes = answerMessages(lMessages)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(lPanel, "xbtnEndTask"))
            End Using
            Assert.Equal({"是否要结束此作业?"}, lMessages)
            Assert.False(lTasks.haveActiveTask(_Fixture.mTankGID))
            Assert.Equal(CInt(DalnoLix.Contracts.Base.StatusEnum.归档), CInt(_Fixture.scalar("SELECT fStatus FROM TM_Data_TankTask3 WHERE fGID = @p0", lTask.fGID)))
            Assert.Equal({lOtherGID}, lRows().Select(Function(r) CType(r.DataBoundItem, DalnoLix.Entity.TM_Data_TankTask).fTankGID))
            Assert.Null(lTasks.mTaskRemindManager.getRemind(lTask.fRemindGID.Value))

            ' The task manager restarted: it runs again, with the other task open and listed.
            Assert.Equal(Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess, lTasks.restart().mResult)
            Assert.False(lTasks.mHalt)
            Assert.True(lTasks.haveActiveTask(lOtherGID))
            Assert.Equal({lOtherGID}, lRows().Select(Function(r) CType(r.DataBoundItem, DalnoLix.Entity.TM_Data_TankTask).fTankGID))
        Finally
            DalnoLix.MyHub.mBase.mSNControler.mSNData = lLicenceBefore
        End Try
    End Sub

    ''' <summary>
    ''' A stored task of the tank that begins by its timer (no begin snapshot yet), loaded by the task
    ''' manager; its timer of the type 作业开始 fires as the tank timer raises it: the task's stored
    ''' begin snapshot is the one taken then.
    ''' </summary>
    <Fact>
    Public Sub TaskBegunByItsTimerStoresItsBeginSnapshot()
        Dim lTasks = _Fixture.mTankMonitor.mTankTask
        Dim lGID As Guid = Guid.NewGuid
        _Fixture.execute("INSERT INTO TM_Data_TankTask3 (fGID, fTankGID, fTankName, fTaskType, fBeginTime, fAutoBegin, fAutoEnd, fStatus, fBeginSubGID, fEndSubGID, fAppGID) VALUES (@p0, @p1, @p2, 1, @p3, 1, 0, @p4, @p5, @p5, @p5)",
                         lGID, _Fixture.mTankGID, TankMonitorFixture.mTankName, Date.Now, CInt(DalnoLix.Contracts.Base.StatusEnum.启用), Guid.Empty)
        lTasks.loadData()
        Dim lTask = lTasks.getTankTaskData(lGID)
        Dim lStored = Function() CType(_Fixture.scalar("SELECT fBeginSubGID FROM TM_Data_TankTask3 WHERE fGID = @p0", lGID), Guid)
        ' The begin asks whether to set the tank's work state (answered No, so that it stays).
        Using lBoxes = answerMessages(New List(Of String), DialogResult.No)
            Try
                Dim lTimers As Object = _Fixture.mTankMonitor.mTankTimer.mDSTankTimer.Config_Timer
                Dim lTimer As Object = lTimers.NewConfig_TimerRow()
                lTimer.fGID = Guid.NewGuid
                lTimer.fTimerType = EnumCommon.EnumTankTimerType.taskBegin
                lTimer.fObjGID = lGID
                lTimer.fCustomData = String.Empty
                DalnoLix.MyHub.mBase.mGlobalEvent.raiseGlobalTimer(Me, _Fixture.mTankMonitor.getExtendKey, lTimer)
                Assert.True(waitFor(Function() lStored() <> Guid.Empty, 10), "the task's begin snapshot is not stored")
                Assert.Equal(lTask.fBeginSubGID, lStored())
                Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Tank_Data_Snape2 WHERE fSnapeGID = @p0 AND fMainGID = @p1", lStored(), lGID)))
            Finally
                lTasks.deleteTask(lTask)
            End Try
        End Using
    End Sub

End Class

''' <summary>
''' The module restart renews the tank farm the other jobs use, so it runs after them; so do the
''' options jobs, whose save re-runs the ribbon's checks (the task menu goes off with the task manager).
''' </summary>
Public Class RestartLastOrderer
    Implements Xunit.Sdk.ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As Xunit.Abstractions.ITestCase)(pTestCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return pTestCases.OrderBy(Function(p) p.TestMethod.Method.Name.Contains("Restart") OrElse p.TestMethod.Method.Name.StartsWith("Options")).ThenBy(Function(p) p.TestMethod.Method.Name)
    End Function
End Class
