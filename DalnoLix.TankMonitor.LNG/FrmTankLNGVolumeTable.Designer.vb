<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankLNGVolumeTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTankLNGVolumeTable))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lbl = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xDataGridViewH = New System.Windows.Forms.DataGridView()
        Me.xChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.BaseTankHBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBtnClearH = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOK = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xColumnVolumnHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnVolumeValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "TVolume.ini"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'lbl
        '
        resources.ApplyResources(Me.lbl, "lbl")
        Me.lbl.Name = "lbl"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xDataGridViewH, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xChart1, 2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'xDataGridViewH
        '
        resources.ApplyResources(Me.xDataGridViewH, "xDataGridViewH")
        Me.xDataGridViewH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnVolumnHeight, Me.xColumnVolumeValue})
        Me.xDataGridViewH.Name = "xDataGridViewH"
        Me.xDataGridViewH.RowTemplate.Height = 23
        Me.xDataGridViewH.VirtualMode = True
        '
        'xChart1
        '
        resources.ApplyResources(Me.xChart1, "xChart1")
        ChartArea2.AxisX.MinorTickMark.Enabled = True
        ChartArea2.AxisY.MinorTickMark.Enabled = True
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea2.Name = "ChartArea1"
        Me.xChart1.ChartAreas.Add(ChartArea2)
        Me.xChart1.DataSource = Me.BaseTankHBindingSource
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.xChart1.Legends.Add(Legend2)
        Me.xChart1.Name = "xChart1"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series2.XValueMember = "fVolume"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series2.YValueMembers = "fHeight"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.xChart1.Series.Add(Series2)
        '
        'BaseTankHBindingSource
        '
        Me.BaseTankHBindingSource.DataSource = GetType(DalnoLix.Entity.Config_Tank_H)
        '
        'xSaveFileDialog
        '
        Me.xSaveFileDialog.DefaultExt = "txt"
        resources.ApplyResources(Me.xSaveFileDialog, "xSaveFileDialog")
        Me.xSaveFileDialog.RestoreDirectory = True
        '
        'RibbonBar1
        '
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnClearH, Me.btnExcel, Me.btnOK, Me.btnCancel})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBtnClearH
        '
        resources.ApplyResources(Me.xBtnClearH, "xBtnClearH")
        Me.xBtnClearH.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnClearH.Name = "xBtnClearH"
        Me.xBtnClearH.SubItemsExpandWidth = 14
        Me.xBtnClearH.Symbol = ChrW(&HF0DB)
        '
        'btnExcel
        '
        resources.ApplyResources(Me.btnExcel, "btnExcel")
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SubItemsExpandWidth = 14
        Me.btnExcel.Symbol = ChrW(&HF090)
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SubItemsExpandWidth = 14
        Me.btnOK.Symbol = ChrW(&HF0C7)
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SubItemsExpandWidth = 14
        Me.btnCancel.Symbol = ChrW(&HF011)
        '
        'PanelEx1
        '
        resources.ApplyResources(Me.PanelEx1, "PanelEx1")
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        '
        'xColumnVolumnHeight
        '
        resources.ApplyResources(Me.xColumnVolumnHeight, "xColumnVolumnHeight")
        Me.xColumnVolumnHeight.Name = "xColumnVolumnHeight"
        '
        'xColumnVolumeValue
        '
        resources.ApplyResources(Me.xColumnVolumeValue, "xColumnVolumeValue")
        Me.xColumnVolumeValue.Name = "xColumnVolumeValue"
        '
        'FrmTankLNGVolumeTable
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankLNGVolumeTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xDataGridViewH As System.Windows.Forms.DataGridView
    Friend WithEvents xSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents BaseTankHBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBtnClearH As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xColumnVolumnHeight As DataGridViewTextBoxColumn
    Friend WithEvents xColumnVolumeValue As DataGridViewTextBoxColumn
End Class
