<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCModbusTcpServerConfig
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
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.xRemark = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.xAutoIP = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.xPort = New DevComponents.Editors.IntegerInput
        Me.xLabPort = New DevComponents.DotNetBar.LabelX
        Me.xIP = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.xLabIP = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.xPause = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupPanel1.SuspendLayout()
        CType(Me.xPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.xPause)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.Controls.Add(Me.xRemark)
        Me.GroupPanel1.Controls.Add(Me.LabelX1)
        Me.GroupPanel1.Controls.Add(Me.xAutoIP)
        Me.GroupPanel1.Controls.Add(Me.xPort)
        Me.GroupPanel1.Controls.Add(Me.xLabPort)
        Me.GroupPanel1.Controls.Add(Me.xIP)
        Me.GroupPanel1.Controls.Add(Me.xLabIP)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(402, 204)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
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
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.[Near]
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 0
        Me.GroupPanel1.Text = "ModBus Tcp"
        '
        'xRemark
        '
        '
        '
        '
        Me.xRemark.Border.Class = "TextBoxBorder"
        Me.xRemark.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemark.Location = New System.Drawing.Point(101, 93)
        Me.xRemark.MaxLength = 200
        Me.xRemark.Name = "xRemark"
        Me.xRemark.Size = New System.Drawing.Size(258, 21)
        Me.xRemark.TabIndex = 6
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(14, 91)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(60, 24)
        Me.LabelX1.TabIndex = 5
        Me.LabelX1.Text = "备注"
        '
        'xAutoIP
        '
        '
        '
        '
        Me.xAutoIP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAutoIP.Location = New System.Drawing.Point(266, 13)
        Me.xAutoIP.Name = "xAutoIP"
        Me.xAutoIP.Size = New System.Drawing.Size(97, 17)
        Me.xAutoIP.TabIndex = 4
        Me.xAutoIP.Text = "自动绑定IP"
        '
        'xPort
        '
        Me.xPort.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xPort.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPort.Location = New System.Drawing.Point(101, 51)
        Me.xPort.MaxValue = 65535
        Me.xPort.MinValue = 1
        Me.xPort.Name = "xPort"
        Me.xPort.ShowUpDown = True
        Me.xPort.Size = New System.Drawing.Size(67, 21)
        Me.xPort.TabIndex = 3
        Me.xPort.Value = 502
        '
        'xLabPort
        '
        '
        '
        '
        Me.xLabPort.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabPort.Location = New System.Drawing.Point(14, 49)
        Me.xLabPort.Name = "xLabPort"
        Me.xLabPort.Size = New System.Drawing.Size(60, 24)
        Me.xLabPort.TabIndex = 2
        Me.xLabPort.Text = "绑定端口"
        '
        'xIP
        '
        Me.xIP.DisplayMember = "Text"
        Me.xIP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.xIP.FormattingEnabled = True
        Me.xIP.ItemHeight = 15
        Me.xIP.Location = New System.Drawing.Point(101, 11)
        Me.xIP.Name = "xIP"
        Me.xIP.Size = New System.Drawing.Size(158, 21)
        Me.xIP.TabIndex = 1
        '
        'xLabIP
        '
        '
        '
        '
        Me.xLabIP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabIP.Location = New System.Drawing.Point(14, 9)
        Me.xLabIP.Name = "xLabIP"
        Me.xLabIP.Size = New System.Drawing.Size(60, 24)
        Me.xLabIP.TabIndex = 0
        Me.xLabIP.Text = "绑定IP"
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(14, 133)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(60, 24)
        Me.LabelX2.TabIndex = 7
        Me.LabelX2.Text = "暂停使用"
        '
        'xPause
        '
        '
        '
        '
        Me.xPause.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPause.Location = New System.Drawing.Point(101, 138)
        Me.xPause.Name = "xPause"
        Me.xPause.Size = New System.Drawing.Size(97, 17)
        Me.xPause.TabIndex = 8
        '
        'UCModbusTcpServerConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupPanel1)
        Me.Name = "UCModbusTcpServerConfig"
        Me.Size = New System.Drawing.Size(402, 204)
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.xPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xIP As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents xLabIP As DevComponents.DotNetBar.LabelX
    Friend WithEvents xPort As DevComponents.Editors.IntegerInput
    Friend WithEvents xLabPort As DevComponents.DotNetBar.LabelX
    Friend WithEvents xAutoIP As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xRemark As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xPause As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX

End Class
