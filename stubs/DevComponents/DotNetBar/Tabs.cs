// Stand-in for the DevComponents UI library: tab controls (TabControl with TabItem/TabControlPanel,
// TabStrip that can list the MDI children of a form, SuperTabControl with SuperTabItem/SuperTabControlPanel).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>Draws a row of tabs and reports clicks on them.</summary>
    internal sealed class TabHeader : Control
    {
        public Func<IList<string>> Texts;
        public Func<int> Selected;
        public Action<int> Clicked;
        public Font SelectedFont;
        private readonly List<Rectangle> _rects = new List<Rectangle>();

        public TabHeader()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true);
            Height = 25;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            _rects.Clear();
            var texts = Texts?.Invoke() ?? new List<string>();
            int sel = Selected?.Invoke() ?? -1, x = 2;
            for (int i = 0; i < texts.Count; i++)
            {
                var f = i == sel && SelectedFont != null ? SelectedFont : Font;
                int w = TextRenderer.MeasureText(texts[i] ?? "", f).Width + 16;
                var r = new Rectangle(x, i == sel ? 1 : 3, w, Height - (i == sel ? 1 : 3));
                _rects.Add(r);
                using (var b = new SolidBrush(i == sel ? SystemColors.Window : SystemColors.Control)) e.Graphics.FillRectangle(b, r);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                TextRenderer.DrawText(e.Graphics, texts[i], f, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
                x += w + 1;
            }
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            for (int i = 0; i < _rects.Count; i++) if (_rects[i].Contains(e.Location)) { Clicked?.Invoke(i); return; }
        }
    }

    /// <summary>A tab of a TabControl or TabStrip.</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class TabItem : Component
    {
        private string _text = "";
        private bool _visible = true;

        public TabItem() { }
        public TabItem(IContainer container) : this() { container?.Add(this); }

        public event EventHandler Click;

        public string Name { get; set; }
        public object Tag { get; set; }
        /// <summary>
        /// Neither is shown here. The header draws only each visible tab's text, while the library
        /// also draws the image and shows the tooltip on hover.
        /// </summary>
        public Image Image { get; set; }
        public string Tooltip { get; set; }
        public Control AttachedControl { get; set; }
        internal Control Owner;

        public string Text { get => _text; set { _text = value ?? ""; Owner?.Invalidate(true); } }
        public bool Visible { get => _visible; set { _visible = value; Owner?.Invalidate(true); } }

        internal void RaiseClick() { Click?.Invoke(this, EventArgs.Empty); }
    }

    /// <summary>The tabs of a TabControl or TabStrip.</summary>
    public class TabsCollection : CollectionBase
    {
        private readonly Control _owner;
        internal Action Changed;
        internal TabsCollection(Control owner) { _owner = owner; }

        public TabItem this[int index] => (TabItem)List[index];
        public TabItem this[string name] { get { foreach (TabItem t in List) if (t.Name == name) return t; return null; } }
        public int Add(TabItem tab) { return List.Add(tab); }
        public void AddRange(TabItem[] tabs) { foreach (var t in tabs) List.Add(t); }
        public void Remove(TabItem tab) { List.Remove(tab); }
        public bool Contains(TabItem tab) => List.Contains(tab);
        public int IndexOf(TabItem tab) => List.IndexOf(tab);

        protected override void OnInsertComplete(int index, object value) { ((TabItem)value).Owner = _owner; Changed?.Invoke(); }
        protected override void OnRemoveComplete(int index, object value) { Changed?.Invoke(); }
        protected override void OnClearComplete() { Changed?.Invoke(); }
    }

    public delegate void TabStripTabChangedEventHandler(object sender, TabStripTabChangedEventArgs e);
    public delegate void TabStripTabChangingEventHandler(object sender, TabStripTabChangingEventArgs e);

    public class TabStripTabChangedEventArgs : EventArgs
    {
        public TabStripTabChangedEventArgs(TabItem oldTab, TabItem newTab, eEventSource source) { OldTab = oldTab; NewTab = newTab; EventSource = source; }
        public TabItem OldTab { get; }
        public TabItem NewTab { get; }
        public eEventSource EventSource { get; }
    }

    public class TabStripTabChangingEventArgs : TabStripTabChangedEventArgs
    {
        public TabStripTabChangingEventArgs(TabItem oldTab, TabItem newTab, eEventSource source) : base(oldTab, newTab, source) { }
        public bool Cancel { get; set; }
    }

    /// <summary>A row of tabs; each tab's AttachedControl is shown when it is selected. With an MdiForm it lists the form's MDI children.</summary>
    public partial class TabStrip : Control
    {
        private TabItem _selected;
        private Form _mdiForm;
        internal readonly TabHeader Header = new TabHeader();

        public TabStrip()
        {
            Tabs = new TabsCollection(this);
            Tabs.Changed = () => { if (_selected != null && !Tabs.Contains(_selected)) _selected = null; Header.Invalidate(); };
            Header.Dock = DockStyle.Fill;
            Header.Texts = () => { var l = new List<string>(); foreach (TabItem t in Tabs) if (t.Visible) l.Add(t.Text); return l; };
            Header.Selected = () => VisibleIndexOf(SelectedTab);
            Header.Clicked = i => { var t = VisibleTab(i); if (t != null) { SetSelected(t, eEventSource.Mouse); t.RaiseClick(); } };
            Controls.Add(Header);
            Height = 26;
        }

        public event TabStripTabChangedEventHandler SelectedTabChanged;
        public event TabStripTabChangingEventHandler SelectedTabChanging;

        public TabsCollection Tabs { get; }
        public bool AutoSelectAttachedControl { get; set; } = true;
        public bool CanReorderTabs { get; set; }
        /// <summary>
        /// These flags are stored only. This strip draws no close buttons and does not let tabs be
        /// dragged into a new order, though the library's tab strip does both when they are set.
        /// </summary>
        public bool CloseButtonOnTabsVisible { get; set; }
        public bool CloseButtonVisible { get; set; }
        public bool MdiAutoHide { get; set; }
        public bool MdiTabbedDocuments { get; set; }
        public bool ShowMdiChildIcon { get; set; }
        public eTabStripStyle Style { get; set; }
        /// <summary>
        /// Ignored here. The header always fills the strip and lays its tabs left to right along
        /// the top, while the library places them on the side this setting names.
        /// </summary>
        public eTabStripAlignment TabAlignment { get; set; }
        public Cursor TabDragCursor { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }
        public Font SelectedTabFont { get => Header.SelectedFont; set { Header.SelectedFont = value; Header.Invalidate(); } }

        public TabItem SelectedTab { get => _selected; set => SetSelected(value, eEventSource.Code); }

        public int SelectedTabIndex
        {
            get => _selected == null ? -1 : Tabs.IndexOf(_selected);
            set { if (value >= 0 && value < Tabs.Count) SelectedTab = Tabs[value]; }
        }

        /// <summary>The form whose MDI children get a tab each; selecting a tab activates its child.</summary>
        public Form MdiForm
        {
            get => _mdiForm;
            set
            {
                if (_mdiForm != null) _mdiForm.MdiChildActivate -= OnMdiChildActivate;
                _mdiForm = value;
                if (value != null) value.MdiChildActivate += OnMdiChildActivate;
            }
        }

        private void OnMdiChildActivate(object sender, EventArgs e)
        {
            if (!MdiTabbedDocuments || _mdiForm == null) return;
            foreach (TabItem t in new ArrayList(Tabs))
                if (t.AttachedControl is Form f && (f.IsDisposed || !Array.Exists(_mdiForm.MdiChildren, c => c == f))) Tabs.Remove(t);
            foreach (var child in _mdiForm.MdiChildren)
            {
                TabItem found = null;
                foreach (TabItem t in Tabs) if (t.AttachedControl == child) found = t;
                if (found == null)
                {
                    found = new TabItem { Text = child.Text, AttachedControl = child };
                    child.TextChanged += (s, a) => found.Text = child.Text;
                    child.FormClosed += (s, a) => { Tabs.Remove(found); Header.Invalidate(); };
                    Tabs.Add(found);
                }
            }
            var active = _mdiForm.ActiveMdiChild;
            foreach (TabItem t in Tabs) if (t.AttachedControl == active && t != _selected) SetSelected(t, eEventSource.Code);
            Header.Invalidate();
        }

        internal void SetSelected(TabItem tab, eEventSource source)
        {
            if (tab == _selected) return;
            var changing = new TabStripTabChangingEventArgs(_selected, tab, source);
            SelectedTabChanging?.Invoke(this, changing);
            if (changing.Cancel) return;
            var old = _selected;
            _selected = tab;
            if (AutoSelectAttachedControl)
            {
                if (tab?.AttachedControl is Form f) { if (f.IsMdiChild) f.Activate(); }
                else foreach (TabItem t in Tabs) if (t.AttachedControl != null) t.AttachedControl.Visible = t == tab;
            }
            Header.Invalidate();
            SelectedTabChanged?.Invoke(this, new TabStripTabChangedEventArgs(old, tab, source));
        }

        private int VisibleIndexOf(TabItem tab)
        {
            int i = 0;
            foreach (TabItem t in Tabs) { if (!t.Visible) continue; if (t == tab) return i; i++; }
            return -1;
        }

        private TabItem VisibleTab(int index)
        {
            int i = 0;
            foreach (TabItem t in Tabs) { if (!t.Visible) continue; if (i == index) return t; i++; }
            return null;
        }
    }

    /// <summary>Tabs along the top with their panels below.</summary>
    public partial class TabControl : Control, ISupportInitialize
    {
        private readonly TabStrip _strip = new TabStrip { Dock = DockStyle.Top };

        public TabControl()
        {
            _strip.SelectedTabChanged += (s, e) => { ShowPanel(); SelectedTabChanged?.Invoke(this, e); };
            _strip.SelectedTabChanging += (s, e) => SelectedTabChanging?.Invoke(this, e);
            _strip.Tabs.Changed = () => { _strip.Header.Invalidate(); if (_strip.SelectedTab == null && _strip.Tabs.Count > 0) _strip.SelectedTab = _strip.Tabs[0]; ShowPanel(); };
            Controls.Add(_strip);
        }

        public event TabStripTabChangedEventHandler SelectedTabChanged;
        public event TabStripTabChangingEventHandler SelectedTabChanging;

        public TabsCollection Tabs => _strip.Tabs;
        public TabItem SelectedTab { get => _strip.SelectedTab; set => _strip.SelectedTab = value; }
        public int SelectedTabIndex { get => _strip.SelectedTabIndex; set => _strip.SelectedTabIndex = value; }
        public Font SelectedTabFont { get => _strip.SelectedTabFont; set => _strip.SelectedTabFont = value; }
        /// <summary>
        /// As with the strip itself, these settings are kept but never change how the tabs are
        /// drawn or handled.
        /// </summary>
        public bool CanReorderTabs { get; set; }
        public eTabStripStyle Style { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }
        public eTabStripAlignment TabAlignment { get; set; }
        public Color ColorScheme { get; set; }
        public bool CloseButtonVisible { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        public TabItem CreateTab(string text)
        {
            var panel = new TabControlPanel { Dock = DockStyle.Fill };
            var tab = new TabItem { Text = text, AttachedControl = panel };
            panel.TabItem = tab;
            Controls.Add(panel);
            Tabs.Add(tab);
            return tab;
        }

        private void ShowPanel()
        {
            var sel = _strip.SelectedTab;
            foreach (TabItem t in Tabs)
                if (t.AttachedControl != null)
                {
                    if (t.AttachedControl.Parent != this) Controls.Add(t.AttachedControl);
                    t.AttachedControl.Dock = DockStyle.Fill;
                    t.AttachedControl.Visible = t == sel;
                    if (t == sel) t.AttachedControl.BringToFront();
                }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != _strip) { e.Control.Dock = DockStyle.Fill; e.Control.BringToFront(); e.Control.Visible = e.Control is TabControlPanel p && p.TabItem == _strip.SelectedTab; }
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (_strip.SelectedTab == null && Tabs.Count > 0) _strip.SelectedTab = Tabs[0];
            ShowPanel();
        }
    }

    /// <summary>The panel of a TabControl tab.</summary>
    public partial class TabControlPanel : PanelEx
    {
        public TabItem TabItem { get; set; }
    }

    /// <summary>A tab of a SuperTabControl.</summary>
    public partial class SuperTabItem : BaseItem
    {
        private Control _attached;

        public SuperTabItem() { }
        public SuperTabItem(string sName) : base(sName) { }

        public Control AttachedControl
        {
            get => _attached;
            set { _attached = value; if (value is SuperTabControlPanel p) p.TabItem = this; }
        }

        /// <summary>
        /// Not drawn here. The header shows only the text of each visible tab, where the library
        /// also draws the tab's image and its close button.
        /// </summary>
        public Image Image { get; set; }
        public bool CloseButtonVisible { get; set; }
    }

    /// <summary>The panel of a SuperTabControl tab.</summary>
    public partial class SuperTabControlPanel : PanelControl
    {
        public SuperTabItem TabItem { get; set; }
    }

    public class SuperTabStripSelectedTabChangedEventArgs : EventArgs
    {
        public SuperTabStripSelectedTabChangedEventArgs(BaseItem oldValue, BaseItem newValue, eEventSource source) { OldValue = oldValue; NewValue = newValue; EventSource = source; }
        public BaseItem OldValue { get; }
        public BaseItem NewValue { get; }
        public eEventSource EventSource { get; }
    }

    public class SuperTabStripSelectedTabChangingEventArgs : SuperTabStripSelectedTabChangedEventArgs
    {
        public SuperTabStripSelectedTabChangingEventArgs(BaseItem oldValue, BaseItem newValue, eEventSource source) : base(oldValue, newValue, source) { }
        public bool Cancel { get; set; }
    }

    /// <summary>The menu and close boxes of a SuperTabControl (kept, not shown).</summary>
    public partial class SuperTabControlBox : BaseItem
    {
        public BaseItem MenuBox { get; } = new BaseItem("MenuBox");
        public BaseItem CloseBox { get; } = new BaseItem("CloseBox");
    }

    /// <summary>Tabs along a side with the selected tab's panel beside them.</summary>
    public partial class SuperTabControl : Control, ISupportInitialize, IItemHost
    {
        private readonly TabHeader _header = new TabHeader { Dock = DockStyle.Top };
        private SuperTabItem _selected;

        public SuperTabControl()
        {
            Tabs = new SubItemsCollection(null);
            Tabs.Changed = () => RebuildItems();
            _header.Texts = () => { var l = new List<string>(); foreach (var t in VisibleTabs()) l.Add(t.Text); return l; };
            _header.Selected = () => VisibleTabs().IndexOf(_selected);
            _header.Clicked = i => { var v = VisibleTabs(); if (i < v.Count) SetSelected(v[i], eEventSource.Mouse); };
            Controls.Add(_header);
        }

        public event EventHandler<SuperTabStripSelectedTabChangedEventArgs> SelectedTabChanged;
        public event EventHandler<SuperTabStripSelectedTabChangingEventArgs> SelectedTabChanging;

        public SubItemsCollection Tabs { get; }
        /// <summary>
        /// The menu and close boxes are never drawn or clicked here, while the library shows them
        /// at the end of the tab strip.
        /// </summary>
        public SuperTabControlBox ControlBox { get; } = new SuperTabControlBox();
        public bool AutoCloseTabs { get; set; }
        public bool CloseButtonOnTabsAlwaysDisplayed { get; set; }
        public bool CloseButtonOnTabsVisible { get; set; }
        public bool ReorderTabsEnabled { get; set; }
        public Font TabFont { get => _header.Font; set => _header.Font = value; }
        public Rendering.SuperTabColorTable TabStripColor { get; set; }
        public Font SelectedTabFont { get => _header.SelectedFont; set { _header.SelectedFont = value; _header.Invalidate(); } }
        /// <summary>
        /// Stored only. The header is docked to the top whatever the alignment, and the tab style
        /// and colour table do not change how tabs are drawn, unlike in the library's control.
        /// </summary>
        public eTabStripAlignment TabAlignment { get; set; }
        public eSuperTabStyle TabStyle { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }
        public bool TextAlignment { get; set; }

        public SuperTabItem SelectedTab { get => _selected; set => SetSelected(value, eEventSource.Code); }

        public int SelectedTabIndex
        {
            get => _selected == null ? -1 : Tabs.IndexOf(_selected);
            set { if (value >= 0 && value < Tabs.Count) SetSelected(Tabs[value] as SuperTabItem, eEventSource.Code); }
        }

        public void BeginInit() { }
        public void EndInit() { RebuildItems(); }

        /// <summary>Adds a tab with an empty panel.</summary>
        public SuperTabItem CreateTab(string text)
        {
            var panel = new SuperTabControlPanel { Dock = DockStyle.Fill };
            var tab = new SuperTabItem { Text = text, AttachedControl = panel };
            Controls.Add(panel);
            Tabs.Add(tab);
            return tab;
        }

        private List<SuperTabItem> VisibleTabs()
        {
            var l = new List<SuperTabItem>();
            foreach (BaseItem b in Tabs) if (b is SuperTabItem t && t.Visible) l.Add(t);
            return l;
        }

        public void RebuildItems()
        {
            foreach (BaseItem b in Tabs)
            {
                b.HostControl = this;
                b.TextChanged -= TabTextChanged;
                b.TextChanged += TabTextChanged;
            }
            if (_selected == null || !Tabs.Contains(_selected)) { var v = VisibleTabs(); _selected = v.Count > 0 ? v[0] : null; }
            ShowPanel();
        }

        private void TabTextChanged(object sender, EventArgs e) { _header.Invalidate(); }

        private void SetSelected(SuperTabItem tab, eEventSource source)
        {
            if (tab == _selected) return;
            var changing = new SuperTabStripSelectedTabChangingEventArgs(_selected, tab, source);
            SelectedTabChanging?.Invoke(this, changing);
            if (changing.Cancel) return;
            var old = _selected;
            _selected = tab;
            ShowPanel();
            SelectedTabChanged?.Invoke(this, new SuperTabStripSelectedTabChangedEventArgs(old, tab, source));
        }

        private void ShowPanel()
        {
            foreach (BaseItem b in Tabs)
                if (b is SuperTabItem t && t.AttachedControl != null)
                {
                    if (t.AttachedControl.Parent != this) Controls.Add(t.AttachedControl);
                    t.AttachedControl.Dock = DockStyle.Fill;
                    t.AttachedControl.Visible = t == _selected;
                    if (t == _selected) t.AttachedControl.BringToFront();
                }
            _header.Invalidate();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != _header) { e.Control.Dock = DockStyle.Fill; e.Control.BringToFront(); }
        }
    }
}
