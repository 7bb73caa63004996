<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOilCalculatorConfig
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
        Me.Label18 = New System.Windows.Forms.Label()
        Me.xVCF = New System.Windows.Forms.TextBox()
        Me.xCalc = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xRefDensity = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xAutoConvert = New System.Windows.Forms.CheckBox()
        Me.xGroupBoxHand = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xGroupBoxHand.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(189, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "㎏/m3"
        '
        'xVCF
        '
        Me.xVCF.Location = New System.Drawing.Point(87, 50)
        Me.xVCF.Name = "xVCF"
        Me.xVCF.ReadOnly = True
        Me.xVCF.Size = New System.Drawing.Size(93, 21)
        Me.xVCF.TabIndex = 29
        '
        'xCalc
        '
        Me.xCalc.Location = New System.Drawing.Point(219, 44)
        Me.xCalc.Name = "xCalc"
        Me.xCalc.Size = New System.Drawing.Size(175, 29)
        Me.xCalc.TabIndex = 28
        Me.xCalc.Text = "使用手工视密和视温计算"
        Me.xCalc.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "V C F"
        '
        'xRefDensity
        '
        Me.xRefDensity.DecimalPlaces = 1
        Me.xRefDensity.Location = New System.Drawing.Point(87, 18)
        Me.xRefDensity.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.Size = New System.Drawing.Size(93, 21)
        Me.xRefDensity.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "标准密度"
        '
        'xAutoConvert
        '
        Me.xAutoConvert.AutoSize = True
        Me.xAutoConvert.Location = New System.Drawing.Point(21, 115)
        Me.xAutoConvert.Name = "xAutoConvert"
        Me.xAutoConvert.Size = New System.Drawing.Size(204, 16)
        Me.xAutoConvert.TabIndex = 25
        Me.xAutoConvert.Text = "读取密度设备时自动转换标准密度"
        Me.xAutoConvert.UseVisualStyleBackColor = True
        '
        'xGroupBoxHand
        '
        Me.xGroupBoxHand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xGroupBoxHand.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupBoxHand.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupBoxHand.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupBoxHand.Controls.Add(Me.xVCF)
        Me.xGroupBoxHand.Controls.Add(Me.xCalc)
        Me.xGroupBoxHand.Controls.Add(Me.Label18)
        Me.xGroupBoxHand.Controls.Add(Me.Label2)
        Me.xGroupBoxHand.Controls.Add(Me.Label1)
        Me.xGroupBoxHand.Controls.Add(Me.xRefDensity)
        Me.xGroupBoxHand.DrawTitleBox = False
        Me.xGroupBoxHand.Location = New System.Drawing.Point(3, 3)
        Me.xGroupBoxHand.Name = "xGroupBoxHand"
        Me.xGroupBoxHand.Size = New System.Drawing.Size(408, 97)
        '
        '
        '
        Me.xGroupBoxHand.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupBoxHand.Style.BackColorGradientAngle = 90
        Me.xGroupBoxHand.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderBottomWidth = 1
        Me.xGroupBoxHand.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupBoxHand.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderLeftWidth = 1
        Me.xGroupBoxHand.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderRightWidth = 1
        Me.xGroupBoxHand.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupBoxHand.Style.BorderTopWidth = 1
        Me.xGroupBoxHand.Style.CornerDiameter = 4
        Me.xGroupBoxHand.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupBoxHand.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupBoxHand.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupBoxHand.TabIndex = 36
        '
        'UCOilCalculatorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGroupBoxHand)
        Me.Controls.Add(Me.xAutoConvert)
        Me.Name = "UCOilCalculatorConfig"
        Me.Size = New System.Drawing.Size(414, 142)
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xGroupBoxHand.ResumeLayout(False)
        Me.xGroupBoxHand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xAutoConvert As System.Windows.Forms.CheckBox
    Friend WithEvents xCalc As System.Windows.Forms.Button
    Friend WithEvents xVCF As System.Windows.Forms.TextBox
    Friend WithEvents xGroupBoxHand As DevComponents.DotNetBar.Controls.GroupPanel

End Class
