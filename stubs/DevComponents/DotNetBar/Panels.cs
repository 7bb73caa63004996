// Stand-in for the DevComponents UI library: panels (PanelControl, PanelEx, GroupPanel, dock panels,
// splitter) that show their text, background and border colours plainly.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    internal static class PanelPainter
    {
        public static void Fill(Graphics g, Rectangle r, Color c1, Color c2, int angle)
        {
            if (r.Width <= 0 || r.Height <= 0 || c1.IsEmpty) return;
            if (c2.IsEmpty || c2 == c1)
                using (var b = new SolidBrush(c1)) g.FillRectangle(b, r);
            else
                using (var b = new LinearGradientBrush(r, c1, c2, angle)) g.FillRectangle(b, r);
        }

        public static void Border(Graphics g, Rectangle r, Color c, int width)
        {
            if (c.IsEmpty || width <= 0 || r.Width <= 1 || r.Height <= 1) return;
            using (var p = new Pen(c, width)) g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1);
        }

        public static void Text(Graphics g, string text, Font font, Rectangle r, Color color, StringAlignment h, StringAlignment v, bool wrap)
        {
            if (string.IsNullOrEmpty(text)) return;
            var f = TextFormatFlags.NoPrefix | (wrap ? TextFormatFlags.WordBreak : TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
            f |= h == StringAlignment.Center ? TextFormatFlags.HorizontalCenter : h == StringAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left;
            f |= v == StringAlignment.Center ? TextFormatFlags.VerticalCenter : v == StringAlignment.Far ? TextFormatFlags.Bottom : TextFormatFlags.Top;
            TextRenderer.DrawText(g, text, font, r, color, f);
        }
    }

    /// <summary>A panel styled by an ElementStyle; draws its background, border and text.</summary>
    public partial class PanelControl : Panel
    {
        public PanelControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public ElementStyle Style { get; } = new ElementStyle();
        /// <summary>
        /// The hover and pressed styles are stored but never applied here; the library's panel
        /// switches to them while the mouse is over or pressed on it.
        /// </summary>
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color CanvasColor { get; set; }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get => base.Text; set { base.Text = value; Invalidate(); } }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            PanelPainter.Fill(e.Graphics, ClientRectangle, Style.BackColor, Style.BackColor2, Style.BackColorGradientAngle);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int bw = Math.Max(Style.BorderWidth, Math.Max(Style.BorderTopWidth, Style.BorderLeftWidth));
            // One rectangle is drawn around all four sides, using the widest of the general, top
            // and left widths, and only when the general or top border type is set. The library
            // instead draws each side with its own type and width and rounds the corners by
            // CornerType.
            if (Style.Border != eStyleBorderType.None || Style.BorderTop != eStyleBorderType.None)
                PanelPainter.Border(e.Graphics, ClientRectangle, Style.BorderColor.IsEmpty ? SystemColors.ControlDark : Style.BorderColor, Math.Max(1, bw));
            PaintText(e.Graphics);
        }

        internal virtual void PaintText(Graphics g)
        {
            var r = new Rectangle(Style.PaddingLeft, Style.PaddingTop, ClientSize.Width - Style.PaddingLeft - Style.PaddingRight, ClientSize.Height - Style.PaddingTop - Style.PaddingBottom);
            PanelPainter.Text(g, Text, Style.Font ?? Font, r, Style.TextColor.IsEmpty ? ForeColor : Style.TextColor,
                ElementStyle.ToAlignment(Style.TextAlignment), ElementStyle.ToAlignment(Style.TextLineAlignment), Style.WordWrap);
        }
    }

    /// <summary>A panel styled by an ItemStyle (BackColor1/2, ForeColor, Border, Alignment); draws its text.</summary>
    public partial class PanelEx : Panel
    {
        public PanelEx()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public ItemStyle Style { get; } = new ItemStyle();
        /// <summary>
        /// As in PanelControl, these hover and pressed styles are kept but never used for painting
        /// here, although the library paints with them in those mouse states.
        /// </summary>
        public ItemStyle StyleMouseOver { get; } = new ItemStyle();
        public ItemStyle StyleMouseDown { get; } = new ItemStyle();
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color CanvasColor { get; set; }
        public bool AntiAlias { get; set; }
        public Color DisabledBackColor { get; set; }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get => base.Text; set { base.Text = value; Invalidate(); } }

        /// <summary>Sets the Office colour scheme's default style (kept as it is here).</summary>

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            // Only the colours are painted. BackgroundImage, CornerType, CornerDiameter and
            // BorderSide have no effect here, although the library's panel draws the image, rounds
            // the corners and limits the border to the chosen sides.
            PanelPainter.Fill(e.Graphics, ClientRectangle, Style.BackColor1.Color, Style.BackColor2.Color, Style.GradientAngle);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Style.Border != eBorderType.None)
                PanelPainter.Border(e.Graphics, ClientRectangle, Style.BorderColor.Color.IsEmpty ? SystemColors.ControlDark : Style.BorderColor.Color, Math.Max(1, Style.BorderWidth));
            var fc = Style.ForeColor.Color.IsEmpty ? ForeColor : Style.ForeColor.Color;
            var r = Rectangle.Inflate(ClientRectangle, -2, -1);
            PanelPainter.Text(e.Graphics, Text, Style.Font ?? Font, r, Enabled ? fc : SystemColors.GrayText, Style.Alignment, Style.LineAlignment, Style.WordWrap);
        }
    }

    /// <summary>A dock panel (the content of a DockContainerItem).</summary>
    public partial class PanelDockContainer : PanelEx
    {
        public DockContainerItem DockContainerItem { get; internal set; }
    }

    /// <summary>A splitter that can collapse the control beside it.</summary>
    public partial class ExpandableSplitter : Splitter
    {
        private bool _expanded = true;

        public event ExpandedChangeEventHandler ExpandedChanged;

        public Control ExpandableControl { get; set; }
        public eSplitterStyle Style { get; set; }

        public bool Expanded
        {
            get => _expanded;
            set
            {
                if (_expanded == value) return;
                _expanded = value;
                if (ExpandableControl != null) ExpandableControl.Visible = value;
                ExpandedChanged?.Invoke(this, new ExpandedChangeEventArgs(eEventSource.Code, value));
            }
        }

        protected override void OnDoubleClick(EventArgs e) { base.OnDoubleClick(e); Expanded = !Expanded; }
    }

    public delegate void ExpandedChangeEventHandler(object sender, ExpandedChangeEventArgs e);

    public class ExpandedChangeEventArgs : EventArgs
    {
        public ExpandedChangeEventArgs(eEventSource source, bool newExpandedState) { EventSource = source; NewExpandedState = newExpandedState; }
        public eEventSource EventSource { get; }
        public bool NewExpandedState { get; }
        public bool Cancel { get; set; }
    }

    namespace Controls
    {
        /// <summary>A panel with a title along its top and a border.</summary>
        public partial class GroupPanel : PanelControl
        {
            private bool _drawTitleBox = true;

            public GroupPanel() { Padding = new Padding(3, 3 + TitleHeight, 3, 3); }

            public bool DrawTitleBox { get => _drawTitleBox; set { _drawTitleBox = value; Invalidate(); } }
            public ElementStyle BackgroundStyle { get; } = new ElementStyle();

            private int TitleHeight => string.IsNullOrEmpty(Text) ? 0 : Font.Height + 4;

            protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Padding = new Padding(3, 3 + TitleHeight, 3, 3); }
            protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); Padding = new Padding(3, 3 + TitleHeight, 3, 3); }

            protected override void OnPaint(PaintEventArgs e)
            {
                var bc = Style.BorderColor.IsEmpty ? SystemColors.ControlDark : Style.BorderColor;
                PanelPainter.Border(e.Graphics, ClientRectangle, bc, 1);
                int th = TitleHeight;
                if (th > 0)
                {
                    var r = new Rectangle(1, 1, ClientSize.Width - 2, th);
                    if (_drawTitleBox) PanelPainter.Fill(e.Graphics, r, SystemColors.ControlLight, Color.Empty, 0);
                    PanelPainter.Text(e.Graphics, Text, Font, Rectangle.Inflate(r, -3, 0), Style.TextColor.IsEmpty ? ForeColor : Style.TextColor,
                        ElementStyle.ToAlignment(Style.TextAlignment), StringAlignment.Center, false);
                }
            }
        }
    }
}
