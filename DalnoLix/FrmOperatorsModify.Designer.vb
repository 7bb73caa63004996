<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOperatorsModify
    Inherits MaxFormBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。   
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OperatorIDTextBox = New System.Windows.Forms.TextBox()
        Me.OperatorPWDTextBox = New System.Windows.Forms.TextBox()
        Me.RemarkTextBox = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmbstate = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xUserGroup = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xPhone = New System.Windows.Forms.TextBox()
        Me.xInfo = New DevComponents.DotNetBar.LabelX()
        Dim OperatorIDLabel As System.Windows.Forms.Label
        Dim OperatorPWDLabel As System.Windows.Forms.Label
        Dim StateLabel As System.Windows.Forms.Label
        Dim RemarkLabel As System.Windows.Forms.Label
        OperatorIDLabel = New System.Windows.Forms.Label()
        OperatorPWDLabel = New System.Windows.Forms.Label()
        StateLabel = New System.Windows.Forms.Label()
        RemarkLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OperatorIDLabel
        '
        OperatorIDLabel.AutoSize = True
        OperatorIDLabel.Location = New System.Drawing.Point(14, 9)
        OperatorIDLabel.Name = "OperatorIDLabel"
        OperatorIDLabel.Size = New System.Drawing.Size(71, 12)
        OperatorIDLabel.TabIndex = 1
        OperatorIDLabel.Text = "操作员帐号:"
        '
        'OperatorPWDLabel
        '
        OperatorPWDLabel.AutoSize = True
        OperatorPWDLabel.Location = New System.Drawing.Point(14, 40)
        OperatorPWDLabel.Name = "OperatorPWDLabel"
        OperatorPWDLabel.Size = New System.Drawing.Size(71, 12)
        OperatorPWDLabel.TabIndex = 3
        OperatorPWDLabel.Text = "操作员密码:"
        '
        'StateLabel
        '
        StateLabel.AutoSize = True
        StateLabel.Location = New System.Drawing.Point(14, 141)
        StateLabel.Name = "StateLabel"
        StateLabel.Size = New System.Drawing.Size(35, 12)
        StateLabel.TabIndex = 11
        StateLabel.Text = "状态:"
        '
        'RemarkLabel
        '
        RemarkLabel.AutoSize = True
        RemarkLabel.Location = New System.Drawing.Point(14, 172)
        RemarkLabel.Name = "RemarkLabel"
        RemarkLabel.Size = New System.Drawing.Size(35, 12)
        RemarkLabel.TabIndex = 13
        RemarkLabel.Text = "备注:"
        '
        'OperatorIDTextBox
        '
        Me.OperatorIDTextBox.Location = New System.Drawing.Point(101, 5)
        Me.OperatorIDTextBox.Name = "OperatorIDTextBox"
        Me.OperatorIDTextBox.Size = New System.Drawing.Size(167, 21)
        Me.OperatorIDTextBox.TabIndex = 2
        '
        'OperatorPWDTextBox
        '
        Me.OperatorPWDTextBox.Location = New System.Drawing.Point(101, 36)
        Me.OperatorPWDTextBox.Name = "OperatorPWDTextBox"
        Me.OperatorPWDTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.OperatorPWDTextBox.Size = New System.Drawing.Size(127, 21)
        Me.OperatorPWDTextBox.TabIndex = 4
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.Location = New System.Drawing.Point(101, 168)
        Me.RemarkTextBox.Name = "RemarkTextBox"
        Me.RemarkTextBox.Size = New System.Drawing.Size(200, 21)
        Me.RemarkTextBox.TabIndex = 14
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(134, 201)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 32)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(215, 201)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 32)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmbstate
        '
        Me.cmbstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate.FormattingEnabled = True
        Me.cmbstate.Location = New System.Drawing.Point(101, 137)
        Me.cmbstate.Name = "cmbstate"
        Me.cmbstate.Size = New System.Drawing.Size(142, 20)
        Me.cmbstate.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "岗位/用户组"
        '
        'xUserGroup
        '
        Me.xUserGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xUserGroup.FormattingEnabled = True
        Me.xUserGroup.Location = New System.Drawing.Point(101, 106)
        Me.xUserGroup.Name = "xUserGroup"
        Me.xUserGroup.Size = New System.Drawing.Size(167, 20)
        Me.xUserGroup.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "手机"
        '
        'xPhone
        '
        Me.xPhone.Location = New System.Drawing.Point(101, 69)
        Me.xPhone.MaxLength = 20
        Me.xPhone.Name = "xPhone"
        Me.xPhone.Size = New System.Drawing.Size(200, 21)
        Me.xPhone.TabIndex = 21
        '
        'xInfo
        '
        '
        '
        '
        Me.xInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInfo.Location = New System.Drawing.Point(239, 37)
        Me.xInfo.Name = "xInfo"
        Me.xInfo.Size = New System.Drawing.Size(138, 19)
        Me.xInfo.TabIndex = 22
        Me.xInfo.Text = "不修改密码，请留空"
        '
        'FrmOperatorsModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 240)
        Me.Controls.Add(Me.xInfo)
        Me.Controls.Add(Me.xPhone)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xUserGroup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbstate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(OperatorIDLabel)
        Me.Controls.Add(Me.OperatorIDTextBox)
        Me.Controls.Add(OperatorPWDLabel)
        Me.Controls.Add(Me.OperatorPWDTextBox)
        Me.Controls.Add(StateLabel)
        Me.Controls.Add(RemarkLabel)
        Me.Controls.Add(Me.RemarkTextBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOperatorsModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "操作员基础数据编辑"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OperatorIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OperatorPWDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xUserGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xPhone As System.Windows.Forms.TextBox
    Friend WithEvents xInfo As DevComponents.DotNetBar.LabelX
End Class
