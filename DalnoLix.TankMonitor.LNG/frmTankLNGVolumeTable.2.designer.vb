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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lbl = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xDataGridViewH = New System.Windows.Forms.DataGridView()
        Me.xColumnVolumnHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnVolumeValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.xSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBtnClearH = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOK = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.BaseTankHBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "TVolume.ini"
        Me.OpenFileDialog1.Filter = "文本文件(*.txt)|*.txt|ini 文件(*.ini)|*.ini|DAT文件(*.dat)|*.dat|所有文件(*.*)|*.*"
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl.Location = New System.Drawing.Point(3, 6)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(363, 12)
        Me.lbl.TabIndex = 6
        Me.lbl.Text = "罐容表:"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xDataGridViewH, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xChart1, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(752, 589)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(385, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "罐容表图形显示"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xDataGridViewH
        '
        Me.xDataGridViewH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnVolumnHeight, Me.xColumnVolumeValue})
        Me.xDataGridViewH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewH.Location = New System.Drawing.Point(3, 21)
        Me.xDataGridViewH.Name = "xDataGridViewH"
        Me.xDataGridViewH.RowTemplate.Height = 23
        Me.xDataGridViewH.Size = New System.Drawing.Size(363, 565)
        Me.xDataGridViewH.TabIndex = 8
        Me.xDataGridViewH.VirtualMode = True
        '
        'xColumnVolumnHeight
        '
        Me.xColumnVolumnHeight.HeaderText = "高度(mm)"
        Me.xColumnVolumnHeight.Name = "xColumnVolumnHeight"
        Me.xColumnVolumnHeight.Width = 120
        '
        'xColumnVolumeValue
        '
        Me.xColumnVolumeValue.HeaderText = "体积(m3)"
        Me.xColumnVolumeValue.Name = "xColumnVolumeValue"
        Me.xColumnVolumeValue.Width = 130
        '
        'xChart1
        '
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisY.MinorTickMark.Enabled = True
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.xChart1.ChartAreas.Add(ChartArea1)
        Me.xChart1.DataSource = Me.BaseTankHBindingSource
        Me.xChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.xChart1.Legends.Add(Legend1)
        Me.xChart1.Location = New System.Drawing.Point(385, 21)
        Me.xChart1.Name = "xChart1"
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
        Me.xChart1.Series.Add(Series1)
        Me.xChart1.Size = New System.Drawing.Size(364, 565)
        Me.xChart1.TabIndex = 9
        Me.xChart1.Text = "Chart1"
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
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnClearH, Me.btnExcel, Me.btnOK, Me.btnCancel})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(752, 33)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 10
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBtnClearH
        '
        Me.xBtnClearH.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnClearH.Name = "xBtnClearH"
        Me.xBtnClearH.SubItemsExpandWidth = 14
        Me.xBtnClearH.Symbol = ChrW(61659)
        Me.xBtnClearH.Text = "清空罐容表"
        '
        'btnExcel
        '
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SubItemsExpandWidth = 14
        Me.btnExcel.Symbol = ChrW(61584)
        Me.btnExcel.Text = "导入Excel"
        '
        'btnOK
        '
        Me.btnOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SubItemsExpandWidth = 14
        Me.btnOK.Symbol = ChrW(61639)
        Me.btnOK.Text = "保存"
        '
        'btnCancel
        '
        Me.btnCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SubItemsExpandWidth = 14
        Me.btnCancel.Symbol = ChrW(61457)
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
        Me.PanelEx1.Size = New System.Drawing.Size(752, 589)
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
        'BaseTankHBindingSource
        '
        Me.BaseTankHBindingSource.DataSource = GetType(DalnoLix.Entity.Config_Tank_H)
        '
        'FrmTankLNGVolumeTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 622)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = False
        Me.EnableGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankLNGVolumeTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "罐容表和静压表 "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.xDataGridViewH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.BaseTankHBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
