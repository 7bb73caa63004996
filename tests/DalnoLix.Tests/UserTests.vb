''' <summary>
''' Operators, through the operator form; the operators who log in to use it are entered through
''' the framework's data access (positions and rights: the main window's tests).
''' </summary>
<Collection("Base")>
Public Class UserTests

    ''' <summary>
    ''' Used for direct queries on the test database, such as counting the extension rows left after
    ''' the delete.
    ''' </summary>
    Private ReadOnly _Base As BaseFixture

    Public Sub New(pBase As BaseFixture)
        _Base = pBase
    End Sub

    <Fact>
    Public Sub OperatorIsAddedModifiedAndDeletedInTheOperatorForm()
        addDepartment("班组M7", {})
        addOperator("m7admin", "pw", "班组M7")
        ' login returns an empty string on success and a message otherwise, as the
        ' disabled-account check further down shows.
        Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7admin", "pw"))
        Dim lMessages As New List(Of String)
        ' The shared licence object is changed in place, so its operator count is saved here and
        ' restored in Finally.
        Dim lLicence As SNData = MyHub.mBase.mSNControler.mSNData
        Dim lLicensed As Integer = lLicence.userNumber
        Try
            Using lForm As New FrmOperators, lBoxes = answerMessages(lMessages)
                lForm.Show()
                Application.DoEvents()
                Dim lBar As DevComponents.DotNetBar.RibbonBar = ctl(Of DevComponents.DotNetBar.RibbonBar)(lForm, "xRibbonBar1")
                Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "xDataGridView")
                ' The licence's number of operators is reached: no new one. One more: the user adds one.
                Using lDriver As New FormDriver(Of FrmOperatorsModify)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "OperatorIDTextBox").Text = "m7user"
                        ctl(Of TextBox)(pForm, "OperatorPWDTextBox").Text = "pw7"
                        Dim lGroup As ComboBox = ctl(Of ComboBox)(pForm, "xUserGroup")
                        lGroup.SelectedIndex = lGroup.FindStringExact("班组M7")
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    ' With the licensed count equal to the rows already listed, Add refuses: the
                    ' modify dialog never opens, and the licence message becomes the first
                    ' recorded message.
                    lLicence.userNumber = lGrid.Rows.Count
                    click(lBar.Items("xAdd"))
                    Assert.Equal(0, lDriver.mCount)
                    ' One free slot lets Add open the dialog once, which creates m7user in group
                    ' 班组M7.
                    lLicence.userNumber = lGrid.Rows.Count + 1
                    click(lBar.Items("xAdd"))
                    Assert.Equal(1, lDriver.mCount)
                End Using
                Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7user", "pw7"))
                Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7admin", "pw"))
                ' The operator is chosen in the list, given a phone number and stopped.
                Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, MaxUser).OperatorID = "m7user")
                ' Making a visible cell current selects m7user's row, so xModify opens that
                ' operator.
                lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Using lDriver As New FormDriver(Of FrmOperatorsModify)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "xPhone").Text = "13800000000"
                        Dim lState As ComboBox = ctl(Of ComboBox)(pForm, "cmbstate")
                        ' The invalid state stops the account, which is why m7user's next login
                        ' returns the disabled message.
                        lState.SelectedIndex = lState.FindStringExact(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid))
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    click(lBar.Items("xModify"))
                End Using
                Assert.Equal("用户帐户已禁用", MyHub.mBase.mUserManager.login("m7user", "pw7"))
                Assert.Equal("13800000000", New MaxUserDA().getUserByName("m7user").fPhone)
                ' The GID is read from the bound item before deleting, as the extension table is
                ' checked by it afterwards.
                Dim lGID As Guid = CType(lRow.DataBoundItem, MaxUser).fGID
                ' A stopped operator may be deleted, once the user confirms it.
                click(lBar.Items("xDelete"))
                Assert.Null(New MaxUserDA().getUserByName("m7user"))
                ' Deleting removes both the operator and its Base_Operators_Extend row.
                Assert.Equal(0, CInt(_Base.scalar("SELECT COUNT(*) FROM Base_Operators_Extend WHERE fGID = @p0", lGID)))
                lForm.Close()
            End Using
        Finally
            ' The licence count and the login are restored so later tests in the collection start
            ' from the same state.
            lLicence.userNumber = lLicensed
            MyHub.mBase.mUserManager.Logout(False)
        End Try
        ' Exactly two messages are expected: the licence limit and the delete confirmation, which
        ' was answered so that the delete went ahead.
        Assert.Equal(2, lMessages.Count)
        Assert.StartsWith("您的软件授权用户数为", lMessages(0))
        Assert.StartsWith("确定要删除操作员：m7user", lMessages(1))
    End Sub
End Class
