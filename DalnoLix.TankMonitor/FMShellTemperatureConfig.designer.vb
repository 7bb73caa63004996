<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMShellTemperatureConfig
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnIndex = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        Me.xColumnTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnMount = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnShellLayer = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnAngle = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        Me.xColumnHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnRadius = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDisable = New DevComponents.DotNetBar.Controls.DataGridViewCheckBoxXColumn()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xDeleItem = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xCeilingWidth = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xFloorWidth = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xTemRange = New DevComponents.DotNetBar.SliderItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xAlarmConfig = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnIndex, Me.xColumnTag, Me.xColumnDesc, Me.xColumnMount, Me.xColumnShellLayer, Me.xColumnAngle, Me.xColumnHeight, Me.xColumnRadius, Me.xColumnDisable})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 43)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(1093, 492)
        Me.xDataGridView.TabIndex = 3
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnIndex
        '
        Me.xColumnIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        '
        '
        Me.xColumnIndex.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnIndex.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnIndex.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnIndex.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Format = "F0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.xColumnIndex.DefaultCellStyle = DataGridViewCellStyle2
        Me.xColumnIndex.FillWeight = 5.0!
        Me.xColumnIndex.HeaderText = "排序"
        Me.xColumnIndex.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnIndex.MaxValue = 999
        Me.xColumnIndex.MinimumWidth = 10
        Me.xColumnIndex.MinValue = 0
        Me.xColumnIndex.Name = "xColumnIndex"
        Me.xColumnIndex.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnIndex.ShowUpDown = True
        '
        'xColumnTag
        '
        Me.xColumnTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Format = "F0"
        DataGridViewCellStyle3.NullValue = "1"
        Me.xColumnTag.DefaultCellStyle = DataGridViewCellStyle3
        Me.xColumnTag.FillWeight = 10.0!
        Me.xColumnTag.HeaderText = "标签"
        Me.xColumnTag.MinimumWidth = 20
        Me.xColumnTag.Name = "xColumnTag"
        '
        'xColumnDesc
        '
        Me.xColumnDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Format = "F0"
        DataGridViewCellStyle4.NullValue = "0"
        Me.xColumnDesc.DefaultCellStyle = DataGridViewCellStyle4
        Me.xColumnDesc.FillWeight = 20.0!
        Me.xColumnDesc.HeaderText = "描述"
        Me.xColumnDesc.Name = "xColumnDesc"
        '
        'xColumnMount
        '
        Me.xColumnMount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMount.DataPropertyName = "mModbusField"
        Me.xColumnMount.FillWeight = 10.0!
        Me.xColumnMount.HeaderText = "安装位置"
        Me.xColumnMount.Name = "xColumnMount"
        '
        'xColumnShellLayer
        '
        Me.xColumnShellLayer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnShellLayer.FillWeight = 10.0!
        Me.xColumnShellLayer.HeaderText = "层级"
        Me.xColumnShellLayer.Name = "xColumnShellLayer"
        Me.xColumnShellLayer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnShellLayer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnAngle
        '
        Me.xColumnAngle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        '
        '
        Me.xColumnAngle.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnAngle.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnAngle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnAngle.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnAngle.FillWeight = 8.0!
        Me.xColumnAngle.HeaderText = "角度"
        Me.xColumnAngle.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnAngle.MaxValue = 359
        Me.xColumnAngle.MinValue = 0
        Me.xColumnAngle.Name = "xColumnAngle"
        Me.xColumnAngle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnHeight
        '
        Me.xColumnHeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnHeight.FillWeight = 8.0!
        Me.xColumnHeight.HeaderText = "高度(mm)"
        Me.xColumnHeight.Name = "xColumnHeight"
        Me.xColumnHeight.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnRadius
        '
        Me.xColumnRadius.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRadius.FillWeight = 8.0!
        Me.xColumnRadius.HeaderText = "半径(mm)"
        Me.xColumnRadius.Name = "xColumnRadius"
        Me.xColumnRadius.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnDisable
        '
        Me.xColumnDisable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDisable.Checked = True
        Me.xColumnDisable.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.xColumnDisable.CheckValue = Nothing
        Me.xColumnDisable.FillWeight = 5.0!
        Me.xColumnDisable.HeaderText = "禁用"
        Me.xColumnDisable.MinimumWidth = 10
        Me.xColumnDisable.Name = "xColumnDisable"
        Me.xColumnDisable.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnDisable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSave, Me.xDeleItem, Me.xClose, Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.xAlarmConfig})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1093, 43)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 2
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61639)
        Me.xSave.Text = "保存(&S)"
        '
        'xDeleItem
        '
        Me.xDeleItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleItem.Name = "xDeleItem"
        Me.xDeleItem.SubItemsExpandWidth = 14
        Me.xDeleItem.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61526)
        Me.xDeleItem.Text = "删除项"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61453)
        Me.xClose.Text = "关闭(&C)"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xCeilingWidth})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "顶部直径"
        '
        'xCeilingWidth
        '
        Me.xCeilingWidth.ButtonCustom.Text = "mm"
        Me.xCeilingWidth.ButtonCustom.Visible = True
        Me.xCeilingWidth.ButtonCustom2.Text = "mm"
        Me.xCeilingWidth.Name = "xCeilingWidth"
        Me.xCeilingWidth.TextBoxWidth = 100
        Me.xCeilingWidth.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.xFloorWidth})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "底部直径"
        '
        'xFloorWidth
        '
        Me.xFloorWidth.ButtonCustom.Text = "mm"
        Me.xFloorWidth.ButtonCustom.Visible = True
        Me.xFloorWidth.Name = "xFloorWidth"
        Me.xFloorWidth.TextBoxWidth = 100
        Me.xFloorWidth.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.xTemRange})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "温度计辐射范围"
        '
        'xTemRange
        '
        Me.xTemRange.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Right
        Me.xTemRange.LabelWidth = 20
        Me.xTemRange.Maximum = 10
        Me.xTemRange.Minimum = 1
        Me.xTemRange.Name = "xTemRange"
        Me.xTemRange.Text = "5"
        Me.xTemRange.Tooltip = "点数较少时，范围调大，点数较多时，范围调小"
        Me.xTemRange.Value = 5
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.Bar1.Location = New System.Drawing.Point(0, 535)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1093, 18)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 5
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "   "
        '
        'xAlarmConfig
        '
        Me.xAlarmConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAlarmConfig.Name = "xAlarmConfig"
        Me.xAlarmConfig.SubItemsExpandWidth = 14
        Me.xAlarmConfig.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61602)
        Me.xAlarmConfig.Text = "报警项配置"
        '
        'FMShellTemperatureConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1093, 553)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.Name = "FMShellTemperatureConfig"
        Me.ShowIcon = False
        Me.Text = "表皮温度点配置"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDeleItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xColumnIndex As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xColumnTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnMount As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnShellLayer As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnAngle As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xColumnHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnRadius As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnDisable As DevComponents.DotNetBar.Controls.DataGridViewCheckBoxXColumn
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCeilingWidth As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xFloorWidth As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xTemRange As DevComponents.DotNetBar.SliderItem
    Friend WithEvents xAlarmConfig As DevComponents.DotNetBar.ButtonItem
End Class
