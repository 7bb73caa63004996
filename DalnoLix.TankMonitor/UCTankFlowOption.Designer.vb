<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankFlowOption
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
        Me.xMaxFlow = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xAutoCreateTask = New System.Windows.Forms.CheckBox()
        Me.xFlowFitfulCoefficient = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xPanelRateSet = New System.Windows.Forms.Panel()
        Me.xRateSet = New DevComponents.DotNetBar.Controls.Slider()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xStaticRate = New System.Windows.Forms.RadioButton()
        Me.xDynamicRate = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xFlowGap = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xFlowStableSecond = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xMaxFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xFlowFitfulCoefficient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelRateSet.SuspendLayout()
        CType(Me.xFlowGap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.xFlowStableSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'xMaxFlow
        '
        Me.xMaxFlow.DecimalPlaces = 1
        Me.xMaxFlow.Location = New System.Drawing.Point(145, 50)
        Me.xMaxFlow.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xMaxFlow.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.xMaxFlow.Name = "xMaxFlow"
        Me.xMaxFlow.Size = New System.Drawing.Size(81, 21)
        Me.xMaxFlow.TabIndex = 36
        Me.xMaxFlow.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(14, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "最大流速(m3/h)："
        '
        'xAutoCreateTask
        '
        Me.xAutoCreateTask.AutoSize = True
        Me.xAutoCreateTask.BackColor = System.Drawing.Color.Transparent
        Me.xAutoCreateTask.Location = New System.Drawing.Point(246, 13)
        Me.xAutoCreateTask.Name = "xAutoCreateTask"
        Me.xAutoCreateTask.Size = New System.Drawing.Size(234, 16)
        Me.xAutoCreateTask.TabIndex = 34
        Me.xAutoCreateTask.Text = "产生流速后,自动生成作业记录(不精确)"
        Me.xAutoCreateTask.UseVisualStyleBackColor = False
        '
        'xFlowFitfulCoefficient
        '
        Me.xFlowFitfulCoefficient.DecimalPlaces = 1
        Me.xFlowFitfulCoefficient.Location = New System.Drawing.Point(145, 12)
        Me.xFlowFitfulCoefficient.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xFlowFitfulCoefficient.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.xFlowFitfulCoefficient.Name = "xFlowFitfulCoefficient"
        Me.xFlowFitfulCoefficient.Size = New System.Drawing.Size(81, 21)
        Me.xFlowFitfulCoefficient.TabIndex = 33
        Me.xFlowFitfulCoefficient.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(14, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "最小流速(m3/h)："
        '
        'xPanelRateSet
        '
        Me.xPanelRateSet.BackColor = System.Drawing.Color.Transparent
        Me.xPanelRateSet.Controls.Add(Me.xRateSet)
        Me.xPanelRateSet.Controls.Add(Me.Label1)
        Me.xPanelRateSet.Controls.Add(Me.Label3)
        Me.xPanelRateSet.Controls.Add(Me.Label5)
        Me.xPanelRateSet.Enabled = False
        Me.xPanelRateSet.Location = New System.Drawing.Point(99, 70)
        Me.xPanelRateSet.Name = "xPanelRateSet"
        Me.xPanelRateSet.Size = New System.Drawing.Size(412, 54)
        Me.xPanelRateSet.TabIndex = 11
        '
        'xRateSet
        '
        '
        '
        '
        Me.xRateSet.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRateSet.DecreaseTooltip = "历史流速的比重会增大,可以更有效过滤波动,但流速实效性降低"
        Me.xRateSet.IncreaseTooltip = "实时流速的比重会增大,流速反应更加迅速,但波动过滤效果会变差"
        Me.xRateSet.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Bottom
        Me.xRateSet.Location = New System.Drawing.Point(144, 11)
        Me.xRateSet.Name = "xRateSet"
        Me.xRateSet.Size = New System.Drawing.Size(199, 33)
        Me.xRateSet.TabIndex = 10
        Me.xRateSet.Text = "70%"
        Me.xRateSet.Value = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "比率调整："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(349, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "实时流速"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "历史流速"
        '
        'xStaticRate
        '
        Me.xStaticRate.AutoSize = True
        Me.xStaticRate.BackColor = System.Drawing.Color.Transparent
        Me.xStaticRate.Location = New System.Drawing.Point(48, 38)
        Me.xStaticRate.Name = "xStaticRate"
        Me.xStaticRate.Size = New System.Drawing.Size(95, 16)
        Me.xStaticRate.TabIndex = 2
        Me.xStaticRate.Text = "静态过滤比率"
        Me.xStaticRate.UseVisualStyleBackColor = False
        '
        'xDynamicRate
        '
        Me.xDynamicRate.AutoSize = True
        Me.xDynamicRate.BackColor = System.Drawing.Color.Transparent
        Me.xDynamicRate.Checked = True
        Me.xDynamicRate.Location = New System.Drawing.Point(48, 5)
        Me.xDynamicRate.Name = "xDynamicRate"
        Me.xDynamicRate.Size = New System.Drawing.Size(131, 16)
        Me.xDynamicRate.TabIndex = 1
        Me.xDynamicRate.TabStop = True
        Me.xDynamicRate.Text = "动态过滤比率(推荐)"
        Me.xDynamicRate.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(246, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "范围:5-300"
        '
        'xFlowGap
        '
        Me.xFlowGap.Location = New System.Drawing.Point(150, 11)
        Me.xFlowGap.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.xFlowGap.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.xFlowGap.Name = "xFlowGap"
        Me.xFlowGap.Size = New System.Drawing.Size(76, 21)
        Me.xFlowGap.TabIndex = 1
        Me.xFlowGap.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(20, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "采样间隔时间（秒）："
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.xAutoCreateTask)
        Me.GroupPanel1.Controls.Add(Me.Label2)
        Me.GroupPanel1.Controls.Add(Me.xMaxFlow)
        Me.GroupPanel1.Controls.Add(Me.xFlowFitfulCoefficient)
        Me.GroupPanel1.Controls.Add(Me.Label4)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(5, 5)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(567, 109)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 39
        Me.GroupPanel1.Text = "流速范围"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.Label9)
        Me.GroupPanel2.Controls.Add(Me.xFlowStableSecond)
        Me.GroupPanel2.Controls.Add(Me.Label8)
        Me.GroupPanel2.Controls.Add(Me.Label6)
        Me.GroupPanel2.Controls.Add(Me.xFlowGap)
        Me.GroupPanel2.Controls.Add(Me.Label7)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(5, 114)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(567, 105)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 40
        Me.GroupPanel2.Text = "时间系数"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(246, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "范围:0-300"
        '
        'xFlowStableSecond
        '
        Me.xFlowStableSecond.Location = New System.Drawing.Point(150, 43)
        Me.xFlowStableSecond.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.xFlowStableSecond.Name = "xFlowStableSecond"
        Me.xFlowStableSecond.Size = New System.Drawing.Size(76, 21)
        Me.xFlowStableSecond.TabIndex = 4
        Me.xFlowStableSecond.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(20, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "流速稳定时间（秒）："
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.xPanelRateSet)
        Me.GroupPanel3.Controls.Add(Me.xStaticRate)
        Me.GroupPanel3.Controls.Add(Me.xDynamicRate)
        Me.GroupPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Location = New System.Drawing.Point(5, 219)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(567, 162)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.TabIndex = 40
        Me.GroupPanel3.Text = "流速采样过滤系数"
        '
        'UCTankFlowOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.Name = "UCTankFlowOption"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(577, 397)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Flow"
        CType(Me.xMaxFlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xFlowFitfulCoefficient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelRateSet.ResumeLayout(False)
        Me.xPanelRateSet.PerformLayout()
        CType(Me.xFlowGap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        CType(Me.xFlowStableSecond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xMaxFlow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xAutoCreateTask As System.Windows.Forms.CheckBox
    Friend WithEvents xFlowFitfulCoefficient As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xPanelRateSet As System.Windows.Forms.Panel
    Friend WithEvents xRateSet As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xStaticRate As System.Windows.Forms.RadioButton
    Friend WithEvents xDynamicRate As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xFlowGap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xFlowStableSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
