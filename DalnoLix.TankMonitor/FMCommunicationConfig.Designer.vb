<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMCommunicationConfig
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMCommunicationConfig))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.xModify = New DevComponents.DotNetBar.ButtonItem()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xItemPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.xImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.xPanelControl = New DevComponents.DotNetBar.PanelEx()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xApply = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1.SuspendLayout()
        Me.xPanelControl.SuspendLayout()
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
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAdd, Me.xModify, Me.xDelete, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(819, 42)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        Me.RibbonBar1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'xAdd
        '
        Me.xAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAdd.Name = "xAdd"
        Me.xAdd.SubItemsExpandWidth = 14
        Me.xAdd.Symbol = ChrW(61525)
        Me.xAdd.Text = "添加"
        '
        'xModify
        '
        Me.xModify.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xModify.Name = "xModify"
        Me.xModify.SubItemsExpandWidth = 14
        Me.xModify.Symbol = ChrW(61528)
        Me.xModify.Text = "修改"
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Symbol = ChrW(61526)
        Me.xDelete.Text = "删除"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(61457)
        Me.xClose.Text = "关闭"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.xItemPanel)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx1.Location = New System.Drawing.Point(0, 42)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(244, 591)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xItemPanel
        '
        '
        '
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
        Me.xItemPanel.Size = New System.Drawing.Size(244, 591)
        Me.xItemPanel.TabIndex = 0
        Me.xItemPanel.Text = "ItemPanel1"
        '
        'xImageList
        '
        Me.xImageList.ImageStream = CType(resources.GetObject("xImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16)})      ' blank images in place of the stream, which no .resx holds
        Me.xImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList.Images.SetKeyName(0, "Connect_24.png")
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
        Me.ExpandableSplitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandableControl = Me.PanelEx1
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.ForeColor = System.Drawing.Color.Black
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
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(3, 591)
        Me.ExpandableSplitter1.TabIndex = 2
        Me.ExpandableSplitter1.TabStop = False
        '
        'xPanelControl
        '
        Me.xPanelControl.AutoScroll = True
        Me.xPanelControl.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelControl.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xPanelControl.Controls.Add(Me.Bar1)
        Me.xPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelControl.Location = New System.Drawing.Point(247, 42)
        Me.xPanelControl.Name = "xPanelControl"
        Me.xPanelControl.Size = New System.Drawing.Size(572, 591)
        Me.xPanelControl.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelControl.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelControl.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelControl.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelControl.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelControl.Style.GradientAngle = 90
        Me.xPanelControl.TabIndex = 3
        '
        'Bar1
        '
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xApply})
        Me.Bar1.Location = New System.Drawing.Point(0, 557)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(572, 34)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xHelp.ForeColor = System.Drawing.Color.SaddleBrown
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        Me.xHelp.Width = 350
        '
        'xApply
        '
        Me.xApply.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xApply.Enabled = False
        Me.xApply.Image = My.Resources.Resources.rImgOK_24_24
        Me.xApply.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xApply.Name = "xApply"
        Me.xApply.Text = "应用更改"
        '
        'FMCommunicationConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 633)
        Me.Controls.Add(Me.xPanelControl)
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
        Me.xPanelControl.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents xPanelControl As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xImageList As System.Windows.Forms.ImageList
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xApply As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xModify As DevComponents.DotNetBar.ButtonItem
End Class
