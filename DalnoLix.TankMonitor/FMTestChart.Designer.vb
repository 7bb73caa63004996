<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTestChart
    Inherits System.Windows.Forms.Form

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
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.xChartTem = New System.Windows.Forms.DataVisualization.Charting.Chart()
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xChartTem
        '
        Me.xChartTem.BackColor = System.Drawing.Color.DimGray
        Me.xChartTem.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChartTem.BorderlineColor = System.Drawing.Color.Black
        Me.xChartTem.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.Area3DStyle.Inclination = 10
        ChartArea4.Area3DStyle.PointDepth = 20
        ChartArea4.Area3DStyle.PointGapDepth = 20
        ChartArea4.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea4.BackColor = System.Drawing.Color.Silver
        ChartArea4.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea4.CursorX.IsUserEnabled = True
        ChartArea4.CursorX.IsUserSelectionEnabled = True
        ChartArea4.Name = "Default"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 90.0!
        ChartArea4.Position.Width = 95.0!
        ChartArea4.Position.X = 2.0!
        ChartArea4.Position.Y = 2.0!
        ChartArea4.ShadowOffset = 2
        Me.xChartTem.ChartAreas.Add(ChartArea4)
        Me.xChartTem.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Alignment = System.Drawing.StringAlignment.Center
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Legend4.ShadowOffset = 2
        Me.xChartTem.Legends.Add(Legend4)
        Me.xChartTem.Location = New System.Drawing.Point(0, 0)
        Me.xChartTem.Name = "xChartTem"
        Series4.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Series4.BorderWidth = 2
        Series4.ChartArea = "Default"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Crimson
        Series4.Legend = "Legend1"
        Series4.LegendText = "液位"
        Series4.MarkerColor = System.Drawing.Color.Indigo
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Default"
        Me.xChartTem.Series.Add(Series4)
        Me.xChartTem.Size = New System.Drawing.Size(973, 500)
        Me.xChartTem.TabIndex = 5
        Me.xChartTem.Text = "Chart1"
        Title4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title4.Name = "Title1"
        Title4.Position.Auto = False
        Title4.Position.Height = 94.0!
        Title4.Position.Width = 3.459288!
        Title4.Position.X = 1.0!
        Title4.Position.Y = 2.0!
        Title4.Text = "温度"
        Title4.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Me.xChartTem.Titles.Add(Title4)
        '
        'FMTestChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(973, 500)
        Me.Controls.Add(Me.xChartTem)
        Me.Name = "FMTestChart"
        Me.Text = "FMTestChart"
        CType(Me.xChartTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xChartTem As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
