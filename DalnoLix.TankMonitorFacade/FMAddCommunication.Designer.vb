<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMAddCommunication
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMAddCommunication))
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xRemark = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.xTCPIP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xSerialPort = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(17, 100)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(83, 23)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "备   注:"
        '
        'xRemark
        '
        '
        '
        '
        Me.xRemark.Border.Class = "TextBoxBorder"
        Me.xRemark.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemark.Location = New System.Drawing.Point(126, 100)
        Me.xRemark.MaxLength = 150
        Me.xRemark.Name = "xRemark"
        Me.xRemark.Size = New System.Drawing.Size(254, 21)
        Me.xRemark.TabIndex = 2
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.xOK.Location = New System.Drawing.Point(247, 151)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(89, 27)
        Me.xOK.TabIndex = 3
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.xCancel.Image = CType(resources.GetObject("xCancel.Image"), System.Drawing.Image)
        Me.xCancel.Location = New System.Drawing.Point(344, 151)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(87, 27)
        Me.xCancel.TabIndex = 4
        Me.xCancel.Text = "取消"
        '
        'GroupPanel1
        '
        '
        '
        '
        Me.GroupPanel1.BackgroundStyle.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.BackgroundStyle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.xName)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.Controls.Add(Me.xTCPIP)
        Me.GroupPanel1.Controls.Add(Me.xSerialPort)
        Me.GroupPanel1.Controls.Add(Me.xRemark)
        Me.GroupPanel1.Controls.Add(Me.LabelX1)
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 7)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(431, 138)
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
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 5
        '
        'xName
        '
        '
        '
        '
        Me.xName.Border.Class = "TextBoxBorder"
        Me.xName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xName.Location = New System.Drawing.Point(126, 57)
        Me.xName.MaxLength = 50
        Me.xName.Name = "xName"
        Me.xName.Size = New System.Drawing.Size(142, 21)
        Me.xName.TabIndex = 7
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(17, 57)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(103, 23)
        Me.LabelX2.TabIndex = 6
        Me.LabelX2.Text = "通讯模块名称:"
        '
        'xTCPIP
        '
        Me.xTCPIP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTCPIP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTCPIP.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xTCPIP.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTCPIP.Location = New System.Drawing.Point(172, 16)
        Me.xTCPIP.Name = "xTCPIP"
        Me.xTCPIP.Size = New System.Drawing.Size(73, 32)
        Me.xTCPIP.TabIndex = 4
        Me.xTCPIP.Text = "网卡"
        '
        'xSerialPort
        '
        Me.xSerialPort.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xSerialPort.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSerialPort.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xSerialPort.Checked = True
        Me.xSerialPort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xSerialPort.CheckValue = "Y"
        Me.xSerialPort.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSerialPort.Location = New System.Drawing.Point(84, 16)
        Me.xSerialPort.Name = "xSerialPort"
        Me.xSerialPort.Size = New System.Drawing.Size(73, 32)
        Me.xSerialPort.TabIndex = 3
        Me.xSerialPort.Text = "串口"
        '
        'FMAddCommunication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 190)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.DoubleBuffered = False
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMAddCommunication"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "添加通讯模块"
        Me.GroupPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemark As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xTCPIP As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xSerialPort As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
