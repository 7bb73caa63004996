''' <summary>
''' The menu entries of the main window: each entry opens its form; the message
''' history lists the kept messages, the work shift hands over, exit asks what it may, and the
''' calculator starts.
''' </summary>
<Collection("Main")>
Public Class MainWindowTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub MenuEntriesOpenTheirForms()
        _Main.mMainForm.Show()
        ' loginAs is a fixture helper. Here it logs in m15user of group M15, so every entry is
        ' clicked with an operator logged in.
        _Main.loginAs("m15user", "pw15", "M15")
        ' Clearing history is offered on the database server only (the normal options page sets it).
        DalnoLix.MyHub.mBase.isDBServer = True
        Dim lMain = _Main.mMainForm
        ' Each pair is a menu item and the form type its click must open. They are clicked one at
        ' a time, in this order.
        Dim lEntries As New List(Of Tuple(Of DevComponents.DotNetBar.BaseItem, Type)) From {
            Tuple.Create(CType(lMain.mnu2About, DevComponents.DotNetBar.BaseItem), GetType(DlgAbout)),
            Tuple.Create(CType(lMain.xToolStripMenuItemReg, DevComponents.DotNetBar.BaseItem), GetType(FrmSNView)),
            Tuple.Create(CType(lMain.menuConnectionSetup, DevComponents.DotNetBar.BaseItem), GetType(DlgConnectionConfig)),
            Tuple.Create(CType(lMain.mnu2Log, DevComponents.DotNetBar.BaseItem), GetType(frmLog)),
            Tuple.Create(CType(lMain.menuDBBack, DevComponents.DotNetBar.BaseItem), GetType(FrmDBBack)),
            Tuple.Create(CType(lMain.xSysClearHistory, DevComponents.DotNetBar.BaseItem), GetType(FrmDatabaseSpace)),
            Tuple.Create(CType(lMain.xMenuCommView, DevComponents.DotNetBar.BaseItem), GetType(FrmCommViewBase)),
            Tuple.Create(CType(lMain.mnu2Dept, DevComponents.DotNetBar.BaseItem), GetType(FrmDepart)),
            Tuple.Create(CType(lMain.mnu2Operator, DevComponents.DotNetBar.BaseItem), GetType(FrmOperators)),
            Tuple.Create(CType(lMain.mnu2Provider, DevComponents.DotNetBar.BaseItem), GetType(FrmProvider)),
            Tuple.Create(CType(lMain.mnu2Client, DevComponents.DotNetBar.BaseItem), GetType(FrmCustomer)),
            Tuple.Create(CType(lMain.mnu2Car, DevComponents.DotNetBar.BaseItem), GetType(FrmCarBase)),
            Tuple.Create(CType(lMain.MenuItemTrain, DevComponents.DotNetBar.BaseItem), GetType(FrmTrainBase)),
            Tuple.Create(CType(lMain.mnu2Ship, DevComponents.DotNetBar.BaseItem), GetType(FrmShipBase)),
            Tuple.Create(CType(lMain.mnu2GoodsInfo, DevComponents.DotNetBar.BaseItem), GetType(FrmGoodsBase)),
            Tuple.Create(CType(lMain.xQueryMessage, DevComponents.DotNetBar.BaseItem), GetType(FMMessageHistory)),
            Tuple.Create(CType(lMain.xWorkShift, DevComponents.DotNetBar.BaseItem), GetType(FMWorkShift))}
        Dim lOpened As New List(Of Type)
        ' The driver is typed for any Form, so it sees every window that opens. Each one except
        ' the main window is recorded by its type and closed at once, so no window is left over
        ' when the next item is clicked.
        Using lDriver As New FormDriver(Of Form)(
            Sub(pForm, pCount)
                ' The main window passes through the driver too. It is skipped so that it is not
                ' closed.
                If pForm Is lMain Then Return
                lOpened.Add(pForm.GetType)
                pForm.Close()
            End Sub)
            For Each lEntry In lEntries
                ' RaiseClick runs the item's click handling directly; no mouse or screen position
                ' is involved.
                lEntry.Item1.RaiseClick()
                ' A window that is not a dialog (the communication monitor) is found on the next ticks.
                Dim lEnd As Date = Date.Now.AddSeconds(3)
                ' The loop stops as soon as the expected type has been recorded. A form already
                ' caught while RaiseClick ran ends it at once, with no wait.
                Do While Not lOpened.Contains(lEntry.Item2) AndAlso Date.Now < lEnd
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
                ' Contains is used rather than the last recorded type, so a form opened before the
                ' expected one does not fail the test. A missing form fails once the 3 s have
                ' passed.
                Assert.Contains(lEntry.Item2, lOpened)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MessageHistoryListsTheKeptMessagesNewestFirst()
        _Main.mMainForm.Show()
        _Main.loginAs("m15user", "pw15", "M15")
        ' The warning is added after the common message, so it is the newer of the two and heads a
        ' list sorted newest first.
        DalnoLix.MyHub.mBase.mMessageCenter.addMessage("first tank message", Contracts.Base.EMMessageStatus.common)
        DalnoLix.MyHub.mBase.mMessageCenter.addMessage("second pump message", Contracts.Base.EMMessageStatus.warning)
        Dim lSeen As New List(Of String())
        Using lDriver As New FormDriver(Of FMMessageHistory)(
            Sub(pForm, pCount)
                Dim lGrid As DataGridView = ctl(Of DataGridView)(pForm, "xGrid")
                ' This is a function, not a list, so each call reads the grid as it is at that
                ' moment, for example after the filter changes. Each row becomes "status|message"
                ' from cells 1 and 2; cell 0 is the time column, as the header check shows.
                Dim lRows = Function() lGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & "|" & CStr(r.Cells(2).Value)).ToArray
                ' The first entry holds the window caption and the column headers, joined as one
                ' text.
                lSeen.Add({pForm.Text & ": " & String.Join(",", lGrid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))})
                lSeen.Add(lRows())
                ' The filter typed in.
                ctl(Of TextBox)(pForm, "xFilter").Text = "tank message"
                ' "tank message" occurs only in "first tank message", so after the filter just
                ' that row is expected.
                lSeen.Add(lRows())
                click(ctl(Of Button)(pForm, "xClose"))
            End Sub)
            click(_Main.mMainForm.xQueryMessage)
            ' A count of 1 means the click opened the history window exactly once.
            Assert.Equal(1, lDriver.mCount)
        End Using
        Assert.Equal("消息查询: 时间,状态,消息", lSeen(0)(0))
        ' Take(2) compares only the two newest rows, because the history may also hold messages
        ' from the start or from other tests. The warning's status text comes before the common
        ' one.
        Assert.Equal({"警告|second pump message", "一般|first tank message"}, lSeen(1).Take(2))
        Assert.Equal({"一般|first tank message"}, lSeen(2))
    End Sub

    ''' <summary>
    ''' The operator on duty hands the shift over to the next one, who logs in from the work-shift
    ''' window.
    ''' </summary>
    <Fact>
    Public Sub WorkShiftIsHandedOverToTheNextOperator()
        _Main.mMainForm.Show()
        Dim lUser = DalnoLix.MyHub.mBase.mUserManager
        ' Any operator left logged in is logged out first, so the hand-over starts from m15user
        ' alone.
        If lUser.isLogin Then lUser.logout(False)
        _Main.loginAs("m15user", "pw15", "M15")
        ' The second operator is created only once. Later runs on the same database find it by
        ' name.
        If New MaxUserDA().getUserByName("m15next") Is Nothing Then addOperator("m15next", "pw16", "M15")
        Dim lTexts As New List(Of String)
        Try
            ' Two drivers are active together: one drives the work-shift window, and the other
            ' fills in the login form with m15next when that form opens during the hand-over.
            Using lLogin As New FormDriver(Of FrmLogin)(
                    Sub(pForm, pCount)
                        ctl(Of ComboBox)(pForm, "xUser").Text = "m15next"
                        ctl(Of TextBox)(pForm, "txtPassword").Text = "pw16"
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub),
                  lDriver As New FormDriver(Of FMWorkShift)(
                    Sub(pForm, pCount)
                        lTexts.Add(pForm.Text)
                        lTexts.Add(ctl(Of Label)(pForm, "xOnDuty").Text)
                        click(ctl(Of Button)(pForm, "xHandOver"))
                        lTexts.Add(ctl(Of Label)(pForm, "xOnDuty").Text)
                        click(ctl(Of Button)(pForm, "xClose"))
                    End Sub)
                click(_Main.mMainForm.xWorkShift)
                ' Exactly one login form opens during the whole click.
                Assert.Equal(1, lLogin.mCount)
            End Using
            ' The caption, then the on-duty label before and after the hand-over.
            Assert.Equal({"交接班", "当班操作员：m15user", "当班操作员：m15next"}, lTexts)
            Assert.Equal("m15next", DalnoLix.MyHub.mBase.mUserName)
        Finally
            ' m15next is logged out whatever the outcome, so later tests find no one logged in.
            lUser.logout(False)
        End Try
    End Sub

    ''' <summary>
    ''' Exit from the menu: confirmed by an operator whose position has every right, with right
    ''' checking off and on (answered No here, so the window stays); refused while the database is
    ''' busy; closed to an operator whose position lacks the exit right, whose close of the window is
    ''' refused too.
    ''' </summary>
    <Fact>
    Public Sub ExitIsConfirmedForAnOperatorWhoMayExit()
        Dim lMain = _Main.mMainForm
        lMain.Show()
        ' Both positions and both operators are created together, and only when m15all is missing,
        ' so finding m15all means the rest already exist.
        If New MaxUserDA().getUserByName("m15all") Is Nothing Then
            ' The default right definition is loaded only when it has not been loaded yet.
            If UserRight.mDefaultRightDefine Is Nothing Then UserRight.initDefaultRightDefine()
            ' This position is granted every SSN attribute found anywhere in the default right
            ' definition.
            addDepartment("全权M15", UserRight.mDefaultRightDefine.SelectNodes("//*[@SSN]").Cast(Of Xml.XmlElement).Select(Function(n) n.GetAttribute("SSN")).ToArray)
            ' This position holds only these two keys; the check below, where the exit item
            ' becomes disabled, shows that they do not include exit.
            addDepartment("无退出M15", {"DalnoLix.Main", "DalnoLix.Main.System"})
            addOperator("m15all", "pw", "全权M15")
            addOperator("m15stay", "pw", "无退出M15")
        End If
        Dim lUser = DalnoLix.MyHub.mBase.mUserManager
        ' The connection's busy state is saved so it can be put back, both inside the test and in
        ' Finally.
        Dim lBusy = DalnoLix.MyHub.mBase.mConnectionBusy
        Dim lTexts As New List(Of String)
        Try
            ' Every message box is answered No, so the exit confirmation is declined and the
            ' program keeps running for the next step.
            Using lBoxes = answerMessages(lTexts, DialogResult.No)
                ' Exit is tried with right checking off and then on. Each pass adds one
                ' confirmation text, giving the first two expected messages.
                For Each lCheck In {False, True}
                    DalnoLix.MyHub.mBase.mGlobalProperty.mNeedCheckRight = lCheck
                    Assert.Equal(String.Empty, lUser.login("m15all", "pw"))
                    ' Pending window messages are processed after the login and before the menu
                    ' item is clicked.
                    Application.DoEvents()
                    click(lMain.mnu2Exit)
                Next
                ' While a backup is running, exit is refused with the busy message and no
                ' confirmation is asked.
                DalnoLix.MyHub.mBase.mConnectionBusy = DalnoLix.Entity.EMConnectionBusy.backup
                click(lMain.mnu2Exit)
                DalnoLix.MyHub.mBase.mConnectionBusy = lBusy
                Assert.Equal(String.Empty, lUser.login("m15stay", "pw"))
                ' This waits until the main window has disabled its exit item for m15stay.
                Assert.True(waitFor(Function() Not lMain.mnu2Exit.Enabled, 5))
                ' This close is refused: the no-exit-right message is recorded, and the window is
                ' checked to still be visible after the block.
                lMain.Close()
            End Using
            Assert.True(lMain.Visible)
        Finally
            ' The busy state and right checking are put back even if an assertion failed, because
            ' the program is shared with other tests.
            DalnoLix.MyHub.mBase.mConnectionBusy = lBusy
            DalnoLix.MyHub.mBase.mGlobalProperty.mNeedCheckRight = False
            lUser.logout(False)
        End Try
        ' The order is fixed: two confirmations, the busy refusal, then the refusal for the
        ' missing exit right.
        Assert.Equal({"确定要退出系统吗？", "确定要退出系统吗？", "数据库正忙,请稍后再关闭系统.", "您没有退出系统的权限"}, lTexts)
    End Sub

    ''' <summary>
    ''' The calculator item starts the system calculator (its stand-in, out/Calc.exe) from the
    ''' program's working folder, as the program runs.
    ''' </summary>
    <Fact>
    Public Sub CalculatorItemStartsTheCalculator()
        _Main.mMainForm.Show()
        _Main.loginAs("m15user", "pw15", "M15")
        Dim lFolder As String = IO.Directory.GetCurrentDirectory()
        ' Calculator processes that are already children of this test are noted, so only the one
        ' started by the click is counted.
        Dim lBefore = childrenRunning("Calc.exe")
        ' The working folder points at out, where the calculator is found, only while the click
        ' runs; Finally restores it.
        IO.Directory.SetCurrentDirectory(IO.Path.Combine(_Main.mRoot, "out"))
        Try
            click(_Main.mMainForm.xCalcTool)
        Finally
            IO.Directory.SetCurrentDirectory(lFolder)
        End Try
        Dim lStarted As List(Of Integer) = Nothing
        ' The function is retried until exactly one new child is running, giving up at the limit
        ' passed as 10. Its process id is kept in lStarted.
        Assert.True(waitFor(Function()
                                lStarted = childrenRunning("Calc.exe").Except(lBefore).ToList
                                Return lStarted.Count = 1
                            End Function, 10))
        ' Still running a while later: its window stays open.
        Threading.Thread.Sleep(2000)
        ' The calculator is killed so it does not outlive the test.
        Using lCalc = Process.GetProcessById(lStarted(0))
            Assert.False(lCalc.HasExited)
            lCalc.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub LostLinkStaysShownOnTheStatusBar()
        ' The status-bar item is built on its own, outside the main window. No login is needed.
        Using lItem As New CommunicationInfoItem("xCommTest", "Test")
            lItem.showDisconnect(DalnoLix.ShareModule.EMCommChannelType.main)
            ' The item's timer puts back its idle icon 1 to 1.5 s after the last change.
            Dim lEnd As Date = Date.Now.AddSeconds(2)
            Do While Date.Now < lEnd
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            ' The shown image is copied into a Bitmap so GetPixel can be used on it. It is then
            ' compared with the disconnect resource, first by size and then pixel by pixel.
            Using lExpected = Global.DalnoLix.Main.My.Resources.Resources.rComm_Disconnect_16, lShown As New Drawing.Bitmap(lItem.Image)
                Assert.Equal(lExpected.Size, lShown.Size)
                For lX As Integer = 0 To lShown.Width - 1
                    For lY As Integer = 0 To lShown.Height - 1
                        Assert.Equal(lExpected.GetPixel(lX, lY), lShown.GetPixel(lX, lY))
                    Next
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The processes that this test process started whose command line names the program.
    ''' </summary>
    Private Shared Function childrenRunning(pProgram As String) As List(Of Integer)
        ' The id is kept as text so it can be compared directly with the parent field read from
        ' the stat file.
        Dim lOwn As String = Process.GetCurrentProcess.Id.ToString
        Dim lFound As New List(Of Integer)
        ' On Linux, /proc holds one folder per process, named by its id. Entries whose names are
        ' not numbers are skipped.
        For Each lDir In IO.Directory.GetDirectories("/proc")
            Dim lId As Integer
            If Not Integer.TryParse(IO.Path.GetFileName(lDir), lId) Then Continue For
            ' A process can end between listing and reading; the IOException that causes is
            ' ignored, and that entry is skipped.
            Try
                Dim lStat As String = IO.File.ReadAllText(IO.Path.Combine(lDir, "stat"))
                ' The command name in stat is in parentheses and may contain spaces, so fields are
                ' split after the last ")". For example, "123 (my prog) S 456 ..." gives "S 456
                ' ...", where field 1 is the parent id, 456.
                Dim lParent As String = lStat.Substring(lStat.LastIndexOf(")"c) + 2).Split(" "c)(1)
                ' cmdline holds the program and its arguments separated by NUL characters;
                ' Contains finds the name anywhere in it.
                If lParent = lOwn AndAlso IO.File.ReadAllText(IO.Path.Combine(lDir, "cmdline")).Contains(pProgram) Then lFound.Add(lId)
            Catch ex As IO.IOException
            End Try
        Next
        Return lFound
    End Function
End Class
