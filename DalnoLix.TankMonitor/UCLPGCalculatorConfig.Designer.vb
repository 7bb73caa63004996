<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCLPGCalculatorConfig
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
        Me.xGroupBoxHand = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xGroupBoxHand.SuspendLayout()
        Me.SuspendLayout()
        '
        'xRefDensity
        '
        Me.xRefDensity.DecimalPlaces = 1
        Me.xRefDensity.Location = New System.Drawing.Point(77, 12)
        Me.xRefDensity.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.Size = New System.Drawing.Size(93, 21)
        Me.xRefDensity.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "标准密度"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(182, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "㎏/m3"
        '
        'xGroupBoxHand
        '
        Me.xGroupBoxHand.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupBoxHand.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupBoxHand.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xGroupBoxHand.Controls.Add(Me.xRefDensity)
        Me.xGroupBoxHand.Controls.Add(Me.Label14)
        Me.xGroupBoxHand.Controls.Add(Me.Label17)
        Me.xGroupBoxHand.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupBoxHand.DrawTitleBox = False
        Me.xGroupBoxHand.Location = New System.Drawing.Point(0, 0)
        Me.xGroupBoxHand.Name = "xGroupBoxHand"
        Me.xGroupBoxHand.Size = New System.Drawing.Size(362, 57)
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
        Me.xGroupBoxHand.TabIndex = 34
        '
        'UCLPGCalculatorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGroupBoxHand)
        Me.Name = "UCLPGCalculatorConfig"
        Me.Size = New System.Drawing.Size(362, 67)
        CType(Me.xRefDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xGroupBoxHand.ResumeLayout(False)
        Me.xGroupBoxHand.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xRefDensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xGroupBoxHand As DevComponents.DotNetBar.Controls.GroupPanel

End Class
