// Stand-in for the DevComponents UI library: the smaller parts the project's files use — StyleManager,
// SuperTooltip, Highlighter, NavigationPane, metro tiles, AdvPropertyGrid with PropertyValueEditor,
// event argument types.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    namespace Events
    {
        /// <summary>Event arguments that tell what caused a change.</summary>
        public class EventSourceArgs : EventArgs
        {
            public EventSourceArgs(eEventSource source) { Source = source; }
            public eEventSource Source { get; }
        }
    }

    /// <summary>Sets the global style of the forms (the style is kept, not applied).</summary>
    public partial class StyleManager : Component
    {
        public StyleManager() { }
        public StyleManager(IContainer container) : this() { container?.Add(this); }

        public eStyle ManagerStyle { get; set; }
        public Color ManagerColorTint { get; set; }
        public Metro.ColorTables.MetroColorGeneratorParameters MetroColorParameters { get; set; }

        public static eStyle Style { get; set; }
    }

    namespace Metro.ColorTables
    {
        /// <summary>The two colours of a metro colour scheme.</summary>
        public partial class MetroColorGeneratorParameters
        {
            public MetroColorGeneratorParameters() { }
            public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { CanvasColor = canvasColor; BaseColor = baseColor; }
            public Color CanvasColor { get; set; }
            public Color BaseColor { get; set; }
        }
    }

    /// <summary>The content of a tooltip: header, body and footer.</summary>
    public partial class SuperTooltipInfo
    {
        public SuperTooltipInfo() { }
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color)
        {
            HeaderText = headerText; FooterText = footerText; BodyText = bodyText; BodyImage = bodyImage; FooterImage = footerImage; Color = color;
        }

        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color, bool headerVisible, bool footerVisible, Size customSize)
            : this(headerText, footerText, bodyText, bodyImage, footerImage, color)
        {
            HeaderVisible = headerVisible; FooterVisible = footerVisible; CustomSize = customSize;
        }

        public bool HeaderVisible { get; set; } = true;
        public bool FooterVisible { get; set; } = true;

        public string HeaderText { get; set; }
        public string FooterText { get; set; }
        public string BodyText { get; set; }
        public Image BodyImage { get; set; }
        public Image FooterImage { get; set; }
        public eTooltipColor Color { get; set; }
        public Size CustomSize { get; set; }
    }

    public delegate void MarkupLinkClickEventHandler(object sender, MarkupLinkClickEventArgs e);

    public class MarkupLinkClickEventArgs : EventArgs
    {
        public MarkupLinkClickEventArgs(string name, string href) { Name = name; HRef = href; }
        public string Name { get; }
        public string HRef { get; }
    }

    /// <summary>Tooltips of controls and items, shown with a WinForms ToolTip (header as title).</summary>
    public partial class SuperTooltip : Component
    {
        /// <summary>
        /// A plain WinForms ToolTip stands in for the library's own tooltip window. BodyImage,
        /// FooterImage, Color, CustomSize and DefaultFont are kept but never drawn. Only the
        /// header, body and footer texts appear, joined by line breaks, and any markup in them
        /// shows as literal tags, whereas the library draws images and formatted text.
        /// </summary>
        private readonly ToolTip _tip = new ToolTip();
        private readonly Dictionary<object, SuperTooltipInfo> _infos = new Dictionary<object, SuperTooltipInfo>();

        public SuperTooltip() { }
        public SuperTooltip(IContainer container) : this() { container?.Add(this); }

        public event MarkupLinkClickEventHandler MarkupLinkClick;

        public Font DefaultFont { get; set; }
        public int DelayTooltipHideDuration { get; set; }
        public bool Enabled { get => _tip.Active; set => _tip.Active = value; }
        public bool ShowTooltipImmediately { get => _tip.InitialDelay == 0; set => _tip.InitialDelay = value ? 0 : 500; }

        public void SetSuperTooltip(object c, SuperTooltipInfo info)
        {
            if (c == null) return;
            if (info == null) _infos.Remove(c); else _infos[c] = info;
            if (c is Control ctl) _tip.SetToolTip(ctl, info == null ? null : Text(info));
            else if (c is BaseItem item) item.Tooltip = info == null ? null : Text(info);
        }

        private static string Text(SuperTooltipInfo info)
        {
            var parts = new List<string>();
            if (info.HeaderVisible && !string.IsNullOrEmpty(info.HeaderText)) parts.Add(info.HeaderText);
            if (!string.IsNullOrEmpty(info.BodyText)) parts.Add(info.BodyText);
            if (info.FooterVisible && !string.IsNullOrEmpty(info.FooterText)) parts.Add(info.FooterText);
            return string.Join(Environment.NewLine, parts);
        }

        /// <summary>Shows the tooltip of a control now.</summary>
        public void ShowTooltip(object obj)
        {
            if (obj is Control c && c.IsHandleCreated && _infos.TryGetValue(c, out var info))
                _tip.Show(Text(info), c, 0, c.Height, 8000);
        }


        internal void RaiseLink(string name, string href) { MarkupLinkClick?.Invoke(this, new MarkupLinkClickEventArgs(name, href)); }

        protected override void Dispose(bool disposing) { if (disposing) _tip.Dispose(); base.Dispose(disposing); }
    }

    namespace Validator
    {
        public enum eHighlightColor { None, Red, Blue, Green, Orange, Custom }

        /// <summary>Draws a coloured frame around the controls given a highlight colour.</summary>
        public partial class Highlighter : Component
        {
            private readonly Dictionary<Control, eHighlightColor> _colors = new Dictionary<Control, eHighlightColor>();

            public Highlighter() { }
            public Highlighter(IContainer container) : this() { container?.Add(this); }

            /// <summary>
            /// ContainerControl is only stored. Each frame is painted by the highlighted control's
            /// own Paint event, inside its bounds, so children docked over its edges hide it,
            /// unlike the library, which draws highlights over the container control.
            /// </summary>
            public Control ContainerControl { get; set; }
            public Color[] CustomHighlightColors { get; set; }

            public void SetHighlightColor(Control c, eHighlightColor color)
            {
                if (c == null) return;
                bool known = _colors.ContainsKey(c);
                _colors[c] = color;
                if (!known) { c.Paint += PaintFrame; c.ControlAdded += (s, e) => c.Invalidate(); }
                c.Invalidate();
            }

            private void PaintFrame(object sender, PaintEventArgs e)
            {
                var c = (Control)sender;
                var h = _colors.TryGetValue(c, out var hc) ? hc : eHighlightColor.None;
                if (h == eHighlightColor.None) return;
                var color = h == eHighlightColor.Red ? Color.Red : h == eHighlightColor.Blue ? Color.Blue : h == eHighlightColor.Green ? Color.Green
                    : h == eHighlightColor.Orange ? Color.Orange : CustomHighlightColors != null && CustomHighlightColors.Length > 0 ? CustomHighlightColors[0] : Color.Red;
                using (var p = new Pen(color, 2)) e.Graphics.DrawRectangle(p, 1, 1, c.Width - 2, c.Height - 2);
            }
        }
    }

    /// <summary>A panel of a NavigationPane, shown when its button (ParentItem) is chosen.</summary>
    public partial class NavigationPanePanel : PanelEx
    {
        public BaseItem ParentItem { get; set; }
    }

    /// <summary>Buttons along the bottom; the chosen button's panel fills the rest under a title.</summary>
    public partial class NavigationPane : ItemControl
    {
        private ButtonItem _checked;

        public NavigationPane()
        {
            Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow;
            TitlePanel = new PanelEx { Height = 24 };
            TitlePanel.Style.Alignment = StringAlignment.Near;
            Controls.Add(TitlePanel);
        }

        public PanelEx TitlePanel { get; }
        /// <summary>
        /// These four flags, like ItemPaddingTop and ItemPaddingBottom, are only stored. This stub
        /// has no configure menu, while the library's pane shows one whose entries these flags
        /// switch on or off.
        /// </summary>
        public bool ConfigureAddRemoveVisible { get; set; }
        public bool ConfigureItemVisible { get; set; }
        public bool ConfigureNavOptionsVisible { get; set; }
        public bool ConfigureShowHideVisible { get; set; }
        public int ItemPaddingBottom { get; set; }
        public int ItemPaddingTop { get; set; }
        public int NavigationBarHeight { get; set; } = 64;

        public ButtonItem CheckedButton
        {
            get => _checked;
            set { _checked = value; ShowPanel(); }
        }

        private int ButtonsHeight { get { int n = 0; foreach (BaseItem i in Items) if (i.Visible) n++; return Math.Max(NavigationBarHeight, n * 26); } }

        internal override Rectangle StripBounds => new Rectangle(0, ClientSize.Height - ButtonsHeight, ClientSize.Width, ButtonsHeight);

        internal override void FillStrip()
        {
            base.FillStrip();
            foreach (BaseItem i in Items)
                if (i is ButtonItem b)
                {
                    b.Click -= ButtonClicked;
                    b.Click += ButtonClicked;
                    if (_checked == null && b.Checked) _checked = b;
                }
            if (_checked == null) foreach (BaseItem i in Items) if (i is ButtonItem b) { _checked = b; break; }
            ShowPanel();
        }

        private void ButtonClicked(object sender, EventArgs e) { CheckedButton = (ButtonItem)sender; }

        private void ShowPanel()
        {
            foreach (BaseItem i in Items) if (i is ButtonItem b) b.Checked = b == _checked;
            foreach (Control c in Controls)
                if (c is NavigationPanePanel p) { p.Dock = DockStyle.Fill; p.Visible = p.ParentItem == _checked; }
            if (_checked != null) TitlePanel.Text = _checked.Text;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (TitlePanel != null && TitlePanel.Dock == DockStyle.None) TitlePanel.Bounds = new Rectangle(0, 0, ClientSize.Width, TitlePanel.Height);
        }

        internal override Rectangle ChildArea
        {
            get
            {
                // The base constructor lays out before the title panel exists.
                int top = TitlePanel != null && TitlePanel.Visible ? TitlePanel.Height : 0;
                return new Rectangle(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - top - ButtonsHeight));
            }
        }
    }

    namespace Metro
    {
        /// <summary>A tile: a large button with a title.</summary>
        public partial class MetroTileItem : ButtonItem
        {
            public MetroTileItem() { }
            public MetroTileItem(string sName) : base(sName) { }

            public eMetroTileColor TileColor { get; set; }
            public ElementStyle TileStyle { get; } = new ElementStyle();
            public Color SymbolColor { get; set; }
            public string TitleText { get; set; }
            public Color TitleTextColor { get; set; }
            /// <summary>
            /// Only stored: no timer rotates the Frames here, while the library cycles a tile
            /// through its frames at this interval.
            /// </summary>
            public int AutoRotateFramesInterval { get; set; }
            public Color NotificationMarkColor { get; set; }
            public eNotificationMarkPosition NotificationMarkPosition { get; set; }
            public int NotificationMarkSize { get; set; }
            public List<MetroTileFrame> Frames { get; } = new List<MetroTileFrame>();
        }

        /// <summary>A frame of a tile (kept, not shown).</summary>
        public partial class MetroTileFrame : Component
        {
            public eMetroTileColor TileColor { get; set; }
            public ElementStyle TileStyle { get; } = new ElementStyle();
            public string Text { get; set; }
        }
    }

    /// <summary>Makes the editor control of a property in an AdvPropertyGrid (an attribute on the property).</summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Class)]
    public abstract partial class PropertyValueEditor : Attribute
    {
        public abstract IPropertyValueEditor CreateEditor(PropertyDescriptor propertyDescriptor, object targetObject);
    }

    /// <summary>An editor control of a property value.</summary>
    public interface IPropertyValueEditor
    {
        Font EditorFont { get; set; }
        bool IsEditorFocused { get; }
        void FocusEditor();
        object EditValue { get; set; }
        event EventHandler EditValueChanged;
    }

    /// <summary>A list of the selected object's properties: name beside value. A property with a
    /// PropertyValueEditor attribute shows that editor; others show their text and take typed text.</summary>
    public partial class AdvPropertyGrid : UserControl
    {
        /// <summary>
        /// Rows form one flat table in descriptor order, with no category grouping or sorting such
        /// as the library's grid offers.
        /// </summary>
        private readonly TableLayoutPanel _table = new TableLayoutPanel { Dock = DockStyle.Top, AutoSize = true, ColumnCount = 2, CellBorderStyle = TableLayoutPanelCellBorderStyle.Single };
        private object _selected;

        public AdvPropertyGrid()
        {
            AutoScroll = true;
            BackColor = SystemColors.Window;
            _table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 45));
            _table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 55));
            Controls.Add(_table);
        }



        public object SelectedObject
        {
            get => _selected;
            set { _selected = value; Build(); }
        }


        private void Build()
        {
            _table.SuspendLayout();
            foreach (Control c in _table.Controls) c.Dispose();
            _table.Controls.Clear();
            _table.RowStyles.Clear();
            _table.RowCount = 0;
            if (_selected != null)
            {
                foreach (PropertyDescriptor p in TypeDescriptor.GetProperties(_selected))
                {
                    if (!p.IsBrowsable) continue;
                    var name = new Label { Text = p.DisplayName, AutoSize = false, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleLeft, Height = 22 };
                    Control value = MakeEditor(p);
                    value.Dock = DockStyle.Fill;
                    _table.RowCount++;
                    _table.RowStyles.Add(new RowStyle(SizeType.Absolute, Math.Max(22, value.Height)));
                    _table.Controls.Add(name, 0, _table.RowCount - 1);
                    _table.Controls.Add(value, 1, _table.RowCount - 1);
                }
            }
            _table.ResumeLayout(true);
        }

        private Control MakeEditor(PropertyDescriptor p)
        {
            object v;
            try { v = p.GetValue(_selected); } catch (Exception ex) { v = ex.Message; }
            var attr = p.Attributes[typeof(PropertyValueEditor)] as PropertyValueEditor;
            if (attr == null) foreach (Attribute a in p.Attributes) if (a is PropertyValueEditor pe) attr = pe;
            if (attr != null && attr.CreateEditor(p, _selected) is IPropertyValueEditor ed && ed is Control c)
            {
                ed.EditValue = v;
                ed.EditValueChanged += (s, e) => SetValue(p, ed.EditValue);
                return c;
            }
            var box = new TextBox { Text = p.Converter?.ConvertToString(v) ?? Convert.ToString(v), ReadOnly = p.IsReadOnly, BorderStyle = BorderStyle.None };
            box.Leave += (s, e) =>
            {
                if (p.IsReadOnly) return;
                try { SetValue(p, p.Converter.ConvertFromString(box.Text)); }
                catch (Exception) { box.Text = p.Converter?.ConvertToString(p.GetValue(_selected)); }
            };
            return box;
        }

        private void SetValue(PropertyDescriptor p, object value)
        {
            if (p.IsReadOnly) return;
            p.SetValue(_selected, value);
        }
    }
}
