<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCNormal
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xEnableTask = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xAutoRemoveCommAlert = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xClearDelayMinute = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xIfDelayClear = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xClearDelayMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xEnableTask)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(427, 62)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "作业管理"
        '
        'xEnableTask
        '
        Me.xEnableTask.AutoSize = True
        Me.xEnableTask.Location = New System.Drawing.Point(32, 29)
        Me.xEnableTask.Name = "xEnableTask"
        Me.xEnableTask.Size = New System.Drawing.Size(96, 16)
        Me.xEnableTask.TabIndex = 0
        Me.xEnableTask.Text = "启用作业管理"
        Me.xEnableTask.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xAutoRemoveCommAlert)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.xClearDelayMinute)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.xIfDelayClear)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(427, 119)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "报警参数"
        '
        'xAutoRemoveCommAlert
        '
        Me.xAutoRemoveCommAlert.AutoSize = True
        Me.xAutoRemoveCommAlert.Location = New System.Drawing.Point(32, 88)
        Me.xAutoRemoveCommAlert.Name = "xAutoRemoveCommAlert"
        Me.xAutoRemoveCommAlert.Size = New System.Drawing.Size(216, 16)
        Me.xAutoRemoveCommAlert.TabIndex = 4
        Me.xAutoRemoveCommAlert.Text = "通讯中断报警在通讯恢复后仍旧保留"
        Me.xAutoRemoveCommAlert.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "范围(1-30)"
        '
        'xClearDelayMinute
        '
        Me.xClearDelayMinute.Location = New System.Drawing.Point(199, 50)
        Me.xClearDelayMinute.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.xClearDelayMinute.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xClearDelayMinute.Name = "xClearDelayMinute"
        Me.xClearDelayMinute.Size = New System.Drawing.Size(72, 21)
        Me.xClearDelayMinute.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(115, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "延时时间(分)"
        '
        'xIfDelayClear
        '
        Me.xIfDelayClear.AutoSize = True
        Me.xIfDelayClear.Location = New System.Drawing.Point(32, 27)
        Me.xIfDelayClear.Name = "xIfDelayClear"
        Me.xIfDelayClear.Size = New System.Drawing.Size(132, 16)
        Me.xIfDelayClear.TabIndex = 0
        Me.xIfDelayClear.Text = "报警处理后延时消失"
        Me.xIfDelayClear.UseVisualStyleBackColor = True
        '
        'UCNormal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCNormal"
        Me.Size = New System.Drawing.Size(427, 222)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xClearDelayMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xEnableTask As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xIfDelayClear As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xClearDelayMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xAutoRemoveCommAlert As System.Windows.Forms.CheckBox

End Class
