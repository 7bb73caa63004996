<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCProtocolPatrol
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xReceiveDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numWaitCount = New System.Windows.Forms.NumericUpDown()
        Me.numInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.xReceiveDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWaitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xReceiveDelay)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.numWaitCount)
        Me.GroupBox2.Controls.Add(Me.numInterval)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(429, 55)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "性能设置-时间单位：ms"
        '
        'xReceiveDelay
        '
        Me.xReceiveDelay.Location = New System.Drawing.Point(218, 24)
        Me.xReceiveDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.xReceiveDelay.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.xReceiveDelay.Name = "xReceiveDelay"
        Me.xReceiveDelay.Size = New System.Drawing.Size(56, 21)
        Me.xReceiveDelay.TabIndex = 9
        Me.xReceiveDelay.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(150, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "接收延迟:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(404, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "次"
        '
        'numWaitCount
        '
        Me.numWaitCount.Location = New System.Drawing.Point(355, 24)
        Me.numWaitCount.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numWaitCount.Name = "numWaitCount"
        Me.numWaitCount.Size = New System.Drawing.Size(43, 21)
        Me.numWaitCount.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.numWaitCount, "请确保此计数乘上轮询间隔要大于设备的最大延迟时间，才能确保通讯稳定")
        '
        'numInterval
        '
        Me.numInterval.Location = New System.Drawing.Point(83, 24)
        Me.numInterval.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numInterval.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numInterval.Name = "numInterval"
        Me.numInterval.Size = New System.Drawing.Size(53, 21)
        Me.numInterval.TabIndex = 4
        Me.numInterval.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(292, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "超时重试:"
        Me.ToolTip1.SetToolTip(Me.Label9, "请确保此计数乘上轮询间隔要大于设备的最大延迟时间，才能确保通讯稳定")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "轮询间隔:"
        '
        'UCProtocolPatrol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "UCProtocolPatrol"
        Me.Size = New System.Drawing.Size(437, 64)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xReceiveDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWaitCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents numWaitCount As System.Windows.Forms.NumericUpDown
    Public WithEvents numInterval As System.Windows.Forms.NumericUpDown
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents xReceiveDelay As System.Windows.Forms.NumericUpDown
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
