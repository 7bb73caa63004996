<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgModbusGauge
    Inherits MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgModbusGauge))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.labFunction = New DevComponents.DotNetBar.LabelItem()
        Me.xFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xDeleItem = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xAutoPressureToDensity = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xSaveAsDefault = New DevComponents.DotNetBar.ButtonItem()
        Me.xSaveAsDefaultLTD = New DevComponents.DotNetBar.ButtonItem()
        Me.xLoadFromDefault = New DevComponents.DotNetBar.ButtonItem()
        Me.xMoreOption = New DevComponents.DotNetBar.ButtonItem()
        Me.xP2AsAirPressure = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnObjGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnModbusField = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnExtend = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnFunction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnDataType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnValueAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnPrecision = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnUnitAdjust = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnPriority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnOffset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnMin = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnMax = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.xSave, Me.xDeleItem, Me.xClose, Me.xAutoPressureToDensity, Me.xConfig, Me.xSaveAsDefault, Me.xLoadFromDefault, Me.xMoreOption})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = CType(4, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labFunction, Me.xFunction})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'labFunction
        '
        Me.labFunction.Name = "labFunction"
        resources.ApplyResources(Me.labFunction, "labFunction")
        '
        'xFunction
        '
        Me.xFunction.ComboWidth = 200
        Me.xFunction.DropDownHeight = 106
        Me.xFunction.DropDownWidth = 250
        Me.xFunction.ItemHeight = 16
        Me.xFunction.Name = "xFunction"
        resources.ApplyResources(Me.xFunction, "xFunction")
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = ChrW(&HF0C7)
        resources.ApplyResources(Me.xSave, "xSave")
        '
        'xDeleItem
        '
        Me.xDeleItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleItem.Name = "xDeleItem"
        Me.xDeleItem.SubItemsExpandWidth = 14
        Me.xDeleItem.Symbol = ChrW(&HF056)
        resources.ApplyResources(Me.xDeleItem, "xDeleItem")
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF00D)
        resources.ApplyResources(Me.xClose, "xClose")
        '
        'xAutoPressureToDensity
        '
        Me.xAutoPressureToDensity.BeginGroup = True
        Me.xAutoPressureToDensity.Name = "xAutoPressureToDensity"
        resources.ApplyResources(Me.xAutoPressureToDensity, "xAutoPressureToDensity")
        '
        'xConfig
        '
        Me.xConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xConfig.Enabled = False
        Me.xConfig.Name = "xConfig"
        Me.xConfig.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xConfig, "xConfig")
        '
        'xSaveAsDefault
        '
        Me.xSaveAsDefault.AutoExpandOnClick = True
        Me.xSaveAsDefault.BeginGroup = True
        Me.xSaveAsDefault.Name = "xSaveAsDefault"
        Me.xSaveAsDefault.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSaveAsDefaultLTD})
        Me.xSaveAsDefault.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xSaveAsDefault, "xSaveAsDefault")
        '
        'xSaveAsDefaultLTD
        '
        Me.xSaveAsDefaultLTD.Name = "xSaveAsDefaultLTD"
        resources.ApplyResources(Me.xSaveAsDefaultLTD, "xSaveAsDefaultLTD")
        '
        'xLoadFromDefault
        '
        Me.xLoadFromDefault.AutoExpandOnClick = True
        Me.xLoadFromDefault.Name = "xLoadFromDefault"
        Me.xLoadFromDefault.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xLoadFromDefault, "xLoadFromDefault")
        '
        'xMoreOption
        '
        Me.xMoreOption.AutoExpandOnClick = True
        Me.xMoreOption.Name = "xMoreOption"
        Me.xMoreOption.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xP2AsAirPressure})
        Me.xMoreOption.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xMoreOption, "xMoreOption")
        '
        'xP2AsAirPressure
        '
        Me.xP2AsAirPressure.Name = "xP2AsAirPressure"
        resources.ApplyResources(Me.xP2AsAirPressure, "xP2AsAirPressure")
        '
        'xDataGridView
        '
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnObjGID, Me.xColumnModbusField, Me.xColumnExtend, Me.xColumnFunction, Me.xColumnDataType, Me.xColumnValueAddress, Me.xColumnPrecision, Me.xColumnUnitAdjust, Me.xColumnPriority, Me.xColumnOffset, Me.xColumnMin, Me.xColumnMax, Me.xColumnRemark})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
        'xColumnObjGID
        '
        Me.xColumnObjGID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xColumnObjGID.DataPropertyName = "mObjGID"
        resources.ApplyResources(Me.xColumnObjGID, "xColumnObjGID")
        Me.xColumnObjGID.Name = "xColumnObjGID"
        '
        'xColumnModbusField
        '
        Me.xColumnModbusField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnModbusField.DataPropertyName = "mModbusField"
        Me.xColumnModbusField.FillWeight = 12.0!
        resources.ApplyResources(Me.xColumnModbusField, "xColumnModbusField")
        Me.xColumnModbusField.Name = "xColumnModbusField"
        '
        'xColumnExtend
        '
        Me.xColumnExtend.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnExtend.FillWeight = 11.0!
        resources.ApplyResources(Me.xColumnExtend, "xColumnExtend")
        Me.xColumnExtend.Name = "xColumnExtend"
        Me.xColumnExtend.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnExtend.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnFunction
        '
        Me.xColumnFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnFunction.FillWeight = 12.0!
        resources.ApplyResources(Me.xColumnFunction, "xColumnFunction")
        Me.xColumnFunction.Name = "xColumnFunction"
        Me.xColumnFunction.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnFunction.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnDataType
        '
        Me.xColumnDataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDataType.DataPropertyName = "mDataType"
        Me.xColumnDataType.FillWeight = 7.0!
        resources.ApplyResources(Me.xColumnDataType, "xColumnDataType")
        Me.xColumnDataType.Name = "xColumnDataType"
        '
        'xColumnValueAddress
        '
        Me.xColumnValueAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnValueAddress.DataPropertyName = "mValueAddress"
        DataGridViewCellStyle2.Format = "F0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.xColumnValueAddress.DefaultCellStyle = DataGridViewCellStyle2
        Me.xColumnValueAddress.FillWeight = 4.0!
        resources.ApplyResources(Me.xColumnValueAddress, "xColumnValueAddress")
        Me.xColumnValueAddress.Name = "xColumnValueAddress"
        Me.xColumnValueAddress.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnValueAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'xColumnPrecision
        '
        Me.xColumnPrecision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnPrecision.DataPropertyName = "mPrecision"
        Me.xColumnPrecision.FillWeight = 6.0!
        resources.ApplyResources(Me.xColumnPrecision, "xColumnPrecision")
        Me.xColumnPrecision.Name = "xColumnPrecision"
        Me.xColumnPrecision.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnPrecision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnUnitAdjust
        '
        Me.xColumnUnitAdjust.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnUnitAdjust.DataPropertyName = "mUnitAdjust"
        Me.xColumnUnitAdjust.FillWeight = 6.0!
        resources.ApplyResources(Me.xColumnUnitAdjust, "xColumnUnitAdjust")
        Me.xColumnUnitAdjust.Name = "xColumnUnitAdjust"
        Me.xColumnUnitAdjust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnUnitAdjust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnPriority
        '
        Me.xColumnPriority.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnPriority.DataPropertyName = "mPriority"
        DataGridViewCellStyle3.Format = "F0"
        DataGridViewCellStyle3.NullValue = "1"
        Me.xColumnPriority.DefaultCellStyle = DataGridViewCellStyle3
        Me.xColumnPriority.FillWeight = 5.0!
        resources.ApplyResources(Me.xColumnPriority, "xColumnPriority")
        Me.xColumnPriority.Name = "xColumnPriority"
        '
        'xColumnOffset
        '
        Me.xColumnOffset.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnOffset.DataPropertyName = "mOffset"
        DataGridViewCellStyle4.Format = "F0"
        DataGridViewCellStyle4.NullValue = "0"
        Me.xColumnOffset.DefaultCellStyle = DataGridViewCellStyle4
        Me.xColumnOffset.FillWeight = 5.0!
        resources.ApplyResources(Me.xColumnOffset, "xColumnOffset")
        Me.xColumnOffset.Name = "xColumnOffset"
        '
        'xColumnMin
        '
        Me.xColumnMin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMin.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMin.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnMin.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMin.FillWeight = 6.0!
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
        Me.xColumnMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnMax.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMax.FillWeight = 6.0!
        resources.ApplyResources(Me.xColumnMax, "xColumnMax")
        Me.xColumnMax.Increment = 1.0R
        Me.xColumnMax.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMax.Name = "xColumnMax"
        '
        'xColumnRemark
        '
        Me.xColumnRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRemark.DataPropertyName = "mRemark"
        Me.xColumnRemark.FillWeight = 11.0!
        resources.ApplyResources(Me.xColumnRemark, "xColumnRemark")
        Me.xColumnRemark.Name = "xColumnRemark"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        resources.ApplyResources(Me.Bar1, "Bar1")
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Stretch = True
        Me.Bar1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Bar1.TabStop = False
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        resources.ApplyResources(Me.xHelp, "xHelp")
        '
        'DlgModbusGauge
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.Name = "DlgModbusGauge"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDeleItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAutoPressureToDensity As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents labFunction As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xFunction As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xSaveAsDefault As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSaveAsDefaultLTD As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLoadFromDefault As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xMoreOption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xP2AsAirPressure As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xColumnObjGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnModbusField As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnExtend As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnFunction As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnDataType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnValueAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnPrecision As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnUnitAdjust As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnPriority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnOffset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnMin As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnMax As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
