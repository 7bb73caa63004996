// Stand-in for the DevComponents UI library: the value editors (DoubleInput, IntegerInput, DateTimeInput,
// IpAddressInput) and ComboItem. The numeric editors parse, clamp to MinValue/MaxValue, format with
// DisplayFormat and raise ValueChanged when the value changes.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.Editors
{
    /// <summary>Settings of a button of an input control (shown for the custom button only).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class InputButtonSettings
    {
        private bool _visible;
        internal Action Changed;

        public bool Visible { get => _visible; set { _visible = value; Changed?.Invoke(); } }
        private string _text;
        public string Text { get => _text; set { _text = value; Changed?.Invoke(); } }
        public Image Image { get; set; }
        public bool Enabled { get; set; } = true;
        public string Tooltip { get; set; }
        public eShortcut Shortcut { get; set; }
        public bool Checked { get; set; }
        public bool AutoExpandOnClick { get; set; }
    }

    /// <summary>The common part of DoubleInput and IntegerInput: a text box, an optional custom button,
    /// Up/Down keys and the wheel step the value by Increment.</summary>
    [DefaultEvent("ValueChanged"), DefaultProperty("Value")]
    public abstract partial class NumericInputBase : UserControl
    {
        internal readonly TextBox Box = new TextBox { BorderStyle = BorderStyle.None, Dock = DockStyle.Fill };
        private readonly Button _custom = new Button { Dock = DockStyle.Right, Width = 22, Text = "...", Visible = false, TabStop = false, FlatStyle = FlatStyle.Flat };
        private bool _isEmpty;
        private string _displayFormat = "";
        private bool _syncing;

        protected NumericInputBase()
        {
            BorderStyle = BorderStyle.FixedSingle;
            BackColor = SystemColors.Window;
            Controls.Add(Box);
            Controls.Add(_custom);
            Height = Box.PreferredHeight + 4;
            Padding = new Padding(2, 2, 0, 0);
            ButtonCustom.Changed = () => _custom.Visible = ButtonCustom.Visible;
            // Changes to ButtonCustom2 are ignored and this stub draws no second custom button,
            // whereas DotNetBar shows one when its Visible is set.
            ButtonCustom2.Changed = () => { };
            _custom.Click += (s, e) => ButtonCustomClick?.Invoke(this, EventArgs.Empty);
            Box.Leave += (s, e) => Commit();
            Box.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter) { Commit(); }
                else if (e.KeyCode == Keys.Up) { Step(+1); e.Handled = true; }
                else if (e.KeyCode == Keys.Down) { Step(-1); e.Handled = true; }
            };
            Box.TextChanged += (s, e) => { if (!_syncing) OnTextChanged(EventArgs.Empty); };
            Box.KeyPress += (s, e) => OnKeyPress(e);
            Box.KeyUp += (s, e) => OnKeyUp(e);
            Box.Enter += (s, e) => { if (!_isEmpty) { _syncing = true; Box.Text = EditText(); _syncing = false; } };
        }

        public event EventHandler ValueChanged;
        public event EventHandler ButtonCustomClick;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonCustom2 { get; } = new InputButtonSettings();
        /// <summary>
        /// ButtonClear, ButtonDropDown and ButtonFreeText only hold their settings here. No button
        /// is drawn for them, unlike DotNetBar, which shows, for example, a clear button when
        /// ButtonClear.Visible is set.
        /// </summary>
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        /// <summary>
        /// In this stub ShowUpDown draws no spin buttons and only lets the mouse wheel step the
        /// value, while the Up and Down keys step it whether or not it is set. DotNetBar shows
        /// up/down buttons for it.
        /// </summary>
        public bool ShowUpDown { get; set; }
        public bool AllowEmptyState { get; set; } = true;
        /// <summary>
        /// The watermark text is stored but never drawn in this stub, unlike DotNetBar, which shows
        /// it while the input is empty.
        /// </summary>
        public string WatermarkText { get; set; }
        public bool IsInputReadOnly { get => Box.ReadOnly; set => Box.ReadOnly = value; }

        public eHorizontalAlignment InputHorizontalAlignment
        {
            get => Box.TextAlign == HorizontalAlignment.Right ? eHorizontalAlignment.Right : Box.TextAlign == HorizontalAlignment.Center ? eHorizontalAlignment.Center : eHorizontalAlignment.Left;
            set => Box.TextAlign = value == eHorizontalAlignment.Right ? HorizontalAlignment.Right : value == eHorizontalAlignment.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
        }

        /// <summary>.NET numeric format of the shown value (e.g. "0.00" or "N2").</summary>
        public string DisplayFormat { get => _displayFormat; set { _displayFormat = value ?? ""; ShowValue(); } }

        public bool IsEmpty
        {
            get => _isEmpty;
            set { if (_isEmpty == value) return; _isEmpty = value; ShowValue(); ValueChanged?.Invoke(this, EventArgs.Empty); }
        }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get => Box.Text; set { Box.Text = value; Commit(); } }

        public override Font Font { get => base.Font; set { base.Font = value; Box.Font = value; } }
        public override Color ForeColor { get => base.ForeColor; set { base.ForeColor = value; Box.ForeColor = value; } }
        public override Color BackColor { get => base.BackColor; set { base.BackColor = value; if (Box != null) Box.BackColor = value; } }

        internal abstract bool TryParse(string text);
        internal abstract string Format(string format);
        internal abstract void Step(int direction);
        internal abstract string EditText();

        /// <summary>Reads the typed text into the value (an unreadable text puts the value back).</summary>
        internal void Commit()
        {
            string t = Box.Text.Trim();
            if (t.Length == 0 && AllowEmptyState) { IsEmpty = true; return; }
            if (!TryParse(t)) ShowValue();
        }

        internal void ShowValue()
        {
            _syncing = true;
            Box.Text = _isEmpty ? "" : (Box.Focused ? EditText() : Format(_displayFormat));
            _syncing = false;
        }

        internal void RaiseValueChanged(bool wasEmpty)
        {
            _isEmpty = false;
            ShowValue();
            if (_initializing) return;
            ValueChanged?.Invoke(this, EventArgs.Empty);
            OnValueChanged(EventArgs.Empty);
        }

        protected virtual void OnValueChanged(EventArgs e) { }

        protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(e); if (ShowUpDown) Step(e.Delta > 0 ? 1 : -1); }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Box.Focus(); }

        public void SelectAll() { Box.SelectAll(); }
    }

    /// <summary>An editor of a double value.</summary>
    public partial class DoubleInput : NumericInputBase
    {
        private double _value, _min = double.MinValue, _max = double.MaxValue, _increment = 1;

        public DoubleInput() { ShowValue(); }

        public double Value
        {
            get => _value;
            set
            {
                double v = Clamp(value);
                bool wasEmpty = IsEmpty;
                if (v == _value && !wasEmpty) { ShowValue(); return; }
                _value = v;
                RaiseValueChanged(wasEmpty);
            }
        }

        public object ValueObject { get => IsEmpty ? null : (object)_value; set { if (value == null || value == DBNull.Value) IsEmpty = true; else Value = Convert.ToDouble(value); } }
        public double MinValue { get => _min; set { _min = value; if (_value < value) { _value = value; ShowValue(); } } }   // a limit clamps the value quietly, as a form's designer sets it
        public double MaxValue { get => _max; set { _max = value; if (_value > value) { _value = value; ShowValue(); } } }
        public double Increment { get => _increment; set => _increment = value; }

        private double Clamp(double v) => Math.Max(_min, Math.Min(_max, v));

        internal override bool TryParse(string text)
        {
            if (!double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var v)
                && !double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out v)) return false;
            Value = v;
            return true;
        }

        internal override string Format(string format) => string.IsNullOrEmpty(format) ? _value.ToString(CultureInfo.CurrentCulture) : _value.ToString(format, CultureInfo.CurrentCulture);
        internal override string EditText() => _value.ToString(CultureInfo.CurrentCulture);
        internal override void Step(int direction) { Value = _value + direction * _increment; }
    }

    /// <summary>An editor of an integer value.</summary>
    public partial class IntegerInput : NumericInputBase
    {
        private int _value, _min = int.MinValue, _max = int.MaxValue, _increment = 1;

        public IntegerInput() { ShowValue(); }

        public int Value
        {
            get => _value;
            set
            {
                int v = Math.Max(_min, Math.Min(_max, value));
                bool wasEmpty = IsEmpty;
                if (v == _value && !wasEmpty) { ShowValue(); return; }
                _value = v;
                RaiseValueChanged(wasEmpty);
            }
        }

        public object ValueObject { get => IsEmpty ? null : (object)_value; set { if (value == null || value == DBNull.Value) IsEmpty = true; else Value = Convert.ToInt32(value); } }
        public int MinValue { get => _min; set { _min = value; if (_value < value) { _value = value; ShowValue(); } } }   // a limit clamps the value quietly, as a form's designer sets it
        public int MaxValue { get => _max; set { _max = value; if (_value > value) { _value = value; ShowValue(); } } }
        public int Increment { get => _increment; set => _increment = value; }

        internal override bool TryParse(string text)
        {
            if (!long.TryParse(text, NumberStyles.Integer | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var v))
            {
                if (!double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out var d)) return false;
                v = (long)Math.Round(d);
            }
            Value = (int)Math.Max(int.MinValue, Math.Min(int.MaxValue, v));
            return true;
        }

        internal override string Format(string format) => string.IsNullOrEmpty(format) ? _value.ToString(CultureInfo.CurrentCulture) : _value.ToString(format, CultureInfo.CurrentCulture);
        internal override string EditText() => _value.ToString(CultureInfo.CurrentCulture);
        internal override void Step(int direction) { Value = (int)Math.Max(int.MinValue, Math.Min(int.MaxValue, (long)_value + direction * _increment)); }
    }

    /// <summary>An editor of an IPv4 address (dotted text).</summary>
    public partial class IpAddressInput : TextBox
    {
        public event EventHandler ValueChanged;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        public bool AutoOverwrite { get; set; }
        public string WatermarkText { get; set; }

        /// <summary>The address, or null when the text is not a valid IPv4 address.</summary>
        public string Value
        {
            get => System.Net.IPAddress.TryParse(Text.Trim(), out var a) && a.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork ? a.ToString() : null;
            set => Text = value ?? "";
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); ValueChanged?.Invoke(this, e); }
    }

    /// <summary>An entry of a ComboBoxEx with a text and a value.</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class ComboItem : Component
    {
        public ComboItem() { }
        public ComboItem(string text) { Text = text; }
        public ComboItem(string text, object value) { Text = text; Value = value; }

        public string Text { get; set; } = "";
        public object Value { get; set; }
        public object Tag { get; set; }
        public Image Image { get; set; }
        public Color ForeColor { get; set; }
        public StringAlignment TextAlignment { get; set; }
        public StringAlignment TextLineAlignment { get; set; }
        public FontStyle FontStyle { get; set; }

        public override string ToString() => Text;
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    /// <summary>A date/time editor: a DateTimePicker whose Format takes the editor's format names.</summary>
    public partial class DateTimeInput : DateTimePicker
    {
        private eDateTimePickerFormat _format = eDateTimePickerFormat.Short;
        private bool _isEmpty;

        private readonly Button _custom = new Button { Dock = DockStyle.Right, Width = 40, Visible = false, TabStop = false, FlatStyle = FlatStyle.Flat };

        public DateTimeInput()
        {
            ButtonCustom.Changed = () => { _custom.Visible = ButtonCustom.Visible; _custom.Text = ButtonCustom.Text; };
            _custom.Click += (s, e) => ButtonCustomClick?.Invoke(this, EventArgs.Empty);
            Controls.Add(_custom);
        }

        public event EventHandler ButtonCustomClick;
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        /// <summary>
        /// In this stub the flag is only stored and the picker stays editable, whereas DotNetBar
        /// makes the input read-only when it is set.
        /// </summary>
        public bool IsInputReadOnly { get; set; }
        /// <summary>
        /// Setting this only stores the flag here. In DotNetBar it opens or closes the drop-down
        /// calendar.
        /// </summary>
        public bool IsPopupCalendarOpen { get; set; }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// Like ButtonCustom, these settings draw nothing in this stub, since no Changed handler is
        /// attached to them.
        /// </summary>
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public MonthCalendarAdv MonthCalendar { get; } = new MonthCalendarAdv();
        public bool AllowEmptyState { get; set; } = true;
        public bool AutoSelectDate { get; set; }
        public string WatermarkText { get; set; }
        /// <summary>
        /// The alignment is only stored here and the picker's text is not moved, unlike DotNetBar,
        /// where it aligns the input text.
        /// </summary>
        public eHorizontalAlignment InputHorizontalAlignment { get; set; }

        public new eDateTimePickerFormat Format
        {
            get => _format;
            set
            {
                _format = value;
                base.Format = value == eDateTimePickerFormat.Long ? DateTimePickerFormat.Long
                    : value == eDateTimePickerFormat.Time ? DateTimePickerFormat.Time
                    : value == eDateTimePickerFormat.Custom ? DateTimePickerFormat.Custom : DateTimePickerFormat.Short;
            }
        }

        public bool IsEmpty { get => _isEmpty; set { _isEmpty = value; if (value) Checked = false; } }
        public object ValueObject { get => _isEmpty ? null : (object)Value; set { if (value == null || value == DBNull.Value) IsEmpty = true; else { IsEmpty = false; Value = Convert.ToDateTime(value); } } }


        public new DateTime Value
        {
            get => base.Value;
            set
            {
                _isEmpty = false;
                if (value < MinDate) value = MinDate;
                if (value > MaxDate) value = MaxDate;
                base.Value = value;
            }
        }

        protected override void OnValueChanged(EventArgs eventargs) { _isEmpty = false; base.OnValueChanged(eventargs); }
    }

    public enum eDateTimeSelectorVisibility { Auto, Both }
    public enum eTimeSelectorFormat { Time24H, Time12H }

    /// <summary>Settings of the drop-down calendar of a DateTimeInput (kept, not shown).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class MonthCalendarAdv
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle CommandsBackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NavigationBackgroundStyle { get; } = new ElementStyle();
        public DayOfWeek FirstDayOfWeek { get; set; }
        public bool TodayButtonVisible { get; set; }
        public bool ClearButtonVisible { get; set; }
        public Size CalendarDimensions { get; set; }
        public DateTime DisplayMonth { get; set; }
        public DateTime[] MarkedDates { get; set; }
        public DateTime[] AnnuallyMarkedDates { get; set; }
        public DateTime[] MonthlyMarkedDates { get; set; }
        public DayOfWeek[] WeeklyMarkedDays { get; set; }
        public bool DayClickAutoClosePopup { get; set; } = true;
        public bool Visible { get; set; } = true;
    }

    /// <summary>A month calendar item.</summary>
    public partial class MonthCalendarItem : ControlItem
    {
        private DateTime _selected = DateTime.Today;

        public MonthCalendarItem() { }
        public MonthCalendarItem(string sName) : base(sName) { }

        public event EventHandler DateChanged;

        public DateTime SelectedDate
        {
            get => _selected;
            set { if (_selected == value) return; _selected = value; RefreshViews(); DateChanged?.Invoke(this, EventArgs.Empty); }
        }

        public DateTime DisplayMonth { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; }
        public bool TodayButtonVisible { get; set; }
        public bool ClearButtonVisible { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle CommandsBackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NavigationBackgroundStyle { get; } = new ElementStyle();
        public DateTime[] MarkedDates { get; set; }
        public DateTime[] AnnuallyMarkedDates { get; set; }
        public DateTime[] MonthlyMarkedDates { get; set; }
        public DayOfWeek[] WeeklyMarkedDays { get; set; }

        internal override Control MakeControl()
        {
            var c = new MonthCalendar { MaxSelectionCount = 1 };
            c.DateSelected += (s, e) => SelectedDate = e.Start;
            return c;
        }

        internal override void SyncControl(Control c) { ((MonthCalendar)c).SetDate(_selected); }
    }
}
