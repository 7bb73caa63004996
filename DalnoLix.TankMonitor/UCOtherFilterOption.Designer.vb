<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOtherFilterOption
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
        Me.xp3 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xp2 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xP1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.xTmpName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.xGroupPress = New DevComponents.DotNetBar.Controls.GroupPanel()
        CType(Me.xp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.xGroupPress.SuspendLayout()
        Me.SuspendLayout()
        '
        'xp3
        '
        Me.xp3.DecimalPlaces = 3
        Me.xp3.Location = New System.Drawing.Point(82, 60)
        Me.xp3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xp3.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xp3.Name = "xp3"
        Me.xp3.Size = New System.Drawing.Size(121, 21)
        Me.xp3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "P3"
        '
        'xp2
        '
        Me.xp2.DecimalPlaces = 3
        Me.xp2.Location = New System.Drawing.Point(82, 35)
        Me.xp2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xp2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xp2.Name = "xp2"
        Me.xp2.Size = New System.Drawing.Size(121, 21)
        Me.xp2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "P2"
        '
        'xP1
        '
        Me.xP1.DecimalPlaces = 3
        Me.xP1.Location = New System.Drawing.Point(82, 10)
        Me.xP1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xP1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(121, 21)
        Me.xP1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "P1"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.xTmpName)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(5, 5)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(534, 65)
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
        Me.GroupPanel1.TabIndex = 8
        Me.GroupPanel1.Text = "罐临时标记(原来的罐编号位置会显示此名称)"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(18, 10)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(106, 22)
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX3.TabIndex = 1
        Me.LabelX3.Text = "标记名称"
        '
        'xTmpName
        '
        '
        '
        '
        Me.xTmpName.Border.Class = "TextBoxBorder"
        Me.xTmpName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTmpName.Location = New System.Drawing.Point(140, 10)
        Me.xTmpName.Name = "xTmpName"
        Me.xTmpName.Size = New System.Drawing.Size(166, 21)
        Me.xTmpName.TabIndex = 0
        '
        'xGroupPress
        '
        Me.xGroupPress.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupPress.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupPress.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xGroupPress.Controls.Add(Me.xp3)
        Me.xGroupPress.Controls.Add(Me.xP1)
        Me.xGroupPress.Controls.Add(Me.Label2)
        Me.xGroupPress.Controls.Add(Me.Label3)
        Me.xGroupPress.Controls.Add(Me.xp2)
        Me.xGroupPress.Controls.Add(Me.Label1)
        Me.xGroupPress.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupPress.DrawTitleBox = False
        Me.xGroupPress.Location = New System.Drawing.Point(5, 70)
        Me.xGroupPress.Name = "xGroupPress"
        Me.xGroupPress.Size = New System.Drawing.Size(534, 123)
        '
        '
        '
        Me.xGroupPress.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupPress.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupPress.Style.BackColorGradientAngle = 90
        Me.xGroupPress.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPress.Style.BorderBottomWidth = 1
        Me.xGroupPress.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupPress.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPress.Style.BorderLeftWidth = 1
        Me.xGroupPress.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPress.Style.BorderRightWidth = 1
        Me.xGroupPress.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPress.Style.BorderTopWidth = 1
        Me.xGroupPress.Style.CornerDiameter = 4
        Me.xGroupPress.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupPress.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupPress.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupPress.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupPress.TabIndex = 11
        Me.xGroupPress.Text = "压力偏移量系数调整"
        '
        'UCOtherFilterOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.xGroupPress)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.Name = "UCOtherFilterOption"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(544, 198)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.PressOptions"
        CType(Me.xp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.xGroupPress.ResumeLayout(False)
        Me.xGroupPress.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xTmpName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xGroupPress As DevComponents.DotNetBar.Controls.GroupPanel

End Class
