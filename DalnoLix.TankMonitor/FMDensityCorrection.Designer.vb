<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMDensityCorrection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMDensityCorrection))
        Dim VerticalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xDensityType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xItemHims = New DevComponents.Editors.ComboItem()
        Me.xBtnClear = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOK = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane()
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xDataGridViewH = New System.Windows.Forms.DataGridView()
        Me.xColumnHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnMeasureDensity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnRealDensity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnRefDensityInput = New DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn()
        Me.xColumnCorrectionValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnBeginTime = New DevComponents.DotNetBar.Controls.DataGridViewDateTimeInputColumn()
        Me.xColumnMonth = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        Me.xColumnEndTime = New DevComponents.DotNetBar.Controls.DataGridViewDateTimeInputColumn()
        Me.xTable = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xChartView1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xChartBtn1 = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel1.SuspendLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanePanel2.SuspendLayout()
        CType(Me.xChartView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.xBtnClear, Me.btnExcel, Me.btnOK, Me.btnCancel})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(801, 33)
        Me.RibbonBar1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar1.TabIndex = 11
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDensityType})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xDensityType
        '
        Me.xDensityType.AlwaysShowCaption = True
        Me.xDensityType.Caption = "密度类型"
        Me.xDensityType.ComboWidth = 106
        Me.xDensityType.DropDownHeight = 106
        Me.xDensityType.ItemHeight = 16
        Me.xDensityType.Items.AddRange(New Object() {Me.xItemHims})
        Me.xDensityType.Name = "xDensityType"
        Me.xDensityType.Text = "Hims密度"
        '
        'xItemHims
        '
        Me.xItemHims.Text = "HIMS密度"
        Me.xItemHims.Value = "fHIMSDensity"
        '
        'xBtnClear
        '
        Me.xBtnClear.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnClear.Name = "xBtnClear"
        Me.xBtnClear.SubItemsExpandWidth = 14
        Me.xBtnClear.Symbol = ChrW(&HF0DB)
        Me.xBtnClear.Text = "清空表内容"
        '
        'btnExcel
        '
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SubItemsExpandWidth = 14
        Me.btnExcel.Symbol = ChrW(&HF03B)
        Me.btnExcel.Text = "导入Excel"
        Me.btnExcel.Visible = False
        '
        'btnOK
        '
        Me.btnOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SubItemsExpandWidth = 14
        Me.btnOK.Symbol = ChrW(&HF0C7)
        Me.btnOK.Text = "保存"
        '
        'btnCancel
        '
        Me.btnCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SubItemsExpandWidth = 14
        Me.btnCancel.Symbol = ChrW(&HF011)
        Me.btnCancel.Text = "关闭"
        '
        'NavigationPane1
        '
        Me.NavigationPane1.ConfigureAddRemoveVisible = False
        Me.NavigationPane1.ConfigureItemVisible = False
        Me.NavigationPane1.ConfigureNavOptionsVisible = False
        Me.NavigationPane1.ConfigureShowHideVisible = False
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel1)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPane1.ItemPaddingBottom = 2
        Me.NavigationPane1.ItemPaddingTop = 2
        Me.NavigationPane1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTable, Me.xChartBtn1})
        Me.NavigationPane1.Location = New System.Drawing.Point(0, 33)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.NavigationBarHeight = 39
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(801, 608)
        Me.NavigationPane1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.NavigationPane1.TabIndex = 12
        '
        '
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "panelTitle"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(799, 24)
        '
        '
        '
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane1.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "密度修正值录入"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.xDataGridViewH)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.xTable
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(799, 543)
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 2
        '
        'xDataGridViewH
        '
        Me.xDataGridViewH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnHeight, Me.xColumnMeasureDensity, Me.xColumnRealDensity, Me.xColumnRefDensityInput, Me.xColumnCorrectionValue, Me.xColumnBeginTime, Me.xColumnMonth, Me.xColumnEndTime})
        Me.xDataGridViewH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewH.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewH.Name = "xDataGridViewH"
        Me.xDataGridViewH.RowTemplate.Height = 23
        Me.xDataGridViewH.Size = New System.Drawing.Size(799, 543)
        Me.xDataGridViewH.TabIndex = 8
        Me.xDataGridViewH.VirtualMode = True
        '
        'xColumnHeight
        '
        Me.xColumnHeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnHeight.FillWeight = 90.0!
        Me.xColumnHeight.HeaderText = "高度(mm)"
        Me.xColumnHeight.MinimumWidth = 50
        Me.xColumnHeight.Name = "xColumnHeight"
        '
        'xColumnMeasureDensity
        '
        Me.xColumnMeasureDensity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMeasureDensity.FillWeight = 90.0!
        Me.xColumnMeasureDensity.HeaderText = "测量视密度"
        Me.xColumnMeasureDensity.MinimumWidth = 50
        Me.xColumnMeasureDensity.Name = "xColumnMeasureDensity"
        '
        'xColumnRealDensity
        '
        Me.xColumnRealDensity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRealDensity.HeaderText = "参考真实视密度"
        Me.xColumnRealDensity.MinimumWidth = 60
        Me.xColumnRealDensity.Name = "xColumnRealDensity"
        '
        'xColumnRefDensityInput
        '
        Me.xColumnRefDensityInput.HeaderText = "点击换算"
        Me.xColumnRefDensityInput.Name = "xColumnRefDensityInput"
        Me.xColumnRefDensityInput.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnRefDensityInput.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xColumnRefDensityInput.Text = "<<使用标密换算"
        Me.xColumnRefDensityInput.UseColumnTextForButtonValue = True
        '
        'xColumnCorrectionValue
        '
        Me.xColumnCorrectionValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnCorrectionValue.FillWeight = 90.0!
        Me.xColumnCorrectionValue.HeaderText = "密度修正值"
        Me.xColumnCorrectionValue.MinimumWidth = 60
        Me.xColumnCorrectionValue.Name = "xColumnCorrectionValue"
        Me.xColumnCorrectionValue.ReadOnly = True
        '
        'xColumnBeginTime
        '
        Me.xColumnBeginTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        '
        '
        Me.xColumnBeginTime.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnBeginTime.BackgroundStyle.Class = "DataGridViewDateTimeBorder"
        Me.xColumnBeginTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnBeginTime.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnBeginTime.FillWeight = 110.0!
        Me.xColumnBeginTime.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.xColumnBeginTime.HeaderText = "录入时间"
        Me.xColumnBeginTime.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        '
        '
        '
        Me.xColumnBeginTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xColumnBeginTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnBeginTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.xColumnBeginTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnBeginTime.MonthCalendar.DisplayMonth = New Date(2018, 8, 1, 0, 0, 0, 0)
        Me.xColumnBeginTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xColumnBeginTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xColumnBeginTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnBeginTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xColumnBeginTime.Name = "xColumnBeginTime"
        Me.xColumnBeginTime.ReadOnly = True
        Me.xColumnBeginTime.Visible = False
        '
        'xColumnMonth
        '
        Me.xColumnMonth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        '
        '
        Me.xColumnMonth.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMonth.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMonth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnMonth.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMonth.FillWeight = 80.0!
        Me.xColumnMonth.HeaderText = "有效期(月)"
        Me.xColumnMonth.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMonth.MinValue = 0
        Me.xColumnMonth.Name = "xColumnMonth"
        Me.xColumnMonth.ShowUpDown = True
        Me.xColumnMonth.ToolTipText = "0表示一直有效"
        '
        'xColumnEndTime
        '
        Me.xColumnEndTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        '
        '
        Me.xColumnEndTime.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnEndTime.BackgroundStyle.Class = "DataGridViewDateTimeBorder"
        Me.xColumnEndTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnEndTime.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnEndTime.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.xColumnEndTime.HeaderText = "有效结束期"
        Me.xColumnEndTime.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        '
        '
        '
        Me.xColumnEndTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xColumnEndTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnEndTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.xColumnEndTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnEndTime.MonthCalendar.DisplayMonth = New Date(2018, 8, 1, 0, 0, 0, 0)
        Me.xColumnEndTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xColumnEndTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xColumnEndTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnEndTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xColumnEndTime.Name = "xColumnEndTime"
        Me.xColumnEndTime.ReadOnly = True
        '
        'xTable
        '
        Me.xTable.Checked = True
        Me.xTable.Image = CType(resources.GetObject("xTable.Image"), System.Drawing.Image)
        Me.xTable.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xTable.Name = "xTable"
        Me.xTable.OptionGroup = "navBar"
        Me.xTable.Symbol = ChrW(&HF00B)
        Me.xTable.Text = "密度修正值录入"
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel2.Controls.Add(Me.xChartView1)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Me.xChartBtn1
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(799, 606)
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'xChartView1
        '
        VerticalLineAnnotation1.AnchorX = 500.0R
        VerticalLineAnnotation1.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation1.IsInfinitive = True
        VerticalLineAnnotation1.IsSizeAlwaysRelative = False
        VerticalLineAnnotation1.LineColor = System.Drawing.Color.Green
        VerticalLineAnnotation1.LineWidth = 2
        VerticalLineAnnotation1.Name = "VerticalLineAnnotation1"
        VerticalLineAnnotation1.YAxisName = "ChartArea1\rY"
        Me.xChartView1.Annotations.Add(VerticalLineAnnotation1)
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisX.Title = "罐高"
        ChartArea1.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Months
        ChartArea1.AxisY.LabelStyle.Format = "yy年M月"
        ChartArea1.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Months
        ChartArea1.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Months
        ChartArea1.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MinorTickMark.Enabled = True
        ChartArea1.AxisY.Title = "有效期"
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.xChartView1.ChartAreas.Add(ChartArea1)
        Me.xChartView1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.xChartView1.Legends.Add(Legend1)
        Me.xChartView1.Location = New System.Drawing.Point(0, 0)
        Me.xChartView1.Name = "xChartView1"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.RangeBar
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.XValueMember = "fHeight"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series1.YValueMembers = "fBeginTime,fEndTime"
        Series1.YValuesPerPoint = 2
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Me.xChartView1.Series.Add(Series1)
        Me.xChartView1.Size = New System.Drawing.Size(799, 606)
        Me.xChartView1.TabIndex = 9
        Me.xChartView1.Text = "Chart1"
        '
        'xChartBtn1
        '
        Me.xChartBtn1.Image = CType(resources.GetObject("xChartBtn1.Image"), System.Drawing.Image)
        Me.xChartBtn1.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xChartBtn1.Name = "xChartBtn1"
        Me.xChartBtn1.OptionGroup = "navBar"
        Me.xChartBtn1.Symbol = ChrW(&HF03E)
        Me.xChartBtn1.Text = "密度修正完成度"
        '
        'FMDensityCorrection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 641)
        Me.Controls.Add(Me.NavigationPane1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.Name = "FMDensityCorrection"
        Me.ShowIcon = False
        Me.Text = "密度修正配置界面"
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel1.ResumeLayout(False)
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanePanel2.ResumeLayout(False)
        CType(Me.xChartView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBtnClear As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPane1 As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xDataGridViewH As System.Windows.Forms.DataGridView
    Friend WithEvents xTable As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xChartView1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents xChartBtn1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xDensityType As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xItemHims As DevComponents.Editors.ComboItem
    Friend WithEvents xColumnHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnMeasureDensity As DataGridViewTextBoxColumn
    Friend WithEvents xColumnRealDensity As DataGridViewTextBoxColumn
    Friend WithEvents xColumnRefDensityInput As DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn
    Friend WithEvents xColumnCorrectionValue As DataGridViewTextBoxColumn
    Friend WithEvents xColumnBeginTime As DevComponents.DotNetBar.Controls.DataGridViewDateTimeInputColumn
    Friend WithEvents xColumnMonth As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xColumnEndTime As DevComponents.DotNetBar.Controls.DataGridViewDateTimeInputColumn
End Class
