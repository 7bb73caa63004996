''' <summary>
''' Lets the user pick where the registration code comes from: the dongle, a file, or typed input.
''' On load it shows info in red, if it has text, and fills the text box from snControler.mSNData.
''' Both info and snControler must be set before the form is shown, because Load reads info.Length
''' and snControler.mSNData. Checkbox and text changes switch the OK button on or off. OK checks the
''' chosen source, stores the text in regCode and closes with DialogResult.OK.
''' </summary>
Public Class FrmSN

    Public regCode As String
    Public info As String
    Friend snControler As SNControler
    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.xFromFile.Checked Then
            ' Only checks that sn.dat exists in the startup folder. The file is not read here.
            If Not IO.File.Exists(Application.StartupPath & "\sn.dat") Then
                MsgBox("授权码文件不存在", , mBase.appTitle)
                Return
            End If

        ElseIf Me.xFromInput.Checked Then
            If Me.txtRegCode.Text.Trim.Length = 0 Then
                MsgBox("请输入正确的注册码", , mBase.appTitle)
                Return
            End If
        End If
        ' regCode is always taken from the text box, whatever source is checked. For the dongle or
        ' file it may hold prefilled or empty text.
        regCode = Me.txtRegCode.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub valueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xFromFile.CheckedChanged, xFromDog.CheckedChanged, txtRegCode.TextChanged
        Call checkControl(sender, True)
    End Sub
    ''' <summary>
    ''' OK is disabled first. With pIsChanged False, as on load, it stays disabled until a change
    ''' event calls this again.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal pIsChanged As Boolean)

        Me.btnOK.Enabled = False
        If Not pIsChanged Then Return
        If xFromDog.Checked = True Then
            Me.btnOK.Enabled = True

        ElseIf xFromFile.Checked = True Then
            Me.btnOK.Enabled = True
        Else
            ' Typed-input mode enables OK only when the text is not all whitespace.
            Me.btnOK.Enabled = txtRegCode.Text.Trim.Length > 0
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmSN_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Me.info.Length > 0 Then
            Me.labHelp.Text = Me.info
            Me.labHelp.ForeColor = Color.Red
        End If
        If snControler.mSNData IsNot Nothing Then
            Me.txtRegCode.Text = snControler.mSNData.sn
        End If
        checkControl(Me, False)
    End Sub

    Private Sub xReadFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xReadFile.Click
        If xOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the text box with the whole file content.
            txtRegCode.Text = My.Computer.FileSystem.ReadAllText(xOpenFile.FileName)
        End If
    End Sub

    Private Sub xFromInput_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xFromInput.CheckedChanged
        xReadFile.Enabled = xFromInput.Checked
        txtRegCode.Enabled = xFromInput.Checked
        ' Forwards to valueChanged because xFromInput is not in its Handles list.
        Call valueChanged(sender, System.EventArgs.Empty)
    End Sub
End Class
