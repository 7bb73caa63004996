<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMCommunicationConfig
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMCommunicationConfig))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.xImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.xAdd = New DevComponents.DotNetBar.ButtonItem
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem
        Me.xClose = New DevComponents.DotNetBar.ButtonItem
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.xItemPanel = New DevComponents.DotNetBar.ItemPanel
        Me.xImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter
        Me.xConfigPanel2 = New DevComponents.DotNetBar.PanelEx
        Me.xConfigPanel = New DevComponents.DotNetBar.PanelEx
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.xHelp = New DevComponents.DotNetBar.LabelItem
        Me.xApply = New DevComponents.DotNetBar.ButtonItem
        Me.PanelEx1.SuspendLayout()
        Me.xConfigPanel2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Images = Me.xImageList2
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAdd, Me.xDelete, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(959, 42)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xImageList2
        '
        Me.xImageList2.ImageStream = CType(resources.GetObject("xImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList2.Images.SetKeyName(0, "Add_32_32_0.png")
        Me.xImageList2.Images.SetKeyName(1, "Dele_32_32_0.png")
        Me.xImageList2.Images.SetKeyName(2, "Exit32_32.png")
        '
        'xAdd
        '
        Me.xAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAdd.ImageIndex = 0
        Me.xAdd.Name = "xAdd"
        Me.xAdd.SubItemsExpandWidth = 14
        Me.xAdd.Text = "添加"
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.ImageIndex = 1
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Text = "删除"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.ImageIndex = 2
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Text = "退出"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.xItemPanel)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx1.Location = New System.Drawing.Point(0, 42)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(244, 492)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xItemPanel
        '
        Me.xItemPanel.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.xItemPanel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xItemPanel.BackgroundStyle.BorderBottomWidth = 1
        Me.xItemPanel.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.xItemPanel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xItemPanel.BackgroundStyle.BorderLeftWidth = 1
        Me.xItemPanel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xItemPanel.BackgroundStyle.BorderRightWidth = 1
        Me.xItemPanel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xItemPanel.BackgroundStyle.BorderTopWidth = 1
        Me.xItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanel.BackgroundStyle.PaddingBottom = 1
        Me.xItemPanel.BackgroundStyle.PaddingLeft = 1
        Me.xItemPanel.BackgroundStyle.PaddingRight = 1
        Me.xItemPanel.BackgroundStyle.PaddingTop = 1
        Me.xItemPanel.ContainerControlProcessDialogKey = True
        Me.xItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanel.Images = Me.xImageList
        Me.xItemPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1})
        Me.xItemPanel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemPanel.Location = New System.Drawing.Point(0, 0)
        Me.xItemPanel.Name = "xItemPanel"
        Me.xItemPanel.Size = New System.Drawing.Size(244, 492)
        Me.xItemPanel.TabIndex = 0
        Me.xItemPanel.Text = "ItemPanel1"
        '
        'xImageList
        '
        Me.xImageList.ImageStream = CType(resources.GetObject("xImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList.Images.SetKeyName(0, "Connect_24.png")
        Me.xImageList.Images.SetKeyName(1, "OK_24_24.png")
        '
        'ButtonItem1
        '
        Me.ButtonItem1.AutoCheckOnClick = True
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.ImageIndex = 0
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "ButtonItem1"
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandableControl = Me.PanelEx1
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.SystemColors.ControlText
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(244, 42)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(3, 492)
        Me.ExpandableSplitter1.TabIndex = 2
        Me.ExpandableSplitter1.TabStop = False
        '
        'xConfigPanel2
        '
        Me.xConfigPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.xConfigPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xConfigPanel2.Controls.Add(Me.xConfigPanel)
        Me.xConfigPanel2.Controls.Add(Me.Bar1)
        Me.xConfigPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xConfigPanel2.Location = New System.Drawing.Point(247, 42)
        Me.xConfigPanel2.Name = "xConfigPanel2"
        Me.xConfigPanel2.Size = New System.Drawing.Size(712, 492)
        Me.xConfigPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xConfigPanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xConfigPanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xConfigPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xConfigPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xConfigPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xConfigPanel2.Style.GradientAngle = 90
        Me.xConfigPanel2.TabIndex = 3
        '
        'xConfigPanel
        '
        Me.xConfigPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.xConfigPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xConfigPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xConfigPanel.Location = New System.Drawing.Point(0, 0)
        Me.xConfigPanel.Name = "xConfigPanel"
        Me.xConfigPanel.Size = New System.Drawing.Size(712, 458)
        Me.xConfigPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xConfigPanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xConfigPanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xConfigPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xConfigPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xConfigPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xConfigPanel.Style.GradientAngle = 90
        Me.xConfigPanel.TabIndex = 2
        '
        'Bar1
        '
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Images = Me.xImageList
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xApply})
        Me.Bar1.Location = New System.Drawing.Point(0, 458)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(712, 34)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xHelp.ForeColor = System.Drawing.Color.DarkGreen
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        Me.xHelp.Width = 300
        '
        'xApply
        '
        Me.xApply.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xApply.Enabled = False
        Me.xApply.ImageIndex = 1
        Me.xApply.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xApply.Name = "xApply"
        Me.xApply.Text = "保存更改"
        '
        'FMCommunicationConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 534)
        Me.Controls.Add(Me.xConfigPanel2)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMCommunicationConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "通讯模块配置"
        Me.PanelEx1.ResumeLayout(False)
        Me.xConfigPanel2.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents xConfigPanel2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xImageList As System.Windows.Forms.ImageList
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xApply As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents xAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xConfigPanel As DevComponents.DotNetBar.PanelEx
End Class
