<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMAddCommunication
    Inherits DalnoLix.MaxFormBase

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
        Me.xTabControl = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.xEnrafGPU = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xModbusRTU = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xTabItemSerialport = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.xOpc = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xModbusTcp = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xTabItemEnternet = New DevComponents.DotNetBar.SuperTabItem()
        Me.xName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.xTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xTabControl.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(14, 143)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(83, 23)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "备   注:"
        '
        'xRemark
        '
        Me.xRemark.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.xRemark.Border.Class = "TextBoxBorder"
        Me.xRemark.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemark.Location = New System.Drawing.Point(123, 143)
        Me.xRemark.MaxLength = 150
        Me.xRemark.Name = "xRemark"
        Me.xRemark.Size = New System.Drawing.Size(254, 21)
        Me.xRemark.TabIndex = 2
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xOK.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rImgOK_24_24
        Me.xOK.Location = New System.Drawing.Point(312, 200)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(89, 27)
        Me.xOK.TabIndex = 3
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xCancel.Image = CType(resources.GetObject("xCancel.Image"), System.Drawing.Image)
        Me.xCancel.Location = New System.Drawing.Point(409, 200)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(87, 27)
        Me.xCancel.TabIndex = 4
        Me.xCancel.Text = "取消"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.xTabControl)
        Me.GroupPanel1.Controls.Add(Me.xName)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.Controls.Add(Me.xRemark)
        Me.GroupPanel1.Controls.Add(Me.LabelX1)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(499, 188)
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
        'xTabControl
        '
        Me.xTabControl.AutoCloseTabs = False
        Me.xTabControl.CloseButtonOnTabsAlwaysDisplayed = False
        '
        '
        '
        '
        '
        '
        Me.xTabControl.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.xTabControl.ControlBox.MenuBox.Name = ""
        Me.xTabControl.ControlBox.Name = ""
        Me.xTabControl.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTabControl.ControlBox.MenuBox, Me.xTabControl.ControlBox.CloseBox})
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel1)
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel2)
        Me.xTabControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.xTabControl.Location = New System.Drawing.Point(0, 0)
        Me.xTabControl.Name = "xTabControl"
        Me.xTabControl.ReorderTabsEnabled = True
        Me.xTabControl.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.xTabControl.SelectedTabIndex = 0
        Me.xTabControl.Size = New System.Drawing.Size(493, 102)
        Me.xTabControl.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTabControl.TabIndex = 9
        Me.xTabControl.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTabItemSerialport, Me.xTabItemEnternet})
        Me.xTabControl.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.xEnrafGPU)
        Me.SuperTabControlPanel1.Controls.Add(Me.xModbusRTU)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(493, 74)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.xTabItemSerialport
        '
        'xEnrafGPU
        '
        Me.xEnrafGPU.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xEnrafGPU.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnrafGPU.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xEnrafGPU.Checked = True
        Me.xEnrafGPU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xEnrafGPU.CheckValue = "Y"
        Me.xEnrafGPU.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xEnrafGPU.Location = New System.Drawing.Point(37, 22)
        Me.xEnrafGPU.Name = "xEnrafGPU"
        Me.xEnrafGPU.Size = New System.Drawing.Size(114, 32)
        Me.xEnrafGPU.TabIndex = 3
        Me.xEnrafGPU.Text = "Enraf GPU"
        '
        'xModbusRTU
        '
        Me.xModbusRTU.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xModbusRTU.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xModbusRTU.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xModbusRTU.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xModbusRTU.Location = New System.Drawing.Point(172, 22)
        Me.xModbusRTU.Name = "xModbusRTU"
        Me.xModbusRTU.Size = New System.Drawing.Size(125, 32)
        Me.xModbusRTU.TabIndex = 4
        Me.xModbusRTU.Text = "Modbus RTU"
        '
        'xTabItemSerialport
        '
        Me.xTabItemSerialport.AttachedControl = Me.SuperTabControlPanel1
        Me.xTabItemSerialport.GlobalItem = False
        Me.xTabItemSerialport.Name = "xTabItemSerialport"
        Me.xTabItemSerialport.Text = "串口"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.xOpc)
        Me.SuperTabControlPanel2.Controls.Add(Me.xModbusTcp)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(493, 74)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.xTabItemEnternet
        '
        'xOpc
        '
        Me.xOpc.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xOpc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xOpc.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xOpc.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xOpc.Location = New System.Drawing.Point(169, 22)
        Me.xOpc.Name = "xOpc"
        Me.xOpc.Size = New System.Drawing.Size(73, 32)
        Me.xOpc.TabIndex = 11
        Me.xOpc.Text = "OPC"
        '
        'xModbusTcp
        '
        Me.xModbusTcp.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xModbusTcp.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xModbusTcp.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xModbusTcp.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xModbusTcp.Location = New System.Drawing.Point(38, 22)
        Me.xModbusTcp.Name = "xModbusTcp"
        Me.xModbusTcp.Size = New System.Drawing.Size(125, 32)
        Me.xModbusTcp.TabIndex = 10
        Me.xModbusTcp.Text = "Modbus TCP"
        '
        'xTabItemEnternet
        '
        Me.xTabItemEnternet.AttachedControl = Me.SuperTabControlPanel2
        Me.xTabItemEnternet.GlobalItem = False
        Me.xTabItemEnternet.Name = "xTabItemEnternet"
        Me.xTabItemEnternet.Text = "以太网"
        '
        'xName
        '
        Me.xName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.xName.Border.Class = "TextBoxBorder"
        Me.xName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xName.Location = New System.Drawing.Point(123, 112)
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
        Me.LabelX2.Location = New System.Drawing.Point(14, 112)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(103, 23)
        Me.LabelX2.TabIndex = 6
        Me.LabelX2.Text = "通讯模块名称:"
        '
        'FMAddCommunication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 233)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMAddCommunication"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "添加通讯模块"
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.xTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xTabControl.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemark As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xModbusRTU As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xEnrafGPU As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xTabControl As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents xTabItemSerialport As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents xTabItemEnternet As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents xOpc As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xModbusTcp As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
