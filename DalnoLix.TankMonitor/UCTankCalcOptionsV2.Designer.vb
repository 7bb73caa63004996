<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankCalcOptionsV2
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xPanelShellRevise = New System.Windows.Forms.Panel()
        Me.xIsHeatInsulation = New System.Windows.Forms.RadioButton()
        Me.xNotHeatInsulation = New System.Windows.Forms.RadioButton()
        Me.xPanelNotHeatInsulation = New System.Windows.Forms.Panel()
        Me.xShellTem = New System.Windows.Forms.NumericUpDown()
        Me.xShellTemLabel = New System.Windows.Forms.Label()
        Me.xUseAmbientTem = New System.Windows.Forms.RadioButton()
        Me.xUseShellTem = New System.Windows.Forms.RadioButton()
        Me.xTankShellRevise = New System.Windows.Forms.MaskedTextBox()
        Me.xCalTankShell = New System.Windows.Forms.CheckBox()
        Me.xTankShellReviseLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xCalcVapour = New System.Windows.Forms.CheckBox()
        Me.xHaveWater = New System.Windows.Forms.CheckBox()
        Me.xImpurityRate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xGroupBoxHand = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xCalcImpurityByWeight = New System.Windows.Forms.CheckBox()
        Me.xPanelShellRevise.SuspendLayout()
        Me.xPanelNotHeatInsulation.SuspendLayout()
        CType(Me.xShellTem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xImpurityRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xGroupBoxHand.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'xPanelShellRevise
        '
        Me.xPanelShellRevise.Controls.Add(Me.xIsHeatInsulation)
        Me.xPanelShellRevise.Controls.Add(Me.xNotHeatInsulation)
        Me.xPanelShellRevise.Controls.Add(Me.xPanelNotHeatInsulation)
        Me.xPanelShellRevise.Enabled = False
        Me.xPanelShellRevise.Location = New System.Drawing.Point(15, 34)
        Me.xPanelShellRevise.Name = "xPanelShellRevise"
        Me.xPanelShellRevise.Size = New System.Drawing.Size(363, 104)
        Me.xPanelShellRevise.TabIndex = 4
        '
        'xIsHeatInsulation
        '
        Me.xIsHeatInsulation.AutoSize = True
        Me.xIsHeatInsulation.Checked = True
        Me.xIsHeatInsulation.Location = New System.Drawing.Point(14, 8)
        Me.xIsHeatInsulation.Name = "xIsHeatInsulation"
        Me.xIsHeatInsulation.Size = New System.Drawing.Size(143, 16)
        Me.xIsHeatInsulation.TabIndex = 18
        Me.xIsHeatInsulation.TabStop = True
        Me.xIsHeatInsulation.Text = "保温罐(或空尺计量法)"
        Me.xIsHeatInsulation.UseVisualStyleBackColor = True
        '
        'xNotHeatInsulation
        '
        Me.xNotHeatInsulation.AutoSize = True
        Me.xNotHeatInsulation.Location = New System.Drawing.Point(14, 34)
        Me.xNotHeatInsulation.Name = "xNotHeatInsulation"
        Me.xNotHeatInsulation.Size = New System.Drawing.Size(155, 16)
        Me.xNotHeatInsulation.TabIndex = 17
        Me.xNotHeatInsulation.Text = "非保温罐(或实尺计量法)"
        Me.xNotHeatInsulation.UseVisualStyleBackColor = True
        '
        'xPanelNotHeatInsulation
        '
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xShellTem)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xShellTemLabel)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xUseAmbientTem)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xUseShellTem)
        Me.xPanelNotHeatInsulation.Enabled = False
        Me.xPanelNotHeatInsulation.Location = New System.Drawing.Point(20, 59)
        Me.xPanelNotHeatInsulation.Name = "xPanelNotHeatInsulation"
        Me.xPanelNotHeatInsulation.Size = New System.Drawing.Size(339, 37)
        Me.xPanelNotHeatInsulation.TabIndex = 16
        '
        'xShellTem
        '
        Me.xShellTem.DecimalPlaces = 2
        Me.xShellTem.Location = New System.Drawing.Point(266, 8)
        Me.xShellTem.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.xShellTem.Name = "xShellTem"
        Me.xShellTem.Size = New System.Drawing.Size(70, 21)
        Me.xShellTem.TabIndex = 15
        Me.xShellTem.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'xShellTemLabel
        '
        Me.xShellTemLabel.AutoSize = True
        Me.xShellTemLabel.Enabled = False
        Me.xShellTemLabel.Location = New System.Drawing.Point(206, 10)
        Me.xShellTemLabel.Name = "xShellTemLabel"
        Me.xShellTemLabel.Size = New System.Drawing.Size(53, 12)
        Me.xShellTemLabel.TabIndex = 11
        Me.xShellTemLabel.Text = "罐壁温度"
        '
        'xUseAmbientTem
        '
        Me.xUseAmbientTem.AutoSize = True
        Me.xUseAmbientTem.Checked = True
        Me.xUseAmbientTem.Location = New System.Drawing.Point(6, 8)
        Me.xUseAmbientTem.Name = "xUseAmbientTem"
        Me.xUseAmbientTem.Size = New System.Drawing.Size(95, 16)
        Me.xUseAmbientTem.TabIndex = 14
        Me.xUseAmbientTem.TabStop = True
        Me.xUseAmbientTem.Text = "使用环境温度"
        Me.xUseAmbientTem.UseVisualStyleBackColor = True
        '
        'xUseShellTem
        '
        Me.xUseShellTem.AutoSize = True
        Me.xUseShellTem.Location = New System.Drawing.Point(105, 8)
        Me.xUseShellTem.Name = "xUseShellTem"
        Me.xUseShellTem.Size = New System.Drawing.Size(95, 16)
        Me.xUseShellTem.TabIndex = 13
        Me.xUseShellTem.Text = "使用罐壁温度"
        Me.xUseShellTem.UseVisualStyleBackColor = True
        '
        'xTankShellRevise
        '
        Me.xTankShellRevise.Enabled = False
        Me.xTankShellRevise.Location = New System.Drawing.Point(213, 7)
        Me.xTankShellRevise.Mask = "0.999999"
        Me.xTankShellRevise.Name = "xTankShellRevise"
        Me.xTankShellRevise.Size = New System.Drawing.Size(77, 21)
        Me.xTankShellRevise.TabIndex = 3
        '
        'xCalTankShell
        '
        Me.xCalTankShell.AutoSize = True
        Me.xCalTankShell.Location = New System.Drawing.Point(16, 9)
        Me.xCalTankShell.Name = "xCalTankShell"
        Me.xCalTankShell.Size = New System.Drawing.Size(96, 16)
        Me.xCalTankShell.TabIndex = 2
        Me.xCalTankShell.Text = "是否罐壁校正"
        Me.xCalTankShell.UseVisualStyleBackColor = True
        '
        'xTankShellReviseLabel
        '
        Me.xTankShellReviseLabel.AutoSize = True
        Me.xTankShellReviseLabel.Enabled = False
        Me.xTankShellReviseLabel.Location = New System.Drawing.Point(132, 11)
        Me.xTankShellReviseLabel.Name = "xTankShellReviseLabel"
        Me.xTankShellReviseLabel.Size = New System.Drawing.Size(65, 12)
        Me.xTankShellReviseLabel.TabIndex = 0
        Me.xTankShellReviseLabel.Text = "热膨胀系数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "气相/液相比由当前罐对应的品名配置"
        '
        'xCalcVapour
        '
        Me.xCalcVapour.AutoSize = True
        Me.xCalcVapour.Location = New System.Drawing.Point(16, 10)
        Me.xCalcVapour.Name = "xCalcVapour"
        Me.xCalcVapour.Size = New System.Drawing.Size(96, 16)
        Me.xCalcVapour.TabIndex = 2
        Me.xCalcVapour.Text = "是否气相校正"
        Me.xCalcVapour.UseVisualStyleBackColor = True
        '
        'xHaveWater
        '
        Me.xHaveWater.AutoSize = True
        Me.xHaveWater.Checked = True
        Me.xHaveWater.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xHaveWater.Location = New System.Drawing.Point(16, 8)
        Me.xHaveWater.Name = "xHaveWater"
        Me.xHaveWater.Size = New System.Drawing.Size(156, 16)
        Me.xHaveWater.TabIndex = 25
        Me.xHaveWater.Text = "当前产品需要计算水体积"
        Me.xHaveWater.UseVisualStyleBackColor = True
        '
        'xImpurityRate
        '
        Me.xImpurityRate.DecimalPlaces = 2
        Me.xImpurityRate.Location = New System.Drawing.Point(131, 13)
        Me.xImpurityRate.Name = "xImpurityRate"
        Me.xImpurityRate.Size = New System.Drawing.Size(70, 21)
        Me.xImpurityRate.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "杂质/水含率(%):"
        '
        'xGroupBoxHand
        '
        Me.xGroupBoxHand.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupBoxHand.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupBoxHand.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xGroupBoxHand.Controls.Add(Me.xPanelShellRevise)
        Me.xGroupBoxHand.Controls.Add(Me.xCalTankShell)
        Me.xGroupBoxHand.Controls.Add(Me.xTankShellRevise)
        Me.xGroupBoxHand.Controls.Add(Me.xTankShellReviseLabel)
        Me.xGroupBoxHand.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupBoxHand.DrawTitleBox = False
        Me.xGroupBoxHand.Location = New System.Drawing.Point(5, 5)
        Me.xGroupBoxHand.Name = "xGroupBoxHand"
        Me.xGroupBoxHand.Size = New System.Drawing.Size(437, 168)
        '
        '
        '
        Me.xGroupBoxHand.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColorGradientAngle = 90
        Me.xGroupBoxHand.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderBottomWidth = 1
        Me.xGroupBoxHand.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xGroupBoxHand.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderLeftWidth = 1
        Me.xGroupBoxHand.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderRightWidth = 1
        Me.xGroupBoxHand.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderTopWidth = 1
        Me.xGroupBoxHand.Style.CornerDiameter = 4
        Me.xGroupBoxHand.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupBoxHand.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupBoxHand.TabIndex = 38
        Me.xGroupBoxHand.Text = "罐壁参数"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel1.Controls.Add(Me.Label3)
        Me.GroupPanel1.Controls.Add(Me.xCalcVapour)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(5, 173)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(437, 58)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 39
        Me.GroupPanel1.Text = "气相参数"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel2.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel2.Controls.Add(Me.xHaveWater)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(5, 231)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(437, 58)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 40
        Me.GroupPanel2.Text = "水参数"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel3.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel3.Controls.Add(Me.xCalcImpurityByWeight)
        Me.GroupPanel3.Controls.Add(Me.xImpurityRate)
        Me.GroupPanel3.Controls.Add(Me.Label1)
        Me.GroupPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Location = New System.Drawing.Point(5, 289)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(437, 66)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.TabIndex = 41
        Me.GroupPanel3.Text = "杂质折算"
        '
        'xCalcImpurityByWeight
        '
        Me.xCalcImpurityByWeight.AutoSize = True
        Me.xCalcImpurityByWeight.Checked = True
        Me.xCalcImpurityByWeight.Location = New System.Drawing.Point(235, 13)
        Me.xCalcImpurityByWeight.Name = "xCalcImpurityByWeight"
        Me.xCalcImpurityByWeight.Size = New System.Drawing.Size(131, 16)
        Me.xCalcImpurityByWeight.TabIndex = 32
        Me.xCalcImpurityByWeight.TabStop = True
        Me.xCalcImpurityByWeight.Text = "仅在计算重量时扣除"
        Me.xCalcImpurityByWeight.UseVisualStyleBackColor = True
        '
        'UCTankCalcOptionsV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xGroupBoxHand)
        Me.DoubleBuffered = True
        Me.Name = "UCTankCalcOptionsV2"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(447, 363)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.CalcOptions"
        Me.xPanelShellRevise.ResumeLayout(False)
        Me.xPanelShellRevise.PerformLayout()
        Me.xPanelNotHeatInsulation.ResumeLayout(False)
        Me.xPanelNotHeatInsulation.PerformLayout()
        CType(Me.xShellTem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xImpurityRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xGroupBoxHand.ResumeLayout(False)
        Me.xGroupBoxHand.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTankShellReviseLabel As System.Windows.Forms.Label
    Friend WithEvents xTankShellRevise As System.Windows.Forms.MaskedTextBox
    Friend WithEvents xCalTankShell As System.Windows.Forms.CheckBox
    Friend WithEvents xCalcVapour As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xHaveWater As System.Windows.Forms.CheckBox
    Friend WithEvents xImpurityRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xPanelShellRevise As System.Windows.Forms.Panel
    Friend WithEvents xUseAmbientTem As System.Windows.Forms.RadioButton
    Friend WithEvents xUseShellTem As System.Windows.Forms.RadioButton
    Friend WithEvents xShellTemLabel As System.Windows.Forms.Label
    Friend WithEvents xPanelNotHeatInsulation As System.Windows.Forms.Panel
    Friend WithEvents xIsHeatInsulation As System.Windows.Forms.RadioButton
    Friend WithEvents xNotHeatInsulation As System.Windows.Forms.RadioButton
    Friend WithEvents xShellTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents xGroupBoxHand As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xCalcImpurityByWeight As System.Windows.Forms.CheckBox
End Class
