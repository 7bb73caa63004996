<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmallTankPressView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUsercode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GaugeCircularScale1 As DevComponents.Instrumentation.GaugeCircularScale = New DevComponents.Instrumentation.GaugeCircularScale()
        Dim GaugeCustomLabel1 As DevComponents.Instrumentation.GaugeCustomLabel = New DevComponents.Instrumentation.GaugeCustomLabel()
        Dim GradientFillColor1 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor2 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmallTankPressView))
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugePointer2 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugeRange1 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange()
        Dim GaugeSection1 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim GaugeSection2 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim GradientFillColor3 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor4 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim NumericIndicator1 As DevComponents.Instrumentation.NumericIndicator = New DevComponents.Instrumentation.NumericIndicator()
        Dim GaugeText1 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim StateIndicator1 As DevComponents.Instrumentation.StateIndicator = New DevComponents.Instrumentation.StateIndicator()
        Dim GaugeCircularScale2 As DevComponents.Instrumentation.GaugeCircularScale = New DevComponents.Instrumentation.GaugeCircularScale()
        Dim GaugeCustomLabel2 As DevComponents.Instrumentation.GaugeCustomLabel = New DevComponents.Instrumentation.GaugeCustomLabel()
        Dim GradientFillColor5 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor6 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GaugePointer3 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugeRange2 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange()
        Dim GaugeSection3 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim GaugeSection4 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim GradientFillColor7 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor8 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim NumericIndicator2 As DevComponents.Instrumentation.NumericIndicator = New DevComponents.Instrumentation.NumericIndicator()
        Dim GaugeText2 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim StateIndicator2 As DevComponents.Instrumentation.StateIndicator = New DevComponents.Instrumentation.StateIndicator()
        Me.xPanelTank = New DevComponents.DotNetBar.PanelEx()
        Me.xSmallTank = New DalnoLix.TankMonitor.UCSmallTank()
        Me.xP3 = New DevComponents.Instrumentation.GaugeControl()
        Me.xP1 = New DevComponents.Instrumentation.GaugeControl()
        Me.xPanelTank.SuspendLayout()
        CType(Me.xP3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPanelTank
        '
        Me.xPanelTank.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelTank.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelTank.Controls.Add(Me.xSmallTank)
        Me.xPanelTank.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPanelTank.Location = New System.Drawing.Point(2, 87)
        Me.xPanelTank.Margin = New System.Windows.Forms.Padding(1)
        Me.xPanelTank.Name = "xPanelTank"
        Me.xPanelTank.Size = New System.Drawing.Size(256, 178)
        Me.xPanelTank.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelTank.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelTank.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelTank.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelTank.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelTank.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelTank.Style.GradientAngle = 90
        Me.xPanelTank.TabIndex = 19
        '
        'xSmallTank
        '
        Me.xSmallTank.BackColor = System.Drawing.Color.Transparent
        Me.xSmallTank.Dock = System.Windows.Forms.DockStyle.Top
        Me.xSmallTank.Location = New System.Drawing.Point(0, 0)
        Me.xSmallTank.Margin = New System.Windows.Forms.Padding(7)
        Me.xSmallTank.mEnableSelectEvent = False
        Me.xSmallTank.mHalt = False
        Me.xSmallTank.mLoaded = False
        Me.xSmallTank.mTank = Nothing
        Me.xSmallTank.mWaterAbove = False
        Me.xSmallTank.Name = "xSmallTank"
        Me.xSmallTank.Size = New System.Drawing.Size(256, 178)
        Me.xSmallTank.TabIndex = 19
        '
        'GaugeCustomLabel1
        '
        GaugeCustomLabel1.Layout.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeCustomLabel1.Layout.ScaleOffset = -0.116!
        GaugeCustomLabel1.Name = "LabelTemplate"
        GaugeCustomLabel1.Text = ""
        GradientFillColor1.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor1.BorderWidth = 1
        GradientFillColor1.Color1 = System.Drawing.Color.DarkGray
        GradientFillColor1.Color2 = System.Drawing.Color.Maroon
        GaugeCustomLabel1.TickMark.Layout.FillColor = GradientFillColor1
        GaugeCustomLabel1.TickMark.Layout.Length = 0.05!
        GaugeCustomLabel1.TickMark.Layout.ScaleOffset = 0.04!
        GaugeCustomLabel1.TickMark.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Bar45
        GaugeCustomLabel1.TickMark.Layout.Width = 0.055!
        GaugeCustomLabel1.Value = 100.0R
        '
        'GaugeCircularScale1
        '
        GaugeCircularScale1.CustomLabels.AddRange(New DevComponents.Instrumentation.GaugeCustomLabel() {GaugeCustomLabel1})
        GaugeCircularScale1.Labels.FormatString = "F0"
        GaugeCircularScale1.Labels.Interval = 4.0R
        GaugeCircularScale1.Labels.Layout.Font = New System.Drawing.Font("Arial Narrow", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeCircularScale1.Labels.Layout.ScaleOffset = 0.075!
        GaugeCircularScale1.MajorTickMarks.Interval = 20.0R
        GaugeCircularScale1.MajorTickMarks.Layout.Length = 0.063!
        GaugeCircularScale1.MajorTickMarks.Layout.Width = 0.033!
        GaugeCircularScale1.MaxPin.EndOffset = 0.3!
        GaugeCircularScale1.MaxPin.Length = 0.026!
        GaugeCircularScale1.MaxPin.Name = "MaxPin"
        GaugeCircularScale1.MaxPin.ScaleOffset = -0.06!
        GaugeCircularScale1.MaxPin.Visible = False
        GaugeCircularScale1.MaxPin.Width = 0.026!
        GaugeCircularScale1.MaxValue = 120.0R
        GaugeCircularScale1.MinorTickMarks.Interval = 5.0R
        GradientFillColor2.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor2.BorderWidth = 1
        GradientFillColor2.Color1 = System.Drawing.Color.LightYellow
        GaugeCircularScale1.MinorTickMarks.Layout.FillColor = GradientFillColor2
        GaugeCircularScale1.MinorTickMarks.Layout.Length = 0.042!
        GaugeCircularScale1.MinorTickMarks.Layout.ScaleOffset = -0.022!
        GaugeCircularScale1.MinorTickMarks.Layout.Width = 0.01!
        GaugeCircularScale1.MinPin.EndOffset = 0.01!
        GaugeCircularScale1.MinPin.Length = 0.026!
        GaugeCircularScale1.MinPin.Name = "MinPin"
        GaugeCircularScale1.MinPin.ScaleOffset = -0.06!
        GaugeCircularScale1.MinPin.Width = 0.026!
        GaugeCircularScale1.MinValue = 80.0R
        GaugeCircularScale1.Name = "Scale1"
        GaugeCircularScale1.PivotPoint = CType(resources.GetObject("GaugeCircularScale1.PivotPoint"), System.Drawing.PointF)
        GaugePointer1.BulbOffset = 0.147!
        GaugePointer1.BulbSize = 0.109!
        GaugePointer1.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.CapFillColor.BorderWidth = 1
        GaugePointer1.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderWidth = 1
        GaugePointer1.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.FillColor.Color2 = System.Drawing.Color.Black
        GaugePointer1.Length = 0.0!
        GaugePointer1.Name = "Pointer2"
        GaugePointer1.NeedleStyle = DevComponents.Instrumentation.NeedlePointerStyle.DoublePointed
        GaugePointer1.ScaleOffset = -0.085!
        GaugePointer1.Style = DevComponents.Instrumentation.PointerStyle.Needle
        GaugePointer1.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer1.ThermoBackColor.BorderWidth = 1
        GaugePointer1.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer1.UnderTickMarks = True
        GaugePointer1.Value = 101.325R
        GaugePointer1.Width = 0.005!
        GaugePointer2.BulbSize = 0.0!
        GaugePointer2.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer2.CapFillColor.BorderWidth = 1
        GaugePointer2.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer2.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer2.CapWidth = 0.0!
        GaugePointer2.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer2.FillColor.BorderWidth = 1
        GaugePointer2.FillColor.Color1 = System.Drawing.Color.Lime
        GaugePointer2.FillColor.Color2 = System.Drawing.Color.Lime
        GaugePointer2.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear270
        GaugePointer2.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Triangle1
        GaugePointer2.Name = "Pointer1"
        GaugePointer2.Style = DevComponents.Instrumentation.PointerStyle.Needle
        GaugePointer2.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer2.ThermoBackColor.BorderWidth = 1
        GaugePointer2.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer2.UnderTickMarks = True
        GaugePointer2.Value = 101.325R
        GaugePointer2.Width = 0.141!
        GaugeCircularScale1.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer1, GaugePointer2})
        GaugeCircularScale1.Radius = 2.5!
        GaugeRange1.EndValue = 120.0R
        GaugeRange1.EndWidth = 0.05!
        GaugeRange1.FillColor.BorderColor = System.Drawing.Color.Black
        GaugeRange1.FillColor.BorderWidth = 1
        GaugeRange1.FillColor.Color1 = System.Drawing.Color.SeaGreen
        GaugeRange1.FillColor.Color2 = System.Drawing.Color.SeaGreen
        GaugeRange1.Name = "Range1"
        GaugeRange1.ScaleOffset = 0.041!
        GaugeRange1.StartValue = 80.0R
        GaugeRange1.StartWidth = 0.05!
        GaugeCircularScale1.Ranges.AddRange(New DevComponents.Instrumentation.GaugeRange() {GaugeRange1})
        GaugeSection1.EndValue = 100.0R
        GaugeSection1.FillColor.Color1 = System.Drawing.Color.Red
        GaugeSection1.FillColor.Color2 = System.Drawing.Color.LightGreen
        GaugeSection1.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear1
        GaugeSection1.Name = "SectionMin"
        GaugeSection1.PointerFillColor.Color1 = System.Drawing.Color.Red
        GaugeSection1.PointerFillColor.Color2 = System.Drawing.Color.Red
        GaugeSection1.ScaleOffset = 0.032!
        GaugeSection1.StartValue = 80.0R
        GaugeSection1.Width = 0.02!
        GaugeSection2.EndValue = 120.0R
        GaugeSection2.FillColor.Color1 = System.Drawing.Color.Red
        GaugeSection2.FillColor.Color2 = System.Drawing.Color.LightGreen
        GaugeSection2.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear1
        GaugeSection2.Name = "SectionMax"
        GaugeSection2.PointerFillColor.Color1 = System.Drawing.Color.Red
        GaugeSection2.PointerFillColor.Color2 = System.Drawing.Color.Red
        GaugeSection2.ScaleOffset = 0.032!
        GaugeSection2.StartValue = 115.0R
        GaugeSection2.Width = 0.02!
        GaugeCircularScale1.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection1, GaugeSection2})
        GaugeCircularScale1.StartAngle = 240.0!
        GaugeCircularScale1.SweepAngle = 60.0!
        GaugeCircularScale1.Width = 0.0!
        '
        'xP3
        '
        Me.xP3.CircularScales.AddRange(New DevComponents.Instrumentation.GaugeCircularScale() {GaugeCircularScale1})
        Me.xP3.Dock = System.Windows.Forms.DockStyle.Top
        GradientFillColor3.Color1 = System.Drawing.Color.SkyBlue
        GradientFillColor3.Color2 = System.Drawing.Color.LightSkyBlue
        Me.xP3.Frame.BackColor = GradientFillColor3
        GradientFillColor4.BorderColor = System.Drawing.Color.Gainsboro
        GradientFillColor4.BorderWidth = 1
        GradientFillColor4.Color1 = System.Drawing.Color.White
        GradientFillColor4.Color2 = System.Drawing.Color.DimGray
        Me.xP3.Frame.FrameColor = GradientFillColor4
        Me.xP3.Frame.InnerBevel = 0.02!
        Me.xP3.Frame.OuterBevel = 0.03!
        Me.xP3.Frame.Style = DevComponents.Instrumentation.GaugeFrameStyle.ThreeD
        NumericIndicator1.BackColor.BorderColor = System.Drawing.Color.Gray
        NumericIndicator1.BackColor.BorderWidth = 3
        NumericIndicator1.BackColor.Color1 = System.Drawing.Color.Black
        NumericIndicator1.DecimalColor = System.Drawing.Color.Lime
        NumericIndicator1.DecimalDimColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator1.DigitColor = System.Drawing.Color.Red
        NumericIndicator1.DigitDimColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NumericIndicator1.FormatString = "F3"
        NumericIndicator1.Location = CType(resources.GetObject("NumericIndicator1.Location"), System.Drawing.PointF)
        NumericIndicator1.MaxValue = 200.0R
        NumericIndicator1.Name = "NumericIndicator1"
        NumericIndicator1.NumberOfDecimals = 3
        NumericIndicator1.Size = New System.Drawing.SizeF(0.4!, 0.25!)
        NumericIndicator1.UnderScale = False
        NumericIndicator1.Value = 101.325R
        GaugeText1.AutoSize = False
        GaugeText1.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeText1.Location = CType(resources.GetObject("GaugeText1.Location"), System.Drawing.PointF)
        GaugeText1.Name = "xName"
        GaugeText1.Size = New System.Drawing.SizeF(0.25!, 0.2642857!)
        GaugeText1.Text = "气相压力"
        GaugeText1.TextAlignment = DevComponents.Instrumentation.TextAlignment.MiddleLeft
        StateIndicator1.BackColor.BorderColor = System.Drawing.Color.Black
        StateIndicator1.BackColor.Color1 = System.Drawing.Color.Silver
        StateIndicator1.BackColor.Color2 = System.Drawing.Color.Gray
        StateIndicator1.EmptyString = ""
        StateIndicator1.Location = CType(resources.GetObject("StateIndicator1.Location"), System.Drawing.PointF)
        StateIndicator1.Name = "StateIndicator1"
        StateIndicator1.Size = New System.Drawing.SizeF(0.05042017!, 0.1596639!)
        StateIndicator1.Text = ""
        StateIndicator1.Value = 100.0R
        Me.xP3.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {NumericIndicator1, GaugeText1, StateIndicator1})
        Me.xP3.Location = New System.Drawing.Point(2, 2)
        Me.xP3.Name = "xP3"
        Me.xP3.Size = New System.Drawing.Size(256, 85)
        Me.xP3.TabIndex = 21
        Me.xP3.Text = "GaugeControl1"
        '
        'GaugeCustomLabel2
        '
        GaugeCustomLabel2.Layout.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeCustomLabel2.Layout.ScaleOffset = -0.116!
        GaugeCustomLabel2.Name = "LabelTemplate"
        GaugeCustomLabel2.Text = ""
        GradientFillColor5.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor5.BorderWidth = 1
        GradientFillColor5.Color1 = System.Drawing.Color.DarkGray
        GradientFillColor5.Color2 = System.Drawing.Color.Maroon
        GaugeCustomLabel2.TickMark.Layout.FillColor = GradientFillColor5
        GaugeCustomLabel2.TickMark.Layout.Length = 0.05!
        GaugeCustomLabel2.TickMark.Layout.ScaleOffset = 0.04!
        GaugeCustomLabel2.TickMark.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Bar45
        GaugeCustomLabel2.TickMark.Layout.Width = 0.055!
        GaugeCustomLabel2.Value = 100.0R
        '
        'GaugeCircularScale2
        '
        GaugeCircularScale2.CustomLabels.AddRange(New DevComponents.Instrumentation.GaugeCustomLabel() {GaugeCustomLabel2})
        GaugeCircularScale2.Labels.FormatString = "F0"
        GaugeCircularScale2.Labels.Interval = 4.0R
        GaugeCircularScale2.Labels.Layout.Font = New System.Drawing.Font("Arial Narrow", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeCircularScale2.Labels.Layout.ScaleOffset = 0.075!
        GaugeCircularScale2.MajorTickMarks.Interval = 20.0R
        GaugeCircularScale2.MajorTickMarks.Layout.Length = 0.063!
        GaugeCircularScale2.MajorTickMarks.Layout.Width = 0.033!
        GaugeCircularScale2.MaxPin.EndOffset = 0.3!
        GaugeCircularScale2.MaxPin.Length = 0.026!
        GaugeCircularScale2.MaxPin.Name = "MaxPin"
        GaugeCircularScale2.MaxPin.ScaleOffset = -0.06!
        GaugeCircularScale2.MaxPin.Visible = False
        GaugeCircularScale2.MaxPin.Width = 0.026!
        GaugeCircularScale2.MaxValue = 120.0R
        GaugeCircularScale2.MinorTickMarks.Interval = 5.0R
        GradientFillColor6.BorderColor = System.Drawing.Color.DimGray
        GradientFillColor6.BorderWidth = 1
        GradientFillColor6.Color1 = System.Drawing.Color.LightYellow
        GaugeCircularScale2.MinorTickMarks.Layout.FillColor = GradientFillColor6
        GaugeCircularScale2.MinorTickMarks.Layout.Length = 0.042!
        GaugeCircularScale2.MinorTickMarks.Layout.ScaleOffset = -0.022!
        GaugeCircularScale2.MinorTickMarks.Layout.Width = 0.01!
        GaugeCircularScale2.MinPin.EndOffset = 0.01!
        GaugeCircularScale2.MinPin.Length = 0.026!
        GaugeCircularScale2.MinPin.Name = "MinPin"
        GaugeCircularScale2.MinPin.ScaleOffset = -0.06!
        GaugeCircularScale2.MinPin.Width = 0.026!
        GaugeCircularScale2.MinValue = 80.0R
        GaugeCircularScale2.Name = "Scale1"
        GaugeCircularScale2.PivotPoint = CType(resources.GetObject("GaugeCircularScale2.PivotPoint"), System.Drawing.PointF)
        GaugePointer3.BulbSize = 0.0!
        GaugePointer3.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer3.CapFillColor.BorderWidth = 1
        GaugePointer3.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer3.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer3.CapWidth = 0.0!
        GaugePointer3.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer3.FillColor.BorderWidth = 1
        GaugePointer3.FillColor.Color1 = System.Drawing.Color.Lime
        GaugePointer3.FillColor.Color2 = System.Drawing.Color.Lime
        GaugePointer3.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear270
        GaugePointer3.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.Triangle1
        GaugePointer3.Name = "Pointer1"
        GaugePointer3.Style = DevComponents.Instrumentation.PointerStyle.Needle
        GaugePointer3.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer3.ThermoBackColor.BorderWidth = 1
        GaugePointer3.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer3.UnderTickMarks = True
        GaugePointer3.Value = 101.325R
        GaugePointer3.Width = 0.141!
        GaugeCircularScale2.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer3})
        GaugeCircularScale2.Radius = 2.5!
        GaugeRange2.EndValue = 120.0R
        GaugeRange2.EndWidth = 0.05!
        GaugeRange2.FillColor.BorderColor = System.Drawing.Color.Black
        GaugeRange2.FillColor.BorderWidth = 1
        GaugeRange2.FillColor.Color1 = System.Drawing.Color.SeaGreen
        GaugeRange2.FillColor.Color2 = System.Drawing.Color.SeaGreen
        GaugeRange2.Name = "Range1"
        GaugeRange2.ScaleOffset = 0.041!
        GaugeRange2.StartValue = 80.0R
        GaugeRange2.StartWidth = 0.05!
        GaugeCircularScale2.Ranges.AddRange(New DevComponents.Instrumentation.GaugeRange() {GaugeRange2})
        GaugeSection3.EndValue = 100.0R
        GaugeSection3.FillColor.Color1 = System.Drawing.Color.Red
        GaugeSection3.FillColor.Color2 = System.Drawing.Color.LightGreen
        GaugeSection3.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear1
        GaugeSection3.Name = "SectionMin"
        GaugeSection3.PointerFillColor.Color1 = System.Drawing.Color.Red
        GaugeSection3.PointerFillColor.Color2 = System.Drawing.Color.Red
        GaugeSection3.ScaleOffset = 0.032!
        GaugeSection3.StartValue = 80.0R
        GaugeSection3.Width = 0.02!
        GaugeSection4.EndValue = 120.0R
        GaugeSection4.FillColor.Color1 = System.Drawing.Color.Red
        GaugeSection4.FillColor.Color2 = System.Drawing.Color.LightGreen
        GaugeSection4.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.Linear1
        GaugeSection4.Name = "SectionMax"
        GaugeSection4.PointerFillColor.Color1 = System.Drawing.Color.Red
        GaugeSection4.PointerFillColor.Color2 = System.Drawing.Color.Red
        GaugeSection4.ScaleOffset = 0.032!
        GaugeSection4.StartValue = 115.0R
        GaugeSection4.Width = 0.02!
        GaugeCircularScale2.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection3, GaugeSection4})
        GaugeCircularScale2.StartAngle = 240.0!
        GaugeCircularScale2.SweepAngle = 60.0!
        GaugeCircularScale2.Visible = False
        GaugeCircularScale2.Width = 0.0!
        '
        'xP1
        '
        Me.xP1.CircularScales.AddRange(New DevComponents.Instrumentation.GaugeCircularScale() {GaugeCircularScale2})
        Me.xP1.Dock = System.Windows.Forms.DockStyle.Top
        GradientFillColor7.Color1 = System.Drawing.Color.Gainsboro
        GradientFillColor7.Color2 = System.Drawing.Color.DarkGray
        Me.xP1.Frame.BackColor = GradientFillColor7
        GradientFillColor8.BorderColor = System.Drawing.Color.Gainsboro
        GradientFillColor8.BorderWidth = 1
        GradientFillColor8.Color1 = System.Drawing.Color.White
        GradientFillColor8.Color2 = System.Drawing.Color.DimGray
        Me.xP1.Frame.FrameColor = GradientFillColor8
        Me.xP1.Frame.InnerBevel = 0.02!
        Me.xP1.Frame.OuterBevel = 0.03!
        Me.xP1.Frame.Style = DevComponents.Instrumentation.GaugeFrameStyle.ThreeD
        NumericIndicator2.BackColor.BorderColor = System.Drawing.Color.Gray
        NumericIndicator2.BackColor.BorderWidth = 3
        NumericIndicator2.BackColor.Color1 = System.Drawing.Color.Black
        NumericIndicator2.DecimalColor = System.Drawing.Color.Lime
        NumericIndicator2.DecimalDimColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator2.DigitColor = System.Drawing.Color.Red
        NumericIndicator2.DigitDimColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NumericIndicator2.FormatString = "F3"
        NumericIndicator2.Location = CType(resources.GetObject("NumericIndicator2.Location"), System.Drawing.PointF)
        NumericIndicator2.MaxValue = 200.0R
        NumericIndicator2.Name = "NumericIndicator1"
        NumericIndicator2.NumberOfDecimals = 3
        NumericIndicator2.Size = New System.Drawing.SizeF(0.4!, 0.25!)
        NumericIndicator2.UnderScale = False
        NumericIndicator2.Value = 101.325R
        NumericIndicator2.Visible = False
        GaugeText2.AutoSize = False
        GaugeText2.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeText2.Location = CType(resources.GetObject("GaugeText2.Location"), System.Drawing.PointF)
        GaugeText2.Name = "xName"
        GaugeText2.Size = New System.Drawing.SizeF(0.2642857!, 0.1714286!)
        GaugeText2.Text = "罐底压力"
        GaugeText2.TextAlignment = DevComponents.Instrumentation.TextAlignment.MiddleLeft
        StateIndicator2.BackColor.BorderColor = System.Drawing.Color.Black
        StateIndicator2.BackColor.Color1 = System.Drawing.Color.Silver
        StateIndicator2.BackColor.Color2 = System.Drawing.Color.Gray
        StateIndicator2.EmptyString = ""
        StateIndicator2.Location = CType(resources.GetObject("StateIndicator2.Location"), System.Drawing.PointF)
        StateIndicator2.Name = "StateIndicator1"
        StateIndicator2.Size = New System.Drawing.SizeF(0.05042017!, 0.1596639!)
        StateIndicator2.Text = ""
        StateIndicator2.Value = 100.0R
        Me.xP1.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {NumericIndicator2, GaugeText2, StateIndicator2})
        Me.xP1.Location = New System.Drawing.Point(2, 265)
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(256, 85)
        Me.xP1.TabIndex = 22
        Me.xP1.Text = "GaugeControl1"
        '
        'SmallTankPressView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.xP1)
        Me.Controls.Add(Me.xPanelTank)
        Me.Controls.Add(Me.xP3)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "SmallTankPressView"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(260, 354)
        CType(Me.xP3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelTank.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xSmallTank As UCSmallTank
    Friend WithEvents xPanelTank As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xP3 As DevComponents.Instrumentation.GaugeControl
    Friend WithEvents xP1 As DevComponents.Instrumentation.GaugeControl

End Class
