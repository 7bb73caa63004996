<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMDensity8TemperatureView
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim HorizontalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation1 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation2 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation3 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation3 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim VerticalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation4 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim VerticalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation5 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(20.0R, 200.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(30.0R, 230.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(25.0R, 400.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(30.0R, 500.0R)
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim HorizontalLineAnnotation4 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation6 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation5 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation7 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation6 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim TextAnnotation8 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(20.0R, 200.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(30.0R, 230.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(25.0R, 400.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(30.0R, 500.0R)
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xDensityMax = New DevComponents.Editors.DoubleInput()
        Me.xLabDensityMax = New DevComponents.DotNetBar.LabelX()
        Me.xDensityMin = New DevComponents.Editors.DoubleInput()
        Me.xLabDensityMin = New DevComponents.DotNetBar.LabelX()
        Me.xDensityRangeManual = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xChartDensity = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xChartTem = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xTemMin = New DevComponents.Editors.DoubleInput()
        Me.xLabTemMax = New DevComponents.DotNetBar.LabelX()
        Me.xTemMax = New DevComponents.Editors.DoubleInput()
        Me.xLabTemMin = New DevComponents.DotNetBar.LabelX()
        Me.xTemRangeManual = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xTabItemChart = New DevComponents.DotNetBar.SuperTabItem()
        Me.xTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.xPanelMultiDensity = New DevComponents.DotNetBar.PanelEx()
        Me.xPanelMultiTem = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx8 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.xTabItemTable = New DevComponents.DotNetBar.SuperTabItem()
        Me.xProperty = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xLabTank = New DevComponents.DotNetBar.LabelItem()
        Me.ComboBoxItem1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.MonthCalendarItem1 = New DevComponents.Editors.DateTimeAdv.MonthCalendarItem()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.LTDProfilePointsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xTankTree = New DalnoLix.TankMonitor.UCTankTree()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        CType(Me.xDensityMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDensityMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChartDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.xTemMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTemMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xTabControlPanel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.xProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        CType(Me.LTDProfilePointsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SuperTabControl1
        '
        '
        '
        '
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.xTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(905, 606)
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 2
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTabItemChart, Me.xTabItemTable})
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTabControlPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(905, 580)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.xTabItemChart
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelEx3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xChartDensity, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xChartTem, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelEx2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(905, 580)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.Label4)
        Me.PanelEx3.Controls.Add(Me.Label3)
        Me.PanelEx3.Controls.Add(Me.xDensityMax)
        Me.PanelEx3.Controls.Add(Me.xLabDensityMax)
        Me.PanelEx3.Controls.Add(Me.xDensityMin)
        Me.PanelEx3.Controls.Add(Me.xLabDensityMin)
        Me.PanelEx3.Controls.Add(Me.xDensityRangeManual)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(455, 463)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(447, 114)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(315, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "kg/m3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(315, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "kg/m3"
        '
        'xDensityMax
        '
        '
        '
        '
        Me.xDensityMax.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xDensityMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDensityMax.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xDensityMax.Enabled = False
        Me.xDensityMax.Increment = 1.0R
        Me.xDensityMax.Location = New System.Drawing.Point(195, 71)
        Me.xDensityMax.Name = "xDensityMax"
        Me.xDensityMax.ShowUpDown = True
        Me.xDensityMax.Size = New System.Drawing.Size(114, 21)
        Me.xDensityMax.TabIndex = 4
        '
        'xLabDensityMax
        '
        '
        '
        '
        Me.xLabDensityMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabDensityMax.Enabled = False
        Me.xLabDensityMax.Location = New System.Drawing.Point(115, 72)
        Me.xLabDensityMax.Name = "xLabDensityMax"
        Me.xLabDensityMax.Size = New System.Drawing.Size(71, 23)
        Me.xLabDensityMax.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLabDensityMax.TabIndex = 3
        Me.xLabDensityMax.Text = "最大值"
        '
        'xDensityMin
        '
        '
        '
        '
        Me.xDensityMin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xDensityMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDensityMin.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xDensityMin.Enabled = False
        Me.xDensityMin.Increment = 1.0R
        Me.xDensityMin.Location = New System.Drawing.Point(195, 44)
        Me.xDensityMin.Name = "xDensityMin"
        Me.xDensityMin.ShowUpDown = True
        Me.xDensityMin.Size = New System.Drawing.Size(114, 21)
        Me.xDensityMin.TabIndex = 2
        '
        'xLabDensityMin
        '
        '
        '
        '
        Me.xLabDensityMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabDensityMin.Enabled = False
        Me.xLabDensityMin.Location = New System.Drawing.Point(115, 45)
        Me.xLabDensityMin.Name = "xLabDensityMin"
        Me.xLabDensityMin.Size = New System.Drawing.Size(71, 23)
        Me.xLabDensityMin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLabDensityMin.TabIndex = 1
        Me.xLabDensityMin.Text = "最小值"
        '
        'xDensityRangeManual
        '
        '
        '
        '
        Me.xDensityRangeManual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDensityRangeManual.Location = New System.Drawing.Point(109, 15)
        Me.xDensityRangeManual.Name = "xDensityRangeManual"
        Me.xDensityRangeManual.Size = New System.Drawing.Size(262, 17)
        Me.xDensityRangeManual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xDensityRangeManual.TabIndex = 0
        Me.xDensityRangeManual.Text = "手动调节密度最大值和最小值"
        '
        'xChartDensity
        '
        HorizontalLineAnnotation1.IsInfinitive = True
        HorizontalLineAnnotation1.LineColor = System.Drawing.Color.Maroon
        HorizontalLineAnnotation1.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        HorizontalLineAnnotation1.Name = "xMaxLine"
        HorizontalLineAnnotation1.Visible = False
        HorizontalLineAnnotation1.Y = 450.0R
        HorizontalLineAnnotation1.YAxisName = "ChartArea1\rY"
        TextAnnotation1.ForeColor = System.Drawing.Color.Maroon
        TextAnnotation1.Name = "xMaxText"
        TextAnnotation1.Text = "最大操作位置"
        TextAnnotation1.Visible = False
        TextAnnotation1.Y = 450.0R
        TextAnnotation1.YAxisName = "ChartArea1\rY"
        HorizontalLineAnnotation2.IsInfinitive = True
        HorizontalLineAnnotation2.LineColor = System.Drawing.Color.Maroon
        HorizontalLineAnnotation2.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        HorizontalLineAnnotation2.Name = "xMinLine"
        HorizontalLineAnnotation2.Visible = False
        HorizontalLineAnnotation2.Y = 120.0R
        HorizontalLineAnnotation2.YAxisName = "ChartArea1\rY"
        TextAnnotation2.ForeColor = System.Drawing.Color.Maroon
        TextAnnotation2.Name = "xMinText"
        TextAnnotation2.Text = "最小操作位置"
        TextAnnotation2.Visible = False
        TextAnnotation2.Y = 150.0R
        TextAnnotation2.YAxisName = "ChartArea1\rY"
        HorizontalLineAnnotation3.IsInfinitive = True
        HorizontalLineAnnotation3.LineColor = System.Drawing.Color.Green
        HorizontalLineAnnotation3.LineWidth = 2
        HorizontalLineAnnotation3.Name = "xLevelLine"
        HorizontalLineAnnotation3.Visible = False
        HorizontalLineAnnotation3.Y = 320.0R
        HorizontalLineAnnotation3.YAxisName = "ChartArea1\rY"
        TextAnnotation3.ForeColor = System.Drawing.Color.Green
        TextAnnotation3.Name = "xLevelText"
        TextAnnotation3.Text = "产品液位"
        TextAnnotation3.Visible = False
        TextAnnotation3.Y = 320.0R
        TextAnnotation3.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation1.AnchorX = 23.0R
        VerticalLineAnnotation1.AnchorY = 0.0R
        VerticalLineAnnotation1.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation1.EndCap = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.Arrow
        VerticalLineAnnotation1.Height = 600.0R
        VerticalLineAnnotation1.IsSizeAlwaysRelative = False
        VerticalLineAnnotation1.LineColor = System.Drawing.Color.DarkGreen
        VerticalLineAnnotation1.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        VerticalLineAnnotation1.LineWidth = 2
        VerticalLineAnnotation1.Name = "xVLineHIMS"
        VerticalLineAnnotation1.StartCap = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.Round
        VerticalLineAnnotation1.YAxisName = "ChartArea1\rY"
        TextAnnotation4.AnchorAlignment = System.Drawing.ContentAlignment.MiddleCenter
        TextAnnotation4.AnchorX = 23.0R
        TextAnnotation4.AnchorY = 10.0R
        TextAnnotation4.AxisXName = "ChartArea1\rX"
        TextAnnotation4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        TextAnnotation4.ForeColor = System.Drawing.Color.DarkGreen
        TextAnnotation4.IsSizeAlwaysRelative = False
        TextAnnotation4.Name = "xTextHIMS"
        TextAnnotation4.Text = "HIMS密度"
        TextAnnotation4.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation2.AnchorX = 28.0R
        VerticalLineAnnotation2.AnchorY = 0.0R
        VerticalLineAnnotation2.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation2.EndCap = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.Arrow
        VerticalLineAnnotation2.Height = 600.0R
        VerticalLineAnnotation2.IsSizeAlwaysRelative = False
        VerticalLineAnnotation2.LineColor = System.Drawing.Color.MediumBlue
        VerticalLineAnnotation2.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        VerticalLineAnnotation2.LineWidth = 2
        VerticalLineAnnotation2.Name = "xVLineServo"
        VerticalLineAnnotation2.StartCap = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.Round
        VerticalLineAnnotation2.YAxisName = "ChartArea1\rY"
        TextAnnotation5.AnchorAlignment = System.Drawing.ContentAlignment.MiddleCenter
        TextAnnotation5.AnchorX = 28.0R
        TextAnnotation5.AnchorY = 10.0R
        TextAnnotation5.AxisXName = "ChartArea1\rX"
        TextAnnotation5.ForeColor = System.Drawing.Color.MediumBlue
        TextAnnotation5.IsSizeAlwaysRelative = False
        TextAnnotation5.Name = "xTextServo"
        TextAnnotation5.Text = "伺服密度"
        TextAnnotation5.YAxisName = "ChartArea1\rY"
        Me.xChartDensity.Annotations.Add(HorizontalLineAnnotation1)
        Me.xChartDensity.Annotations.Add(TextAnnotation1)
        Me.xChartDensity.Annotations.Add(HorizontalLineAnnotation2)
        Me.xChartDensity.Annotations.Add(TextAnnotation2)
        Me.xChartDensity.Annotations.Add(HorizontalLineAnnotation3)
        Me.xChartDensity.Annotations.Add(TextAnnotation3)
        Me.xChartDensity.Annotations.Add(VerticalLineAnnotation1)
        Me.xChartDensity.Annotations.Add(TextAnnotation4)
        Me.xChartDensity.Annotations.Add(VerticalLineAnnotation2)
        Me.xChartDensity.Annotations.Add(TextAnnotation5)
        ChartArea1.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MinorTickMark.Enabled = True
        ChartArea1.AxisY.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer))
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        ChartArea1.BackSecondaryColor = System.Drawing.Color.White
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowOffset = 3
        Me.xChartDensity.ChartAreas.Add(ChartArea1)
        Me.xChartDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.BorderColor = System.Drawing.Color.SlateGray
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Enabled = False
        Legend1.IsDockedInsideChartArea = False
        Legend1.Name = "Legend1"
        Legend1.TitleAlignment = System.Drawing.StringAlignment.Far
        Me.xChartDensity.Legends.Add(Legend1)
        Me.xChartDensity.Location = New System.Drawing.Point(455, 3)
        Me.xChartDensity.Name = "xChartDensity"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        DataPoint1.IsValueShownAsLabel = True
        DataPoint1.MarkerBorderColor = System.Drawing.Color.Maroon
        DataPoint1.MarkerBorderWidth = 1
        DataPoint1.MarkerColor = System.Drawing.Color.Yellow
        DataPoint1.MarkerSize = 5
        DataPoint1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint2.IsValueShownAsLabel = True
        DataPoint2.MarkerBorderColor = System.Drawing.Color.Red
        DataPoint2.MarkerBorderWidth = 2
        DataPoint2.MarkerColor = System.Drawing.Color.Yellow
        DataPoint2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint3.IsValueShownAsLabel = True
        DataPoint3.MarkerBorderColor = System.Drawing.Color.Red
        DataPoint3.MarkerBorderWidth = 2
        DataPoint3.MarkerColor = System.Drawing.Color.Yellow
        DataPoint3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint4.MarkerBorderColor = System.Drawing.Color.Black
        DataPoint4.MarkerColor = System.Drawing.Color.Yellow
        DataPoint4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.xChartDensity.Series.Add(Series1)
        Me.xChartDensity.Size = New System.Drawing.Size(447, 454)
        Me.xChartDensity.TabIndex = 1
        Me.xChartDensity.Text = "xChartDensity"
        Title1.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title1.BorderColor = System.Drawing.Color.Gray
        Title1.BorderWidth = 0
        Title1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title1.Name = "xTitleY"
        Title1.Text = "液位高度"
        Title1.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Title2.Alignment = System.Drawing.ContentAlignment.BottomRight
        Title2.BorderWidth = 0
        Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title2.Name = "xTitleX"
        Title2.Text = "密度 kg/m3"
        Title3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Title3.BorderColor = System.Drawing.Color.White
        Title3.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!)
        Title3.ForeColor = System.Drawing.Color.DarkGreen
        Title3.Name = "xTitleHims"
        Title3.Text = "HIMS密度:"
        Title3.Visible = False
        Me.xChartDensity.Titles.Add(Title1)
        Me.xChartDensity.Titles.Add(Title2)
        Me.xChartDensity.Titles.Add(Title3)
        '
        'xChartTem
        '
        HorizontalLineAnnotation4.IsInfinitive = True
        HorizontalLineAnnotation4.LineColor = System.Drawing.Color.Maroon
        HorizontalLineAnnotation4.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        HorizontalLineAnnotation4.Name = "xMaxLine"
        HorizontalLineAnnotation4.Visible = False
        HorizontalLineAnnotation4.Y = 450.0R
        HorizontalLineAnnotation4.YAxisName = "ChartArea1\rY"
        TextAnnotation6.ForeColor = System.Drawing.Color.Maroon
        TextAnnotation6.Name = "xMaxText"
        TextAnnotation6.Text = "最大操作位置"
        TextAnnotation6.Visible = False
        TextAnnotation6.Y = 450.0R
        TextAnnotation6.YAxisName = "ChartArea1\rY"
        HorizontalLineAnnotation5.IsInfinitive = True
        HorizontalLineAnnotation5.LineColor = System.Drawing.Color.Maroon
        HorizontalLineAnnotation5.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        HorizontalLineAnnotation5.Name = "xMinLine"
        HorizontalLineAnnotation5.Visible = False
        HorizontalLineAnnotation5.Y = 120.0R
        HorizontalLineAnnotation5.YAxisName = "ChartArea1\rY"
        TextAnnotation7.ForeColor = System.Drawing.Color.Maroon
        TextAnnotation7.Name = "xMinText"
        TextAnnotation7.Text = "最小操作位置"
        TextAnnotation7.Visible = False
        TextAnnotation7.Y = 150.0R
        TextAnnotation7.YAxisName = "ChartArea1\rY"
        HorizontalLineAnnotation6.IsInfinitive = True
        HorizontalLineAnnotation6.LineColor = System.Drawing.Color.Green
        HorizontalLineAnnotation6.LineWidth = 2
        HorizontalLineAnnotation6.Name = "xLevelLine"
        HorizontalLineAnnotation6.Visible = False
        HorizontalLineAnnotation6.Y = 320.0R
        HorizontalLineAnnotation6.YAxisName = "ChartArea1\rY"
        TextAnnotation8.ForeColor = System.Drawing.Color.Green
        TextAnnotation8.Name = "xLevelText"
        TextAnnotation8.Text = "产品液位"
        TextAnnotation8.Visible = False
        TextAnnotation8.Y = 320.0R
        TextAnnotation8.YAxisName = "ChartArea1\rY"
        Me.xChartTem.Annotations.Add(HorizontalLineAnnotation4)
        Me.xChartTem.Annotations.Add(TextAnnotation6)
        Me.xChartTem.Annotations.Add(HorizontalLineAnnotation5)
        Me.xChartTem.Annotations.Add(TextAnnotation7)
        Me.xChartTem.Annotations.Add(HorizontalLineAnnotation6)
        Me.xChartTem.Annotations.Add(TextAnnotation8)
        ChartArea2.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea2.AxisX.MinorTickMark.Enabled = True
        ChartArea2.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea2.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.MinorTickMark.Enabled = True
        ChartArea2.AxisY.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer))
        ChartArea2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        ChartArea2.BackSecondaryColor = System.Drawing.Color.White
        ChartArea2.Name = "ChartArea1"
        ChartArea2.ShadowOffset = 3
        Me.xChartTem.ChartAreas.Add(ChartArea2)
        Me.xChartTem.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.BorderColor = System.Drawing.Color.SlateGray
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Legend2.TitleAlignment = System.Drawing.StringAlignment.Far
        Me.xChartTem.Legends.Add(Legend2)
        Me.xChartTem.Location = New System.Drawing.Point(3, 3)
        Me.xChartTem.Name = "xChartTem"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        DataPoint5.IsValueShownAsLabel = True
        DataPoint5.MarkerBorderColor = System.Drawing.Color.Maroon
        DataPoint5.MarkerBorderWidth = 1
        DataPoint5.MarkerColor = System.Drawing.Color.Yellow
        DataPoint5.MarkerSize = 5
        DataPoint5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint6.IsValueShownAsLabel = True
        DataPoint6.MarkerBorderColor = System.Drawing.Color.Red
        DataPoint6.MarkerBorderWidth = 2
        DataPoint6.MarkerColor = System.Drawing.Color.Yellow
        DataPoint6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint7.IsValueShownAsLabel = True
        DataPoint7.MarkerBorderColor = System.Drawing.Color.Red
        DataPoint7.MarkerBorderWidth = 2
        DataPoint7.MarkerColor = System.Drawing.Color.Yellow
        DataPoint7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        DataPoint8.MarkerBorderColor = System.Drawing.Color.Black
        DataPoint8.MarkerColor = System.Drawing.Color.Yellow
        DataPoint8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Points.Add(DataPoint5)
        Series2.Points.Add(DataPoint6)
        Series2.Points.Add(DataPoint7)
        Series2.Points.Add(DataPoint8)
        Series2.XValueMember = "fTem"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series2.YValueMembers = "fLevel"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.xChartTem.Series.Add(Series2)
        Me.xChartTem.Size = New System.Drawing.Size(446, 454)
        Me.xChartTem.TabIndex = 0
        Me.xChartTem.Text = "Chart1"
        Title4.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title4.BorderColor = System.Drawing.Color.Gray
        Title4.BorderWidth = 0
        Title4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title4.Name = "xTitleY"
        Title4.Text = "索引顺序"
        Title4.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Title5.Alignment = System.Drawing.ContentAlignment.BottomRight
        Title5.BorderWidth = 0
        Title5.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title5.Name = "xTitleX"
        Title5.Text = "温度 ℃"
        Me.xChartTem.Titles.Add(Title4)
        Me.xChartTem.Titles.Add(Title5)
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.Label2)
        Me.PanelEx2.Controls.Add(Me.Label1)
        Me.PanelEx2.Controls.Add(Me.xTemMin)
        Me.PanelEx2.Controls.Add(Me.xLabTemMax)
        Me.PanelEx2.Controls.Add(Me.xTemMax)
        Me.PanelEx2.Controls.Add(Me.xLabTemMin)
        Me.PanelEx2.Controls.Add(Me.xTemRangeManual)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(3, 463)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(446, 114)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(296, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "℃"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(296, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "℃"
        '
        'xTemMin
        '
        '
        '
        '
        Me.xTemMin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTemMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTemMin.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTemMin.Enabled = False
        Me.xTemMin.Increment = 1.0R
        Me.xTemMin.Location = New System.Drawing.Point(192, 45)
        Me.xTemMin.Name = "xTemMin"
        Me.xTemMin.ShowUpDown = True
        Me.xTemMin.Size = New System.Drawing.Size(98, 21)
        Me.xTemMin.TabIndex = 4
        '
        'xLabTemMax
        '
        '
        '
        '
        Me.xLabTemMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabTemMax.Enabled = False
        Me.xLabTemMax.Location = New System.Drawing.Point(115, 72)
        Me.xLabTemMax.Name = "xLabTemMax"
        Me.xLabTemMax.Size = New System.Drawing.Size(71, 23)
        Me.xLabTemMax.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLabTemMax.TabIndex = 3
        Me.xLabTemMax.Text = "最大值"
        '
        'xTemMax
        '
        '
        '
        '
        Me.xTemMax.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTemMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTemMax.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTemMax.Enabled = False
        Me.xTemMax.Increment = 1.0R
        Me.xTemMax.Location = New System.Drawing.Point(192, 72)
        Me.xTemMax.Name = "xTemMax"
        Me.xTemMax.ShowUpDown = True
        Me.xTemMax.Size = New System.Drawing.Size(98, 21)
        Me.xTemMax.TabIndex = 2
        '
        'xLabTemMin
        '
        '
        '
        '
        Me.xLabTemMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabTemMin.Enabled = False
        Me.xLabTemMin.Location = New System.Drawing.Point(115, 45)
        Me.xLabTemMin.Name = "xLabTemMin"
        Me.xLabTemMin.Size = New System.Drawing.Size(71, 23)
        Me.xLabTemMin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLabTemMin.TabIndex = 1
        Me.xLabTemMin.Text = "最小值"
        '
        'xTemRangeManual
        '
        '
        '
        '
        Me.xTemRangeManual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTemRangeManual.Location = New System.Drawing.Point(109, 15)
        Me.xTemRangeManual.Name = "xTemRangeManual"
        Me.xTemRangeManual.Size = New System.Drawing.Size(262, 17)
        Me.xTemRangeManual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTemRangeManual.TabIndex = 0
        Me.xTemRangeManual.Text = "手动调节温度最大值和最小值"
        '
        'xTabItemChart
        '
        Me.xTabItemChart.AttachedControl = Me.SuperTabControlPanel1
        Me.xTabItemChart.GlobalItem = False
        Me.xTabItemChart.Name = "xTabItemChart"
        Me.xTabItemChart.Text = "图形显示"
        '
        'xTabControlPanel2
        '
        Me.xTabControlPanel2.AutoScroll = True
        Me.xTabControlPanel2.AutoSize = True
        Me.xTabControlPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTabControlPanel2.Controls.Add(Me.TableLayoutPanel2)
        Me.xTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.xTabControlPanel2.Name = "xTabControlPanel2"
        Me.xTabControlPanel2.Size = New System.Drawing.Size(905, 580)
        Me.xTabControlPanel2.TabIndex = 0
        Me.xTabControlPanel2.TabItem = Me.xTabItemTable
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.xPanelMultiDensity, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.xPanelMultiTem, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelEx8, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelEx7, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(905, 580)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'xPanelMultiDensity
        '
        Me.xPanelMultiDensity.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelMultiDensity.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelMultiDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelMultiDensity.Location = New System.Drawing.Point(455, 33)
        Me.xPanelMultiDensity.Name = "xPanelMultiDensity"
        Me.xPanelMultiDensity.Size = New System.Drawing.Size(447, 570)
        Me.xPanelMultiDensity.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelMultiDensity.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelMultiDensity.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelMultiDensity.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelMultiDensity.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelMultiDensity.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelMultiDensity.Style.GradientAngle = 90
        Me.xPanelMultiDensity.TabIndex = 3
        Me.xPanelMultiDensity.Text = "多点密度"
        '
        'xPanelMultiTem
        '
        Me.xPanelMultiTem.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelMultiTem.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelMultiTem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelMultiTem.Location = New System.Drawing.Point(3, 33)
        Me.xPanelMultiTem.Name = "xPanelMultiTem"
        Me.xPanelMultiTem.Size = New System.Drawing.Size(446, 570)
        Me.xPanelMultiTem.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelMultiTem.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelMultiTem.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelMultiTem.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelMultiTem.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelMultiTem.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelMultiTem.Style.GradientAngle = 90
        Me.xPanelMultiTem.TabIndex = 2
        Me.xPanelMultiTem.Text = "多点温度"
        '
        'PanelEx8
        '
        Me.PanelEx8.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx8.Location = New System.Drawing.Point(455, 3)
        Me.PanelEx8.Name = "PanelEx8"
        Me.PanelEx8.Size = New System.Drawing.Size(447, 24)
        Me.PanelEx8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx8.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx8.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx8.Style.GradientAngle = 90
        Me.PanelEx8.TabIndex = 1
        Me.PanelEx8.Text = "多点密度"
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx7.Location = New System.Drawing.Point(3, 3)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(446, 24)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx7.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 0
        Me.PanelEx7.Text = "多点温度"
        '
        'xTabItemTable
        '
        Me.xTabItemTable.AttachedControl = Me.xTabControlPanel2
        Me.xTabItemTable.GlobalItem = False
        Me.xTabItemTable.Name = "xTabItemTable"
        Me.xTabItemTable.Text = "表格显示"
        '
        'xProperty
        '
        Me.xProperty.Dock = System.Windows.Forms.DockStyle.Right
        Me.xProperty.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.xProperty.Location = New System.Drawing.Point(1133, 0)
        Me.xProperty.Name = "xProperty"
        Me.xProperty.Size = New System.Drawing.Size(237, 606)
        Me.xProperty.TabIndex = 3
        Me.xProperty.Text = "AdvPropertyGrid1"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.SuperTabControl1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(228, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(905, 606)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 4
        Me.PanelEx1.Text = "PanelEx1"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLabTank, Me.ComboBoxItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLabTank
        '
        Me.xLabTank.Name = "xLabTank"
        Me.xLabTank.Text = "请选择罐"
        '
        'ComboBoxItem1
        '
        Me.ComboBoxItem1.ComboWidth = 120
        Me.ComboBoxItem1.DropDownHeight = 106
        Me.ComboBoxItem1.ItemHeight = 16
        Me.ComboBoxItem1.Name = "ComboBoxItem1"
        Me.ComboBoxItem1.Text = "ComboBoxItem1"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.MonthCalendarItem1})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "LabelItem1"
        '
        'MonthCalendarItem1
        '
        Me.MonthCalendarItem1.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.MonthCalendarItem1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MonthCalendarItem1.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MonthCalendarItem1.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.MonthCalendarItem1.MarkedDates = New Date(-1) {}
        Me.MonthCalendarItem1.MonthlyMarkedDates = New Date(-1) {}
        Me.MonthCalendarItem1.Name = "MonthCalendarItem1"
        Me.MonthCalendarItem1.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MonthCalendarItem1.Text = "MonthCalendarItem1"
        Me.MonthCalendarItem1.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.xTankTree)
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx4.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(228, 606)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 6
        '
        'LTDProfilePointsBindingSource
        '
        Me.LTDProfilePointsBindingSource.DataSource = GetType(DalnoLix.Entity.LTDProfilePoint)
        '
        'xTankTree
        '
        Me.xTankTree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xTankTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTankTree.Location = New System.Drawing.Point(0, 0)
        Me.xTankTree.mHalt = False
        Me.xTankTree.mLoaded = False
        Me.xTankTree.Name = "xTankTree"
        Me.xTankTree.Size = New System.Drawing.Size(228, 606)
        Me.xTankTree.TabIndex = 0
        '
        'FMDensity8TemperatureView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 606)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.xProperty)
        Me.Controls.Add(Me.PanelEx4)
        Me.DoubleBuffered = True
        Me.Name = "FMDensity8TemperatureView"
        Me.Text = "伺服密度和多点温度"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControl1.PerformLayout()
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx3.PerformLayout()
        CType(Me.xDensityMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDensityMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChartDensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.xTemMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTemMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xTabControlPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.xProperty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        CType(Me.LTDProfilePointsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents xTabItemChart As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents xProperty As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xChartTem As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents LTDProfilePointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xLabTank As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ComboBoxItem1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents MonthCalendarItem1 As DevComponents.Editors.DateTimeAdv.MonthCalendarItem
    Friend WithEvents xChartDensity As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xTemMin As DevComponents.Editors.DoubleInput
    Friend WithEvents xLabTemMax As DevComponents.DotNetBar.LabelX
    Friend WithEvents xTemMax As DevComponents.Editors.DoubleInput
    Friend WithEvents xLabTemMin As DevComponents.DotNetBar.LabelX
    Friend WithEvents xTemRangeManual As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xDensityMax As DevComponents.Editors.DoubleInput
    Friend WithEvents xLabDensityMax As DevComponents.DotNetBar.LabelX
    Friend WithEvents xDensityMin As DevComponents.Editors.DoubleInput
    Friend WithEvents xLabDensityMin As DevComponents.DotNetBar.LabelX
    Friend WithEvents xDensityRangeManual As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents xTabItemTable As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelEx8 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xPanelMultiDensity As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xPanelMultiTem As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xTankTree As DalnoLix.TankMonitor.UCTankTree

End Class
