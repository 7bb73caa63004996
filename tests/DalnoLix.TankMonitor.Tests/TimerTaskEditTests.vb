' Two tests drive the timer form opened from the ribbon's timer item, each through a FormDriver
' whose action runs on that form and opens the FrmTimerModify dialog with the add button (and, in
' the first test, again with the update button). Message boxes are collected and the password
' prompt answered for the whole time the form is open, so any message shown fails the test. Each
' caption carries a fresh key from a new GUID, so the grid lookups with Single and the SQL lookups
' by caption find exactly one timer. The Finally block deletes every timer with that caption
' through the timer module's deleteTimer, whether or not an assertion failed first.
Imports DalnoLix.TankMonitor

Partial Public Class OperationJobTests
    ''' <summary>
    ''' A timer of the type 手工命令 (command CA) is added in the timer form of the ribbon (authorised),
    ''' then opened again there with the edit button; only its remark is changed and OK'd. The task
    ''' is stored with the new remark and keeps its command.
    ''' </summary>
    <Fact>
    Public Sub EditedManualCommandTimerKeepsItsCommand()
        login()
        _Fixture.giveTheTankAGauge()
        Dim lMessages As New List(Of String)
        ' Six hex characters of a new GUID make the caption and the remark unique to this run.
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lCaption As String = "T9手工命令改" & lKey, lRemark As String = "R " & lKey
        Try
            ' The collector, the password answer and the driver must all be in place before the
            ' ribbon click at the end of this block opens the form.
            Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword(_Password), lDriver As New FormDriver(Of FrmTimer)(
                Sub(pForm, pCount)
                    drive(Of FrmTimerModify)(Sub() click(item(Of ToolStripButton)(pForm, "xBtnAdd")),
                        Sub(pDialog)
                            Dim lType = ctl(Of ComboBox)(pDialog, "xCmbTimerType")
                            ' FindStringExact returns -1 when no item matches the text exactly,
                            ' and that would leave no type selected.
                            lType.SelectedIndex = lType.FindStringExact("手工命令")
                            Dim lGauge = ctl(Of GaugeSelect)(pDialog, "xGaugeSelect")
                            lGauge.mTankName = TankMonitorFixture.mTankName
                            lGauge.mGaugeAddress = 1
                            ctl(Of TextBox)(ctl(Of UCHandCommandInput)(pDialog, "xHandCommand"), "xCommand").Text = "CA"
                            ctl(Of TabControl)(pDialog, "TabControl1").SelectedIndex = 0
                            ctl(Of ComboBox)(pDialog, "xMinute1").SelectedItem = "10"
                            ctl(Of TextBox)(pDialog, "xCaptain").Text = lCaption
                            click(ctl(Of Button)(pDialog, "xBtnOK"))
                        End Sub)
                    Dim lGrid = item(Of DataGridView)(pForm, "DataGridView1")
                    Dim lCaptionColumn As Integer = item(Of DataGridViewColumn)(pForm, "FCaptionDataGridViewTextBoxColumn").Index
                    ' Making the caption cell of the new row current selects that timer for the
                    ' edit button; Single fails if the add left no such row, or more than one.
                    lGrid.CurrentCell = lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(lCaptionColumn).Value) = lCaption).Cells(lCaptionColumn)
                    drive(Of FrmTimerModify)(Sub() click(item(Of ToolStripButton)(pForm, "xBtnUpdate")),
                        Sub(pDialog)
                            ' The edit dialog must show the stored caption, which shows it loaded
                            ' the selected timer and not a blank one.
                            Assert.Equal(lCaption, ctl(Of TextBox)(pDialog, "xCaptain").Text)
                            ctl(Of TextBox)(pDialog, "xTxtRemark").Text = lRemark
                            click(ctl(Of Button)(pDialog, "xBtnOK"))
                        End Sub)
                    pForm.Close()
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTimer"))
            End Using
            ' Every collected message-box text fails the test and is listed in the failure
            ' message, joined by " | ".
            Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
            Assert.Equal(lRemark, CStr(_Fixture.scalar("SELECT fRemark FROM Config_Timer WHERE fCaption = @p0", lCaption)))
            ' fCustomData holds the hand command, which must still be "CA" after an edit that
            ' changed only the remark.
            Assert.Equal("CA", CStr(_Fixture.scalar("SELECT fCustomData FROM Config_Timer WHERE fCaption = @p0", lCaption)))
        Finally
            ' The timer is deleted as the timer form deletes it.
            Dim lTimers As Object = _Fixture.mTankMonitor.mTankTimer.mDSTankTimer.Config_Timer
            ' The caption is put in single quotes in a DataTable Select filter; the generated
            ' captions contain no quote. If the add failed, Select matches no row and nothing is
            ' deleted.
            For Each lRow As Object In lTimers.Select("fCaption = '" & lCaption & "'")
                _Fixture.mTankMonitor.mTankTimer.deleteTimer(lRow)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' A timer of the type 平均温度检测, which the timer dialog offers, is added in the timer form of
    ''' the ribbon; its row in the form's list shows that type.
    ''' </summary>
    <Fact>
    Public Sub AddedAverageTemperatureTimerShowsItsType()
        login()
        _Fixture.giveTheTankAGauge()
        Dim lMessages As New List(Of String)
        Dim lCaption As String = "T9平均温度" & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' The value is read inside the driver's action and asserted only after the Using block
        ' ends.
        Dim lShown As String = Nothing
        Try
            Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword(_Password), lDriver As New FormDriver(Of FrmTimer)(
                Sub(pForm, pCount)
                    drive(Of FrmTimerModify)(Sub() click(item(Of ToolStripButton)(pForm, "xBtnAdd")),
                        Sub(pDialog)
                            Dim lType = ctl(Of ComboBox)(pDialog, "xCmbTimerType")
                            lType.SelectedIndex = lType.FindStringExact("平均温度检测")
                            Dim lGauge = ctl(Of GaugeSelect)(pDialog, "xGaugeSelect")
                            lGauge.mTankName = TankMonitorFixture.mTankName
                            lGauge.mGaugeAddress = 1
                            ctl(Of TabControl)(pDialog, "TabControl1").SelectedIndex = 0
                            ctl(Of ComboBox)(pDialog, "xMinute1").SelectedItem = "10"
                            ctl(Of TextBox)(pDialog, "xCaptain").Text = lCaption
                            click(ctl(Of Button)(pDialog, "xBtnOK"))
                        End Sub)
                    Dim lGrid = item(Of DataGridView)(pForm, "DataGridView1")
                    Dim lCaptionColumn As Integer = item(Of DataGridViewColumn)(pForm, "FCaptionDataGridViewTextBoxColumn").Index
                    ' The type column is found by its name, so its position in the grid does not
                    ' matter.
                    Dim lTypeColumn As Integer = item(Of DataGridViewColumn)(pForm, "xColumnTimerType").Index
                    lShown = CStr(lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(lCaptionColumn).Value) = lCaption).Cells(lTypeColumn).Value)
                    pForm.Close()
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTimer"))
            End Using
            Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
            ' The list must show the type as the same text that the dialog's combo box offered.
            Assert.Equal("平均温度检测", lShown)
        Finally
            Dim lTimers As Object = _Fixture.mTankMonitor.mTankTimer.mDSTankTimer.Config_Timer
            For Each lRow As Object In lTimers.Select("fCaption = '" & lCaption & "'")
                _Fixture.mTankMonitor.mTankTimer.deleteTimer(lRow)
            Next
        End Try
    End Sub
End Class
