<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOPCServerConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOPCServerConfig))
        Me.xRibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xOPCServerEnable = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xCopy = New DevComponents.DotNetBar.ButtonItem()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xExit = New DevComponents.DotNetBar.ButtonItem()
        Me.xPanelLeft = New DevComponents.DotNetBar.PanelEx()
        Me.xAdvTree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.xElementStyleTank = New DevComponents.DotNetBar.ElementStyle()
        Me.xElementStyleGauge = New DevComponents.DotNetBar.ElementStyle()
        Me.ImageListTank = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridView = New System.Windows.Forms.DataGridView()
        Me.xColumnFieldName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnDataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnOPCTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUnitAdjust = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnfRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xDeleteItem = New DevComponents.DotNetBar.ButtonItem()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.xPanelLeft.SuspendLayout()
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xRibbonBar1
        '
        Me.xRibbonBar1.AutoOverflowEnabled = True
        Me.xRibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.xRibbonBar1, "xRibbonBar1")
        Me.xRibbonBar1.DragDropSupport = True
        Me.xRibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xOPCServerEnable, Me.xItemContainer1, Me.xSave, Me.xExit})
        Me.xRibbonBar1.ItemSpacing = 3
        Me.xRibbonBar1.Name = "xRibbonBar1"
        Me.xRibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleVisible = False
        '
        'xOPCServerEnable
        '
        Me.xOPCServerEnable.BeginGroup = True
        Me.xOPCServerEnable.Name = "xOPCServerEnable"
        resources.ApplyResources(Me.xOPCServerEnable, "xOPCServerEnable")
        '
        'xItemContainer1
        '
        Me.xItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainer1.Name = "xItemContainer1"
        Me.xItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCopy, Me.xDelete})
        Me.xItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xCopy
        '
        Me.xCopy.BeginGroup = True
        Me.xCopy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCopy.Image = My.Resources.Resources.rCopyAdd_32_32_3
        Me.xCopy.Name = "xCopy"
        Me.xCopy.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xCopy, "xCopy")
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Image = My.Resources.Resources.rDele_32_32
        Me.xDelete.ImageIndex = 1
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xDelete, "xDelete")
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Image = My.Resources.Resources.rSave_32
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xSave, "xSave")
        '
        'xExit
        '
        Me.xExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExit.Image = My.Resources.Resources.rExit32_32
        Me.xExit.ImageIndex = 2
        Me.xExit.Name = "xExit"
        Me.xExit.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xExit, "xExit")
        '
        'xPanelLeft
        '
        Me.xPanelLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xPanelLeft.Controls.Add(Me.xAdvTree)
        Me.xPanelLeft.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.xPanelLeft, "xPanelLeft")
        Me.xPanelLeft.Name = "xPanelLeft"
        Me.xPanelLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelLeft.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelLeft.Style.GradientAngle = 90
        '
        'xAdvTree
        '
        Me.xAdvTree.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.xAdvTree.AllowDrop = False
        Me.xAdvTree.AllowExternalDrop = False
        Me.xAdvTree.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xAdvTree.BackgroundStyle.Class = "TreeBorderKey"
        Me.xAdvTree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.xAdvTree, "xAdvTree")
        Me.xAdvTree.DragDropEnabled = False
        Me.xAdvTree.DragDropNodeCopyEnabled = False
        Me.xAdvTree.MultiNodeDragCountVisible = False
        Me.xAdvTree.MultiNodeDragDropAllowed = False
        Me.xAdvTree.Name = "xAdvTree"
        Me.xAdvTree.NodesConnector = Me.NodeConnector1
        Me.xAdvTree.NodeStyle = Me.xElementStyleTank
        Me.xAdvTree.PathSeparator = ";"
        Me.xAdvTree.Styles.Add(Me.xElementStyleTank)
        Me.xAdvTree.Styles.Add(Me.xElementStyleGauge)
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'xElementStyleTank
        '
        Me.xElementStyleTank.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleTank.Name = "xElementStyleTank"
        Me.xElementStyleTank.TextColor = System.Drawing.Color.DarkGreen
        '
        'xElementStyleGauge
        '
        Me.xElementStyleGauge.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleGauge.Name = "xElementStyleGauge"
        Me.xElementStyleGauge.TextColorSchemePart = CType(6, DevComponents.DotNetBar.eColorSchemePart)
        '
        'ImageListTank
        '
        Me.ImageListTank.ImageStream = CType(resources.GetObject("ImageListTank.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTank.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTank.Images.SetKeyName(0, "tank1")
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx2.Controls.Add(Me.xDataGridView)
        Me.PanelEx2.Controls.Add(Me.Bar1)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx2, "PanelEx2")
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        '
        'xDataGridView
        '
        ' No new-row line until run sets it from the stored switch: under Mono the grid commits and removes
        ' that line when its handle is created, before any field is bound, and breaks its current cell.
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnFieldName, Me.xColumnDataType, Me.xColumnOPCTag, Me.xColumnUnitAdjust, Me.xColumnfRemark})
        resources.ApplyResources(Me.xDataGridView, "xDataGridView")
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnFieldName
        '
        Me.xColumnFieldName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnFieldName.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.xColumnFieldName.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnFieldName, "xColumnFieldName")
        Me.xColumnFieldName.Name = "xColumnFieldName"
        Me.xColumnFieldName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnFieldName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnDataType
        '
        Me.xColumnDataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDataType.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnDataType, "xColumnDataType")
        Me.xColumnDataType.Name = "xColumnDataType"
        Me.xColumnDataType.ReadOnly = True
        '
        'xColumnOPCTag
        '
        Me.xColumnOPCTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnOPCTag.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnOPCTag, "xColumnOPCTag")
        Me.xColumnOPCTag.Name = "xColumnOPCTag"
        '
        'xColumnUnitAdjust
        '
        Me.xColumnUnitAdjust.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnUnitAdjust.FillWeight = 25.0!
        resources.ApplyResources(Me.xColumnUnitAdjust, "xColumnUnitAdjust")
        Me.xColumnUnitAdjust.Name = "xColumnUnitAdjust"
        Me.xColumnUnitAdjust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnUnitAdjust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnfRemark
        '
        Me.xColumnfRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnfRemark.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnfRemark, "xColumnfRemark")
        Me.xColumnfRemark.Name = "xColumnfRemark"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        resources.ApplyResources(Me.Bar1, "Bar1")
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar1.IsMaximized = False
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDeleteItem, Me.xHelp})
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Bar1.TabStop = False
        '
        'xDeleteItem
        '
        Me.xDeleteItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleteItem.Image = My.Resources.Resources.rDelete2
        Me.xDeleteItem.Name = "xDeleteItem"
        resources.ApplyResources(Me.xDeleteItem, "xDeleteItem")
        '
        'xHelp
        '
        Me.xHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.xHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandableControl = Me.xPanelLeft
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
        resources.ApplyResources(Me.ExpandableSplitter1, "ExpandableSplitter1")
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2010
        Me.ExpandableSplitter1.TabStop = False
        '
        'FrmOPCServerConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.xPanelLeft)
        Me.Controls.Add(Me.xRibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Name = "FrmOPCServerConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.xPanelLeft.ResumeLayout(False)
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xRibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xPanelLeft As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImageListTank As System.Windows.Forms.ImageList
    Friend WithEvents xCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xDeleteItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xAdvTree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents xElementStyleTank As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xElementStyleGauge As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xOPCServerEnable As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xColumnFieldName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnDataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnOPCTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUnitAdjust As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnfRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
