' Borderless login dialog. Load fills the user list with operator IDs from MaxUser rows whose
' State is g_eNatural, then restores the last saved name. Login disables the buttons and treats an
' empty error string from MyHub.mBase.user.login as success: it saves the user code and closes
' with OK. The mouse handlers share an offset and a flag to drag the form.
Imports Lorvinix.DBProxy

Public Class FrmLogin

    Dim myxTimer As New HelpLabelProxy

    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf FrmLogin_MouseDown
    End Sub

    ''' <summary>
    ''' 用户登陆
    ''' </summary>
    ''' <param name="pUserName">用户名</param>
    ''' <param name="pPassword">密码</param>
    Private Sub Login(ByVal pUserName As String, ByVal pPassword As String)

        Try

            Me.btnOK.Enabled = False
            Me.btnCancel.Enabled = False

            Me.labHelp.Text = "正在登陆..."
            ' Lets the status text repaint before the login call blocks the UI thread.
            Application.DoEvents()

            ' Only the user name is trimmed; the password is passed exactly as typed.
            Dim lError As String = MyHub.mBase.user.login(Trim(pUserName), pPassword)
            If lError.Length = 0 Then
                ' Stores the code held by the user object after login, not the typed text, so the
                ' next Load shows that code.
                SaveUser(MyHub.mBase.user.code)


                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' The form stays open, so the user can correct the input and retry.
                Me.labHelp.Text = lError
            End If

        Finally

            ' Runs on success, failure or exception, so the buttons are never left disabled.
            Me.btnOK.Enabled = True
            Me.btnCancel.Enabled = True


        End Try


    End Sub

    Private Sub SaveUser(ByVal sName As String)

        MyHub.mBase.mLocalRegister.setValue("UserName", sName)

    End Sub

    Private Function GetUser() As String

        ' With nothing stored, the user box stays empty, and Activated then focuses it.
        Return CStr(MyHub.mBase.mLocalRegister.getValue("UserName", ""))

    End Function


    ''' <summary>
    ''' 登陆事件
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Login(Me.xUser.Text, Me.txtPassword.Text)

    End Sub

    ''' <summary>
    ''' 取消登陆
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' 根据登陆窗口的状态将注意力转向用户名或者密码
    ''' </summary>
    Private Sub FrmLogin_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Either typed text or a selected entry counts as a user name being present.
        If Me.xUser.Text.Length > 0 OrElse Me.xUser.SelectedIndex >= 0 Then
            Me.txtPassword.Focus()
        Else
            Me.xUser.Focus()
        End If

    End Sub

    ''' <summary>
    ''' 窗体初始化
    ''' </summary>
    Private Sub FrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.labHelp.Text = "请输入帐号和密码..."

        Using dal As New MaxUserDA

            dal.mCondition.State = StatusEnum.g_eNatural

            ' The list is filtered by the State condition set on the line above.
            Dim list As List(Of MaxUser) = dal.mFunctions.getListByCondition("State")
            For Each item As MaxUser In list
                Me.xUser.Items.Add(item.OperatorID)
            Next
        End Using

        ' Set after the items are added, so a saved name can match an existing entry.
        Me.xUser.Text = GetUser()


    End Sub



    Private _RegionPoints As New List(Of Point)

    Private _FormOffset As Point
    Private _IsMouseDown As Boolean = False

    ''' <summary>
    ''' A left press on the borderless form starts dragging it; the offset keeps the form where it
    ''' was grabbed.
    ''' </summary>
    Private Sub FrmLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Pressing at client point (30,10) gives offset (-30,-10). A cursor at screen
            ' (500,300) then puts the form at (470,290), keeping the grab point under the cursor.
            _FormOffset = New Point(-e.X, -e.Y)
            _IsMouseDown = True
        End If
    End Sub

    Private Sub FrmLogin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If _IsMouseDown = True Then
            Dim location As Point = Control.MousePosition

            '设置窗体的位置  
            '只要去掉这行代码，窗体就不可拖动  
            location.Offset(_FormOffset)
            Me.Location = location
        End If
    End Sub
    Private Sub FrmLogin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Releasing the left button ends the drag, and MouseMove stops moving the form.
            _IsMouseDown = False
        End If
    End Sub

End Class
