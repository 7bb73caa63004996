// Stand-in for the DevComponents UI library: controls that show items (Bar, RibbonBar, ItemPanel,
// MetroStatusBar). Each shows its items on a ToolStrip of its own; clicks reach the items' Click and Command.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A control whose items are shown on a ToolStrip that fills it (less a title area).</summary>
    public partial class ItemControl : Control, ISupportInitialize, IItemHost
    {
        internal readonly ToolStrip Strip;
        private bool _dirty = true;
        private int _initCount;

        public ItemControl()
        {
            Items = new SubItemsCollection(null);
            Items.Changed = () => RebuildItems();
            Strip = new ToolStrip
            {
                GripStyle = ToolStripGripStyle.Hidden,
                Dock = DockStyle.None,
                AutoSize = false,
                RenderMode = ToolStripRenderMode.System,
                CanOverflow = true,
            };
            Controls.Add(Strip);
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public SubItemsCollection Items { get; }
        /// <summary>
        /// Style is only stored here and nothing in this stub reads it, so the control always uses
        /// the system renderer set in the constructor. In DotNetBar, Style picks the look the
        /// control is drawn with.
        /// </summary>
        public eDotNetBarStyle Style { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();

        public void BeginInit() { _initCount++; }
        public void EndInit() { if (_initCount > 0) _initCount--; if (_initCount == 0) RebuildItems(); }

        /// <summary>Makes the views of the items anew (after items were added or removed).</summary>
        public void RebuildItems()
        {
            _dirty = true;
            if (_initCount > 0 || !IsHandleCreated) return;
            _dirty = false;
            Strip.SuspendLayout();
            ItemViews.Clear(Strip.Items);
            FillStrip();
            Strip.ResumeLayout(true);
            PerformLayout();
            Invalidate();
        }

        internal virtual void FillStrip() { ItemViews.Fill(Strip.Items, Items, false, this); }

        public void RecalcLayout() { RebuildItems(); }

        /// <summary>The area that the item strip covers.</summary>
        internal virtual Rectangle StripBounds => DisplayRectangle;

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (_dirty) RebuildItems();
        }

        /// <summary>The area that child controls docked to fill get (less the strip or title).</summary>
        internal virtual Rectangle ChildArea => ClientRectangle;

        private readonly System.Collections.Generic.HashSet<Control> _fill = new System.Collections.Generic.HashSet<Control>();

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control == Strip) return;
            e.Control.DockChanged += ChildDockChanged;
            ChildDockChanged(e.Control, EventArgs.Empty);
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            e.Control.DockChanged -= ChildDockChanged;
            _fill.Remove(e.Control);
        }

        /// <summary>A child docked to fill is placed by this control in ChildArea instead.</summary>
        private void ChildDockChanged(object sender, EventArgs e)
        {
            var c = (Control)sender;
            if (c.Dock != DockStyle.Fill) return;
            _fill.Add(c);
            c.Dock = DockStyle.None;
            PerformLayout();
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            Strip.Bounds = StripBounds;
            var area = ChildArea;
            foreach (var c in _fill) if (c.Parent == this) c.Bounds = area;
        }

        protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); Strip.Font = Font; }
        protected override void OnBackColorChanged(EventArgs e) { base.OnBackColorChanged(e); Strip.BackColor = BackColor.A == 255 ? BackColor : SystemColors.Control; }
        protected override void OnForeColorChanged(EventArgs e) { base.OnForeColorChanged(e); Strip.ForeColor = ForeColor; }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            var c = BackgroundStyle.BackColor;
            if (!c.IsEmpty && c.A > 0)
                using (var b = new SolidBrush(c)) e.Graphics.FillRectangle(b, ClientRectangle);
        }

        /// <summary>Finds an item by name among the items and their sub items.</summary>

        internal static BaseItem FindItem(SubItemsCollection items, string name)
        {
            foreach (BaseItem i in items)
            {
                if (i.Name == name) return i;
                var f = FindItem(i.SubItems, name);
                if (f != null) return f;
            }
            return null;
        }
    }

    /// <summary>A toolbar, status bar, or dock bar whose DockContainerItems are shown as tabs.</summary>
    public partial class Bar : ItemControl
    {
        private DockContainerItem _selected;
        private eLayoutType _layout;
        private bool _autoHide;

        public Bar() { }
        public Bar(string barCaption) { Text = barCaption; }

        public event EventHandler AutoHideChanged;
        public event BarStateChangedEventHandler BarStateChanged;
        public event AutoHideDisplayEventHandler AutoHideDisplay;

        public eBarType BarType { get; set; }
        public eLayoutType LayoutType { get => _layout; set { _layout = value; RebuildItems(); } }
        /// <summary>
        /// CanHide, Stretch, AutoSyncBarCaption, CloseSingleTab and GrabHandleStyle are only
        /// stored, and nothing in this stub reads them. In DotNetBar, by contrast, Stretch makes a
        /// toolbar fill its dock line and GrabHandleStyle draws a grip.
        /// </summary>
        public bool CanHide { get; set; }
        public bool Stretch { get; set; }
        public bool AutoSyncBarCaption { get; set; }
        public bool CloseSingleTab { get; set; }
        public eGrabHandleStyle GrabHandleStyle { get; set; }
        public ColorScheme ColorScheme { get; } = new ColorScheme();

        /// <summary>Lays the bar out anew after its items changed.</summary>
        public void RecalcSize() { RebuildItems(); }

        /// <summary>Puts a floating bar back on its dock site (bars never float here).</summary>
        public void ReDock() { Visible = true; RebuildItems(); }

        /// <summary>
        /// Setting AutoHide here only raises AutoHideChanged and BarStateChanged, and, when it is
        /// turned on, AutoHideDisplay with the bar's current bounds. The bar keeps its place and
        /// size, unlike DotNetBar, where an auto-hidden dock bar collapses to a tab along the edge
        /// of its dock site.
        /// </summary>
        public bool AutoHide
        {
            get => _autoHide;
            set
            {
                if (_autoHide == value) return;
                _autoHide = value;
                AutoHideChanged?.Invoke(this, EventArgs.Empty);
                BarStateChanged?.Invoke(this, new BarStateChangedEventArgs(this, value ? eBarStateChange.AutoHideOpen : eBarStateChange.AutoHideClose));
                if (value) AutoHideDisplay?.Invoke(this, new AutoHideDisplayEventArgs(Bounds));
            }
        }

        private bool IsDockContainer
        {
            get
            {
                if (_layout == eLayoutType.DockContainer) return true;
                foreach (BaseItem i in Items) if (i is DockContainerItem) return true;
                return false;
            }
        }

        /// <summary>The dock container item whose control is shown.</summary>
        public DockContainerItem SelectedDockContainerItem
        {
            get
            {
                if (_selected != null && Items.Contains(_selected)) return _selected;
                foreach (BaseItem i in Items) if (i is DockContainerItem d && d.Visible) return d;
                return null;
            }
            set
            {
                if (_selected == value) return;
                _selected = value;
                ShowSelected();
            }
        }

        public int SelectedDockTab
        {
            get { var s = SelectedDockContainerItem; return s == null ? -1 : Items.IndexOf(s); }
            set { if (value >= 0 && value < Items.Count) SelectedDockContainerItem = Items[value] as DockContainerItem; }
        }

        internal override void FillStrip()
        {
            if (!IsDockContainer) { base.FillStrip(); return; }
            foreach (BaseItem i in Items)
            {
                i.HostControl = this;
                if (i is DockContainerItem d)
                {
                    var v = d.CreateTabView();
                    v.Click += (s, e) => SelectedDockContainerItem = d;
                    Strip.Items.Add(v);
                }
            }
            ShowSelected();
        }

        private void ShowSelected()
        {
            var sel = SelectedDockContainerItem;
            foreach (BaseItem i in Items)
            {
                if (!(i is DockContainerItem d)) continue;
                if (d.Control != null)
                {
                    if (d.Control.Parent != this) Controls.Add(d.Control);
                    d.Control.Dock = DockStyle.Fill;
                    d.Control.Visible = d == sel;
                }
                foreach (var v in d.Views) if (v is ToolStripButton b) b.Checked = d == sel;
            }
            PerformLayout();
        }

        /// <summary>The tab strip of a dock bar stands at the bottom when more than one tab is there.</summary>
        private int TabStripHeight
        {
            get
            {
                if (!IsDockContainer) return 0;
                int n = 0;
                foreach (BaseItem i in Items) if (i is DockContainerItem && i.Visible) n++;
                return n > 1 ? 25 : 0;
            }
        }

        internal override Rectangle StripBounds
        {
            get
            {
                if (!IsDockContainer) return ClientRectangle;
                int h = TabStripHeight;
                return new Rectangle(0, ClientSize.Height - h, ClientSize.Width, h);
            }
        }

        internal override Rectangle ChildArea => new Rectangle(0, 0, ClientSize.Width, Math.Max(0, ClientSize.Height - TabStripHeight));

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            Strip.Visible = !IsDockContainer || TabStripHeight > 0;
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != Strip && IsHandleCreated) ShowSelected();
        }
    }

    public enum eBarStateChange { AutoHideOpen, AutoHideClose }

    public delegate void BarStateChangedEventHandler(object sender, BarStateChangedEventArgs e);
    public delegate void AutoHideDisplayEventHandler(object sender, AutoHideDisplayEventArgs e);

    public class BarStateChangedEventArgs : EventArgs
    {
        public BarStateChangedEventArgs(Bar bar, eBarStateChange change) { Bar = bar; ChangeType = change; }
        public Bar Bar { get; }
        public eBarStateChange ChangeType { get; }
    }

    public class AutoHideDisplayEventArgs : EventArgs
    {
        public AutoHideDisplayEventArgs(Rectangle displayRectangle) { DisplayRectangle = displayRectangle; }
        public Rectangle DisplayRectangle { get; set; }
    }

    /// <summary>A group of buttons on a ribbon panel with its title below.</summary>
    public partial class RibbonBar : ItemControl
    {
        private bool _titleVisible = true;

        private bool _shown = true;

        public RibbonBar()
        {
            Strip.ImageScalingSize = new Size(32, 32);
            Strip.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow;
            // On a ribbon panel the bar is as wide as its items: the panel lays it out anew when they change.
            Strip.Layout += (s, e) => { if (Parent is RibbonPanel p && ContentWidth() != Width) p.PerformLayout(); };
        }

        /// <summary>Whether the bar itself is set visible (whatever its parent).</summary>
        internal bool Shown => _shown;

        protected override void SetVisibleCore(bool value) { _shown = value; base.SetVisibleCore(value); }

        /// <summary>The width that shows all its items and its title; a bar whose items are not yet made, or that holds controls, keeps its width.</summary>
        internal int ContentWidth()
        {
            if (Controls.Count > 1 || (Strip.Items.Count == 0 && Items.Count > 0)) return Width;
            int w = Strip.Padding.Horizontal + 4;
            foreach (ToolStripItem i in Strip.Items)
                if (i.Available) w += i.GetPreferredSize(Size.Empty).Width + i.Margin.Horizontal;
            if (TitleHeight > 0) w = Math.Max(w, TextRenderer.MeasureText(Text, Font).Width + 8);
            return w;
        }


        public bool TitleVisible { get => _titleVisible; set { _titleVisible = value; PerformLayout(); Invalidate(); } }
        /// <summary>
        /// Of TitleStyle, only TextColor is read (in OnPaint); TitleStyleMouseOver,
        /// BackgroundMouseOverStyle and the other title settings change nothing in this stub.
        /// DotNetBar draws the title and the hover states with them.
        /// </summary>
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyleMouseOver { get; } = new ElementStyle();
        public ElementStyle BackgroundMouseOverStyle { get; } = new ElementStyle();
        /// <summary>
        /// AutoOverflowEnabled is only stored. In DotNetBar it lets a ribbon bar that lacks room
        /// collapse into a single button; here the strip overflows through its own CanOverflow
        /// instead.
        /// </summary>
        public bool AutoOverflowEnabled { get; set; }
        public bool ContainerControlProcessDialogKey { get; set; }
        public bool DragDropSupport { get; set; }
        public int ResizeOrderIndex { get; set; }
        public eOrientation LayoutOrientation { get; set; }

        private int TitleHeight => _titleVisible && !string.IsNullOrEmpty(Text) ? Font.Height + 4 : 0;

        internal override Rectangle StripBounds => new Rectangle(0, 0, ClientSize.Width, Math.Max(0, ClientSize.Height - TitleHeight));

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); PerformLayout(); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int h = TitleHeight;
            if (h > 0)
            {
                var r = new Rectangle(0, ClientSize.Height - h, ClientSize.Width, h);
                var tc = TitleStyle.TextColor.IsEmpty ? ForeColor : TitleStyle.TextColor;
                TextRenderer.DrawText(e.Graphics, Text, Font, r, tc, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
            using (var p = new Pen(SystemColors.ControlDark))
                e.Graphics.DrawLine(p, ClientSize.Width - 1, 2, ClientSize.Width - 1, ClientSize.Height - 3);
        }
    }

    /// <summary>A panel of items (a list of buttons or labels, across or down).</summary>
    public partial class ItemPanel : ItemControl
    {
        private eOrientation _orientation;

        public ItemPanel() { Strip.LayoutStyle = ToolStripLayoutStyle.Flow; Strip.AutoScroll = false; }

        public eOrientation LayoutOrientation
        {
            get => _orientation;
            set { _orientation = value; Strip.LayoutStyle = value == eOrientation.Vertical ? ToolStripLayoutStyle.VerticalStackWithOverflow : ToolStripLayoutStyle.Flow; }
        }

        public bool MultiLine { get; set; }
        public bool DragDropSupport { get; set; }
        public bool ContainerControlProcessDialogKey { get; set; }
        /// <summary>
        /// MultiLine and AutoScroll are only stored, and the constructor turns the strip's own
        /// scrolling off. So, unlike DotNetBar's ItemPanel with AutoScroll set, items beyond the
        /// panel's area are not scrolled into view.
        /// </summary>
        public bool AutoScroll { get; set; }
    }

    namespace Metro
    {
        /// <summary>A status bar along the bottom of a form.</summary>
        public partial class MetroStatusBar : ItemControl
        {
            public MetroStatusBar() { Dock = DockStyle.Bottom; Height = 22; }
            public bool ContainerControlProcessDialogKey { get; set; }
            public bool DragDropSupport { get; set; }
            /// <summary>
            /// ItemSpacing is only stored, and the strip's default item margins set the gaps
            /// between items, unlike DotNetBar, where it sets the space between status bar items.
            /// </summary>
            public int ItemSpacing { get; set; }
        }
    }
}
