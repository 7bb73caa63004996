<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMMeterConfig2
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMMeterConfig2))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xButtonAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.xAddCopy = New DevComponents.DotNetBar.ButtonItem()
        Me.xButtonModify = New DevComponents.DotNetBar.ButtonItem()
        Me.xButtonDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xButtonMore = New DevComponents.DotNetBar.ButtonItem()
        Me.xRangAndOvertimeConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xGridView1 = New DalnoLix.TankMonitor.XGaugeGridView()
        Me.xSingleView1 = New DalnoLix.TankMonitor.XGaugeSingleView()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.xTreeView1 = New System.Windows.Forms.TreeView()
        Me.xImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xButtonAdd, Me.xAddCopy, Me.xButtonModify, Me.xButtonDelete, Me.xButtonMore, Me.xRangAndOvertimeConfig})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(934, 31)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xButtonAdd
        '
        Me.xButtonAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonAdd.Name = "xButtonAdd"
        Me.xButtonAdd.SubItemsExpandWidth = 14
        Me.xButtonAdd.Symbol = ChrW(61525)
        Me.xButtonAdd.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Add"
        Me.xButtonAdd.Text = "添加"
        '
        'xAddCopy
        '
        Me.xAddCopy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddCopy.Name = "xAddCopy"
        Me.xAddCopy.SubItemsExpandWidth = 14
        Me.xAddCopy.Symbol = ChrW(61637)
        Me.xAddCopy.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Add"
        Me.xAddCopy.Text = "复制新仪表"
        '
        'xButtonModify
        '
        Me.xButtonModify.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonModify.Name = "xButtonModify"
        Me.xButtonModify.SubItemsExpandWidth = 14
        Me.xButtonModify.Symbol = ChrW(61508)
        Me.xButtonModify.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Update"
        Me.xButtonModify.Text = "修改"
        '
        'xButtonDelete
        '
        Me.xButtonDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonDelete.Name = "xButtonDelete"
        Me.xButtonDelete.SubItemsExpandWidth = 14
        Me.xButtonDelete.Symbol = ChrW(61526)
        Me.xButtonDelete.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Delete"
        Me.xButtonDelete.Text = "删除"
        '
        'xButtonMore
        '
        Me.xButtonMore.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonMore.Name = "xButtonMore"
        Me.xButtonMore.SubItemsExpandWidth = 14
        Me.xButtonMore.Symbol = ChrW(61459)
        Me.xButtonMore.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Para"
        Me.xButtonMore.Text = "更多参数设置"
        '
        'xRangAndOvertimeConfig
        '
        Me.xRangAndOvertimeConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRangAndOvertimeConfig.Name = "xRangAndOvertimeConfig"
        Me.xRangAndOvertimeConfig.SubItemsExpandWidth = 14
        Me.xRangAndOvertimeConfig.Symbol = ChrW(61668)
        Me.xRangAndOvertimeConfig.Text = "有效值范围和超时设定"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.Controls.Add(Me.ExpandableSplitter1)
        Me.PanelEx1.Controls.Add(Me.xTreeView1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 31)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(934, 512)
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
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.xGridView1)
        Me.PanelEx2.Controls.Add(Me.xSingleView1)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(276, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(658, 512)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 4
        Me.PanelEx2.Text = "PanelEx2"
        '
        'xGridView1
        '
        Me.xGridView1.Location = New System.Drawing.Point(4, 217)
        Me.xGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.xGridView1.mLoaded = False
        Me.xGridView1.Name = "xGridView1"
        Me.xGridView1.Size = New System.Drawing.Size(510, 136)
        Me.xGridView1.TabIndex = 3
        '
        'xSingleView1
        '
        Me.xSingleView1.Location = New System.Drawing.Point(23, 17)
        Me.xSingleView1.Margin = New System.Windows.Forms.Padding(4)
        Me.xSingleView1.mLoaded = False
        Me.xSingleView1.Name = "xSingleView1"
        Me.xSingleView1.Size = New System.Drawing.Size(456, 190)
        Me.xSingleView1.TabIndex = 2
        Me.xSingleView1.Visible = False
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(270, 0)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(6, 512)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Style2007
        Me.ExpandableSplitter1.TabIndex = 2
        Me.ExpandableSplitter1.TabStop = False
        '
        'xTreeView1
        '
        Me.xTreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.xTreeView1.ImageIndex = 0
        Me.xTreeView1.ImageList = Me.xImageList
        Me.xTreeView1.Location = New System.Drawing.Point(0, 0)
        Me.xTreeView1.Name = "xTreeView1"
        Me.xTreeView1.SelectedImageIndex = 0
        Me.xTreeView1.Size = New System.Drawing.Size(270, 512)
        Me.xTreeView1.TabIndex = 1
        '
        'xImageList
        '
        Me.xImageList.ImageStream = CType(resources.GetObject("xImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})      ' blank images in place of the stream, which no .resx holds
        Me.xImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList.Images.SetKeyName(0, "Computer")
        Me.xImageList.Images.SetKeyName(1, "Connect")
        Me.xImageList.Images.SetKeyName(2, "DisConnect")
        Me.xImageList.Images.SetKeyName(3, "Gauge")
        '
        'FMMeterConfig2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 543)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "FMMeterConfig2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "仪表配置"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xButtonAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAddCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xButtonModify As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xButtonDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xButtonMore As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xTreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents xSingleView1 As DalnoLix.TankMonitor.XGaugeSingleView
    Friend WithEvents xGridView1 As DalnoLix.TankMonitor.XGaugeGridView
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xImageList As System.Windows.Forms.ImageList
    Friend WithEvents xRangAndOvertimeConfig As DevComponents.DotNetBar.ButtonItem
End Class
