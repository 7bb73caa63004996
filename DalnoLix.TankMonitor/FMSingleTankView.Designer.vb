<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMSingleTankView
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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title11 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.xDockSiteChart = New DevComponents.DotNetBar.DockSite()
        Me.xBarChart = New DevComponents.DotNetBar.Bar()
        Me.PanelDockContainer3 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.xChartTem = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TankDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xChartLevel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PanelDockContainer2 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.xChartUser = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xCmbDataField = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.xDockContainerItemBaseChart = New DevComponents.DotNetBar.DockContainerItem()
        Me.xDockContainerItemUserChart = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite9 = New DevComponents.DotNetBar.DockSite()
        Me.Bar3 = New DevComponents.DotNetBar.Bar()
        Me.PanelDockContainer4 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem9 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite()
        Me.xBarLeft = New DevComponents.DotNetBar.Bar()
        Me.xPanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.xGroupPanelUserInfo = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xEntityOuterExtend = New DalnoLix.TankMonitor.UCEntityOuterExtend()
        Me.xTankStatusView1 = New DalnoLix.TankMonitor.UCTankStatusView()
        Me.xBigTankView1 = New DalnoLix.TankMonitor.UCBigTank()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.xBarServoDensity = New DevComponents.DotNetBar.Bar()
        Me.PanelDockContainerDensity = New DevComponents.DotNetBar.PanelDockContainer()
        Me.xGridDensity = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DockContainerItem7 = New DevComponents.DotNetBar.DockContainerItem()
        Me.xBarMultiTem = New DevComponents.DotNetBar.Bar()
        Me.PanelDockContainerMultiTem = New DevComponents.DotNetBar.PanelDockContainer()
        Me.xGridTem = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DockContainerItem8 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.xBar1 = New DevComponents.DotNetBar.Bar()
        Me.xTreeTank = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xButtonGaugeAccess = New DevComponents.DotNetBar.ButtonItem()
        Me.xHand = New DevComponents.DotNetBar.ButtonItem()
        Me.xDataConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xChart = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.DockContainerItem5 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem11 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem10 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem4 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem2 = New DevComponents.DotNetBar.DockContainerItem()
        Me.PanelDockContainer6 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DockContainerItem6 = New DevComponents.DotNetBar.DockContainerItem()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Bar7 = New DevComponents.DotNetBar.Bar()
        Me.xTimerChart = New System.Windows.Forms.Timer(Me.components)
        Me.xDockSiteChart.SuspendLayout()
        CType(Me.xBarChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBarChart.SuspendLayout()
        Me.PanelDockContainer3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TankDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChartLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDockContainer2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.xChartUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.DockSite9.SuspendLayout()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar3.SuspendLayout()
        Me.DockSite1.SuspendLayout()
        CType(Me.xBarLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBarLeft.SuspendLayout()
        Me.xPanelDockContainer1.SuspendLayout()
        Me.xGroupPanelUserInfo.SuspendLayout()
        Me.DockSite2.SuspendLayout()
        CType(Me.xBarServoDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBarServoDensity.SuspendLayout()
        Me.PanelDockContainerDensity.SuspendLayout()
        CType(Me.xGridDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBarMultiTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBarMultiTem.SuspendLayout()
        Me.PanelDockContainerMultiTem.SuspendLayout()
        CType(Me.xGridTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockSite7.SuspendLayout()
        CType(Me.xBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBar1.SuspendLayout()
        CType(Me.Bar7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar7.SuspendLayout()
        Me.SuspendLayout()
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.xDockSiteChart
        Me.DotNetBarManager1.EnableFullSizeDock = False
        Me.DotNetBarManager1.FillDockSite = Me.DockSite9
        Me.DotNetBarManager1.HideMdiSystemMenu = True
        Me.DotNetBarManager1.LeftDockSite = Me.DockSite1
        Me.DotNetBarManager1.MdiSystemItemVisible = False
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.DockSite2
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.DotNetBarManager1.ToolbarBottomDockSite = Me.DockSite8
        Me.DotNetBarManager1.ToolbarLeftDockSite = Me.DockSite5
        Me.DotNetBarManager1.ToolbarRightDockSite = Me.DockSite6
        Me.DotNetBarManager1.ToolbarTopDockSite = Me.DockSite7
        Me.DotNetBarManager1.TopDockSite = Me.DockSite3
        '
        'xDockSiteChart
        '
        Me.xDockSiteChart.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.xDockSiteChart.Controls.Add(Me.xBarChart)
        Me.xDockSiteChart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xDockSiteChart.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xBarChart, 1284, 157)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.xDockSiteChart.Location = New System.Drawing.Point(0, 582)
        Me.xDockSiteChart.MinimumSize = New System.Drawing.Size(0, 20)
        Me.xDockSiteChart.Name = "xDockSiteChart"
        Me.xDockSiteChart.OptimizeLayoutRedraw = False
        Me.xDockSiteChart.Size = New System.Drawing.Size(1284, 160)
        Me.xDockSiteChart.TabIndex = 3
        Me.xDockSiteChart.TabStop = False
        '
        'xBarChart
        '
        Me.xBarChart.AccessibleDescription = "DotNetBar Bar (xBarChart)"
        Me.xBarChart.AccessibleName = "DotNetBar Bar"
        Me.xBarChart.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xBarChart.AlwaysDisplayDockTab = True
        Me.xBarChart.AutoHide = True
        Me.xBarChart.AutoSyncBarCaption = True
        Me.xBarChart.CanAutoHide = False
        Me.xBarChart.CanDockDocument = True
        Me.xBarChart.CloseSingleTab = True
        Me.xBarChart.Controls.Add(Me.PanelDockContainer3)
        Me.xBarChart.Controls.Add(Me.PanelDockContainer2)
        Me.xBarChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xBarChart.DockTabCloseButtonVisible = True
        Me.xBarChart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBarChart.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDockContainerItemBaseChart, Me.xDockContainerItemUserChart})
        Me.xBarChart.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xBarChart.Location = New System.Drawing.Point(0, 0)
        Me.xBarChart.Name = "xBarChart"
        Me.xBarChart.SelectedDockTab = 0
        Me.xBarChart.Size = New System.Drawing.Size(1284, 160)
        Me.xBarChart.Stretch = True
        Me.xBarChart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xBarChart.TabIndex = 1
        Me.xBarChart.TabStop = False
        Me.xBarChart.Text = "液温基本趋势图"
        Me.xBarChart.Visible = False
        '
        'PanelDockContainer3
        '
        Me.PanelDockContainer3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelDockContainer3.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelDockContainer3.Location = New System.Drawing.Point(3, 3)
        Me.PanelDockContainer3.Name = "PanelDockContainer3"
        Me.PanelDockContainer3.Size = New System.Drawing.Size(1278, 126)
        '
        '
        '
        Me.PanelDockContainer3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainer3.Style.GradientAngle = 90
        Me.PanelDockContainer3.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.xChartTem, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.xChartLevel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1278, 126)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'xChartTem
        '
        Me.xChartTem.BackColor = System.Drawing.Color.Silver
        Me.xChartTem.BorderlineColor = System.Drawing.Color.Black
        Me.xChartTem.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Area3DStyle.Inclination = 10
        ChartArea1.Area3DStyle.PointDepth = 20
        ChartArea1.Area3DStyle.PointGapDepth = 20
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea1.BackColor = System.Drawing.Color.Silver
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 90.0!
        ChartArea1.Position.Width = 95.0!
        ChartArea1.Position.X = 2.0!
        ChartArea1.Position.Y = 2.0!
        ChartArea1.ShadowOffset = 2
        Me.xChartTem.ChartAreas.Add(ChartArea1)
        Me.xChartTem.DataSource = Me.TankDataBindingSource
        Me.xChartTem.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Legend1.ShadowOffset = 2
        Me.xChartTem.Legends.Add(Legend1)
        Me.xChartTem.Location = New System.Drawing.Point(642, 3)
        Me.xChartTem.Name = "xChartTem"
        Series1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Crimson
        Series1.Legend = "Legend1"
        Series1.LegendText = "液位"
        Series1.MarkerColor = System.Drawing.Color.Indigo
        Series1.MarkerSize = 1
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Series1"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartTem.Series.Add(Series1)
        Me.xChartTem.Size = New System.Drawing.Size(633, 120)
        Me.xChartTem.TabIndex = 4
        Me.xChartTem.Text = "Chart1"
        Title1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title1.Name = "Title1"
        Title1.Position.Auto = False
        Title1.Position.Height = 94.0!
        Title1.Position.Width = 3.459288!
        Title1.Position.X = 1.0!
        Title1.Position.Y = 2.0!
        Title1.Text = "温度"
        Title1.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Me.xChartTem.Titles.Add(Title1)
        '
        'TankDataBindingSource
        '
        Me.TankDataBindingSource.DataSource = GetType(DalnoLix.TankMonitor.TankData)
        '
        'xChartLevel
        '
        Me.xChartLevel.BackColor = System.Drawing.Color.Silver
        Me.xChartLevel.BorderlineColor = System.Drawing.Color.Black
        Me.xChartLevel.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea11.Area3DStyle.Inclination = 10
        ChartArea11.Area3DStyle.PointDepth = 20
        ChartArea11.Area3DStyle.PointGapDepth = 20
        ChartArea11.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea11.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea11.BackColor = System.Drawing.Color.Silver
        ChartArea11.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea11.CursorX.IsUserEnabled = True
        ChartArea11.Name = "ChartArea1"
        ChartArea11.Position.Auto = False
        ChartArea11.Position.Height = 90.0!
        ChartArea11.Position.Width = 95.0!
        ChartArea11.Position.X = 2.0!
        ChartArea11.Position.Y = 2.0!
        ChartArea11.ShadowOffset = 2
        Me.xChartLevel.ChartAreas.Add(ChartArea11)
        Me.xChartLevel.DataSource = Me.TankDataBindingSource
        Me.xChartLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Legend11.Alignment = System.Drawing.StringAlignment.Center
        Legend11.Enabled = False
        Legend11.Name = "Legend1"
        Legend11.ShadowOffset = 2
        Me.xChartLevel.Legends.Add(Legend11)
        Me.xChartLevel.Location = New System.Drawing.Point(3, 3)
        Me.xChartLevel.Name = "xChartLevel"
        Series11.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Series11.BorderWidth = 2
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.Teal
        Series11.Legend = "Legend1"
        Series11.LegendText = "液位"
        Series11.MarkerColor = System.Drawing.Color.DodgerBlue
        Series11.MarkerSize = 1
        Series11.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series11.Name = "Series1"
        Series11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartLevel.Series.Add(Series11)
        Me.xChartLevel.Size = New System.Drawing.Size(633, 120)
        Me.xChartLevel.TabIndex = 3
        Me.xChartLevel.Text = "Chart1"
        Title11.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title11.Name = "Title1"
        Title11.Position.Auto = False
        Title11.Position.Height = 94.0!
        Title11.Position.Width = 3.459288!
        Title11.Position.X = 1.0!
        Title11.Position.Y = 2.0!
        Title11.Text = "液位"
        Title11.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Me.xChartLevel.Titles.Add(Title11)
        '
        'PanelDockContainer2
        '
        Me.PanelDockContainer2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelDockContainer2.Controls.Add(Me.TableLayoutPanel3)
        Me.PanelDockContainer2.Location = New System.Drawing.Point(3, 3)
        Me.PanelDockContainer2.Name = "PanelDockContainer2"
        Me.PanelDockContainer2.Size = New System.Drawing.Size(1278, 126)
        '
        '
        '
        Me.PanelDockContainer2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainer2.Style.GradientAngle = 90
        Me.PanelDockContainer2.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.xChartUser, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1278, 126)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'xChartUser
        '
        Me.xChartUser.BackColor = System.Drawing.Color.Silver
        Me.xChartUser.BorderlineColor = System.Drawing.Color.Black
        Me.xChartUser.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Area3DStyle.Inclination = 10
        ChartArea2.Area3DStyle.PointDepth = 20
        ChartArea2.Area3DStyle.PointGapDepth = 20
        ChartArea2.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea2.BackColor = System.Drawing.Color.Silver
        ChartArea2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 90.0!
        ChartArea2.Position.Width = 95.0!
        ChartArea2.Position.X = 5.0!
        ChartArea2.Position.Y = 2.0!
        ChartArea2.ShadowOffset = 2
        Me.xChartUser.ChartAreas.Add(ChartArea2)
        Me.xChartUser.DataSource = Me.TankDataBindingSource
        Me.xChartUser.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Legend2.ShadowOffset = 2
        Me.xChartUser.Legends.Add(Legend2)
        Me.xChartUser.Location = New System.Drawing.Point(253, 3)
        Me.xChartUser.Name = "xChartUser"
        Series2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.DarkGreen
        Series2.Legend = "Legend1"
        Series2.LegendText = "液位"
        Series2.MarkerColor = System.Drawing.Color.DarkSlateGray
        Series2.MarkerSize = 1
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series1"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartUser.Series.Add(Series2)
        Me.xChartUser.Size = New System.Drawing.Size(1022, 120)
        Me.xChartUser.TabIndex = 80
        Me.xChartUser.Text = "Chart2"
        Title2.DockedToChartArea = "ChartArea1"
        Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title2.IsDockedInsideChartArea = False
        Title2.Name = "Title1"
        Title2.Position.Auto = False
        Title2.Position.Height = 90.0!
        Title2.Position.Width = 3.310185!
        Title2.Position.X = 1.0!
        Title2.Position.Y = 2.0!
        Title2.Text = "自定义"
        Title2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Me.xChartUser.Titles.Add(Title2)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.xCmbDataField)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 120)
        Me.Panel1.TabIndex = 76
        '
        'xCmbDataField
        '
        Me.xCmbDataField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbDataField.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCmbDataField.FormattingEnabled = True
        Me.xCmbDataField.Location = New System.Drawing.Point(7, 33)
        Me.xCmbDataField.Name = "xCmbDataField"
        Me.xCmbDataField.Size = New System.Drawing.Size(145, 27)
        Me.xCmbDataField.TabIndex = 71
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label59.Location = New System.Drawing.Point(3, 3)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(199, 19)
        Me.Label59.TabIndex = 70
        Me.Label59.Text = "自定义曲线图数据类型"
        '
        'xDockContainerItemBaseChart
        '
        Me.xDockContainerItemBaseChart.Control = Me.PanelDockContainer3
        Me.xDockContainerItemBaseChart.Name = "xDockContainerItemBaseChart"
        Me.xDockContainerItemBaseChart.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.DarkYellowFade
        Me.xDockContainerItemBaseChart.Text = "液温基本趋势图"
        '
        'xDockContainerItemUserChart
        '
        Me.xDockContainerItemUserChart.Control = Me.PanelDockContainer2
        Me.xDockContainerItemUserChart.Name = "xDockContainerItemUserChart"
        Me.xDockContainerItemUserChart.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.DarkYellowFade
        Me.xDockContainerItemUserChart.Text = "自定义趋势图"
        '
        'DockSite9
        '
        Me.DockSite9.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite9.Controls.Add(Me.Bar3)
        Me.DockSite9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockSite9.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar3, 644, 550)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite9.Location = New System.Drawing.Point(477, 32)
        Me.DockSite9.Name = "DockSite9"
        Me.DockSite9.Size = New System.Drawing.Size(644, 550)
        Me.DockSite9.TabIndex = 8
        Me.DockSite9.TabStop = False
        '
        'Bar3
        '
        Me.Bar3.AccessibleDescription = "DotNetBar Bar (Bar3)"
        Me.Bar3.AccessibleName = "DotNetBar Bar"
        Me.Bar3.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar3.CanCustomize = False
        Me.Bar3.CanDockBottom = False
        Me.Bar3.CanDockDocument = True
        Me.Bar3.CanDockLeft = False
        Me.Bar3.CanDockRight = False
        Me.Bar3.CanDockTop = False
        Me.Bar3.CanHide = True
        Me.Bar3.CanUndock = False
        Me.Bar3.Controls.Add(Me.PanelDockContainer4)
        Me.Bar3.DockTabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.Bar3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Bar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem9})
        Me.Bar3.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar3.Location = New System.Drawing.Point(0, 0)
        Me.Bar3.Name = "Bar3"
        Me.Bar3.Size = New System.Drawing.Size(644, 550)
        Me.Bar3.Stretch = True
        Me.Bar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Bar3.TabIndex = 0
        Me.Bar3.TabNavigation = True
        Me.Bar3.TabStop = False
        '
        'PanelDockContainer4
        '
        Me.PanelDockContainer4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelDockContainer4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelDockContainer4.Location = New System.Drawing.Point(3, 3)
        Me.PanelDockContainer4.Name = "PanelDockContainer4"
        Me.PanelDockContainer4.Size = New System.Drawing.Size(638, 544)
        '
        '
        '
        Me.PanelDockContainer4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainer4.Style.GradientAngle = 90
        Me.PanelDockContainer4.TabIndex = 0
        '
        'DockContainerItem9
        '
        Me.DockContainerItem9.Control = Me.PanelDockContainer4
        Me.DockContainerItem9.Name = "DockContainerItem9"
        Me.DockContainerItem9.Text = "DockContainerItem9"
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Controls.Add(Me.xBarLeft)
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xBarLeft, 474, 550)}, DevComponents.DotNetBar.eOrientation.Vertical)
        Me.DockSite1.Location = New System.Drawing.Point(0, 32)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(477, 550)
        Me.DockSite1.TabIndex = 0
        Me.DockSite1.TabStop = False
        '
        'xBarLeft
        '
        Me.xBarLeft.AccessibleDescription = "DotNetBar Bar (xBarLeft)"
        Me.xBarLeft.AccessibleName = "DotNetBar Bar"
        Me.xBarLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xBarLeft.AutoSyncBarCaption = True
        Me.xBarLeft.CanDockBottom = False
        Me.xBarLeft.CanDockDocument = True
        Me.xBarLeft.CanDockTop = False
        Me.xBarLeft.CloseSingleTab = True
        Me.xBarLeft.Controls.Add(Me.xPanelDockContainer1)
        Me.xBarLeft.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBarLeft.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem1})
        Me.xBarLeft.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xBarLeft.Location = New System.Drawing.Point(0, 0)
        Me.xBarLeft.Name = "xBarLeft"
        Me.xBarLeft.Size = New System.Drawing.Size(474, 550)
        Me.xBarLeft.Stretch = True
        Me.xBarLeft.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xBarLeft.TabIndex = 0
        Me.xBarLeft.TabStop = False
        Me.xBarLeft.Text = "DockContainerItem1"
        Me.xBarLeft.Visible = False
        '
        'xPanelDockContainer1
        '
        Me.xPanelDockContainer1.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelDockContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xPanelDockContainer1.Controls.Add(Me.xGroupPanelUserInfo)
        Me.xPanelDockContainer1.Controls.Add(Me.xTankStatusView1)
        Me.xPanelDockContainer1.Controls.Add(Me.xBigTankView1)
        Me.xPanelDockContainer1.Location = New System.Drawing.Point(3, 3)
        Me.xPanelDockContainer1.Name = "xPanelDockContainer1"
        Me.xPanelDockContainer1.Size = New System.Drawing.Size(468, 544)
        '
        '
        '
        Me.xPanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelDockContainer1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelDockContainer1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xPanelDockContainer1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelDockContainer1.Style.GradientAngle = 90
        Me.xPanelDockContainer1.TabIndex = 0
        '
        'xGroupPanelUserInfo
        '
        Me.xGroupPanelUserInfo.CanvasColor = System.Drawing.SystemColors.Control
        Me.xGroupPanelUserInfo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xGroupPanelUserInfo.Controls.Add(Me.xEntityOuterExtend)
        Me.xGroupPanelUserInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGroupPanelUserInfo.DrawTitleBox = False
        Me.xGroupPanelUserInfo.Location = New System.Drawing.Point(0, 485)
        Me.xGroupPanelUserInfo.Name = "xGroupPanelUserInfo"
        Me.xGroupPanelUserInfo.Size = New System.Drawing.Size(468, 59)
        '
        '
        '
        Me.xGroupPanelUserInfo.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.xGroupPanelUserInfo.Style.BackColorGradientAngle = 90
        Me.xGroupPanelUserInfo.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.xGroupPanelUserInfo.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPanelUserInfo.Style.BorderBottomWidth = 1
        Me.xGroupPanelUserInfo.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.xGroupPanelUserInfo.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPanelUserInfo.Style.BorderLeftWidth = 1
        Me.xGroupPanelUserInfo.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPanelUserInfo.Style.BorderRightWidth = 1
        Me.xGroupPanelUserInfo.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupPanelUserInfo.Style.BorderTopWidth = 1
        Me.xGroupPanelUserInfo.Style.CornerDiameter = 4
        Me.xGroupPanelUserInfo.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupPanelUserInfo.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xGroupPanelUserInfo.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.xGroupPanelUserInfo.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.xGroupPanelUserInfo.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupPanelUserInfo.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupPanelUserInfo.TabIndex = 26
        Me.xGroupPanelUserInfo.Text = "用户自定义数据"
        '
        'xEntityOuterExtend
        '
        Me.xEntityOuterExtend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xEntityOuterExtend.Location = New System.Drawing.Point(0, 0)
        Me.xEntityOuterExtend.Margin = New System.Windows.Forms.Padding(4)
        Me.xEntityOuterExtend.mHalt = False
        Me.xEntityOuterExtend.mLoaded = True
        Me.xEntityOuterExtend.Name = "xEntityOuterExtend"
        Me.xEntityOuterExtend.Size = New System.Drawing.Size(466, 39)
        Me.xEntityOuterExtend.TabIndex = 0
        '
        'xTankStatusView1
        '
        Me.xTankStatusView1.AutoScroll = True
        Me.xTankStatusView1.BackColor = System.Drawing.Color.Transparent
        Me.xTankStatusView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xTankStatusView1.Location = New System.Drawing.Point(0, 320)
        Me.xTankStatusView1.Margin = New System.Windows.Forms.Padding(4)
        Me.xTankStatusView1.mTank = Nothing
        Me.xTankStatusView1.Name = "xTankStatusView1"
        Me.xTankStatusView1.Size = New System.Drawing.Size(468, 165)
        Me.xTankStatusView1.TabIndex = 1
        '
        'xBigTankView1
        '
        Me.xBigTankView1.BackColor = System.Drawing.Color.Transparent
        Me.xBigTankView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xBigTankView1.Location = New System.Drawing.Point(0, 0)
        Me.xBigTankView1.Margin = New System.Windows.Forms.Padding(4)
        Me.xBigTankView1.mHalt = False
        Me.xBigTankView1.mLoaded = False
        Me.xBigTankView1.mTank = Nothing
        Me.xBigTankView1.mWaterAbove = False
        Me.xBigTankView1.Name = "xBigTankView1"
        Me.xBigTankView1.Size = New System.Drawing.Size(468, 320)
        Me.xBigTankView1.TabIndex = 0
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.xPanelDockContainer1
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "DockContainerItem1"
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Controls.Add(Me.xBarServoDensity)
        Me.DockSite2.Controls.Add(Me.xBarMultiTem)
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xBarServoDensity, 160, 213), New DevComponents.DotNetBar.DocumentBarContainer(Me.xBarMultiTem, 160, 334)}, DevComponents.DotNetBar.eOrientation.Vertical)
        Me.DockSite2.Location = New System.Drawing.Point(1121, 32)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(163, 550)
        Me.DockSite2.TabIndex = 1
        Me.DockSite2.TabStop = False
        '
        'xBarServoDensity
        '
        Me.xBarServoDensity.AccessibleDescription = "DotNetBar Bar (xBarServoDensity)"
        Me.xBarServoDensity.AccessibleName = "DotNetBar Bar"
        Me.xBarServoDensity.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xBarServoDensity.CloseSingleTab = True
        Me.xBarServoDensity.Controls.Add(Me.PanelDockContainerDensity)
        Me.xBarServoDensity.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBarServoDensity.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.xBarServoDensity.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem7})
        Me.xBarServoDensity.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xBarServoDensity.Location = New System.Drawing.Point(3, 0)
        Me.xBarServoDensity.Name = "xBarServoDensity"
        Me.xBarServoDensity.Size = New System.Drawing.Size(160, 213)
        Me.xBarServoDensity.Stretch = True
        Me.xBarServoDensity.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xBarServoDensity.TabIndex = 0
        Me.xBarServoDensity.TabStop = False
        Me.xBarServoDensity.Tag = "伺服密度:"
        Me.xBarServoDensity.Text = "伺服密度"
        '
        'PanelDockContainerDensity
        '
        Me.PanelDockContainerDensity.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelDockContainerDensity.Controls.Add(Me.xGridDensity)
        Me.PanelDockContainerDensity.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainerDensity.Name = "PanelDockContainerDensity"
        Me.PanelDockContainerDensity.Size = New System.Drawing.Size(154, 187)
        '
        '
        '
        Me.PanelDockContainerDensity.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainerDensity.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainerDensity.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainerDensity.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainerDensity.Style.GradientAngle = 90
        Me.PanelDockContainerDensity.TabIndex = 0
        Me.PanelDockContainerDensity.Text = "伺服密度"
        '
        'xGridDensity
        '
        Me.xGridDensity.AllowUserToAddRows = False
        Me.xGridDensity.AllowUserToDeleteRows = False
        Me.xGridDensity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xGridDensity.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.xGridDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGridDensity.Location = New System.Drawing.Point(0, 0)
        Me.xGridDensity.Name = "xGridDensity"
        Me.xGridDensity.ReadOnly = True
        Me.xGridDensity.RowHeadersVisible = False
        Me.xGridDensity.RowTemplate.Height = 23
        Me.xGridDensity.Size = New System.Drawing.Size(154, 187)
        Me.xGridDensity.TabIndex = 32
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "mMeterHeight"
        Me.DataGridViewTextBoxColumn5.HeaderText = "位置(m)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "mDensityValue"
        Me.DataGridViewTextBoxColumn6.HeaderText = "密度"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DockContainerItem7
        '
        Me.DockContainerItem7.Control = Me.PanelDockContainerDensity
        Me.DockContainerItem7.Name = "DockContainerItem7"
        Me.DockContainerItem7.Text = "伺服密度"
        '
        'xBarMultiTem
        '
        Me.xBarMultiTem.AccessibleDescription = "DotNetBar Bar (xBarMultiTem)"
        Me.xBarMultiTem.AccessibleName = "DotNetBar Bar"
        Me.xBarMultiTem.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xBarMultiTem.CloseSingleTab = True
        Me.xBarMultiTem.Controls.Add(Me.PanelDockContainerMultiTem)
        Me.xBarMultiTem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBarMultiTem.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.xBarMultiTem.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem8})
        Me.xBarMultiTem.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xBarMultiTem.Location = New System.Drawing.Point(3, 216)
        Me.xBarMultiTem.Name = "xBarMultiTem"
        Me.xBarMultiTem.Size = New System.Drawing.Size(160, 334)
        Me.xBarMultiTem.Stretch = True
        Me.xBarMultiTem.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xBarMultiTem.TabIndex = 1
        Me.xBarMultiTem.TabStop = False
        Me.xBarMultiTem.Text = "多点温度"
        '
        'PanelDockContainerMultiTem
        '
        Me.PanelDockContainerMultiTem.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelDockContainerMultiTem.Controls.Add(Me.xGridTem)
        Me.PanelDockContainerMultiTem.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainerMultiTem.Name = "PanelDockContainerMultiTem"
        Me.PanelDockContainerMultiTem.Size = New System.Drawing.Size(154, 308)
        '
        '
        '
        Me.PanelDockContainerMultiTem.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainerMultiTem.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainerMultiTem.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainerMultiTem.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainerMultiTem.Style.GradientAngle = 90
        Me.PanelDockContainerMultiTem.TabIndex = 2
        Me.PanelDockContainerMultiTem.Text = "多点温度"
        '
        'xGridTem
        '
        Me.xGridTem.AllowUserToAddRows = False
        Me.xGridTem.AllowUserToDeleteRows = False
        Me.xGridTem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xGridTem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.xGridTem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGridTem.Location = New System.Drawing.Point(0, 0)
        Me.xGridTem.Name = "xGridTem"
        Me.xGridTem.ReadOnly = True
        Me.xGridTem.RowHeadersVisible = False
        Me.xGridTem.RowTemplate.Height = 23
        Me.xGridTem.Size = New System.Drawing.Size(154, 308)
        Me.xGridTem.TabIndex = 31
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "mInstallHeight"
        Me.DataGridViewTextBoxColumn7.HeaderText = "位置(m)"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "mValue"
        Me.DataGridViewTextBoxColumn8.HeaderText = "温度"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DockContainerItem8
        '
        Me.DockContainerItem8.Control = Me.PanelDockContainerMultiTem
        Me.DockContainerItem8.Name = "DockContainerItem8"
        Me.DockContainerItem8.Text = "多点温度"
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 742)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(1284, 0)
        Me.DockSite8.TabIndex = 7
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 32)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 710)
        Me.DockSite5.TabIndex = 4
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(1284, 32)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 710)
        Me.DockSite6.TabIndex = 5
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Controls.Add(Me.xBar1)
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 0)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(1284, 32)
        Me.DockSite7.TabIndex = 6
        Me.DockSite7.TabStop = False
        '
        'xBar1
        '
        Me.xBar1.AccessibleDescription = "Bar1 (xBar1)"
        Me.xBar1.AccessibleName = "Bar1"
        Me.xBar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xBar1.Controls.Add(Me.xTreeTank)
        Me.xBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xBar1.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.xBar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.xBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem1, Me.xButtonGaugeAccess, Me.xHand, Me.xDataConfig, Me.xChart, Me.xClose})
        Me.xBar1.Location = New System.Drawing.Point(0, 0)
        Me.xBar1.Name = "xBar1"
        Me.xBar1.SingleLineColor = System.Drawing.SystemColors.InfoText
        Me.xBar1.Size = New System.Drawing.Size(1284, 31)
        Me.xBar1.Stretch = True
        Me.xBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xBar1.TabIndex = 0
        Me.xBar1.TabStop = False
        Me.xBar1.Text = "Bar1"
        '
        'xTreeTank
        '
        Me.xTreeTank.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xTreeTank.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTreeTank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTreeTank.ButtonDropDown.Visible = True
        Me.xTreeTank.Location = New System.Drawing.Point(47, 3)
        Me.xTreeTank.Name = "xTreeTank"
        Me.xTreeTank.Size = New System.Drawing.Size(179, 23)
        Me.xTreeTank.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xTreeTank.TabIndex = 0
        '
        'LabelItem1
        '
        Me.LabelItem1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "当前罐"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.xTreeTank
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'xButtonGaugeAccess
        '
        Me.xButtonGaugeAccess.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonGaugeAccess.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xButtonGaugeAccess.Name = "xButtonGaugeAccess"
        Me.xButtonGaugeAccess.Symbol = ChrW(&HF0E4)
        Me.xButtonGaugeAccess.Text = "仪表操作"
        '
        'xHand
        '
        Me.xHand.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xHand.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xHand.Name = "xHand"
        Me.xHand.Symbol = ChrW(&HF0A6)
        Me.xHand.Text = "手工数据"
        '
        'xDataConfig
        '
        Me.xDataConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDataConfig.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xDataConfig.Name = "xDataConfig"
        Me.xDataConfig.Symbol = ChrW(&HF044)
        Me.xDataConfig.Text = "参数设置"
        '
        'xChart
        '
        Me.xChart.Name = "xChart"
        Me.xChart.OffText = "关"
        Me.xChart.OnText = "开"
        Me.xChart.Text = "趋势图"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xClose.Name = "xClose"
        Me.xClose.Symbol = ChrW(&HF05C)
        Me.xClose.Text = "关闭"
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite3.Location = New System.Drawing.Point(0, 32)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(1284, 0)
        Me.DockSite3.TabIndex = 2
        Me.DockSite3.TabStop = False
        '
        'DockContainerItem5
        '
        Me.DockContainerItem5.Name = "DockContainerItem5"
        Me.DockContainerItem5.Text = "DockContainerItem5"
        '
        'DockContainerItem11
        '
        Me.DockContainerItem11.Name = "DockContainerItem11"
        Me.DockContainerItem11.Text = "DockContainerItem11"
        '
        'DockContainerItem10
        '
        Me.DockContainerItem10.Name = "DockContainerItem10"
        Me.DockContainerItem10.Text = "DockContainerItem10"
        '
        'DockContainerItem4
        '
        Me.DockContainerItem4.Name = "DockContainerItem4"
        Me.DockContainerItem4.Text = "DockContainerItem4"
        '
        'DockContainerItem2
        '
        Me.DockContainerItem2.Name = "DockContainerItem2"
        Me.DockContainerItem2.Text = "DockContainerItem2"
        '
        'PanelDockContainer6
        '
        Me.PanelDockContainer6.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainer6.Name = "PanelDockContainer6"
        Me.PanelDockContainer6.Size = New System.Drawing.Size(210, 339)
        '
        '
        '
        Me.PanelDockContainer6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDockContainer6.Style.GradientAngle = 90
        Me.PanelDockContainer6.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "mInstallHeight"
        Me.DataGridViewTextBoxColumn1.HeaderText = "位置(m)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 85
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "mValue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "温度"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DockContainerItem6
        '
        Me.DockContainerItem6.Control = Me.PanelDockContainer6
        Me.DockContainerItem6.Name = "DockContainerItem6"
        Me.DockContainerItem6.Text = "DockContainerItem6"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(272, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(180, 27)
        Me.ComboBox1.TabIndex = 71
        '
        'Bar7
        '
        Me.Bar7.AccessibleDescription = "DotNetBar Bar (Bar7)"
        Me.Bar7.AccessibleName = "DotNetBar Bar"
        Me.Bar7.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar7.AutoSyncBarCaption = True
        Me.Bar7.CloseSingleTab = True
        Me.Bar7.Controls.Add(Me.PanelDockContainer6)
        Me.Bar7.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.Bar7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Bar7.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.Bar7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem6})
        Me.Bar7.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar7.Location = New System.Drawing.Point(3, 271)
        Me.Bar7.Name = "Bar7"
        Me.Bar7.Size = New System.Drawing.Size(216, 365)
        Me.Bar7.Stretch = True
        Me.Bar7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Bar7.TabIndex = 1
        Me.Bar7.TabStop = False
        Me.Bar7.Text = "DockContainerItem6"
        '
        'xTimerChart
        '
        Me.xTimerChart.Interval = 1000
        Me.xTimerChart.Tag = "定时刷新图表"
        '
        'FMSingleTankView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 742)
        Me.Controls.Add(Me.DockSite9)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.xDockSiteChart)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite8)
        Me.DoubleBuffered = True
        Me.Name = "FMSingleTankView"
        Me.Text = "单罐图"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.xDockSiteChart.ResumeLayout(False)
        CType(Me.xBarChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBarChart.ResumeLayout(False)
        Me.PanelDockContainer3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TankDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChartLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDockContainer2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.xChartUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DockSite9.ResumeLayout(False)
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar3.ResumeLayout(False)
        Me.DockSite1.ResumeLayout(False)
        CType(Me.xBarLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBarLeft.ResumeLayout(False)
        Me.xPanelDockContainer1.ResumeLayout(False)
        Me.xGroupPanelUserInfo.ResumeLayout(False)
        Me.DockSite2.ResumeLayout(False)
        CType(Me.xBarServoDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBarServoDensity.ResumeLayout(False)
        Me.PanelDockContainerDensity.ResumeLayout(False)
        CType(Me.xGridDensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBarMultiTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBarMultiTem.ResumeLayout(False)
        Me.PanelDockContainerMultiTem.ResumeLayout(False)
        CType(Me.xGridTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockSite7.ResumeLayout(False)
        CType(Me.xBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBar1.ResumeLayout(False)
        CType(Me.Bar7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents xDockSiteChart As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
    Friend WithEvents xBar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents PanelDockContainer3 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents xDockContainerItemBaseChart As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockContainerItem4 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xBarLeft As DevComponents.DotNetBar.Bar
    Friend WithEvents xPanelDockContainer1 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockContainerItem5 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockContainerItem2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer6 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem6 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xButtonGaugeAccess As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDataConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Bar7 As DevComponents.DotNetBar.Bar
    Friend WithEvents xBarServoDensity As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainerDensity As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem7 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xBarMultiTem As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainerMultiTem As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem8 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xGridDensity As System.Windows.Forms.DataGridView
    Friend WithEvents xGridTem As System.Windows.Forms.DataGridView
    Friend WithEvents DockSite9 As DevComponents.DotNetBar.DockSite
    Friend WithEvents Bar3 As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainer4 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem9 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockContainerItem11 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xBarChart As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem10 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xBigTankView1 As UCBigTank
    Friend WithEvents TankDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xTreeTank As DevComponents.DotNetBar.Controls.ComboTree
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xTimerChart As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xChartTem As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents xChartLevel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PanelDockContainer2 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents xDockContainerItemUserChart As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xChartUser As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xCmbDataField As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xChart As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xTankStatusView1 As UCTankStatusView
    Friend WithEvents xGroupPanelUserInfo As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xEntityOuterExtend As UCEntityOuterExtend
    Friend WithEvents xHand As DevComponents.DotNetBar.ButtonItem

End Class
