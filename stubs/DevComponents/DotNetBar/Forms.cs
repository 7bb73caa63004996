// Stand-in for the DevComponents UI library: the form types (plain WinForms forms) and pop-ups
// (Balloon, BalloonTip, ToastNotification) that the project's files use.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A form in the Office style: a plain form here.</summary>
    public partial class OfficeForm : Form
    {
        /// <summary>
        /// EnableGlass, the corner sizes and the colour table are only stored, and the form keeps
        /// the standard window frame, unlike the library, which draws its own Office-style frame.
        /// </summary>
        public bool EnableGlass { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public string TitleText { get; set; }
        public Rendering.eOffice2007ColorScheme Office2007ColorTable { get; set; }
        public int TopLeftCornerSize { get; set; }
        public int TopRightCornerSize { get; set; }
        public int BottomLeftCornerSize { get; set; }
        public int BottomRightCornerSize { get; set; }

        /// <summary>The first ribbon on the form.</summary>
        public RibbonControl RibbonControl => FindRibbon(this);

        internal static RibbonControl FindRibbon(Control parent)
        {
            foreach (Control c in parent.Controls)
            {
                if (c is RibbonControl r) return r;
                var f = FindRibbon(c);
                if (f != null) return f;
            }
            return null;
        }
    }

    public partial class Office2007Form : OfficeForm { }

    namespace Rendering
    {
        public enum eOffice2007ColorScheme { Blue, Black, Silver }

        /// <summary>Colours of a SuperTabControl's strip (kept, not drawn).</summary>
        public partial class SuperTabColorTable
        {
            public SuperTabLinearGradientColorTable Background { get; set; }
        }

        /// <summary>A gradient of colours (kept, not drawn).</summary>
        public partial class SuperTabLinearGradientColorTable
        {
            public Color[] Colors { get; set; }
        }
    }

    public partial class RibbonForm : OfficeForm { }

    public partial class Office2007RibbonForm : RibbonForm { }

    namespace Metro
    {
        public partial class MetroForm : OfficeForm { }
    }

    /// <summary>A pop-up form with a close button and an optional automatic close.</summary>
    public partial class Balloon : Form
    {
        private readonly Timer _autoClose = new Timer();
        private readonly Button _close = new Button { Text = "×", FlatStyle = FlatStyle.Flat, Size = new Size(20, 20), TabStop = false };

        public Balloon()
        {
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            _close.FlatAppearance.BorderSize = 0;
            _close.Click += (s, e) => { CloseButtonClick?.Invoke(this, EventArgs.Empty); Close(); };
            _autoClose.Tick += (s, e) => { _autoClose.Stop(); Close(); };
            Controls.Add(_close);
        }

        public event EventHandler CloseButtonClick;

        public bool AutoClose { get; set; }
        public int AutoCloseTimeOut { get; set; }
        /// <summary>
        /// Style, AlertAnimation, AlertAnimationDuration, the colours and CaptionText are only
        /// stored here, whereas the library draws the balloon's shape and caption with them and
        /// animates its appearance.
        /// </summary>
        public eBallonStyle Style { get; set; }
        public eAlertAnimation AlertAnimation { get; set; }
        public int AlertAnimationDuration { get; set; }
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public int BackColorGradientAngle { get; set; }
        public string CaptionText { get; set; }
        public Color CaptionColor { get; set; }
        public bool CloseButtonVisible { get => _close.Visible; set => _close.Visible = value; }
        public bool ShowCloseButton { get => _close.Visible; set => _close.Visible = value; }

        /// <summary>Shows the balloon, optionally without taking focus.</summary>
        public void Show(bool balloonFocus)
        {
            Show();
            if (balloonFocus) Activate();
        }

        public void Show(Control referenceControl, bool balloonFocus)
        {
            if (referenceControl != null) Location = referenceControl.PointToScreen(new Point(0, referenceControl.Height));
            Show(balloonFocus);
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            if (AutoClose && AutoCloseTimeOut > 0) { _autoClose.Interval = AutoCloseTimeOut * 1000; _autoClose.Start(); }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            _close.Location = new Point(ClientSize.Width - _close.Width - 2, 2);
            _close.BringToFront();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _autoClose.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>Shows a tip next to a control (a ToolTip balloon here).</summary>
    public partial class BalloonTip : Component
    {
        private readonly ToolTip _tip = new ToolTip { IsBalloon = true };
        private readonly System.Collections.Generic.Dictionary<Control, string> _texts = new System.Collections.Generic.Dictionary<Control, string>();
        private readonly System.Collections.Generic.Dictionary<Control, string> _captions = new System.Collections.Generic.Dictionary<Control, string>();
        private Control _shown;

        public BalloonTip() { }
        public BalloonTip(IContainer container) : this() { container?.Add(this); }

        public bool AutoClose { get; set; } = true;
        public int AutoCloseTimeOut { get; set; }
        public eBallonStyle Style { get; set; }
        public bool Enabled { get; set; } = true;
        public void SetBalloonText(Control c, string text) { _texts[c] = text; }
        public void SetBalloonCaption(Control c, string caption) { _captions[c] = caption; }

        public void ShowBalloon(Control c)
        {
            if (c == null || !Enabled) return;
            _shown = c;
            _tip.ToolTipTitle = _captions.TryGetValue(c, out var cap) ? cap ?? "" : "";
            int timeout = AutoClose && AutoCloseTimeOut > 0 ? AutoCloseTimeOut * 1000 : 10000;
            if (c.IsHandleCreated) _tip.Show(_texts.TryGetValue(c, out var txt) ? txt ?? "" : "", c, 0, c.Height, timeout);
        }

        public void CloseBalloon()
        {
            if (_shown != null && _shown.IsHandleCreated) _tip.Hide(_shown);
            _shown = null;
        }

        protected override void Dispose(bool disposing) { if (disposing) _tip.Dispose(); base.Dispose(disposing); }
    }

    /// <summary>A short message shown over a control that disappears after a time.</summary>
    public static class ToastNotification
    {
        /// <summary>
        /// DefaultToastGlowColor and DefaultToastPosition are only passed along: the main Show
        /// overload ignores its glowColor and toastPosition arguments and always puts the toast
        /// near the bottom-right corner, where the library places it by the given position and with
        /// a glow.
        /// </summary>
        public static eToastGlowColor DefaultToastGlowColor { get; set; }
        public static eToastPosition DefaultToastPosition { get; set; }
        public static Font ToastFont { get; set; }
        public static Color ToastBackColor { get; set; } = Color.FromArgb(64, 64, 64);
        public static Color ToastForeColor { get; set; } = Color.White;

        public static void Show(Control parent, string message) { Show(parent, message, null, 5000, DefaultToastGlowColor, DefaultToastPosition); }
        public static void Show(Control parent, string message, int timeoutInterval) { Show(parent, message, null, timeoutInterval, DefaultToastGlowColor, DefaultToastPosition); }
        public static void Show(Control parent, string message, Image image, int timeoutInterval, eToastGlowColor glowColor, eToastPosition toastPosition)
        {
            if (parent == null || parent.IsDisposed) return;
            var label = new Label
            {
                AutoSize = true,
                MaximumSize = new Size(Math.Max(100, parent.ClientSize.Width - 20), 0),
                Text = message,
                Image = image,
                ImageAlign = ContentAlignment.MiddleLeft,
                TextAlign = ContentAlignment.MiddleRight,
                Padding = new Padding(image == null ? 8 : image.Width + 12, 8, 8, 8),
                BackColor = ToastBackColor,
                ForeColor = ToastForeColor,
                BorderStyle = BorderStyle.FixedSingle,
            };
            if (ToastFont != null) label.Font = ToastFont;
            parent.Controls.Add(label);
            var s = label.PreferredSize;
            label.Location = new Point(Math.Max(0, parent.ClientSize.Width - s.Width - 10), Math.Max(0, parent.ClientSize.Height - s.Height - 10));
            label.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            label.BringToFront();
            var t = new Timer { Interval = Math.Max(1, timeoutInterval) };
            t.Tick += (o, e) => { t.Stop(); t.Dispose(); label.Parent?.Controls.Remove(label); label.Dispose(); };
            label.Click += (o, e) => { t.Stop(); t.Dispose(); label.Parent?.Controls.Remove(label); label.Dispose(); };
            t.Start();
        }
    }
}
