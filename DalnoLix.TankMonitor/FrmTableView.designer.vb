Partial Class FrmTableView
    Inherits DalnoLix.MaxFormBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTableView))
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xFieldConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xExport = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridView1 = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnAlert = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FTankNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FProductNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnVolumePercent = New DevComponents.DotNetBar.Controls.DataGridViewProgressBarXColumn()
        Me.FLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDobberLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterLevelTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTemperatureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFlowTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHIMSDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FServoDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FServoMeasureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMeasureDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fMeasureDensityStatusInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fObsDensityStatusInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fRefDensityStatusInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP1TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fP1StatusInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP2TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourPresDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP3TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MRunStateTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourTempDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourTempTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTambientDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTambientTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefShellDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefShellTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVCFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVCFTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDCFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDCFTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVolumeFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHYCorrectionVolDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCTShDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGTOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FNSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTGSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAvaiableRoomDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAvaiableProductDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWeightFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWeightInAirDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTotalWeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFloatTrayWeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PredictTimeTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDisconnectionDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FGaugeAddressDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xFieldConfig, Me.xExport, Me.xClose})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1284, 31)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 2
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xFieldConfig
        '
        Me.xFieldConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xFieldConfig.Name = "xFieldConfig"
        Me.xFieldConfig.Symbol = ChrW(&HF00B)
        Me.xFieldConfig.Text = "字段设置"
        '
        'xExport
        '
        Me.xExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExport.Name = "xExport"
        Me.xExport.Symbol = ChrW(&HF045)
        Me.xExport.Text = "导出"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.Symbol = ChrW(&HF05C)
        Me.xClose.Text = "关闭"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.PanelEx1.Controls.Add(Me.xDataGridView1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 31)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1284, 457)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 3
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AllowUserToOrderColumns = True
        Me.xDataGridView1.AutoGenerateColumns = False
        Me.xDataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnAlert, Me.FTankNameDataGridViewTextBoxColumn, Me.FProductNameDataGridViewTextBoxColumn, Me.xColumnVolumePercent, Me.FLevelDataGridViewTextBoxColumn, Me.FLevelTimeDataGridViewTextBoxColumn, Me.FDobberLevelDataGridViewTextBoxColumn, Me.FWaterLevelDataGridViewTextBoxColumn, Me.FWaterLevelTimeDataGridViewTextBoxColumn, Me.FTemperatureDataGridViewTextBoxColumn, Me.FTemperatureTimeDataGridViewTextBoxColumn, Me.FGroupDataGridViewTextBoxColumn, Me.FLevelFlowDataGridViewTextBoxColumn, Me.FFlowTimeDataGridViewTextBoxColumn, Me.FHIMSDensityDataGridViewTextBoxColumn, Me.FHIMSDensityTimeDataGridViewTextBoxColumn, Me.FServoDensityDataGridViewTextBoxColumn, Me.FServoMeasureTimeDataGridViewTextBoxColumn, Me.FMeasureDensityDataGridViewTextBoxColumn, Me.FMeasureDensityTimeDataGridViewTextBoxColumn, Me.fMeasureDensityStatusInfo, Me.FObsDensityDataGridViewTextBoxColumn, Me.FObsDensityTimeDataGridViewTextBoxColumn, Me.fObsDensityStatusInfo, Me.FRefDensityDataGridViewTextBoxColumn, Me.FRefDensityTimeDataGridViewTextBoxColumn, Me.fRefDensityStatusInfo, Me.FObsTemperatureDataGridViewTextBoxColumn, Me.FObsTemperatureTimeDataGridViewTextBoxColumn, Me.FP1DataGridViewTextBoxColumn, Me.FP1TimeDataGridViewTextBoxColumn, Me.fP1StatusInfo, Me.FP2DataGridViewTextBoxColumn, Me.FP2TimeDataGridViewTextBoxColumn, Me.FVapourPresDataGridViewTextBoxColumn, Me.FP3TimeDataGridViewTextBoxColumn, Me.FGaugeStatusMessageDataGridViewTextBoxColumn, Me.FAlertStatusDataGridViewTextBoxColumn, Me.MRunStateTextDataGridViewTextBoxColumn, Me.FVapourTempDataGridViewTextBoxColumn, Me.FVapourTempTimeDataGridViewTextBoxColumn, Me.FTCDataGridViewTextBoxColumn, Me.FTambientDataGridViewTextBoxColumn, Me.FTambientTimeDataGridViewTextBoxColumn, Me.FTrefShellDataGridViewTextBoxColumn, Me.FTrefShellTimeDataGridViewTextBoxColumn, Me.FTrefDataGridViewTextBoxColumn, Me.FVCFDataGridViewTextBoxColumn, Me.FVCFTimeDataGridViewTextBoxColumn, Me.FDCFDataGridViewTextBoxColumn, Me.FDCFTimeDataGridViewTextBoxColumn, Me.FVolumeFlowDataGridViewTextBoxColumn, Me.FHYCorrectionVolDataGridViewTextBoxColumn, Me.FCTShDataGridViewTextBoxColumn, Me.FTOVDataGridViewTextBoxColumn, Me.FGTOVDataGridViewTextBoxColumn, Me.FGOVDataGridViewTextBoxColumn, Me.FGSVDataGridViewTextBoxColumn, Me.FNSVDataGridViewTextBoxColumn, Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn, Me.FTGSVDataGridViewTextBoxColumn, Me.FWaterVolumeDataGridViewTextBoxColumn, Me.FFloatTrayVolumeDataGridViewTextBoxColumn, Me.FAvaiableRoomDataGridViewTextBoxColumn, Me.FAvaiableProductDataGridViewTextBoxColumn, Me.FWeightFlowDataGridViewTextBoxColumn, Me.FWeightInAirDataGridViewTextBoxColumn, Me.FTotalWeightDataGridViewTextBoxColumn, Me.FFloatTrayWeightDataGridViewTextBoxColumn, Me.PredictTimeTextDataGridViewTextBoxColumn, Me.FDisconnectionDataGridViewCheckBoxColumn, Me.FGaugeAddressDataGridViewTextBoxColumn})
        Me.xDataGridView1.DataSource = Me.xBindingSource1
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.ShowEditingIcon = False
        Me.xDataGridView1.Size = New System.Drawing.Size(1284, 457)
        Me.xDataGridView1.TabIndex = 0
        '
        'xColumnAlert
        '
        Me.xColumnAlert.FillWeight = 50.0!
        Me.xColumnAlert.HeaderText = "报警"
        Me.xColumnAlert.Name = "xColumnAlert"
        Me.xColumnAlert.ReadOnly = True
        Me.xColumnAlert.Width = 50
        '
        'FTankNameDataGridViewTextBoxColumn
        '
        Me.FTankNameDataGridViewTextBoxColumn.DataPropertyName = "fTankName"
        Me.FTankNameDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FTankNameDataGridViewTextBoxColumn.HeaderText = "罐名"
        Me.FTankNameDataGridViewTextBoxColumn.Name = "FTankNameDataGridViewTextBoxColumn"
        Me.FTankNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTankNameDataGridViewTextBoxColumn.Width = 80
        '
        'FProductNameDataGridViewTextBoxColumn
        '
        Me.FProductNameDataGridViewTextBoxColumn.DataPropertyName = "fProductName"
        Me.FProductNameDataGridViewTextBoxColumn.HeaderText = "品名"
        Me.FProductNameDataGridViewTextBoxColumn.Name = "FProductNameDataGridViewTextBoxColumn"
        Me.FProductNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnVolumePercent
        '
        Me.xColumnVolumePercent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xColumnVolumePercent.DataPropertyName = "mVolumePercent"
        Me.xColumnVolumePercent.FillWeight = 120.0!
        Me.xColumnVolumePercent.HeaderText = "体积占比"
        Me.xColumnVolumePercent.MinimumWidth = 100
        Me.xColumnVolumePercent.Name = "xColumnVolumePercent"
        Me.xColumnVolumePercent.ReadOnly = True
        Me.xColumnVolumePercent.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xColumnVolumePercent.Text = Nothing
        Me.xColumnVolumePercent.TextVisible = True
        Me.xColumnVolumePercent.Width = 120
        '
        'FLevelDataGridViewTextBoxColumn
        '
        Me.FLevelDataGridViewTextBoxColumn.DataPropertyName = "fLevel"
        DataGridViewCellStyle2.Format = "4"
        Me.FLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.FLevelDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FLevelDataGridViewTextBoxColumn.HeaderText = "液位"
        Me.FLevelDataGridViewTextBoxColumn.Name = "FLevelDataGridViewTextBoxColumn"
        Me.FLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelDataGridViewTextBoxColumn.Width = 60
        '
        'FLevelTimeDataGridViewTextBoxColumn
        '
        Me.FLevelTimeDataGridViewTextBoxColumn.DataPropertyName = "fLevelTime"
        Me.FLevelTimeDataGridViewTextBoxColumn.HeaderText = "液位时间"
        Me.FLevelTimeDataGridViewTextBoxColumn.Name = "FLevelTimeDataGridViewTextBoxColumn"
        Me.FLevelTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelTimeDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FLevelTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FDobberLevelDataGridViewTextBoxColumn
        '
        Me.FDobberLevelDataGridViewTextBoxColumn.DataPropertyName = "fDobberLevel"
        DataGridViewCellStyle3.Format = "4"
        Me.FDobberLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.FDobberLevelDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FDobberLevelDataGridViewTextBoxColumn.HeaderText = "浮子高度"
        Me.FDobberLevelDataGridViewTextBoxColumn.Name = "FDobberLevelDataGridViewTextBoxColumn"
        Me.FDobberLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDobberLevelDataGridViewTextBoxColumn.Visible = False
        Me.FDobberLevelDataGridViewTextBoxColumn.Width = 60
        '
        'FWaterLevelDataGridViewTextBoxColumn
        '
        Me.FWaterLevelDataGridViewTextBoxColumn.DataPropertyName = "fWaterLevel"
        DataGridViewCellStyle4.Format = "4"
        Me.FWaterLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.FWaterLevelDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FWaterLevelDataGridViewTextBoxColumn.HeaderText = "水位"
        Me.FWaterLevelDataGridViewTextBoxColumn.Name = "FWaterLevelDataGridViewTextBoxColumn"
        Me.FWaterLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterLevelDataGridViewTextBoxColumn.Visible = False
        Me.FWaterLevelDataGridViewTextBoxColumn.Width = 60
        '
        'FWaterLevelTimeDataGridViewTextBoxColumn
        '
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.DataPropertyName = "fWaterLevelTime"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.HeaderText = "水位采集时间"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.Name = "FWaterLevelTimeDataGridViewTextBoxColumn"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTemperatureDataGridViewTextBoxColumn
        '
        Me.FTemperatureDataGridViewTextBoxColumn.DataPropertyName = "fTemperature"
        DataGridViewCellStyle5.Format = "16"
        Me.FTemperatureDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.FTemperatureDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTemperatureDataGridViewTextBoxColumn.HeaderText = "产品温度"
        Me.FTemperatureDataGridViewTextBoxColumn.Name = "FTemperatureDataGridViewTextBoxColumn"
        Me.FTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTemperatureDataGridViewTextBoxColumn.Width = 60
        '
        'FTemperatureTimeDataGridViewTextBoxColumn
        '
        Me.FTemperatureTimeDataGridViewTextBoxColumn.DataPropertyName = "fTemperatureTime"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.HeaderText = "温度采集时间"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.Name = "FTemperatureTimeDataGridViewTextBoxColumn"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTemperatureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FGroupDataGridViewTextBoxColumn
        '
        Me.FGroupDataGridViewTextBoxColumn.DataPropertyName = "fGroup"
        Me.FGroupDataGridViewTextBoxColumn.HeaderText = "罐组"
        Me.FGroupDataGridViewTextBoxColumn.Name = "FGroupDataGridViewTextBoxColumn"
        Me.FGroupDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGroupDataGridViewTextBoxColumn.Visible = False
        '
        'FLevelFlowDataGridViewTextBoxColumn
        '
        Me.FLevelFlowDataGridViewTextBoxColumn.DataPropertyName = "fLevelFlow"
        DataGridViewCellStyle6.Format = "512"
        Me.FLevelFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.FLevelFlowDataGridViewTextBoxColumn.FillWeight = 70.0!
        Me.FLevelFlowDataGridViewTextBoxColumn.HeaderText = "液位流速"
        Me.FLevelFlowDataGridViewTextBoxColumn.Name = "FLevelFlowDataGridViewTextBoxColumn"
        Me.FLevelFlowDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelFlowDataGridViewTextBoxColumn.Visible = False
        Me.FLevelFlowDataGridViewTextBoxColumn.Width = 70
        '
        'FFlowTimeDataGridViewTextBoxColumn
        '
        Me.FFlowTimeDataGridViewTextBoxColumn.DataPropertyName = "fFlowTime"
        Me.FFlowTimeDataGridViewTextBoxColumn.HeaderText = "流速时间"
        Me.FFlowTimeDataGridViewTextBoxColumn.Name = "FFlowTimeDataGridViewTextBoxColumn"
        Me.FFlowTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFlowTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FHIMSDensityDataGridViewTextBoxColumn
        '
        Me.FHIMSDensityDataGridViewTextBoxColumn.DataPropertyName = "fHIMSDensity"
        DataGridViewCellStyle7.Format = "8"
        Me.FHIMSDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.FHIMSDensityDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FHIMSDensityDataGridViewTextBoxColumn.HeaderText = "HIMS密度"
        Me.FHIMSDensityDataGridViewTextBoxColumn.Name = "FHIMSDensityDataGridViewTextBoxColumn"
        Me.FHIMSDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHIMSDensityDataGridViewTextBoxColumn.Visible = False
        Me.FHIMSDensityDataGridViewTextBoxColumn.Width = 60
        '
        'FHIMSDensityTimeDataGridViewTextBoxColumn
        '
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fHIMSDensityTime"
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn.HeaderText = "HIMS密度时间"
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn.Name = "FHIMSDensityTimeDataGridViewTextBoxColumn"
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FServoDensityDataGridViewTextBoxColumn
        '
        Me.FServoDensityDataGridViewTextBoxColumn.DataPropertyName = "fServoDensity"
        DataGridViewCellStyle8.Format = "8"
        Me.FServoDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.FServoDensityDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FServoDensityDataGridViewTextBoxColumn.HeaderText = "伺服密度"
        Me.FServoDensityDataGridViewTextBoxColumn.Name = "FServoDensityDataGridViewTextBoxColumn"
        Me.FServoDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FServoDensityDataGridViewTextBoxColumn.Visible = False
        Me.FServoDensityDataGridViewTextBoxColumn.Width = 60
        '
        'FServoMeasureTimeDataGridViewTextBoxColumn
        '
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.DataPropertyName = "fServoMeasureTime"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.HeaderText = "伺服测量时间"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.Name = "FServoMeasureTimeDataGridViewTextBoxColumn"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FMeasureDensityDataGridViewTextBoxColumn
        '
        Me.FMeasureDensityDataGridViewTextBoxColumn.DataPropertyName = "fMeasureDensity"
        DataGridViewCellStyle9.Format = "8"
        Me.FMeasureDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.FMeasureDensityDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FMeasureDensityDataGridViewTextBoxColumn.HeaderText = "测量密度"
        Me.FMeasureDensityDataGridViewTextBoxColumn.Name = "FMeasureDensityDataGridViewTextBoxColumn"
        Me.FMeasureDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FMeasureDensityDataGridViewTextBoxColumn.Width = 60
        '
        'FMeasureDensityTimeDataGridViewTextBoxColumn
        '
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fMeasureDensityTime"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.HeaderText = "测量密度时间"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.Name = "FMeasureDensityTimeDataGridViewTextBoxColumn"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'fMeasureDensityStatusInfo
        '
        Me.fMeasureDensityStatusInfo.DataPropertyName = "fMeasureDensityStatusInfo"
        Me.fMeasureDensityStatusInfo.HeaderText = "测量密度状态"
        Me.fMeasureDensityStatusInfo.Name = "fMeasureDensityStatusInfo"
        Me.fMeasureDensityStatusInfo.ReadOnly = True
        Me.fMeasureDensityStatusInfo.Visible = False
        '
        'FObsDensityDataGridViewTextBoxColumn
        '
        Me.FObsDensityDataGridViewTextBoxColumn.DataPropertyName = "fObsDensity"
        DataGridViewCellStyle10.Format = "8"
        Me.FObsDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.FObsDensityDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FObsDensityDataGridViewTextBoxColumn.HeaderText = "视密度"
        Me.FObsDensityDataGridViewTextBoxColumn.Name = "FObsDensityDataGridViewTextBoxColumn"
        Me.FObsDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsDensityDataGridViewTextBoxColumn.Width = 60
        '
        'FObsDensityTimeDataGridViewTextBoxColumn
        '
        Me.FObsDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fObsDensityTime"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.HeaderText = "视密度时间"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.Name = "FObsDensityTimeDataGridViewTextBoxColumn"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'fObsDensityStatusInfo
        '
        Me.fObsDensityStatusInfo.DataPropertyName = "fObsDensityStatusInfo"
        Me.fObsDensityStatusInfo.HeaderText = "视密度状态"
        Me.fObsDensityStatusInfo.Name = "fObsDensityStatusInfo"
        Me.fObsDensityStatusInfo.ReadOnly = True
        Me.fObsDensityStatusInfo.Visible = False
        '
        'FRefDensityDataGridViewTextBoxColumn
        '
        Me.FRefDensityDataGridViewTextBoxColumn.DataPropertyName = "fRefDensity"
        DataGridViewCellStyle11.Format = "8"
        Me.FRefDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.FRefDensityDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FRefDensityDataGridViewTextBoxColumn.HeaderText = "标准密度"
        Me.FRefDensityDataGridViewTextBoxColumn.Name = "FRefDensityDataGridViewTextBoxColumn"
        Me.FRefDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRefDensityDataGridViewTextBoxColumn.Width = 60
        '
        'FRefDensityTimeDataGridViewTextBoxColumn
        '
        Me.FRefDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fRefDensityTime"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.HeaderText = "标准密度时间"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.Name = "FRefDensityTimeDataGridViewTextBoxColumn"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRefDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'fRefDensityStatusInfo
        '
        Me.fRefDensityStatusInfo.DataPropertyName = "fRefDensityStatusInfo"
        Me.fRefDensityStatusInfo.HeaderText = "标准密度状态"
        Me.fRefDensityStatusInfo.Name = "fRefDensityStatusInfo"
        Me.fRefDensityStatusInfo.ReadOnly = True
        Me.fRefDensityStatusInfo.Visible = False
        '
        'FObsTemperatureDataGridViewTextBoxColumn
        '
        Me.FObsTemperatureDataGridViewTextBoxColumn.DataPropertyName = "fObsTemperature"
        DataGridViewCellStyle12.Format = "16"
        Me.FObsTemperatureDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.FObsTemperatureDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FObsTemperatureDataGridViewTextBoxColumn.HeaderText = "视温度"
        Me.FObsTemperatureDataGridViewTextBoxColumn.Name = "FObsTemperatureDataGridViewTextBoxColumn"
        Me.FObsTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsTemperatureDataGridViewTextBoxColumn.Width = 60
        '
        'FObsTemperatureTimeDataGridViewTextBoxColumn
        '
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.DataPropertyName = "fObsTemperatureTime"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.HeaderText = "视温度时间"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.Name = "FObsTemperatureTimeDataGridViewTextBoxColumn"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FP1DataGridViewTextBoxColumn
        '
        Me.FP1DataGridViewTextBoxColumn.DataPropertyName = "fP1"
        DataGridViewCellStyle13.Format = "32"
        Me.FP1DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.FP1DataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FP1DataGridViewTextBoxColumn.HeaderText = "罐底压力"
        Me.FP1DataGridViewTextBoxColumn.Name = "FP1DataGridViewTextBoxColumn"
        Me.FP1DataGridViewTextBoxColumn.ReadOnly = True
        Me.FP1DataGridViewTextBoxColumn.Width = 60
        '
        'FP1TimeDataGridViewTextBoxColumn
        '
        Me.FP1TimeDataGridViewTextBoxColumn.DataPropertyName = "fP1Time"
        Me.FP1TimeDataGridViewTextBoxColumn.HeaderText = "罐底压力更新时间"
        Me.FP1TimeDataGridViewTextBoxColumn.Name = "FP1TimeDataGridViewTextBoxColumn"
        Me.FP1TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP1TimeDataGridViewTextBoxColumn.Visible = False
        '
        'fP1StatusInfo
        '
        Me.fP1StatusInfo.DataPropertyName = "fP1StatusInfo"
        Me.fP1StatusInfo.HeaderText = "罐底压力状态"
        Me.fP1StatusInfo.Name = "fP1StatusInfo"
        Me.fP1StatusInfo.ReadOnly = True
        Me.fP1StatusInfo.Visible = False
        '
        'FP2DataGridViewTextBoxColumn
        '
        Me.FP2DataGridViewTextBoxColumn.DataPropertyName = "fP2"
        DataGridViewCellStyle14.Format = "32"
        Me.FP2DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.FP2DataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FP2DataGridViewTextBoxColumn.HeaderText = "P2"
        Me.FP2DataGridViewTextBoxColumn.Name = "FP2DataGridViewTextBoxColumn"
        Me.FP2DataGridViewTextBoxColumn.ReadOnly = True
        Me.FP2DataGridViewTextBoxColumn.Visible = False
        Me.FP2DataGridViewTextBoxColumn.Width = 60
        '
        'FP2TimeDataGridViewTextBoxColumn
        '
        Me.FP2TimeDataGridViewTextBoxColumn.DataPropertyName = "fP2Time"
        Me.FP2TimeDataGridViewTextBoxColumn.HeaderText = "P2更新时间"
        Me.FP2TimeDataGridViewTextBoxColumn.Name = "FP2TimeDataGridViewTextBoxColumn"
        Me.FP2TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP2TimeDataGridViewTextBoxColumn.Visible = False
        '
        'FVapourPresDataGridViewTextBoxColumn
        '
        Me.FVapourPresDataGridViewTextBoxColumn.DataPropertyName = "fVapourPres"
        DataGridViewCellStyle15.Format = "32"
        Me.FVapourPresDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.FVapourPresDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FVapourPresDataGridViewTextBoxColumn.HeaderText = "气相压力"
        Me.FVapourPresDataGridViewTextBoxColumn.Name = "FVapourPresDataGridViewTextBoxColumn"
        Me.FVapourPresDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourPresDataGridViewTextBoxColumn.Visible = False
        Me.FVapourPresDataGridViewTextBoxColumn.Width = 60
        '
        'FP3TimeDataGridViewTextBoxColumn
        '
        Me.FP3TimeDataGridViewTextBoxColumn.DataPropertyName = "fP3Time"
        Me.FP3TimeDataGridViewTextBoxColumn.HeaderText = "气相压力时间"
        Me.FP3TimeDataGridViewTextBoxColumn.Name = "FP3TimeDataGridViewTextBoxColumn"
        Me.FP3TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP3TimeDataGridViewTextBoxColumn.Visible = False
        '
        'FGaugeStatusMessageDataGridViewTextBoxColumn
        '
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn.DataPropertyName = "fGaugeStatusMessage"
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn.HeaderText = "仪表状态"
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn.Name = "FGaugeStatusMessageDataGridViewTextBoxColumn"
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAlertStatusDataGridViewTextBoxColumn
        '
        Me.FAlertStatusDataGridViewTextBoxColumn.DataPropertyName = "fAlertStatus"
        Me.FAlertStatusDataGridViewTextBoxColumn.HeaderText = "报警状态"
        Me.FAlertStatusDataGridViewTextBoxColumn.Name = "FAlertStatusDataGridViewTextBoxColumn"
        Me.FAlertStatusDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MRunStateTextDataGridViewTextBoxColumn
        '
        Me.MRunStateTextDataGridViewTextBoxColumn.DataPropertyName = "mRunStateText"
        Me.MRunStateTextDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.MRunStateTextDataGridViewTextBoxColumn.HeaderText = "实际作业状态"
        Me.MRunStateTextDataGridViewTextBoxColumn.Name = "MRunStateTextDataGridViewTextBoxColumn"
        Me.MRunStateTextDataGridViewTextBoxColumn.ReadOnly = True
        Me.MRunStateTextDataGridViewTextBoxColumn.Width = 80
        '
        'FVapourTempDataGridViewTextBoxColumn
        '
        Me.FVapourTempDataGridViewTextBoxColumn.DataPropertyName = "fVapourTemp"
        DataGridViewCellStyle16.Format = "16"
        Me.FVapourTempDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.FVapourTempDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FVapourTempDataGridViewTextBoxColumn.HeaderText = "气相温度"
        Me.FVapourTempDataGridViewTextBoxColumn.Name = "FVapourTempDataGridViewTextBoxColumn"
        Me.FVapourTempDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourTempDataGridViewTextBoxColumn.Visible = False
        Me.FVapourTempDataGridViewTextBoxColumn.Width = 60
        '
        'FVapourTempTimeDataGridViewTextBoxColumn
        '
        Me.FVapourTempTimeDataGridViewTextBoxColumn.DataPropertyName = "fVapourTempTime"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.HeaderText = "气相温度时间"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.Name = "FVapourTempTimeDataGridViewTextBoxColumn"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourTempTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTCDataGridViewTextBoxColumn
        '
        Me.FTCDataGridViewTextBoxColumn.DataPropertyName = "fTC"
        DataGridViewCellStyle17.Format = "16384"
        Me.FTCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.FTCDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FTCDataGridViewTextBoxColumn.HeaderText = "热膨胀系数"
        Me.FTCDataGridViewTextBoxColumn.Name = "FTCDataGridViewTextBoxColumn"
        Me.FTCDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTCDataGridViewTextBoxColumn.Visible = False
        Me.FTCDataGridViewTextBoxColumn.Width = 80
        '
        'FTambientDataGridViewTextBoxColumn
        '
        Me.FTambientDataGridViewTextBoxColumn.DataPropertyName = "fTambient"
        DataGridViewCellStyle18.Format = "16"
        Me.FTambientDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.FTambientDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTambientDataGridViewTextBoxColumn.HeaderText = "环境温度"
        Me.FTambientDataGridViewTextBoxColumn.Name = "FTambientDataGridViewTextBoxColumn"
        Me.FTambientDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTambientDataGridViewTextBoxColumn.Visible = False
        Me.FTambientDataGridViewTextBoxColumn.Width = 60
        '
        'FTambientTimeDataGridViewTextBoxColumn
        '
        Me.FTambientTimeDataGridViewTextBoxColumn.DataPropertyName = "fTambientTime"
        Me.FTambientTimeDataGridViewTextBoxColumn.HeaderText = "环境温度时间"
        Me.FTambientTimeDataGridViewTextBoxColumn.Name = "FTambientTimeDataGridViewTextBoxColumn"
        Me.FTambientTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTambientTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTrefShellDataGridViewTextBoxColumn
        '
        Me.FTrefShellDataGridViewTextBoxColumn.DataPropertyName = "fTrefShell"
        DataGridViewCellStyle19.Format = "16"
        Me.FTrefShellDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.FTrefShellDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTrefShellDataGridViewTextBoxColumn.HeaderText = "罐壁温度"
        Me.FTrefShellDataGridViewTextBoxColumn.Name = "FTrefShellDataGridViewTextBoxColumn"
        Me.FTrefShellDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefShellDataGridViewTextBoxColumn.Visible = False
        Me.FTrefShellDataGridViewTextBoxColumn.Width = 60
        '
        'FTrefShellTimeDataGridViewTextBoxColumn
        '
        Me.FTrefShellTimeDataGridViewTextBoxColumn.DataPropertyName = "fTrefShellTime"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.HeaderText = "罐壁温度时间"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.Name = "FTrefShellTimeDataGridViewTextBoxColumn"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefShellTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTrefDataGridViewTextBoxColumn
        '
        Me.FTrefDataGridViewTextBoxColumn.DataPropertyName = "fTref"
        DataGridViewCellStyle20.Format = "16"
        Me.FTrefDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.FTrefDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTrefDataGridViewTextBoxColumn.HeaderText = "标准温度"
        Me.FTrefDataGridViewTextBoxColumn.Name = "FTrefDataGridViewTextBoxColumn"
        Me.FTrefDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefDataGridViewTextBoxColumn.Visible = False
        Me.FTrefDataGridViewTextBoxColumn.Width = 60
        '
        'FVCFDataGridViewTextBoxColumn
        '
        Me.FVCFDataGridViewTextBoxColumn.DataPropertyName = "fVCF"
        DataGridViewCellStyle21.Format = "4096"
        Me.FVCFDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.FVCFDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FVCFDataGridViewTextBoxColumn.HeaderText = "体积修正系数(VCF)"
        Me.FVCFDataGridViewTextBoxColumn.Name = "FVCFDataGridViewTextBoxColumn"
        Me.FVCFDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVCFDataGridViewTextBoxColumn.Visible = False
        Me.FVCFDataGridViewTextBoxColumn.Width = 80
        '
        'FVCFTimeDataGridViewTextBoxColumn
        '
        Me.FVCFTimeDataGridViewTextBoxColumn.DataPropertyName = "fVCFTime"
        Me.FVCFTimeDataGridViewTextBoxColumn.HeaderText = "体积修正系数时间"
        Me.FVCFTimeDataGridViewTextBoxColumn.Name = "FVCFTimeDataGridViewTextBoxColumn"
        Me.FVCFTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVCFTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FDCFDataGridViewTextBoxColumn
        '
        Me.FDCFDataGridViewTextBoxColumn.DataPropertyName = "fDCF"
        DataGridViewCellStyle22.Format = "8192"
        Me.FDCFDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.FDCFDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FDCFDataGridViewTextBoxColumn.HeaderText = "密度修正系数(DCF)"
        Me.FDCFDataGridViewTextBoxColumn.Name = "FDCFDataGridViewTextBoxColumn"
        Me.FDCFDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDCFDataGridViewTextBoxColumn.Visible = False
        Me.FDCFDataGridViewTextBoxColumn.Width = 80
        '
        'FDCFTimeDataGridViewTextBoxColumn
        '
        Me.FDCFTimeDataGridViewTextBoxColumn.DataPropertyName = "fDCFTime"
        Me.FDCFTimeDataGridViewTextBoxColumn.HeaderText = "密度修正系数时间"
        Me.FDCFTimeDataGridViewTextBoxColumn.Name = "FDCFTimeDataGridViewTextBoxColumn"
        Me.FDCFTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDCFTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FVolumeFlowDataGridViewTextBoxColumn
        '
        Me.FVolumeFlowDataGridViewTextBoxColumn.DataPropertyName = "fVolumeFlow"
        DataGridViewCellStyle23.Format = "256"
        Me.FVolumeFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.FVolumeFlowDataGridViewTextBoxColumn.FillWeight = 70.0!
        Me.FVolumeFlowDataGridViewTextBoxColumn.HeaderText = "体积流速"
        Me.FVolumeFlowDataGridViewTextBoxColumn.Name = "FVolumeFlowDataGridViewTextBoxColumn"
        Me.FVolumeFlowDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVolumeFlowDataGridViewTextBoxColumn.Width = 70
        '
        'FHYCorrectionVolDataGridViewTextBoxColumn
        '
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.DataPropertyName = "fHYCorrectionVol"
        DataGridViewCellStyle24.Format = "2"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.HeaderText = "静压修正体积"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.Name = "FHYCorrectionVolDataGridViewTextBoxColumn"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.Visible = False
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.Width = 80
        '
        'FCTShDataGridViewTextBoxColumn
        '
        Me.FCTShDataGridViewTextBoxColumn.DataPropertyName = "fCTSh"
        DataGridViewCellStyle25.Format = "2"
        Me.FCTShDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.FCTShDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.FCTShDataGridViewTextBoxColumn.HeaderText = "罐壁温度校正体积"
        Me.FCTShDataGridViewTextBoxColumn.Name = "FCTShDataGridViewTextBoxColumn"
        Me.FCTShDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCTShDataGridViewTextBoxColumn.Visible = False
        Me.FCTShDataGridViewTextBoxColumn.Width = 80
        '
        'FTOVDataGridViewTextBoxColumn
        '
        Me.FTOVDataGridViewTextBoxColumn.DataPropertyName = "fTOV"
        DataGridViewCellStyle26.Format = "2"
        Me.FTOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.FTOVDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTOVDataGridViewTextBoxColumn.HeaderText = "总体积TOV"
        Me.FTOVDataGridViewTextBoxColumn.Name = "FTOVDataGridViewTextBoxColumn"
        Me.FTOVDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTOVDataGridViewTextBoxColumn.Width = 60
        '
        'FGTOVDataGridViewTextBoxColumn
        '
        Me.FGTOVDataGridViewTextBoxColumn.DataPropertyName = "fGTOV"
        DataGridViewCellStyle27.Format = "2"
        Me.FGTOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.FGTOVDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FGTOVDataGridViewTextBoxColumn.HeaderText = "毛总体积GTOV"
        Me.FGTOVDataGridViewTextBoxColumn.Name = "FGTOVDataGridViewTextBoxColumn"
        Me.FGTOVDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGTOVDataGridViewTextBoxColumn.Width = 60
        '
        'FGOVDataGridViewTextBoxColumn
        '
        Me.FGOVDataGridViewTextBoxColumn.DataPropertyName = "fGOV"
        DataGridViewCellStyle28.Format = "2"
        Me.FGOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.FGOVDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FGOVDataGridViewTextBoxColumn.HeaderText = "产品体积GOV"
        Me.FGOVDataGridViewTextBoxColumn.Name = "FGOVDataGridViewTextBoxColumn"
        Me.FGOVDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGOVDataGridViewTextBoxColumn.Width = 60
        '
        'FGSVDataGridViewTextBoxColumn
        '
        Me.FGSVDataGridViewTextBoxColumn.DataPropertyName = "fGSV"
        DataGridViewCellStyle29.Format = "2"
        Me.FGSVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.FGSVDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FGSVDataGridViewTextBoxColumn.HeaderText = "产品标准体积GSV"
        Me.FGSVDataGridViewTextBoxColumn.Name = "FGSVDataGridViewTextBoxColumn"
        Me.FGSVDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGSVDataGridViewTextBoxColumn.Width = 60
        '
        'FNSVDataGridViewTextBoxColumn
        '
        Me.FNSVDataGridViewTextBoxColumn.DataPropertyName = "fNSV"
        DataGridViewCellStyle30.Format = "2"
        Me.FNSVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.FNSVDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FNSVDataGridViewTextBoxColumn.HeaderText = "产品标准净体积NSV"
        Me.FNSVDataGridViewTextBoxColumn.Name = "FNSVDataGridViewTextBoxColumn"
        Me.FNSVDataGridViewTextBoxColumn.ReadOnly = True
        Me.FNSVDataGridViewTextBoxColumn.Width = 60
        '
        'FVapourToLiquidVolumeDataGridViewTextBoxColumn
        '
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.DataPropertyName = "fVapourToLiquidVolume"
        DataGridViewCellStyle31.Format = "2"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle31
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.HeaderText = "产品气相转液相体积"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.Name = "FVapourToLiquidVolumeDataGridViewTextBoxColumn"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.Visible = False
        '
        'FTGSVDataGridViewTextBoxColumn
        '
        Me.FTGSVDataGridViewTextBoxColumn.DataPropertyName = "fTGSV"
        DataGridViewCellStyle32.Format = "2"
        Me.FTGSVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle32
        Me.FTGSVDataGridViewTextBoxColumn.HeaderText = "产品总标准净体积TGSV"
        Me.FTGSVDataGridViewTextBoxColumn.Name = "FTGSVDataGridViewTextBoxColumn"
        Me.FTGSVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FWaterVolumeDataGridViewTextBoxColumn
        '
        Me.FWaterVolumeDataGridViewTextBoxColumn.DataPropertyName = "fWaterVolume"
        DataGridViewCellStyle33.Format = "2"
        Me.FWaterVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle33
        Me.FWaterVolumeDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FWaterVolumeDataGridViewTextBoxColumn.HeaderText = "水体积"
        Me.FWaterVolumeDataGridViewTextBoxColumn.Name = "FWaterVolumeDataGridViewTextBoxColumn"
        Me.FWaterVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterVolumeDataGridViewTextBoxColumn.Visible = False
        Me.FWaterVolumeDataGridViewTextBoxColumn.Width = 60
        '
        'FFloatTrayVolumeDataGridViewTextBoxColumn
        '
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.DataPropertyName = "fFloatTrayVolume"
        DataGridViewCellStyle34.Format = "2"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle34
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.HeaderText = "浮盘换算体积"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.Name = "FFloatTrayVolumeDataGridViewTextBoxColumn"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.Visible = False
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.Width = 60
        '
        'FAvaiableRoomDataGridViewTextBoxColumn
        '
        Me.FAvaiableRoomDataGridViewTextBoxColumn.DataPropertyName = "fAvaiableRoom"
        DataGridViewCellStyle35.Format = "2"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle35
        Me.FAvaiableRoomDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FAvaiableRoomDataGridViewTextBoxColumn.HeaderText = "可用空容"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.Name = "FAvaiableRoomDataGridViewTextBoxColumn"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAvaiableRoomDataGridViewTextBoxColumn.Width = 60
        '
        'FAvaiableProductDataGridViewTextBoxColumn
        '
        Me.FAvaiableProductDataGridViewTextBoxColumn.DataPropertyName = "fAvaiableProduct"
        DataGridViewCellStyle36.Format = "2"
        Me.FAvaiableProductDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle36
        Me.FAvaiableProductDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FAvaiableProductDataGridViewTextBoxColumn.HeaderText = "可用产品"
        Me.FAvaiableProductDataGridViewTextBoxColumn.Name = "FAvaiableProductDataGridViewTextBoxColumn"
        Me.FAvaiableProductDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAvaiableProductDataGridViewTextBoxColumn.Width = 60
        '
        'FWeightFlowDataGridViewTextBoxColumn
        '
        Me.FWeightFlowDataGridViewTextBoxColumn.DataPropertyName = "fWeightFlow"
        DataGridViewCellStyle37.Format = "128"
        Me.FWeightFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle37
        Me.FWeightFlowDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FWeightFlowDataGridViewTextBoxColumn.HeaderText = "重量流速"
        Me.FWeightFlowDataGridViewTextBoxColumn.Name = "FWeightFlowDataGridViewTextBoxColumn"
        Me.FWeightFlowDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWeightFlowDataGridViewTextBoxColumn.Visible = False
        Me.FWeightFlowDataGridViewTextBoxColumn.Width = 60
        '
        'FWeightInAirDataGridViewTextBoxColumn
        '
        Me.FWeightInAirDataGridViewTextBoxColumn.DataPropertyName = "fWeightInAir"
        DataGridViewCellStyle38.Format = "1"
        Me.FWeightInAirDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle38
        Me.FWeightInAirDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FWeightInAirDataGridViewTextBoxColumn.HeaderText = "空气中质量"
        Me.FWeightInAirDataGridViewTextBoxColumn.Name = "FWeightInAirDataGridViewTextBoxColumn"
        Me.FWeightInAirDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWeightInAirDataGridViewTextBoxColumn.Width = 60
        '
        'FTotalWeightDataGridViewTextBoxColumn
        '
        Me.FTotalWeightDataGridViewTextBoxColumn.DataPropertyName = "fTotalWeight"
        DataGridViewCellStyle39.Format = "1"
        Me.FTotalWeightDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle39
        Me.FTotalWeightDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FTotalWeightDataGridViewTextBoxColumn.HeaderText = "真空中质量"
        Me.FTotalWeightDataGridViewTextBoxColumn.Name = "FTotalWeightDataGridViewTextBoxColumn"
        Me.FTotalWeightDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTotalWeightDataGridViewTextBoxColumn.Width = 60
        '
        'FFloatTrayWeightDataGridViewTextBoxColumn
        '
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.DataPropertyName = "fFloatTrayWeight"
        DataGridViewCellStyle40.Format = "1"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle40
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.HeaderText = "浮盘扣除质量"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.Name = "FFloatTrayWeightDataGridViewTextBoxColumn"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.Visible = False
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.Width = 60
        '
        'PredictTimeTextDataGridViewTextBoxColumn
        '
        Me.PredictTimeTextDataGridViewTextBoxColumn.DataPropertyName = "predictTimeText"
        Me.PredictTimeTextDataGridViewTextBoxColumn.HeaderText = "作业剩余预测时间"
        Me.PredictTimeTextDataGridViewTextBoxColumn.Name = "PredictTimeTextDataGridViewTextBoxColumn"
        Me.PredictTimeTextDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FDisconnectionDataGridViewCheckBoxColumn
        '
        Me.FDisconnectionDataGridViewCheckBoxColumn.DataPropertyName = "fDisconnection"
        Me.FDisconnectionDataGridViewCheckBoxColumn.FillWeight = 60.0!
        Me.FDisconnectionDataGridViewCheckBoxColumn.HeaderText = "通讯是否中断"
        Me.FDisconnectionDataGridViewCheckBoxColumn.Name = "FDisconnectionDataGridViewCheckBoxColumn"
        Me.FDisconnectionDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FDisconnectionDataGridViewCheckBoxColumn.Width = 60
        '
        'FGaugeAddressDataGridViewTextBoxColumn
        '
        Me.FGaugeAddressDataGridViewTextBoxColumn.DataPropertyName = "fGaugeAddress"
        Me.FGaugeAddressDataGridViewTextBoxColumn.FillWeight = 60.0!
        Me.FGaugeAddressDataGridViewTextBoxColumn.HeaderText = "主仪表地址"
        Me.FGaugeAddressDataGridViewTextBoxColumn.Name = "FGaugeAddressDataGridViewTextBoxColumn"
        Me.FGaugeAddressDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGaugeAddressDataGridViewTextBoxColumn.Visible = False
        Me.FGaugeAddressDataGridViewTextBoxColumn.Width = 60
        '
        'xBindingSource1
        '
        Me.xBindingSource1.DataSource = GetType(TankData)
        '
        'FrmTableView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 488)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTableView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "罐组明细图"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
