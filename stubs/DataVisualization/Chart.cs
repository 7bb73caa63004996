// Stand-in for System.Windows.Forms.DataVisualization.Charting (the Chart control), whose Mono build throws
// NotImplementedException as soon as an area, a series or a point is added. Only the types and members that the
// tank monitor's charts use: areas, series and their points (added, bound from a data source), legends, titles,
// annotations, hit testing; the series are drawn plainly (lines, areas, columns) on a WinForms control. Properties
// that only style the real chart keep their value.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point, FastPoint, Bubble, Line, Spline, StepLine, FastLine, Bar, StackedBar, StackedBar100, Column, StackedColumn, StackedColumn100, Area, SplineArea, StackedArea, StackedArea100, Pie, Doughnut, Stock, Candlestick, Range, SplineRange, RangeBar, RangeColumn, Radar, Polar }
    public enum ChartValueType { Auto, Double, Single, Int32, Int64, UInt32, UInt64, String, DateTime, Date, Time, DateTimeOffset }
    public enum ChartDashStyle { NotSet, Dash, DashDot, DashDotDot, Dot, Solid }
    public enum GradientStyle { None, LeftRight, TopBottom, Center, DiagonalLeft, DiagonalRight, HorizontalCenter, VerticalCenter }
    public enum MarkerStyle { None, Square, Circle, Diamond, Triangle, Cross, Star4, Star5, Star6, Star10 }
    [Flags] public enum LabelAlignmentStyles { Top = 1, Bottom = 2, Right = 4, Left = 8, TopLeft = 16, TopRight = 32, BottomLeft = 64, BottomRight = 128, Center = 256 }
    [Flags] public enum LabelAutoFitStyles { None = 0, IncreaseFont = 1, DecreaseFont = 2, StaggeredLabels = 4, LabelsAngleStep30 = 8, LabelsAngleStep45 = 16, LabelsAngleStep90 = 32, WordWrap = 64 }
    public enum Docking { Top, Right, Bottom, Left }
    public enum AxisEnabled { Auto, True, False }
    public enum AxisName { X, Y, X2, Y2 }
    public enum AxisType { Primary, Secondary }
    public enum LabelOutsidePlotAreaStyle { Partial, Yes, No }
    public enum TickMarkStyle { None, OutsideArea, InsideArea, AcrossAxis }
    public enum TextOrientation { Auto, Horizontal, Rotated90, Rotated270, Stacked }
    public enum DateTimeIntervalType { Auto, Number, Years, Months, Weeks, Days, Hours, Minutes, Seconds, Milliseconds, NotSet }
    public enum BorderSkinStyle { None, Emboss, Raised, Sunken, FrameThin1, FrameThin2, FrameThin3, FrameThin4, FrameThin5, FrameThin6, FrameTitle1, FrameTitle2, FrameTitle3, FrameTitle4, FrameTitle5, FrameTitle6, FrameTitle7, FrameTitle8 }
    public enum LineAnchorCapStyle { None, Arrow, Diamond, Square, Round }
    public enum LabelCalloutStyle { None, Underlined, Box }
    public enum IntervalAutoMode { FixedCount, VariableCount }
    public enum ChartImageWrapMode { Tile, TileFlipX, TileFlipXY, TileFlipY, Unscaled = 100, Scaled = 4 }
    public enum ChartElementType { Nothing, Title, PlottingArea, Axis, TickMarks, Gridlines, StripLines, AxisLabelImage, AxisLabels, AxisTitle, DataPoint, DataPointLabel, LegendArea, LegendTitle, LegendItem, Annotation }

    /// <summary>An element that a collection finds by its name.</summary>
    public abstract class ChartNamedElement
    {
        public string Name { get; set; }
        internal Chart Chart;
    }

    public class ChartNamedElementCollection<T> : Collection<T> where T : ChartNamedElement
    {
        internal Chart Owner;

        public T this[string name]
        {
            get
            {
                T item = FindByName(name);
                if (item == null) throw new ArgumentException("A chart element with the name '" + name + "' could not be found in the " + typeof(T).Name + "Collection.");
                return item;
            }
        }

        public T FindByName(string name) { return this.FirstOrDefault(i => i.Name == name); }

        public int IndexOf(string name) { return this.ToList().FindIndex(i => i.Name == name); }

        /// <summary>
        /// The library's collections reject an element whose name is already present. This stub
        /// adds the duplicate, and FindByName and the string indexer then return only the first
        /// one.
        /// </summary>
        protected override void InsertItem(int index, T item)
        {
            if (string.IsNullOrEmpty(item.Name)) item.Name = typeof(T).Name + (Count + 1);
            item.Chart = Owner;
            base.InsertItem(index, item);
            Owner?.Invalidate();
        }

        protected override void RemoveItem(int index) { base.RemoveItem(index); Owner?.Invalidate(); }

        protected override void ClearItems() { base.ClearItems(); Owner?.Invalidate(); }
    }

    public class SeriesCollection : ChartNamedElementCollection<Series>
    {
        public Series Add(string name) { var s = new Series(name); Add(s); return s; }
    }

    public class ChartAreaCollection : ChartNamedElementCollection<ChartArea>
    {
        public ChartArea Add(string name) { var a = new ChartArea(name); Add(a); return a; }
    }

    public class LegendCollection : ChartNamedElementCollection<Legend> { }
    public class TitleCollection : ChartNamedElementCollection<Title> { }
    public class AnnotationCollection : ChartNamedElementCollection<Annotation> { }

    public class ElementPosition
    {
        public bool Auto { get; set; } = true;
        public float X { get; set; }
        public float Y { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }
    }

    public class ChartArea3DStyle
    {
        public bool Enable3D { get; set; }
        public int Inclination { get; set; }
        public int Rotation { get; set; }
        public int PointDepth { get; set; }
        public int PointGapDepth { get; set; }
        public int WallWidth { get; set; }
    }

    public class Grid
    {
        public bool Enabled { get; set; } = true;
        public Color LineColor { get; set; } = Color.Black;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public DateTimeIntervalType IntervalType { get; set; }
        public double Interval { get; set; }
    }

    public class TickMark : Grid
    {
        public TickMarkStyle TickMarkStyle { get; set; } = TickMarkStyle.OutsideArea;
    }

    public class LabelStyle
    {
        public bool Enabled { get; set; } = true;
        public string Format { get; set; } = "";
        public double Interval { get; set; }
        public DateTimeIntervalType IntervalType { get; set; }
        public Font Font { get; set; }
    }

    public class AxisScrollBar
    {
        public bool Enabled { get; set; }
    }

    public class Axis
    {
        public Axis() { }

        public Axis(ChartArea chartArea, AxisName axisTypeName) { AxisName = axisTypeName; }

        public AxisName AxisName { get; internal set; }
        /// <summary>NaN: taken from the points.</summary>
        public double Maximum { get; set; } = double.NaN;
        public double Minimum { get; set; } = double.NaN;
        public double Crossing { get; set; } = double.NaN;
        public double Interval { get; set; }
        public DateTimeIntervalType IntervalType { get; set; }
        public IntervalAutoMode IntervalAutoMode { get; set; }
        public string Title { get; set; } = "";
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public AxisEnabled Enabled { get; set; }
        public bool IsLabelAutoFit { get; set; } = true;
        public LabelAutoFitStyles LabelAutoFitStyle { get; set; }
        public bool IsMarksNextToAxis { get; set; } = true;
        public bool IsStartedFromZero { get; set; } = true;
        public LabelStyle LabelStyle { get; set; } = new LabelStyle();
        public Grid MajorGrid { get; set; } = new Grid();
        public Grid MinorGrid { get; set; } = new Grid { Enabled = false };
        public TickMark MajorTickMark { get; set; } = new TickMark();
        public TickMark MinorTickMark { get; set; } = new TickMark { Enabled = false };
        public AxisScrollBar ScrollBar { get; set; } = new AxisScrollBar();
    }

    public class Cursor
    {
        public bool IsUserEnabled { get; set; }
        public bool IsUserSelectionEnabled { get; set; }
        public Color LineColor { get; set; } = Color.Red;
        public int LineWidth { get; set; } = 1;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public DateTimeIntervalType IntervalType { get; set; }
        public double Position { get; set; } = double.NaN;
    }

    public class ChartArea : ChartNamedElement
    {
        public ChartArea() { }

        public ChartArea(string name) { Name = name; }

        public Axis AxisX { get; set; } = new Axis { AxisName = AxisName.X };
        public Axis AxisY { get; set; } = new Axis { AxisName = AxisName.Y };
        public Axis AxisX2 { get; set; } = new Axis { AxisName = AxisName.X2, Enabled = AxisEnabled.False };
        public Axis AxisY2 { get; set; } = new Axis { AxisName = AxisName.Y2, Enabled = AxisEnabled.False };
        public Cursor CursorX { get; set; } = new Cursor();
        public Cursor CursorY { get; set; } = new Cursor();
        public ElementPosition Position { get; set; } = new ElementPosition();
        public ChartArea3DStyle Area3DStyle { get; set; } = new ChartArea3DStyle();
        public string AlignWithChartArea { get; set; } = "";
        public Color BackColor { get; set; } = Color.White;
        public Color BackSecondaryColor { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public Color BorderColor { get; set; } = Color.Black;
        public Color ShadowColor { get; set; }
        public int ShadowOffset { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class Legend : ChartNamedElement
    {
        public bool Enabled { get; set; } = true;
        public StringAlignment Alignment { get; set; }
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public string Title { get; set; } = "";
        public Docking Docking { get; set; } = Docking.Right;
        public string DockedToChartArea { get; set; } = "NotSet";
        public bool IsDockedInsideChartArea { get; set; } = true;
        public Color BackColor { get; set; }
        public Color BorderColor { get; set; }
        public int ShadowOffset { get; set; }
        public Font Font { get; set; }
    }

    public class Title : ChartNamedElement
    {
        public Title() { }

        public Title(string text) { Text = text; }

        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public Docking Docking { get; set; } = Docking.Top;
        public string DockedToChartArea { get; set; } = "NotSet";
        public bool IsDockedInsideChartArea { get; set; } = true;
        public TextOrientation TextOrientation { get; set; }
        public ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public ElementPosition Position { get; set; } = new ElementPosition();
        public Color BackColor { get; set; }
        public Color BorderColor { get; set; }
        public int BorderWidth { get; set; } = 1;
        public Color ForeColor { get; set; } = Color.Black;
        public Font Font { get; set; }
    }

    public class SmartLabelStyle
    {
        public LabelOutsidePlotAreaStyle AllowOutsidePlotArea { get; set; }
        public double MinMovingDistance { get; set; }
        public double MaxMovingDistance { get; set; }
        public LabelAlignmentStyles MovingDirection { get; set; }
        public LabelCalloutStyle CalloutStyle { get; set; }
        public bool IsOverlappedHidden { get; set; } = true;
    }

    /// <summary>A point's look; a series passes its own to the points that set none.</summary>
    public class DataPointCustomProperties : ChartNamedElement
    {
        public Color Color { get; set; } = Color.Empty;
        public Color BorderColor { get; set; }
        public int BorderWidth { get; set; } = 1;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public Color BackSecondaryColor { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public ChartImageWrapMode BackImageWrapMode { get; set; }
        public MarkerStyle MarkerStyle { get; set; }
        public Color MarkerColor { get; set; }
        public Color MarkerBorderColor { get; set; }
        public int MarkerBorderWidth { get; set; } = 1;
        public int MarkerSize { get; set; } = 5;
        public bool IsValueShownAsLabel { get; set; }
        public string Label { get; set; } = "";
        public string LabelFormat { get; set; } = "";
        public string LabelToolTip { get; set; } = "";
        public string LegendText { get; set; } = "";
        public string AxisLabel { get; set; } = "";
        public string ToolTip { get; set; } = "";
        public bool IsVisibleInLegend { get; set; } = true;
        public string CustomProperties { get; set; } = "";

        /// <summary>
        /// These named properties are kept apart from the CustomProperties string. In the library
        /// both hold the same data, so setting one shows in the other.
        /// </summary>
        private readonly Dictionary<string, string> _custom = new Dictionary<string, string>();

        /// <summary>A named custom property (e.g. PointWidth).</summary>
        public string this[string name]
        {
            get { string v; return _custom.TryGetValue(name, out v) ? v : null; }
            set { _custom[name] = value; }
        }
    }

    public class DataPoint : DataPointCustomProperties
    {
        public DataPoint() { }

        /// <summary>
        /// The series argument is ignored, and YValues keeps a single value. The library sizes
        /// YValues from the series' YValuesPerPoint.
        /// </summary>
        public DataPoint(Series series) { }

        public DataPoint(double xValue, double yValue)
        {
            XValue = xValue;
            YValues = new[] { yValue };
        }

        public double XValue { get; set; }
        public double[] YValues { get; set; } = new double[] { 0 };
        public bool IsEmpty { get; set; }
        public object Tag { get; set; }

        /// <summary>A text X value is a category: the point keeps it as its axis label.</summary>
        public void SetValueXY(object xValue, params object[] yValue)
        {
            double x;
            if (Chart.tryDouble(xValue, out x)) XValue = x;
            else AxisLabel = Convert.ToString(xValue, CultureInfo.CurrentCulture);
            SetValueY(yValue);
        }

        public void SetValueY(params object[] yValue)
        {
            IsEmpty = yValue.Length == 0 || yValue.Any(v => v == null || v is DBNull);
            YValues = yValue.Select(v => { double d; Chart.tryDouble(v, out d); return d; }).ToArray();
        }
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        private readonly Series _series;

        internal DataPointCollection(Series series) { _series = series; }

        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint();
            p.SetValueXY(xValue, yValue);
            if (p.XValue == 0 && p.AxisLabel.Length > 0) p.XValue = Count + 1;
            Add(p);
            return Count - 1;
        }

        /// <summary>Replaces the points with one a pair of the two lists' values.</summary>
        public void DataBindXY(IEnumerable xValue, params IEnumerable[] yValues)
        {
            Clear();
            var xs = xValue.Cast<object>().ToList();
            var ys = yValues.Select(y => y.Cast<object>().ToList()).ToList();
            for (int i = 0; i < xs.Count; i++) AddXY(xs[i], ys.Select(y => y[i]).ToArray());
        }

        public int AddY(params object[] yValue)
        {
            var p = new DataPoint();
            p.SetValueY(yValue);
            p.XValue = Count + 1;
            Add(p);
            return Count - 1;
        }

        protected override void InsertItem(int index, DataPoint item)
        {
            item.Chart = _series.Chart;
            base.InsertItem(index, item);
        }
    }

    public class Series : DataPointCustomProperties
    {
        public Series() { Points = new DataPointCollection(this); }

        public Series(string name) : this() { Name = name; }

        public DataPointCollection Points { get; }
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public ChartValueType XValueType { get; set; }
        public ChartValueType YValueType { get; set; }
        public AxisType YAxisType { get; set; }
        public string XValueMember { get; set; } = "";
        public string YValueMembers { get; set; } = "";
        public int YValuesPerPoint { get; set; } = 1;
        public bool Enabled { get; set; } = true;
        public bool IsXValueIndexed { get; set; }
        public Color ShadowColor { get; set; }
        public int ShadowOffset { get; set; }
        public SmartLabelStyle SmartLabelStyle { get; set; } = new SmartLabelStyle();
    }

    public abstract class Annotation : ChartNamedElement
    {
        public bool Visible { get; set; } = true;
        public double AnchorX { get; set; } = double.NaN;
        public double AnchorY { get; set; } = double.NaN;
        public double X { get; set; } = double.NaN;
        public double Y { get; set; } = double.NaN;
        public double Width { get; set; } = double.NaN;
        public double Height { get; set; } = double.NaN;
        public string AxisXName { get; set; } = "";
        public string YAxisName { get; set; } = "";
        public bool IsSizeAlwaysRelative { get; set; } = true;
        public ContentAlignment AnchorAlignment { get; set; } = ContentAlignment.BottomCenter;
        public ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public Color ForeColor { get; set; } = Color.Black;
        public Font Font { get; set; }
        public Color LineColor { get; set; } = Color.Black;
        public int LineWidth { get; set; } = 1;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public bool AllowMoving { get; set; }
        public bool AllowSelecting { get; set; }
        public bool AllowResizing { get; set; }
        public bool AllowAnchorMoving { get; set; }
        public virtual string Text { get; set; } = "";
    }

    public class LineAnnotation : Annotation
    {
        public bool IsInfinitive { get; set; }
        public LineAnchorCapStyle StartCap { get; set; }
        public LineAnchorCapStyle EndCap { get; set; }
    }

    public class HorizontalLineAnnotation : LineAnnotation { }
    public class VerticalLineAnnotation : LineAnnotation { }

    public class TextAnnotation : Annotation
    {
        public bool IsMultiline { get; set; }
    }

    public class RectangleAnnotation : TextAnnotation
    {
        /// <summary>The point the annotation is drawn at.</summary>
        public DataPoint AnchorDataPoint { get; set; }
    }

    public enum FinancialFormula { Forecasting }

    /// <summary>The statistics that the charts ask of their series' Y values.</summary>
    public class StatisticFormula
    {
        private readonly Chart _chart;

        internal StatisticFormula(Chart chart) { _chart = chart; }

        /// <summary>Pearson correlation of the Y values of two series ("Name" or "Name:Y").</summary>
        public double Correlation(string firstInputSeriesName, string secondInputSeriesName)
        {
            double[] a = _chart.yValuesOf(firstInputSeriesName), b = _chart.yValuesOf(secondInputSeriesName);
            int n = Math.Min(a.Length, b.Length);
            double ma = a.Take(n).Average(), mb = b.Take(n).Average(), sab = 0, saa = 0, sbb = 0;
            for (int i = 0; i < n; i++)
            {
                sab += (a[i] - ma) * (b[i] - mb);
                saa += (a[i] - ma) * (a[i] - ma);
                sbb += (b[i] - mb) * (b[i] - mb);
            }
            return sab / Math.Sqrt(saa * sbb);
        }
    }

    public class DataManipulator
    {
        private readonly Chart _chart;

        internal DataManipulator(Chart chart)
        {
            _chart = chart;
            Statistics = new StatisticFormula(chart);
        }

        public StatisticFormula Statistics { get; }

        /// <summary>
        /// Forecasting with "Linear,...": the output series gets the least-squares line y = a + b x at the input
        /// series' X values.
        /// </summary>
        public void FinancialFormula(FinancialFormula formulaName, string parameters, string inputSeries, string outputSeries)
        {
            // Only the leading word of the parameters is read. The library's forecast also takes a
            // period and adds that many points past the last input X, and it supports other
            // regression types. Here any type but linear throws, and the line covers only the
            // input's own X values.
            Series input = _chart.Series[inputSeries.Split(':')[0]], output = _chart.Series[outputSeries.Split(':')[0]];
            if (!parameters.Trim().StartsWith("Linear", StringComparison.OrdinalIgnoreCase))
                throw new NotSupportedException("Only linear forecasting is supported: " + parameters);
            var pts = input.Points.Where(p => !p.IsEmpty).ToList();
            double mx = pts.Average(p => p.XValue), my = pts.Average(p => p.YValues[0]);
            double sxy = pts.Sum(p => (p.XValue - mx) * (p.YValues[0] - my)), sxx = pts.Sum(p => (p.XValue - mx) * (p.XValue - mx));
            double b = sxy / sxx, a = my - b * mx;
            output.Points.Clear();
            foreach (DataPoint p in pts) output.Points.AddXY(p.XValue, a + b * p.XValue);
        }
    }

    public class BorderSkin
    {
        public BorderSkinStyle SkinStyle { get; set; }
        public Color BackColor { get; set; }
    }

    public class HitTestResult
    {
        public ChartElementType ChartElementType { get; internal set; }
        public Series Series { get; internal set; }
        public int PointIndex { get; internal set; } = -1;
        public object Object { get; internal set; }
        public ChartArea ChartArea { get; internal set; }
    }

    public class CursorEventArgs : EventArgs
    {
        public CursorEventArgs(ChartArea chartArea, Axis axis, double newPosition)
        {
            ChartArea = chartArea;
            Axis = axis;
            NewPosition = newPosition;
        }

        public ChartArea ChartArea { get; }
        public Axis Axis { get; }
        public double NewPosition { get; }
    }

    public class Chart : Control, ISupportInitialize
    {
        private readonly Dictionary<ChartArea, RectangleF> _plots = new Dictionary<ChartArea, RectangleF>();

        public Chart()
        {
            ChartAreas = new ChartAreaCollection { Owner = this };
            Series = new SeriesCollection { Owner = this };
            Legends = new LegendCollection { Owner = this };
            Titles = new TitleCollection { Owner = this };
            Annotations = new AnnotationCollection { Owner = this };
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public ChartAreaCollection ChartAreas { get; }
        public SeriesCollection Series { get; }
        public LegendCollection Legends { get; }
        public TitleCollection Titles { get; }
        public AnnotationCollection Annotations { get; }
        public BorderSkin BorderSkin { get; } = new BorderSkin();
        public Color BorderlineColor { get; set; }
        public ChartDashStyle BorderlineDashStyle { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public object DataSource { get; set; }

        private DataManipulator _manipulator;

        public DataManipulator DataManipulator { get { return _manipulator ?? (_manipulator = new DataManipulator(this)); } }

        internal double[] yValuesOf(string seriesName)
        {
            return Series[seriesName.Split(':')[0]].Points.Where(p => !p.IsEmpty).Select(p => p.YValues[0]).ToArray();
        }

        public event EventHandler<CursorEventArgs> CursorPositionChanged;

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }

        /// <summary>
        /// Fills each series that names its value members (YValueMembers, XValueMember) anew from the rows of
        /// DataSource (a list, a DataTable or DataView, a BindingSource).
        /// </summary>
        public void DataBind()
        {
            if (DataSource == null) return;
            IList rows = ListBindingHelper.GetList(DataSource) as IList;
            if (rows == null) return;
            PropertyDescriptorCollection props = ListBindingHelper.GetListItemProperties(rows);
            foreach (Series s in Series)
            {
                if (string.IsNullOrEmpty(s.YValueMembers)) continue;
                string[] yNames = s.YValueMembers.Split(',').Select(n => n.Trim()).ToArray();
                s.Points.Clear();
                PropertyDescriptor[] yProps = yNames.Select(n => member(props, n)).ToArray();
                PropertyDescriptor xProp = string.IsNullOrEmpty(s.XValueMember) ? null : member(props, s.XValueMember);
                foreach (object row in rows)
                {
                    object[] y = yProps.Select(p => p.GetValue(row)).ToArray();
                    if (xProp == null) s.Points.AddY(y);
                    else s.Points.AddXY(xProp.GetValue(row), y);
                }
            }
            Invalidate();
        }

        private static PropertyDescriptor member(PropertyDescriptorCollection props, string name)
        {
            PropertyDescriptor p = props.Find(name, true);
            if (p == null) throw new ArgumentException("Column with name '" + name + "' was not found.");
            return p;
        }

        /// <summary>Forgets the axis ranges that were taken from the points; they are taken anew at the next drawing.</summary>
        public void ResetAutoValues() { Invalidate(); }

        /// <summary>The data point nearest to (x, y) within a few pixels, else the plotting area or nothing.</summary>
        public HitTestResult HitTest(int x, int y)
        {
            // Only data points and plotting areas are reported, and a point counts when it is
            // within 5 pixels on both axes. The library also reports axes, labels, gridlines,
            // legends, titles and annotations, which come back here as Nothing.
            var result = new HitTestResult();
            foreach (var plot in _plots)
            {
                foreach (Series s in seriesOf(plot.Key))
                {
                    for (int i = 0; i < s.Points.Count; i++)
                    {
                        PointF p = toPixel(plot.Key, plot.Value, s.Points[i]);
                        if (Math.Abs(p.X - x) <= 5 && Math.Abs(p.Y - y) <= 5)
                            return new HitTestResult { ChartElementType = ChartElementType.DataPoint, Series = s, PointIndex = i, Object = s.Points[i], ChartArea = plot.Key };
                    }
                }
                if (plot.Value.Contains(x, y)) { result.ChartElementType = ChartElementType.PlottingArea; result.ChartArea = plot.Key; }
            }
            return result;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            foreach (var plot in _plots)
            {
                if (!plot.Value.Contains(e.Location) || !plot.Key.CursorX.IsUserEnabled) continue;
                double[] r = range(plot.Key, true);
                // The position is the exact X value under the pointer. The library's cursor snaps
                // it to the cursor's interval, which this stub's Cursor does not have.
                plot.Key.CursorX.Position = r[0] + (e.X - plot.Value.Left) / plot.Value.Width * (r[1] - r[0]);
                CursorPositionChanged?.Invoke(this, new CursorEventArgs(plot.Key, plot.Key.AxisX, plot.Key.CursorX.Position));
                Invalidate();
            }
        }

        internal static bool tryDouble(object value, out double result)
        {
            result = 0;
            if (value == null || value is DBNull) return false;
            if (value is DateTime) { result = ((DateTime)value).ToOADate(); return true; }
            if (value is string) return double.TryParse((string)value, NumberStyles.Float, CultureInfo.CurrentCulture, out result);
            try { result = Convert.ToDouble(value, CultureInfo.InvariantCulture); return true; }
            catch (Exception) { return false; }
        }

        private IEnumerable<Series> seriesOf(ChartArea area)
        {
            string first = ChartAreas.Count > 0 ? ChartAreas[0].Name : null;
            return Series.Where(s => s.Enabled && (s.ChartArea == area.Name || (string.IsNullOrEmpty(s.ChartArea) && area.Name == first)));
        }

        /// <summary>Minimum and maximum of an axis: set ones, else those of the points.</summary>
        private double[] range(ChartArea area, bool x)
        {
            Axis axis = x ? area.AxisX : area.AxisY;
            var values = seriesOf(area).SelectMany(s => s.Points).Where(p => !p.IsEmpty).SelectMany(p => x ? new[] { p.XValue } : p.YValues).ToList();
            double min = !double.IsNaN(axis.Minimum) ? axis.Minimum : values.Count > 0 ? values.Min() : 0;
            double max = !double.IsNaN(axis.Maximum) ? axis.Maximum : values.Count > 0 ? values.Max() : 1;
            if (!x && double.IsNaN(axis.Minimum) && axis.IsStartedFromZero && min > 0) min = 0;
            if (max <= min) max = min + 1;
            return new[] { min, max };
        }

        private PointF toPixel(ChartArea area, RectangleF plot, DataPoint p)
        {
            double[] rx = range(area, true), ry = range(area, false);
            double y = p.YValues.Length > 0 ? p.YValues[0] : 0;
            return new PointF((float)(plot.Left + (p.XValue - rx[0]) / (rx[1] - rx[0]) * plot.Width),
                              (float)(plot.Bottom - (y - ry[0]) / (ry[1] - ry[0]) * plot.Height));
        }

        /// <summary>
        /// Unlike the library, legends are never drawn. The Y axis shows only its minimum and
        /// maximum as text, with no X labels, grid lines or tick marks. Annotations are written as
        /// text at one fixed spot below the titles, ignoring their anchors, positions and lines.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            float top = 0;
            foreach (Title t in Titles.Where(t => t.Visible && !string.IsNullOrEmpty(t.Text)))
            {
                g.DrawString(t.Text, t.Font ?? Font, Brushes.Black, new RectangleF(0, top, Width, 20), new StringFormat { Alignment = StringAlignment.Center });
                top += 20;
            }
            _plots.Clear();
            var areas = ChartAreas.Where(a => a.Visible).ToList();
            if (areas.Count == 0) return;
            float h = (Height - top) / areas.Count;
            Color[] palette = { Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal };
            int colorIndex = 0;
            for (int ai = 0; ai < areas.Count; ai++)
            {
                ChartArea area = areas[ai];
                var plot = new RectangleF(50, top + ai * h + 10, Math.Max(1, Width - 70), Math.Max(1, h - 35));
                _plots[area] = plot;
                using (var back = new SolidBrush(area.BackColor.IsEmpty ? Color.White : area.BackColor)) g.FillRectangle(back, plot);
                g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height);
                double[] ry = range(area, false);
                g.DrawString(ry[1].ToString("G5"), Font, Brushes.Black, 2, plot.Top);
                g.DrawString(ry[0].ToString("G5"), Font, Brushes.Black, 2, plot.Bottom - 12);
                if (!string.IsNullOrEmpty(area.AxisY.Title)) g.DrawString(area.AxisY.Title, Font, Brushes.Black, plot.Left + 2, plot.Top + 2);
                foreach (Series s in seriesOf(area))
                {
                    // A series without a color takes the next color of this fixed palette. The
                    // library picks its colors from its own default palette, which has other
                    // colors.
                    Color c = s.Color.IsEmpty ? palette[colorIndex++ % palette.Length] : s.Color;
                    var pts = s.Points.Where(p => !p.IsEmpty).Select(p => toPixel(area, plot, p)).ToArray();
                    using (var pen = new Pen(c, Math.Max(1, s.BorderWidth)))
                    using (var brush = new SolidBrush(c))
                    {
                        // Pie and doughnut series are drawn as columns. Every type not listed
                        // here, including areas, splines, points and stock, is drawn as straight
                        // lines without fill. The library draws each of these types in its own
                        // form.
                        bool columns = s.ChartType == SeriesChartType.Column || s.ChartType == SeriesChartType.StackedColumn || s.ChartType == SeriesChartType.Bar
                            || s.ChartType == SeriesChartType.RangeBar || s.ChartType == SeriesChartType.Pie || s.ChartType == SeriesChartType.Doughnut;
                        for (int i = 0; i < pts.Length; i++)
                        {
                            DataPoint dp = s.Points.Where(p => !p.IsEmpty).ElementAt(i);
                            if (columns)
                            {
                                float w = Math.Max(3, plot.Width / Math.Max(1, pts.Length) / 2);
                                using (var b = new SolidBrush(dp.Color.IsEmpty ? c : dp.Color))
                                    g.FillRectangle(b, pts[i].X - w / 2, Math.Min(pts[i].Y, plot.Bottom), w, Math.Abs(plot.Bottom - pts[i].Y));
                            }
                            else if (i > 0) g.DrawLine(pen, pts[i - 1], pts[i]);
                            if (s.MarkerStyle != MarkerStyle.None || dp.MarkerStyle != MarkerStyle.None) g.FillEllipse(brush, pts[i].X - 3, pts[i].Y - 3, 6, 6);
                            if (s.IsValueShownAsLabel || dp.IsValueShownAsLabel)
                                g.DrawString(dp.Label.Length > 0 ? dp.Label : dp.YValues[0].ToString("G5"), Font, Brushes.Black, pts[i].X + 3, pts[i].Y - 14);
                        }
                    }
                }
                if (!double.IsNaN(area.CursorX.Position))
                {
                    double[] rx = range(area, true);
                    float x = (float)(plot.Left + (area.CursorX.Position - rx[0]) / (rx[1] - rx[0]) * plot.Width);
                    using (var pen = new Pen(area.CursorX.LineColor)) g.DrawLine(pen, x, plot.Top, x, plot.Bottom);
                }
            }
            foreach (Annotation a in Annotations.Where(a => a.Visible && !string.IsNullOrEmpty(a.Text)))
                g.DrawString(a.Text, a.Font ?? Font, Brushes.Black, 55, top + 12);
        }
    }
}
