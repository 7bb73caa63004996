<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDBExportConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDBExportConfig))
        Me.xRibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xCheckBoxDBExport = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xExit = New DevComponents.DotNetBar.ButtonItem()
        Me.xPanelConnectionConfig = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        Me.xTableHaveRef = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xTxtDBExportConnectionString = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xComboBoxDBType = New System.Windows.Forms.ComboBox()
        Me.xTextBox1TableName = New System.Windows.Forms.TextBox()
        Me.xNumericUpDownDBExportInteval = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.xButtonConnectionCreate = New System.Windows.Forms.Button()
        Me.xPanelFieldConfig = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnField = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnDataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDataLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnObjectField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUnitAdjust = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetroStatusBar1 = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.xPanelConnectionConfig.SuspendLayout()
        CType(Me.xNumericUpDownDBExportInteval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelFieldConfig.SuspendLayout()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xRibbonBar1
        '
        resources.ApplyResources(Me.xRibbonBar1, "xRibbonBar1")
        Me.xRibbonBar1.AutoOverflowEnabled = True
        Me.xRibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.ContainerControlProcessDialogKey = True
        Me.xRibbonBar1.DragDropSupport = True
        Me.xRibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCheckBoxDBExport, Me.xDelete, Me.xSave, Me.xExit})
        Me.xRibbonBar1.Name = "xRibbonBar1"
        Me.xRibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.xRibbonBar1, CType(resources.GetObject("xRibbonBar1.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        Me.xRibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleVisible = False
        '
        'xCheckBoxDBExport
        '
        Me.xCheckBoxDBExport.BeginGroup = True
        Me.xCheckBoxDBExport.ButtonWidth = 100
        resources.ApplyResources(Me.xCheckBoxDBExport, "xCheckBoxDBExport")
        Me.xCheckBoxDBExport.Margin.Right = 10
        Me.xCheckBoxDBExport.Name = "xCheckBoxDBExport"
        Me.SuperTooltip1.SetSuperTooltip(Me.xCheckBoxDBExport, CType(resources.GetObject("xCheckBoxDBExport.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xDelete
        '
        resources.ApplyResources(Me.xDelete, "xDelete")
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Image = My.Resources.Resources.rDele_32_32
        Me.xDelete.ImageIndex = 1
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.SuperTooltip1.SetSuperTooltip(Me.xDelete, CType(resources.GetObject("xDelete.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xSave
        '
        resources.ApplyResources(Me.xSave, "xSave")
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Image = My.Resources.Resources.rSave_32
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.SuperTooltip1.SetSuperTooltip(Me.xSave, CType(resources.GetObject("xSave.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xExit
        '
        resources.ApplyResources(Me.xExit, "xExit")
        Me.xExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExit.Image = My.Resources.Resources.rExit32_32
        Me.xExit.ImageIndex = 2
        Me.xExit.Name = "xExit"
        Me.xExit.SubItemsExpandWidth = 14
        Me.SuperTooltip1.SetSuperTooltip(Me.xExit, CType(resources.GetObject("xExit.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xPanelConnectionConfig
        '
        resources.ApplyResources(Me.xPanelConnectionConfig, "xPanelConnectionConfig")
        Me.xPanelConnectionConfig.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelConnectionConfig.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xPanelConnectionConfig.Controls.Add(Me.xTableHaveRef)
        Me.xPanelConnectionConfig.Controls.Add(Me.xTxtDBExportConnectionString)
        Me.xPanelConnectionConfig.Controls.Add(Me.Label9)
        Me.xPanelConnectionConfig.Controls.Add(Me.xComboBoxDBType)
        Me.xPanelConnectionConfig.Controls.Add(Me.xTextBox1TableName)
        Me.xPanelConnectionConfig.Controls.Add(Me.xNumericUpDownDBExportInteval)
        Me.xPanelConnectionConfig.Controls.Add(Me.Label7)
        Me.xPanelConnectionConfig.Controls.Add(Me.Label10)
        Me.xPanelConnectionConfig.Controls.Add(Me.xButtonConnectionCreate)
        Me.xPanelConnectionConfig.Name = "xPanelConnectionConfig"
        Me.xPanelConnectionConfig.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelConnectionConfig.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelConnectionConfig.Style.Class = "RibbonClientPanel"
        Me.xPanelConnectionConfig.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPanelConnectionConfig.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPanelConnectionConfig.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SuperTooltip1.SetSuperTooltip(Me.xPanelConnectionConfig, CType(resources.GetObject("xPanelConnectionConfig.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xTableHaveRef
        '
        resources.ApplyResources(Me.xTableHaveRef, "xTableHaveRef")
        Me.xTableHaveRef.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTableHaveRef.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTableHaveRef.Name = "xTableHaveRef"
        Me.xTableHaveRef.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.xTableHaveRef, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("xTableHaveRef.SuperTooltip"), resources.GetString("xTableHaveRef.SuperTooltip1"), resources.GetString("xTableHaveRef.SuperTooltip2"), CType(resources.GetObject("xTableHaveRef.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("xTableHaveRef.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("xTableHaveRef.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("xTableHaveRef.SuperTooltip6"), Boolean), CType(resources.GetObject("xTableHaveRef.SuperTooltip7"), Boolean), CType(resources.GetObject("xTableHaveRef.SuperTooltip8"), System.Drawing.Size)))
        Me.xTableHaveRef.TextColor = System.Drawing.Color.Black
        '
        'xTxtDBExportConnectionString
        '
        resources.ApplyResources(Me.xTxtDBExportConnectionString, "xTxtDBExportConnectionString")
        Me.xTxtDBExportConnectionString.Name = "xTxtDBExportConnectionString"
        Me.SuperTooltip1.SetSuperTooltip(Me.xTxtDBExportConnectionString, CType(resources.GetObject("xTxtDBExportConnectionString.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        Me.SuperTooltip1.SetSuperTooltip(Me.Label9, CType(resources.GetObject("Label9.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xComboBoxDBType
        '
        resources.ApplyResources(Me.xComboBoxDBType, "xComboBoxDBType")
        Me.xComboBoxDBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxDBType.FormattingEnabled = True
        Me.xComboBoxDBType.Name = "xComboBoxDBType"
        Me.SuperTooltip1.SetSuperTooltip(Me.xComboBoxDBType, CType(resources.GetObject("xComboBoxDBType.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xTextBox1TableName
        '
        resources.ApplyResources(Me.xTextBox1TableName, "xTextBox1TableName")
        Me.xTextBox1TableName.Name = "xTextBox1TableName"
        Me.SuperTooltip1.SetSuperTooltip(Me.xTextBox1TableName, CType(resources.GetObject("xTextBox1TableName.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xNumericUpDownDBExportInteval
        '
        resources.ApplyResources(Me.xNumericUpDownDBExportInteval, "xNumericUpDownDBExportInteval")
        Me.xNumericUpDownDBExportInteval.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.xNumericUpDownDBExportInteval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xNumericUpDownDBExportInteval.Name = "xNumericUpDownDBExportInteval"
        Me.SuperTooltip1.SetSuperTooltip(Me.xNumericUpDownDBExportInteval, CType(resources.GetObject("xNumericUpDownDBExportInteval.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        Me.xNumericUpDownDBExportInteval.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        Me.SuperTooltip1.SetSuperTooltip(Me.Label7, CType(resources.GetObject("Label7.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        Me.SuperTooltip1.SetSuperTooltip(Me.Label10, CType(resources.GetObject("Label10.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xButtonConnectionCreate
        '
        resources.ApplyResources(Me.xButtonConnectionCreate, "xButtonConnectionCreate")
        Me.xButtonConnectionCreate.Name = "xButtonConnectionCreate"
        Me.SuperTooltip1.SetSuperTooltip(Me.xButtonConnectionCreate, CType(resources.GetObject("xButtonConnectionCreate.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        Me.xButtonConnectionCreate.UseVisualStyleBackColor = True
        '
        'xPanelFieldConfig
        '
        resources.ApplyResources(Me.xPanelFieldConfig, "xPanelFieldConfig")
        Me.xPanelFieldConfig.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelFieldConfig.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelFieldConfig.Controls.Add(Me.xDataGridView)
        Me.xPanelFieldConfig.Controls.Add(Me.MetroStatusBar1)
        Me.xPanelFieldConfig.Name = "xPanelFieldConfig"
        Me.xPanelFieldConfig.Style.Class = "RibbonClientPanel"
        Me.xPanelFieldConfig.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPanelFieldConfig.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPanelFieldConfig.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SuperTooltip1.SetSuperTooltip(Me.xPanelFieldConfig, CType(resources.GetObject("xPanelFieldConfig.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xDataGridView
        '
        resources.ApplyResources(Me.xDataGridView, "xDataGridView")
        ' No new-row line until run sets it from the stored switch: under Mono the grid commits and removes
        ' that line when its handle is created, before any field is bound, and breaks its current cell.
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnField, Me.xColumnDataType, Me.xColumnDataLength, Me.xColumnObjectField, Me.xColumnUnitAdjust, Me.xColumnRemark})
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.SuperTooltip1.SetSuperTooltip(Me.xDataGridView, CType(resources.GetObject("xDataGridView.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnField
        '
        Me.xColumnField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnField.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnField, "xColumnField")
        Me.xColumnField.Name = "xColumnField"
        '
        'xColumnDataType
        '
        Me.xColumnDataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDataType.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnDataType, "xColumnDataType")
        Me.xColumnDataType.Name = "xColumnDataType"
        Me.xColumnDataType.ReadOnly = True
        Me.xColumnDataType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnDataLength
        '
        Me.xColumnDataLength.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnDataLength.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnDataLength, "xColumnDataLength")
        Me.xColumnDataLength.Name = "xColumnDataLength"
        Me.xColumnDataLength.ReadOnly = True
        '
        'xColumnObjectField
        '
        Me.xColumnObjectField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnObjectField.FillWeight = 20.0!
        resources.ApplyResources(Me.xColumnObjectField, "xColumnObjectField")
        Me.xColumnObjectField.Name = "xColumnObjectField"
        '
        'xColumnUnitAdjust
        '
        Me.xColumnUnitAdjust.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnUnitAdjust.DataPropertyName = "fObjectValueChange"
        Me.xColumnUnitAdjust.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnUnitAdjust, "xColumnUnitAdjust")
        Me.xColumnUnitAdjust.Name = "xColumnUnitAdjust"
        Me.xColumnUnitAdjust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnUnitAdjust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnRemark
        '
        Me.xColumnRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRemark.FillWeight = 15.0!
        resources.ApplyResources(Me.xColumnRemark, "xColumnRemark")
        Me.xColumnRemark.Name = "xColumnRemark"
        '
        'MetroStatusBar1
        '
        resources.ApplyResources(Me.MetroStatusBar1, "MetroStatusBar1")
        '
        '
        '
        Me.MetroStatusBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MetroStatusBar1.ContainerControlProcessDialogKey = True
        Me.MetroStatusBar1.DragDropSupport = True
        Me.MetroStatusBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.MetroStatusBar1.Name = "MetroStatusBar1"
        Me.SuperTooltip1.SetSuperTooltip(Me.MetroStatusBar1, CType(resources.GetObject("MetroStatusBar1.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'xHelp
        '
        resources.ApplyResources(Me.xHelp, "xHelp")
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        Me.SuperTooltip1.SetSuperTooltip(Me.xHelp, CType(resources.GetObject("xHelp.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        '
        'SuperTooltip1
        '
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        '
        'FrmDBExportConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xPanelFieldConfig)
        Me.Controls.Add(Me.xPanelConnectionConfig)
        Me.Controls.Add(Me.xRibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Name = "FrmDBExportConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SuperTooltip1.SetSuperTooltip(Me, CType(resources.GetObject("$this.SuperTooltip"), DevComponents.DotNetBar.SuperTooltipInfo))
        Me.xPanelConnectionConfig.ResumeLayout(False)
        Me.xPanelConnectionConfig.PerformLayout()
        CType(Me.xNumericUpDownDBExportInteval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelFieldConfig.ResumeLayout(False)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xRibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xPanelConnectionConfig As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents xPanelFieldConfig As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTxtDBExportConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxDBType As System.Windows.Forms.ComboBox
    Friend WithEvents xTextBox1TableName As System.Windows.Forms.TextBox
    Friend WithEvents xNumericUpDownDBExportInteval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xButtonConnectionCreate As System.Windows.Forms.Button
    Friend WithEvents xCheckBoxDBExport As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents MetroStatusBar1 As DevComponents.DotNetBar.Metro.MetroStatusBar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xTableHaveRef As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents xColumnField As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnDataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnDataLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnObjectField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUnitAdjust As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
