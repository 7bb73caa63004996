<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCRemotingRedundancy
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.xRemotingEnable = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xClientPort = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.xRemotingServer = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.xServerPort2 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.xHostPort = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        CType(Me.xClientPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xServerPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xHostPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xRemotingEnable
        '
        Me.xRemotingEnable.AutoSize = True
        Me.xRemotingEnable.Location = New System.Drawing.Point(6, 3)
        Me.xRemotingEnable.Name = "xRemotingEnable"
        Me.xRemotingEnable.Size = New System.Drawing.Size(96, 16)
        Me.xRemotingEnable.TabIndex = 8
        Me.xRemotingEnable.Text = "启用冗余功能"
        Me.xRemotingEnable.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.xClientPort)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.xRemotingServer)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.xServerPort2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(432, 84)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "作为从机"
        '
        'xClientPort
        '
        Me.xClientPort.Location = New System.Drawing.Point(304, 50)
        Me.xClientPort.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xClientPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xClientPort.Name = "xClientPort"
        Me.xClientPort.Size = New System.Drawing.Size(77, 21)
        Me.xClientPort.TabIndex = 7
        Me.xClientPort.Value = New Decimal(New Integer() {2009, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(226, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "本机端口"
        '
        'xRemotingServer
        '
        Me.xRemotingServer.Location = New System.Drawing.Point(93, 19)
        Me.xRemotingServer.Name = "xRemotingServer"
        Me.xRemotingServer.Size = New System.Drawing.Size(186, 21)
        Me.xRemotingServer.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "填入IP(*.*.*.*)或Name"
        '
        'xServerPort2
        '
        Me.xServerPort2.Location = New System.Drawing.Point(93, 50)
        Me.xServerPort2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xServerPort2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xServerPort2.Name = "xServerPort2"
        Me.xServerPort2.Size = New System.Drawing.Size(77, 21)
        Me.xServerPort2.TabIndex = 3
        Me.xServerPort2.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "主机端口"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "远程主机"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.xHostPort)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 50)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "作为主机"
        '
        'xHostPort
        '
        Me.xHostPort.Location = New System.Drawing.Point(96, 21)
        Me.xHostPort.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xHostPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xHostPort.Name = "xHostPort"
        Me.xHostPort.Size = New System.Drawing.Size(77, 21)
        Me.xHostPort.TabIndex = 1
        Me.xHostPort.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "本机端口"
        '
        'UCRemotingRedundancy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xRemotingEnable)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCRemotingRedundancy"
        Me.Size = New System.Drawing.Size(441, 213)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xClientPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xServerPort2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xHostPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xRemotingEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xClientPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xRemotingServer As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xServerPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xHostPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
