''' <summary>
''' Work shift: shows the operator on duty and hands the shift over. Handing over logs the operator
''' off (the user manager's work shift raises eOff) and opens the login for the next one (eOn).
''' </summary>
Public Class FMWorkShift
    Inherits DevComponents.DotNetBar.OfficeForm

    Private ReadOnly xOnDuty As New Label With {.Name = "xOnDuty", .Dock = DockStyle.Top, .Height = 48, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents xHandOver As New Button With {.Name = "xHandOver", .Text = "交班", .Dock = DockStyle.Bottom}
    Private WithEvents xClose As New Button With {.Name = "xClose", .Text = "关闭", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "交接班"
        Me.Size = New Size(360, 180)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(xOnDuty)
        Me.Controls.Add(xHandOver)
        Me.Controls.Add(xClose)
        Me.CancelButton = xClose
    End Sub

    Private Sub FMWorkShift_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        showOnDuty()
    End Sub

    Private Sub showOnDuty()
        If mBase IsNot Nothing AndAlso mBase.mUserManager IsNot Nothing AndAlso mBase.mUserManager.isLogin Then
            xOnDuty.Text = "当班操作员：" & mBase.mUserName
        Else
            xOnDuty.Text = "无当班操作员"
        End If
    End Sub

    Private Sub xHandOver_Click(sender As Object, e As EventArgs) Handles xHandOver.Click
        If mBase.mUserManager.isLogin Then mBase.mUserManager.logout(False)
        mBase.userLogin(Me)
        showOnDuty()
    End Sub

End Class
