Partial Class FrmHistoryTable
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHistoryTable))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTanks = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.xBeginDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xBeginTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEndDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEndTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xUserDefindValue = New DevComponents.Editors.DoubleInput()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer()
        Me.xUserDefindCondition = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer()
        Me.xTankDataField = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xCompareType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xLoad = New DevComponents.DotNetBar.ButtonItem()
        Me.xFieldSet = New DevComponents.DotNetBar.ButtonItem()
        Me.xExport = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FTankNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FProductNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnSaveTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTemperatureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDobberLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHIMSDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHIMSDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FServoDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FServoMeasureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMeasureDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourTempDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourTempTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP1TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP2TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP3TimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWeightFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVolumeFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFlowTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterLevelTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefShellDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefShellTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTambientDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTambientTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVCFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVCFTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDCFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDCFTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTrefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHYCorrectionVolDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCTShDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWaterVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FNSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTGSVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGTOVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAvaiableProductDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAvaiableRoomDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PredictTimeTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FWeightInAirDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTotalWeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFloatTrayWeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MRunStateTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGaugeStatusMessageDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDisconnectionDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fCE = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.MY = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.fP7 = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.xColumnUD1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUD3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TankHistoryDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xBarStatus = New DevComponents.DotNetBar.Bar()
        Me.xFirst = New DevComponents.DotNetBar.ButtonItem()
        Me.xPrev = New DevComponents.DotNetBar.ButtonItem()
        Me.xNext = New DevComponents.DotNetBar.ButtonItem()
        Me.xLast = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.xPageCount = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.xPageIndex = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar1.SuspendLayout()
        CType(Me.xBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBeginTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEndTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xUserDefindValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TankHistoryDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.AutoScroll = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xTanks)
        Me.RibbonBar1.Controls.Add(Me.xBeginDate)
        Me.RibbonBar1.Controls.Add(Me.xBeginTime)
        Me.RibbonBar1.Controls.Add(Me.xEndDate)
        Me.RibbonBar1.Controls.Add(Me.xEndTime)
        Me.RibbonBar1.Controls.Add(Me.xUserDefindValue)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer4, Me.ItemContainer6, Me.xLoad, Me.xFieldSet, Me.xExport, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1648, 52)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 3
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xTanks
        '
        Me.xTanks.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xTanks.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTanks.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTanks.ButtonDropDown.Visible = True
        Me.xTanks.Location = New System.Drawing.Point(6, 20)
        Me.xTanks.Name = "xTanks"
        Me.xTanks.Size = New System.Drawing.Size(141, 27)
        Me.xTanks.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTanks.TabIndex = 4
        '
        'xBeginDate
        '
        '
        '
        '
        Me.xBeginDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBeginDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xBeginDate.ButtonDropDown.Text = "选择日期"
        Me.xBeginDate.ButtonDropDown.Visible = True
        Me.xBeginDate.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.xBeginDate.IsPopupCalendarOpen = False
        Me.xBeginDate.Location = New System.Drawing.Point(152, 20)
        '
        '
        '
        Me.xBeginDate.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBeginDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xBeginDate.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBeginDate.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.TodayButtonVisible = True
        Me.xBeginDate.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBeginDate.Name = "xBeginDate"
        Me.xBeginDate.Size = New System.Drawing.Size(189, 21)
        Me.xBeginDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBeginDate.TabIndex = 4
        Me.xBeginDate.Value = New Date(2013, 7, 30, 11, 3, 47, 0)
        '
        'xBeginTime
        '
        '
        '
        '
        Me.xBeginTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBeginTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xBeginTime.ButtonDropDown.Text = "选择时间"
        Me.xBeginTime.ButtonDropDown.Visible = True
        Me.xBeginTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.xBeginTime.IsPopupCalendarOpen = False
        Me.xBeginTime.Location = New System.Drawing.Point(346, 20)
        '
        '
        '
        Me.xBeginTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBeginTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xBeginTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBeginTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.TodayButtonVisible = True
        Me.xBeginTime.MonthCalendar.Visible = False
        Me.xBeginTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBeginTime.Name = "xBeginTime"
        Me.xBeginTime.Size = New System.Drawing.Size(145, 21)
        Me.xBeginTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBeginTime.TabIndex = 5
        Me.xBeginTime.Value = New Date(2013, 7, 30, 11, 3, 54, 0)
        '
        'xEndDate
        '
        '
        '
        '
        Me.xEndDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEndDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xEndDate.ButtonDropDown.Text = "选择日期"
        Me.xEndDate.ButtonDropDown.Visible = True
        Me.xEndDate.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.xEndDate.IsPopupCalendarOpen = False
        Me.xEndDate.Location = New System.Drawing.Point(496, 20)
        '
        '
        '
        Me.xEndDate.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEndDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xEndDate.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEndDate.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.TodayButtonVisible = True
        Me.xEndDate.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEndDate.Name = "xEndDate"
        Me.xEndDate.Size = New System.Drawing.Size(187, 21)
        Me.xEndDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEndDate.TabIndex = 4
        Me.xEndDate.Value = New Date(2013, 7, 30, 11, 4, 1, 0)
        '
        'xEndTime
        '
        '
        '
        '
        Me.xEndTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEndTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xEndTime.ButtonDropDown.Text = "选择时间"
        Me.xEndTime.ButtonDropDown.Visible = True
        Me.xEndTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.xEndTime.IsPopupCalendarOpen = False
        Me.xEndTime.Location = New System.Drawing.Point(688, 20)
        '
        '
        '
        Me.xEndTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEndTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xEndTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEndTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.TodayButtonVisible = True
        Me.xEndTime.MonthCalendar.Visible = False
        Me.xEndTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEndTime.Name = "xEndTime"
        Me.xEndTime.Size = New System.Drawing.Size(145, 21)
        Me.xEndTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEndTime.TabIndex = 5
        Me.xEndTime.Value = New Date(2013, 7, 30, 11, 4, 9, 0)
        '
        'xUserDefindValue
        '
        '
        '
        '
        Me.xUserDefindValue.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xUserDefindValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xUserDefindValue.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xUserDefindValue.Increment = 1.0R
        Me.xUserDefindValue.Location = New System.Drawing.Point(1018, 27)
        Me.xUserDefindValue.Name = "xUserDefindValue"
        Me.xUserDefindValue.ShowUpDown = True
        Me.xUserDefindValue.Size = New System.Drawing.Size(80, 21)
        Me.xUserDefindValue.TabIndex = 6
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem2})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "选择罐"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xTanks
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.ItemContainer3})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "选择开始时间"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1, Me.ControlContainerItem3})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xBeginDate
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = True
        Me.ControlContainerItem3.Control = Me.xBeginTime
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        Me.ControlContainerItem3.Text = "ControlContainerItem3"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.ItemContainer5})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "选择结束时间"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4, Me.ControlContainerItem5})
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = True
        Me.ControlContainerItem4.Control = Me.xEndDate
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        Me.ControlContainerItem4.Text = "ControlContainerItem4"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = True
        Me.ControlContainerItem5.Control = Me.xEndTime
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        Me.ControlContainerItem5.Text = "ControlContainerItem5"
        '
        'ItemContainer6
        '
        Me.ItemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer7, Me.ItemContainer8})
        Me.ItemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer7
        '
        Me.ItemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xUserDefindCondition})
        Me.ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xUserDefindCondition
        '
        Me.xUserDefindCondition.Name = "xUserDefindCondition"
        Me.xUserDefindCondition.Text = "使用自定义条件"
        '
        'ItemContainer8
        '
        Me.ItemContainer8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTankDataField, Me.xCompareType, Me.ControlContainerItem6})
        Me.ItemContainer8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xTankDataField
        '
        Me.xTankDataField.ComboWidth = 120
        Me.xTankDataField.DropDownHeight = 106
        Me.xTankDataField.ItemHeight = 16
        Me.xTankDataField.Name = "xTankDataField"
        Me.xTankDataField.Text = "ComboBoxItem1"
        '
        'xCompareType
        '
        Me.xCompareType.ComboWidth = 50
        Me.xCompareType.DropDownHeight = 106
        Me.xCompareType.DropDownWidth = 100
        Me.xCompareType.ItemHeight = 16
        Me.xCompareType.Name = "xCompareType"
        Me.xCompareType.Text = "ComboBoxItem2"
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.AllowItemResize = True
        Me.ControlContainerItem6.Control = Me.xUserDefindValue
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        Me.ControlContainerItem6.Text = "ControlContainerItem6"
        '
        'xLoad
        '
        Me.xLoad.BeginGroup = True
        Me.xLoad.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLoad.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xLoad.Name = "xLoad"
        Me.xLoad.SubItemsExpandWidth = 14
        Me.xLoad.Symbol = ChrW(&HF00E)
        Me.xLoad.Text = "查看"
        '
        'xFieldSet
        '
        Me.xFieldSet.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xFieldSet.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xFieldSet.Name = "xFieldSet"
        Me.xFieldSet.SubItemsExpandWidth = 14
        Me.xFieldSet.Symbol = ChrW(&HF00B)
        Me.xFieldSet.Text = "字段设置"
        '
        'xExport
        '
        Me.xExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xExport.Name = "xExport"
        Me.xExport.SubItemsExpandWidth = 14
        Me.xExport.Symbol = ChrW(&HF090)
        Me.xExport.Text = "导出"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF057)
        Me.xClose.Text = "关闭"
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AutoGenerateColumns = False
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FTankNameDataGridViewTextBoxColumn, Me.FProductNameDataGridViewTextBoxColumn, Me.FGroupDataGridViewTextBoxColumn, Me.xColumnSaveTime, Me.FLevelDataGridViewTextBoxColumn, Me.FLevelTimeDataGridViewTextBoxColumn, Me.FTemperatureDataGridViewTextBoxColumn, Me.FTemperatureTimeDataGridViewTextBoxColumn, Me.FDobberLevelDataGridViewTextBoxColumn, Me.FHIMSDensityDataGridViewTextBoxColumn, Me.FHIMSDensityTimeDataGridViewTextBoxColumn, Me.FServoDensityDataGridViewTextBoxColumn, Me.FServoMeasureTimeDataGridViewTextBoxColumn, Me.FObsDensityDataGridViewTextBoxColumn, Me.FObsDensityTimeDataGridViewTextBoxColumn, Me.FObsTemperatureDataGridViewTextBoxColumn, Me.FObsTemperatureTimeDataGridViewTextBoxColumn, Me.FMeasureDensityDataGridViewTextBoxColumn, Me.FMeasureDensityTimeDataGridViewTextBoxColumn, Me.FRefDensityDataGridViewTextBoxColumn, Me.FRefDensityTimeDataGridViewTextBoxColumn, Me.FVapourTempDataGridViewTextBoxColumn, Me.FVapourTempTimeDataGridViewTextBoxColumn, Me.FP1DataGridViewTextBoxColumn, Me.FP1TimeDataGridViewTextBoxColumn, Me.FP2DataGridViewTextBoxColumn, Me.FP2TimeDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn4, Me.FP3TimeDataGridViewTextBoxColumn, Me.FTCDataGridViewTextBoxColumn, Me.FLevelFlowDataGridViewTextBoxColumn, Me.FWeightFlowDataGridViewTextBoxColumn, Me.FVolumeFlowDataGridViewTextBoxColumn, Me.FFlowTimeDataGridViewTextBoxColumn, Me.FWaterLevelDataGridViewTextBoxColumn, Me.FWaterLevelTimeDataGridViewTextBoxColumn, Me.FTrefShellDataGridViewTextBoxColumn, Me.FTrefShellTimeDataGridViewTextBoxColumn, Me.FTambientDataGridViewTextBoxColumn, Me.FTambientTimeDataGridViewTextBoxColumn, Me.FVCFDataGridViewTextBoxColumn, Me.FVCFTimeDataGridViewTextBoxColumn, Me.FDCFDataGridViewTextBoxColumn, Me.FDCFTimeDataGridViewTextBoxColumn, Me.FTrefDataGridViewTextBoxColumn, Me.FHYCorrectionVolDataGridViewTextBoxColumn, Me.FCTShDataGridViewTextBoxColumn, Me.FTOVDataGridViewTextBoxColumn, Me.FWaterVolumeDataGridViewTextBoxColumn, Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn, Me.FGOVDataGridViewTextBoxColumn, Me.FGSVDataGridViewTextBoxColumn, Me.FNSVDataGridViewTextBoxColumn, Me.FTGSVDataGridViewTextBoxColumn, Me.FGTOVDataGridViewTextBoxColumn, Me.FFloatTrayVolumeDataGridViewTextBoxColumn, Me.FAvaiableProductDataGridViewTextBoxColumn, Me.FAvaiableRoomDataGridViewTextBoxColumn, Me.PredictTimeTextDataGridViewTextBoxColumn, Me.FWeightInAirDataGridViewTextBoxColumn, Me.FTotalWeightDataGridViewTextBoxColumn, Me.FFloatTrayWeightDataGridViewTextBoxColumn, Me.MRunStateTextDataGridViewTextBoxColumn, Me.FGaugeStatusMessageDataGridViewTextBoxColumn, Me.FAlertStatusDataGridViewTextBoxColumn, Me.FDisconnectionDataGridViewCheckBoxColumn, Me.DataGridViewTextBoxColumn1, Me.fCE, Me.MY, Me.fP7, Me.xColumnUD1, Me.xColumnUD2, Me.xColumnUD3})
        Me.xDataGridView1.DataSource = Me.TankHistoryDataBindingSource
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 52)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1648, 611)
        Me.xDataGridView1.TabIndex = 4
        '
        'FTankNameDataGridViewTextBoxColumn
        '
        Me.FTankNameDataGridViewTextBoxColumn.DataPropertyName = "fTankName"
        Me.FTankNameDataGridViewTextBoxColumn.HeaderText = "罐名"
        Me.FTankNameDataGridViewTextBoxColumn.Name = "FTankNameDataGridViewTextBoxColumn"
        Me.FTankNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FProductNameDataGridViewTextBoxColumn
        '
        Me.FProductNameDataGridViewTextBoxColumn.DataPropertyName = "fProductName"
        Me.FProductNameDataGridViewTextBoxColumn.HeaderText = "品名"
        Me.FProductNameDataGridViewTextBoxColumn.Name = "FProductNameDataGridViewTextBoxColumn"
        Me.FProductNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FGroupDataGridViewTextBoxColumn
        '
        Me.FGroupDataGridViewTextBoxColumn.DataPropertyName = "fGroup"
        Me.FGroupDataGridViewTextBoxColumn.HeaderText = "罐组"
        Me.FGroupDataGridViewTextBoxColumn.Name = "FGroupDataGridViewTextBoxColumn"
        Me.FGroupDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGroupDataGridViewTextBoxColumn.Visible = False
        '
        'xColumnSaveTime
        '
        Me.xColumnSaveTime.DataPropertyName = "fSaveTime"
        Me.xColumnSaveTime.HeaderText = "保存时间"
        Me.xColumnSaveTime.Name = "xColumnSaveTime"
        Me.xColumnSaveTime.ReadOnly = True
        '
        'FLevelDataGridViewTextBoxColumn
        '
        Me.FLevelDataGridViewTextBoxColumn.DataPropertyName = "fLevel"
        DataGridViewCellStyle1.Format = "4"
        Me.FLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.FLevelDataGridViewTextBoxColumn.HeaderText = "液位"
        Me.FLevelDataGridViewTextBoxColumn.Name = "FLevelDataGridViewTextBoxColumn"
        Me.FLevelDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FLevelTimeDataGridViewTextBoxColumn
        '
        Me.FLevelTimeDataGridViewTextBoxColumn.DataPropertyName = "fLevelTime"
        Me.FLevelTimeDataGridViewTextBoxColumn.HeaderText = "液位时间"
        Me.FLevelTimeDataGridViewTextBoxColumn.Name = "FLevelTimeDataGridViewTextBoxColumn"
        Me.FLevelTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTemperatureDataGridViewTextBoxColumn
        '
        Me.FTemperatureDataGridViewTextBoxColumn.DataPropertyName = "fTemperature"
        DataGridViewCellStyle2.Format = "16"
        Me.FTemperatureDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.FTemperatureDataGridViewTextBoxColumn.HeaderText = "产品温度"
        Me.FTemperatureDataGridViewTextBoxColumn.Name = "FTemperatureDataGridViewTextBoxColumn"
        Me.FTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FTemperatureTimeDataGridViewTextBoxColumn
        '
        Me.FTemperatureTimeDataGridViewTextBoxColumn.DataPropertyName = "fTemperatureTime"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.HeaderText = "温度采集时间"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.Name = "FTemperatureTimeDataGridViewTextBoxColumn"
        Me.FTemperatureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTemperatureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FDobberLevelDataGridViewTextBoxColumn
        '
        Me.FDobberLevelDataGridViewTextBoxColumn.DataPropertyName = "fDobberLevel"
        DataGridViewCellStyle3.Format = "4"
        Me.FDobberLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.FDobberLevelDataGridViewTextBoxColumn.HeaderText = "浮子高度"
        Me.FDobberLevelDataGridViewTextBoxColumn.Name = "FDobberLevelDataGridViewTextBoxColumn"
        Me.FDobberLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDobberLevelDataGridViewTextBoxColumn.Visible = False
        '
        'FHIMSDensityDataGridViewTextBoxColumn
        '
        Me.FHIMSDensityDataGridViewTextBoxColumn.DataPropertyName = "fHIMSDensity"
        DataGridViewCellStyle4.Format = "8"
        Me.FHIMSDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.FHIMSDensityDataGridViewTextBoxColumn.HeaderText = "HIMS密度"
        Me.FHIMSDensityDataGridViewTextBoxColumn.Name = "FHIMSDensityDataGridViewTextBoxColumn"
        Me.FHIMSDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHIMSDensityDataGridViewTextBoxColumn.Visible = False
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
        DataGridViewCellStyle5.Format = "8"
        Me.FServoDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.FServoDensityDataGridViewTextBoxColumn.HeaderText = "伺服密度"
        Me.FServoDensityDataGridViewTextBoxColumn.Name = "FServoDensityDataGridViewTextBoxColumn"
        Me.FServoDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FServoDensityDataGridViewTextBoxColumn.Visible = False
        '
        'FServoMeasureTimeDataGridViewTextBoxColumn
        '
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.DataPropertyName = "fServoMeasureTime"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.HeaderText = "伺服测量时间"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.Name = "FServoMeasureTimeDataGridViewTextBoxColumn"
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FServoMeasureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FObsDensityDataGridViewTextBoxColumn
        '
        Me.FObsDensityDataGridViewTextBoxColumn.DataPropertyName = "fObsDensity"
        DataGridViewCellStyle6.Format = "8"
        Me.FObsDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.FObsDensityDataGridViewTextBoxColumn.HeaderText = "视密度"
        Me.FObsDensityDataGridViewTextBoxColumn.Name = "FObsDensityDataGridViewTextBoxColumn"
        Me.FObsDensityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FObsDensityTimeDataGridViewTextBoxColumn
        '
        Me.FObsDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fObsDensityTime"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.HeaderText = "视密度时间"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.Name = "FObsDensityTimeDataGridViewTextBoxColumn"
        Me.FObsDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FObsTemperatureDataGridViewTextBoxColumn
        '
        Me.FObsTemperatureDataGridViewTextBoxColumn.DataPropertyName = "fObsTemperature"
        DataGridViewCellStyle7.Format = "16"
        Me.FObsTemperatureDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.FObsTemperatureDataGridViewTextBoxColumn.HeaderText = "视温度"
        Me.FObsTemperatureDataGridViewTextBoxColumn.Name = "FObsTemperatureDataGridViewTextBoxColumn"
        Me.FObsTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FObsTemperatureTimeDataGridViewTextBoxColumn
        '
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.DataPropertyName = "fObsTemperatureTime"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.HeaderText = "视温度时间"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.Name = "FObsTemperatureTimeDataGridViewTextBoxColumn"
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsTemperatureTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FMeasureDensityDataGridViewTextBoxColumn
        '
        Me.FMeasureDensityDataGridViewTextBoxColumn.DataPropertyName = "fMeasureDensity"
        DataGridViewCellStyle8.Format = "8"
        Me.FMeasureDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.FMeasureDensityDataGridViewTextBoxColumn.HeaderText = "测量密度"
        Me.FMeasureDensityDataGridViewTextBoxColumn.Name = "FMeasureDensityDataGridViewTextBoxColumn"
        Me.FMeasureDensityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FMeasureDensityTimeDataGridViewTextBoxColumn
        '
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fMeasureDensityTime"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.HeaderText = "测量密度时间"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.Name = "FMeasureDensityTimeDataGridViewTextBoxColumn"
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FMeasureDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FRefDensityDataGridViewTextBoxColumn
        '
        Me.FRefDensityDataGridViewTextBoxColumn.DataPropertyName = "fRefDensity"
        DataGridViewCellStyle9.Format = "8"
        Me.FRefDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.FRefDensityDataGridViewTextBoxColumn.HeaderText = "标准密度"
        Me.FRefDensityDataGridViewTextBoxColumn.Name = "FRefDensityDataGridViewTextBoxColumn"
        Me.FRefDensityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FRefDensityTimeDataGridViewTextBoxColumn
        '
        Me.FRefDensityTimeDataGridViewTextBoxColumn.DataPropertyName = "fRefDensityTime"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.HeaderText = "标准密度时间"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.Name = "FRefDensityTimeDataGridViewTextBoxColumn"
        Me.FRefDensityTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRefDensityTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FVapourTempDataGridViewTextBoxColumn
        '
        Me.FVapourTempDataGridViewTextBoxColumn.DataPropertyName = "fVapourTemp"
        DataGridViewCellStyle10.Format = "16"
        Me.FVapourTempDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.FVapourTempDataGridViewTextBoxColumn.HeaderText = "气相温度"
        Me.FVapourTempDataGridViewTextBoxColumn.Name = "FVapourTempDataGridViewTextBoxColumn"
        Me.FVapourTempDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourTempDataGridViewTextBoxColumn.Visible = False
        '
        'FVapourTempTimeDataGridViewTextBoxColumn
        '
        Me.FVapourTempTimeDataGridViewTextBoxColumn.DataPropertyName = "fVapourTempTime"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.HeaderText = "气相温度时间"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.Name = "FVapourTempTimeDataGridViewTextBoxColumn"
        Me.FVapourTempTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourTempTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FP1DataGridViewTextBoxColumn
        '
        Me.FP1DataGridViewTextBoxColumn.DataPropertyName = "fP1"
        DataGridViewCellStyle11.Format = "32"
        Me.FP1DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.FP1DataGridViewTextBoxColumn.HeaderText = "罐底压力"
        Me.FP1DataGridViewTextBoxColumn.Name = "FP1DataGridViewTextBoxColumn"
        Me.FP1DataGridViewTextBoxColumn.ReadOnly = True
        '
        'FP1TimeDataGridViewTextBoxColumn
        '
        Me.FP1TimeDataGridViewTextBoxColumn.DataPropertyName = "fP1Time"
        Me.FP1TimeDataGridViewTextBoxColumn.HeaderText = "罐底压力更新时间"
        Me.FP1TimeDataGridViewTextBoxColumn.Name = "FP1TimeDataGridViewTextBoxColumn"
        Me.FP1TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP1TimeDataGridViewTextBoxColumn.Visible = False
        '
        'FP2DataGridViewTextBoxColumn
        '
        Me.FP2DataGridViewTextBoxColumn.DataPropertyName = "fP2"
        DataGridViewCellStyle12.Format = "32"
        Me.FP2DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.FP2DataGridViewTextBoxColumn.HeaderText = "P2"
        Me.FP2DataGridViewTextBoxColumn.Name = "FP2DataGridViewTextBoxColumn"
        Me.FP2DataGridViewTextBoxColumn.ReadOnly = True
        Me.FP2DataGridViewTextBoxColumn.Visible = False
        '
        'FP2TimeDataGridViewTextBoxColumn
        '
        Me.FP2TimeDataGridViewTextBoxColumn.DataPropertyName = "fP2Time"
        Me.FP2TimeDataGridViewTextBoxColumn.HeaderText = "P2更新时间"
        Me.FP2TimeDataGridViewTextBoxColumn.Name = "FP2TimeDataGridViewTextBoxColumn"
        Me.FP2TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP2TimeDataGridViewTextBoxColumn.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "fVapourPres"
        DataGridViewCellStyle13.Format = "32"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn4.HeaderText = "气相压力"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'FP3TimeDataGridViewTextBoxColumn
        '
        Me.FP3TimeDataGridViewTextBoxColumn.DataPropertyName = "fP3Time"
        Me.FP3TimeDataGridViewTextBoxColumn.HeaderText = "气相压力时间"
        Me.FP3TimeDataGridViewTextBoxColumn.Name = "FP3TimeDataGridViewTextBoxColumn"
        Me.FP3TimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FP3TimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTCDataGridViewTextBoxColumn
        '
        Me.FTCDataGridViewTextBoxColumn.DataPropertyName = "fTC"
        DataGridViewCellStyle14.Format = "16384"
        Me.FTCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.FTCDataGridViewTextBoxColumn.HeaderText = "热膨胀系数"
        Me.FTCDataGridViewTextBoxColumn.Name = "FTCDataGridViewTextBoxColumn"
        Me.FTCDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTCDataGridViewTextBoxColumn.Visible = False
        '
        'FLevelFlowDataGridViewTextBoxColumn
        '
        Me.FLevelFlowDataGridViewTextBoxColumn.DataPropertyName = "fLevelFlow"
        DataGridViewCellStyle15.Format = "512"
        Me.FLevelFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.FLevelFlowDataGridViewTextBoxColumn.HeaderText = "液位流速"
        Me.FLevelFlowDataGridViewTextBoxColumn.Name = "FLevelFlowDataGridViewTextBoxColumn"
        Me.FLevelFlowDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelFlowDataGridViewTextBoxColumn.Visible = False
        '
        'FWeightFlowDataGridViewTextBoxColumn
        '
        Me.FWeightFlowDataGridViewTextBoxColumn.DataPropertyName = "fWeightFlow"
        DataGridViewCellStyle16.Format = "128"
        Me.FWeightFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.FWeightFlowDataGridViewTextBoxColumn.HeaderText = "重量流速"
        Me.FWeightFlowDataGridViewTextBoxColumn.Name = "FWeightFlowDataGridViewTextBoxColumn"
        Me.FWeightFlowDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWeightFlowDataGridViewTextBoxColumn.Visible = False
        '
        'FVolumeFlowDataGridViewTextBoxColumn
        '
        Me.FVolumeFlowDataGridViewTextBoxColumn.DataPropertyName = "fVolumeFlow"
        DataGridViewCellStyle17.Format = "256"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.FVolumeFlowDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.FVolumeFlowDataGridViewTextBoxColumn.HeaderText = "体积流速"
        Me.FVolumeFlowDataGridViewTextBoxColumn.Name = "FVolumeFlowDataGridViewTextBoxColumn"
        Me.FVolumeFlowDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FFlowTimeDataGridViewTextBoxColumn
        '
        Me.FFlowTimeDataGridViewTextBoxColumn.DataPropertyName = "fFlowTime"
        Me.FFlowTimeDataGridViewTextBoxColumn.HeaderText = "流速时间"
        Me.FFlowTimeDataGridViewTextBoxColumn.Name = "FFlowTimeDataGridViewTextBoxColumn"
        Me.FFlowTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFlowTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FWaterLevelDataGridViewTextBoxColumn
        '
        Me.FWaterLevelDataGridViewTextBoxColumn.DataPropertyName = "fWaterLevel"
        DataGridViewCellStyle18.Format = "4"
        Me.FWaterLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.FWaterLevelDataGridViewTextBoxColumn.HeaderText = "水位"
        Me.FWaterLevelDataGridViewTextBoxColumn.Name = "FWaterLevelDataGridViewTextBoxColumn"
        Me.FWaterLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterLevelDataGridViewTextBoxColumn.Visible = False
        '
        'FWaterLevelTimeDataGridViewTextBoxColumn
        '
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.DataPropertyName = "fWaterLevelTime"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.HeaderText = "水位采集时间"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.Name = "FWaterLevelTimeDataGridViewTextBoxColumn"
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterLevelTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTrefShellDataGridViewTextBoxColumn
        '
        Me.FTrefShellDataGridViewTextBoxColumn.DataPropertyName = "fTrefShell"
        DataGridViewCellStyle19.Format = "16"
        Me.FTrefShellDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.FTrefShellDataGridViewTextBoxColumn.HeaderText = "罐壁温度"
        Me.FTrefShellDataGridViewTextBoxColumn.Name = "FTrefShellDataGridViewTextBoxColumn"
        Me.FTrefShellDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefShellDataGridViewTextBoxColumn.Visible = False
        '
        'FTrefShellTimeDataGridViewTextBoxColumn
        '
        Me.FTrefShellTimeDataGridViewTextBoxColumn.DataPropertyName = "fTrefShellTime"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.HeaderText = "罐壁温度时间"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.Name = "FTrefShellTimeDataGridViewTextBoxColumn"
        Me.FTrefShellTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefShellTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTambientDataGridViewTextBoxColumn
        '
        Me.FTambientDataGridViewTextBoxColumn.DataPropertyName = "fTambient"
        DataGridViewCellStyle20.Format = "16"
        Me.FTambientDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.FTambientDataGridViewTextBoxColumn.HeaderText = "环境温度"
        Me.FTambientDataGridViewTextBoxColumn.Name = "FTambientDataGridViewTextBoxColumn"
        Me.FTambientDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTambientDataGridViewTextBoxColumn.Visible = False
        '
        'FTambientTimeDataGridViewTextBoxColumn
        '
        Me.FTambientTimeDataGridViewTextBoxColumn.DataPropertyName = "fTambientTime"
        Me.FTambientTimeDataGridViewTextBoxColumn.HeaderText = "环境温度时间"
        Me.FTambientTimeDataGridViewTextBoxColumn.Name = "FTambientTimeDataGridViewTextBoxColumn"
        Me.FTambientTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTambientTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FVCFDataGridViewTextBoxColumn
        '
        Me.FVCFDataGridViewTextBoxColumn.DataPropertyName = "fVCF"
        DataGridViewCellStyle21.Format = "4096"
        Me.FVCFDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.FVCFDataGridViewTextBoxColumn.HeaderText = "体积修正系数(VCF)"
        Me.FVCFDataGridViewTextBoxColumn.Name = "FVCFDataGridViewTextBoxColumn"
        Me.FVCFDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FVCFTimeDataGridViewTextBoxColumn
        '
        Me.FVCFTimeDataGridViewTextBoxColumn.DataPropertyName = "fVCFTime"
        Me.FVCFTimeDataGridViewTextBoxColumn.HeaderText = "体积修正系数(VCF)时间"
        Me.FVCFTimeDataGridViewTextBoxColumn.Name = "FVCFTimeDataGridViewTextBoxColumn"
        Me.FVCFTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVCFTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FDCFDataGridViewTextBoxColumn
        '
        Me.FDCFDataGridViewTextBoxColumn.DataPropertyName = "fDCF"
        DataGridViewCellStyle22.Format = "8192"
        Me.FDCFDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.FDCFDataGridViewTextBoxColumn.HeaderText = "密度修正系数(DCF)"
        Me.FDCFDataGridViewTextBoxColumn.Name = "FDCFDataGridViewTextBoxColumn"
        Me.FDCFDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDCFDataGridViewTextBoxColumn.Visible = False
        '
        'FDCFTimeDataGridViewTextBoxColumn
        '
        Me.FDCFTimeDataGridViewTextBoxColumn.DataPropertyName = "fDCFTime"
        Me.FDCFTimeDataGridViewTextBoxColumn.HeaderText = "密度修正系数(DCF)时间"
        Me.FDCFTimeDataGridViewTextBoxColumn.Name = "FDCFTimeDataGridViewTextBoxColumn"
        Me.FDCFTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FDCFTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTrefDataGridViewTextBoxColumn
        '
        Me.FTrefDataGridViewTextBoxColumn.DataPropertyName = "fTref"
        DataGridViewCellStyle23.Format = "16"
        Me.FTrefDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.FTrefDataGridViewTextBoxColumn.HeaderText = "标准温度"
        Me.FTrefDataGridViewTextBoxColumn.Name = "FTrefDataGridViewTextBoxColumn"
        Me.FTrefDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTrefDataGridViewTextBoxColumn.Visible = False
        '
        'FHYCorrectionVolDataGridViewTextBoxColumn
        '
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.DataPropertyName = "fHYCorrectionVol"
        DataGridViewCellStyle24.Format = "2"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.HeaderText = "静压修正体积"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.Name = "FHYCorrectionVolDataGridViewTextBoxColumn"
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHYCorrectionVolDataGridViewTextBoxColumn.Visible = False
        '
        'FCTShDataGridViewTextBoxColumn
        '
        Me.FCTShDataGridViewTextBoxColumn.DataPropertyName = "fCTSh"
        DataGridViewCellStyle25.Format = "2"
        Me.FCTShDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.FCTShDataGridViewTextBoxColumn.HeaderText = "罐壁温度校正体积"
        Me.FCTShDataGridViewTextBoxColumn.Name = "FCTShDataGridViewTextBoxColumn"
        Me.FCTShDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCTShDataGridViewTextBoxColumn.Visible = False
        '
        'FTOVDataGridViewTextBoxColumn
        '
        Me.FTOVDataGridViewTextBoxColumn.DataPropertyName = "fTOV"
        DataGridViewCellStyle26.Format = "2"
        Me.FTOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.FTOVDataGridViewTextBoxColumn.HeaderText = "总体积TOV"
        Me.FTOVDataGridViewTextBoxColumn.Name = "FTOVDataGridViewTextBoxColumn"
        Me.FTOVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FWaterVolumeDataGridViewTextBoxColumn
        '
        Me.FWaterVolumeDataGridViewTextBoxColumn.DataPropertyName = "fWaterVolume"
        DataGridViewCellStyle27.Format = "2"
        Me.FWaterVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.FWaterVolumeDataGridViewTextBoxColumn.HeaderText = "水体积"
        Me.FWaterVolumeDataGridViewTextBoxColumn.Name = "FWaterVolumeDataGridViewTextBoxColumn"
        Me.FWaterVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FWaterVolumeDataGridViewTextBoxColumn.Visible = False
        '
        'FVapourToLiquidVolumeDataGridViewTextBoxColumn
        '
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.DataPropertyName = "fVapourToLiquidVolume"
        DataGridViewCellStyle28.Format = "2"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.HeaderText = "产品气相转液相体积"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.Name = "FVapourToLiquidVolumeDataGridViewTextBoxColumn"
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FVapourToLiquidVolumeDataGridViewTextBoxColumn.Visible = False
        '
        'FGOVDataGridViewTextBoxColumn
        '
        Me.FGOVDataGridViewTextBoxColumn.DataPropertyName = "fGOV"
        DataGridViewCellStyle29.Format = "2"
        Me.FGOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.FGOVDataGridViewTextBoxColumn.HeaderText = "产品体积GOV"
        Me.FGOVDataGridViewTextBoxColumn.Name = "FGOVDataGridViewTextBoxColumn"
        Me.FGOVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FGSVDataGridViewTextBoxColumn
        '
        Me.FGSVDataGridViewTextBoxColumn.DataPropertyName = "fGSV"
        DataGridViewCellStyle30.Format = "2"
        Me.FGSVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.FGSVDataGridViewTextBoxColumn.HeaderText = "产品标准体积GSV"
        Me.FGSVDataGridViewTextBoxColumn.Name = "FGSVDataGridViewTextBoxColumn"
        Me.FGSVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FNSVDataGridViewTextBoxColumn
        '
        Me.FNSVDataGridViewTextBoxColumn.DataPropertyName = "fNSV"
        DataGridViewCellStyle31.Format = "2"
        Me.FNSVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle31
        Me.FNSVDataGridViewTextBoxColumn.HeaderText = "产品标准净体积NSV"
        Me.FNSVDataGridViewTextBoxColumn.Name = "FNSVDataGridViewTextBoxColumn"
        Me.FNSVDataGridViewTextBoxColumn.ReadOnly = True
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
        'FGTOVDataGridViewTextBoxColumn
        '
        Me.FGTOVDataGridViewTextBoxColumn.DataPropertyName = "fGTOV"
        DataGridViewCellStyle33.Format = "2"
        Me.FGTOVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle33
        Me.FGTOVDataGridViewTextBoxColumn.HeaderText = "毛总体积GTOV"
        Me.FGTOVDataGridViewTextBoxColumn.Name = "FGTOVDataGridViewTextBoxColumn"
        Me.FGTOVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FFloatTrayVolumeDataGridViewTextBoxColumn
        '
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.DataPropertyName = "fFloatTrayVolume"
        DataGridViewCellStyle34.Format = "2"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle34
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.HeaderText = "浮盘换算体积"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.Name = "FFloatTrayVolumeDataGridViewTextBoxColumn"
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFloatTrayVolumeDataGridViewTextBoxColumn.Visible = False
        '
        'FAvaiableProductDataGridViewTextBoxColumn
        '
        Me.FAvaiableProductDataGridViewTextBoxColumn.DataPropertyName = "fAvaiableProduct"
        DataGridViewCellStyle35.Format = "2"
        Me.FAvaiableProductDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle35
        Me.FAvaiableProductDataGridViewTextBoxColumn.HeaderText = "可用产品"
        Me.FAvaiableProductDataGridViewTextBoxColumn.Name = "FAvaiableProductDataGridViewTextBoxColumn"
        Me.FAvaiableProductDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAvaiableRoomDataGridViewTextBoxColumn
        '
        Me.FAvaiableRoomDataGridViewTextBoxColumn.DataPropertyName = "fAvaiableRoom"
        DataGridViewCellStyle36.Format = "2"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle36
        Me.FAvaiableRoomDataGridViewTextBoxColumn.HeaderText = "可用空容"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.Name = "FAvaiableRoomDataGridViewTextBoxColumn"
        Me.FAvaiableRoomDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PredictTimeTextDataGridViewTextBoxColumn
        '
        Me.PredictTimeTextDataGridViewTextBoxColumn.DataPropertyName = "predictTimeText"
        Me.PredictTimeTextDataGridViewTextBoxColumn.HeaderText = "作业剩余预测时间"
        Me.PredictTimeTextDataGridViewTextBoxColumn.Name = "PredictTimeTextDataGridViewTextBoxColumn"
        Me.PredictTimeTextDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FWeightInAirDataGridViewTextBoxColumn
        '
        Me.FWeightInAirDataGridViewTextBoxColumn.DataPropertyName = "fWeightInAir"
        DataGridViewCellStyle37.Format = "1"
        Me.FWeightInAirDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle37
        Me.FWeightInAirDataGridViewTextBoxColumn.HeaderText = "空气中质量"
        Me.FWeightInAirDataGridViewTextBoxColumn.Name = "FWeightInAirDataGridViewTextBoxColumn"
        Me.FWeightInAirDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FTotalWeightDataGridViewTextBoxColumn
        '
        Me.FTotalWeightDataGridViewTextBoxColumn.DataPropertyName = "fTotalWeight"
        DataGridViewCellStyle38.Format = "1"
        Me.FTotalWeightDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle38
        Me.FTotalWeightDataGridViewTextBoxColumn.HeaderText = "真空中质量"
        Me.FTotalWeightDataGridViewTextBoxColumn.Name = "FTotalWeightDataGridViewTextBoxColumn"
        Me.FTotalWeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FFloatTrayWeightDataGridViewTextBoxColumn
        '
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.DataPropertyName = "fFloatTrayWeight"
        DataGridViewCellStyle39.Format = "1"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle39
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.HeaderText = "浮盘扣除质量"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.Name = "FFloatTrayWeightDataGridViewTextBoxColumn"
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.ReadOnly = True
        Me.FFloatTrayWeightDataGridViewTextBoxColumn.Visible = False
        '
        'MRunStateTextDataGridViewTextBoxColumn
        '
        Me.MRunStateTextDataGridViewTextBoxColumn.DataPropertyName = "mRunStateText"
        Me.MRunStateTextDataGridViewTextBoxColumn.HeaderText = "实际作业状态"
        Me.MRunStateTextDataGridViewTextBoxColumn.Name = "MRunStateTextDataGridViewTextBoxColumn"
        Me.MRunStateTextDataGridViewTextBoxColumn.ReadOnly = True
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
        'FDisconnectionDataGridViewCheckBoxColumn
        '
        Me.FDisconnectionDataGridViewCheckBoxColumn.DataPropertyName = "fDisconnection"
        Me.FDisconnectionDataGridViewCheckBoxColumn.HeaderText = "罐通讯状态"
        Me.FDisconnectionDataGridViewCheckBoxColumn.Name = "FDisconnectionDataGridViewCheckBoxColumn"
        Me.FDisconnectionDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "fGaugeAddress"
        Me.DataGridViewTextBoxColumn1.HeaderText = "主仪表地址"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'fCE
        '
        Me.fCE.DataPropertyName = "fCE"
        Me.fCE.HeaderText = "CE"
        Me.fCE.Name = "fCE"
        Me.fCE.ReadOnly = True
        Me.fCE.Visible = False
        '
        'MY
        '
        Me.MY.DataPropertyName = "fMY"
        Me.MY.HeaderText = "MY"
        Me.MY.Name = "MY"
        Me.MY.ReadOnly = True
        Me.MY.Visible = False
        '
        'fP7
        '
        Me.fP7.DataPropertyName = "fP7"
        Me.fP7.HeaderText = "P7"
        Me.fP7.Name = "fP7"
        Me.fP7.ReadOnly = True
        Me.fP7.Visible = False
        '
        'xColumnUD1
        '
        Me.xColumnUD1.HeaderText = "Column1"
        Me.xColumnUD1.Name = "xColumnUD1"
        Me.xColumnUD1.ReadOnly = True
        Me.xColumnUD1.Visible = False
        '
        'xColumnUD2
        '
        Me.xColumnUD2.HeaderText = "Column2"
        Me.xColumnUD2.Name = "xColumnUD2"
        Me.xColumnUD2.ReadOnly = True
        Me.xColumnUD2.Visible = False
        '
        'xColumnUD3
        '
        Me.xColumnUD3.HeaderText = "Column3"
        Me.xColumnUD3.Name = "xColumnUD3"
        Me.xColumnUD3.ReadOnly = True
        Me.xColumnUD3.Visible = False
        '
        'TankHistoryDataBindingSource
        '
        Me.TankHistoryDataBindingSource.DataSource = GetType(DalnoLix.TankMonitor.TankHistoryData)
        '
        'xBarStatus
        '
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xBarStatus.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xFirst, Me.xPrev, Me.xNext, Me.xLast, Me.LabelItem5, Me.xPageCount, Me.LabelItem8, Me.xPageIndex})
        Me.xBarStatus.Location = New System.Drawing.Point(0, 663)
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Size = New System.Drawing.Size(1648, 39)
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBarStatus.TabIndex = 5
        Me.xBarStatus.TabStop = False
        Me.xBarStatus.Text = "Bar1"
        '
        'xFirst
        '
        Me.xFirst.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xFirst.Name = "xFirst"
        Me.xFirst.Symbol = ChrW(&HF048)
        Me.xFirst.SymbolSize = 20.0!
        Me.xFirst.Text = "第一页"
        '
        'xPrev
        '
        Me.xPrev.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xPrev.Name = "xPrev"
        Me.xPrev.Symbol = ChrW(&HF0D9)
        Me.xPrev.SymbolSize = 24.0!
        Me.xPrev.Text = "上一页"
        '
        'xNext
        '
        Me.xNext.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xNext.Name = "xNext"
        Me.xNext.Symbol = ChrW(&HF0DA)
        Me.xNext.SymbolSize = 24.0!
        Me.xNext.Text = "下一页"
        '
        'xLast
        '
        Me.xLast.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLast.Name = "xLast"
        Me.xLast.Symbol = ChrW(&HF051)
        Me.xLast.SymbolSize = 20.0!
        Me.xLast.Text = "最后一页"
        '
        'LabelItem5
        '
        Me.LabelItem5.BeginGroup = True
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "总页数:"
        '
        'xPageCount
        '
        Me.xPageCount.BorderType = DevComponents.DotNetBar.eBorderType.BottomBorder
        Me.xPageCount.Name = "xPageCount"
        Me.xPageCount.Text = "0"
        '
        'LabelItem8
        '
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.Text = "当前页:"
        '
        'xPageIndex
        '
        Me.xPageIndex.BorderType = DevComponents.DotNetBar.eBorderType.BottomBorder
        Me.xPageIndex.Name = "xPageIndex"
        Me.xPageIndex.Text = "0"
        '
        'FrmHistoryTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1648, 702)
        Me.Controls.Add(Me.xDataGridView1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Controls.Add(Me.xBarStatus)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1278, 500)
        Me.Name = "FrmHistoryTable"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "历史数据查看"
        Me.RibbonBar1.ResumeLayout(False)
        CType(Me.xBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBeginTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEndTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xUserDefindValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TankHistoryDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
