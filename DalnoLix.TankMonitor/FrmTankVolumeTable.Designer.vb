<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankVolumeTable
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTankVolumeTable))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.NavigationPane3 = New DevComponents.DotNetBar.NavigationPane()
        Me.NavigationPanePanel5 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xDataGridViewP = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xTable2 = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPanePanel6 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xChartView2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.BaseTankHBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xChartBtn2 = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane()
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xDataGridViewH = New System.Windows.Forms.DataGridView()
        Me.xColumnVolumnHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnVolumeValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xTable = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.xChartView1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xChartBtn1 = New DevComponents.DotNetBar.ButtonItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBtnClearH = New DevComponents.DotNetBar.ButtonItem()
        Me.xBtnClearP = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.xImportFromEntisC = New DevComponents.DotNetBar.ButtonItem()
        Me.xExport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOK = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xBackgroundWorkerSave = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.NavigationPane3.SuspendLayout()
        Me.NavigationPanePanel5.SuspendLayout()
        CType(Me.xDataGridViewP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanePanel6.SuspendLayout()
        CType(Me.xChartView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel1.SuspendLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanePanel2.SuspendLayout()
        CType(Me.xChartView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "TVolume.ini"
        Me.OpenFileDialog1.Filter = "文本文件(*.txt)|*.txt|ini 文件(*.ini)|*.ini|DAT文件(*.dat)|*.dat|所有文件(*.*)|*.*"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.NavigationPane3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NavigationPane1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.056027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 96.94397!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(672, 589)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'NavigationPane3
        '
        Me.NavigationPane3.ConfigureAddRemoveVisible = False
        Me.NavigationPane3.ConfigureItemVisible = False
        Me.NavigationPane3.ConfigureNavOptionsVisible = False
        Me.NavigationPane3.ConfigureShowHideVisible = False
        Me.NavigationPane3.Controls.Add(Me.NavigationPanePanel5)
        Me.NavigationPane3.Controls.Add(Me.NavigationPanePanel6)
        Me.NavigationPane3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPane3.ItemPaddingBottom = 2
        Me.NavigationPane3.ItemPaddingTop = 2
        Me.NavigationPane3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTable2, Me.xChartBtn2})
        Me.NavigationPane3.Location = New System.Drawing.Point(345, 20)
        Me.NavigationPane3.Name = "NavigationPane3"
        Me.NavigationPane3.NavigationBarHeight = 39
        Me.NavigationPane3.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane3.Size = New System.Drawing.Size(324, 566)
        Me.NavigationPane3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPane3.TabIndex = 11
        '
        '
        '
        Me.NavigationPane3.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane3.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane3.TitlePanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane3.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane3.TitlePanel.Name = "panelTitle"
        Me.NavigationPane3.TitlePanel.Size = New System.Drawing.Size(322, 24)
        '
        '
        '
        Me.NavigationPane3.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane3.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPane3.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane3.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane3.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane3.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane3.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane3.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane3.TitlePanel.TabIndex = 0
        Me.NavigationPane3.TitlePanel.Text = "表格"
        '
        'NavigationPanePanel5
        '
        Me.NavigationPanePanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel5.Controls.Add(Me.xDataGridViewP)
        Me.NavigationPanePanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel5.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel5.Name = "NavigationPanePanel5"
        Me.NavigationPanePanel5.ParentItem = Me.xTable2
        Me.NavigationPanePanel5.Size = New System.Drawing.Size(322, 501)
        '
        '
        '
        Me.NavigationPanePanel5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel5.Style.GradientAngle = 90
        Me.NavigationPanePanel5.TabIndex = 2
        '
        'xDataGridViewP
        '
        Me.xDataGridViewP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.xDataGridViewP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewP.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewP.Name = "xDataGridViewP"
        Me.xDataGridViewP.RowTemplate.Height = 23
        Me.xDataGridViewP.Size = New System.Drawing.Size(322, 501)
        Me.xDataGridViewP.TabIndex = 8
        Me.xDataGridViewP.VirtualMode = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 45.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "高度(mm)"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 55.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "体积(m3)"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'xTable2
        '
        Me.xTable2.Checked = True
        Me.xTable2.Image = CType(resources.GetObject("xTable2.Image"), System.Drawing.Image)
        Me.xTable2.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xTable2.Name = "xTable2"
        Me.xTable2.OptionGroup = "navBar"
        Me.xTable2.Symbol = ChrW(&HF00B)
        Me.xTable2.Text = "表格"
        '
        'NavigationPanePanel6
        '
        Me.NavigationPanePanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel6.Controls.Add(Me.xChartView2)
        Me.NavigationPanePanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel6.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel6.Name = "NavigationPanePanel6"
        Me.NavigationPanePanel6.ParentItem = Me.xChartBtn2
        Me.NavigationPanePanel6.Size = New System.Drawing.Size(322, 525)
        '
        '
        '
        Me.NavigationPanePanel6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel6.Style.GradientAngle = 90
        Me.NavigationPanePanel6.TabIndex = 3
        '
        'xChartView2
        '
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisY.MinorTickMark.Enabled = True
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.xChartView2.ChartAreas.Add(ChartArea1)
        Me.xChartView2.DataSource = Me.BaseTankHBindingSource
        Me.xChartView2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.xChartView2.Legends.Add(Legend1)
        Me.xChartView2.Location = New System.Drawing.Point(0, 0)
        Me.xChartView2.Name = "xChartView2"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.XValueMember = "fVolume"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series1.YValueMembers = "fHeight"
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartView2.Series.Add(Series1)
        Me.xChartView2.Size = New System.Drawing.Size(322, 525)
        Me.xChartView2.TabIndex = 9
        Me.xChartView2.Text = "Chart1"
        '
        'BaseTankHBindingSource
        '
        Me.BaseTankHBindingSource.DataSource = GetType(DalnoLix.Entity.Config_Tank_H)
        '
        'xChartBtn2
        '
        Me.xChartBtn2.Image = CType(resources.GetObject("xChartBtn2.Image"), System.Drawing.Image)
        Me.xChartBtn2.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xChartBtn2.Name = "xChartBtn2"
        Me.xChartBtn2.OptionGroup = "navBar"
        Me.xChartBtn2.Symbol = ChrW(&HF03E)
        Me.xChartBtn2.Text = "图"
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
        Me.NavigationPane1.Location = New System.Drawing.Point(3, 20)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.NavigationBarHeight = 39
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(323, 566)
        Me.NavigationPane1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPane1.TabIndex = 10
        '
        '
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "panelTitle"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(321, 24)
        '
        '
        '
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane1.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "表格"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.xDataGridViewH)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.xTable
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(321, 501)
        '
        '
        '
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
        Me.xDataGridViewH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnVolumnHeight, Me.xColumnVolumeValue})
        Me.xDataGridViewH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewH.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewH.Name = "xDataGridViewH"
        Me.xDataGridViewH.RowTemplate.Height = 23
        Me.xDataGridViewH.Size = New System.Drawing.Size(321, 501)
        Me.xDataGridViewH.TabIndex = 8
        Me.xDataGridViewH.VirtualMode = True
        '
        'xColumnVolumnHeight
        '
        Me.xColumnVolumnHeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnVolumnHeight.FillWeight = 45.0!
        Me.xColumnVolumnHeight.HeaderText = "高度(mm)"
        Me.xColumnVolumnHeight.MinimumWidth = 40
        Me.xColumnVolumnHeight.Name = "xColumnVolumnHeight"
        '
        'xColumnVolumeValue
        '
        Me.xColumnVolumeValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnVolumeValue.FillWeight = 55.0!
        Me.xColumnVolumeValue.HeaderText = "体积(m3)"
        Me.xColumnVolumeValue.MinimumWidth = 60
        Me.xColumnVolumeValue.Name = "xColumnVolumeValue"
        '
        'xTable
        '
        Me.xTable.Checked = True
        Me.xTable.Image = CType(resources.GetObject("xTable.Image"), System.Drawing.Image)
        Me.xTable.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xTable.Name = "xTable"
        Me.xTable.OptionGroup = "navBar"
        Me.xTable.Symbol = ChrW(&HF00B)
        Me.xTable.Text = "表格"
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel2.Controls.Add(Me.xChartView1)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Me.xChartBtn1
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(321, 525)
        '
        '
        '
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'xChartView1
        '
        ChartArea2.AxisX.MinorTickMark.Enabled = True
        ChartArea2.AxisY.MinorTickMark.Enabled = True
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea2.Name = "ChartArea1"
        Me.xChartView1.ChartAreas.Add(ChartArea2)
        Me.xChartView1.DataSource = Me.BaseTankHBindingSource
        Me.xChartView1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.xChartView1.Legends.Add(Legend2)
        Me.xChartView1.Location = New System.Drawing.Point(0, 0)
        Me.xChartView1.Name = "xChartView1"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series2.XValueMember = "fVolume"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.YValueMembers = "fHeight"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.xChartView1.Series.Add(Series2)
        Me.xChartView1.Size = New System.Drawing.Size(321, 525)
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
        Me.xChartBtn1.Text = "图"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "罐容表"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(345, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "静压表"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xSaveFileDialog
        '
        Me.xSaveFileDialog.DefaultExt = "txt"
        Me.xSaveFileDialog.Filter = """文本文件|*.txt|配置文件|*.ini|数据文件|*.dat|所有文件|*.*"""
        Me.xSaveFileDialog.RestoreDirectory = True
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnClearH, Me.xBtnClearP, Me.btnExcel, Me.xImportFromEntisC, Me.xExport, Me.btnOK, Me.btnCancel})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(672, 33)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 10
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBtnClearH
        '
        Me.xBtnClearH.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnClearH.Name = "xBtnClearH"
        Me.xBtnClearH.SubItemsExpandWidth = 14
        Me.xBtnClearH.Symbol = ChrW(&HF0DB)
        Me.xBtnClearH.Text = "清空容积表"
        '
        'xBtnClearP
        '
        Me.xBtnClearP.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnClearP.Name = "xBtnClearP"
        Me.xBtnClearP.SubItemsExpandWidth = 14
        Me.xBtnClearP.Symbol = ChrW(&HF0DB)
        Me.xBtnClearP.Text = "清空静压表"
        '
        'btnExcel
        '
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SubItemsExpandWidth = 14
        Me.btnExcel.Symbol = ChrW(&HF03B)
        Me.btnExcel.Text = "导入Excel"
        '
        'xImportFromEntisC
        '
        Me.xImportFromEntisC.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xImportFromEntisC.Name = "xImportFromEntisC"
        Me.xImportFromEntisC.SubItemsExpandWidth = 14
        Me.xImportFromEntisC.Symbol = ChrW(&HF03B)
        Me.xImportFromEntisC.Text = "导入C+格式"
        '
        'xExport
        '
        Me.xExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExport.Name = "xExport"
        Me.xExport.SubItemsExpandWidth = 14
        Me.xExport.Symbol = ChrW(&HF0EA)
        Me.xExport.Text = "导出C+格式"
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
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 33)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(672, 589)
        '
        '
        '
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 11
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xBackgroundWorkerSave
        '
        Me.xBackgroundWorkerSave.WorkerReportsProgress = True
        '
        'FrmTankVolumeTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 622)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankVolumeTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "罐容表和静压表 "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.NavigationPane3.ResumeLayout(False)
        Me.NavigationPanePanel5.ResumeLayout(False)
        CType(Me.xDataGridViewP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanePanel6.ResumeLayout(False)
        CType(Me.xChartView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel1.ResumeLayout(False)
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanePanel2.ResumeLayout(False)
        CType(Me.xChartView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BaseTankHBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBtnClearH As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NavigationPane3 As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel5 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xDataGridViewP As System.Windows.Forms.DataGridView
    Friend WithEvents xTable2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel6 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xChartView2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents xChartBtn2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPane1 As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xDataGridViewH As System.Windows.Forms.DataGridView
    Friend WithEvents xTable As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents xChartView1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents xChartBtn1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xImportFromEntisC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnClearP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xExport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnVolumnHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnVolumeValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBackgroundWorkerSave As System.ComponentModel.BackgroundWorker
End Class
