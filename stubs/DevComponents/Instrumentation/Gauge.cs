// Stand-in for the DevComponents UI library: gauges (GaugeControl with linear and circular scales,
// tick marks, labels, pointers, ranges, sections, texts, images and indicators), drawn plainly.
// Locations and sizes are fractions of the control's size; scale offsets, widths and lengths are
// fractions of a scale's length (linear) or radius (circular).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DevComponents.Instrumentation
{
    /// <summary>A fill: one or two colours, a border and a gradient.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GradientFillColor
    {
        private Color _c1 = Color.Empty, _c2 = Color.Empty, _border = Color.Empty;
        internal Action Changed;

        public GradientFillColor() { }
        public GradientFillColor(Color color1) { _c1 = color1; }
        public GradientFillColor(Color color1, Color color2) { _c1 = color1; _c2 = color2; }
        public GradientFillColor(Color color1, Color color2, float gradientAngle) { _c1 = color1; _c2 = color2; GradientAngle = (int)gradientAngle; }

        public Color Color1 { get => _c1; set { _c1 = value; Changed?.Invoke(); } }
        public Color Color2 { get => _c2; set { _c2 = value; Changed?.Invoke(); } }
        public Color BorderColor { get => _border; set { _border = value; Changed?.Invoke(); } }
        public int BorderWidth { get; set; }
        public int GradientAngle { get; set; }
        public GradientFillType GradientFillType { get; set; }

        internal bool IsEmpty => (_c1.IsEmpty || _c1.A == 0) && (_c2.IsEmpty || _c2.A == 0);

        internal void Fill(Graphics g, GraphicsPath path)
        {
            var r = path.GetBounds();
            if (r.Width <= 0 || r.Height <= 0) return;
            if (!IsEmpty)
            {
                var c1 = _c1.IsEmpty ? _c2 : _c1;
                var c2 = _c2.IsEmpty ? c1 : _c2;
                if (c1 == c2 || GradientFillType == GradientFillType.None)
                    using (var b = new SolidBrush(c1)) g.FillPath(b, path);
                else
                    using (var b = new LinearGradientBrush(RectangleF.Inflate(r, 1, 1), c1, c2, GradientAngle)) g.FillPath(b, path);
            }
            if (!_border.IsEmpty && _border.A > 0 && BorderWidth > 0)
                using (var p = new Pen(_border, BorderWidth)) g.DrawPath(p, path);
        }

        internal void Fill(Graphics g, RectangleF r)
        {
            if (r.Width <= 0 || r.Height <= 0) return;
            using (var path = new GraphicsPath()) { path.AddRectangle(r); Fill(g, path); }
        }

        internal Color Main => _c1.IsEmpty ? (_c2.IsEmpty ? Color.Black : _c2) : _c1;
    }

    /// <summary>Base of everything a gauge draws; changes repaint the gauge.</summary>
    public partial class GaugeItem : IDisposable
    {
        private bool _visible = true;
        private string _name = "";
        internal GaugeItem ParentItem;
        internal GaugeControl OwnerGauge;

        public string Name { get => _name; set => _name = value ?? ""; }
        public object Tag { get; set; }
        public string Tooltip { get; set; }
        public bool Visible { get => _visible; set { _visible = value; Changed(); } }

        public GaugeControl GaugeControl => OwnerGauge ?? ParentItem?.GaugeControl;

        // A repaint asked for off the UI thread (a gauge's value event) is posted to it, as Windows
        // lets any thread invalidate a window; Mono's X11 driver is not safe from other threads.
        internal void Changed()
        {
            var c = GaugeControl;
            if (c == null) return;
            if (!c.InvokeRequired) c.Invalidate();
            else if (c.IsHandleCreated) c.BeginInvoke((Action)c.Invalidate);
        }

        internal GradientFillColor Track(GradientFillColor f) { if (f != null) f.Changed = Changed; return f; }

        public void Dispose() { }

        public override string ToString() => Name;
    }

    /// <summary>Items found by index or name.</summary>
    public class GaugeItemCollection<T> : CollectionBase where T : GaugeItem
    {
        internal GaugeItem Parent;
        internal GaugeControl Gauge;

        public T this[int index] => (T)List[index];

        [IndexerName("Item")]
        public T this[string name] { get { foreach (T i in List) if (i.Name == name) return i; return null; } }

        public int Add(T item) { return List.Add(item); }
        public void AddRange(T[] items) { foreach (var i in items) List.Add(i); }
        public void Remove(T item) { List.Remove(item); }
        public bool Contains(T item) => List.Contains(item);
        public int IndexOf(T item) => List.IndexOf(item);

        protected override void OnInsertComplete(int index, object value)
        {
            var i = (GaugeItem)value;
            i.ParentItem = Parent;
            i.OwnerGauge = Gauge;
            i.Changed();
        }

        protected override void OnRemoveComplete(int index, object value) { (Gauge ?? Parent?.GaugeControl)?.Invalidate(); }
    }

    public class GaugeItemCollection : GaugeItemCollection<GaugeItem> { }
    public class GaugePointerCollection : GaugeItemCollection<GaugePointer> { }
    public class GaugeRangeCollection : GaugeItemCollection<GaugeRange> { }
    public class GaugeSectionCollection : GaugeItemCollection<GaugeSection> { }
    public class GaugeCustomLabelCollection : GaugeItemCollection<GaugeCustomLabel> { }
    public class GaugeLinearScaleCollection : GaugeItemCollection<GaugeLinearScale> { }
    public class GaugeCircularScaleCollection : GaugeItemCollection<GaugeCircularScale> { }

    /// <summary>How a mark or label stands beside the scale line.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GaugeTickMarkLayout
    {
        private GradientFillColor _fill = new GradientFillColor(Color.Black);
        internal Action Changed;

        public GaugeMarkerStyle Style { get; set; } = GaugeMarkerStyle.Rectangle;
        public float Length { get; set; } = 0.05f;
        public float Width { get; set; } = 0.01f;
        public float ScaleOffset { get; set; }
        public DisplayPlacement Placement { get; set; } = DisplayPlacement.Center;
        public GaugeTickMarkOverlap Overlap { get; set; }
        public Image Image { get; set; }
        public GradientFillColor FillColor { get => _fill; set { _fill = value ?? new GradientFillColor(); _fill.Changed = Changed; } }
    }

    /// <summary>The major or minor tick marks of a scale.</summary>
    public partial class GaugeTickMark : GaugeItem
    {
        private double _interval;
        public GaugeTickMark(double interval) { _interval = interval; Layout.Changed = () => Changed(); }
        public double Interval { get => _interval; set { _interval = value; Changed(); } }
        public GaugeTickMarkLayout Layout { get; } = new GaugeTickMarkLayout();
    }

    /// <summary>Font and position of labels.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GaugeTickMarkLabelLayout
    {
        public Font Font { get; set; } = new Font("Microsoft Sans Serif", 8f);
        public Color ForeColor { get; set; } = Color.Black;
        public float ScaleOffset { get; set; } = 0.05f;
        public DisplayPlacement Placement { get; set; } = DisplayPlacement.Near;
        public bool AutoSize { get; set; } = true;
    }

    /// <summary>The value labels of a scale.</summary>
    public partial class GaugeTickMarkLabel : GaugeItem
    {
        private double _interval = double.NaN;
        public double Interval { get => _interval; set { _interval = value; Changed(); } }
        public string FormatString { get; set; }
        public GaugeTickMarkLabelLayout Layout { get; } = new GaugeTickMarkLabelLayout();
    }

    /// <summary>A mark at the minimum or maximum of a scale (drawn as a tick mark when visible).</summary>
    public partial class GaugePin : GaugeItem
    {
        public GaugePin() { Visible = false; }
        public float EndOffset { get; set; }
        public float Length { get; set; } = 0.06f;
        public float Width { get; set; } = 0.06f;
        public float ScaleOffset { get; set; }
        public GaugeMarkerStyle Style { get; set; } = GaugeMarkerStyle.Circle;
        public GaugePinLabel Label { get; } = new GaugePinLabel();
        public GradientFillColor FillColor { get; set; } = new GradientFillColor(Color.Red);
    }

    /// <summary>The label of a pin.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GaugePinLabel
    {
        public string Text { get; set; }
        public GaugeTickMarkLabelLayout Layout { get; } = new GaugeTickMarkLabelLayout();
    }

    /// <summary>A label at a value of its own choosing, with its own tick mark.</summary>
    public partial class GaugeCustomLabel : GaugeItem
    {
        private double _value;
        private string _text = "";
        public double Value { get => _value; set { _value = value; Changed(); } }
        public string Text { get => _text; set { _text = value ?? ""; Changed(); } }
        public GaugeTickMarkLabelLayout Layout { get; } = new GaugeTickMarkLabelLayout();
        public GaugeTickMark TickMark { get; } = new GaugeTickMark(0);

        /// <summary>A copy of this label (value, text, layout and tick mark), not yet on a scale.</summary>
        public object Clone()
        {
            var c = new GaugeCustomLabel { Name = Name, Value = _value, Text = _text, Tooltip = Tooltip, Visible = Visible };
            c.Layout.Font = Layout.Font; c.Layout.ForeColor = Layout.ForeColor; c.Layout.ScaleOffset = Layout.ScaleOffset; c.Layout.Placement = Layout.Placement; c.Layout.AutoSize = Layout.AutoSize;
            var a = TickMark.Layout; var b = c.TickMark.Layout;
            b.Style = a.Style; b.Length = a.Length; b.Width = a.Width; b.ScaleOffset = a.ScaleOffset; b.Placement = a.Placement;
            b.FillColor = new GradientFillColor(a.FillColor.Color1, a.FillColor.Color2) { BorderColor = a.FillColor.BorderColor, BorderWidth = a.FillColor.BorderWidth, GradientAngle = a.FillColor.GradientAngle, GradientFillType = a.FillColor.GradientFillType };
            return c;
        }
    }

    /// <summary>A band from StartValue to EndValue beside the scale.</summary>
    public partial class GaugeRange : GaugeItem
    {
        private double _start, _end;
        private GradientFillColor _fill;

        public GaugeRange() { _fill = Track(new GradientFillColor(Color.Green)); }

        public double StartValue { get => _start; set { _start = value; Changed(); } }
        public double EndValue { get => _end; set { _end = value; Changed(); } }
        public float StartWidth { get; set; } = 0.1f;
        public float EndWidth { get; set; } = 0.1f;
        public float ScaleOffset { get; set; }
        public DisplayPlacement Placement { get; set; } = DisplayPlacement.Center;
        public Color LabelColor { get; set; }
        public GradientFillColor FillColor { get => _fill; set { _fill = Track(value); Changed(); } }
    }

    /// <summary>A part of the scale line from StartValue to EndValue in its own colour.</summary>
    public partial class GaugeSection : GaugeItem
    {
        private double _start, _end;
        private GradientFillColor _fill;

        public GaugeSection() { _fill = Track(new GradientFillColor(Color.CornflowerBlue)); }

        public double StartValue { get => _start; set { _start = value; Changed(); } }
        public double EndValue { get => _end; set { _end = value; Changed(); } }
        public float Width { get; set; } = -1;
        public float ScaleOffset { get; set; }
        public GradientFillColor FillColor { get => _fill; set { _fill = Track(value); Changed(); } }
        public GradientFillColor PointerFillColor { get; set; } = new GradientFillColor();
    }

    /// <summary>A pointer: a needle, a bar from the origin to the value, a marker, or a thermometer.</summary>
    public partial class GaugePointer : GaugeItem
    {
        private double _value;
        private GradientFillColor _fill, _cap, _thermo;
        private PointerStyle _style;
        private Image _image;

        public GaugePointer()
        {
            _fill = Track(new GradientFillColor(Color.Red));
            _cap = Track(new GradientFillColor(Color.WhiteSmoke, Color.DimGray));
            _thermo = Track(new GradientFillColor(Color.FromArgb(100, 60, 60, 60)));
        }

        public event EventHandler ValueChanged;

        public double Value
        {
            get => _value;
            set { if (_value.Equals(value)) return; _value = value; Changed(); ValueChanged?.Invoke(this, EventArgs.Empty); }
        }

        public PointerStyle Style { get => _style; set { _style = value; Changed(); } }
        public Image Image { get => _image; set { _image = value; Changed(); } }
        public float Length { get; set; } = 0.1f;
        public float Width { get; set; } = 0.1f;
        public float ScaleOffset { get; set; }
        public DisplayPlacement Placement { get; set; } = DisplayPlacement.Center;
        public PointerOrigin Origin { get; set; }
        public GaugeMarkerStyle MarkerStyle { get; set; } = GaugeMarkerStyle.Triangle;
        public NeedlePointerStyle NeedleStyle { get; set; }
        public NeedlePointerCapStyle CapStyle { get; set; }
        public float CapWidth { get; set; } = 0.1f;
        public float CapInnerBevel { get; set; }
        public float CapOuterBevel { get; set; }
        public BulbStyle BulbStyle { get; set; }
        public float BulbSize { get; set; } = 0.1f;
        public float BulbOffset { get; set; }
        public bool UnderTickMarks { get; set; }
        public Cursor ChangeCursor { get; set; }
        public GradientFillColor FillColor { get => _fill; set { _fill = Track(value); Changed(); } }
        public GradientFillColor CapFillColor { get => _cap; set { _cap = Track(value); Changed(); } }
        public GradientFillColor ThermoBackColor { get => _thermo; set { _thermo = Track(value); Changed(); } }
    }

    /// <summary>A scale: minimum to maximum, with marks, labels, pointers, ranges and sections.</summary>
    public abstract partial class GaugeScale : GaugeItem
    {
        private double _min, _max = 100;
        private float _width = 0.1f;

        protected GaugeScale()
        {
            Pointers = new GaugePointerCollection { Parent = this };
            Ranges = new GaugeRangeCollection { Parent = this };
            Sections = new GaugeSectionCollection { Parent = this };
            CustomLabels = new GaugeCustomLabelCollection { Parent = this };
            foreach (GaugeItem i in new GaugeItem[] { MajorTickMarks, MinorTickMarks, Labels, MaxPin, MinPin }) i.ParentItem = this;
            MinorTickMarks.Layout.Length = 0.03f;
        }

        public double MinValue { get => _min; set { _min = value; Changed(); } }
        public double MaxValue { get => _max; set { _max = value; Changed(); } }
        public double MinLimit { get; set; } = double.NaN;
        public double MaxLimit { get; set; } = double.NaN;
        public float Width { get => _width; set { _width = value; Changed(); } }
        public Color BorderColor { get; set; } = Color.Empty;
        public int BorderWidth { get; set; }
        public bool Reversed { get; set; }
        public GaugeTickMark MajorTickMarks { get; } = new GaugeTickMark(10);
        public GaugeTickMark MinorTickMarks { get; } = new GaugeTickMark(2);
        public GaugeTickMarkLabel Labels { get; } = new GaugeTickMarkLabel();
        public GaugePin MaxPin { get; } = new GaugePin { Name = "MaxPin" };
        public GaugePin MinPin { get; } = new GaugePin { Name = "MinPin" };
        public GaugePointerCollection Pointers { get; }
        public GaugeRangeCollection Ranges { get; }
        public GaugeSectionCollection Sections { get; }
        public GaugeCustomLabelCollection CustomLabels { get; }

        /// <summary>The position (0 at minimum, 1 at maximum) of a value on the scale.</summary>
        internal double Fraction(double v)
        {
            double span = _max - _min;
            double f = span == 0 ? 0 : (v - _min) / span;
            f = Math.Max(0, Math.Min(1, f));
            return Reversed ? 1 - f : f;
        }

        internal IEnumerable<double> Steps(double interval)
        {
            if (interval <= 0 || double.IsNaN(interval) || _max <= _min || (_max - _min) / interval > 500) yield break;
            double start = Math.Ceiling(_min / interval) * interval;
            for (double v = start; v <= _max + interval * 1e-9; v += interval) yield return v;
        }

        internal string LabelText(double v)
        {
            var f = Labels.FormatString;
            if (string.IsNullOrEmpty(f)) return v.ToString("0.##", CultureInfo.CurrentCulture);
            try { return f.Contains("{") ? string.Format(CultureInfo.CurrentCulture, f, v) : v.ToString(f, CultureInfo.CurrentCulture); }
            catch (FormatException) { return v.ToString(CultureInfo.CurrentCulture); }
        }

        internal abstract void Paint(Graphics g, Rectangle client);
    }

    /// <summary>A straight scale across or down its area.</summary>
    public partial class GaugeLinearScale : GaugeScale
    {
        public GaugeLinearScale() { }
        public GaugeLinearScale(GaugeControl gaugeControl) { OwnerGauge = gaugeControl; }

        public PointF Location { get; set; } = new PointF(0.5f, 0.5f);
        public SizeF Size { get; set; } = new SizeF(0.8f, 0.8f);
        public Orientation Orientation { get; set; } = Orientation.Horizontal;

        /// <summary>The area of the scale in pixels.</summary>
        internal RectangleF Bounds(Rectangle c)
        {
            float w = Size.Width * c.Width, h = Size.Height * c.Height;
            return new RectangleF(c.X + Location.X * c.Width - w / 2, c.Y + Location.Y * c.Height - h / 2, w, h);
        }

        private bool Vertical => Orientation == Orientation.Vertical;

        /// <summary>The scale length in pixels (offsets and widths are fractions of it).</summary>
        private float Unit(RectangleF b) => Vertical ? b.Height : b.Width;

        /// <summary>A point on the scale line at a value, moved across the line by an offset.</summary>
        private PointF At(RectangleF b, double value, float across)
        {
            float f = (float)Fraction(value);
            return Vertical ? new PointF(b.X + b.Width / 2 + across, b.Bottom - f * b.Height)
                            : new PointF(b.X + f * b.Width, b.Y + b.Height / 2 + across);
        }

        /// <summary>The offset across the line where a band of the given width starts.</summary>
        private float Across(RectangleF b, DisplayPlacement placement, float scaleOffset, float width)
        {
            float u = Unit(b), half = Width * u / 2, off = scaleOffset * u;
            switch (placement)
            {
                case DisplayPlacement.Near: return -half - off - width;
                case DisplayPlacement.Far: return half + off;
                default: return off - width / 2;
            }
        }

        private RectangleF Band(RectangleF b, double from, double to, float across, float width)
        {
            var p1 = At(b, from, across);
            var p2 = At(b, to, across);
            return Vertical ? RectangleF.FromLTRB(p1.X, Math.Min(p1.Y, p2.Y), p1.X + width, Math.Max(p1.Y, p2.Y))
                            : RectangleF.FromLTRB(Math.Min(p1.X, p2.X), p1.Y, Math.Max(p1.X, p2.X), p1.Y + width);
        }

        internal override void Paint(Graphics g, Rectangle client)
        {
            if (!Visible) return;
            var b = Bounds(client);
            float u = Unit(b);
            if (u <= 0) return;
            float lineW = Width * u;
            if (lineW > 0)
            {
                var line = Band(b, MinValue, MaxValue, -lineW / 2, lineW);
                if (!BorderColor.IsEmpty && BorderColor.A > 0) using (var p = new Pen(BorderColor)) g.DrawRectangle(p, line.X, line.Y, line.Width, line.Height);
            }
            foreach (GaugeSection s in Sections)
            {
                if (!s.Visible) continue;
                float w = (s.Width < 0 ? Width : s.Width) * u;
                s.FillColor.Fill(g, Band(b, s.StartValue, s.EndValue, -w / 2 + s.ScaleOffset * u, w));
            }
            foreach (GaugeRange r in Ranges)
            {
                if (!r.Visible) continue;
                // The band keeps one width, the larger of StartWidth and EndWidth, along its whole
                // length. The library's range tapers from StartWidth at StartValue to EndWidth at
                // EndValue.
                float w = Math.Max(r.StartWidth, r.EndWidth) * u;
                r.FillColor.Fill(g, Band(b, r.StartValue, r.EndValue, Across(b, r.Placement, r.ScaleOffset, w), w));
            }
            foreach (GaugePointer p in Pointers) if (p.Visible && p.UnderTickMarks) PaintPointer(g, b, u, p);
            PaintMarks(g, b, u, MinorTickMarks);
            PaintMarks(g, b, u, MajorTickMarks);
            if (Labels.Visible)
            {
                double interval = double.IsNaN(Labels.Interval) ? MajorTickMarks.Interval : Labels.Interval;
                foreach (var v in Steps(interval)) PaintLabel(g, b, u, v, LabelText(v), Labels.Layout);
            }
            foreach (GaugeCustomLabel c in CustomLabels)
            {
                if (!c.Visible) continue;
                PaintMark(g, b, u, c.Value, c.TickMark.Layout);
                if (!string.IsNullOrEmpty(c.Text)) PaintLabel(g, b, u, c.Value, c.Text, c.Layout);
            }
            // In this stub a visible pin is always a circular mark exactly at MinValue or
            // MaxValue, and its Style, EndOffset and Label are not read. The library draws the
            // pin's label and uses its own style and offset.
            foreach (var pin in new[] { MinPin, MaxPin })
                if (pin.Visible) PaintMark(g, b, u, pin == MinPin ? MinValue : MaxValue, new GaugeTickMarkLayout { Length = pin.Length, Width = pin.Width, ScaleOffset = pin.ScaleOffset, FillColor = pin.FillColor, Style = GaugeMarkerStyle.Circle });
            foreach (GaugePointer p in Pointers) if (p.Visible && !p.UnderTickMarks) PaintPointer(g, b, u, p);
        }

        private void PaintMarks(Graphics g, RectangleF b, float u, GaugeTickMark marks)
        {
            if (!marks.Visible) return;
            foreach (var v in Steps(marks.Interval)) PaintMark(g, b, u, v, marks.Layout);
        }

        private void PaintMark(Graphics g, RectangleF b, float u, double v, GaugeTickMarkLayout l)
        {
            float len = l.Length * u, w = Math.Max(1, l.Width * u);
            float a = Across(b, l.Placement, l.ScaleOffset, len);
            var p = At(b, v, a);
            var r = Vertical ? new RectangleF(p.X, p.Y - w / 2, len, w) : new RectangleF(p.X - w / 2, p.Y, w, len);
            using (var path = new GraphicsPath())
            {
                if (l.Style == GaugeMarkerStyle.Circle) path.AddEllipse(r); else path.AddRectangle(r);
                l.FillColor.Fill(g, path);
            }
        }

        private void PaintLabel(Graphics g, RectangleF b, float u, double v, string text, GaugeTickMarkLabelLayout l)
        {
            var font = l.Font ?? SystemFonts.DefaultFont;
            var sz = g.MeasureString(text, font);
            float across = sz.Width;
            if (!Vertical) across = sz.Height;
            float a = Across(b, l.Placement, l.ScaleOffset, across);
            var p = At(b, v, a);
            var pt = Vertical ? new PointF(p.X, p.Y - sz.Height / 2) : new PointF(p.X - sz.Width / 2, p.Y);
            using (var br = new SolidBrush(l.ForeColor)) g.DrawString(text, font, br, pt);
        }

        private void PaintPointer(Graphics g, RectangleF b, float u, GaugePointer p)
        {
            float w = Math.Max(1, p.Width * u);
            float a = Across(b, p.Placement, p.ScaleOffset, w);
            double origin = p.Origin == PointerOrigin.End || p.Origin == PointerOrigin.North ? MaxValue : MinValue;
            switch (p.Style)
            {
                case PointerStyle.Bar:
                    p.FillColor.Fill(g, Band(b, origin, p.Value, a, w));
                    break;
                // In this stub the bulb is always a circle at the MinValue end and BulbStyle is
                // not read. The library's BulbStyle chooses the bulb's shape, such as Flask.
                case PointerStyle.Thermometer:
                    p.ThermoBackColor.Fill(g, Band(b, MinValue, MaxValue, a, w));
                    p.FillColor.Fill(g, Band(b, MinValue, p.Value, a, w));
                    float bulb = Math.Max(w, p.BulbSize * u);
                    var c = At(b, MinValue, a + w / 2);
                    var br = Vertical ? new RectangleF(c.X - bulb / 2, c.Y, bulb, bulb) : new RectangleF(c.X - bulb, c.Y - bulb / 2, bulb, bulb);
                    using (var path = new GraphicsPath()) { path.AddEllipse(br); p.FillColor.Fill(g, path); }
                    break;
                default:
                    float len = Math.Max(3, p.Length * u);
                    var at = At(b, p.Value, Across(b, p.Placement, p.ScaleOffset, len));
                    var mr = Vertical ? new RectangleF(at.X, at.Y - w / 2, len, w) : new RectangleF(at.X - w / 2, at.Y, w, len);
                    if (p.Image != null) { g.DrawImage(p.Image, mr); break; }
                    using (var path = new GraphicsPath())
                    {
                        if (p.MarkerStyle == GaugeMarkerStyle.Circle) path.AddEllipse(mr);
                        else if (p.MarkerStyle == GaugeMarkerStyle.Line || p.MarkerStyle == GaugeMarkerStyle.Rectangle || p.MarkerStyle == GaugeMarkerStyle.HorizontalLine) path.AddRectangle(mr);
                        else if (Vertical) path.AddPolygon(new[] { new PointF(mr.Left, at.Y), new PointF(mr.Right, mr.Top), new PointF(mr.Right, mr.Bottom) });
                        else path.AddPolygon(new[] { new PointF(at.X, mr.Top), new PointF(mr.Left, mr.Bottom), new PointF(mr.Right, mr.Bottom) });
                        p.FillColor.Fill(g, path);
                    }
                    break;
            }
        }
    }

    /// <summary>An arc scale around its pivot point.</summary>
    public partial class GaugeCircularScale : GaugeScale
    {
        public GaugeCircularScale() { }
        public GaugeCircularScale(GaugeControl gaugeControl) { OwnerGauge = gaugeControl; }

        public PointF PivotPoint { get; set; } = new PointF(0.5f, 0.5f);
        public float Radius { get; set; } = 0.38f;
        public float StartAngle { get; set; } = 135;
        public float SweepAngle { get; set; } = 270;

        public PointF Center { get => PivotPoint; set => PivotPoint = value; }

        private float Angle(double v) => StartAngle + (float)Fraction(v) * SweepAngle;

        private static PointF Polar(PointF c, float r, float angle)
        {
            double a = angle * Math.PI / 180;
            return new PointF(c.X + (float)(r * Math.Cos(a)), c.Y + (float)(r * Math.Sin(a)));
        }

        /// <summary>The radius at which a band of the given width starts (inside edge).</summary>
        private float Inner(float r, DisplayPlacement placement, float scaleOffset, float width)
        {
            float half = Width * r / 2, off = scaleOffset * r;
            switch (placement)
            {
                case DisplayPlacement.Near: return r - half - off - width;
                case DisplayPlacement.Far: return r + half + off;
                default: return r + off - width / 2;
            }
        }

        private void Arc(Graphics g, PointF c, float inner, float width, double from, double to, GradientFillColor fill)
        {
            if (width <= 0 || inner + width <= 0) return;
            float a1 = Angle(from), a2 = Angle(to);
            float sweep = a2 - a1;
            if (Math.Abs(sweep) < 0.01f) return;
            float ro = inner + width, ri = Math.Max(0.1f, inner);
            using (var path = new GraphicsPath())
            {
                path.AddArc(c.X - ro, c.Y - ro, ro * 2, ro * 2, a1, sweep);
                path.AddArc(c.X - ri, c.Y - ri, ri * 2, ri * 2, a1 + sweep, -sweep);
                path.CloseFigure();
                fill.Fill(g, path);
            }
        }

        internal override void Paint(Graphics g, Rectangle client)
        {
            if (!Visible) return;
            var c = new PointF(client.X + PivotPoint.X * client.Width, client.Y + PivotPoint.Y * client.Height);
            float r = Radius * Math.Min(client.Width, client.Height);
            if (r <= 0) return;
            if (Width > 0 && !BorderColor.IsEmpty && BorderColor.A > 0) Arc(g, c, r - Width * r / 2, Width * r, MinValue, MaxValue, new GradientFillColor(Color.Transparent) { BorderColor = BorderColor, BorderWidth = 1 });
            foreach (GaugeSection s in Sections)
                if (s.Visible) { float w = (s.Width < 0 ? Width : s.Width) * r; Arc(g, c, r + s.ScaleOffset * r - w / 2, w, s.StartValue, s.EndValue, s.FillColor); }
            // As on the linear scale, each range arc here has one constant width (the larger of
            // its two widths) instead of tapering. MinPin and MaxPin are never drawn on a circular
            // scale in this stub.
            foreach (GaugeRange rg in Ranges)
                if (rg.Visible) { float w = Math.Max(rg.StartWidth, rg.EndWidth) * r; Arc(g, c, Inner(r, rg.Placement, rg.ScaleOffset, w), w, rg.StartValue, rg.EndValue, rg.FillColor); }
            foreach (var marks in new[] { MinorTickMarks, MajorTickMarks })
                if (marks.Visible) foreach (var v in Steps(marks.Interval)) PaintMark(g, c, r, v, marks.Layout);
            if (Labels.Visible)
            {
                double interval = double.IsNaN(Labels.Interval) ? MajorTickMarks.Interval : Labels.Interval;
                foreach (var v in Steps(interval)) PaintLabel(g, c, r, v, LabelText(v), Labels.Layout);
            }
            foreach (GaugeCustomLabel cl in CustomLabels)
                if (cl.Visible) { PaintMark(g, c, r, cl.Value, cl.TickMark.Layout); if (!string.IsNullOrEmpty(cl.Text)) PaintLabel(g, c, r, cl.Value, cl.Text, cl.Layout); }
            foreach (GaugePointer p in Pointers) if (p.Visible) PaintPointer(g, c, r, p);
        }

        private void PaintMark(Graphics g, PointF c, float r, double v, GaugeTickMarkLayout l)
        {
            float len = l.Length * r, w = Math.Max(1, l.Width * r);
            float inner = Inner(r, l.Placement, l.ScaleOffset, len);
            using (var p = new Pen(l.FillColor.Main, w))
                g.DrawLine(p, Polar(c, inner, Angle(v)), Polar(c, inner + len, Angle(v)));
        }

        private void PaintLabel(Graphics g, PointF c, float r, double v, string text, GaugeTickMarkLabelLayout l)
        {
            var font = l.Font ?? SystemFonts.DefaultFont;
            var sz = g.MeasureString(text, font);
            float d = Inner(r, l.Placement, l.ScaleOffset, Math.Max(sz.Width, sz.Height)) + Math.Max(sz.Width, sz.Height) / 2;
            var p = Polar(c, d, Angle(v));
            using (var br = new SolidBrush(l.ForeColor)) g.DrawString(text, font, br, p.X - sz.Width / 2, p.Y - sz.Height / 2);
        }

        /// <summary>
        /// A needle here is one straight line from the pivot, plus a round cap unless CapStyle is
        /// None. NeedleStyle, CapInnerBevel and CapOuterBevel are not read, while the library
        /// shapes the needle and its cap from them.
        /// </summary>
        private void PaintPointer(Graphics g, PointF c, float r, GaugePointer p)
        {
            float w = Math.Max(1, p.Width * r);
            if (p.Style == PointerStyle.Bar)
            {
                double origin = p.Origin == PointerOrigin.End ? MaxValue : MinValue;
                Arc(g, c, Inner(r, p.Placement, p.ScaleOffset, w), w, origin, p.Value, p.FillColor);
                return;
            }
            if (p.Style == PointerStyle.Needle)
            {
                float len = p.Length * r;
                var tip = Polar(c, len, Angle(p.Value));
                using (var pen = new Pen(p.FillColor.Main, Math.Max(2, w / 3))) g.DrawLine(pen, c, tip);
                if (p.CapStyle != NeedlePointerCapStyle.None)
                {
                    float cw = Math.Max(4, p.CapWidth * r);
                    using (var path = new GraphicsPath()) { path.AddEllipse(c.X - cw / 2, c.Y - cw / 2, cw, cw); p.CapFillColor.Fill(g, path); }
                }
                return;
            }
            float mlen = Math.Max(3, p.Length * r);
            float inner = Inner(r, p.Placement, p.ScaleOffset, mlen);
            var a = Angle(p.Value);
            using (var pen = new Pen(p.FillColor.Main, w)) g.DrawLine(pen, Polar(c, inner, a), Polar(c, inner + mlen, a));
        }
    }

    /// <summary>An item placed at a Location (its centre) with a Size, both fractions of the gauge.</summary>
    public abstract partial class GaugeBoxItem : GaugeItem
    {
        private PointF _location = new PointF(0.5f, 0.5f);
        private SizeF _size = new SizeF(0.2f, 0.2f);

        public PointF Location { get => _location; set { _location = value; Changed(); } }
        public SizeF Size { get => _size; set { _size = value; Changed(); } }
        public bool UnderScale { get; set; } = true;
        public bool AutoSize { get; set; } = true;

        internal virtual RectangleF Bounds(Rectangle c)
        {
            float w = _size.Width * c.Width, h = _size.Height * c.Height;
            return new RectangleF(c.X + _location.X * c.Width - w / 2, c.Y + _location.Y * c.Height - h / 2, w, h);
        }

        internal abstract void Paint(Graphics g, Rectangle client);
    }

    /// <summary>A text with a background.</summary>
    public partial class GaugeText : GaugeBoxItem
    {
        private string _text = "";
        private Color _fore = Color.Black;
        private Font _font;
        private GradientFillColor _back;

        public GaugeText() { _back = Track(new GradientFillColor()); }

        public string Text { get => _text; set { _text = value ?? ""; Changed(); } }
        public Color ForeColor { get => _fore; set { _fore = value; Changed(); } }
        public Font Font { get => _font; set { _font = value; Changed(); } }
        public GradientFillColor BackColor { get => _back; set { _back = Track(value); Changed(); } }
        public TextAlignment TextAlignment { get; set; } = TextAlignment.MiddleCenter;

        internal override void Paint(Graphics g, Rectangle client)
        {
            var r = Bounds(client);
            _back.Fill(g, r);
            var f = TextFormatFlags.NoPrefix | TextFormatFlags.WordBreak | TextFormatFlags.VerticalCenter;
            f |= TextAlignment == TextAlignment.MiddleLeft || TextAlignment == TextAlignment.LeftCenter ? TextFormatFlags.Left : TextFormatFlags.HorizontalCenter;
            TextRenderer.DrawText(g, _text, _font ?? SystemFonts.DefaultFont, Rectangle.Round(r), _fore, f);
        }
    }

    /// <summary>An image; with AutoFit it fills the gauge.</summary>
    public partial class GaugeImage : GaugeBoxItem
    {
        private Image _image;

        public Image Image { get => _image; set { _image = value; Changed(); } }
        public bool AutoFit { get; set; }

        internal override RectangleF Bounds(Rectangle c) => AutoFit ? c : base.Bounds(c);

        internal override void Paint(Graphics g, Rectangle client)
        {
            if (_image != null) g.DrawImage(_image, Bounds(client));
        }
    }

    /// <summary>Base of the indicators.</summary>
    public abstract partial class GaugeIndicator : GaugeBoxItem
    {
        private GradientFillColor _back;
        private string _text = "";
        private double _value;
        private Font _font;

        protected GaugeIndicator() { _back = Track(new GradientFillColor(Color.Black)); }

        public GradientFillColor BackColor { get => _back; set { _back = Track(value); Changed(); } }
        public string Text { get => _text; set { _text = value ?? ""; Changed(); } }
        public Font Font { get => _font; set { _font = value; Changed(); } }
        public Color ForeColor { get; set; } = Color.Black;
        public string EmptyString { get; set; } = "";
        public string UnderRangeString { get; set; } = "";
        public double MinValue { get; set; } = double.MinValue;
        public double MaxValue { get; set; } = double.MaxValue;

        public double Value
        {
            get => _value;
            set { if (_value.Equals(value)) return; _value = value; Changed(); ValueChanged?.Invoke(this, EventArgs.Empty); }
        }

        public event EventHandler ValueChanged;
    }

    /// <summary>A lamp showing a state by its colour, with a text.</summary>
    public partial class StateIndicator : GaugeIndicator
    {
        public StateIndicatorStyle Style { get; set; }

        internal override void Paint(Graphics g, Rectangle client)
        {
            var r = Bounds(client);
            using (var path = new GraphicsPath())
            {
                if (Style == StateIndicatorStyle.Rectangular) path.AddRectangle(r); else path.AddEllipse(r);
                BackColor.Fill(g, path);
                if (BackColor.BorderWidth == 0 && !BackColor.BorderColor.IsEmpty) using (var p = new Pen(BackColor.BorderColor)) g.DrawPath(p, path);
            }
            var t = string.IsNullOrEmpty(Text) ? EmptyString : Text;
            if (!string.IsNullOrEmpty(t))
                TextRenderer.DrawText(g, t, Font ?? SystemFonts.DefaultFont, Rectangle.Round(r), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
        }
    }

    /// <summary>A digital number display.</summary>
    public partial class NumericIndicator : GaugeIndicator
    {
        public NumericIndicatorStyle Style { get; set; }
        public int NumberOfDigits { get; set; } = 5;
        public int NumberOfDecimals { get; set; }
        public string FormatString { get; set; }
        public Color DigitColor { get; set; } = Color.Lime;
        public Color DigitDimColor { get; set; }
        public Color DecimalColor { get; set; } = Color.Lime;
        public Color DecimalDimColor { get; set; }
        public float SegmentWidth { get; set; }
        public float SeparatorWidth { get; set; }
        public GradientFillColor SeparatorColor { get; set; } = new GradientFillColor();
        public bool ShowDecimalPoint { get; set; } = true;
        public bool ShowDimColonPoints { get; set; }
        public bool ShowDimDecimalPoint { get; set; }
        public bool ShowDimSegments { get; set; }

        internal string Shown
        {
            get
            {
                if (Value < MinValue) return UnderRangeString;
                if (!string.IsNullOrEmpty(FormatString))
                    try { return FormatString.Contains("{") ? string.Format(CultureInfo.CurrentCulture, FormatString, Value) : Value.ToString(FormatString, CultureInfo.CurrentCulture); }
                    catch (FormatException) { }
                return Value.ToString("F" + Math.Max(0, NumberOfDecimals), CultureInfo.CurrentCulture);
            }
        }

        /// <summary>
        /// Shown is drawn as plain right-aligned text in DigitColor with the indicator's font.
        /// Style, SegmentWidth, SeparatorWidth, the dim colours and the ShowDim flags are stored
        /// but never read. The library's Digital7Segment style draws segmented digits and dim
        /// segments from these settings.
        /// </summary>
        internal override void Paint(Graphics g, Rectangle client)
        {
            var r = Bounds(client);
            BackColor.Fill(g, r);
            var font = Font ?? SystemFonts.DefaultFont;
            TextRenderer.DrawText(g, Shown, font, Rectangle.Round(r), DigitColor, TextFormatFlags.Right | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix | TextFormatFlags.NoPadding);
        }
    }

    /// <summary>The frame of a gauge: background and border.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GaugeFrame
    {
        internal GaugeControl Gauge;
        private GradientFillColor _back = new GradientFillColor(), _frame = new GradientFillColor();

        public GradientFillColor BackColor { get => _back; set { _back = value ?? new GradientFillColor(); Gauge?.Invalidate(); } }
        public GradientFillColor FrameColor { get => _frame; set { _frame = value ?? new GradientFillColor(); Gauge?.Invalidate(); } }
        public GaugeFrameStyle Style { get; set; }
        public float FrameSigmaScale { get; set; }
        public float InnerBevel { get; set; }
        public float OuterBevel { get; set; }
        public float RoundRectangleArc { get; set; }
        public Image Image { get; set; }
    }

    /// <summary>A gauge: frame, items under the scales, scales, items over the scales.</summary>
    public partial class GaugeControl : Control, ISupportInitialize
    {
        private readonly ToolTip _tip = new ToolTip();

        public GaugeControl()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.SupportsTransparentBackColor, true);
            Frame.Gauge = this;
            GaugeItems = new GaugeItemCollection { Gauge = this };
            LinearScales = new GaugeLinearScaleCollection { Gauge = this };
            CircularScales = new GaugeCircularScaleCollection { Gauge = this };
        }

        public GaugeFrame Frame { get; } = new GaugeFrame();
        public GaugeItemCollection GaugeItems { get; }
        public GaugeLinearScaleCollection LinearScales { get; }
        public GaugeCircularScaleCollection CircularScales { get; }
        public bool AntiAlias { get; set; } = true;

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        /// <summary>The top-most visible text, image or indicator under a point.</summary>
        public GaugeItem GetGaugeItemFromPoint(Point pt)
        {
            for (int i = GaugeItems.Count - 1; i >= 0; i--)
                if (GaugeItems[i] is GaugeBoxItem b && b.Visible && b.Bounds(ClientRectangle).Contains(pt)) return b;
            return null;
        }

        /// <summary>
        /// In this stub the frame is only a rectangle fill, the optional frame image and, when
        /// FrameSigmaScale is above zero, a 2-pixel border. Frame.Style, InnerBevel, OuterBevel and
        /// RoundRectangleArc are never read. The library draws shaped and bevelled frames from
        /// them.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            if (AntiAlias) g.SmoothingMode = SmoothingMode.AntiAlias;
            var c = ClientRectangle;
            if (c.Width <= 0 || c.Height <= 0) return;
            var frameRect = new RectangleF(0, 0, c.Width - 1, c.Height - 1);
            Frame.BackColor.Fill(g, frameRect);
            if (Frame.Image != null) g.DrawImage(Frame.Image, c);
            if (!Frame.FrameColor.IsEmpty && Frame.FrameColor.Main.A > 0 && Frame.FrameSigmaScale > 0)
                using (var p = new Pen(Frame.FrameColor.Main, 2)) g.DrawRectangle(p, 1, 1, c.Width - 3, c.Height - 3);
            foreach (GaugeItem i in GaugeItems) if (i is GaugeBoxItem b && b.Visible && b.UnderScale) SafePaint(() => b.Paint(g, c));
            foreach (GaugeCircularScale s in CircularScales) SafePaint(() => s.Paint(g, c));
            foreach (GaugeLinearScale s in LinearScales) SafePaint(() => s.Paint(g, c));
            foreach (GaugeItem i in GaugeItems) if (i is GaugeBoxItem b && b.Visible && !b.UnderScale) SafePaint(() => b.Paint(g, c));
        }

        private static void SafePaint(Action a)
        {
            try { a(); }
            catch (ArgumentException) { }
            catch (OverflowException) { }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            var tip = GetGaugeItemFromPoint(e.Location)?.Tooltip ?? "";
            if (_tip.GetToolTip(this) != tip) _tip.SetToolTip(this, tip);
        }

        protected override void Dispose(bool disposing) { if (disposing) _tip.Dispose(); base.Dispose(disposing); }
    }
}
