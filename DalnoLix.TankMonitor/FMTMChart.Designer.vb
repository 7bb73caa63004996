Partial Class FMTMChart
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    'NOTE: 可以使用 Windows 窗体设计器修改此过程。  
    'NOTE: 不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend12 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend13 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend14 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim SuperTabColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Me.xTabControl = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx8 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartAlert = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem10 = New DevComponents.DotNetBar.LabelItem()
        Me.xTabItemAlert = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartGroup8Product = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xBindingSourceProduct = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem9 = New DevComponents.DotNetBar.LabelItem()
        Me.xComboBoxGroup = New DevComponents.DotNetBar.ComboBoxItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartProduct = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xBindingSourceTankGroupEntity = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartGroupVolume = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartTankVolume = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xChartTankScale = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xChartGroupScale = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xChartProductScale = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel11 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem11 = New DevComponents.DotNetBar.LabelItem()
        Me.xTabItemReal = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx12 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartProductScaleHistorty = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel13 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem14 = New DevComponents.DotNetBar.LabelItem()
        Me.PanelEx11 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartGroupHistoryScale = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel12 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem13 = New DevComponents.DotNetBar.LabelItem()
        Me.PanelEx10 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartInOutBalance = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel9 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem12 = New DevComponents.DotNetBar.LabelItem()
        Me.xTabItemHistory2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartHistoryProduct = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel8 = New DevComponents.DotNetBar.ItemPanel()
        Me.xTreeProduct = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.LabelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartHistoryGroup = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel7 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
        Me.xComboBoxGroup3 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.xChartAllVolume = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.xTabItemHistory = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.xBindingSourceTankDataValue = New System.Windows.Forms.BindingSource(Me.components)
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataAlarmBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.xTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xTabControl.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.PanelEx8.SuspendLayout()
        CType(Me.xChartAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        CType(Me.xChartGroup8Product, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSourceProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xChartProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSourceTankGroupEntity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx3.SuspendLayout()
        CType(Me.xChartGroupVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.xChartTankVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xChartTankScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChartGroupScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChartProductScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.PanelEx12.SuspendLayout()
        CType(Me.xChartProductScaleHistorty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx11.SuspendLayout()
        CType(Me.xChartGroupHistoryScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx10.SuspendLayout()
        CType(Me.xChartInOutBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.PanelEx7.SuspendLayout()
        CType(Me.xChartHistoryProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel8.SuspendLayout()
        Me.PanelEx6.SuspendLayout()
        CType(Me.xChartHistoryGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx5.SuspendLayout()
        CType(Me.xChartAllVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSourceTankDataValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataAlarmBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xTabControl
        '
        Me.xTabControl.ControlBox.CloseBox.Name = ""
        Me.xTabControl.ControlBox.MenuBox.Name = ""
        Me.xTabControl.ControlBox.Name = ""
        Me.xTabControl.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTabControl.ControlBox.MenuBox, Me.xTabControl.ControlBox.CloseBox})
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel6)
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel5)
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel2)
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel1)
        Me.xTabControl.Controls.Add(Me.SuperTabControlPanel3)
        Me.xTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Highlighter1.SetHighlightColor(Me.xTabControl, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
        Me.xTabControl.Location = New System.Drawing.Point(0, 0)
        Me.xTabControl.Name = "xTabControl"
        Me.xTabControl.ReorderTabsEnabled = True
        Me.xTabControl.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.xTabControl.SelectedTabIndex = 0
        Me.xTabControl.Size = New System.Drawing.Size(1056, 579)
        Me.xTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.xTabControl.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTabControl.TabIndex = 0
        Me.xTabControl.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTabItemReal, Me.xTabItemHistory, Me.xTabItemHistory2, Me.xTabItemAlert})
        SuperTabLinearGradientColorTable1.Colors = New System.Drawing.Color() {System.Drawing.Color.Silver}
        SuperTabColorTable1.Background = SuperTabLinearGradientColorTable1
        Me.xTabControl.TabStripColor = SuperTabColorTable1
        Me.xTabControl.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.AutoScroll = True
        Me.SuperTabControlPanel6.Controls.Add(Me.PanelEx8)
        Me.SuperTabControlPanel6.Controls.Add(Me.ItemPanel5)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(1056, 553)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.xTabItemAlert
        '
        'PanelEx8
        '
        Me.PanelEx8.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx8.Controls.Add(Me.xChartAlert)
        Me.PanelEx8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx8.Location = New System.Drawing.Point(0, 27)
        Me.PanelEx8.Name = "PanelEx8"
        Me.PanelEx8.Size = New System.Drawing.Size(1056, 160)
        Me.PanelEx8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx8.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx8.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx8.Style.GradientAngle = 90
        Me.PanelEx8.TabIndex = 28
        Me.PanelEx8.Text = "PanelEx8"
        '
        'xChartAlert
        '
        Me.xChartAlert.BackColor = System.Drawing.Color.Silver
        Me.xChartAlert.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.xChartAlert.BorderlineColor = System.Drawing.Color.Red
        Me.xChartAlert.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartAlert.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartAlert.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea1.AxisX.LabelStyle.Format = "yyyy-MM-dd"
        ChartArea1.BackColor = System.Drawing.Color.SeaShell
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowOffset = 1
        Me.xChartAlert.ChartAreas.Add(ChartArea1)
        Me.xChartAlert.DataSource = Me.DataAlarmBindingSource
        Me.xChartAlert.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.xChartAlert.Legends.Add(Legend1)
        Me.xChartAlert.Location = New System.Drawing.Point(0, 0)
        Me.xChartAlert.Name = "xChartAlert"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea
        Series1.Color = System.Drawing.Color.Coral
        Series1.IsValueShownAsLabel = True
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.XValueMember = "fAlertTime"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueMembers = "mRowCount"
        Series1.YValuesPerPoint = 2
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
        Me.xChartAlert.Series.Add(Series1)
        Me.xChartAlert.Size = New System.Drawing.Size(1056, 160)
        Me.xChartAlert.TabIndex = 0
        Me.xChartAlert.Text = "Chart8"
        '
        'ItemPanel5
        '
        Me.ItemPanel5.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel5.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel5.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem5, Me.LabelItem10})
        Me.ItemPanel5.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(1056, 27)
        Me.ItemPanel5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel5.TabIndex = 27
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'LabelItem5
        '
        Me.LabelItem5.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "罐区报警趋势图"
        Me.LabelItem5.Width = 300
        '
        'LabelItem10
        '
        Me.LabelItem10.Image = My.Resources.Resources.rAlert_16
        Me.LabelItem10.Name = "LabelItem10"
        Me.LabelItem10.Text = "报警的增长和减少趋势能够表明库区的安全生产指标"
        '
        'xTabItemAlert
        '
        Me.xTabItemAlert.AttachedControl = Me.SuperTabControlPanel6
        Me.xTabItemAlert.GlobalItem = False
        Me.xTabItemAlert.Name = "xTabItemAlert"
        Me.xTabItemAlert.Text = "报警分析图"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.AutoScroll = True
        Me.SuperTabControlPanel2.AutoSize = True
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx4)
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel4)
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx1)
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel2)
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx3)
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel3)
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx2)
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel1)
        Me.SuperTabControlPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel11)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1056, 553)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.xTabItemReal
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.xChartGroup8Product)
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx4.Location = New System.Drawing.Point(0, 799)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(1039, 140)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 31
        Me.PanelEx4.Text = "PanelEx4"
        '
        'xChartGroup8Product
        '
        ChartArea2.Area3DStyle.Enable3D = True
        ChartArea2.Area3DStyle.Inclination = 10
        ChartArea2.Area3DStyle.PointDepth = 50
        ChartArea2.Area3DStyle.PointGapDepth = 50
        ChartArea2.Area3DStyle.Rotation = 15
        ChartArea2.Area3DStyle.WallWidth = 5
        ChartArea2.Name = "ChartArea1"
        Me.xChartGroup8Product.ChartAreas.Add(ChartArea2)
        Me.xChartGroup8Product.DataSource = Me.xBindingSourceProduct
        Me.xChartGroup8Product.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.xChartGroup8Product.Legends.Add(Legend2)
        Me.xChartGroup8Product.Location = New System.Drawing.Point(0, 0)
        Me.xChartGroup8Product.Name = "xChartGroup8Product"
        Series2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Series2.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.TileFlipX
        Series2.BackSecondaryColor = System.Drawing.Color.CornflowerBlue
        Series2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series2.Color = System.Drawing.Color.RoyalBlue
        Series2.CustomProperties = "DrawingStyle=Cylinder"
        Series2.IsValueShownAsLabel = True
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series2.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series2.ShadowOffset = 2
        Series2.XValueMember = "GoodsID"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series2.YValueMembers = "mTOV"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series3.Color = System.Drawing.Color.DarkGray
        Series3.CustomProperties = "DrawingStyle=Cylinder"
        Series3.IsValueShownAsLabel = True
        Series3.Legend = "Legend1"
        Series3.Name = "Series2"
        Series3.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartGroup8Product.Series.Add(Series2)
        Me.xChartGroup8Product.Series.Add(Series3)
        Me.xChartGroup8Product.Size = New System.Drawing.Size(1039, 140)
        Me.xChartGroup8Product.TabIndex = 3
        Me.xChartGroup8Product.Text = "Chart2"
        '
        'xBindingSourceProduct
        '
        Me.xBindingSourceProduct.DataSource = GetType(DalnoLix.Entity.ProductEntity)
        '
        'ItemPanel4
        '
        Me.ItemPanel4.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel4.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel4.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel4.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem4, Me.LabelItem9, Me.xComboBoxGroup})
        Me.ItemPanel4.Location = New System.Drawing.Point(0, 769)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel4.TabIndex = 30
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'LabelItem4
        '
        Me.LabelItem4.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "罐组产品体积分布图"
        Me.LabelItem4.Width = 300
        '
        'LabelItem9
        '
        Me.LabelItem9.Name = "LabelItem9"
        Me.LabelItem9.Text = "请选择罐组:"
        '
        'xComboBoxGroup
        '
        Me.xComboBoxGroup.ComboWidth = 150
        Me.xComboBoxGroup.DropDownHeight = 106
        Me.xComboBoxGroup.ItemHeight = 16
        Me.xComboBoxGroup.Name = "xComboBoxGroup"
        Me.xComboBoxGroup.WatermarkColor = System.Drawing.Color.SaddleBrown
        Me.xComboBoxGroup.WatermarkText = "选择罐组"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.xChartProduct)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 629)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1039, 140)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 29
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xChartProduct
        '
        ChartArea3.Area3DStyle.Enable3D = True
        ChartArea3.Area3DStyle.Inclination = 10
        ChartArea3.Area3DStyle.PointDepth = 50
        ChartArea3.Area3DStyle.PointGapDepth = 50
        ChartArea3.Area3DStyle.Rotation = 15
        ChartArea3.Area3DStyle.WallWidth = 5
        ChartArea3.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.Name = "ChartArea1"
        Me.xChartProduct.ChartAreas.Add(ChartArea3)
        Me.xChartProduct.DataSource = Me.xBindingSourceTankGroupEntity
        Me.xChartProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Me.xChartProduct.Legends.Add(Legend3)
        Me.xChartProduct.Location = New System.Drawing.Point(0, 0)
        Me.xChartProduct.Name = "xChartProduct"
        Series4.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Series4.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.TileFlipX
        Series4.BackSecondaryColor = System.Drawing.Color.LightSkyBlue
        Series4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series4.Color = System.Drawing.Color.SteelBlue
        Series4.CustomProperties = "DrawingStyle=Cylinder"
        Series4.IsValueShownAsLabel = True
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Series4.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series4.ShadowOffset = 2
        Series4.XValueMember = "fGroupName"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series4.YValueMembers = "mTOV"
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series5.Color = System.Drawing.Color.DarkGray
        Series5.CustomProperties = "DrawingStyle=Cylinder"
        Series5.IsValueShownAsLabel = True
        Series5.Legend = "Legend1"
        Series5.Name = "Series2"
        Series5.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series5.SmartLabelStyle.MovingDirection = CType(((System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Top Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopLeft) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopRight), System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles)
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartProduct.Series.Add(Series4)
        Me.xChartProduct.Series.Add(Series5)
        Me.xChartProduct.Size = New System.Drawing.Size(1039, 140)
        Me.xChartProduct.TabIndex = 2
        Me.xChartProduct.Text = "Chart2"
        '
        'xBindingSourceTankGroupEntity
        '
        Me.xBindingSourceTankGroupEntity.DataSource = GetType(DalnoLix.Entity.TankGroupEntity)
        '
        'ItemPanel2
        '
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2})
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 599)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel2.TabIndex = 28
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'LabelItem2
        '
        Me.LabelItem2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "产品体积分布图"
        Me.LabelItem2.Width = 300
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.xChartGroupVolume)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx3.Location = New System.Drawing.Point(0, 459)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(1039, 140)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 17
        Me.PanelEx3.Text = "PanelEx3"
        '
        'xChartGroupVolume
        '
        ChartArea4.Area3DStyle.Enable3D = True
        ChartArea4.Area3DStyle.Inclination = 10
        ChartArea4.Area3DStyle.PointDepth = 50
        ChartArea4.Area3DStyle.PointGapDepth = 50
        ChartArea4.Area3DStyle.Rotation = 15
        ChartArea4.Area3DStyle.WallWidth = 5
        ChartArea4.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea4.Name = "ChartArea1"
        Me.xChartGroupVolume.ChartAreas.Add(ChartArea4)
        Me.xChartGroupVolume.DataSource = Me.xBindingSourceTankGroupEntity
        Me.xChartGroupVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.xChartGroupVolume.Legends.Add(Legend4)
        Me.xChartGroupVolume.Location = New System.Drawing.Point(0, 0)
        Me.xChartGroupVolume.Name = "xChartGroupVolume"
        Series6.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Series6.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.TileFlipX
        Series6.BackSecondaryColor = System.Drawing.Color.LightSkyBlue
        Series6.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series6.Color = System.Drawing.Color.SteelBlue
        Series6.CustomProperties = "DrawingStyle=Cylinder"
        Series6.IsValueShownAsLabel = True
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Series6.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series6.ShadowOffset = 2
        Series6.XValueMember = "fGroupName"
        Series6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series6.YValueMembers = "mTOV"
        Series6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series7.Color = System.Drawing.Color.DarkGray
        Series7.CustomProperties = "DrawingStyle=Cylinder"
        Series7.IsValueShownAsLabel = True
        Series7.Legend = "Legend1"
        Series7.Name = "Series2"
        Series7.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series7.SmartLabelStyle.MovingDirection = CType(((System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Top Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopLeft) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopRight), System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles)
        Series7.XValueMember = "fGroupName"
        Series7.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series7.YValueMembers = "mAvailableRoom"
        Series7.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartGroupVolume.Series.Add(Series6)
        Me.xChartGroupVolume.Series.Add(Series7)
        Me.xChartGroupVolume.Size = New System.Drawing.Size(1039, 140)
        Me.xChartGroupVolume.TabIndex = 1
        Me.xChartGroupVolume.Text = "Chart2"
        '
        'ItemPanel3
        '
        Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3})
        Me.ItemPanel3.Location = New System.Drawing.Point(0, 429)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel3.TabIndex = 16
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'LabelItem3
        '
        Me.LabelItem3.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "罐组体积分布图"
        Me.LabelItem3.Width = 300
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.xChartTankVolume)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 289)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(1039, 140)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 15
        Me.PanelEx2.Text = "PanelEx2"
        '
        'xChartTankVolume
        '
        ChartArea5.Area3DStyle.Enable3D = True
        ChartArea5.Area3DStyle.Inclination = 10
        ChartArea5.Area3DStyle.PointDepth = 50
        ChartArea5.Area3DStyle.PointGapDepth = 50
        ChartArea5.Area3DStyle.Rotation = 15
        ChartArea5.Area3DStyle.WallWidth = 5
        ChartArea5.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea5.Name = "ChartArea1"
        Me.xChartTankVolume.ChartAreas.Add(ChartArea5)
        Me.xChartTankVolume.DataSource = Me.xBindingSource
        Me.xChartTankVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Enabled = False
        Legend5.Name = "Legend1"
        Me.xChartTankVolume.Legends.Add(Legend5)
        Me.xChartTankVolume.Location = New System.Drawing.Point(0, 0)
        Me.xChartTankVolume.Name = "xChartTankVolume"
        Series8.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Series8.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.TileFlipX
        Series8.BackSecondaryColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series8.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series8.Color = System.Drawing.Color.Green
        Series8.CustomProperties = "DrawingStyle=Cylinder"
        Series8.IsValueShownAsLabel = True
        Series8.LabelToolTip = "当前已使用体积"
        Series8.Legend = "Legend1"
        Series8.Name = "Series1"
        Series8.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series8.ShadowOffset = 2
        Series8.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series8.SmartLabelStyle.CalloutStyle = System.Windows.Forms.DataVisualization.Charting.LabelCalloutStyle.None
        Series8.SmartLabelStyle.IsOverlappedHidden = False
        Series8.SmartLabelStyle.MinMovingDistance = 10.0R
        Series8.SmartLabelStyle.MovingDirection = CType((((System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Right Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Left) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopLeft) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopRight), System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles)
        Series8.XValueMember = "fTankName"
        Series8.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series8.YValueMembers = "fTOV"
        Series8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        Series9.Color = System.Drawing.Color.DarkGray
        Series9.CustomProperties = "DrawingStyle=Cylinder"
        Series9.IsValueShownAsLabel = True
        Series9.LabelToolTip = "当前未使用的体积"
        Series9.Legend = "Legend1"
        Series9.Name = "Series2"
        Series9.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series9.SmartLabelStyle.CalloutStyle = System.Windows.Forms.DataVisualization.Charting.LabelCalloutStyle.None
        Series9.SmartLabelStyle.MaxMovingDistance = 60.0R
        Series9.SmartLabelStyle.MinMovingDistance = 30.0R
        Series9.SmartLabelStyle.MovingDirection = CType(((System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Top Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopLeft) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.TopRight), System.Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles)
        Series9.XValueMember = "fTankName"
        Series9.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series9.YValueMembers = "fAvaiableRoom"
        Series9.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartTankVolume.Series.Add(Series8)
        Me.xChartTankVolume.Series.Add(Series9)
        Me.xChartTankVolume.Size = New System.Drawing.Size(1039, 140)
        Me.xChartTankVolume.TabIndex = 0
        Me.xChartTankVolume.Text = "Chart2"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 259)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 12
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'LabelItem1
        '
        Me.LabelItem1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "罐体积分布图"
        Me.LabelItem1.Width = 300
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xChartTankScale, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xChartGroupScale, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xChartProductScale, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 30)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1039, 229)
        Me.TableLayoutPanel1.TabIndex = 43
        '
        'xChartTankScale
        '
        ChartArea6.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea6.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea6.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea6.AxisX.LabelStyle.Enabled = False
        ChartArea6.AxisX.MajorGrid.Enabled = False
        ChartArea6.AxisX.MajorTickMark.Enabled = False
        ChartArea6.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea6.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea6.AxisY.MajorGrid.Enabled = False
        ChartArea6.AxisY.MajorTickMark.Enabled = False
        ChartArea6.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea6.Name = "ChartArea1"
        Me.xChartTankScale.ChartAreas.Add(ChartArea6)
        Me.xChartTankScale.DataSource = Me.xBindingSource
        Me.xChartTankScale.Dock = System.Windows.Forms.DockStyle.Fill
        Legend6.Name = "Legend1"
        Me.xChartTankScale.Legends.Add(Legend6)
        Me.xChartTankScale.Location = New System.Drawing.Point(3, 3)
        Me.xChartTankScale.Name = "xChartTankScale"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series10.CustomProperties = "PieLineColor=Black, CollectedSliceExploded=True, MinimumRelativePieSize=50, Piel" & _
            "abelStyle=Outside, CollectedThreshold=5"
        Series10.LabelToolTip = "#PERCENT{P1}"
        Series10.Legend = "Legend1"
        Series10.Name = "Series1"
        Series10.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series10.SmartLabelStyle.CalloutStyle = System.Windows.Forms.DataVisualization.Charting.LabelCalloutStyle.None
        Series10.XValueMember = "fTankName"
        Series10.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series10.YValueMembers = "fTOV"
        Series10.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartTankScale.Series.Add(Series10)
        Me.xChartTankScale.Size = New System.Drawing.Size(336, 223)
        Me.xChartTankScale.TabIndex = 0
        Me.xChartTankScale.Text = "Chart5"
        Title1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Title1.BorderColor = System.Drawing.Color.Teal
        Title1.Name = "Title1"
        Title1.Text = "罐体积比例图"
        Me.xChartTankScale.Titles.Add(Title1)
        '
        'xChartGroupScale
        '
        ChartArea7.Name = "ChartArea1"
        Me.xChartGroupScale.ChartAreas.Add(ChartArea7)
        Me.xChartGroupScale.DataSource = Me.xBindingSourceTankGroupEntity
        Me.xChartGroupScale.Dock = System.Windows.Forms.DockStyle.Fill
        Legend7.Name = "Legend1"
        Me.xChartGroupScale.Legends.Add(Legend7)
        Me.xChartGroupScale.Location = New System.Drawing.Point(345, 3)
        Me.xChartGroupScale.Name = "xChartGroupScale"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series11.CustomProperties = "PieLineColor=Black, MinimumRelativePieSize=50, PieLabelStyle=Outside"
        Series11.Legend = "Legend1"
        Series11.Name = "Series1"
        Series11.XValueMember = "fGroupName"
        Series11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series11.YValueMembers = "mTOV"
        Series11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartGroupScale.Series.Add(Series11)
        Me.xChartGroupScale.Size = New System.Drawing.Size(336, 223)
        Me.xChartGroupScale.TabIndex = 1
        Me.xChartGroupScale.Text = "Chart6"
        Title2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Title2.BorderColor = System.Drawing.Color.Green
        Title2.Name = "Title1"
        Title2.Text = "罐组体积比例图"
        Me.xChartGroupScale.Titles.Add(Title2)
        '
        'xChartProductScale
        '
        ChartArea8.Name = "ChartArea1"
        Me.xChartProductScale.ChartAreas.Add(ChartArea8)
        Me.xChartProductScale.DataSource = Me.xBindingSourceProduct
        Me.xChartProductScale.Dock = System.Windows.Forms.DockStyle.Fill
        Legend8.Name = "Legend1"
        Me.xChartProductScale.Legends.Add(Legend8)
        Me.xChartProductScale.Location = New System.Drawing.Point(687, 3)
        Me.xChartProductScale.Name = "xChartProductScale"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series12.CustomProperties = "PieLineColor=Black, MinimumRelativePieSize=50, PieLabelStyle=Outside"
        Series12.Legend = "Legend1"
        Series12.Name = "Series1"
        Series12.XValueMember = "GoodsID"
        Series12.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
        Series12.YValueMembers = "mTOV"
        Series12.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartProductScale.Series.Add(Series12)
        Me.xChartProductScale.Size = New System.Drawing.Size(349, 223)
        Me.xChartProductScale.TabIndex = 2
        Me.xChartProductScale.Text = "Chart7"
        Title3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Title3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Title3.Name = "Title1"
        Title3.Text = "产品体积比例图"
        Me.xChartProductScale.Titles.Add(Title3)
        '
        'ItemPanel11
        '
        Me.ItemPanel11.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel11.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel11.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel11.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel11.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel11.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel11.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel11.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel11.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel11.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel11.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel11.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel11.ContainerControlProcessDialogKey = True
        Me.ItemPanel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel11.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem11})
        Me.ItemPanel11.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel11.Name = "ItemPanel11"
        Me.ItemPanel11.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel11.TabIndex = 42
        Me.ItemPanel11.Text = "ItemPanel11"
        '
        'LabelItem11
        '
        Me.LabelItem11.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem11.Name = "LabelItem11"
        Me.LabelItem11.Text = "比例图"
        Me.LabelItem11.Width = 300
        '
        'xTabItemReal
        '
        Me.xTabItemReal.AttachedControl = Me.SuperTabControlPanel2
        Me.xTabItemReal.GlobalItem = False
        Me.xTabItemReal.Name = "xTabItemReal"
        Me.xTabItemReal.Text = "实时数据分析图"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.AutoScroll = True
        Me.SuperTabControlPanel5.Controls.Add(Me.PanelEx12)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel13)
        Me.SuperTabControlPanel5.Controls.Add(Me.PanelEx11)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel12)
        Me.SuperTabControlPanel5.Controls.Add(Me.PanelEx10)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel9)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(1056, 553)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.xTabItemHistory2
        '
        'PanelEx12
        '
        Me.PanelEx12.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx12.Controls.Add(Me.xChartProductScaleHistorty)
        Me.PanelEx12.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx12.Location = New System.Drawing.Point(0, 410)
        Me.PanelEx12.Name = "PanelEx12"
        Me.PanelEx12.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx12.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx12.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx12.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx12.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx12.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx12.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx12.Style.GradientAngle = 90
        Me.PanelEx12.TabIndex = 31
        Me.PanelEx12.Text = "PanelEx12"
        '
        'xChartProductScaleHistorty
        '
        Me.xChartProductScaleHistorty.BackColor = System.Drawing.Color.Silver
        Me.xChartProductScaleHistorty.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChartProductScaleHistorty.BorderlineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.xChartProductScaleHistorty.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartProductScaleHistorty.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartProductScaleHistorty.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea9.AxisX.IsLabelAutoFit = False
        ChartArea9.AxisX.IsMarksNextToAxis = False
        ChartArea9.BackColor = System.Drawing.Color.Transparent
        ChartArea9.BorderColor = System.Drawing.Color.White
        ChartArea9.Name = "ChartArea1"
        ChartArea9.ShadowOffset = 1
        Me.xChartProductScaleHistorty.ChartAreas.Add(ChartArea9)
        Me.xChartProductScaleHistorty.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartProductScaleHistorty.Dock = System.Windows.Forms.DockStyle.Fill
        Legend9.Name = "Legend1"
        Legend9.Title = "产品"
        Me.xChartProductScaleHistorty.Legends.Add(Legend9)
        Me.xChartProductScaleHistorty.Location = New System.Drawing.Point(0, 0)
        Me.xChartProductScaleHistorty.Name = "xChartProductScaleHistorty"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea100
        Series13.IsValueShownAsLabel = True
        Series13.Legend = "Legend1"
        Series13.Name = "Series1"
        Series13.XValueMember = "fSaveTime"
        Series13.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series13.YValueMembers = "fTOV"
        Series13.YValuesPerPoint = 2
        Series13.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartProductScaleHistorty.Series.Add(Series13)
        Me.xChartProductScaleHistorty.Size = New System.Drawing.Size(1039, 160)
        Me.xChartProductScaleHistorty.TabIndex = 0
        Me.xChartProductScaleHistorty.Text = "Chart8"
        '
        'ItemPanel13
        '
        Me.ItemPanel13.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel13.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel13.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel13.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel13.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel13.ContainerControlProcessDialogKey = True
        Me.ItemPanel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel13.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem14})
        Me.ItemPanel13.Location = New System.Drawing.Point(0, 380)
        Me.ItemPanel13.Name = "ItemPanel13"
        Me.ItemPanel13.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel13.TabIndex = 30
        Me.ItemPanel13.Text = "ItemPanel13"
        '
        'LabelItem14
        '
        Me.LabelItem14.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem14.Name = "LabelItem14"
        Me.LabelItem14.Text = "罐区产品存储比例趋势图"
        Me.LabelItem14.Width = 300
        '
        'PanelEx11
        '
        Me.PanelEx11.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx11.Controls.Add(Me.xChartGroupHistoryScale)
        Me.PanelEx11.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx11.Location = New System.Drawing.Point(0, 220)
        Me.PanelEx11.Name = "PanelEx11"
        Me.PanelEx11.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx11.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx11.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx11.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx11.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx11.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx11.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx11.Style.GradientAngle = 90
        Me.PanelEx11.TabIndex = 29
        Me.PanelEx11.Text = "PanelEx11"
        '
        'xChartGroupHistoryScale
        '
        Me.xChartGroupHistoryScale.BackColor = System.Drawing.Color.Silver
        Me.xChartGroupHistoryScale.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChartGroupHistoryScale.BorderlineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.xChartGroupHistoryScale.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartGroupHistoryScale.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartGroupHistoryScale.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea10.AxisX.IsLabelAutoFit = False
        ChartArea10.AxisX.IsMarksNextToAxis = False
        ChartArea10.BackColor = System.Drawing.Color.Transparent
        ChartArea10.BorderColor = System.Drawing.Color.White
        ChartArea10.Name = "ChartArea1"
        ChartArea10.ShadowOffset = 1
        Me.xChartGroupHistoryScale.ChartAreas.Add(ChartArea10)
        Me.xChartGroupHistoryScale.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartGroupHistoryScale.Dock = System.Windows.Forms.DockStyle.Fill
        Legend10.Name = "Legend1"
        Legend10.Title = "罐组"
        Me.xChartGroupHistoryScale.Legends.Add(Legend10)
        Me.xChartGroupHistoryScale.Location = New System.Drawing.Point(0, 0)
        Me.xChartGroupHistoryScale.Name = "xChartGroupHistoryScale"
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea100
        Series14.IsValueShownAsLabel = True
        Series14.Legend = "Legend1"
        Series14.Name = "Series1"
        Series14.XValueMember = "fSaveTime"
        Series14.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series14.YValueMembers = "fTOV"
        Series14.YValuesPerPoint = 2
        Series14.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartGroupHistoryScale.Series.Add(Series14)
        Me.xChartGroupHistoryScale.Size = New System.Drawing.Size(1039, 160)
        Me.xChartGroupHistoryScale.TabIndex = 0
        Me.xChartGroupHistoryScale.Text = "Chart8"
        '
        'ItemPanel12
        '
        Me.ItemPanel12.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel12.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel12.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel12.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel12.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel12.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel12.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel12.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel12.ContainerControlProcessDialogKey = True
        Me.ItemPanel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel12.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem13})
        Me.ItemPanel12.Location = New System.Drawing.Point(0, 190)
        Me.ItemPanel12.Name = "ItemPanel12"
        Me.ItemPanel12.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel12.TabIndex = 28
        Me.ItemPanel12.Text = "ItemPanel12"
        '
        'LabelItem13
        '
        Me.LabelItem13.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem13.Name = "LabelItem13"
        Me.LabelItem13.Text = "罐区罐组存储比例趋势图"
        Me.LabelItem13.Width = 300
        '
        'PanelEx10
        '
        Me.PanelEx10.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx10.Controls.Add(Me.xChartInOutBalance)
        Me.PanelEx10.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx10.Location = New System.Drawing.Point(0, 30)
        Me.PanelEx10.Name = "PanelEx10"
        Me.PanelEx10.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx10.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx10.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx10.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx10.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx10.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx10.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx10.Style.GradientAngle = 90
        Me.PanelEx10.TabIndex = 27
        Me.PanelEx10.Text = "PanelEx10"
        '
        'xChartInOutBalance
        '
        Me.xChartInOutBalance.BackColor = System.Drawing.Color.Silver
        Me.xChartInOutBalance.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChartInOutBalance.BorderlineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.xChartInOutBalance.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartInOutBalance.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartInOutBalance.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea11.AxisX.IsLabelAutoFit = False
        ChartArea11.AxisX.IsMarksNextToAxis = False
        ChartArea11.BackColor = System.Drawing.Color.Transparent
        ChartArea11.BorderColor = System.Drawing.Color.White
        ChartArea11.Name = "ChartArea1"
        ChartArea11.ShadowOffset = 1
        Me.xChartInOutBalance.ChartAreas.Add(ChartArea11)
        Me.xChartInOutBalance.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartInOutBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Legend11.Enabled = False
        Legend11.Name = "Legend1"
        Me.xChartInOutBalance.Legends.Add(Legend11)
        Me.xChartInOutBalance.Location = New System.Drawing.Point(0, 0)
        Me.xChartInOutBalance.Name = "xChartInOutBalance"
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series15.IsValueShownAsLabel = True
        Series15.LabelFormat = "F0"
        Series15.LabelToolTip = "#VAL{N3}"
        Series15.Legend = "Legend1"
        Series15.Name = "Series1"
        Series15.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series15.SmartLabelStyle.MaxMovingDistance = 60.0R
        Series15.SmartLabelStyle.MinMovingDistance = 10.0R
        Series15.XValueMember = "fSaveTime"
        Series15.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series15.YValueMembers = "fTOV"
        Series15.YValuesPerPoint = 2
        Series15.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartInOutBalance.Series.Add(Series15)
        Me.xChartInOutBalance.Size = New System.Drawing.Size(1039, 160)
        Me.xChartInOutBalance.TabIndex = 0
        Me.xChartInOutBalance.Text = "Chart8"
        '
        'ItemPanel9
        '
        Me.ItemPanel9.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel9.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel9.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel9.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel9.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel9.ContainerControlProcessDialogKey = True
        Me.ItemPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem12})
        Me.ItemPanel9.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel9.Name = "ItemPanel9"
        Me.ItemPanel9.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel9.TabIndex = 26
        Me.ItemPanel9.Text = "ItemPanel9"
        '
        'LabelItem12
        '
        Me.LabelItem12.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem12.Name = "LabelItem12"
        Me.LabelItem12.Text = "罐区进出平衡趋势图"
        Me.LabelItem12.Width = 300
        '
        'xTabItemHistory2
        '
        Me.xTabItemHistory2.AttachedControl = Me.SuperTabControlPanel5
        Me.xTabItemHistory2.GlobalItem = False
        Me.xTabItemHistory2.Name = "xTabItemHistory2"
        Me.xTabItemHistory2.Text = "历史趋势分析图"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.AutoScroll = True
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelEx7)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel8)
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelEx6)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel7)
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelEx5)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel6)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1056, 553)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.xTabItemHistory
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.Controls.Add(Me.xChartHistoryProduct)
        Me.PanelEx7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx7.Location = New System.Drawing.Point(0, 410)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx7.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 29
        Me.PanelEx7.Text = "PanelEx7"
        '
        'xChartHistoryProduct
        '
        Me.xChartHistoryProduct.BackColor = System.Drawing.Color.Silver
        Me.xChartHistoryProduct.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.xChartHistoryProduct.BorderlineColor = System.Drawing.Color.Maroon
        Me.xChartHistoryProduct.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartHistoryProduct.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartHistoryProduct.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea12.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea12.BorderColor = System.Drawing.Color.White
        ChartArea12.Name = "ChartArea1"
        ChartArea12.ShadowOffset = 1
        Me.xChartHistoryProduct.ChartAreas.Add(ChartArea12)
        Me.xChartHistoryProduct.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartHistoryProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Legend12.Enabled = False
        Legend12.Name = "Legend1"
        Me.xChartHistoryProduct.Legends.Add(Legend12)
        Me.xChartHistoryProduct.Location = New System.Drawing.Point(0, 0)
        Me.xChartHistoryProduct.Name = "xChartHistoryProduct"
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea
        Series16.Color = System.Drawing.Color.Teal
        Series16.IsValueShownAsLabel = True
        Series16.LabelFormat = "F0"
        Series16.LabelToolTip = "#VAL{N3}"
        Series16.Legend = "Legend1"
        Series16.MarkerBorderColor = System.Drawing.Color.Silver
        Series16.MarkerColor = System.Drawing.Color.Black
        Series16.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series16.Name = "Series1"
        Series16.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series16.SmartLabelStyle.MaxMovingDistance = 60.0R
        Series16.SmartLabelStyle.MinMovingDistance = 10.0R
        Series16.XValueMember = "fSaveTime"
        Series16.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series16.YValueMembers = "fTOV"
        Series16.YValuesPerPoint = 2
        Series16.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartHistoryProduct.Series.Add(Series16)
        Me.xChartHistoryProduct.Size = New System.Drawing.Size(1039, 160)
        Me.xChartHistoryProduct.TabIndex = 2
        Me.xChartHistoryProduct.Text = "Chart8"
        '
        'ItemPanel8
        '
        Me.ItemPanel8.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel8.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel8.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel8.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel8.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel8.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel8.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel8.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel8.ContainerControlProcessDialogKey = True
        Me.ItemPanel8.Controls.Add(Me.xTreeProduct)
        Me.ItemPanel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem8, Me.ControlContainerItem1})
        Me.ItemPanel8.Location = New System.Drawing.Point(0, 380)
        Me.ItemPanel8.Name = "ItemPanel8"
        Me.ItemPanel8.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel8.TabIndex = 28
        Me.ItemPanel8.Text = "ItemPanel8"
        '
        'xTreeProduct
        '
        Me.xTreeProduct.BackColor = System.Drawing.SystemColors.Window
        Me.xTreeProduct.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTreeProduct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTreeProduct.ButtonDropDown.Visible = True
        Me.xTreeProduct.GroupNodeStyle = Me.ElementStyle2
        Me.xTreeProduct.Location = New System.Drawing.Point(304, 2)
        Me.xTreeProduct.Name = "xTreeProduct"
        Me.xTreeProduct.Size = New System.Drawing.Size(210, 23)
        Me.xTreeProduct.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTreeProduct.TabIndex = 30
        Me.xTreeProduct.WatermarkColor = System.Drawing.Color.Maroon
        Me.xTreeProduct.WatermarkText = "请选择产品"
        '
        'ElementStyle2
        '
        Me.ElementStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ElementStyle2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ElementStyle2.BackColorGradientAngle = 90
        Me.ElementStyle2.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderBottomWidth = 1
        Me.ElementStyle2.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle2.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderLeftWidth = 1
        Me.ElementStyle2.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderRightWidth = 1
        Me.ElementStyle2.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderTopWidth = 1
        Me.ElementStyle2.CornerDiameter = 4
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Description = "Apple"
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.PaddingBottom = 1
        Me.ElementStyle2.PaddingLeft = 1
        Me.ElementStyle2.PaddingRight = 1
        Me.ElementStyle2.PaddingTop = 1
        Me.ElementStyle2.TextColor = System.Drawing.Color.Black
        '
        'LabelItem8
        '
        Me.LabelItem8.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.Text = "指定产品趋势图"
        Me.LabelItem8.Width = 300
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.xTreeProduct
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx6.Controls.Add(Me.xChartHistoryGroup)
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx6.Location = New System.Drawing.Point(0, 220)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 27
        Me.PanelEx6.Text = "PanelEx6"
        '
        'xChartHistoryGroup
        '
        Me.xChartHistoryGroup.BackColor = System.Drawing.Color.Silver
        Me.xChartHistoryGroup.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.xChartHistoryGroup.BorderlineColor = System.Drawing.Color.Maroon
        Me.xChartHistoryGroup.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartHistoryGroup.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartHistoryGroup.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea13.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea13.BorderColor = System.Drawing.Color.White
        ChartArea13.Name = "ChartArea1"
        ChartArea13.ShadowOffset = 1
        Me.xChartHistoryGroup.ChartAreas.Add(ChartArea13)
        Me.xChartHistoryGroup.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartHistoryGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Legend13.Enabled = False
        Legend13.Name = "Legend1"
        Me.xChartHistoryGroup.Legends.Add(Legend13)
        Me.xChartHistoryGroup.Location = New System.Drawing.Point(0, 0)
        Me.xChartHistoryGroup.Name = "xChartHistoryGroup"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea
        Series17.Color = System.Drawing.Color.DarkGreen
        Series17.IsValueShownAsLabel = True
        Series17.LabelFormat = "F0"
        Series17.LabelToolTip = "#VAL{N3}"
        Series17.Legend = "Legend1"
        Series17.MarkerBorderColor = System.Drawing.Color.Silver
        Series17.MarkerColor = System.Drawing.Color.Black
        Series17.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series17.Name = "Series1"
        Series17.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series17.SmartLabelStyle.MaxMovingDistance = 60.0R
        Series17.SmartLabelStyle.MinMovingDistance = 10.0R
        Series17.XValueMember = "fSaveTime"
        Series17.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series17.YValueMembers = "fTOV"
        Series17.YValuesPerPoint = 2
        Series17.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartHistoryGroup.Series.Add(Series17)
        Me.xChartHistoryGroup.Size = New System.Drawing.Size(1039, 160)
        Me.xChartHistoryGroup.TabIndex = 1
        Me.xChartHistoryGroup.Text = "Chart8"
        '
        'ItemPanel7
        '
        Me.ItemPanel7.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel7.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel7.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel7.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel7.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel7.ContainerControlProcessDialogKey = True
        Me.ItemPanel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem7, Me.xComboBoxGroup3})
        Me.ItemPanel7.Location = New System.Drawing.Point(0, 190)
        Me.ItemPanel7.Name = "ItemPanel7"
        Me.ItemPanel7.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel7.TabIndex = 26
        Me.ItemPanel7.Text = "ItemPanel7"
        '
        'LabelItem7
        '
        Me.LabelItem7.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.Text = "指定罐组趋势图"
        Me.LabelItem7.Width = 300
        '
        'xComboBoxGroup3
        '
        Me.xComboBoxGroup3.ComboWidth = 160
        Me.xComboBoxGroup3.DropDownHeight = 106
        Me.xComboBoxGroup3.ItemHeight = 16
        Me.xComboBoxGroup3.Name = "xComboBoxGroup3"
        Me.xComboBoxGroup3.WatermarkColor = System.Drawing.Color.Maroon
        Me.xComboBoxGroup3.WatermarkText = "请选择罐区"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.Controls.Add(Me.xChartAllVolume)
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx5.Location = New System.Drawing.Point(0, 30)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(1039, 160)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 25
        Me.PanelEx5.Text = "PanelEx5"
        '
        'xChartAllVolume
        '
        Me.xChartAllVolume.BackColor = System.Drawing.Color.Silver
        Me.xChartAllVolume.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.xChartAllVolume.BorderlineColor = System.Drawing.Color.Maroon
        Me.xChartAllVolume.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.xChartAllVolume.BorderSkin.BackColor = System.Drawing.Color.Maroon
        Me.xChartAllVolume.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea14.BackColor = System.Drawing.Color.SeaShell
        ChartArea14.BorderColor = System.Drawing.Color.White
        ChartArea14.Name = "ChartArea1"
        ChartArea14.ShadowOffset = 1
        Me.xChartAllVolume.ChartAreas.Add(ChartArea14)
        Me.xChartAllVolume.DataSource = Me.xBindingSourceTankDataValue
        Me.xChartAllVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Legend14.Enabled = False
        Legend14.Name = "Legend1"
        Me.xChartAllVolume.Legends.Add(Legend14)
        Me.xChartAllVolume.Location = New System.Drawing.Point(0, 0)
        Me.xChartAllVolume.Name = "xChartAllVolume"
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea
        Series18.IsValueShownAsLabel = True
        Series18.IsXValueIndexed = True
        Series18.LabelFormat = "F0"
        Series18.LabelToolTip = "#VAL{N3}"
        Series18.Legend = "Legend1"
        Series18.MarkerBorderColor = System.Drawing.Color.Silver
        Series18.MarkerColor = System.Drawing.Color.Black
        Series18.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series18.Name = "Series1"
        Series18.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        Series18.SmartLabelStyle.CalloutStyle = System.Windows.Forms.DataVisualization.Charting.LabelCalloutStyle.Box
        Series18.SmartLabelStyle.MaxMovingDistance = 60.0R
        Series18.SmartLabelStyle.MinMovingDistance = 10.0R
        Series18.XValueMember = "fSaveTime"
        Series18.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series18.YValueMembers = "fTOV"
        Series18.YValuesPerPoint = 2
        Series18.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartAllVolume.Series.Add(Series18)
        Me.xChartAllVolume.Size = New System.Drawing.Size(1039, 160)
        Me.xChartAllVolume.TabIndex = 0
        Me.xChartAllVolume.Text = "Chart8"
        '
        'ItemPanel6
        '
        Me.ItemPanel6.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel6.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel6.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem6})
        Me.ItemPanel6.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(1039, 30)
        Me.ItemPanel6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel6.TabIndex = 24
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'LabelItem6
        '
        Me.LabelItem6.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "罐区趋势图"
        Me.LabelItem6.Width = 300
        '
        'xTabItemHistory
        '
        Me.xTabItemHistory.AttachedControl = Me.SuperTabControlPanel1
        Me.xTabItemHistory.GlobalItem = False
        Me.xTabItemHistory.Name = "xTabItemHistory"
        Me.xTabItemHistory.Text = "近期历史趋势图"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(1056, 579)
        Me.SuperTabControlPanel3.TabIndex = 0
        '
        'Highlighter1
        '
        Me.Highlighter1.ContainerControl = Me.ItemPanel4
        '
        'ElementStyle1
        '
        Me.ElementStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle1.BackColorGradientAngle = 90
        Me.ElementStyle1.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderBottomWidth = 1
        Me.ElementStyle1.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle1.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderLeftWidth = 1
        Me.ElementStyle1.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderRightWidth = 1
        Me.ElementStyle1.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderTopWidth = 1
        Me.ElementStyle1.CornerDiameter = 4
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Description = "BlueLight"
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.PaddingBottom = 1
        Me.ElementStyle1.PaddingLeft = 1
        Me.ElementStyle1.PaddingRight = 1
        Me.ElementStyle1.PaddingTop = 1
        Me.ElementStyle1.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'xBindingSourceTankDataValue
        '
        Me.xBindingSourceTankDataValue.DataSource = GetType(DalnoLix.Entity.TankDataValue)
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(TankData)
        '
        'DataAlarmBindingSource
        '
        Me.DataAlarmBindingSource.DataSource = GetType(DataAlarm)
        '
        'FMTMChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1056, 579)
        Me.Controls.Add(Me.xTabControl)
        Me.EnableGlass = False
        Me.Name = "FMTMChart"
        Me.Text = "罐监测数据分析"
        CType(Me.xTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xTabControl.ResumeLayout(False)
        Me.xTabControl.PerformLayout()
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.PanelEx8.ResumeLayout(False)
        CType(Me.xChartAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        CType(Me.xChartGroup8Product, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSourceProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.xChartProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSourceTankGroupEntity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx3.ResumeLayout(False)
        CType(Me.xChartGroupVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.xChartTankVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xChartTankScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChartGroupScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChartProductScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.PanelEx12.ResumeLayout(False)
        CType(Me.xChartProductScaleHistorty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx11.ResumeLayout(False)
        CType(Me.xChartGroupHistoryScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx10.ResumeLayout(False)
        CType(Me.xChartInOutBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.PanelEx7.ResumeLayout(False)
        CType(Me.xChartHistoryProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel8.ResumeLayout(False)
        Me.PanelEx6.ResumeLayout(False)
        CType(Me.xChartHistoryGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx5.ResumeLayout(False)
        CType(Me.xChartAllVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSourceTankDataValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataAlarmBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    End Class
