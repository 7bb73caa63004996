''' <summary>
''' Asks for the current user's password to authorize an action, checking it with
''' MyHub.mBase.user.ComparePwd. A match closes the dialog with OK. Each miss shows a message and
''' leaves the dialog open for another try, until the third miss closes it with Cancel. showInfo
''' sets the prompt text, and the dialog opens at the mouse pointer.
''' </summary>
Public Class DlgPassword2
    ''' <summary>
    ''' Counts wrong entries for the life of this instance, so a reused instance keeps earlier
    ''' failures.
    ''' </summary>
    Private mPasswordCount As Integer = 0
    ''' <summary>
    ''' Set by callers that want the password asked every time; this dialog asks every time anyway.
    ''' </summary>
    Public mDisableOnlyOneCheck As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '验密码
        If Not MyHub.mBase.user.ComparePwd(txtPassword.Text) Then
            MsgBox("密码不正确,无法对执行的操作授权.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            mPasswordCount += 1
            ' After misses one and two the dialog stays open, and the third raises the count to 3
            ' and cancels.
            If mPasswordCount >= 3 Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Public Sub showInfo(ByVal pInfo As String)
        xHelp.Text = pInfo
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DlgPassword2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus is set again here because a Focus call during Load may not take effect before the
        ' form is shown.
        txtPassword.Focus()
    End Sub

    Private Sub DlgPassword2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = Cursor.Position
        txtPassword.Focus()
    End Sub
End Class
