<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMyHIMSCalculatorConfig
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.xLP = New System.Windows.Forms.NumericUpDown()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xDensityRevise = New System.Windows.Forms.NumericUpDown()
        Me.xNotCalcBelow = New System.Windows.Forms.NumericUpDown()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDensityRevise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNotCalcBelow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(9, 12)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(146, 22)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "低于此值，不计算密度"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(253, 12)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(35, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "M"
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(11, 41)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(75, 22)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "密度修正值"
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(251, 41)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(35, 23)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Kg/m3"
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xOK.Enabled = False
        Me.xOK.Location = New System.Drawing.Point(149, 112)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(75, 23)
        Me.xOK.TabIndex = 6
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel.Location = New System.Drawing.Point(235, 112)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(75, 23)
        Me.xCancel.TabIndex = 7
        Me.xCancel.Text = "取消"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.Controls.Add(Me.xLP)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.xDensityRevise)
        Me.PanelEx1.Controls.Add(Me.xNotCalcBelow)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.LabelX4)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(322, 105)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.StyleMouseDown.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBackground
        Me.PanelEx1.StyleMouseDown.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBackground2
        Me.PanelEx1.StyleMouseDown.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBorder
        Me.PanelEx1.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedText
        Me.PanelEx1.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.StyleMouseOver.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonMouseOverBackground
        Me.PanelEx1.StyleMouseOver.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonMouseOverBackground2
        Me.PanelEx1.StyleMouseOver.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonMouseOverBorder
        Me.PanelEx1.StyleMouseOver.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonMouseOverText
        Me.PanelEx1.TabIndex = 8
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(253, 70)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(35, 23)
        Me.LabelX6.TabIndex = 10
        Me.LabelX6.Text = "M"
        '
        'xLP
        '
        Me.xLP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xLP.DecimalPlaces = 3
        Me.xLP.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.xLP.Location = New System.Drawing.Point(161, 71)
        Me.xLP.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xLP.Name = "xLP"
        Me.xLP.Size = New System.Drawing.Size(81, 21)
        Me.xLP.TabIndex = 9
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(11, 70)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(111, 22)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "P1安装高度(LP)"
        '
        'xDensityRevise
        '
        Me.xDensityRevise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xDensityRevise.DecimalPlaces = 1
        Me.xDensityRevise.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.xDensityRevise.Location = New System.Drawing.Point(161, 42)
        Me.xDensityRevise.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xDensityRevise.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.xDensityRevise.Name = "xDensityRevise"
        Me.xDensityRevise.Size = New System.Drawing.Size(81, 21)
        Me.xDensityRevise.TabIndex = 7
        '
        'xNotCalcBelow
        '
        Me.xNotCalcBelow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xNotCalcBelow.DecimalPlaces = 3
        Me.xNotCalcBelow.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.xNotCalcBelow.Location = New System.Drawing.Point(161, 13)
        Me.xNotCalcBelow.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xNotCalcBelow.Name = "xNotCalcBelow"
        Me.xNotCalcBelow.Size = New System.Drawing.Size(81, 21)
        Me.xNotCalcBelow.TabIndex = 6
        Me.xNotCalcBelow.Value = New Decimal(New Integer() {3500, 0, 0, 196608})
        '
        'DlgMyHIMSCalculatorConfig
        '
        Me.AcceptButton = Me.xOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.ClientSize = New System.Drawing.Size(322, 143)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMyHIMSCalculatorConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "密度计算参数"
        Me.TopMost = True
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.xLP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDensityRevise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNotCalcBelow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xDensityRevise As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNotCalcBelow As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xLP As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
