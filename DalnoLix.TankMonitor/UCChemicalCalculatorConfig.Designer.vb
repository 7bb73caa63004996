<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCChemicalCalculatorConfig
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
        Me.xVCF = New System.Windows.Forms.MaskedTextBox()
        Me.xForVCF = New System.Windows.Forms.RadioButton()
        Me.xDCF = New System.Windows.Forms.MaskedTextBox()
        Me.xForDCF = New System.Windows.Forms.RadioButton()
        Me.xRefDensity = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.xAutoConvert = New System.Windows.Forms.CheckBox()
        Me.xPanelRef = New System.Windows.Forms.Panel()
        Me.xType = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xDensity = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelRef.SuspendLayout()
        Me.xType.SuspendLayout()
        Me.xDensity.SuspendLayout()
        Me.SuspendLayout()
        '
        'xVCF
        '
        Me.xVCF.Location = New System.Drawing.Point(283, 10)
        Me.xVCF.Mask = "9.9999"
        Me.xVCF.Name = "xVCF"
        Me.xVCF.Size = New System.Drawing.Size(70, 21)
        Me.xVCF.TabIndex = 22
        '
        'xForVCF
        '
        Me.xForVCF.AutoSize = True
        Me.xForVCF.Location = New System.Drawing.Point(200, 11)
        Me.xForVCF.Name = "xForVCF"
        Me.xForVCF.Size = New System.Drawing.Size(77, 16)
        Me.xForVCF.TabIndex = 21
        Me.xForVCF.Text = "按VCF计算"
        Me.xForVCF.UseVisualStyleBackColor = True
        '
        'xDCF
        '
        Me.xDCF.Location = New System.Drawing.Point(100, 10)
        Me.xDCF.Mask = "9.99999"
        Me.xDCF.Name = "xDCF"
        Me.xDCF.Size = New System.Drawing.Size(70, 21)
        Me.xDCF.TabIndex = 20
        '
        'xForDCF
        '
        Me.xForDCF.AutoSize = True
        Me.xForDCF.Checked = True
        Me.xForDCF.Location = New System.Drawing.Point(17, 11)
        Me.xForDCF.Name = "xForDCF"
        Me.xForDCF.Size = New System.Drawing.Size(77, 16)
        Me.xForDCF.TabIndex = 19
        Me.xForDCF.TabStop = True
        Me.xForDCF.Text = "按DCF计算"
        Me.xForDCF.UseVisualStyleBackColor = True
        '
        'xRefDensity
        '
        Me.xRefDensity.DecimalPlaces = 1
        Me.xRefDensity.Location = New System.Drawing.Point(64, 3)
        Me.xRefDensity.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.Size = New System.Drawing.Size(93, 21)
        Me.xRefDensity.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "标准密度"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(169, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "㎏/m3"
        '
        'xAutoConvert
        '
        Me.xAutoConvert.AutoSize = True
        Me.xAutoConvert.Location = New System.Drawing.Point(17, 50)
        Me.xAutoConvert.Name = "xAutoConvert"
        Me.xAutoConvert.Size = New System.Drawing.Size(204, 16)
        Me.xAutoConvert.TabIndex = 22
        Me.xAutoConvert.Text = "读取密度设备时自动转换标准密度"
        Me.xAutoConvert.UseVisualStyleBackColor = True
        '
        'xPanelRef
        '
        Me.xPanelRef.Controls.Add(Me.xRefDensity)
        Me.xPanelRef.Controls.Add(Me.Label17)
        Me.xPanelRef.Controls.Add(Me.Label14)
        Me.xPanelRef.Location = New System.Drawing.Point(15, 10)
        Me.xPanelRef.Name = "xPanelRef"
        Me.xPanelRef.Size = New System.Drawing.Size(212, 29)
        Me.xPanelRef.TabIndex = 21
        '
        'xType
        '
        Me.xType.BackColor = System.Drawing.Color.Transparent
        Me.xType.CanvasColor = System.Drawing.Color.Transparent
        Me.xType.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xType.Controls.Add(Me.xVCF)
        Me.xType.Controls.Add(Me.xForVCF)
        Me.xType.Controls.Add(Me.xForDCF)
        Me.xType.Controls.Add(Me.xDCF)
        Me.xType.Dock = System.Windows.Forms.DockStyle.Top
        Me.xType.DrawTitleBox = False
        Me.xType.Location = New System.Drawing.Point(0, 0)
        Me.xType.Name = "xType"
        Me.xType.Size = New System.Drawing.Size(455, 64)
        '
        '
        '
        Me.xType.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xType.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xType.Style.BackColorGradientAngle = 90
        Me.xType.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xType.Style.BorderBottomWidth = 1
        Me.xType.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xType.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xType.Style.BorderLeftWidth = 1
        Me.xType.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xType.Style.BorderRightWidth = 1
        Me.xType.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xType.Style.BorderTopWidth = 1
        Me.xType.Style.CornerDiameter = 4
        Me.xType.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xType.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xType.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xType.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xType.TabIndex = 32
        Me.xType.Text = "计算类型"
        '
        'xDensity
        '
        Me.xDensity.BackColor = System.Drawing.Color.Transparent
        Me.xDensity.CanvasColor = System.Drawing.Color.Transparent
        Me.xDensity.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xDensity.Controls.Add(Me.xAutoConvert)
        Me.xDensity.Controls.Add(Me.xPanelRef)
        Me.xDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xDensity.DrawTitleBox = False
        Me.xDensity.Location = New System.Drawing.Point(0, 64)
        Me.xDensity.Name = "xDensity"
        Me.xDensity.Size = New System.Drawing.Size(455, 104)
        '
        '
        '
        Me.xDensity.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xDensity.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xDensity.Style.BackColorGradientAngle = 90
        Me.xDensity.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xDensity.Style.BorderBottomWidth = 1
        Me.xDensity.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xDensity.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xDensity.Style.BorderLeftWidth = 1
        Me.xDensity.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xDensity.Style.BorderRightWidth = 1
        Me.xDensity.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xDensity.Style.BorderTopWidth = 1
        Me.xDensity.Style.CornerDiameter = 4
        Me.xDensity.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xDensity.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xDensity.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDensity.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDensity.TabIndex = 33
        Me.xDensity.Text = "密度"
        '
        'UCChemicalCalculatorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDensity)
        Me.Controls.Add(Me.xType)
        Me.Name = "UCChemicalCalculatorConfig"
        Me.Size = New System.Drawing.Size(455, 185)
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelRef.ResumeLayout(False)
        Me.xPanelRef.PerformLayout()
        Me.xType.ResumeLayout(False)
        Me.xType.PerformLayout()
        Me.xDensity.ResumeLayout(False)
        Me.xDensity.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xRefDensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xVCF As MaskedTextBox
    Friend WithEvents xForVCF As RadioButton
    Friend WithEvents xDCF As MaskedTextBox
    Friend WithEvents xForDCF As RadioButton
    Friend WithEvents xPanelRef As Panel
    Friend WithEvents xAutoConvert As CheckBox
    Friend WithEvents xType As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xDensity As DevComponents.DotNetBar.Controls.GroupPanel
End Class
