''' <summary>
''' Collects the old password and a new password typed twice, and hands them back through
''' OldPassword and NewPassword. The three text boxes decide whether OK is enabled. The OK handler
''' trims all entries and requires the two new entries to match exactly. It asks for confirmation
''' before accepting an empty new password, and only then closes with DialogResult.OK.
''' </summary>
Public Class DlgPassword

    Private Sub CancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private m_sOldPws As String
    Private m_sNewPws As String

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Stored before any check, so OldPassword changes even on an attempt that is rejected
        ' below.
        m_sOldPws = Trim(txtPws1.Text)
        Dim sp2 As String = Trim(txtPws2.Text)
        Dim sp3 As String = Trim(txtPws3.Text)

        ' Binary comparison is case-sensitive, so "Abc" does not match "abc".
        If StrComp(sp2, sp3, CompareMethod.Binary) <> 0 Then
            labHelp.Text = "二次输入不一致，请重新输入."
            txtPws2.Focus()
            Exit Sub
        End If

        '//空密码警告
        If sp2 = "" Then
            ' OK is enabled only when all three boxes hold text, so this case arises when the
            ' entries were only spaces and trimming emptied them.
            If MsgBox("真的不需要密码吗，这样将很不安全", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' NewPassword stays unset until an attempt passes both checks.
                m_sNewPws = sp2
            Else
                txtPws2.Focus()
                Exit Sub
            End If
        Else
            m_sNewPws = sp2
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Public ReadOnly Property OldPassword() As String
        Get
            Return m_sOldPws
        End Get
    End Property

    Public ReadOnly Property NewPassword() As String
        Get
            Return m_sNewPws
        End Get
    End Property

    Private Sub txtPws1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPws1.TextChanged, txtPws2.TextChanged, txtPws3.TextChanged
        ' OK is disabled first, so it stays off while the form is hidden, for example when text is
        ' filled in before showing.
        OKButton.Enabled = False
        If Not Me.Visible Then Exit Sub
        ' Raw lengths are tested here, so spaces count and enable OK.
        If txtPws1.Text.Length > 0 And txtPws2.Text.Length > 0 And txtPws3.Text.Length > 0 Then OKButton.Enabled = True


    End Sub

    Private Sub DlgPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
