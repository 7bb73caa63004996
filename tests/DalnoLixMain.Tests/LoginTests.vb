''' <summary>
''' An operator logs in from the main window's login button (a wrong password is refused),
''' changes the password from the File menu, authorises an action with it, and logs out.
''' </summary>
<Collection("Main")>
Public Class LoginTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub OperatorLogsInChangesPasswordAuthorisesAndLogsOut()
        ' A new operator, m6user in group M6 with the password secret1, is written straight into
        ' the user table. createHashPassword is called after mNewPWD is set and before the insert,
        ' and later in the test the login with secret1 succeeds.
        Using lDA As New MaxUserDA
            Dim lNew As MaxUser = lDA.getEmptyData
            lNew.fGID = Guid.NewGuid
            lNew.OperatorID = "m6user"
            lNew.fUserGroup = "M6"
            lNew.State = StatusEnum.g_eNatural
            lNew.mNewPWD = "secret1"
            lNew.createHashPassword()
            lDA.insert(lNew)
        End Using
        Dim lUser As UserRule = DalnoLix.MyHub.mBase.mUserManager
        ' Tests in the "Main" collection share one program and one user manager, so an operator
        ' left logged in by another test is logged out first. Otherwise the login button below
        ' would log out instead of opening the login form.
        If lUser.isLogin Then lUser.logout(False)
        Dim lMain As FMMain = _Main.mMainForm
        lMain.Show()
        Dim lHelp As String = Nothing
        ' The driver runs this callback on the login form it sees. The first OK uses a wrong
        ' password, so the form stays open and its refusal text can be read from labHelp before
        ' the right password is tried.
        Using lDriver As New FormDriver(Of FrmLogin)(
            Sub(pForm, pCount)
                ctl(Of ComboBox)(pForm, "xUser").Text = "m6user"
                ctl(Of TextBox)(pForm, "txtPassword").Text = "wrong"
                ctl(Of Button)(pForm, "btnOK").PerformClick()
                lHelp = ctl(Of Label)(pForm, "labHelp").Text
                ctl(Of TextBox)(pForm, "txtPassword").Text = "secret1"
                ctl(Of Button)(pForm, "btnOK").PerformClick()
            End Sub)
            click(lMain.xBtnLogin2)
        End Using
        Assert.Equal("用户不存在或密码错误", lHelp)
        Assert.True(lUser.isLogin)
        Assert.Equal("m6user", DalnoLix.MyHub.mBase.mUserName)

        ' The password form takes the old password once and the new one twice. Both new fields
        ' must agree for the change to be made.
        Using lDriver As New FormDriver(Of DlgPassword)(
            Sub(pForm, pCount)
                pForm.txtPws1.Text = "secret1"
                pForm.txtPws2.Text = "secret2"
                pForm.txtPws3.Text = "secret2"
                pForm.OKButton.PerformClick()
            End Sub)
            click(lMain.mnuFileModifyPassword)
        End Using

        ' An action is authorised with the new password only.
        Dim lMessages As New List(Of String)
        ' answerMessages collects the text of every message box. The old password, secret1, is
        ' refused with exactly one message; then secret2 is accepted, so checkPassword returns
        ' True.
        Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of DlgPassword2)(
            Sub(pForm, pCount)
                For Each lPassword As String In {"secret1", "secret2"}
                    ctl(Of TextBox)(pForm, "txtPassword").Text = lPassword
                    ctl(Of Button)(pForm, "OK_Button").PerformClick()
                Next
            End Sub)
            Assert.True(DalnoLix.MyHub.mBase.checkPassword())
        End Using
        Assert.Equal({"密码不正确,无法对执行的操作授权."}, lMessages)

        ' The same button logs out when an operator is logged in.
        click(lMain.xBtnLogin2)
        Assert.False(lUser.isLogin)
        ' login returns an empty string on success. This shows that secret2 is now the stored
        ' password.
        Assert.Equal(String.Empty, lUser.login("m6user", "secret2"))
        lUser.logout(False)
    End Sub
End Class
