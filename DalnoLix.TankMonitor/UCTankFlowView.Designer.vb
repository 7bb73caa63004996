<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankFlowView
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.xTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.xChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xTemperature = New DalnoLix.UCTextBox()
        Me.xLevel = New DalnoLix.UCTextBox()
        Me.xVolumn = New DalnoLix.UCTextBox()
        Me.xP3 = New DalnoLix.UCTextBox()
        Me.xSmallTank = New DalnoLix.TankMonitor.UCSmallTank()
        CType(Me.xChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xTimer1
        '
        Me.xTimer1.Interval = 1000
        '
        'xChart
        '
        Me.xChart.BackColor = System.Drawing.Color.DimGray
        Me.xChart.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.xChart.BorderlineColor = System.Drawing.Color.Black
        Me.xChart.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Area3DStyle.Inclination = 10
        ChartArea1.Area3DStyle.PointDepth = 20
        ChartArea1.Area3DStyle.PointGapDepth = 20
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Enabled = False
        ChartArea1.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX.ScrollBar.Enabled = False
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.BackColor = System.Drawing.Color.Silver
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea1.Name = "Flow"
        ChartArea1.ShadowColor = System.Drawing.Color.Transparent
        ChartArea2.AlignWithChartArea = "Flow"
        ChartArea2.AxisX.LabelStyle.Format = "HH:mm:ss"
        ChartArea2.Name = "Level"
        Me.xChart.ChartAreas.Add(ChartArea1)
        Me.xChart.ChartAreas.Add(ChartArea2)
        Me.xChart.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Legend1.ShadowOffset = 2
        Me.xChart.Legends.Add(Legend1)
        Me.xChart.Location = New System.Drawing.Point(261, 3)
        Me.xChart.Name = "xChart"
        Series1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Series1.BorderWidth = 2
        Series1.ChartArea = "Flow"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.Teal
        Series1.Legend = "Legend1"
        Series1.LegendText = "液位"
        Series1.MarkerColor = System.Drawing.Color.DodgerBlue
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Flow"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series2.ChartArea = "Level"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.SplineArea
        Series2.Legend = "Legend1"
        Series2.Name = "Level"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YValuesPerPoint = 2
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.xChart.Series.Add(Series1)
        Me.xChart.Series.Add(Series2)
        Me.xChart.Size = New System.Drawing.Size(509, 178)
        Me.xChart.TabIndex = 6
        Me.xChart.Text = "Chart1"
        Title1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title1.Name = "Title1"
        Title1.Position.Auto = False
        Title1.Position.Height = 94.0!
        Title1.Position.Width = 3.459288!
        Title1.Position.X = 2.0!
        Title1.Position.Y = 2.0!
        Title1.Text = "流速 液位实时趋势"
        Title1.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        Me.xChart.Titles.Add(Title1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xTemperature, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xLevel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xVolumn, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xP3, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 181)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 28)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'xTemperature
        '
        Me.xTemperature.BackColor = System.Drawing.SystemColors.Control
        Me.xTemperature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTemperature.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTemperature.Location = New System.Drawing.Point(184, 0)
        Me.xTemperature.Margin = New System.Windows.Forms.Padding(0)
        Me.xTemperature.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xTemperature.mCaption = "温度"
        Me.xTemperature.mCaptionWidth = 80
        Me.xTemperature.mDecimalPlace = Nothing
        Me.xTemperature.mDisableRoundOff = False
        Me.xTemperature.mForeColor = System.Drawing.Color.Yellow
        Me.xTemperature.mHalt = False
        Me.xTemperature.mHelpText = Nothing
        Me.xTemperature.mHideAlert = False
        Me.xTemperature.mLoaded = True
        Me.xTemperature.mNoneUnitText = ""
        Me.xTemperature.mReadonly = True
        Me.xTemperature.mShowCaption = True
        Me.xTemperature.mShowControlWidth = 100
        Me.xTemperature.mShowUnite = False
        Me.xTemperature.mShowUnitWithValue = False
        Me.xTemperature.mSpaceBeforeValue = 0
        Me.xTemperature.mTextFont = Nothing
        Me.xTemperature.mUDNullValueInfo = ""
        Me.xTemperature.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.EMUnitClassT
        Me.xTemperature.mValue = Nothing
        Me.xTemperature.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xTemperature.Name = "xTemperature"
        Me.xTemperature.Size = New System.Drawing.Size(184, 28)
        Me.xTemperature.TabIndex = 3
        '
        'xLevel
        '
        Me.xLevel.BackColor = System.Drawing.SystemColors.Control
        Me.xLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.Location = New System.Drawing.Point(0, 0)
        Me.xLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xLevel.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xLevel.mCaption = "液位"
        Me.xLevel.mCaptionWidth = 80
        Me.xLevel.mDecimalPlace = Nothing
        Me.xLevel.mDisableRoundOff = False
        Me.xLevel.mForeColor = System.Drawing.Color.Yellow
        Me.xLevel.mHalt = False
        Me.xLevel.mHelpText = Nothing
        Me.xLevel.mHideAlert = False
        Me.xLevel.mLoaded = True
        Me.xLevel.mNoneUnitText = ""
        Me.xLevel.mReadonly = True
        Me.xLevel.mShowCaption = True
        Me.xLevel.mShowControlWidth = 100
        Me.xLevel.mShowUnite = False
        Me.xLevel.mShowUnitWithValue = False
        Me.xLevel.mSpaceBeforeValue = 0
        Me.xLevel.mTextFont = Nothing
        Me.xLevel.mUDNullValueInfo = ""
        Me.xLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.EMUnitClassL
        Me.xLevel.mValue = Nothing
        Me.xLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLevel.Name = "xLevel"
        Me.xLevel.Size = New System.Drawing.Size(184, 28)
        Me.xLevel.TabIndex = 0
        '
        'xVolumn
        '
        Me.xVolumn.BackColor = System.Drawing.SystemColors.Control
        Me.xVolumn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xVolumn.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xVolumn.Location = New System.Drawing.Point(368, 0)
        Me.xVolumn.Margin = New System.Windows.Forms.Padding(0)
        Me.xVolumn.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xVolumn.mCaption = "体积"
        Me.xVolumn.mCaptionWidth = 80
        Me.xVolumn.mDecimalPlace = Nothing
        Me.xVolumn.mDisableRoundOff = False
        Me.xVolumn.mForeColor = System.Drawing.Color.Yellow
        Me.xVolumn.mHalt = False
        Me.xVolumn.mHelpText = Nothing
        Me.xVolumn.mHideAlert = False
        Me.xVolumn.mLoaded = True
        Me.xVolumn.mNoneUnitText = ""
        Me.xVolumn.mReadonly = True
        Me.xVolumn.mShowCaption = True
        Me.xVolumn.mShowControlWidth = 100
        Me.xVolumn.mShowUnite = False
        Me.xVolumn.mShowUnitWithValue = False
        Me.xVolumn.mSpaceBeforeValue = 0
        Me.xVolumn.mTextFont = Nothing
        Me.xVolumn.mUDNullValueInfo = ""
        Me.xVolumn.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.EMUnitClassVol
        Me.xVolumn.mValue = Nothing
        Me.xVolumn.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xVolumn.Name = "xVolumn"
        Me.xVolumn.Size = New System.Drawing.Size(184, 28)
        Me.xVolumn.TabIndex = 1
        '
        'xP3
        '
        Me.xP3.BackColor = System.Drawing.SystemColors.Control
        Me.xP3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xP3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP3.Location = New System.Drawing.Point(552, 0)
        Me.xP3.Margin = New System.Windows.Forms.Padding(0)
        Me.xP3.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xP3.mCaption = "气相压力"
        Me.xP3.mCaptionWidth = 80
        Me.xP3.mDecimalPlace = Nothing
        Me.xP3.mDisableRoundOff = False
        Me.xP3.mForeColor = System.Drawing.Color.Yellow
        Me.xP3.mHalt = False
        Me.xP3.mHelpText = Nothing
        Me.xP3.mHideAlert = False
        Me.xP3.mLoaded = True
        Me.xP3.mNoneUnitText = ""
        Me.xP3.mReadonly = True
        Me.xP3.mShowCaption = True
        Me.xP3.mShowControlWidth = 100
        Me.xP3.mShowUnite = False
        Me.xP3.mShowUnitWithValue = False
        Me.xP3.mSpaceBeforeValue = 10
        Me.xP3.mTextFont = Nothing
        Me.xP3.mUDNullValueInfo = ""
        Me.xP3.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.EMUnitClassPre
        Me.xP3.mValue = Nothing
        Me.xP3.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xP3.Name = "xP3"
        Me.xP3.Size = New System.Drawing.Size(215, 28)
        Me.xP3.TabIndex = 2
        '
        'xSmallTank
        '
        Me.xSmallTank.BackColor = System.Drawing.Color.Transparent
        Me.xSmallTank.Dock = System.Windows.Forms.DockStyle.Left
        Me.xSmallTank.Location = New System.Drawing.Point(3, 3)
        Me.xSmallTank.mEnableSelectEvent = False
        Me.xSmallTank.mHalt = False
        Me.xSmallTank.mLoaded = False
        Me.xSmallTank.mTank = Nothing
        Me.xSmallTank.mWaterAbove = False
        Me.xSmallTank.Name = "xSmallTank"
        Me.xSmallTank.Size = New System.Drawing.Size(258, 178)
        Me.xSmallTank.TabIndex = 8
        '
        'UCTankFlowView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.xChart)
        Me.Controls.Add(Me.xSmallTank)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UCTankFlowView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(773, 212)
        CType(Me.xChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTimer1 As System.Windows.Forms.Timer
    Friend WithEvents xChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xLevel As DalnoLix.UCTextBox
    Friend WithEvents xVolumn As DalnoLix.UCTextBox
    Friend WithEvents xP3 As DalnoLix.UCTextBox
    Friend WithEvents xSmallTank As DalnoLix.TankMonitor.UCSmallTank
    Friend WithEvents xTemperature As DalnoLix.UCTextBox

End Class
