<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSNView
    Inherits MaxFormBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xButtonModify = New System.Windows.Forms.Button
        Me.txtSN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtAuth = New System.Windows.Forms.TextBox
        Me.txtEndTime = New System.Windows.Forms.TextBox
        Me.txtUserNumber = New System.Windows.Forms.TextBox
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.xTextBoxMac = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xButtonModify
        '
        Me.xButtonModify.Location = New System.Drawing.Point(392, 11)
        Me.xButtonModify.Name = "xButtonModify"
        Me.xButtonModify.Size = New System.Drawing.Size(75, 23)
        Me.xButtonModify.TabIndex = 27
        Me.xButtonModify.Text = "更改"
        Me.xButtonModify.UseVisualStyleBackColor = True
        '
        'txtSN
        '
        Me.txtSN.AcceptsReturn = True
        Me.txtSN.BackColor = System.Drawing.SystemColors.Control
        Me.txtSN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSN.Location = New System.Drawing.Point(96, 12)
        Me.txtSN.MaxLength = 0
        Me.txtSN.Name = "txtSN"
        Me.txtSN.ReadOnly = True
        Me.txtSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSN.Size = New System.Drawing.Size(295, 21)
        Me.txtSN.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "注 册 号："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAuth)
        Me.GroupBox2.Controls.Add(Me.txtEndTime)
        Me.GroupBox2.Controls.Add(Me.txtUserNumber)
        Me.GroupBox2.Controls.Add(Me.txtUserID)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(473, 155)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "软件授权信息"
        '
        'txtAuth
        '
        Me.txtAuth.Location = New System.Drawing.Point(120, 83)
        Me.txtAuth.Name = "txtAuth"
        Me.txtAuth.ReadOnly = True
        Me.txtAuth.Size = New System.Drawing.Size(181, 21)
        Me.txtAuth.TabIndex = 9
        '
        'txtEndTime
        '
        Me.txtEndTime.Location = New System.Drawing.Point(120, 113)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.ReadOnly = True
        Me.txtEndTime.Size = New System.Drawing.Size(181, 21)
        Me.txtEndTime.TabIndex = 8
        '
        'txtUserNumber
        '
        Me.txtUserNumber.Location = New System.Drawing.Point(120, 51)
        Me.txtUserNumber.Name = "txtUserNumber"
        Me.txtUserNumber.ReadOnly = True
        Me.txtUserNumber.Size = New System.Drawing.Size(181, 21)
        Me.txtUserNumber.TabIndex = 6
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(120, 22)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.ReadOnly = True
        Me.txtUserID.Size = New System.Drawing.Size(181, 21)
        Me.txtUserID.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(41, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "授权状况:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(41, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "到期时间:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "用户数:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "用户ID:"
        '
        'xTextBoxMac
        '
        Me.xTextBoxMac.Location = New System.Drawing.Point(96, 210)
        Me.xTextBoxMac.Name = "xTextBoxMac"
        Me.xTextBoxMac.ReadOnly = True
        Me.xTextBoxMac.Size = New System.Drawing.Size(181, 21)
        Me.xTextBoxMac.TabIndex = 11
        Me.xTextBoxMac.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "注册种子："
        Me.Label3.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(369, 204)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 28
        Me.cmdOK.Text = "确定(&Y)"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'FrmSNView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 236)
        Me.Controls.Add(Me.xTextBoxMac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.xButtonModify)
        Me.Controls.Add(Me.txtSN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSNView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "注册码"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xButtonModify As System.Windows.Forms.Button
    Public WithEvents txtSN As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAuth As System.Windows.Forms.TextBox
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtUserNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents xTextBoxMac As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
