// Stand-in for the DevComponents UI library: the items (buttons, labels, check boxes, text and combo
// boxes, containers, switches...) with the members that the project's files use, shown as ToolStrip items.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>An item with an image.</summary>
    public partial class ImageItem : BaseItem
    {
        private Image _image;
        private eImagePosition _imagePosition;
        private Size _imageFixedSize = Size.Empty;

        public ImageItem() { }
        public ImageItem(string sName) : base(sName) { }
        public ImageItem(string sName, string itemText) : base(sName, itemText) { }

        public Image Image { get => _image; set { _image = value; RefreshViews(); } }
        public eImagePosition ImagePosition { get => _imagePosition; set { _imagePosition = value; RefreshViews(); } }
        public Size ImageFixedSize { get => _imageFixedSize; set { _imageFixedSize = value; RefreshViews(); } }

        internal override void UpdateView(ToolStripItem v)
        {
            base.UpdateView(v);
            v.Image = ItemViews.ScaleImage(_image, _imageFixedSize);
            v.TextImageRelation = _imagePosition == eImagePosition.Top ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            v.DisplayStyle = v.Image == null ? ToolStripItemDisplayStyle.Text : string.IsNullOrEmpty(Text) ? ToolStripItemDisplayStyle.Image : ToolStripItemDisplayStyle.ImageAndText;
            if (v.Image != null && _imageFixedSize.IsEmpty) v.ImageScaling = ToolStripItemImageScaling.None;
        }
    }

    /// <summary>A button; with sub items it opens a drop-down menu.</summary>
    public partial class ButtonItem : ImageItem
    {
        private bool _checked;
        private Color _foreColor = Color.Empty;

        public ButtonItem() { }
        public ButtonItem(string sName) : base(sName) { }
        public ButtonItem(string sName, string itemText) : base(sName, itemText) { }

        public event EventHandler CheckedChanged;
        public event EventHandler PopupClose;

        public bool Checked
        {
            get => _checked;
            set
            {
                if (_checked == value) return;
                _checked = value;
                if (value && !string.IsNullOrEmpty(OptionGroup)) UncheckGroup();
                RefreshViews();
                CheckedChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public string OptionGroup { get; set; }
        public bool AutoCheckOnClick { get; set; }
        public bool SplitButton { get; set; }
        public bool AutoExpandOnClick { get; set; }
        public bool ShowSubItems { get; set; } = true;
        public Color ForeColor { get => _foreColor; set { _foreColor = value; RefreshViews(); } }
        public ShapeDescriptor Shape { get; set; }

        private Size _fixedSize = Size.Empty;
        /// <summary>A size the button keeps whatever its text (empty: as large as its content).</summary>
        public Size FixedSize { get => _fixedSize; set { _fixedSize = value; RefreshViews(); } }

        public bool Expanded
        {
            get
            {
                foreach (var v in Views) if (v is ToolStripDropDownItem d && d.DropDown.Visible) return true;
                return false;
            }
            set
            {
                foreach (var v in Views)
                    if (v is ToolStripDropDownItem d && d.Owner != null && d.Owner.Visible) { if (value) d.ShowDropDown(); else d.HideDropDown(); return; }
            }
        }

        private void UncheckGroup()
        {
            var siblings = Parent != null ? Parent.SubItems : OwnerItems;
            if (siblings == null) return;
            foreach (BaseItem i in siblings)
                if (i != this && i is ButtonItem b && b.OptionGroup == OptionGroup) b.Checked = false;
        }

        protected override void OnClick()
        {
            if (AutoCheckOnClick) Checked = string.IsNullOrEmpty(OptionGroup) ? !_checked : true;
            base.OnClick();
        }

        internal override ToolStripItem CreateView(bool inMenu)
        {
            ToolStripItem v;
            // An item that expands on click (the ribbon's application button) opens its menu even
            // when it shows no arrow.
            bool hasSub = SubItems.Count > 0 && (ShowSubItems || AutoExpandOnClick);
            if (inMenu) v = new ToolStripMenuItem();
            else if (hasSub && SplitButton) v = new ToolStripSplitButton();
            else if (hasSub) v = new ToolStripDropDownButton();
            else v = new ToolStripButton();
            if (v is ToolStripDropDownItem dd)
            {
                if (hasSub) dd.DropDownItems.Add(new ToolStripSeparator()); // placeholder until the menu opens
                dd.DropDownOpening += (s, e) =>
                {
                    ItemViews.Clear(dd.DropDownItems);
                    ItemViews.Fill(dd.DropDownItems, SubItems, true, null);
                };
                dd.DropDownClosed += (s, e) => PopupClose?.Invoke(this, EventArgs.Empty);
                if (v is ToolStripSplitButton sb) sb.ButtonClick += (s, e) => PerformViewClick();
                else if (v is ToolStripMenuItem mi) mi.Click += (s, e) => { if (SubItems.Count == 0) PerformViewClick(); };
                else dd.Click += (s, e) => PerformViewClick();
            }
            else v.Click += (s, e) => PerformViewClick();
            Bind(v);
            return v;
        }

        internal override void UpdateView(ToolStripItem v)
        {
            base.UpdateView(v);
            if (!_foreColor.IsEmpty) v.ForeColor = _foreColor;
            if (!_fixedSize.IsEmpty) { v.AutoSize = false; v.Size = _fixedSize; }
            if (v is ToolStripButton b) b.Checked = _checked;
            if (v is ToolStripMenuItem m) m.Checked = _checked;
            if (v is ToolStripDropDownButton dd) dd.ShowDropDownArrow = SubItems.Count > 0;
        }

        internal override void OnSubItemsChanged()
        {
            foreach (var v in Views.ToArray())
                if (!(v is ToolStripDropDownItem) && v.Owner != null) { base.OnSubItemsChanged(); return; }
        }
    }

    /// <summary>The application (file) button of a ribbon.</summary>
    public partial class ApplicationButton : ButtonItem
    {
        public ApplicationButton() { }
        public ApplicationButton(string sName) : base(sName) { }
        public ApplicationButton(string sName, string itemText) : base(sName, itemText) { }
    }

    /// <summary>A label item showing its text, image and colours.</summary>
    public partial class LabelItem : ImageItem
    {
        private Color _backColor = Color.Empty, _foreColor = Color.Empty;
        private int _width;

        public LabelItem() { }
        public LabelItem(string sName) : base(sName) { }
        public LabelItem(string sName, string itemText) : base(sName, itemText) { }

        public Color BackColor { get => _backColor; set { _backColor = value; RefreshViews(); } }
        public Color ForeColor { get => _foreColor; set { _foreColor = value; RefreshViews(); } }
        public int Width { get => _width; set { _width = value; RefreshViews(); } }
        private Font _font;
        public Font Font { get => _font; set { _font = value; RefreshViews(); } }
        public StringAlignment TextAlignment { get; set; }
        public StringAlignment TextLineAlignment { get; set; } = StringAlignment.Center;

        internal override ToolStripItem CreateView(bool inMenu)
        {
            var v = new ToolStripLabel();
            v.Click += (s, e) => PerformViewClick();
            Bind(v);
            return v;
        }

        internal override void UpdateView(ToolStripItem v)
        {
            base.UpdateView(v);
            v.BackColor = _backColor.IsEmpty ? Color.Transparent : _backColor;
            if (!_foreColor.IsEmpty) v.ForeColor = _foreColor;
            if (_font != null) v.Font = _font;
            if (_width > 0) { v.AutoSize = false; v.Width = _width; }
            v.TextAlign = _textAlign();
        }

        private ContentAlignment _textAlign()
        {
            switch (TextAlignment)
            {
                case StringAlignment.Center: return ContentAlignment.MiddleCenter;
                case StringAlignment.Far: return ContentAlignment.MiddleRight;
                default: return ContentAlignment.MiddleLeft;
            }
        }
    }

    /// <summary>An item that shows a WinForms control of its own in the host (check box, text box...).</summary>
    public abstract partial class ControlItem : ImageItem
    {
        private Control _control;

        protected ControlItem() { }
        protected ControlItem(string sName) : base(sName) { }
        protected ControlItem(string sName, string itemText) : base(sName, itemText) { }

        internal Control ItemControl => _control ?? (_control = MakeControl());

        internal abstract Control MakeControl();

        internal override ToolStripItem CreateView(bool inMenu)
        {
            var c = ItemControl;
            if (c == null) return base.CreateView(inMenu);
            c.Parent = null;
            var v = new ToolStripControlHost(c);
            Bind(v);
            return v;
        }

        internal override void UpdateView(ToolStripItem v)
        {
            v.Visible = Visible;
            v.Enabled = Enabled;
            v.ToolTipText = Tooltip;
            v.Alignment = ItemAlignment == eItemAlignment.Far ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
            if (ItemControl != null) SyncControl(ItemControl);
        }

        internal virtual void SyncControl(Control c) { }
    }

    /// <summary>A check box (or radio button) item.</summary>
    public partial class CheckBoxItem : ControlItem
    {
        private bool _checked;
        private eCheckBoxStyle _style;

        public CheckBoxItem() { }
        public CheckBoxItem(string sName) : base(sName) { }
        public CheckBoxItem(string sName, string itemText) : base(sName, itemText) { }

        public event CheckBoxChangeEventHandler CheckedChanged;

        public eCheckBoxStyle CheckBoxStyle { get => _style; set { _style = value; _box = null; RefreshViews(); } }
        public CheckState CheckState { get => _checked ? CheckState.Checked : CheckState.Unchecked; set => Checked = value != CheckState.Unchecked; }

        public bool Checked
        {
            get => _checked;
            set => SetChecked(value, eEventSource.Code);
        }

        internal void SetChecked(bool value, eEventSource source)
        {
            if (_checked == value) return;
            var e = new CheckBoxChangeEventArgs(value, source);
            _checked = value;
            if (value && _style == eCheckBoxStyle.RadioButton) UncheckSiblings();
            RefreshViews();
            CheckedChanged?.Invoke(this, e);
        }

        private void UncheckSiblings()
        {
            var siblings = Parent != null ? Parent.SubItems : OwnerItems;
            if (siblings == null) return;
            foreach (BaseItem i in siblings)
                if (i != this && i is CheckBoxItem c && c._style == eCheckBoxStyle.RadioButton) c.SetChecked(false, eEventSource.ImplicitChange);
        }

        private ButtonBase _box;

        internal override Control MakeControl()
        {
            _box = _style == eCheckBoxStyle.RadioButton ? (ButtonBase)new RadioButton { AutoCheck = false } : new CheckBox { AutoCheck = false };
            _box.AutoSize = true;
            _box.BackColor = Color.Transparent;
            _box.Click += (s, e) =>
            {
                if (_style == eCheckBoxStyle.RadioButton && _checked) return;
                SetChecked(!_checked, eEventSource.Mouse);
                PerformViewClick();
            };
            return _box;
        }

        internal override void SyncControl(Control c)
        {
            c.Text = Text;
            if (c is CheckBox cb) cb.Checked = _checked;
            if (c is RadioButton rb) rb.Checked = _checked;
        }
    }

    public delegate void CheckBoxChangeEventHandler(object sender, CheckBoxChangeEventArgs e);

    public class CheckBoxChangeEventArgs : EventArgs
    {
        public CheckBoxChangeEventArgs(bool newChecked, eEventSource source) { NewChecked = newChecked; EventSource = source; }
        public bool NewChecked { get; }
        public eEventSource EventSource { get; }
        public bool Cancel { get; set; }
    }

    /// <summary>An on/off switch item; ValueChanged tells through EventSourceArgs who changed it.</summary>
    public partial class SwitchButtonItem : ControlItem
    {
        private bool _value;

        public SwitchButtonItem() { }
        public SwitchButtonItem(string sName) : base(sName) { }
        public SwitchButtonItem(string sName, string itemText) : base(sName, itemText) { }

        public event EventHandler ValueChanged;

        public string OnText { get; set; } = "ON";
        public string OffText { get; set; } = "OFF";
        public bool TextVisible { get; set; } = true;
        public ItemPadding Margin { get; } = new ItemPadding();

        public bool Value
        {
            get => _value;
            set => SetValue(value, eEventSource.Code);
        }

        /// <summary>Sets the value and names the source in the ValueChanged arguments.</summary>
        public void SetValue(bool newValue, eEventSource source)
        {
            if (_value == newValue) return;
            var args = new Events.EventSourceArgs(source);
            _value = newValue;
            RefreshViews();
            ValueChanged?.Invoke(this, args);
        }

        internal override Control MakeControl()
        {
            var c = new CheckBox { Appearance = Appearance.Normal, AutoSize = true, AutoCheck = false, BackColor = Color.Transparent };
            c.Click += (s, e) => { if (Enabled) { SetValue(!_value, eEventSource.Mouse); PerformViewClick(); } };
            return c;
        }

        internal override void SyncControl(Control c)
        {
            ((CheckBox)c).Checked = _value;
            c.Text = (TextVisible && !string.IsNullOrEmpty(Text) ? Text + " " : "") + (_value ? OnText : OffText);
        }
    }

    /// <summary>A text box item.</summary>
    public partial class TextBoxItem : ControlItem
    {
        private int _width = 64;

        public TextBoxItem() { }
        public TextBoxItem(string sName) : base(sName) { }
        public TextBoxItem(string sName, string itemText) : base(sName, itemText) { }

        public event KeyEventHandler KeyDown;
        public event KeyPressEventHandler KeyPress;
        public event EventHandler LostFocus;

        public int TextBoxWidth { get => _width; set { _width = value; RefreshViews(); } }
        public TextBox TextBox => (TextBox)ItemControl;
        public string WatermarkText { get; set; }
        public DevComponents.Editors.InputButtonSettings ButtonCustom { get; } = new DevComponents.Editors.InputButtonSettings();
        public DevComponents.Editors.InputButtonSettings ButtonCustom2 { get; } = new DevComponents.Editors.InputButtonSettings();

        public override string Text
        {
            get => _box != null ? _box.Text : base.Text;
            set { base.Text = value; if (_box != null && _box.Text != value) _box.Text = value; }
        }

        private TextBox _box;

        internal override Control MakeControl()
        {
            _box = new TextBox { Width = _width, Text = base.Text };
            _box.KeyDown += (s, e) => KeyDown?.Invoke(this, e);
            _box.KeyPress += (s, e) => KeyPress?.Invoke(this, e);
            _box.LostFocus += (s, e) => LostFocus?.Invoke(this, e);
            return _box;
        }

        internal override void SyncControl(Control c) { c.Width = _width; }
    }

    /// <summary>A combo box item.</summary>
    public partial class ComboBoxItem : ControlItem
    {
        private int _width = 64;

        public ComboBoxItem() { }
        public ComboBoxItem(string sName) : base(sName) { }
        public ComboBoxItem(string sName, string itemText) : base(sName, itemText) { }

        public event EventHandler SelectedIndexChanged;

        public ComboBox ComboBoxEx => (ComboBox)ItemControl;
        public ComboBox.ObjectCollection Items => ComboBoxEx.Items;
        public int ComboWidth { get => _width; set { _width = value; RefreshViews(); } }
        public ComboBoxStyle DropDownStyle { get => ComboBoxEx.DropDownStyle; set => ComboBoxEx.DropDownStyle = value; }
        public int SelectedIndex { get => ComboBoxEx.SelectedIndex; set => ComboBoxEx.SelectedIndex = value; }
        public object SelectedItem { get => ComboBoxEx.SelectedItem; set => ComboBoxEx.SelectedItem = value; }
        public int ItemHeight { get => ComboBoxEx.ItemHeight; set => ComboBoxEx.ItemHeight = value; }
        public string DisplayMember { get => ComboBoxEx.DisplayMember; set => ComboBoxEx.DisplayMember = value; }
        public int DropDownHeight { get => ComboBoxEx.DropDownHeight; set => ComboBoxEx.DropDownHeight = Math.Max(1, value); }
        public int DropDownWidth { get => ComboBoxEx.DropDownWidth; set => ComboBoxEx.DropDownWidth = Math.Max(1, value); }
        public string Caption { get; set; }

        internal override Control MakeControl()
        {
            // A binding context of its own: a DataSource fills the list also while the item's bar is not shown.
            var c = new ComboBox { Width = _width, DropDownStyle = ComboBoxStyle.DropDownList, BindingContext = new BindingContext() };
            c.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e);
            return c;
        }

        internal override void SyncControl(Control c) { c.Width = _width; }
    }

    /// <summary>Shows any control among the items.</summary>
    public partial class ControlContainerItem : BaseItem
    {
        private Control _control;

        public ControlContainerItem() { }
        public ControlContainerItem(string sName) : base(sName) { }
        public ControlContainerItem(string sName, string itemText) : base(sName, itemText) { }

        public Control Control
        {
            get => _control;
            set { _control = value; ContainerHost()?.RebuildItems(); }
        }

        public bool AllowItemResize { get; set; } = true;

        internal override ToolStripItem CreateView(bool inMenu)
        {
            if (_control == null) return base.CreateView(inMenu);
            _control.Parent = null;
            var v = new ToolStripControlHost(_control) { AutoSize = false, Size = _control.Size };
            Bind(v);
            return v;
        }

        internal override void UpdateView(ToolStripItem v)
        {
            v.Visible = Visible;
            v.Enabled = Enabled;
        }
    }

    /// <summary>Groups items; hosts show its items one after another.</summary>
    public partial class ItemContainer : ImageItem
    {
        public ItemContainer() { }
        public ItemContainer(string sName) : base(sName) { }

        public eOrientation LayoutOrientation { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleMouseOverStyle { get; } = new ElementStyle();
        public string TitleText { get; set; }
        public bool TitleVisible { get; set; } = true;
        public bool MultiLine { get; set; }
        public int ItemSpacing { get; set; }
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }
        public Size MinimumSize { get; set; }
    }

    /// <summary>A gallery of items (shown like a container).</summary>
    public partial class GalleryContainer : ItemContainer
    {
        public GalleryContainer() { }
        public GalleryContainer(string sName) : base(sName) { }
    }

    /// <summary>A progress bar item.</summary>
    public partial class ProgressBarItem : ControlItem
    {
        private int _value, _min, _max = 100, _width = 100;

        public ProgressBarItem() { }
        public ProgressBarItem(string sName) : base(sName) { }

        public int Value { get => _value; set { _value = value; RefreshViews(); } }
        public int Minimum { get => _min; set { _min = value; RefreshViews(); } }
        public int Maximum { get => _max; set { _max = value; RefreshViews(); } }
        public int Width { get => _width; set { _width = value; RefreshViews(); } }
        public bool TextVisible { get; set; }
        public ElementStyle BackStyle { get; } = new ElementStyle();

        internal override Control MakeControl() => new ProgressBar();

        internal override void SyncControl(Control c)
        {
            var p = (ProgressBar)c;
            if (this is CircularProgressItem cp) p.Style = cp.IsRunning ? ProgressBarStyle.Marquee : ProgressBarStyle.Blocks;
            p.Minimum = Math.Min(_min, _max);
            p.Maximum = Math.Max(_min, _max);
            p.Value = Math.Max(p.Minimum, Math.Min(p.Maximum, _value));
            p.Width = _width;
        }
    }

    /// <summary>A slider item.</summary>
    public partial class SliderItem : ControlItem
    {
        private int _value, _min, _max = 100, _width = 136;

        public SliderItem() { }
        public SliderItem(string sName) : base(sName) { }

        public event EventHandler ValueChanged;

        public int Value
        {
            get => _value;
            set { if (_value == value) return; _value = value; RefreshViews(); ValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        public int Minimum { get => _min; set { _min = value; RefreshViews(); } }
        public int Maximum { get => _max; set { _max = value; RefreshViews(); } }
        public int Step { get; set; } = 1;
        public int Width { get => _width; set { _width = value; RefreshViews(); } }
        public int LabelWidth { get; set; }
        public eSliderLabelPosition LabelPosition { get; set; }

        internal override Control MakeControl()
        {
            var t = new TrackBar { TickStyle = TickStyle.None, AutoSize = false, Height = 24 };
            t.ValueChanged += (s, e) => Value = t.Value;
            return t;
        }

        internal override void SyncControl(Control c)
        {
            var t = (TrackBar)c;
            t.Minimum = Math.Min(_min, _max);
            t.Maximum = Math.Max(_min, _max);
            t.Value = Math.Max(t.Minimum, Math.Min(t.Maximum, _value));
            t.Width = _width;
        }
    }

    /// <summary>A circular progress item (shown as a progress bar).</summary>
    public partial class CircularProgressItem : ProgressBarItem
    {
        public CircularProgressItem() { }
        public CircularProgressItem(string sName) : base(sName) { }

        private bool _running;
        public bool IsRunning { get => _running; set { _running = value; RefreshViews(); } }
        public void Start() { IsRunning = true; }
        public void Stop() { IsRunning = false; }
        public Color ProgressColor { get; set; }
    }

    /// <summary>Space around an item.</summary>
    [System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class ItemPadding
    {
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }

    /// <summary>A small line chart of its DataPoints, drawn as the image of a label.</summary>
    public partial class MicroChartItem : ImageItem
    {
        private System.Collections.Generic.List<double> _points = new System.Collections.Generic.List<double>();
        private int _chartWidth = 58, _chartHeight = 15;

        public MicroChartItem() { }
        public MicroChartItem(string sName) : base(sName) { }

        public System.Collections.Generic.List<double> DataPoints { get => _points; set { _points = value ?? new System.Collections.Generic.List<double>(); RefreshViews(); } }
        public int ChartWidth { get => _chartWidth; set { _chartWidth = Math.Max(1, value); RefreshViews(); } }
        public int ChartHeight { get => _chartHeight; set { _chartHeight = Math.Max(1, value); RefreshViews(); } }
        public MicroChartLineStyle LineChartStyle { get; } = new MicroChartLineStyle();

        internal override ToolStripItem CreateView(bool inMenu)
        {
            var v = new ToolStripLabel { ImageScaling = ToolStripItemImageScaling.None };
            Bind(v);
            return v;
        }

        internal override void UpdateView(ToolStripItem v)
        {
            var old = v.Image;
            base.UpdateView(v);
            v.Image = Draw();
            v.DisplayStyle = ToolStripItemDisplayStyle.Image;
            if (old != null && old != Image) old.Dispose();
        }

        /// <summary>Draws the points as a line from left to right, scaled to the chart's height.</summary>
        private Bitmap Draw()
        {
            var bmp = new Bitmap(_chartWidth, _chartHeight);
            using (var g = Graphics.FromImage(bmp))
            {
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                int n = _points.Count;
                if (n == 0) return bmp;
                double min = double.MaxValue, max = double.MinValue, sum = 0;
                foreach (var d in _points) { min = Math.Min(min, d); max = Math.Max(max, d); sum += d; }
                double span = max - min == 0 ? 1 : max - min;
                Func<int, PointF> at = k => new PointF(n == 1 ? _chartWidth / 2f : k * (_chartWidth - 3f) / (n - 1) + 1, (float)(_chartHeight - 2 - (_points[k] - min) / span * (_chartHeight - 4)));
                if (LineChartStyle.DrawAverageLine)
                {
                    float y = (float)(_chartHeight - 2 - (sum / n - min) / span * (_chartHeight - 4));
                    using (var p = new Pen(LineChartStyle.ControlLine1Color.IsEmpty ? Color.Gray : LineChartStyle.ControlLine1Color)) g.DrawLine(p, 0, y, _chartWidth, y);
                }
                using (var p = new Pen(Color.Black))
                    for (int k = 1; k < n; k++) g.DrawLine(p, at(k - 1), at(k));
                var last = at(n - 1);
                using (var b = new SolidBrush(LineChartStyle.LastPointColor.IsEmpty ? Color.Red : LineChartStyle.LastPointColor)) g.FillEllipse(b, last.X - 2, last.Y - 2, 4, 4);
            }
            return bmp;
        }

    }

    /// <summary>The colours and lines of a micro chart.</summary>
    [System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public partial class MicroChartLineStyle
    {
        public Color ControlLine1Color { get; set; } = Color.Empty;
        public Color LastPointColor { get; set; } = Color.Empty;
        public bool DrawAverageLine { get; set; }
        public bool DrawZeroLine { get; set; }
    }
}
