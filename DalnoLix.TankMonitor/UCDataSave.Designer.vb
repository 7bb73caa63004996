<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCDataSave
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.xActiveTankSaveTimer = New System.Windows.Forms.NumericUpDown
        Me.xAllTankSaveTimer = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.xRealSaveTimer = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xAlert3 = New System.Windows.Forms.Label
        Me.xAlert2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.xHour = New System.Windows.Forms.NumericUpDown
        Me.xDailyBalanceWhenWorkOff = New System.Windows.Forms.RadioButton
        Me.xDailyBalanceWhenWorkOn = New System.Windows.Forms.RadioButton
        Me.xDailyBalanceByTimer = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.xMinute = New System.Windows.Forms.NumericUpDown
        CType(Me.xActiveTankSaveTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAllTankSaveTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xRealSaveTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.xHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "动态罐保存间隔时间(分):"
        '
        'xActiveTankSaveTimer
        '
        Me.xActiveTankSaveTimer.Location = New System.Drawing.Point(180, 20)
        Me.xActiveTankSaveTimer.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.xActiveTankSaveTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xActiveTankSaveTimer.Name = "xActiveTankSaveTimer"
        Me.xActiveTankSaveTimer.Size = New System.Drawing.Size(64, 21)
        Me.xActiveTankSaveTimer.TabIndex = 2
        Me.xActiveTankSaveTimer.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'xAllTankSaveTimer
        '
        Me.xAllTankSaveTimer.Location = New System.Drawing.Point(180, 56)
        Me.xAllTankSaveTimer.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.xAllTankSaveTimer.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.xAllTankSaveTimer.Name = "xAllTankSaveTimer"
        Me.xAllTankSaveTimer.Size = New System.Drawing.Size(64, 21)
        Me.xAllTankSaveTimer.TabIndex = 3
        Me.xAllTankSaveTimer.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "静态罐保存间隔时间(分):"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.xRealSaveTimer)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(427, 61)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "实时数据"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(273, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "范围:5-60"
        '
        'xRealSaveTimer
        '
        Me.xRealSaveTimer.Location = New System.Drawing.Point(181, 25)
        Me.xRealSaveTimer.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.xRealSaveTimer.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.xRealSaveTimer.Name = "xRealSaveTimer"
        Me.xRealSaveTimer.Size = New System.Drawing.Size(64, 21)
        Me.xRealSaveTimer.TabIndex = 1
        Me.xRealSaveTimer.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "实时数据保存时间(秒):"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xAlert3)
        Me.GroupBox2.Controls.Add(Me.xAlert2)
        Me.GroupBox2.Controls.Add(Me.xActiveTankSaveTimer)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.xAllTankSaveTimer)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(5, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(427, 99)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "历史数据"
        '
        'xAlert3
        '
        Me.xAlert3.AutoSize = True
        Me.xAlert3.Location = New System.Drawing.Point(272, 61)
        Me.xAlert3.Name = "xAlert3"
        Me.xAlert3.Size = New System.Drawing.Size(71, 12)
        Me.xAlert3.TabIndex = 6
        Me.xAlert3.Text = "范围:10-300"
        '
        'xAlert2
        '
        Me.xAlert2.AutoSize = True
        Me.xAlert2.Location = New System.Drawing.Point(272, 25)
        Me.xAlert2.Name = "xAlert2"
        Me.xAlert2.Size = New System.Drawing.Size(59, 12)
        Me.xAlert2.TabIndex = 5
        Me.xAlert2.Text = "范围:1-30"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.xHour)
        Me.GroupBox3.Controls.Add(Me.xDailyBalanceWhenWorkOff)
        Me.GroupBox3.Controls.Add(Me.xDailyBalanceWhenWorkOn)
        Me.GroupBox3.Controls.Add(Me.xDailyBalanceByTimer)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.xMinute)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(5, 165)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(427, 110)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "结存数据"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(184, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "时"
        '
        'xHour
        '
        Me.xHour.Location = New System.Drawing.Point(131, 21)
        Me.xHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.xHour.Name = "xHour"
        Me.xHour.Size = New System.Drawing.Size(49, 21)
        Me.xHour.TabIndex = 14
        '
        'xDailyBalanceWhenWorkOff
        '
        Me.xDailyBalanceWhenWorkOff.AutoSize = True
        Me.xDailyBalanceWhenWorkOff.Location = New System.Drawing.Point(41, 83)
        Me.xDailyBalanceWhenWorkOff.Name = "xDailyBalanceWhenWorkOff"
        Me.xDailyBalanceWhenWorkOff.Size = New System.Drawing.Size(83, 16)
        Me.xDailyBalanceWhenWorkOff.TabIndex = 12
        Me.xDailyBalanceWhenWorkOff.Text = "下班时结存"
        Me.xDailyBalanceWhenWorkOff.UseVisualStyleBackColor = True
        '
        'xDailyBalanceWhenWorkOn
        '
        Me.xDailyBalanceWhenWorkOn.AutoSize = True
        Me.xDailyBalanceWhenWorkOn.Checked = True
        Me.xDailyBalanceWhenWorkOn.Location = New System.Drawing.Point(41, 53)
        Me.xDailyBalanceWhenWorkOn.Name = "xDailyBalanceWhenWorkOn"
        Me.xDailyBalanceWhenWorkOn.Size = New System.Drawing.Size(83, 16)
        Me.xDailyBalanceWhenWorkOn.TabIndex = 11
        Me.xDailyBalanceWhenWorkOn.TabStop = True
        Me.xDailyBalanceWhenWorkOn.Text = "上班时结存"
        Me.xDailyBalanceWhenWorkOn.UseVisualStyleBackColor = True
        '
        'xDailyBalanceByTimer
        '
        Me.xDailyBalanceByTimer.AutoSize = True
        Me.xDailyBalanceByTimer.Location = New System.Drawing.Point(41, 23)
        Me.xDailyBalanceByTimer.Name = "xDailyBalanceByTimer"
        Me.xDailyBalanceByTimer.Size = New System.Drawing.Size(71, 16)
        Me.xDailyBalanceByTimer.TabIndex = 10
        Me.xDailyBalanceByTimer.Text = "定时结存"
        Me.xDailyBalanceByTimer.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(268, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "分"
        '
        'xMinute
        '
        Me.xMinute.Location = New System.Drawing.Point(215, 21)
        Me.xMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.xMinute.Name = "xMinute"
        Me.xMinute.Size = New System.Drawing.Size(49, 21)
        Me.xMinute.TabIndex = 2
        Me.xMinute.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'UCDataSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCDataSave"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(437, 294)
        CType(Me.xActiveTankSaveTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAllTankSaveTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xRealSaveTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.xHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xActiveTankSaveTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents xAllTankSaveTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xRealSaveTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xAlert3 As System.Windows.Forms.Label
    Friend WithEvents xAlert2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents xDailyBalanceWhenWorkOff As System.Windows.Forms.RadioButton
    Friend WithEvents xDailyBalanceWhenWorkOn As System.Windows.Forms.RadioButton
    Friend WithEvents xDailyBalanceByTimer As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
