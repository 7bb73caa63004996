<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPitchCalculatorConfig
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
        Me.xRefDensity = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.xPitchASTMVCF = New System.Windows.Forms.RadioButton()
        Me.xPitchGBVCF = New System.Windows.Forms.RadioButton()
        Me.xGroupBoxHand = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xGroupBoxHand.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xRefDensity
        '
        Me.xRefDensity.DecimalPlaces = 1
        Me.xRefDensity.Location = New System.Drawing.Point(72, 13)
        Me.xRefDensity.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.Size = New System.Drawing.Size(93, 21)
        Me.xRefDensity.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "标准密度"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(177, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "㎏/m3"
        '
        'xPitchASTMVCF
        '
        Me.xPitchASTMVCF.AutoSize = True
        Me.xPitchASTMVCF.Location = New System.Drawing.Point(90, 14)
        Me.xPitchASTMVCF.Name = "xPitchASTMVCF"
        Me.xPitchASTMVCF.Size = New System.Drawing.Size(119, 16)
        Me.xPitchASTMVCF.TabIndex = 1
        Me.xPitchASTMVCF.Text = "美标(ASTM D4311)"
        Me.xPitchASTMVCF.UseVisualStyleBackColor = True
        '
        'xPitchGBVCF
        '
        Me.xPitchGBVCF.AutoSize = True
        Me.xPitchGBVCF.Checked = True
        Me.xPitchGBVCF.Location = New System.Drawing.Point(15, 14)
        Me.xPitchGBVCF.Name = "xPitchGBVCF"
        Me.xPitchGBVCF.Size = New System.Drawing.Size(47, 16)
        Me.xPitchGBVCF.TabIndex = 0
        Me.xPitchGBVCF.TabStop = True
        Me.xPitchGBVCF.Text = "国标"
        Me.xPitchGBVCF.UseVisualStyleBackColor = True
        '
        'xGroupBoxHand
        '
        Me.xGroupBoxHand.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupBoxHand.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupBoxHand.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xGroupBoxHand.Controls.Add(Me.xRefDensity)
        Me.xGroupBoxHand.Controls.Add(Me.Label14)
        Me.xGroupBoxHand.Controls.Add(Me.Label17)
        Me.xGroupBoxHand.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupBoxHand.DrawTitleBox = False
        Me.xGroupBoxHand.Location = New System.Drawing.Point(0, 0)
        Me.xGroupBoxHand.Name = "xGroupBoxHand"
        Me.xGroupBoxHand.Size = New System.Drawing.Size(473, 58)
        '
        '
        '
        Me.xGroupBoxHand.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColorGradientAngle = 90
        Me.xGroupBoxHand.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderBottomWidth = 1
        Me.xGroupBoxHand.Style.BorderColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.xGroupBoxHand.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderLeftWidth = 1
        Me.xGroupBoxHand.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderRightWidth = 1
        Me.xGroupBoxHand.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderTopWidth = 1
        Me.xGroupBoxHand.Style.CornerDiameter = 4
        Me.xGroupBoxHand.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupBoxHand.Style.TextColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupBoxHand.TabIndex = 37
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel2.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel2.Controls.Add(Me.xPitchASTMVCF)
        Me.GroupPanel2.Controls.Add(Me.xPitchGBVCF)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(0, 58)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(473, 71)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 38
        Me.GroupPanel2.Text = "沥青VCF标准"
        '
        'UCPitchCalculatorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.xGroupBoxHand)
        Me.Name = "UCPitchCalculatorConfig"
        Me.Size = New System.Drawing.Size(473, 138)
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xGroupBoxHand.ResumeLayout(False)
        Me.xGroupBoxHand.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xRefDensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xPitchASTMVCF As System.Windows.Forms.RadioButton
    Friend WithEvents xPitchGBVCF As System.Windows.Forms.RadioButton
    Friend WithEvents xGroupBoxHand As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
