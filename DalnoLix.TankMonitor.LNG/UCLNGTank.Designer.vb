Partial Class UCLNGTank
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GaugeCircularScale1 As DevComponents.Instrumentation.GaugeCircularScale = New DevComponents.Instrumentation.GaugeCircularScale
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCLNGTank))
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeRange1 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange
        Dim GaugeSection1 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim GradientFillColor1 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor2 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugeImage2 As DevComponents.Instrumentation.GaugeImage = New DevComponents.Instrumentation.GaugeImage
        Dim StateIndicator1 As DevComponents.Instrumentation.StateIndicator = New DevComponents.Instrumentation.StateIndicator
        Dim NumericIndicator1 As DevComponents.Instrumentation.NumericIndicator = New DevComponents.Instrumentation.NumericIndicator
        Dim GaugeText1 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeImage1 As DevComponents.Instrumentation.GaugeImage = New DevComponents.Instrumentation.GaugeImage
        Dim GaugeText2 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeText3 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeText4 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeText5 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeLinearScale1 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor8 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor9 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugeRange2 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange
        Dim GaugeLinearScale2 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor10 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer2 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeLinearScale3 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GaugeCustomLabel1 As DevComponents.Instrumentation.GaugeCustomLabel = New DevComponents.Instrumentation.GaugeCustomLabel
        Dim GradientFillColor11 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor12 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor13 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer3 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer4 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer5 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer6 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeSection3 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim GaugeLinearScale4 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor14 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor15 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer7 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer8 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer9 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer10 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeSection4 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim GaugeLinearScale5 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor16 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor17 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer11 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer12 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer13 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer14 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeSection5 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim GaugeLinearScale6 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor18 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor19 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer15 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeSection6 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.xGauge = New DevComponents.Instrumentation.GaugeControl
        Me.xImageListFlow = New System.Windows.Forms.ImageList(Me.components)
        Me.xGaugeListView = New DevComponents.DotNetBar.Controls.DataGridViewX
        Me.xColumnIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.xColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fGaugeStateText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.xColumnLevel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.xColumnTem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx
        Me.xSecondTem = New DalnoLix.UCTextBox
        Me.xSecondLevel = New DalnoLix.UCTextBox
        Me.xSecondState = New DalnoLix.UCTextBox
        Me.xSecondFloat = New DalnoLix.UCTextBox
        Me.xMainTem = New DalnoLix.UCTextBox
        Me.xMainLevel = New DalnoLix.UCTextBox
        Me.xMainState = New DalnoLix.UCTextBox
        Me.xMainFloat = New DalnoLix.UCTextBox
        Me.xAlarmLevel = New DalnoLix.UCTextBox
        Me.xAlertState = New DalnoLix.UCTextBox
        Me.xLTDCurrentDensity = New DalnoLix.UCTextBox
        Me.xLTDTemperatureOrSeroLevel = New DalnoLix.UCTextBox
        Me.xLTDState = New DalnoLix.UCTextBox
        Me.xLTDFloat = New DalnoLix.UCTextBox
        Me.xProduct = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.xTankName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.xDeviationAlarm = New DevComponents.DotNetBar.Controls.TextBoxX
        CType(Me.xGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xGaugeListView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'xGauge
        '
        Me.xGauge.BackColor = System.Drawing.SystemColors.Control
        Me.xGauge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        GaugeCircularScale1.Labels.Layout.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        GaugeCircularScale1.MajorTickMarks.Interval = 2000
        GaugeCircularScale1.MaxPin.Name = "MaxPin"
        GaugeCircularScale1.MaxValue = 8000
        GaugeCircularScale1.MinorTickMarks.Interval = 500
        GaugeCircularScale1.MinPin.Name = "MinPin"
        GaugeCircularScale1.Name = "Scale1"
        GaugeCircularScale1.PivotPoint = CType(resources.GetObject("GaugeCircularScale1.PivotPoint"), System.Drawing.PointF)
        GaugePointer1.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.CapFillColor.BorderWidth = 1
        GaugePointer1.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer1.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.Style1
        GaugePointer1.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderWidth = 1
        GaugePointer1.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer1.Length = 0.242!
        GaugePointer1.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.[Default]
        GaugePointer1.Name = "Pointer1"
        GaugePointer1.NeedleStyle = DevComponents.Instrumentation.NeedlePointerStyle.Style9
        GaugePointer1.Style = DevComponents.Instrumentation.PointerStyle.Needle
        GaugePointer1.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer1.ThermoBackColor.BorderWidth = 1
        GaugePointer1.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer1.Value = 3000
        GaugePointer1.Width = 0.133!
        GaugeCircularScale1.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer1})
        GaugeCircularScale1.Radius = 0.134!
        GaugeRange1.EndValue = 6000
        GaugeRange1.EndWidth = 0.15!
        GaugeRange1.FillColor.BorderColor = System.Drawing.Color.Black
        GaugeRange1.FillColor.BorderWidth = 1
        GaugeRange1.FillColor.Color1 = System.Drawing.Color.Lime
        GaugeRange1.FillColor.Color2 = System.Drawing.Color.Red
        GaugeRange1.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.None
        GaugeRange1.Name = "Range1"
        GaugeRange1.StartValue = 0
        GaugeCircularScale1.Ranges.AddRange(New DevComponents.Instrumentation.GaugeRange() {GaugeRange1})
        GaugeSection1.FillColor.Color1 = System.Drawing.Color.SlateGray
        GaugeSection1.Name = "Section1"
        GaugeCircularScale1.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection1})
        GaugeCircularScale1.StartAngle = 121.263!
        GaugeCircularScale1.SweepAngle = 299.368!
        GaugeCircularScale1.Visible = False
        GaugeCircularScale1.Width = 0.114!
        Me.xGauge.CircularScales.AddRange(New DevComponents.Instrumentation.GaugeCircularScale() {GaugeCircularScale1})
        Me.xGauge.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGauge.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        GradientFillColor1.Color1 = System.Drawing.Color.White
        GradientFillColor1.Color2 = System.Drawing.Color.White
        GradientFillColor1.GradientAngle = 45
        Me.xGauge.Frame.BackColor = GradientFillColor1
        GradientFillColor2.Color1 = System.Drawing.Color.White
        GradientFillColor2.Color2 = System.Drawing.Color.White
        GradientFillColor2.GradientAngle = 20
        Me.xGauge.Frame.FrameColor = GradientFillColor2
        Me.xGauge.Frame.FrameSigmaScale = 0.0!
        Me.xGauge.Frame.Image = My.Resources.Resources.GongDing_465x320_NoneBackground
        Me.xGauge.Frame.InnerBevel = 0.0!
        Me.xGauge.Frame.OuterBevel = 0.0!
        Me.xGauge.Frame.RoundRectangleArc = 0.0!
        GaugeImage2.Image = My.Resources.Resources.rAlert_48
        GaugeImage2.Location = CType(resources.GetObject("GaugeImage1.Location"), System.Drawing.PointF)
        GaugeImage2.Name = "xImageAlert"
        GaugeImage2.Size = New System.Drawing.SizeF(0.1!, 0.1!)
        GaugeImage2.UnderScale = False
        GaugeImage2.Visible = False
        StateIndicator1.AutoSize = False
        StateIndicator1.BackColor.BorderColor = System.Drawing.Color.Black
        StateIndicator1.BackColor.Color1 = System.Drawing.Color.PaleGreen
        StateIndicator1.BackColor.Color2 = System.Drawing.Color.DarkGreen
        StateIndicator1.EmptyString = ""
        StateIndicator1.Location = CType(resources.GetObject("StateIndicator1.Location"), System.Drawing.PointF)
        StateIndicator1.Name = "xGaugeCommState"
        StateIndicator1.Size = New System.Drawing.SizeF(0.1176471!, 0.08403362!)
        StateIndicator1.Style = DevComponents.Instrumentation.StateIndicatorStyle.rS_RoundRect
        StateIndicator1.Text = "连接"
        StateIndicator1.Visible = False
        NumericIndicator1.AutoSize = False
        NumericIndicator1.BackColor.BorderColor = System.Drawing.Color.Gray
        NumericIndicator1.BackColor.BorderWidth = 3
        NumericIndicator1.BackColor.Color1 = System.Drawing.Color.Black
        NumericIndicator1.DecimalColor = System.Drawing.Color.Lime
        NumericIndicator1.DecimalDimColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator1.DigitColor = System.Drawing.Color.Red
        NumericIndicator1.DigitDimColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NumericIndicator1.Location = CType(resources.GetObject("NumericIndicator1.Location"), System.Drawing.PointF)
        NumericIndicator1.MaxValue = 1000000
        NumericIndicator1.MinValue = -1000000
        NumericIndicator1.Name = "xFlowNumber"
        NumericIndicator1.NumberOfDecimals = 1
        NumericIndicator1.NumberOfDigits = 7
        NumericIndicator1.SegmentWidth = 1.0!
        NumericIndicator1.ShowDecimalPoint = True
        NumericIndicator1.ShowDimColonPoints = False
        NumericIndicator1.ShowDimDecimalPoint = False
        NumericIndicator1.ShowDimSegments = False
        NumericIndicator1.Size = New System.Drawing.SizeF(0.2352941!, 0.09243698!)
        NumericIndicator1.Style = DevComponents.Instrumentation.NumericIndicatorStyle.rN_Segments
        NumericIndicator1.Text = ""
        NumericIndicator1.Tooltip = "流速"
        NumericIndicator1.UnderRangeString = "0.0"
        NumericIndicator1.Value = 0
        GaugeText1.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText1.BackColor.Color1 = System.Drawing.Color.Black
        GaugeText1.BackColor.Color2 = System.Drawing.Color.Black
        GaugeText1.Font = New System.Drawing.Font("宋体", 10.0!)
        GaugeText1.ForeColor = System.Drawing.Color.LimeGreen
        GaugeText1.Location = CType(resources.GetObject("GaugeText1.Location"), System.Drawing.PointF)
        GaugeText1.Name = "xLabGaugeAccess"
        GaugeText1.Size = New System.Drawing.SizeF(0.5966387!, 0.05882353!)
        GaugeText1.Text = "仪表操作"
        GaugeText1.TextAlignment = DevComponents.Instrumentation.TextAlignment.LeftCenter
        GaugeImage1.Image = My.Resources.Resources.rIn_48
        GaugeImage1.Location = CType(resources.GetObject("GaugeImage2.Location"), System.Drawing.PointF)
        GaugeImage1.Name = "xFlowDirection"
        GaugeImage1.Size = New System.Drawing.SizeF(0.1!, 0.1!)
        GaugeText2.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText2.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        GaugeText2.Location = CType(resources.GetObject("GaugeText2.Location"), System.Drawing.PointF)
        GaugeText2.Name = "xLabAlarmTitle"
        GaugeText2.Text = "报警仪表"
        GaugeText3.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText3.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        GaugeText3.Location = CType(resources.GetObject("GaugeText3.Location"), System.Drawing.PointF)
        GaugeText3.Name = "xLabMainTitle"
        GaugeText3.Text = "主仪表"
        GaugeText4.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText4.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        GaugeText4.Location = CType(resources.GetObject("GaugeText4.Location"), System.Drawing.PointF)
        GaugeText4.Name = "xLabLTDTitle"
        GaugeText4.Text = "LTD"
        GaugeText5.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText5.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        GaugeText5.Location = CType(resources.GetObject("GaugeText5.Location"), System.Drawing.PointF)
        GaugeText5.Name = "xLabSecondTitle"
        GaugeText5.Text = "副仪表"
        Me.xGauge.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {GaugeImage2, StateIndicator1, NumericIndicator1, GaugeText1, GaugeImage1, GaugeText2, GaugeText3, GaugeText4, GaugeText5})
        GaugeLinearScale1.BorderColor = System.Drawing.Color.White
        GaugeLinearScale1.Labels.Layout.Font = New System.Drawing.Font("Arial", 3.0!)
        GaugeLinearScale1.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale1.Labels.Layout.ScaleOffset = -0.003!
        GaugeLinearScale1.Location = CType(resources.GetObject("GaugeLinearScale1.Location"), System.Drawing.PointF)
        GaugeLinearScale1.MajorTickMarks.Interval = 20
        GradientFillColor8.BorderColor = System.Drawing.Color.Black
        GradientFillColor8.BorderWidth = 1
        GradientFillColor8.Color1 = System.Drawing.Color.Black
        GaugeLinearScale1.MajorTickMarks.Layout.FillColor = GradientFillColor8
        GaugeLinearScale1.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale1.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.None
        GaugeLinearScale1.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale1.MajorTickMarks.Layout.ScaleOffset = 0.152!
        GaugeLinearScale1.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeLinearScale1.MajorTickMarks.Layout.Width = 0.006!
        GaugeLinearScale1.MaxPin.EndOffset = 0.028!
        GaugeLinearScale1.MaxPin.Name = "MaxPin"
        GaugeLinearScale1.MaxPin.Visible = False
        GaugeLinearScale1.MinorTickMarks.Interval = 5
        GradientFillColor9.BorderColor = System.Drawing.Color.Gray
        GradientFillColor9.BorderWidth = 1
        GradientFillColor9.Color1 = System.Drawing.Color.White
        GaugeLinearScale1.MinorTickMarks.Layout.FillColor = GradientFillColor9
        GaugeLinearScale1.MinorTickMarks.Layout.Length = 0.021!
        GaugeLinearScale1.MinorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale1.MinorTickMarks.Layout.ScaleOffset = 0.167!
        GaugeLinearScale1.MinorTickMarks.Layout.Width = 0.003!
        GaugeLinearScale1.MinPin.EndOffset = 0.028!
        GaugeLinearScale1.MinPin.Name = "MinPin"
        GaugeLinearScale1.MinPin.Visible = False
        GaugeLinearScale1.MinValue = -100
        GaugeLinearScale1.Name = "ScaleCommon"
        GaugeLinearScale1.Orientation = System.Windows.Forms.Orientation.Vertical
        GaugeRange2.EndValue = 80
        GaugeRange2.EndWidth = 0.053!
        GaugeRange2.FillColor.BorderColor = System.Drawing.Color.Black
        GaugeRange2.FillColor.BorderWidth = 1
        GaugeRange2.FillColor.Color1 = System.Drawing.Color.IndianRed
        GaugeRange2.FillColor.Color2 = System.Drawing.Color.Lime
        GaugeRange2.FillColor.GradientAngle = 0
        GaugeRange2.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.HorizontalCenter
        GaugeRange2.LabelColor = System.Drawing.Color.Black
        GaugeRange2.Name = "RangeSafe"
        GaugeRange2.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeRange2.ScaleOffset = 0.164!
        GaugeRange2.StartValue = -80
        GaugeRange2.StartWidth = 0.053!
        GaugeRange2.Tooltip = "安全高度范围"
        GaugeLinearScale1.Ranges.AddRange(New DevComponents.Instrumentation.GaugeRange() {GaugeRange2})
        GaugeLinearScale1.Size = New System.Drawing.SizeF(0.8823529!, 0.605042!)
        GaugeLinearScale1.Visible = False
        GaugeLinearScale1.Width = 0.328!
        GaugeLinearScale2.Labels.Interval = 20
        GaugeLinearScale2.Location = CType(resources.GetObject("GaugeLinearScale2.Location"), System.Drawing.PointF)
        GaugeLinearScale2.MajorTickMarks.Interval = 20
        GradientFillColor10.BorderColor = System.Drawing.Color.Black
        GradientFillColor10.BorderWidth = 1
        GradientFillColor10.Color1 = System.Drawing.Color.Black
        GradientFillColor10.Color2 = System.Drawing.Color.Black
        GaugeLinearScale2.MajorTickMarks.Layout.FillColor = GradientFillColor10
        GaugeLinearScale2.MajorTickMarks.Layout.Length = 0.147!
        GaugeLinearScale2.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale2.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.TriangleFixed
        GaugeLinearScale2.MajorTickMarks.Layout.Width = 0.019!
        GaugeLinearScale2.MaxPin.Name = "MaxPin"
        GaugeLinearScale2.MaxValue = 50
        GaugeLinearScale2.MinorTickMarks.Interval = 5
        GaugeLinearScale2.MinorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale2.MinorTickMarks.Layout.Width = 0.003!
        GaugeLinearScale2.MinPin.Name = "MinPin"
        GaugeLinearScale2.MinValue = -50
        GaugeLinearScale2.Name = "ScaleTem"
        GaugePointer2.BulbSize = 0.09!
        GaugePointer2.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer2.CapFillColor.BorderWidth = 1
        GaugePointer2.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer2.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer2.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer2.FillColor.BorderWidth = 1
        GaugePointer2.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer2.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer2.Length = 0.037!
        GaugePointer2.Name = "Pointer1"
        GaugePointer2.Style = DevComponents.Instrumentation.PointerStyle.Thermometer
        GaugePointer2.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer2.ThermoBackColor.BorderWidth = 1
        GaugePointer2.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer2.Value = 30
        GaugePointer2.Width = 0.041!
        GaugeLinearScale2.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer2})
        GaugeLinearScale2.Size = New System.Drawing.SizeF(0.3277311!, 0.2352941!)
        GaugeLinearScale2.Visible = False
        GaugeLinearScale3.BorderColor = System.Drawing.Color.White
        GaugeCustomLabel1.Layout.Font = New System.Drawing.Font("宋体", 4.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeCustomLabel1.Layout.ScaleOffset = 0.015!
        GaugeCustomLabel1.Name = "LabelTemplate"
        GaugeCustomLabel1.Text = "高"
        GradientFillColor11.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor11.BorderWidth = 1
        GradientFillColor11.Color1 = System.Drawing.Color.DarkGray
        GradientFillColor11.Color2 = System.Drawing.Color.DarkRed
        GaugeCustomLabel1.TickMark.Layout.FillColor = GradientFillColor11
        GaugeCustomLabel1.TickMark.Layout.Length = 0.035!
        GaugeCustomLabel1.TickMark.Layout.ScaleOffset = 0.082!
        GaugeCustomLabel1.TickMark.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeCustomLabel1.TickMark.Layout.Width = 0.02!
        GaugeCustomLabel1.Value = 89000
        GaugeLinearScale3.CustomLabels.AddRange(New DevComponents.Instrumentation.GaugeCustomLabel() {GaugeCustomLabel1})
        GaugeLinearScale3.Labels.Layout.Font = New System.Drawing.Font("Lucida Handwriting", 10.0!)
        GaugeLinearScale3.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale3.Labels.Layout.ScaleOffset = 0.03!
        GaugeLinearScale3.Labels.Visible = False
        GaugeLinearScale3.Location = CType(resources.GetObject("GaugeLinearScale3.Location"), System.Drawing.PointF)
        GaugeLinearScale3.MajorTickMarks.Interval = 20
        GradientFillColor12.BorderColor = System.Drawing.Color.Black
        GradientFillColor12.BorderWidth = 1
        GradientFillColor12.Color1 = System.Drawing.Color.Black
        GaugeLinearScale3.MajorTickMarks.Layout.FillColor = GradientFillColor12
        GaugeLinearScale3.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale3.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.None
        GaugeLinearScale3.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale3.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeLinearScale3.MajorTickMarks.Layout.Width = 0.021!
        GaugeLinearScale3.MajorTickMarks.Visible = False
        GaugeLinearScale3.MaxPin.EndOffset = 0.028!
        GaugeLinearScale3.MaxPin.Name = "MaxPin"
        GaugeLinearScale3.MaxPin.Visible = False
        GaugeLinearScale3.MaxValue = 100000
        GaugeLinearScale3.MinorTickMarks.Interval = 10
        GradientFillColor13.BorderColor = System.Drawing.Color.Gray
        GradientFillColor13.BorderWidth = 1
        GradientFillColor13.Color1 = System.Drawing.Color.White
        GaugeLinearScale3.MinorTickMarks.Layout.FillColor = GradientFillColor13
        GaugeLinearScale3.MinorTickMarks.Layout.Length = 0.116!
        GaugeLinearScale3.MinorTickMarks.Layout.Width = 0.005!
        GaugeLinearScale3.MinorTickMarks.Visible = False
        GaugeLinearScale3.MinPin.EndOffset = 0.0!
        GaugeLinearScale3.MinPin.Name = "MinPin"
        GaugeLinearScale3.MinPin.Visible = False
        GaugeLinearScale3.Name = "ScaleMain"
        GaugeLinearScale3.Orientation = System.Windows.Forms.Orientation.Vertical
        GaugePointer3.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer3.CapFillColor.BorderWidth = 1
        GaugePointer3.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer3.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer3.FillColor.BorderColor = System.Drawing.Color.Black
        GaugePointer3.FillColor.BorderWidth = 1
        GaugePointer3.FillColor.Color1 = System.Drawing.Color.DarkGreen
        GaugePointer3.FillColor.Color2 = System.Drawing.Color.Green
        GaugePointer3.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.StartToEnd
        GaugePointer3.Length = 0.126!
        GaugePointer3.Name = "BarProduct"
        GaugePointer3.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer3.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer3.ThermoBackColor.BorderWidth = 1
        GaugePointer3.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer3.Value = 80000
        GaugePointer3.Width = 0.11!
        GaugePointer4.BulbOffset = 0.232!
        GaugePointer4.BulbStyle = DevComponents.Instrumentation.BulbStyle.[Default]
        GaugePointer4.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer4.CapFillColor.BorderWidth = 1
        GaugePointer4.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer4.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer4.CapInnerBevel = 0.276!
        GaugePointer4.CapOuterBevel = 0.368!
        GaugePointer4.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.None
        GaugePointer4.CapWidth = 0.942!
        GaugePointer4.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer4.FillColor.BorderWidth = 1
        GaugePointer4.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer4.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer4.Length = 0.111!
        GaugePointer4.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.[Default]
        GaugePointer4.Name = "PointerFloatLine"
        GaugePointer4.NeedleStyle = DevComponents.Instrumentation.NeedlePointerStyle.Style6
        GaugePointer4.Origin = DevComponents.Instrumentation.PointerOrigin.BottomLeft
        GaugePointer4.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer4.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer4.ThermoBackColor.BorderWidth = 1
        GaugePointer4.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer4.Value = 90000
        GaugePointer4.Width = 0.005!
        GaugePointer5.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer5.CapFillColor.BorderWidth = 1
        GaugePointer5.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer5.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer5.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.None
        GaugePointer5.FillColor.BorderColor = System.Drawing.Color.White
        GaugePointer5.FillColor.BorderWidth = 1
        GaugePointer5.FillColor.Color1 = System.Drawing.Color.White
        GaugePointer5.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer5.Length = 0.037!
        GaugePointer5.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.[Default]
        GaugePointer5.Name = "PointerFloat"
        GaugePointer5.Origin = DevComponents.Instrumentation.PointerOrigin.BottomLeft
        GaugePointer5.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer5.ThermoBackColor.BorderWidth = 1
        GaugePointer5.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer5.Tooltip = "浮子"
        GaugePointer5.Value = 90000
        GaugePointer5.Width = 0.009!
        GaugePointer6.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer6.CapFillColor.BorderWidth = 1
        GaugePointer6.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer6.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer6.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer6.FillColor.BorderWidth = 1
        GaugePointer6.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer6.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer6.Image = My.Resources.Resources.r_FloatArrow_Left1_24
        GaugePointer6.Length = 0.05!
        GaugePointer6.Name = "PointerFloatDirection"
        GaugePointer6.ScaleOffset = -0.041!
        GaugePointer6.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer6.ThermoBackColor.BorderWidth = 1
        GaugePointer6.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer6.Value = 90000
        GaugePointer6.Width = 0.05!
        GaugeLinearScale3.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer3, GaugePointer4, GaugePointer5, GaugePointer6})
        GaugeSection3.EndValue = 100000
        GaugeSection3.FillColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GaugeSection3.FillColor.Color2 = System.Drawing.Color.Black
        GaugeSection3.FillColor.GradientAngle = 100
        GaugeSection3.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Angle
        GaugeSection3.Name = "Section1"
        GaugeSection3.StartValue = 0
        GaugeLinearScale3.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection3})
        GaugeLinearScale3.Size = New System.Drawing.SizeF(0.8151261!, 0.55!)
        GaugeLinearScale3.Width = 0.12!
        GaugeLinearScale4.BorderColor = System.Drawing.Color.White
        GaugeLinearScale4.Labels.Layout.Font = New System.Drawing.Font("Lucida Handwriting", 10.0!)
        GaugeLinearScale4.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale4.Labels.Layout.ScaleOffset = 0.03!
        GaugeLinearScale4.Labels.Visible = False
        GaugeLinearScale4.Location = CType(resources.GetObject("GaugeLinearScale4.Location"), System.Drawing.PointF)
        GaugeLinearScale4.MajorTickMarks.Interval = 20
        GradientFillColor14.BorderColor = System.Drawing.Color.Black
        GradientFillColor14.BorderWidth = 1
        GradientFillColor14.Color1 = System.Drawing.Color.Black
        GaugeLinearScale4.MajorTickMarks.Layout.FillColor = GradientFillColor14
        GaugeLinearScale4.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale4.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.None
        GaugeLinearScale4.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale4.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeLinearScale4.MajorTickMarks.Layout.Width = 0.021!
        GaugeLinearScale4.MajorTickMarks.Visible = False
        GaugeLinearScale4.MaxPin.EndOffset = 0.028!
        GaugeLinearScale4.MaxPin.Name = "MaxPin"
        GaugeLinearScale4.MaxPin.Visible = False
        GaugeLinearScale4.MaxValue = 100000
        GaugeLinearScale4.MinorTickMarks.Interval = 10
        GradientFillColor15.BorderColor = System.Drawing.Color.Gray
        GradientFillColor15.BorderWidth = 1
        GradientFillColor15.Color1 = System.Drawing.Color.White
        GaugeLinearScale4.MinorTickMarks.Layout.FillColor = GradientFillColor15
        GaugeLinearScale4.MinorTickMarks.Layout.Length = 0.116!
        GaugeLinearScale4.MinorTickMarks.Layout.Width = 0.005!
        GaugeLinearScale4.MinorTickMarks.Visible = False
        GaugeLinearScale4.MinPin.EndOffset = 0.0!
        GaugeLinearScale4.MinPin.Name = "MinPin"
        GaugeLinearScale4.MinPin.Visible = False
        GaugeLinearScale4.Name = "ScaleLTD"
        GaugeLinearScale4.Orientation = System.Windows.Forms.Orientation.Vertical
        GaugePointer7.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer7.CapFillColor.BorderWidth = 1
        GaugePointer7.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer7.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer7.FillColor.BorderColor = System.Drawing.Color.Black
        GaugePointer7.FillColor.BorderWidth = 1
        GaugePointer7.FillColor.Color1 = System.Drawing.Color.DarkGreen
        GaugePointer7.FillColor.Color2 = System.Drawing.Color.Green
        GaugePointer7.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.StartToEnd
        GaugePointer7.Length = 0.126!
        GaugePointer7.Name = "BarProduct"
        GaugePointer7.ScaleOffset = -0.0015!
        GaugePointer7.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer7.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer7.ThermoBackColor.BorderWidth = 1
        GaugePointer7.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer7.UnderTickMarks = True
        GaugePointer7.Value = 80000
        GaugePointer7.Width = 0.082!
        GaugePointer8.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer8.CapFillColor.BorderWidth = 1
        GaugePointer8.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer8.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer8.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer8.FillColor.BorderWidth = 1
        GaugePointer8.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer8.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer8.Name = "PointerFloatLine"
        GaugePointer8.Origin = DevComponents.Instrumentation.PointerOrigin.BottomLeft
        GaugePointer8.ScaleOffset = 0.019!
        GaugePointer8.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer8.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer8.ThermoBackColor.BorderWidth = 1
        GaugePointer8.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer8.Value = 90000
        GaugePointer8.Width = 0.005!
        GaugePointer9.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer9.CapFillColor.BorderWidth = 1
        GaugePointer9.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer9.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer9.FillColor.BorderColor = System.Drawing.Color.White
        GaugePointer9.FillColor.BorderWidth = 1
        GaugePointer9.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer9.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer9.Length = 0.037!
        GaugePointer9.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.[Default]
        GaugePointer9.Name = "PointerFloat"
        GaugePointer9.Origin = DevComponents.Instrumentation.PointerOrigin.BottomLeft
        GaugePointer9.ScaleOffset = 0.019!
        GaugePointer9.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer9.ThermoBackColor.BorderWidth = 1
        GaugePointer9.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer9.Value = 90000
        GaugePointer9.Width = 0.009!
        GaugePointer10.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer10.CapFillColor.BorderWidth = 1
        GaugePointer10.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer10.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer10.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer10.FillColor.BorderWidth = 1
        GaugePointer10.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer10.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer10.Image = My.Resources.Resources.r_FloatArrow_Left1_24
        GaugePointer10.Length = 0.05!
        GaugePointer10.Name = "PointerFloatDirection"
        GaugePointer10.ScaleOffset = -0.019!
        GaugePointer10.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer10.ThermoBackColor.BorderWidth = 1
        GaugePointer10.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer10.Value = 90000
        GaugePointer10.Width = 0.05!
        GaugeLinearScale4.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer7, GaugePointer8, GaugePointer9, GaugePointer10})
        GaugeSection4.EndValue = 100000
        GaugeSection4.FillColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GaugeSection4.FillColor.Color2 = System.Drawing.Color.Black
        GaugeSection4.FillColor.GradientAngle = 100
        GaugeSection4.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Angle
        GaugeSection4.Name = "Section1"
        GaugeSection4.StartValue = 0
        GaugeLinearScale4.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection4})
        GaugeLinearScale4.Size = New System.Drawing.SizeF(0.697479!, 0.5462185!)
        GaugeLinearScale4.Width = 0.09!
        GaugeLinearScale5.BorderColor = System.Drawing.Color.White
        GaugeLinearScale5.Labels.Layout.Font = New System.Drawing.Font("Lucida Handwriting", 10.0!)
        GaugeLinearScale5.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale5.Labels.Layout.ScaleOffset = 0.03!
        GaugeLinearScale5.Labels.Visible = False
        GaugeLinearScale5.Location = CType(resources.GetObject("GaugeLinearScale5.Location"), System.Drawing.PointF)
        GaugeLinearScale5.MajorTickMarks.Interval = 20
        GradientFillColor16.BorderColor = System.Drawing.Color.Black
        GradientFillColor16.BorderWidth = 1
        GradientFillColor16.Color1 = System.Drawing.Color.Black
        GaugeLinearScale5.MajorTickMarks.Layout.FillColor = GradientFillColor16
        GaugeLinearScale5.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale5.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.None
        GaugeLinearScale5.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale5.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeLinearScale5.MajorTickMarks.Layout.Width = 0.021!
        GaugeLinearScale5.MajorTickMarks.Visible = False
        GaugeLinearScale5.MaxPin.EndOffset = 0.028!
        GaugeLinearScale5.MaxPin.Name = "MaxPin"
        GaugeLinearScale5.MaxPin.Visible = False
        GaugeLinearScale5.MaxValue = 100000
        GaugeLinearScale5.MinorTickMarks.Interval = 10
        GradientFillColor17.BorderColor = System.Drawing.Color.Gray
        GradientFillColor17.BorderWidth = 1
        GradientFillColor17.Color1 = System.Drawing.Color.White
        GaugeLinearScale5.MinorTickMarks.Layout.FillColor = GradientFillColor17
        GaugeLinearScale5.MinorTickMarks.Layout.Length = 0.116!
        GaugeLinearScale5.MinorTickMarks.Layout.Width = 0.005!
        GaugeLinearScale5.MinorTickMarks.Visible = False
        GaugeLinearScale5.MinPin.EndOffset = 0.0!
        GaugeLinearScale5.MinPin.Name = "MinPin"
        GaugeLinearScale5.MinPin.Visible = False
        GaugeLinearScale5.Name = "ScaleSecond"
        GaugeLinearScale5.Orientation = System.Windows.Forms.Orientation.Vertical
        GaugePointer11.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer11.CapFillColor.BorderWidth = 1
        GaugePointer11.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer11.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer11.FillColor.BorderColor = System.Drawing.Color.Black
        GaugePointer11.FillColor.BorderWidth = 1
        GaugePointer11.FillColor.Color1 = System.Drawing.Color.DarkGreen
        GaugePointer11.FillColor.Color2 = System.Drawing.Color.Green
        GaugePointer11.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.StartToEnd
        GaugePointer11.Length = 0.126!
        GaugePointer11.Name = "BarProduct"
        GaugePointer11.ScaleOffset = -0.0015!
        GaugePointer11.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer11.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer11.ThermoBackColor.BorderWidth = 1
        GaugePointer11.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer11.UnderTickMarks = True
        GaugePointer11.Value = 80000
        GaugePointer11.Width = 0.104!
        GaugePointer12.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer12.CapFillColor.BorderWidth = 1
        GaugePointer12.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer12.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer12.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer12.FillColor.BorderWidth = 1
        GaugePointer12.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer12.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer12.Name = "PointerFloatLine"
        GaugePointer12.Origin = DevComponents.Instrumentation.PointerOrigin.BottomLeft
        GaugePointer12.ScaleOffset = 0.01!
        GaugePointer12.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer12.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer12.ThermoBackColor.BorderWidth = 1
        GaugePointer12.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer12.Value = 90000
        GaugePointer12.Width = 0.005!
        GaugePointer13.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer13.CapFillColor.BorderWidth = 1
        GaugePointer13.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer13.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer13.FillColor.BorderColor = System.Drawing.Color.White
        GaugePointer13.FillColor.BorderWidth = 1
        GaugePointer13.FillColor.Color1 = System.Drawing.Color.White
        GaugePointer13.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer13.Length = 0.037!
        GaugePointer13.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.[Default]
        GaugePointer13.Name = "PointerFloat"
        GaugePointer13.ScaleOffset = 0.01!
        GaugePointer13.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer13.ThermoBackColor.BorderWidth = 1
        GaugePointer13.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer13.Value = 90000
        GaugePointer13.Width = 0.009!
        GaugePointer14.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer14.CapFillColor.BorderWidth = 1
        GaugePointer14.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer14.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer14.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer14.FillColor.BorderWidth = 1
        GaugePointer14.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer14.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer14.Image = My.Resources.Resources.r_FloatArrow_Left1_24
        GaugePointer14.Length = 0.05!
        GaugePointer14.Name = "PointerFloatDirection"
        GaugePointer14.ScaleOffset = -0.03!
        GaugePointer14.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer14.ThermoBackColor.BorderWidth = 1
        GaugePointer14.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer14.Value = 90000
        GaugePointer14.Width = 0.05!
        GaugeLinearScale5.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer11, GaugePointer12, GaugePointer13, GaugePointer14})
        GaugeSection5.EndValue = 100000
        GaugeSection5.FillColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GaugeSection5.FillColor.Color2 = System.Drawing.Color.Black
        GaugeSection5.FillColor.GradientAngle = 100
        GaugeSection5.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Angle
        GaugeSection5.Name = "Section1"
        GaugeSection5.StartValue = 0
        GaugeLinearScale5.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection5})
        GaugeLinearScale5.Size = New System.Drawing.SizeF(0.8151261!, 0.55!)
        GaugeLinearScale5.Width = 0.11!
        GaugeLinearScale6.BorderColor = System.Drawing.Color.White
        GaugeLinearScale6.Labels.Layout.Font = New System.Drawing.Font("Lucida Handwriting", 10.0!)
        GaugeLinearScale6.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale6.Labels.Layout.ScaleOffset = 0.03!
        GaugeLinearScale6.Labels.Visible = False
        GaugeLinearScale6.Location = CType(resources.GetObject("GaugeLinearScale6.Location"), System.Drawing.PointF)
        GaugeLinearScale6.MajorTickMarks.Interval = 20
        GradientFillColor18.BorderColor = System.Drawing.Color.Black
        GradientFillColor18.BorderWidth = 1
        GradientFillColor18.Color1 = System.Drawing.Color.Black
        GaugeLinearScale6.MajorTickMarks.Layout.FillColor = GradientFillColor18
        GaugeLinearScale6.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale6.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.None
        GaugeLinearScale6.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale6.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.HorizontalLine
        GaugeLinearScale6.MajorTickMarks.Layout.Width = 0.021!
        GaugeLinearScale6.MajorTickMarks.Visible = False
        GaugeLinearScale6.MaxPin.EndOffset = 0.1!
        GaugeLinearScale6.MaxPin.Label.Layout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        GaugeLinearScale6.MaxPin.Label.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Center
        GaugeLinearScale6.MaxPin.Label.Layout.ScaleOffset = 0.06!
        GaugeLinearScale6.MaxPin.Label.Text = "Alarm3"
        GaugeLinearScale6.MaxPin.Length = 0.011!
        GaugeLinearScale6.MaxPin.Name = "MaxPin"
        GaugeLinearScale6.MaxPin.ScaleOffset = 0.5!
        GaugeLinearScale6.MaxPin.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Text
        GaugeLinearScale6.MaxPin.Visible = False
        GaugeLinearScale6.MaxValue = 100000
        GaugeLinearScale6.MinorTickMarks.Interval = 10
        GradientFillColor19.BorderColor = System.Drawing.Color.Gray
        GradientFillColor19.BorderWidth = 1
        GradientFillColor19.Color1 = System.Drawing.Color.White
        GaugeLinearScale6.MinorTickMarks.Layout.FillColor = GradientFillColor19
        GaugeLinearScale6.MinorTickMarks.Layout.Length = 0.116!
        GaugeLinearScale6.MinorTickMarks.Layout.Width = 0.005!
        GaugeLinearScale6.MinorTickMarks.Visible = False
        GaugeLinearScale6.MinPin.EndOffset = 0.0!
        GaugeLinearScale6.MinPin.Name = "MinPin"
        GaugeLinearScale6.MinPin.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Text
        GaugeLinearScale6.MinValue = 75000
        GaugeLinearScale6.Name = "ScaleAlarm"
        GaugeLinearScale6.Orientation = System.Windows.Forms.Orientation.Vertical
        GaugePointer15.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer15.CapFillColor.BorderWidth = 1
        GaugePointer15.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer15.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer15.FillColor.BorderColor = System.Drawing.Color.Black
        GaugePointer15.FillColor.BorderWidth = 1
        GaugePointer15.FillColor.Color1 = System.Drawing.Color.DarkGreen
        GaugePointer15.FillColor.Color2 = System.Drawing.Color.Green
        GaugePointer15.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.StartToEnd
        GaugePointer15.Length = 0.126!
        GaugePointer15.Name = "BarProduct"
        GaugePointer15.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer15.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer15.ThermoBackColor.BorderWidth = 1
        GaugePointer15.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer15.UnderTickMarks = True
        GaugePointer15.Value = 80000
        GaugePointer15.Width = 0.042!
        GaugeLinearScale6.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer15})
        GaugeSection6.EndValue = 100000
        GaugeSection6.FillColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GaugeSection6.FillColor.Color2 = System.Drawing.Color.Black
        GaugeSection6.FillColor.GradientAngle = 100
        GaugeSection6.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Angle
        GaugeSection6.Name = "Section1"
        GaugeSection6.StartValue = 0
        GaugeLinearScale6.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection6})
        GaugeLinearScale6.Size = New System.Drawing.SizeF(0.7142857!, 0.1375!)
        GaugeLinearScale6.Width = 0.05!
        Me.xGauge.LinearScales.AddRange(New DevComponents.Instrumentation.GaugeLinearScale() {GaugeLinearScale1, GaugeLinearScale2, GaugeLinearScale3, GaugeLinearScale4, GaugeLinearScale5, GaugeLinearScale6})
        Me.xGauge.Location = New System.Drawing.Point(0, 0)
        Me.xGauge.Name = "xGauge"
        Me.xGauge.Size = New System.Drawing.Size(548, 390)
        Me.xGauge.TabIndex = 4
        Me.xGauge.Text = "液位计"
        '
        'xImageListFlow
        '
        Me.xImageListFlow.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageListFlow.Images.Add("in", My.Resources.rIn_48)
        Me.xImageListFlow.Images.Add("out", My.Resources.rOut_48)
        '
        'xGaugeListView
        '
        Me.xGaugeListView.AllowUserToAddRows = False
        Me.xGaugeListView.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.xGaugeListView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.xGaugeListView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.xGaugeListView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xGaugeListView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnIndex, Me.xColumnName, Me.fGaugeStateText, Me.xColumnLevel, Me.xColumnTem})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xGaugeListView.DefaultCellStyle = DataGridViewCellStyle2
        Me.xGaugeListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGaugeListView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xGaugeListView.Location = New System.Drawing.Point(0, 0)
        Me.xGaugeListView.Name = "xGaugeListView"
        Me.xGaugeListView.ReadOnly = True
        Me.xGaugeListView.RowTemplate.Height = 23
        Me.xGaugeListView.Size = New System.Drawing.Size(548, 119)
        Me.xGaugeListView.TabIndex = 6
        Me.xGaugeListView.VirtualMode = True
        '
        'xColumnIndex
        '
        Me.xColumnIndex.FillWeight = 50.0!
        Me.xColumnIndex.HeaderText = "序号"
        Me.xColumnIndex.Name = "xColumnIndex"
        Me.xColumnIndex.ReadOnly = True
        Me.xColumnIndex.Width = 60
        '
        'xColumnName
        '
        Me.xColumnName.DataPropertyName = "fGaugeName"
        Me.xColumnName.FillWeight = 80.0!
        Me.xColumnName.HeaderText = "仪表名称"
        Me.xColumnName.Name = "xColumnName"
        Me.xColumnName.ReadOnly = True
        '
        'fGaugeStateText
        '
        Me.fGaugeStateText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fGaugeStateText.DataPropertyName = "fGaugeStateText"
        Me.fGaugeStateText.HeaderText = "仪表状态"
        Me.fGaugeStateText.Name = "fGaugeStateText"
        Me.fGaugeStateText.ReadOnly = True
        '
        'xColumnLevel
        '
        Me.xColumnLevel.FillWeight = 50.0!
        Me.xColumnLevel.HeaderText = "液位"
        Me.xColumnLevel.Name = "xColumnLevel"
        Me.xColumnLevel.ReadOnly = True
        Me.xColumnLevel.Width = 80
        '
        'xColumnTem
        '
        Me.xColumnTem.FillWeight = 50.0!
        Me.xColumnTem.HeaderText = "温度"
        Me.xColumnTem.Name = "xColumnTem"
        Me.xColumnTem.ReadOnly = True
        Me.xColumnTem.Width = 80
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.xGaugeListView)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(2, 394)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(548, 119)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 7
        Me.PanelEx2.Text = "PanelEx2"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.xSecondTem)
        Me.PanelEx3.Controls.Add(Me.xSecondLevel)
        Me.PanelEx3.Controls.Add(Me.xSecondState)
        Me.PanelEx3.Controls.Add(Me.xSecondFloat)
        Me.PanelEx3.Controls.Add(Me.xMainTem)
        Me.PanelEx3.Controls.Add(Me.xMainLevel)
        Me.PanelEx3.Controls.Add(Me.xMainState)
        Me.PanelEx3.Controls.Add(Me.xMainFloat)
        Me.PanelEx3.Controls.Add(Me.xAlarmLevel)
        Me.PanelEx3.Controls.Add(Me.xAlertState)
        Me.PanelEx3.Controls.Add(Me.xLTDCurrentDensity)
        Me.PanelEx3.Controls.Add(Me.xLTDTemperatureOrSeroLevel)
        Me.PanelEx3.Controls.Add(Me.xLTDState)
        Me.PanelEx3.Controls.Add(Me.xLTDFloat)
        Me.PanelEx3.Controls.Add(Me.xProduct)
        Me.PanelEx3.Controls.Add(Me.xTankName)
        Me.PanelEx3.Controls.Add(Me.xDeviationAlarm)
        Me.PanelEx3.Controls.Add(Me.xGauge)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx3.Location = New System.Drawing.Point(2, 2)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(548, 392)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemDesignTimeBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 8
        Me.PanelEx3.Text = "PanelEx3"
        '
        'xSecondTem
        '
        Me.xSecondTem.BackColor = System.Drawing.Color.Transparent
        Me.xSecondTem.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSecondTem.Location = New System.Drawing.Point(434, 249)
        Me.xSecondTem.Margin = New System.Windows.Forms.Padding(0)
        Me.xSecondTem.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xSecondTem.mCaption = Nothing
        Me.xSecondTem.mCaptionWidth = 80
        Me.xSecondTem.mDecimalPlace = Nothing
        Me.xSecondTem.mDisableRoundOff = False
        Me.xSecondTem.mForeColor = System.Drawing.Color.Yellow
        Me.xSecondTem.mHalt = False
        Me.xSecondTem.mHelpText = Nothing
        Me.xSecondTem.mLoaded = True
        Me.xSecondTem.mNoneUnitText = ""
        Me.xSecondTem.mReadonly = True
        Me.xSecondTem.mShowCaption = False
        Me.xSecondTem.mShowControlWidth = 96
        Me.xSecondTem.mShowUnite = False
        Me.xSecondTem.mShowUnitWithValue = True
        Me.xSecondTem.mSpaceBeforeValue = 10
        Me.xSecondTem.mTextFont = Nothing
        Me.xSecondTem.mUDNullValueInfo = ""
        Me.xSecondTem.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
        Me.xSecondTem.mValue = Nothing
        Me.xSecondTem.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xSecondTem.Name = "xSecondTem"
        Me.xSecondTem.Size = New System.Drawing.Size(96, 26)
        Me.xSecondTem.TabIndex = 36
        '
        'xSecondLevel
        '
        Me.xSecondLevel.BackColor = System.Drawing.Color.Transparent
        Me.xSecondLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSecondLevel.Location = New System.Drawing.Point(434, 223)
        Me.xSecondLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xSecondLevel.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xSecondLevel.mCaption = Nothing
        Me.xSecondLevel.mCaptionWidth = 80
        Me.xSecondLevel.mDecimalPlace = Nothing
        Me.xSecondLevel.mDisableRoundOff = False
        Me.xSecondLevel.mForeColor = System.Drawing.Color.Yellow
        Me.xSecondLevel.mHalt = False
        Me.xSecondLevel.mHelpText = Nothing
        Me.xSecondLevel.mLoaded = True
        Me.xSecondLevel.mNoneUnitText = ""
        Me.xSecondLevel.mReadonly = True
        Me.xSecondLevel.mShowCaption = False
        Me.xSecondLevel.mShowControlWidth = 96
        Me.xSecondLevel.mShowUnite = False
        Me.xSecondLevel.mShowUnitWithValue = True
        Me.xSecondLevel.mSpaceBeforeValue = 10
        Me.xSecondLevel.mTextFont = Nothing
        Me.xSecondLevel.mUDNullValueInfo = ""
        Me.xSecondLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xSecondLevel.mValue = Nothing
        Me.xSecondLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xSecondLevel.Name = "xSecondLevel"
        Me.xSecondLevel.Size = New System.Drawing.Size(96, 26)
        Me.xSecondLevel.TabIndex = 35
        '
        'xSecondState
        '
        Me.xSecondState.BackColor = System.Drawing.Color.Transparent
        Me.xSecondState.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSecondState.Location = New System.Drawing.Point(434, 197)
        Me.xSecondState.Margin = New System.Windows.Forms.Padding(0)
        Me.xSecondState.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xSecondState.mCaption = Nothing
        Me.xSecondState.mCaptionWidth = 80
        Me.xSecondState.mDecimalPlace = Nothing
        Me.xSecondState.mDisableRoundOff = False
        Me.xSecondState.mForeColor = System.Drawing.Color.Yellow
        Me.xSecondState.mHalt = False
        Me.xSecondState.mHelpText = Nothing
        Me.xSecondState.mLoaded = True
        Me.xSecondState.mNoneUnitText = ""
        Me.xSecondState.mReadonly = True
        Me.xSecondState.mShowCaption = False
        Me.xSecondState.mShowControlWidth = 96
        Me.xSecondState.mShowUnite = False
        Me.xSecondState.mShowUnitWithValue = True
        Me.xSecondState.mSpaceBeforeValue = 10
        Me.xSecondState.mTextFont = Nothing
        Me.xSecondState.mUDNullValueInfo = ""
        Me.xSecondState.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.none
        Me.xSecondState.mValue = Nothing
        Me.xSecondState.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xSecondState.Name = "xSecondState"
        Me.xSecondState.Size = New System.Drawing.Size(96, 26)
        Me.xSecondState.TabIndex = 34
        '
        'xSecondFloat
        '
        Me.xSecondFloat.BackColor = System.Drawing.Color.Transparent
        Me.xSecondFloat.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSecondFloat.Location = New System.Drawing.Point(434, 171)
        Me.xSecondFloat.Margin = New System.Windows.Forms.Padding(0)
        Me.xSecondFloat.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xSecondFloat.mCaption = Nothing
        Me.xSecondFloat.mCaptionWidth = 80
        Me.xSecondFloat.mDecimalPlace = Nothing
        Me.xSecondFloat.mDisableRoundOff = False
        Me.xSecondFloat.mForeColor = System.Drawing.Color.Yellow
        Me.xSecondFloat.mHalt = False
        Me.xSecondFloat.mHelpText = Nothing
        Me.xSecondFloat.mLoaded = True
        Me.xSecondFloat.mNoneUnitText = ""
        Me.xSecondFloat.mReadonly = True
        Me.xSecondFloat.mShowCaption = False
        Me.xSecondFloat.mShowControlWidth = 96
        Me.xSecondFloat.mShowUnite = False
        Me.xSecondFloat.mShowUnitWithValue = True
        Me.xSecondFloat.mSpaceBeforeValue = 10
        Me.xSecondFloat.mTextFont = Nothing
        Me.xSecondFloat.mUDNullValueInfo = ""
        Me.xSecondFloat.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.none
        Me.xSecondFloat.mValue = Nothing
        Me.xSecondFloat.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xSecondFloat.Name = "xSecondFloat"
        Me.xSecondFloat.Size = New System.Drawing.Size(96, 26)
        Me.xSecondFloat.TabIndex = 33
        '
        'xMainTem
        '
        Me.xMainTem.BackColor = System.Drawing.Color.Transparent
        Me.xMainTem.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMainTem.Location = New System.Drawing.Point(109, 249)
        Me.xMainTem.Margin = New System.Windows.Forms.Padding(0)
        Me.xMainTem.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xMainTem.mCaption = Nothing
        Me.xMainTem.mCaptionWidth = 80
        Me.xMainTem.mDecimalPlace = Nothing
        Me.xMainTem.mDisableRoundOff = False
        Me.xMainTem.mForeColor = System.Drawing.Color.Yellow
        Me.xMainTem.mHalt = False
        Me.xMainTem.mHelpText = Nothing
        Me.xMainTem.mLoaded = True
        Me.xMainTem.mNoneUnitText = ""
        Me.xMainTem.mReadonly = True
        Me.xMainTem.mShowCaption = False
        Me.xMainTem.mShowControlWidth = 96
        Me.xMainTem.mShowUnite = False
        Me.xMainTem.mShowUnitWithValue = True
        Me.xMainTem.mSpaceBeforeValue = 10
        Me.xMainTem.mTextFont = Nothing
        Me.xMainTem.mUDNullValueInfo = ""
        Me.xMainTem.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
        Me.xMainTem.mValue = Nothing
        Me.xMainTem.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xMainTem.Name = "xMainTem"
        Me.xMainTem.Size = New System.Drawing.Size(96, 26)
        Me.xMainTem.TabIndex = 32
        '
        'xMainLevel
        '
        Me.xMainLevel.BackColor = System.Drawing.Color.Transparent
        Me.xMainLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMainLevel.Location = New System.Drawing.Point(109, 223)
        Me.xMainLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xMainLevel.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xMainLevel.mCaption = Nothing
        Me.xMainLevel.mCaptionWidth = 80
        Me.xMainLevel.mDecimalPlace = Nothing
        Me.xMainLevel.mDisableRoundOff = False
        Me.xMainLevel.mForeColor = System.Drawing.Color.Yellow
        Me.xMainLevel.mHalt = False
        Me.xMainLevel.mHelpText = Nothing
        Me.xMainLevel.mLoaded = True
        Me.xMainLevel.mNoneUnitText = ""
        Me.xMainLevel.mReadonly = True
        Me.xMainLevel.mShowCaption = False
        Me.xMainLevel.mShowControlWidth = 96
        Me.xMainLevel.mShowUnite = False
        Me.xMainLevel.mShowUnitWithValue = True
        Me.xMainLevel.mSpaceBeforeValue = 10
        Me.xMainLevel.mTextFont = Nothing
        Me.xMainLevel.mUDNullValueInfo = ""
        Me.xMainLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xMainLevel.mValue = Nothing
        Me.xMainLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xMainLevel.Name = "xMainLevel"
        Me.xMainLevel.Size = New System.Drawing.Size(96, 26)
        Me.xMainLevel.TabIndex = 31
        '
        'xMainState
        '
        Me.xMainState.BackColor = System.Drawing.Color.Transparent
        Me.xMainState.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMainState.Location = New System.Drawing.Point(109, 197)
        Me.xMainState.Margin = New System.Windows.Forms.Padding(0)
        Me.xMainState.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xMainState.mCaption = Nothing
        Me.xMainState.mCaptionWidth = 80
        Me.xMainState.mDecimalPlace = Nothing
        Me.xMainState.mDisableRoundOff = False
        Me.xMainState.mForeColor = System.Drawing.Color.Yellow
        Me.xMainState.mHalt = False
        Me.xMainState.mHelpText = Nothing
        Me.xMainState.mLoaded = True
        Me.xMainState.mNoneUnitText = ""
        Me.xMainState.mReadonly = True
        Me.xMainState.mShowCaption = False
        Me.xMainState.mShowControlWidth = 96
        Me.xMainState.mShowUnite = False
        Me.xMainState.mShowUnitWithValue = True
        Me.xMainState.mSpaceBeforeValue = 10
        Me.xMainState.mTextFont = Nothing
        Me.xMainState.mUDNullValueInfo = ""
        Me.xMainState.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.none
        Me.xMainState.mValue = Nothing
        Me.xMainState.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xMainState.Name = "xMainState"
        Me.xMainState.Size = New System.Drawing.Size(96, 26)
        Me.xMainState.TabIndex = 30
        '
        'xMainFloat
        '
        Me.xMainFloat.BackColor = System.Drawing.Color.Transparent
        Me.xMainFloat.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMainFloat.Location = New System.Drawing.Point(109, 171)
        Me.xMainFloat.Margin = New System.Windows.Forms.Padding(0)
        Me.xMainFloat.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xMainFloat.mCaption = Nothing
        Me.xMainFloat.mCaptionWidth = 80
        Me.xMainFloat.mDecimalPlace = Nothing
        Me.xMainFloat.mDisableRoundOff = False
        Me.xMainFloat.mForeColor = System.Drawing.Color.Yellow
        Me.xMainFloat.mHalt = False
        Me.xMainFloat.mHelpText = Nothing
        Me.xMainFloat.mLoaded = True
        Me.xMainFloat.mNoneUnitText = ""
        Me.xMainFloat.mReadonly = True
        Me.xMainFloat.mShowCaption = False
        Me.xMainFloat.mShowControlWidth = 96
        Me.xMainFloat.mShowUnite = False
        Me.xMainFloat.mShowUnitWithValue = True
        Me.xMainFloat.mSpaceBeforeValue = 10
        Me.xMainFloat.mTextFont = Nothing
        Me.xMainFloat.mUDNullValueInfo = ""
        Me.xMainFloat.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xMainFloat.mValue = Nothing
        Me.xMainFloat.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xMainFloat.Name = "xMainFloat"
        Me.xMainFloat.Size = New System.Drawing.Size(96, 26)
        Me.xMainFloat.TabIndex = 29
        '
        'xAlarmLevel
        '
        Me.xAlarmLevel.BackColor = System.Drawing.Color.Transparent
        Me.xAlarmLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xAlarmLevel.Location = New System.Drawing.Point(62, 137)
        Me.xAlarmLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xAlarmLevel.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xAlarmLevel.mCaption = Nothing
        Me.xAlarmLevel.mCaptionWidth = 80
        Me.xAlarmLevel.mDecimalPlace = Nothing
        Me.xAlarmLevel.mDisableRoundOff = False
        Me.xAlarmLevel.mForeColor = System.Drawing.Color.Yellow
        Me.xAlarmLevel.mHalt = False
        Me.xAlarmLevel.mHelpText = Nothing
        Me.xAlarmLevel.mLoaded = True
        Me.xAlarmLevel.mNoneUnitText = ""
        Me.xAlarmLevel.mReadonly = True
        Me.xAlarmLevel.mShowCaption = False
        Me.xAlarmLevel.mShowControlWidth = 96
        Me.xAlarmLevel.mShowUnite = False
        Me.xAlarmLevel.mShowUnitWithValue = True
        Me.xAlarmLevel.mSpaceBeforeValue = 10
        Me.xAlarmLevel.mTextFont = Nothing
        Me.xAlarmLevel.mUDNullValueInfo = ""
        Me.xAlarmLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xAlarmLevel.mValue = Nothing
        Me.xAlarmLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xAlarmLevel.Name = "xAlarmLevel"
        Me.xAlarmLevel.Size = New System.Drawing.Size(96, 26)
        Me.xAlarmLevel.TabIndex = 28
        '
        'xAlertState
        '
        Me.xAlertState.BackColor = System.Drawing.Color.Transparent
        Me.xAlertState.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xAlertState.Location = New System.Drawing.Point(62, 111)
        Me.xAlertState.Margin = New System.Windows.Forms.Padding(0)
        Me.xAlertState.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xAlertState.mCaption = Nothing
        Me.xAlertState.mCaptionWidth = 80
        Me.xAlertState.mDecimalPlace = Nothing
        Me.xAlertState.mDisableRoundOff = False
        Me.xAlertState.mForeColor = System.Drawing.Color.Yellow
        Me.xAlertState.mHalt = False
        Me.xAlertState.mHelpText = Nothing
        Me.xAlertState.mLoaded = True
        Me.xAlertState.mNoneUnitText = ""
        Me.xAlertState.mReadonly = True
        Me.xAlertState.mShowCaption = False
        Me.xAlertState.mShowControlWidth = 96
        Me.xAlertState.mShowUnite = False
        Me.xAlertState.mShowUnitWithValue = True
        Me.xAlertState.mSpaceBeforeValue = 10
        Me.xAlertState.mTextFont = Nothing
        Me.xAlertState.mUDNullValueInfo = ""
        Me.xAlertState.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.none
        Me.xAlertState.mValue = Nothing
        Me.xAlertState.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xAlertState.Name = "xAlertState"
        Me.xAlertState.Size = New System.Drawing.Size(96, 26)
        Me.xAlertState.TabIndex = 27
        '
        'xLTDCurrentDensity
        '
        Me.xLTDCurrentDensity.BackColor = System.Drawing.Color.Transparent
        Me.xLTDCurrentDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLTDCurrentDensity.Location = New System.Drawing.Point(318, 62)
        Me.xLTDCurrentDensity.Margin = New System.Windows.Forms.Padding(0)
        Me.xLTDCurrentDensity.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xLTDCurrentDensity.mCaption = Nothing
        Me.xLTDCurrentDensity.mCaptionWidth = 80
        Me.xLTDCurrentDensity.mDecimalPlace = Nothing
        Me.xLTDCurrentDensity.mDisableRoundOff = False
        Me.xLTDCurrentDensity.mForeColor = System.Drawing.Color.Yellow
        Me.xLTDCurrentDensity.mHalt = False
        Me.xLTDCurrentDensity.mHelpText = Nothing
        Me.xLTDCurrentDensity.mLoaded = True
        Me.xLTDCurrentDensity.mNoneUnitText = ""
        Me.xLTDCurrentDensity.mReadonly = True
        Me.xLTDCurrentDensity.mShowCaption = False
        Me.xLTDCurrentDensity.mShowControlWidth = 96
        Me.xLTDCurrentDensity.mShowUnite = False
        Me.xLTDCurrentDensity.mShowUnitWithValue = True
        Me.xLTDCurrentDensity.mSpaceBeforeValue = 10
        Me.xLTDCurrentDensity.mTextFont = Nothing
        Me.xLTDCurrentDensity.mUDNullValueInfo = ""
        Me.xLTDCurrentDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.density
        Me.xLTDCurrentDensity.mValue = Nothing
        Me.xLTDCurrentDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLTDCurrentDensity.Name = "xLTDCurrentDensity"
        Me.xLTDCurrentDensity.Size = New System.Drawing.Size(96, 26)
        Me.xLTDCurrentDensity.TabIndex = 26
        '
        'xLTDTemperatureOrSeroLevel
        '
        Me.xLTDTemperatureOrSeroLevel.BackColor = System.Drawing.Color.Transparent
        Me.xLTDTemperatureOrSeroLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLTDTemperatureOrSeroLevel.Location = New System.Drawing.Point(318, 36)
        Me.xLTDTemperatureOrSeroLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xLTDTemperatureOrSeroLevel.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xLTDTemperatureOrSeroLevel.mCaption = Nothing
        Me.xLTDTemperatureOrSeroLevel.mCaptionWidth = 80
        Me.xLTDTemperatureOrSeroLevel.mDecimalPlace = Nothing
        Me.xLTDTemperatureOrSeroLevel.mDisableRoundOff = False
        Me.xLTDTemperatureOrSeroLevel.mForeColor = System.Drawing.Color.Yellow
        Me.xLTDTemperatureOrSeroLevel.mHalt = False
        Me.xLTDTemperatureOrSeroLevel.mHelpText = Nothing
        Me.xLTDTemperatureOrSeroLevel.mLoaded = True
        Me.xLTDTemperatureOrSeroLevel.mNoneUnitText = ""
        Me.xLTDTemperatureOrSeroLevel.mReadonly = True
        Me.xLTDTemperatureOrSeroLevel.mShowCaption = False
        Me.xLTDTemperatureOrSeroLevel.mShowControlWidth = 96
        Me.xLTDTemperatureOrSeroLevel.mShowUnite = False
        Me.xLTDTemperatureOrSeroLevel.mShowUnitWithValue = True
        Me.xLTDTemperatureOrSeroLevel.mSpaceBeforeValue = 10
        Me.xLTDTemperatureOrSeroLevel.mTextFont = Nothing
        Me.xLTDTemperatureOrSeroLevel.mUDNullValueInfo = ""
        Me.xLTDTemperatureOrSeroLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
        Me.xLTDTemperatureOrSeroLevel.mValue = Nothing
        Me.xLTDTemperatureOrSeroLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLTDTemperatureOrSeroLevel.Name = "xLTDTemperatureOrSeroLevel"
        Me.xLTDTemperatureOrSeroLevel.Size = New System.Drawing.Size(96, 26)
        Me.xLTDTemperatureOrSeroLevel.TabIndex = 25
        '
        'xLTDState
        '
        Me.xLTDState.BackColor = System.Drawing.Color.Transparent
        Me.xLTDState.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLTDState.Location = New System.Drawing.Point(222, 62)
        Me.xLTDState.Margin = New System.Windows.Forms.Padding(0)
        Me.xLTDState.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xLTDState.mCaption = Nothing
        Me.xLTDState.mCaptionWidth = 80
        Me.xLTDState.mDecimalPlace = Nothing
        Me.xLTDState.mDisableRoundOff = False
        Me.xLTDState.mForeColor = System.Drawing.Color.Yellow
        Me.xLTDState.mHalt = False
        Me.xLTDState.mHelpText = "仪表状态"
        Me.xLTDState.mLoaded = True
        Me.xLTDState.mNoneUnitText = ""
        Me.xLTDState.mReadonly = True
        Me.xLTDState.mShowCaption = False
        Me.xLTDState.mShowControlWidth = 96
        Me.xLTDState.mShowUnite = False
        Me.xLTDState.mShowUnitWithValue = True
        Me.xLTDState.mSpaceBeforeValue = 10
        Me.xLTDState.mTextFont = Nothing
        Me.xLTDState.mUDNullValueInfo = ""
        Me.xLTDState.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.none
        Me.xLTDState.mValue = Nothing
        Me.xLTDState.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLTDState.Name = "xLTDState"
        Me.xLTDState.Size = New System.Drawing.Size(96, 26)
        Me.xLTDState.TabIndex = 24
        '
        'xLTDFloat
        '
        Me.xLTDFloat.BackColor = System.Drawing.Color.Transparent
        Me.xLTDFloat.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLTDFloat.Location = New System.Drawing.Point(222, 36)
        Me.xLTDFloat.Margin = New System.Windows.Forms.Padding(0)
        Me.xLTDFloat.mBackColor = System.Drawing.SystemColors.WindowText
        Me.xLTDFloat.mCaption = Nothing
        Me.xLTDFloat.mCaptionWidth = 80
        Me.xLTDFloat.mDecimalPlace = Nothing
        Me.xLTDFloat.mDisableRoundOff = False
        Me.xLTDFloat.mForeColor = System.Drawing.Color.Yellow
        Me.xLTDFloat.mHalt = False
        Me.xLTDFloat.mHelpText = Nothing
        Me.xLTDFloat.mLoaded = True
        Me.xLTDFloat.mNoneUnitText = ""
        Me.xLTDFloat.mReadonly = True
        Me.xLTDFloat.mShowCaption = False
        Me.xLTDFloat.mShowControlWidth = 96
        Me.xLTDFloat.mShowUnite = False
        Me.xLTDFloat.mShowUnitWithValue = True
        Me.xLTDFloat.mSpaceBeforeValue = 10
        Me.xLTDFloat.mTextFont = Nothing
        Me.xLTDFloat.mUDNullValueInfo = ""
        Me.xLTDFloat.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xLTDFloat.mValue = Nothing
        Me.xLTDFloat.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLTDFloat.Name = "xLTDFloat"
        Me.xLTDFloat.Size = New System.Drawing.Size(96, 26)
        Me.xLTDFloat.TabIndex = 23
        '
        'xProduct
        '
        Me.xProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xProduct.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.xProduct.Border.Class = "TextBoxBorder"
        Me.xProduct.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xProduct.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xProduct.ForeColor = System.Drawing.Color.White
        Me.xProduct.Location = New System.Drawing.Point(373, 0)
        Me.xProduct.Name = "xProduct"
        Me.xProduct.ReadOnly = True
        Me.xProduct.Size = New System.Drawing.Size(175, 34)
        Me.xProduct.TabIndex = 22
        Me.xProduct.Text = "LNG"
        Me.xProduct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'xTankName
        '
        Me.xTankName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xTankName.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.xTankName.Border.Class = "TextBoxBorder"
        Me.xTankName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTankName.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankName.ForeColor = System.Drawing.Color.White
        Me.xTankName.Location = New System.Drawing.Point(0, 0)
        Me.xTankName.Name = "xTankName"
        Me.xTankName.ReadOnly = True
        Me.xTankName.Size = New System.Drawing.Size(175, 34)
        Me.xTankName.TabIndex = 21
        Me.xTankName.Text = "T01"
        Me.xTankName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'xDeviationAlarm
        '
        Me.xDeviationAlarm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xDeviationAlarm.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.xDeviationAlarm.Border.Class = "TextBoxBorder"
        Me.xDeviationAlarm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDeviationAlarm.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.xDeviationAlarm.ForeColor = System.Drawing.Color.Yellow
        Me.xDeviationAlarm.Location = New System.Drawing.Point(183, 330)
        Me.xDeviationAlarm.Name = "xDeviationAlarm"
        Me.xDeviationAlarm.ReadOnly = True
        Me.xDeviationAlarm.Size = New System.Drawing.Size(252, 25)
        Me.xDeviationAlarm.TabIndex = 20
        Me.xDeviationAlarm.Text = "未知"
        Me.xDeviationAlarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UCLNGTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx3)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "UCLNGTank"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(552, 515)
        CType(Me.xGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xGaugeListView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
