// Stand-in for the DevComponents UI library: the plain controls (ButtonX, LabelX, CheckBoxX, TextBoxX,
// ComboBoxEx, Slider, ...) as the WinForms controls they extend, with the members the project's files use.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.Editors;

namespace DevComponents.DotNetBar
{
    /// <summary>A button; with sub items a click opens their menu; it can execute a Command.</summary>
    public partial class ButtonX : Button, ICommandSource
    {
        private Command _command;
        private bool _checked;

        public ButtonX()
        {
            SubItems = new SubItemsCollection(null);
        }

        public event EventHandler CheckedChanged;

        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public ShapeDescriptor Shape { get; set; }
        /// <summary>
        /// The symbol members are only kept in this stub and draw nothing, unlike DotNetBar's
        /// ButtonX, which draws the chosen symbol on the button.
        /// </summary>
        public string Symbol { get; set; }
        public eSymbolSet SymbolSet { get; set; }
        public float SymbolSize { get; set; }
        public Color SymbolColor { get; set; }
        public eImagePosition ImagePosition { get => TextImageRelation == TextImageRelation.ImageAboveText ? eImagePosition.Top : eImagePosition.Left; set => TextImageRelation = value == eImagePosition.Top ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText; }
        public Size ImageFixedSize { get; set; }
        public string Tooltip { get; set; }
        public SubItemsCollection SubItems { get; }
        public bool AutoCheckOnClick { get; set; }
        /// <summary>
        /// OptionGroup is only kept here, so checking a button unchecks no other, unlike DotNetBar,
        /// where buttons sharing an OptionGroup act as one radio group.
        /// </summary>
        public string OptionGroup { get; set; }
        public bool SplitButton { get; set; }
        public bool AutoExpandOnClick { get; set; }
        public object CommandParameter { get; set; }

        public bool Checked
        {
            get => _checked;
            set { if (_checked == value) return; _checked = value; FlatStyle = value ? FlatStyle.Flat : FlatStyle.Standard; CheckedChanged?.Invoke(this, EventArgs.Empty); }
        }

        public Command Command
        {
            get => _command;
            set { _command?.Detach(this); _command = value; value?.Attach(this); }
        }

        protected override void OnClick(EventArgs e)
        {
            if (AutoCheckOnClick) Checked = !Checked;
            base.OnClick(e);
            _command?.Execute(this);
            // Here any click on a button with sub items opens their menu, whatever SplitButton and
            // AutoExpandOnClick say; in DotNetBar, AutoExpandOnClick decides whether a click opens
            // it.
            if (SubItems.Count > 0)
            {
                var menu = new ContextMenuStrip();
                ItemViews.Fill(menu.Items, SubItems, true, null);
                menu.Closed += (s, a) => BeginInvoke(new Action(() => { ItemViews.Clear(menu.Items); menu.Dispose(); }));
                menu.Show(this, new Point(0, Height));
            }
        }
    }

    /// <summary>The outline of a button (kept, not drawn).</summary>
    public abstract class ShapeDescriptor { }

    /// <summary>A rounded rectangle outline.</summary>
    public class RoundRectangleShapeDescriptor : ShapeDescriptor
    {
        public RoundRectangleShapeDescriptor() { }
        public RoundRectangleShapeDescriptor(int cornerSize) { TopLeft = TopRight = BottomLeft = BottomRight = cornerSize; }
        public int TopLeft { get; set; }
        public int TopRight { get; set; }
        public int BottomLeft { get; set; }
        public int BottomRight { get; set; }
    }

    /// <summary>A label; its BackgroundStyle can give a background and a text colour.</summary>
    public partial class LabelX : Label
    {
        public LabelX() { AutoSize = false; }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public StringAlignment TextAlignment { get => H(TextAlign); set => TextAlign = Align(value, TextLineAlignment); }
        public StringAlignment TextLineAlignment { get => V(TextAlign); set => TextAlign = Align(TextAlignment, value); }
        public bool WordWrap { get; set; }
        public bool SingleLineColor { get; set; }
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }
        public string Symbol { get; set; }
        public Color SymbolColor { get; set; }
        public float SymbolSize { get; set; }
        public eImagePosition ImagePosition { get; set; }

        private static StringAlignment H(ContentAlignment a) =>
            (a & (ContentAlignment.TopCenter | ContentAlignment.MiddleCenter | ContentAlignment.BottomCenter)) != 0 ? StringAlignment.Center :
            (a & (ContentAlignment.TopRight | ContentAlignment.MiddleRight | ContentAlignment.BottomRight)) != 0 ? StringAlignment.Far : StringAlignment.Near;

        private static StringAlignment V(ContentAlignment a) =>
            (a & (ContentAlignment.TopLeft | ContentAlignment.TopCenter | ContentAlignment.TopRight)) != 0 ? StringAlignment.Near :
            (a & (ContentAlignment.BottomLeft | ContentAlignment.BottomCenter | ContentAlignment.BottomRight)) != 0 ? StringAlignment.Far : StringAlignment.Center;

        private static ContentAlignment Align(StringAlignment h, StringAlignment v)
        {
            int row = v == StringAlignment.Near ? 0 : v == StringAlignment.Center ? 1 : 2;
            int col = h == StringAlignment.Near ? 0 : h == StringAlignment.Center ? 1 : 2;
            return (ContentAlignment)(1 << (row * 4 + col));
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            PanelPainter.Fill(e.Graphics, ClientRectangle, BackgroundStyle.BackColor, BackgroundStyle.BackColor2, BackgroundStyle.BackColorGradientAngle);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (!BackgroundStyle.TextColor.IsEmpty && ForeColor != BackgroundStyle.TextColor) ForeColor = BackgroundStyle.TextColor;
            if (Markup.IsMarkup(Text)) Markup.Draw(e.Graphics, Text, Font, Enabled ? ForeColor : SystemColors.GrayText, ClientRectangle, WordWrap || !AutoSize);
            else base.OnPaint(e);
            var bt = BackgroundStyle.Border != eStyleBorderType.None ? BackgroundStyle.Border : BackgroundStyle.BorderBottom;
            if (bt != eStyleBorderType.None)
                PanelPainter.Border(e.Graphics, ClientRectangle, BackgroundStyle.BorderColor.IsEmpty ? SystemColors.ControlDark : BackgroundStyle.BorderColor, 1);
        }
    }

    /// <summary>A colour picker button: a click opens the colour dialog.</summary>
    public partial class ColorPickerButton : ButtonX
    {
        private Color _selected = Color.Empty;

        public event EventHandler SelectedColorChanged;

        public Color SelectedColor
        {
            get => _selected;
            // The chosen colour fills the whole button background here and
            // SelectedColorImageRectangle is only kept, while DotNetBar paints the colour into
            // that rectangle of the image.
            set { if (_selected == value) return; _selected = value; BackColor = value.IsEmpty ? SystemColors.Control : value; SelectedColorChanged?.Invoke(this, EventArgs.Empty); }
        }

        public Rectangle SelectedColorImageRectangle { get; set; }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            // A click opens the standard colour dialog in this stub, where DotNetBar's
            // ColorPickerButton opens a drop-down of colour swatches.
            using (var d = new ColorDialog { Color = _selected })
                if (d.ShowDialog(FindForm()) == DialogResult.OK) SelectedColor = d.Color;
        }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A check box (or radio button with CheckBoxStyle RadioButton).</summary>
    public partial class CheckBoxX : CheckBox
    {
        private eCheckBoxStyle _style;

        public CheckBoxX() { }


        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public object CheckValue { get => CheckState == CheckState.Indeterminate ? null : (object)(Checked ? CheckValueChecked : CheckValueUnchecked); set => Checked = Equals(value, CheckValueChecked) || (value is bool b && b); }
        public object CheckValueChecked { get; set; } = "Y";
        public object CheckValueUnchecked { get; set; } = "N";

        public eCheckBoxStyle CheckBoxStyle
        {
            get => _style;
            set { _style = value; }
        }

        protected override void OnClick(EventArgs e)
        {
            if (_style == eCheckBoxStyle.RadioButton)
            {
                if (!Checked) Checked = true;
                return;
            }
            base.OnClick(e);
        }

        /// <summary>A radio-style box checked by a click or in code unchecks the other radio-style boxes beside it.</summary>
        protected override void OnCheckedChanged(EventArgs e)
        {
            if (_style == eCheckBoxStyle.RadioButton && Checked && Parent != null)
                foreach (Control c in Parent.Controls)
                    if (c != this && c is CheckBoxX x && x._style == eCheckBoxStyle.RadioButton) x.Checked = false;
            base.OnCheckedChanged(e);
        }
    }

    /// <summary>A text box with a watermark and a border style.</summary>
    public partial class TextBoxX : TextBox
    {
        public ElementStyle Border { get; } = new ElementStyle();
        /// <summary>
        /// WatermarkText and WatermarkColor are only kept here, so an empty box shows no hint,
        /// unlike DotNetBar's TextBoxX, which draws the watermark; ButtonCustom adds no button.
        /// </summary>
        public string WatermarkText { get; set; }
        public Color WatermarkColor { get; set; }
        public Color DisabledBackColor { get; set; }
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonCustom2 { get; } = new InputButtonSettings();
    }

    /// <summary>A masked text box.</summary>
    public partial class MaskedTextBoxAdv : MaskedTextBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public string WatermarkText { get; set; }
    }

    /// <summary>A combo box whose items may be ComboItems.</summary>
    public partial class ComboBoxEx : ComboBox
    {
        public ComboBoxEx() { DropDownStyle = ComboBoxStyle.DropDownList; }

        public eDotNetBarStyle Style { get; set; }
        public string WatermarkText { get; set; }
        public Color WatermarkColor { get; set; }
        public Color DisabledBackColor { get; set; }

        protected override void OnFormat(ListControlConvertEventArgs e)
        {
            if (e.ListItem is ComboItem ci && string.IsNullOrEmpty(DisplayMember)) e.Value = ci.Text;
            base.OnFormat(e);
        }
    }

    /// <summary>A combo box with several columns (shown as a combo box here).</summary>
    public partial class MultiColumnComboBox : ComboBoxEx { }

    /// <summary>A list view.</summary>
    public partial class ListViewEx : ListView
    {
        public ElementStyle Border { get; } = new ElementStyle();
    }

    /// <summary>A slider with a label.</summary>
    public partial class Slider : TrackBar
    {
        private string _text = "";

        // Its range is 0-100 unless set (a TrackBar's is 0-10).
        public Slider() { TickStyle = TickStyle.None; AutoSize = false; Maximum = 100; }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public int LabelWidth { get; set; }
        public eSliderLabelPosition LabelPosition { get; set; }
        public int Step { get => SmallChange; set => SmallChange = Math.Max(1, value); }
        public eDotNetBarStyle Style { get; set; }
        public Color TextColor { get; set; }
        public eOrientation SliderOrientation { get => Orientation == Orientation.Vertical ? eOrientation.Vertical : eOrientation.Horizontal; set => Orientation = value == eOrientation.Vertical ? Orientation.Vertical : Orientation.Horizontal; }

        /// <summary>
        /// TrackBar draws no text, so this label, with LabelPosition and LabelWidth, is never
        /// shown, unlike DotNetBar's Slider, which draws it beside the track.
        /// </summary>
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get => _text; set { _text = value ?? ""; Invalidate(); } }
    }

    /// <summary>A circular progress indicator (a progress bar that runs while IsRunning).</summary>
    public partial class CircularProgress : ProgressBar
    {
        public CircularProgress() { base.Style = ProgressBarStyle.Marquee; }

        /// <summary>
        /// IsRunning is only kept in this stub and the bar runs as a marquee either way, while
        /// DotNetBar's CircularProgress animates only while IsRunning is true.
        /// </summary>
        public bool IsRunning { get; set; }
        public Color ProgressColor { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eCircularProgressType ProgressBarType { get; set; }
        /// <summary>Style only: kept, while the bar itself stays a marquee.</summary>
        public new eDotNetBarStyle Style { get; set; }
    }

    /// <summary>A label that shows its text (the reflection is not drawn).</summary>
    public partial class ReflectionLabel : Label
    {
        protected override void OnPaint(PaintEventArgs e)
        {
            if (Markup.IsMarkup(Text)) Markup.Draw(e.Graphics, Text, Font, ForeColor, ClientRectangle, true);
            else base.OnPaint(e);
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
    }
}
