<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionSafe
    Inherits UserControl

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
        Me.chkRight = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.xLogSaveMonth = New System.Windows.Forms.NumericUpDown
        Me.chkClearLog = New System.Windows.Forms.CheckBox
        Me.xAutoLogoutTime = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.xAutoLogout = New System.Windows.Forms.CheckBox
        CType(Me.xLogSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAutoLogoutTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkRight
        '
        Me.chkRight.BackColor = System.Drawing.SystemColors.Control
        Me.chkRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRight.Location = New System.Drawing.Point(3, 62)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRight.Size = New System.Drawing.Size(129, 25)
        Me.chkRight.TabIndex = 61
        Me.chkRight.Tag = "DalnoLix.Main.Config.UserGroup.Right"
        Me.chkRight.Text = "启用权限检查"
        Me.chkRight.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(275, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "分"
        '
        'xLogSaveMonth
        '
        Me.xLogSaveMonth.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xLogSaveMonth.Location = New System.Drawing.Point(160, 34)
        Me.xLogSaveMonth.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.xLogSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xLogSaveMonth.Name = "xLogSaveMonth"
        Me.xLogSaveMonth.Size = New System.Drawing.Size(89, 21)
        Me.xLogSaveMonth.TabIndex = 60
        Me.xLogSaveMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'chkClearLog
        '
        Me.chkClearLog.BackColor = System.Drawing.SystemColors.Control
        Me.chkClearLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkClearLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkClearLog.Location = New System.Drawing.Point(3, 3)
        Me.chkClearLog.Name = "chkClearLog"
        Me.chkClearLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkClearLog.Size = New System.Drawing.Size(127, 20)
        Me.chkClearLog.TabIndex = 58
        Me.chkClearLog.Text = "自动清除日志"
        Me.chkClearLog.UseVisualStyleBackColor = False
        '
        'xAutoLogoutTime
        '
        Me.xAutoLogoutTime.Location = New System.Drawing.Point(160, 154)
        Me.xAutoLogoutTime.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.xAutoLogoutTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xAutoLogoutTime.Name = "xAutoLogoutTime"
        Me.xAutoLogoutTime.Size = New System.Drawing.Size(89, 21)
        Me.xAutoLogoutTime.TabIndex = 64
        Me.xAutoLogoutTime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(61, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "保留日志月数"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(61, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "无操作时间"
        '
        'xAutoLogout
        '
        Me.xAutoLogout.AutoSize = True
        Me.xAutoLogout.Location = New System.Drawing.Point(3, 123)
        Me.xAutoLogout.Name = "xAutoLogout"
        Me.xAutoLogout.Size = New System.Drawing.Size(204, 16)
        Me.xAutoLogout.TabIndex = 62
        Me.xAutoLogout.Text = "长时间不操作，自动注销用户登陆"
        Me.xAutoLogout.UseVisualStyleBackColor = True
        '
        'FrmOptionSafe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkRight)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xLogSaveMonth)
        Me.Controls.Add(Me.chkClearLog)
        Me.Controls.Add(Me.xAutoLogoutTime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.xAutoLogout)
        Me.Name = "FrmOptionSafe"
        Me.Size = New System.Drawing.Size(328, 235)
        CType(Me.xLogSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAutoLogoutTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkRight As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xLogSaveMonth As System.Windows.Forms.NumericUpDown
    Public WithEvents chkClearLog As System.Windows.Forms.CheckBox
    Friend WithEvents xAutoLogoutTime As System.Windows.Forms.NumericUpDown
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xAutoLogout As System.Windows.Forms.CheckBox

End Class
