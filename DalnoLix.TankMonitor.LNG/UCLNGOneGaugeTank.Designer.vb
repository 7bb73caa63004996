<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCLNGOneGaugeTank
    Inherits System.Windows.Forms.UserControl

    'UserControl1  覆写 Dispose，以清理组件列表。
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
        Dim GaugeCircularScale1 As DevComponents.Instrumentation.GaugeCircularScale = New DevComponents.Instrumentation.GaugeCircularScale
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCLNGOneGaugeTank))
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeRange1 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange
        Dim GaugeSection1 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Dim GradientFillColor1 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor2 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugeImage1 As DevComponents.Instrumentation.GaugeImage = New DevComponents.Instrumentation.GaugeImage
        Dim StateIndicator1 As DevComponents.Instrumentation.StateIndicator = New DevComponents.Instrumentation.StateIndicator
        Dim NumericIndicator1 As DevComponents.Instrumentation.NumericIndicator = New DevComponents.Instrumentation.NumericIndicator
        Dim GaugeText1 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeImage2 As DevComponents.Instrumentation.GaugeImage = New DevComponents.Instrumentation.GaugeImage
        Dim GaugeText2 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeText3 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText
        Dim GaugeLinearScale1 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor3 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor4 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugeRange2 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange
        Dim GaugeLinearScale2 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GradientFillColor5 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer2 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeLinearScale3 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale
        Dim GaugeCustomLabel1 As DevComponents.Instrumentation.GaugeCustomLabel = New DevComponents.Instrumentation.GaugeCustomLabel
        Dim GradientFillColor6 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor7 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GradientFillColor8 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor
        Dim GaugePointer3 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer4 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer5 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugePointer6 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer
        Dim GaugeSection2 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection
        Me.xGauge = New DevComponents.Instrumentation.GaugeControl()
        CType(Me.xGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xGauge
        '
        Me.xGauge.BackColor = System.Drawing.Color.Transparent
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
        GaugePointer1.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Circle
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
        GradientFillColor1.Color1 = System.Drawing.Color.Transparent
        GradientFillColor1.Color2 = System.Drawing.Color.Transparent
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
        GaugeImage1.Image = My.Resources.Resources.rAlert_48
        GaugeImage1.Location = CType(resources.GetObject("GaugeImage1.Location"), System.Drawing.PointF)
        GaugeImage1.Name = "xImageAlert"
        GaugeImage1.Size = New System.Drawing.SizeF(0.1!, 0.1!)
        GaugeImage1.UnderScale = False
        GaugeImage1.Visible = False
        StateIndicator1.AutoSize = False
        StateIndicator1.BackColor.BorderColor = System.Drawing.Color.Black
        StateIndicator1.BackColor.Color1 = System.Drawing.Color.PaleGreen
        StateIndicator1.BackColor.Color2 = System.Drawing.Color.DarkGreen
        StateIndicator1.EmptyString = ""
        StateIndicator1.Location = CType(resources.GetObject("StateIndicator1.Location"), System.Drawing.PointF)
        StateIndicator1.Name = "xGaugeCommState"
        StateIndicator1.Size = New System.Drawing.SizeF(0.1176471!, 0.08403362!)
        StateIndicator1.Style = DevComponents.Instrumentation.StateIndicatorStyle.Rectangular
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
        NumericIndicator1.MaxValue = 1000000.0R
        NumericIndicator1.MinValue = -1000000.0R
        NumericIndicator1.Name = "xFlowNumber"
        NumericIndicator1.NumberOfDecimals = 1
        NumericIndicator1.NumberOfDigits = 7
        NumericIndicator1.SegmentWidth = 1.0!
        NumericIndicator1.ShowDecimalPoint = True
        NumericIndicator1.ShowDimColonPoints = False
        NumericIndicator1.ShowDimDecimalPoint = False
        NumericIndicator1.ShowDimSegments = False
        NumericIndicator1.Size = New System.Drawing.SizeF(0.2352941!, 0.09243698!)
        NumericIndicator1.Style = DevComponents.Instrumentation.NumericIndicatorStyle.Digital7Segment
        NumericIndicator1.Text = ""
        NumericIndicator1.Tooltip = "流速"
        NumericIndicator1.UnderRangeString = "0.0"
        NumericIndicator1.Value = 0.0R
        GaugeText1.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText1.BackColor.Color1 = System.Drawing.Color.Black
        GaugeText1.BackColor.Color2 = System.Drawing.Color.Black
        GaugeText1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        GaugeText1.ForeColor = System.Drawing.Color.LimeGreen
        GaugeText1.Location = CType(resources.GetObject("GaugeText1.Location"), System.Drawing.PointF)
        GaugeText1.Name = "xLabGaugeAccess"
        GaugeText1.Size = New System.Drawing.SizeF(0.5966387!, 0.07!)
        GaugeText1.Text = "仪表操作"
        GaugeText1.TextAlignment = DevComponents.Instrumentation.TextAlignment.MiddleLeft
        GaugeImage2.Image = My.Resources.Resources.rIn_48
        GaugeImage2.Location = CType(resources.GetObject("GaugeImage2.Location"), System.Drawing.PointF)
        GaugeImage2.Name = "xFlowDirection"
        GaugeImage2.Size = New System.Drawing.SizeF(0.1!, 0.1!)
        GaugeText2.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText2.Name = "xLabFloatLevel"
        GaugeText2.Text = "??????mm"
        GaugeText2.Visible = False
        GaugeText3.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText3.Location = CType(resources.GetObject("GaugeText3.Location"), System.Drawing.PointF)
        GaugeText3.Name = "xGaugeStatus"
        GaugeText3.Text = "OFF LEVEL"
        Me.xGauge.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {GaugeImage1, StateIndicator1, NumericIndicator1, GaugeText1, GaugeImage2, GaugeText2, GaugeText3})
        GaugeLinearScale1.BorderColor = System.Drawing.Color.White
        GaugeLinearScale1.Labels.Layout.Font = New System.Drawing.Font("Arial", 3.0!)
        GaugeLinearScale1.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale1.Labels.Layout.ScaleOffset = -0.003!
        GaugeLinearScale1.Location = CType(resources.GetObject("GaugeLinearScale1.Location"), System.Drawing.PointF)
        GaugeLinearScale1.MajorTickMarks.Interval = 20
        GradientFillColor3.BorderColor = System.Drawing.Color.Black
        GradientFillColor3.BorderWidth = 1
        GradientFillColor3.Color1 = System.Drawing.Color.Black
        GaugeLinearScale1.MajorTickMarks.Layout.FillColor = GradientFillColor3
        GaugeLinearScale1.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale1.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.ReplaceNone
        GaugeLinearScale1.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale1.MajorTickMarks.Layout.ScaleOffset = 0.152!
        GaugeLinearScale1.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.None
        GaugeLinearScale1.MajorTickMarks.Layout.Width = 0.006!
        GaugeLinearScale1.MaxPin.EndOffset = 0.028!
        GaugeLinearScale1.MaxPin.Name = "MaxPin"
        GaugeLinearScale1.MaxPin.Visible = False
        GaugeLinearScale1.MinorTickMarks.Interval = 5
        GradientFillColor4.BorderColor = System.Drawing.Color.Gray
        GradientFillColor4.BorderWidth = 1
        GradientFillColor4.Color1 = System.Drawing.Color.White
        GaugeLinearScale1.MinorTickMarks.Layout.FillColor = GradientFillColor4
        GaugeLinearScale1.MinorTickMarks.Layout.Length = 0.021!
        GaugeLinearScale1.MinorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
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
        GaugeRange2.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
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
        GradientFillColor5.BorderColor = System.Drawing.Color.Black
        GradientFillColor5.BorderWidth = 1
        GradientFillColor5.Color1 = System.Drawing.Color.Black
        GradientFillColor5.Color2 = System.Drawing.Color.Black
        GaugeLinearScale2.MajorTickMarks.Layout.FillColor = GradientFillColor5
        GaugeLinearScale2.MajorTickMarks.Layout.Length = 0.147!
        GaugeLinearScale2.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
        GaugeLinearScale2.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Star7
        GaugeLinearScale2.MajorTickMarks.Layout.Width = 0.019!
        GaugeLinearScale2.MaxPin.Name = "MaxPin"
        GaugeLinearScale2.MaxValue = 50
        GaugeLinearScale2.MinorTickMarks.Interval = 5
        GaugeLinearScale2.MinorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Far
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
        GaugeCustomLabel1.Layout.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.0!)
        GaugeCustomLabel1.Layout.ScaleOffset = 0.015!
        GaugeCustomLabel1.Name = "LabelTemplate"
        GaugeCustomLabel1.Text = "高"
        GradientFillColor6.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor6.BorderWidth = 1
        GradientFillColor6.Color1 = System.Drawing.Color.DarkGray
        GradientFillColor6.Color2 = System.Drawing.Color.DarkRed
        GaugeCustomLabel1.TickMark.Layout.FillColor = GradientFillColor6
        GaugeCustomLabel1.TickMark.Layout.Length = 0.035!
        GaugeCustomLabel1.TickMark.Layout.ScaleOffset = 0.082!
        GaugeCustomLabel1.TickMark.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.None
        GaugeCustomLabel1.TickMark.Layout.Width = 0.02!
        GaugeCustomLabel1.Value = 89000
        GaugeLinearScale3.CustomLabels.AddRange(New DevComponents.Instrumentation.GaugeCustomLabel() {GaugeCustomLabel1})
        GaugeLinearScale3.Labels.Layout.Font = New System.Drawing.Font("Lucida Handwriting", 10.0!)
        GaugeLinearScale3.Labels.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale3.Labels.Layout.ScaleOffset = 0.03!
        GaugeLinearScale3.Labels.Visible = False
        GaugeLinearScale3.Location = CType(resources.GetObject("GaugeLinearScale3.Location"), System.Drawing.PointF)
        GaugeLinearScale3.MajorTickMarks.Interval = 20
        GradientFillColor7.BorderColor = System.Drawing.Color.Black
        GradientFillColor7.BorderWidth = 1
        GradientFillColor7.Color1 = System.Drawing.Color.Black
        GaugeLinearScale3.MajorTickMarks.Layout.FillColor = GradientFillColor7
        GaugeLinearScale3.MajorTickMarks.Layout.Length = 0.068!
        GaugeLinearScale3.MajorTickMarks.Layout.Overlap = DevComponents.Instrumentation.GaugeTickMarkOverlap.ReplaceNone
        GaugeLinearScale3.MajorTickMarks.Layout.Placement = DevComponents.Instrumentation.DisplayPlacement.Near
        GaugeLinearScale3.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.None
        GaugeLinearScale3.MajorTickMarks.Layout.Width = 0.021!
        GaugeLinearScale3.MajorTickMarks.Visible = False
        GaugeLinearScale3.MaxPin.EndOffset = 0.028!
        GaugeLinearScale3.MaxPin.Name = "MaxPin"
        GaugeLinearScale3.MaxPin.Visible = False
        GaugeLinearScale3.MaxValue = 100000
        GaugeLinearScale3.MinorTickMarks.Interval = 10
        GradientFillColor8.BorderColor = System.Drawing.Color.Gray
        GradientFillColor8.BorderWidth = 1
        GradientFillColor8.Color1 = System.Drawing.Color.White
        GaugeLinearScale3.MinorTickMarks.Layout.FillColor = GradientFillColor8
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
        GaugePointer3.Value = 99000
        GaugePointer4.BulbOffset = 0.232!
        GaugePointer4.BulbStyle = DevComponents.Instrumentation.BulbStyle.Flask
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
        GaugePointer4.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Circle
        GaugePointer4.Name = "PointerFloatLine"
        GaugePointer4.NeedleStyle = DevComponents.Instrumentation.NeedlePointerStyle.Style6
        GaugePointer4.Origin = DevComponents.Instrumentation.PointerOrigin.Outside
        GaugePointer4.Style = DevComponents.Instrumentation.PointerStyle.Bar
        GaugePointer4.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer4.ThermoBackColor.BorderWidth = 1
        GaugePointer4.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer4.Value = 99000
        GaugePointer4.Width = 0.005!
        GaugePointer5.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer5.CapFillColor.BorderWidth = 1
        GaugePointer5.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer5.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer5.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.None
        GaugePointer5.FillColor.BorderColor = System.Drawing.Color.White
        GaugePointer5.FillColor.BorderWidth = 1
        GaugePointer5.FillColor.Color1 = System.Drawing.Color.Gray
        GaugePointer5.FillColor.Color2 = System.Drawing.Color.White
        GaugePointer5.Length = 0.037!
        GaugePointer5.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Circle
        GaugePointer5.Name = "PointerFloat"
        GaugePointer5.Origin = DevComponents.Instrumentation.PointerOrigin.Outside
        GaugePointer5.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer5.ThermoBackColor.BorderWidth = 1
        GaugePointer5.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer5.Tooltip = "浮子"
        GaugePointer5.Value = 99000
        GaugePointer5.Width = 0.009!
        GaugePointer6.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer6.CapFillColor.BorderWidth = 1
        GaugePointer6.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer6.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer6.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.None
        GaugePointer6.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer6.FillColor.BorderWidth = 1
        GaugePointer6.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer6.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer6.Image = My.Resources.Resources.r_FloatArrow_Left1_24
        GaugePointer6.Length = 0.063!
        GaugePointer6.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Circle
        GaugePointer6.Name = "PointerFloatDirection"
        GaugePointer6.ScaleOffset = -0.038!
        GaugePointer6.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer6.ThermoBackColor.BorderWidth = 1
        GaugePointer6.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer6.Value = 99000
        GaugePointer6.Width = 0.046!
        GaugeLinearScale3.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer3, GaugePointer4, GaugePointer5, GaugePointer6})
        GaugeSection2.EndValue = 100000
        GaugeSection2.FillColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GaugeSection2.FillColor.Color2 = System.Drawing.Color.Black
        GaugeSection2.FillColor.GradientAngle = 100
        GaugeSection2.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Angle
        GaugeSection2.Name = "Section1"
        GaugeSection2.StartValue = 0
        GaugeLinearScale3.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection2})
        GaugeLinearScale3.Size = New System.Drawing.SizeF(0.8151261!, 0.55!)
        GaugeLinearScale3.Width = 0.15!
        Me.xGauge.LinearScales.AddRange(New DevComponents.Instrumentation.GaugeLinearScale() {GaugeLinearScale1, GaugeLinearScale2, GaugeLinearScale3})
        Me.xGauge.Location = New System.Drawing.Point(3, 3)
        Me.xGauge.Name = "xGauge"
        Me.xGauge.Size = New System.Drawing.Size(465, 320)
        Me.xGauge.TabIndex = 5
        Me.xGauge.Text = "液位计"
        '
        'UCLNGOneGaugeTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGauge)
        Me.Name = "UCLNGOneGaugeTank"
        Me.Size = New System.Drawing.Size(465, 320)
        CType(Me.xGauge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents xGauge As DevComponents.Instrumentation.GaugeControl
End Class
