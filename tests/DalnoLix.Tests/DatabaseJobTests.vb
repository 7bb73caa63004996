' Drives the log viewer, the backup form and the database space form against the fixture's
' upgraded test database, and checks the results in the forms' controls, the backup folder and the
' tables. Modal forms are worked by FormDriver timers that tick inside their message loops, and
' message boxes are answered with their texts collected in order. Jobs that need an operator run
' under one that login adds once and then logs in; tests that log in log out in Finally, and the
' log-keeping test puts its setting back.
Imports System.IO

''' <summary>
''' Log viewer, backup, database space: through their forms on the test database.
''' </summary>
<Collection("Base")>
Public Class DatabaseJobTests

    ''' <summary>
    ''' Taking BaseFixture makes xUnit build the shared fixture first, which starts the framework on
    ''' the test database before any test here runs.
    ''' </summary>
    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub LogViewerShowsTheLoggedEntriesByType()
        ' Two entries of different types are written through the application log, so the tree's
        ' type filter can be shown to separate them.
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "M9安全日志")
        MyHub.mBase.mAppLog.addUserLog(EMLogType.add, ExtendModuleEnum.common, "M9新增日志")
        Using lForm As New frmLog
            lForm.Show()
            Application.DoEvents()
            Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "DataGridView1")
            ' This is re-evaluated on each call, so it always reflects the rows after the filter
            ' rebinds the grid; each row is bound to an ETSysLogs item.
            Dim lTitles = Function() lGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, ETSysLogs).fLogTitle).ToList
            Assert.Contains("M9安全日志", lTitles())
            Assert.Contains("M9新增日志", lTitles())
            ' The user clicks the security type in the tree (raised as the tree raises a click).
            Dim lTree As TreeView = ctl(Of TreeView)(lForm, "TreeView1")
            ' The type nodes sit under the tree's first root and are looked up by key, which is
            ' the enum member's name.
            Dim lNode As TreeNode = lTree.Nodes(0).Nodes(EMLogType.security.ToString)
            ' OnNodeMouseClick is not public on TreeView, so it is invoked by reflection to raise
            ' NodeMouseClick as a real left click on the node would.
            GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTree, {New TreeNodeMouseClickEventArgs(lNode, MouseButtons.Left, 1, 0, 0)})
            Assert.Contains("M9安全日志", lTitles())
            ' After filtering, the security entry stays and the add entry is gone.
            Assert.DoesNotContain("M9新增日志", lTitles())
            lForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' An operator logs in first, as the main window asks before it opens these forms.
    ''' </summary>
    Private Shared Sub login()
        ' The operator is added only when missing, because the collection shares one database
        ' across tests. An empty string from login means the login succeeded.
        If New MaxUserDA().getUserByName("m10admin") Is Nothing Then addOperator("m10admin", "pw", "管理岗M10")
        Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m10admin", "pw"))
    End Sub

    <Fact>
    Public Sub BackupIsMadeByHandAndOnItsSchedule()
        ' A fresh folder for each run, so counting .bak files there sees only this test's backups.
        Dim lFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-backup-" & Guid.NewGuid.ToString("N"))
        MyHub.mBase.mGlobalProperty.mDatabaseBackupFolder = lFolder
        Dim lMessages As New List(Of String)
        ' The backup form is a child of the main window.
        Dim lMain As New Form
        lMain.Show()
        ' lMain is registered as the program's main window, so FrmDBBack has a parent.
        MyHub.mBase.initMainForm(lMain)
        login()
        Try
            ' By hand: the backup is made, and the form closes when the user says so.
            Using lBoxes = answerMessages(lMessages), lForm As New FrmDBBack, lDriver As New FormDriver(Of FrmDBBack)(
                Sub(pForm, pCount) ctl(Of Button)(pForm, "btnBack").PerformClick())
                lForm.ShowDialog()
            End Using
            Assert.Equal({"数据库备份已完成，是否关闭本窗体？"}, lMessages)
            ' Exactly one file with the ElbeniaMAX prefix shows that the manual backup wrote into
            ' the configured folder.
            Assert.Single(Directory.GetFiles(lFolder, "ElbeniaMAX*.bak"))
            ' On a schedule of every two seconds, as the started program runs it; then cleared.
            MyHub.mBase.run()
            Using lBoxes = answerMessages(lMessages), lForm As New FrmDBBack, lDriver As New FormDriver(Of FrmDBBack)(
                Sub(pForm, pCount)
                    ' The timer dialog opens modally from the xTimerConfig click below, so its
                    ' driver must exist before that click; PerformClick returns only after the
                    ' dialog closes.
                    Using lTimer As New FormDriver(Of DlgTimerConfig)(
                        Sub(pDialog, pShown)
                            ctl(Of TabControl)(pDialog, "TabControl1").SelectedIndex = 0
                            ctl(Of ComboBox)(pDialog, "xSecond1").SelectedItem = "02"
                            ctl(Of Button)(pDialog, "xOK").PerformClick()
                        End Sub)
                        ctl(Of Button)(pForm, "xTimerConfig").PerformClick()
                    End Using
                    ' This waits at most 15 seconds, pumping messages so timer ticks are
                    ' delivered. Two files means the backup by hand plus at least one scheduled
                    ' backup.
                    Dim lEnd As Date = Date.Now.AddSeconds(15)
                    Do While Directory.GetFiles(lFolder, "ElbeniaMAX*.bak").Length < 2 AndAlso Date.Now < lEnd
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    Loop
                    ' xClear removes the schedule; this is checked after the form closes by
                    ' getDatabaseBackupTimer returning Nothing.
                    ctl(Of Button)(pForm, "xClear").PerformClick()
                    ctl(Of Button)(pForm, "btnCancel").PerformClick()
                End Sub)
                lForm.ShowDialog()
            End Using
            ' The check is at least two, not exactly two, because the schedule may fire more than
            ' once before it is cleared.
            Assert.True(Directory.GetFiles(lFolder, "ElbeniaMAX*.bak").Length >= 2)
            Assert.Null(MyHub.mBase.mConfigTimer.getDatabaseBackupTimer())
        Finally
            MyHub.mBase.mUserManager.Logout(False)
            lMain.Close()
            If Directory.Exists(lFolder) Then Directory.Delete(lFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub HistoryIsPurgedAndTheDatabaseShrinksInTheSpaceForm()
        ' A handled message (state 5) older than the months kept, and a new one.
        Using lConnection As SqlClient.SqlConnection = MyHub.mBase.getNewConnection()
            ' Both messages are in state 5. With one month kept, the one dated three months ago
            ' falls before the cutoff and is purged, while the one dated now stays.
            For Each lMessage In {New Object() {"M11旧消息", Date.Now.AddMonths(-3)}, New Object() {"M11新消息", Date.Now}}
                Using lCommand As New SqlClient.SqlCommand("INSERT INTO AppMessages (title, content, state, operatorID, operateTime) VALUES (@title, '', 5, 'tester', @time)", lConnection)
                    lCommand.Parameters.AddWithValue("@title", lMessage(0))
                    lCommand.Parameters.AddWithValue("@time", lMessage(1))
                    lCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
        login()
        Dim lMessages As New List(Of String)
        Try
            ' This driver answers the authorisation dialog with "pw", the password the operator
            ' was logged in with, each time it opens.
            Using lBoxes = answerMessages(lMessages), lForm As New FrmDatabaseSpace,
                lPassword As New FormDriver(Of DlgPassword2)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "txtPassword").Text = "pw"
                        ctl(Of Button)(pForm, "OK_Button").PerformClick()
                    End Sub)
                lForm.Show()
                Application.DoEvents()
                ' A positive size shows that the form read the database size when it loaded.
                Assert.True(CDbl(ctl(Of TextBox)(lForm, "xCurrentSize").Text) > 0)
                ' Purged by hand (automatic purging off), keeping one month.
                ctl(Of CheckBox)(lForm, "xAutoClearHistory").Checked = False
                ctl(Of NumericUpDown)(lForm, "xClearHistoryBeforeMonth").Value = 1
                ' xApply stores automatic purging off and one month kept before xClear runs the
                ' purge by hand.
                click(ctl(Of Button)(lForm, "xApply"))
                click(ctl(Of Button)(lForm, "xClear"))
                Dim lEnd As Date = Date.Now.AddSeconds(15)
                ' The purge shows a confirmation box and then a result box; waiting for both texts
                ' lets it finish before the shrink starts.
                Do While lMessages.Count < 2 AndAlso Date.Now < lEnd
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Loop
                click(ctl(Of Button)(lForm, "xContract"))
                lForm.Close()
            End Using
        Finally
            MyHub.mBase.mUserManager.Logout(False)
        End Try
        ' Four boxes, in order: confirm purge, purge result, confirm shrink, shrink done. Each is
        ' answered Yes.
        Assert.Equal(4, lMessages.Count)
        Assert.StartsWith("确定要清除", lMessages(0))
        Assert.StartsWith("清除了", lMessages(1))
        Assert.Equal({"确定要执行收缩数据库的操作吗？", "收缩数据库完成"}, lMessages.Skip(2))
        Assert.Equal(0, CInt(scalar("SELECT COUNT(*) FROM AppMessages WHERE title = N'M11旧消息'")))
        Assert.Equal(1, CInt(scalar("SELECT COUNT(*) FROM AppMessages WHERE title = N'M11新消息'")))
    End Sub

    ''' <summary>
    ''' How long the log is kept, as the options save it, is what the next start reads (the
    ''' settings loaded again from the database, then the global settings).
    ''' </summary>
    <Fact>
    Public Sub LogKeepingIsReadAtTheNextStart()
        ' mGlobalProperty is shared by every test in the collection, so its month value is saved
        ' here and restored in Finally.
        Dim lProperty As GlobalProperty = MyHub.mBase.mGlobalProperty
        Dim lMonths As Integer = lProperty.mLogSaveMonth
        Try
            lProperty.mLogSaveMonth = 6
            lProperty.save()
            ' mDBReg is reloaded before lProperty.init, so the 6 read back comes from the stored
            ' settings rather than only from the field set above.
            MyHub.mBase.mDBReg.init()
            lProperty.init()
            Assert.Equal(6, lProperty.mLogSaveMonth)
        Finally
            lProperty.mLogSaveMonth = lMonths
            lProperty.save()
        End Try
    End Sub

    ''' <summary>
    ''' The connection from getNewConnection is used here and in the purge test without Open, so it
    ''' comes back already open on the database the forms use.
    ''' </summary>
    Private Shared Function scalar(pSql As String) As Object
        Using lConnection As SqlClient.SqlConnection = MyHub.mBase.getNewConnection()
            Using lCommand As New SqlClient.SqlCommand(pSql, lConnection)
                Return lCommand.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
