<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetupGuideE
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(18, 16)
        Me.Label3.Text = "建立系统管理员帐号"
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label1.Location = New System.Drawing.Point(20, 55)
        Me.Label1.Size = New System.Drawing.Size(450, 30)
        Me.Label1.Text = "数据库中还没有操作员。请输入第一个岗位及其操作员,该岗位拥有全部权限。"
        Me.LabelxDeptName = New System.Windows.Forms.Label
        Me.LabelxDeptName.AutoSize = True
        Me.LabelxDeptName.Location = New System.Drawing.Point(60, 93)
        Me.LabelxDeptName.Text = "岗位名称:"
        Me.xDeptName = New System.Windows.Forms.TextBox
        Me.xDeptName.Location = New System.Drawing.Point(160, 90)
        Me.xDeptName.Name = "xDeptName"
        Me.xDeptName.Size = New System.Drawing.Size(220, 21)
        Me.xDeptName.TabIndex = 0
        Me.LabelxUserName = New System.Windows.Forms.Label
        Me.LabelxUserName.AutoSize = True
        Me.LabelxUserName.Location = New System.Drawing.Point(60, 128)
        Me.LabelxUserName.Text = "操作员:"
        Me.xUserName = New System.Windows.Forms.TextBox
        Me.xUserName.Location = New System.Drawing.Point(160, 125)
        Me.xUserName.Name = "xUserName"
        Me.xUserName.Size = New System.Drawing.Size(220, 21)
        Me.xUserName.TabIndex = 1
        Me.xUserName.Text = ""
        Me.LabelxPassword = New System.Windows.Forms.Label
        Me.LabelxPassword.AutoSize = True
        Me.LabelxPassword.Location = New System.Drawing.Point(60, 163)
        Me.LabelxPassword.Text = "密码:"
        Me.xPassword = New System.Windows.Forms.TextBox
        Me.xPassword.Location = New System.Drawing.Point(160, 160)
        Me.xPassword.Name = "xPassword"
        Me.xPassword.Size = New System.Drawing.Size(220, 21)
        Me.xPassword.TabIndex = 2
        Me.xPassword.Text = ""
        Me.xPassword.UseSystemPasswordChar = True
        Me.LabelxPassword2 = New System.Windows.Forms.Label
        Me.LabelxPassword2.AutoSize = True
        Me.LabelxPassword2.Location = New System.Drawing.Point(60, 198)
        Me.LabelxPassword2.Text = "确认密码:"
        Me.xPassword2 = New System.Windows.Forms.TextBox
        Me.xPassword2.Location = New System.Drawing.Point(160, 195)
        Me.xPassword2.Name = "xPassword2"
        Me.xPassword2.Size = New System.Drawing.Size(220, 21)
        Me.xPassword2.TabIndex = 3
        Me.xPassword2.Text = ""
        Me.xPassword2.UseSystemPasswordChar = True
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnBack.Location = New System.Drawing.Point(243, 336)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 10
        Me.btnBack.Text = "上一步"
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNext.Location = New System.Drawing.Point(324, 336)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Text = "下一步"
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCancel.Location = New System.Drawing.Point(405, 336)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "取消"
        Me.AcceptButton = Me.btnNext
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(492, 368)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelxDeptName)
        Me.Controls.Add(Me.xDeptName)
        Me.Controls.Add(Me.LabelxUserName)
        Me.Controls.Add(Me.xUserName)
        Me.Controls.Add(Me.LabelxPassword)
        Me.Controls.Add(Me.xPassword)
        Me.Controls.Add(Me.LabelxPassword2)
        Me.Controls.Add(Me.xPassword2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetupGuideE"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统初始化向导 - 操作员"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelxDeptName As System.Windows.Forms.Label
    Friend WithEvents xDeptName As System.Windows.Forms.TextBox
    Friend WithEvents LabelxUserName As System.Windows.Forms.Label
    Friend WithEvents xUserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelxPassword As System.Windows.Forms.Label
    Friend WithEvents xPassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelxPassword2 As System.Windows.Forms.Label
    Friend WithEvents xPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
