<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModbusValueIndex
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModbusValueIndex))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RibbonClientPanel2 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        Me.xAdvTree = New DevComponents.AdvTree.AdvTree()
        Me.xElementStyleTank = New DevComponents.DotNetBar.ElementStyle()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.xElementStyleGauge = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.xElementStyleAll = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle4 = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle5 = New DevComponents.DotNetBar.ElementStyle()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnObject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnObjGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnModbusField = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnFunction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnDataType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnValueAddress = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        Me.xColumnPrecision = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnUnitAdjust = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnRepeatNum = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        Me.xColumnMin = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnMax = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnNullValue = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnUserDefind = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBarStatus = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.xBar1 = New DevComponents.DotNetBar.Bar()
        Me.xNumericUpDownAddress = New System.Windows.Forms.NumericUpDown()
        Me.xCheckBoxModbusExport = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xIntMode1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xIntMode2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.xFunctionLab = New DevComponents.DotNetBar.LabelItem()
        Me.xFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xCommConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xCopyTank = New DevComponents.DotNetBar.ButtonItem()
        Me.xDeleTank = New DevComponents.DotNetBar.ButtonItem()
        Me.xDeleItem = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonClientPanel1 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.RibbonClientPanel2.SuspendLayout()
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBar1.SuspendLayout()
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonClientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RibbonClientPanel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelEx1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xBarStatus)
        '
        'RibbonClientPanel2
        '
        Me.RibbonClientPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel2.Controls.Add(Me.xAdvTree)
        resources.ApplyResources(Me.RibbonClientPanel2, "RibbonClientPanel2")
        Me.RibbonClientPanel2.Name = "RibbonClientPanel2"
        Me.RibbonClientPanel2.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel2.Style.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.RibbonClientPanel2.StyleMouseDown.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.RibbonClientPanel2.StyleMouseOver.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        '
        'xAdvTree
        '
        Me.xAdvTree.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.xAdvTree.BackColor = System.Drawing.SystemColors.Window
        Me.xAdvTree.BackgroundStyle.Class = "TreeBorderKey"
        Me.xAdvTree.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xAdvTree.CellStyleDefault = Me.xElementStyleTank
        resources.ApplyResources(Me.xAdvTree, "xAdvTree")
        Me.xAdvTree.DragDropEnabled = False
        Me.xAdvTree.DragDropNodeCopyEnabled = False
        Me.xAdvTree.MultiNodeDragCountVisible = False
        Me.xAdvTree.MultiNodeDragDropAllowed = False
        Me.xAdvTree.Name = "xAdvTree"
        Me.xAdvTree.NodesConnector = Me.NodeConnector1
        Me.xAdvTree.NodeStyle = Me.xElementStyleTank
        Me.xAdvTree.PaintDragDropInsertMarker = False
        Me.xAdvTree.PathSeparator = ";"
        Me.xAdvTree.Styles.Add(Me.xElementStyleTank)
        Me.xAdvTree.Styles.Add(Me.xElementStyleGauge)
        Me.xAdvTree.Styles.Add(Me.ElementStyle1)
        Me.xAdvTree.Styles.Add(Me.ElementStyle2)
        Me.xAdvTree.Styles.Add(Me.xElementStyleAll)
        Me.xAdvTree.Styles.Add(Me.ElementStyle4)
        Me.xAdvTree.Styles.Add(Me.ElementStyle5)
        '
        'xElementStyleTank
        '
        Me.xElementStyleTank.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xElementStyleTank.Name = "xElementStyleTank"
        Me.xElementStyleTank.TextColor = System.Drawing.Color.DarkBlue
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'xElementStyleGauge
        '
        Me.xElementStyleGauge.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xElementStyleGauge.Name = "xElementStyleGauge"
        Me.xElementStyleGauge.TextColorSchemePart = CType(15, DevComponents.DotNetBar.eColorSchemePart)
        '
        'ElementStyle1
        '
        Me.ElementStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ElementStyle1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.ElementStyle1.BackColorGradientAngle = 90
        Me.ElementStyle1.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle1.BorderBottomWidth = 1
        Me.ElementStyle1.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle1.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle1.BorderLeftWidth = 1
        Me.ElementStyle1.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle1.BorderRightWidth = 1
        Me.ElementStyle1.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle1.BorderTopWidth = 1
        Me.ElementStyle1.CornerDiameter = 4
        Me.ElementStyle1.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.ElementStyle1.Description = "Blue"
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.PaddingBottom = 1
        Me.ElementStyle1.PaddingLeft = 1
        Me.ElementStyle1.PaddingRight = 1
        Me.ElementStyle1.PaddingTop = 1
        Me.ElementStyle1.TextColor = System.Drawing.Color.Black
        '
        'ElementStyle2
        '
        Me.ElementStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ElementStyle2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.ElementStyle2.BackColorGradientAngle = 90
        Me.ElementStyle2.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle2.BorderBottomWidth = 1
        Me.ElementStyle2.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle2.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle2.BorderLeftWidth = 1
        Me.ElementStyle2.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle2.BorderRightWidth = 1
        Me.ElementStyle2.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle2.BorderTopWidth = 1
        Me.ElementStyle2.CornerDiameter = 4
        Me.ElementStyle2.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.ElementStyle2.Description = "Blue"
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.PaddingBottom = 1
        Me.ElementStyle2.PaddingLeft = 1
        Me.ElementStyle2.PaddingRight = 1
        Me.ElementStyle2.PaddingTop = 1
        Me.ElementStyle2.TextColor = System.Drawing.Color.Black
        '
        'xElementStyleAll
        '
        Me.xElementStyleAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.xElementStyleAll.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.xElementStyleAll.BackColorGradientAngle = 90
        Me.xElementStyleAll.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xElementStyleAll.BorderBottomWidth = 1
        Me.xElementStyleAll.BorderColor = System.Drawing.Color.DarkGray
        Me.xElementStyleAll.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xElementStyleAll.BorderLeftWidth = 1
        Me.xElementStyleAll.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xElementStyleAll.BorderRightWidth = 1
        Me.xElementStyleAll.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xElementStyleAll.BorderTopWidth = 1
        Me.xElementStyleAll.CornerDiameter = 4
        Me.xElementStyleAll.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xElementStyleAll.Description = "BlueLight"
        Me.xElementStyleAll.Name = "xElementStyleAll"
        Me.xElementStyleAll.PaddingBottom = 1
        Me.xElementStyleAll.PaddingLeft = 1
        Me.xElementStyleAll.PaddingRight = 1
        Me.xElementStyleAll.PaddingTop = 1
        Me.xElementStyleAll.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'ElementStyle4
        '
        Me.ElementStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.ElementStyle4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.ElementStyle4.BackColorGradientAngle = 90
        Me.ElementStyle4.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle4.BorderBottomWidth = 1
        Me.ElementStyle4.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle4.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle4.BorderLeftWidth = 1
        Me.ElementStyle4.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle4.BorderRightWidth = 1
        Me.ElementStyle4.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle4.BorderTopWidth = 1
        Me.ElementStyle4.CornerDiameter = 4
        Me.ElementStyle4.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.ElementStyle4.Description = "Yellow"
        Me.ElementStyle4.Name = "ElementStyle4"
        Me.ElementStyle4.PaddingBottom = 1
        Me.ElementStyle4.PaddingLeft = 1
        Me.ElementStyle4.PaddingRight = 1
        Me.ElementStyle4.PaddingTop = 1
        Me.ElementStyle4.TextColor = System.Drawing.Color.Black
        '
        'ElementStyle5
        '
        Me.ElementStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ElementStyle5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ElementStyle5.BackColorGradientAngle = 90
        Me.ElementStyle5.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle5.BorderBottomWidth = 1
        Me.ElementStyle5.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle5.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle5.BorderLeftWidth = 1
        Me.ElementStyle5.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle5.BorderRightWidth = 1
        Me.ElementStyle5.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ElementStyle5.BorderTopWidth = 1
        Me.ElementStyle5.CornerDiameter = 4
        Me.ElementStyle5.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.ElementStyle5.Description = "Purple"
        Me.ElementStyle5.Name = "ElementStyle5"
        Me.ElementStyle5.PaddingBottom = 1
        Me.ElementStyle5.PaddingLeft = 1
        Me.ElementStyle5.PaddingRight = 1
        Me.ElementStyle5.PaddingTop = 1
        Me.ElementStyle5.TextColor = System.Drawing.Color.Black
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx1, "PanelEx1")
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.GradientAngle = 90
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.Controls.Add(Me.xDataGridView)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx2, "PanelEx2")
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.GradientAngle = 90
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnObject, Me.xColumnObjGID, Me.xColumnModbusField, Me.xColumnFunction, Me.xColumnDataType, Me.xColumnValueAddress, Me.xColumnPrecision, Me.xColumnUnitAdjust, Me.xColumnRepeatNum, Me.xColumnMin, Me.xColumnMax, Me.xColumnNullValue, Me.xColumnUserDefind, Me.xColumnRemark})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.xDataGridView, "xDataGridView")
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnObject
        '
        Me.xColumnObject.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnObject.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnObject, "xColumnObject")
        Me.xColumnObject.Name = "xColumnObject"
        Me.xColumnObject.ReadOnly = True
        '
        'xColumnObjGID
        '
        Me.xColumnObjGID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnObjGID.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnObjGID, "xColumnObjGID")
        Me.xColumnObjGID.Name = "xColumnObjGID"
        '
        'xColumnModbusField
        '
        Me.xColumnModbusField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnModbusField.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnModbusField, "xColumnModbusField")
        Me.xColumnModbusField.Name = "xColumnModbusField"
        '
        'xColumnFunction
        '
        Me.xColumnFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnFunction.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnFunction, "xColumnFunction")
        Me.xColumnFunction.Name = "xColumnFunction"
        Me.xColumnFunction.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnFunction.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnDataType
        '
        Me.xColumnDataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDataType.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnDataType, "xColumnDataType")
        Me.xColumnDataType.Name = "xColumnDataType"
        '
        'xColumnValueAddress
        '
        Me.xColumnValueAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnValueAddress.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnValueAddress.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnValueAddress.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xColumnValueAddress.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnValueAddress.ButtonCustom.Text = resources.GetString("xColumnValueAddress.ButtonCustom.Text")
        Me.xColumnValueAddress.ButtonCustom.Visible = True
        DataGridViewCellStyle2.Format = "F0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.xColumnValueAddress.DefaultCellStyle = DataGridViewCellStyle2
        Me.xColumnValueAddress.FillWeight = 8.0!
        resources.ApplyResources(Me.xColumnValueAddress, "xColumnValueAddress")
        Me.xColumnValueAddress.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnValueAddress.Name = "xColumnValueAddress"
        Me.xColumnValueAddress.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnValueAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'xColumnPrecision
        '
        Me.xColumnPrecision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnPrecision.FillWeight = 8.0!
        resources.ApplyResources(Me.xColumnPrecision, "xColumnPrecision")
        Me.xColumnPrecision.Name = "xColumnPrecision"
        Me.xColumnPrecision.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnPrecision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnUnitAdjust
        '
        Me.xColumnUnitAdjust.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnUnitAdjust.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnUnitAdjust, "xColumnUnitAdjust")
        Me.xColumnUnitAdjust.Name = "xColumnUnitAdjust"
        Me.xColumnUnitAdjust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnUnitAdjust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnRepeatNum
        '
        Me.xColumnRepeatNum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRepeatNum.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnRepeatNum.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnRepeatNum.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xColumnRepeatNum.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnRepeatNum.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnRepeatNum, "xColumnRepeatNum")
        Me.xColumnRepeatNum.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnRepeatNum.MaxValue = 999
        Me.xColumnRepeatNum.MinValue = 0
        Me.xColumnRepeatNum.Name = "xColumnRepeatNum"
        Me.xColumnRepeatNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnMin
        '
        Me.xColumnMin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMin.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMin.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMin.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xColumnMin.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMin.FillWeight = 8.0!
        resources.ApplyResources(Me.xColumnMin, "xColumnMin")
        Me.xColumnMin.Increment = 1.0R
        Me.xColumnMin.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMin.Name = "xColumnMin"
        '
        'xColumnMax
        '
        Me.xColumnMax.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMax.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMax.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMax.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xColumnMax.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMax.FillWeight = 8.0!
        resources.ApplyResources(Me.xColumnMax, "xColumnMax")
        Me.xColumnMax.Increment = 1.0R
        Me.xColumnMax.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMax.Name = "xColumnMax"
        '
        'xColumnNullValue
        '
        Me.xColumnNullValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnNullValue.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnNullValue, "xColumnNullValue")
        Me.xColumnNullValue.Name = "xColumnNullValue"
        '
        'xColumnUserDefind
        '
        Me.xColumnUserDefind.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnUserDefind.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnUserDefind.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnUserDefind.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xColumnUserDefind.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnUserDefind.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnUserDefind, "xColumnUserDefind")
        Me.xColumnUserDefind.Increment = 1.0R
        Me.xColumnUserDefind.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnUserDefind.Name = "xColumnUserDefind"
        Me.xColumnUserDefind.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnRemark
        '
        Me.xColumnRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRemark.FillWeight = 13.0!
        resources.ApplyResources(Me.xColumnRemark, "xColumnRemark")
        Me.xColumnRemark.Name = "xColumnRemark"
        '
        'xBarStatus
        '
        Me.xBarStatus.AntiAlias = True
        resources.ApplyResources(Me.xBarStatus, "xBarStatus")
        Me.xBarStatus.IsMaximized = False
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xBarStatus.TabStop = False
        '
        'xHelp
        '
        Me.xHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        '
        'xImageList
        '
        Me.xImageList.ImageStream = CType(resources.GetObject("xImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList.Images.SetKeyName(0, "tank1")
        '
        'xBar1
        '
        Me.xBar1.Controls.Add(Me.xNumericUpDownAddress)
        resources.ApplyResources(Me.xBar1, "xBar1")
        Me.xBar1.IsMaximized = False
        Me.xBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCheckBoxModbusExport, Me.xItemContainer1, Me.xItemContainer2, Me.xItemContainer3, Me.xCommConfig, Me.xCopyTank, Me.xDeleTank, Me.xDeleItem, Me.xSave, Me.xClose})
        Me.xBar1.ItemSpacing = 2
        Me.xBar1.Name = "xBar1"
        Me.xBar1.RoundCorners = False
        Me.xBar1.Stretch = True
        Me.xBar1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xBar1.TabStop = False
        '
        'xNumericUpDownAddress
        '
        resources.ApplyResources(Me.xNumericUpDownAddress, "xNumericUpDownAddress")
        Me.xNumericUpDownAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.xNumericUpDownAddress.Name = "xNumericUpDownAddress"
        Me.xNumericUpDownAddress.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'xCheckBoxModbusExport
        '
        Me.xCheckBoxModbusExport.BeginGroup = True
        Me.xCheckBoxModbusExport.ButtonHeight = 25
        Me.xCheckBoxModbusExport.Margin.Right = 10
        Me.xCheckBoxModbusExport.Name = "xCheckBoxModbusExport"
        resources.ApplyResources(Me.xCheckBoxModbusExport, "xCheckBoxModbusExport")
        '
        'xItemContainer1
        '
        Me.xItemContainer1.BackgroundStyle.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xItemContainer1.BackgroundStyle.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.xItemContainer1.BackgroundStyle.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xItemContainer1.BackgroundStyle.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xItemContainer1.BackgroundStyle.BorderTop = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.xItemContainer1.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemContainer1.MinimumSize = New System.Drawing.Size(200, 0)
        Me.xItemContainer1.Name = "xItemContainer1"
        Me.xItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xIntMode1, Me.xIntMode2})
        Me.xItemContainer1.TitleMouseOverStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer1.TitleStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'xIntMode1
        '
        Me.xIntMode1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xIntMode1.Checked = True
        Me.xIntMode1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xIntMode1.Name = "xIntMode1"
        resources.ApplyResources(Me.xIntMode1, "xIntMode1")
        '
        'xIntMode2
        '
        Me.xIntMode2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xIntMode2.Name = "xIntMode2"
        resources.ApplyResources(Me.xIntMode2, "xIntMode2")
        '
        'xItemContainer2
        '
        Me.xItemContainer2.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer2.BeginGroup = True
        Me.xItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemContainer2.MinimumSize = New System.Drawing.Size(120, 0)
        Me.xItemContainer2.Name = "xItemContainer2"
        Me.xItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem1})
        Me.xItemContainer2.TitleMouseOverStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer2.TitleStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer2.TitleText = "Address (decimal) "
        Me.xItemContainer2.TitleVisible = False
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        resources.ApplyResources(Me.LabelItem1, "LabelItem1")
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xNumericUpDownAddress
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        resources.ApplyResources(Me.ControlContainerItem1, "ControlContainerItem1")
        '
        'xItemContainer3
        '
        Me.xItemContainer3.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer3.BeginGroup = True
        Me.xItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.xItemContainer3.Name = "xItemContainer3"
        Me.xItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xFunctionLab, Me.xFunction})
        Me.xItemContainer3.TitleMouseOverStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer3.TitleStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.xItemContainer3.TitleVisible = False
        '
        'xFunctionLab
        '
        Me.xFunctionLab.Name = "xFunctionLab"
        resources.ApplyResources(Me.xFunctionLab, "xFunctionLab")
        '
        'xFunction
        '
        Me.xFunction.ComboWidth = 150
        Me.xFunction.DropDownHeight = 106
        Me.xFunction.ItemHeight = 18
        Me.xFunction.Name = "xFunction"
        '
        'xCommConfig
        '
        Me.xCommConfig.BeginGroup = True
        Me.xCommConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCommConfig.Image = My.Resources.Resources.ConfigB_32_32
        Me.xCommConfig.Name = "xCommConfig"
        Me.xCommConfig.Tag = "DalnoLix.TankMonitorFacade.Config.Modbus.Comm"
        resources.ApplyResources(Me.xCommConfig, "xCommConfig")
        '
        'xCopyTank
        '
        Me.xCopyTank.BeginGroup = True
        Me.xCopyTank.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCopyTank.Image = My.Resources.Resources.rCopyAdd_32_32_3
        Me.xCopyTank.Name = "xCopyTank"
        resources.ApplyResources(Me.xCopyTank, "xCopyTank")
        '
        'xDeleTank
        '
        Me.xDeleTank.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleTank.Image = My.Resources.Resources.rDele_32_32
        Me.xDeleTank.Name = "xDeleTank"
        resources.ApplyResources(Me.xDeleTank, "xDeleTank")
        '
        'xDeleItem
        '
        Me.xDeleItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleItem.Image = My.Resources.Resources.rDelete2
        Me.xDeleItem.Name = "xDeleItem"
        resources.ApplyResources(Me.xDeleItem, "xDeleItem")
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Image = My.Resources.Resources.rSave_32
        Me.xSave.Name = "xSave"
        resources.ApplyResources(Me.xSave, "xSave")
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rExit32_32
        Me.xClose.Name = "xClose"
        resources.ApplyResources(Me.xClose, "xClose")
        '
        'RibbonClientPanel1
        '
        Me.RibbonClientPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.RibbonClientPanel1, "RibbonClientPanel1")
        Me.RibbonClientPanel1.Name = "RibbonClientPanel1"
        Me.RibbonClientPanel1.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel1.Style.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.RibbonClientPanel1.StyleMouseDown.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.RibbonClientPanel1.StyleMouseOver.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        '
        'FrmModbusValueIndex
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RibbonClientPanel1)
        Me.Controls.Add(Me.xBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Name = "FrmModbusValueIndex"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.RibbonClientPanel2.ResumeLayout(False)
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBar1.ResumeLayout(False)
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonClientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xImageList As System.Windows.Forms.ImageList
    Friend WithEvents xBar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonClientPanel1 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RibbonClientPanel2 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xCopyTank As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xObjectClear As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAdvTree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents xElementStyleTank As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xElementStyleGauge As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xDeleTank As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCheckBoxModbusExport As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xIntMode1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xIntMode2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xCommConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xNumericUpDownAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xElementStyleAll As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle4 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle5 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xColumnObject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnObjGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnModbusField As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnFunction As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnDataType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnValueAddress As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xColumnPrecision As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnUnitAdjust As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnRepeatNum As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xColumnMin As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnMax As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnNullValue As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnUserDefind As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xFunctionLab As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xFunction As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xDeleItem As DevComponents.DotNetBar.ButtonItem
End Class
