<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTankDensityHistory
    Inherits DalnoLix.MaxFormBase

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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMTankDensityHistory))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBegin = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEnd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xTankList = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xLabBegin = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xView = New DevComponents.DotNetBar.ButtonItem()
        Me.xExport = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonClientPanel1 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartDensity = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.FSaveTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHimsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FServoAvgDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumns8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnS10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fMeasureDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObsTemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSaveFlagDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RibbonBar1.SuspendLayout()
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonClientPanel1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.xChartDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xBegin)
        Me.RibbonBar1.Controls.Add(Me.xEnd)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer4, Me.ItemContainer1, Me.ItemContainer2, Me.xView, Me.xExport, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1363, 51)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 4
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBegin
        '
        Me.xBegin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBegin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.ButtonDropDown.Visible = True
        Me.xBegin.CustomFormat = "yyyy年MM月dd日 HH时"
        Me.xBegin.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xBegin.IsPopupCalendarOpen = False
        Me.xBegin.Location = New System.Drawing.Point(157, 18)
        Me.xBegin.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBegin.MonthCalendar.ClearButtonVisible = True
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.DisplayMonth = New Date(2012, 2, 1, 0, 0, 0, 0)
        Me.xBegin.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.TodayButtonVisible = True
        Me.xBegin.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBegin.Name = "xBegin"
        Me.xBegin.ShowUpDown = True
        Me.xBegin.Size = New System.Drawing.Size(196, 21)
        Me.xBegin.TabIndex = 5
        '
        'xEnd
        '
        Me.xEnd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEnd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.ButtonDropDown.Visible = True
        Me.xEnd.CustomFormat = "yyyy年MM月dd日 HH时"
        Me.xEnd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xEnd.IsPopupCalendarOpen = False
        Me.xEnd.Location = New System.Drawing.Point(358, 18)
        Me.xEnd.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEnd.MonthCalendar.ClearButtonVisible = True
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.DisplayMonth = New Date(2012, 2, 1, 0, 0, 0, 0)
        Me.xEnd.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.TodayButtonVisible = True
        Me.xEnd.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEnd.Name = "xEnd"
        Me.xEnd.ShowUpDown = True
        Me.xEnd.Size = New System.Drawing.Size(196, 21)
        Me.xEnd.TabIndex = 6
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.xTankList})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "选择罐"
        Me.LabelItem3.Width = 150
        '
        'xTankList
        '
        Me.xTankList.Caption = "ComboBoxItem1"
        Me.xTankList.DropDownHeight = 106
        Me.xTankList.ItemHeight = 16
        Me.xTankList.Name = "xTankList"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLabBegin, Me.ControlContainerItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLabBegin
        '
        Me.xLabBegin.Name = "xLabBegin"
        Me.xLabBegin.Text = "选择开始时间"
        Me.xLabBegin.Width = 200
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xBegin
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem2})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "选择结束时间"
        Me.LabelItem1.Width = 200
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xEnd
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'xView
        '
        Me.xView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xView.Image = My.Resources.Resources.rView
        Me.xView.Name = "xView"
        Me.xView.SubItemsExpandWidth = 14
        Me.xView.Text = "查询"
        '
        'xExport
        '
        Me.xExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExport.Image = My.Resources.Resources.rSave_32_2
        Me.xExport.Name = "xExport"
        Me.xExport.SubItemsExpandWidth = 14
        Me.xExport.Text = "导出"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rClose
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Text = "关闭"
        '
        'RibbonClientPanel1
        '
        Me.RibbonClientPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel1.Controls.Add(Me.PanelEx2)
        Me.RibbonClientPanel1.Controls.Add(Me.ExpandableSplitter1)
        Me.RibbonClientPanel1.Controls.Add(Me.PanelEx1)
        Me.RibbonClientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonClientPanel1.Location = New System.Drawing.Point(0, 51)
        Me.RibbonClientPanel1.Name = "RibbonClientPanel1"
        Me.RibbonClientPanel1.Size = New System.Drawing.Size(1363, 652)
        Me.RibbonClientPanel1.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.TabIndex = 5
        Me.RibbonClientPanel1.Text = "RibbonClientPanel1"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.xChartDensity)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(0, 340)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(1363, 312)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 6
        Me.PanelEx2.Text = "PanelEx2"
        '
        'xChartDensity
        '
        Me.xChartDensity.BackColor = System.Drawing.Color.DimGray
        Me.xChartDensity.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChartDensity.BorderlineColor = System.Drawing.Color.Black
        Me.xChartDensity.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Area3DStyle.Inclination = 10
        ChartArea1.Area3DStyle.PointDepth = 20
        ChartArea1.Area3DStyle.PointGapDepth = 20
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.IsStartedFromZero = False
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Title = "密度"
        ChartArea1.AxisY.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea1.BackColor = System.Drawing.Color.Silver
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea1.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.LineColor = System.Drawing.Color.Black
        ChartArea1.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        ChartArea1.CursorX.LineWidth = 2
        ChartArea1.Name = "xChartAreaDensity"
        ChartArea1.ShadowOffset = 2
        ChartArea2.AlignWithChartArea = "xChartAreaDensity"
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisX2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.Title = "液位"
        ChartArea2.AxisY.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea2.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY2.Title = "温度"
        ChartArea2.AxisY2.TitleAlignment = System.Drawing.StringAlignment.Near
        ChartArea2.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea2.CursorX.IsUserEnabled = True
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorX.LineColor = System.Drawing.Color.Black
        ChartArea2.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        ChartArea2.CursorX.LineWidth = 2
        ChartArea2.Name = "xChartAreaLevelTem"
        Me.xChartDensity.ChartAreas.Add(ChartArea1)
        Me.xChartDensity.ChartAreas.Add(ChartArea2)
        Me.xChartDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.DockedToChartArea = "xChartAreaDensity"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.IsDockedInsideChartArea = False
        Legend1.Name = "xLegendDensity"
        Legend1.ShadowOffset = 2
        Legend2.DockedToChartArea = "xChartAreaLevelTem"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend2.IsDockedInsideChartArea = False
        Legend2.Name = "xLegendLevelTem"
        Me.xChartDensity.Legends.Add(Legend1)
        Me.xChartDensity.Legends.Add(Legend2)
        Me.xChartDensity.Location = New System.Drawing.Point(0, 0)
        Me.xChartDensity.Name = "xChartDensity"
        Series1.BorderWidth = 2
        Series1.ChartArea = "xChartAreaLevelTem"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Teal
        Series1.Legend = "xLegendLevelTem"
        Series1.LegendText = "液位"
        Series1.MarkerBorderColor = System.Drawing.Color.Teal
        Series1.MarkerColor = System.Drawing.Color.Yellow
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "xSeriesLevel"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Series2.BorderWidth = 2
        Series2.ChartArea = "xChartAreaLevelTem"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.BurlyWood
        Series2.Legend = "xLegendLevelTem"
        Series2.LegendText = "温度"
        Series2.MarkerBorderColor = System.Drawing.Color.BurlyWood
        Series2.MarkerColor = System.Drawing.Color.Yellow
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "xSeriesTem"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series3.BorderColor = System.Drawing.Color.Black
        Series3.BorderWidth = 2
        Series3.ChartArea = "xChartAreaDensity"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.DarkOrchid
        Series3.Legend = "xLegendDensity"
        Series3.LegendText = "HIMS"
        Series3.MarkerBorderColor = System.Drawing.Color.DarkGreen
        Series3.MarkerColor = System.Drawing.Color.Yellow
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "xSeriesHims"
        Series3.ShadowColor = System.Drawing.Color.Black
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series4.BorderColor = System.Drawing.Color.Black
        Series4.BorderWidth = 2
        Series4.ChartArea = "xChartAreaDensity"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.MediumBlue
        Series4.Legend = "xLegendDensity"
        Series4.LegendText = "伺服"
        Series4.MarkerBorderColor = System.Drawing.Color.MediumBlue
        Series4.MarkerColor = System.Drawing.Color.Yellow
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "xSeriesServo"
        Series4.ShadowColor = System.Drawing.Color.Black
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series5.ChartArea = "xChartAreaDensity"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.Enabled = False
        Series5.Legend = "xLegendDensity"
        Series5.LegendText = "多点1"
        Series5.Name = "xSeriesS1"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series6.ChartArea = "xChartAreaDensity"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series6.Enabled = False
        Series6.Legend = "xLegendDensity"
        Series6.LegendText = "多点2"
        Series6.Name = "xSeriesS2"
        Series6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series7.ChartArea = "xChartAreaDensity"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series7.Enabled = False
        Series7.Legend = "xLegendDensity"
        Series7.LegendText = "多点3"
        Series7.Name = "xSeriesS3"
        Series7.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series7.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series8.ChartArea = "xChartAreaDensity"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series8.Enabled = False
        Series8.Legend = "xLegendDensity"
        Series8.LegendText = "多点4"
        Series8.Name = "xSeriesS4"
        Series8.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series9.ChartArea = "xChartAreaDensity"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series9.Enabled = False
        Series9.Legend = "xLegendDensity"
        Series9.LegendText = "多点5"
        Series9.Name = "xSeriesS5"
        Series9.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series9.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series10.ChartArea = "xChartAreaDensity"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series10.Enabled = False
        Series10.Legend = "xLegendDensity"
        Series10.LegendText = "多点6"
        Series10.Name = "xSeriesS6"
        Series10.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series10.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series11.ChartArea = "xChartAreaDensity"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series11.Enabled = False
        Series11.Legend = "xLegendDensity"
        Series11.LegendText = "多点7"
        Series11.Name = "xSeriesS7"
        Series11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series12.ChartArea = "xChartAreaDensity"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series12.Enabled = False
        Series12.Legend = "xLegendDensity"
        Series12.LegendText = "多点8"
        Series12.Name = "xSeriesS8"
        Series12.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series12.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series13.ChartArea = "xChartAreaDensity"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series13.Enabled = False
        Series13.Legend = "xLegendDensity"
        Series13.LegendText = "多点9"
        Series13.Name = "xSeriesS9"
        Series13.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series13.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series14.ChartArea = "xChartAreaDensity"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series14.Enabled = False
        Series14.Legend = "xLegendDensity"
        Series14.LegendText = "多点10"
        Series14.Name = "xSeriesS10"
        Series14.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series14.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartDensity.Series.Add(Series1)
        Me.xChartDensity.Series.Add(Series2)
        Me.xChartDensity.Series.Add(Series3)
        Me.xChartDensity.Series.Add(Series4)
        Me.xChartDensity.Series.Add(Series5)
        Me.xChartDensity.Series.Add(Series6)
        Me.xChartDensity.Series.Add(Series7)
        Me.xChartDensity.Series.Add(Series8)
        Me.xChartDensity.Series.Add(Series9)
        Me.xChartDensity.Series.Add(Series10)
        Me.xChartDensity.Series.Add(Series11)
        Me.xChartDensity.Series.Add(Series12)
        Me.xChartDensity.Series.Add(Series13)
        Me.xChartDensity.Series.Add(Series14)
        Me.xChartDensity.Size = New System.Drawing.Size(1363, 312)
        Me.xChartDensity.TabIndex = 4
        Me.xChartDensity.Text = "Chart1"
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandableSplitter1.ExpandableControl = Me.PanelEx1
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
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(0, 330)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(1363, 10)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 5
        Me.ExpandableSplitter1.TabStop = False
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.xDataGridView)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1363, 330)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FSaveTimeDataGridViewTextBoxColumn, Me.FHimsDataGridViewTextBoxColumn, Me.FServoAvgDataGridViewTextBoxColumn, Me.xColumnS1, Me.xColumnS2, Me.xColumnS3, Me.xColumnS4, Me.xColumnS5, Me.xColumnS6, Me.xColumnS7, Me.xColumns8, Me.xColumnS9, Me.xColumnS10, Me.fMeasureDensityDataGridViewTextBoxColumn, Me.FObsDensityDataGridViewTextBoxColumn, Me.FObsTemDataGridViewTextBoxColumn, Me.FRefDensityDataGridViewTextBoxColumn, Me.FLevelDataGridViewTextBoxColumn, Me.FSaveFlagDataGridViewTextBoxColumn})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.ReadOnly = True
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.xDataGridView.Size = New System.Drawing.Size(1363, 330)
        Me.xDataGridView.TabIndex = 0
        Me.xDataGridView.VirtualMode = True
        '
        'FSaveTimeDataGridViewTextBoxColumn
        '
        Me.FSaveTimeDataGridViewTextBoxColumn.HeaderText = "保存时间"
        Me.FSaveTimeDataGridViewTextBoxColumn.Name = "FSaveTimeDataGridViewTextBoxColumn"
        Me.FSaveTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FSaveTimeDataGridViewTextBoxColumn.Width = 150
        '
        'FHimsDataGridViewTextBoxColumn
        '
        Me.FHimsDataGridViewTextBoxColumn.HeaderText = "HIMS密度"
        Me.FHimsDataGridViewTextBoxColumn.Name = "FHimsDataGridViewTextBoxColumn"
        Me.FHimsDataGridViewTextBoxColumn.ReadOnly = True
        Me.FHimsDataGridViewTextBoxColumn.Width = 85
        '
        'FServoAvgDataGridViewTextBoxColumn
        '
        Me.FServoAvgDataGridViewTextBoxColumn.HeaderText = "伺服密度"
        Me.FServoAvgDataGridViewTextBoxColumn.Name = "FServoAvgDataGridViewTextBoxColumn"
        Me.FServoAvgDataGridViewTextBoxColumn.ReadOnly = True
        Me.FServoAvgDataGridViewTextBoxColumn.Width = 85
        '
        'xColumnS1
        '
        Me.xColumnS1.HeaderText = "伺服点1"
        Me.xColumnS1.Name = "xColumnS1"
        Me.xColumnS1.ReadOnly = True
        Me.xColumnS1.Width = 83
        '
        'xColumnS2
        '
        Me.xColumnS2.HeaderText = "伺服点2"
        Me.xColumnS2.Name = "xColumnS2"
        Me.xColumnS2.ReadOnly = True
        Me.xColumnS2.Width = 83
        '
        'xColumnS3
        '
        Me.xColumnS3.HeaderText = "伺服点3"
        Me.xColumnS3.Name = "xColumnS3"
        Me.xColumnS3.ReadOnly = True
        Me.xColumnS3.Width = 83
        '
        'xColumnS4
        '
        Me.xColumnS4.HeaderText = "伺服点4"
        Me.xColumnS4.Name = "xColumnS4"
        Me.xColumnS4.ReadOnly = True
        Me.xColumnS4.Width = 83
        '
        'xColumnS5
        '
        Me.xColumnS5.HeaderText = "伺服点5"
        Me.xColumnS5.Name = "xColumnS5"
        Me.xColumnS5.ReadOnly = True
        Me.xColumnS5.Width = 83
        '
        'xColumnS6
        '
        Me.xColumnS6.HeaderText = "伺服点6"
        Me.xColumnS6.Name = "xColumnS6"
        Me.xColumnS6.ReadOnly = True
        Me.xColumnS6.Width = 83
        '
        'xColumnS7
        '
        Me.xColumnS7.HeaderText = "伺服点7"
        Me.xColumnS7.Name = "xColumnS7"
        Me.xColumnS7.ReadOnly = True
        Me.xColumnS7.Width = 83
        '
        'xColumns8
        '
        Me.xColumns8.HeaderText = "伺服点8"
        Me.xColumns8.Name = "xColumns8"
        Me.xColumns8.ReadOnly = True
        Me.xColumns8.Width = 83
        '
        'xColumnS9
        '
        Me.xColumnS9.HeaderText = "伺服点9"
        Me.xColumnS9.Name = "xColumnS9"
        Me.xColumnS9.ReadOnly = True
        Me.xColumnS9.Width = 83
        '
        'xColumnS10
        '
        Me.xColumnS10.HeaderText = "伺服点10"
        Me.xColumnS10.Name = "xColumnS10"
        Me.xColumnS10.ReadOnly = True
        Me.xColumnS10.Width = 83
        '
        'fMeasureDensityDataGridViewTextBoxColumn
        '
        Me.fMeasureDensityDataGridViewTextBoxColumn.DataPropertyName = "fMeasureDensity"
        Me.fMeasureDensityDataGridViewTextBoxColumn.HeaderText = "测量密度"
        Me.fMeasureDensityDataGridViewTextBoxColumn.Name = "fMeasureDensityDataGridViewTextBoxColumn"
        Me.fMeasureDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.fMeasureDensityDataGridViewTextBoxColumn.Width = 90
        '
        'FObsDensityDataGridViewTextBoxColumn
        '
        Me.FObsDensityDataGridViewTextBoxColumn.HeaderText = "视密度"
        Me.FObsDensityDataGridViewTextBoxColumn.Name = "FObsDensityDataGridViewTextBoxColumn"
        Me.FObsDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsDensityDataGridViewTextBoxColumn.Width = 83
        '
        'FObsTemDataGridViewTextBoxColumn
        '
        Me.FObsTemDataGridViewTextBoxColumn.HeaderText = "视温度"
        Me.FObsTemDataGridViewTextBoxColumn.Name = "FObsTemDataGridViewTextBoxColumn"
        Me.FObsTemDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObsTemDataGridViewTextBoxColumn.Visible = False
        Me.FObsTemDataGridViewTextBoxColumn.Width = 83
        '
        'FRefDensityDataGridViewTextBoxColumn
        '
        Me.FRefDensityDataGridViewTextBoxColumn.HeaderText = "标准密度"
        Me.FRefDensityDataGridViewTextBoxColumn.Name = "FRefDensityDataGridViewTextBoxColumn"
        Me.FRefDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRefDensityDataGridViewTextBoxColumn.Visible = False
        Me.FRefDensityDataGridViewTextBoxColumn.Width = 83
        '
        'FLevelDataGridViewTextBoxColumn
        '
        Me.FLevelDataGridViewTextBoxColumn.HeaderText = "液位"
        Me.FLevelDataGridViewTextBoxColumn.Name = "FLevelDataGridViewTextBoxColumn"
        Me.FLevelDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLevelDataGridViewTextBoxColumn.Width = 83
        '
        'FSaveFlagDataGridViewTextBoxColumn
        '
        Me.FSaveFlagDataGridViewTextBoxColumn.HeaderText = "保存标记"
        Me.FSaveFlagDataGridViewTextBoxColumn.Name = "FSaveFlagDataGridViewTextBoxColumn"
        Me.FSaveFlagDataGridViewTextBoxColumn.ReadOnly = True
        Me.FSaveFlagDataGridViewTextBoxColumn.Visible = False
        Me.FSaveFlagDataGridViewTextBoxColumn.Width = 90
        '
        'FMTankDensityHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1363, 703)
        Me.Controls.Add(Me.RibbonClientPanel1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1080, 500)
        Me.Name = "FMTankDensityHistory"
        Me.Text = "密度历史趋势图"
        Me.RibbonBar1.ResumeLayout(False)
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonClientPanel1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.xChartDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBegin As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xLabBegin As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xEnd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonClientPanel1 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xTankList As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xChartDensity As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xExport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FSaveTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FHimsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FServoAvgDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumns8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnS10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fMeasureDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FObsDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FObsTemDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRefDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLevelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FSaveFlagDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
