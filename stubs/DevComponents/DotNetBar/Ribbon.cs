// Stand-in for the DevComponents UI library: the ribbon (RibbonControl with its tabs, tab groups and
// panels) and the merge container that moves a form's ribbon bars into the main ribbon.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A tab of the ribbon; its Panel holds the ribbon bars.</summary>
    public partial class RibbonTabItem : ButtonItem
    {
        private RibbonPanel _panel;

        public RibbonTabItem() { }
        public RibbonTabItem(string sName) : base(sName) { }
        public RibbonTabItem(string sName, string itemText) : base(sName, itemText) { }

        public RibbonPanel Panel
        {
            get => _panel;
            set { _panel = value; if (value != null) value.RibbonTabItem = this; }
        }

        public RibbonTabItemGroup Group { get; set; }
        public eRibbonTabColor ColorTable { get; set; }
        public RibbonControl RibbonControl => ContainerControl as RibbonControl;

        /// <summary>Makes this the selected tab of its ribbon.</summary>
        public void Select() { var r = RibbonControl; if (r != null) r.SelectedRibbonTabItem = this; else Checked = true; }

        protected override void OnClick()
        {
            Select();
            base.OnClick();
        }

        internal override ToolStripItem CreateView(bool inMenu)
        {
            if (inMenu) return base.CreateView(true);
            var v = new ToolStripButton { Padding = new Padding(8, 0, 8, 0) };
            v.Click += (s, e) => PerformViewClick();
            Bind(v);
            return v;
        }
    }

    public enum eRibbonTabColor { Default }

    /// <summary>A group of ribbon tabs (a title shared by several tabs).</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class RibbonTabItemGroup : Component
    {
        public string Name { get; set; }
        public string GroupTitle { get; set; }
        public Color Color { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
    }

    /// <summary>The tab groups of a ribbon, found by index or name.</summary>
    public class RibbonTabItemGroupCollection : CollectionBase
    {
        private readonly RibbonControl _owner;
        internal RibbonTabItemGroupCollection(RibbonControl owner) { _owner = owner; }

        public RibbonTabItemGroup this[int index] => (RibbonTabItemGroup)List[index];

        public RibbonTabItemGroup this[string name]
        {
            get
            {
                foreach (RibbonTabItemGroup g in List) if (string.Equals(g.Name, name, StringComparison.Ordinal)) return g;
                return null;
            }
        }

        public int Add(RibbonTabItemGroup group) { return List.Add(group); }
        public void AddRange(RibbonTabItemGroup[] groups) { foreach (var g in groups) Add(g); }
        public void Remove(RibbonTabItemGroup group) { List.Remove(group); }
        public bool Contains(RibbonTabItemGroup group) => List.Contains(group);
    }

    /// <summary>Texts of the ribbon's own menus (kept, not shown).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class RibbonLocalization
    {
        public string MaximizeRibbonText { get; set; }
        public string MinimizeRibbonText { get; set; }
        public string QatAddItemText { get; set; }
        public string QatCustomizeMenuLabel { get; set; }
        public string QatCustomizeText { get; set; }
        public string QatDialogAddButton { get; set; }
        public string QatDialogCancelButton { get; set; }
        public string QatDialogCaption { get; set; }
        public string QatDialogCategoriesLabel { get; set; }
        public string QatDialogOkButton { get; set; }
        public string QatDialogPlacementCheckbox { get; set; }
        public string QatDialogRemoveButton { get; set; }
        public string QatPlaceAboveRibbonText { get; set; }
        public string QatPlaceBelowRibbonText { get; set; }
        public string QatRemoveItemText { get; set; }
    }

    /// <summary>The ribbon: a strip of tabs and items on top, the selected tab's panel below.</summary>
    public partial class RibbonControl : ItemControl
    {
        private const int StripHeight = 30;
        private RibbonTabItem _selected;
        private bool _expanded = true;

        public RibbonControl()
        {
            TabGroups = new RibbonTabItemGroupCollection(this);
            Strip.Padding = new Padding(2, 2, 2, 0);
            Dock = DockStyle.Top;
        }

        public event EventHandler SelectedRibbonTabChanged;
        public event EventHandler ExpandedChanged;

        public RibbonTabItemGroupCollection TabGroups { get; }
        public RibbonLocalization SystemText { get; } = new RibbonLocalization();
        public bool CanCustomize { get; set; }
        public bool MdiSystemItemVisible { get; set; }
        public int TabGroupHeight { get; set; }
        public Font KeyTipsFont { get; set; }

        public bool Expanded
        {
            get => _expanded;
            set
            {
                if (_expanded == value) return;
                _expanded = value;
                ShowSelectedPanel();
                ExpandedChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>The selected tab; selecting shows its panel.</summary>
        public RibbonTabItem SelectedRibbonTabItem
        {
            get
            {
                if (_selected == null || !Items.Contains(_selected)) SelectFirstVisibleRibbonTab(false);
                return _selected;
            }
            set
            {
                if (_selected == value) return;
                _selected = value;
                ShowSelectedPanel();
                SelectedRibbonTabChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public void SelectFirstVisibleRibbonTab() { SelectFirstVisibleRibbonTab(true); }

        private void SelectFirstVisibleRibbonTab(bool raise)
        {
            var t = raise ? FirstVisibleTab(false) : FirstVisibleTab(true);
            if (t == null) return;
            if (raise) SelectedRibbonTabItem = t;
            else { _selected = t; ShowSelectedPanel(); }
        }

        /// <summary>The first visible tab; with checkedFirst, the visible tab checked in the designer before it.</summary>
        private RibbonTabItem FirstVisibleTab(bool checkedFirst)
        {
            RibbonTabItem first = null;
            foreach (BaseItem i in Items)
                if (i is RibbonTabItem t && t.Visible)
                {
                    if (!checkedFirst || t.Checked) return t;
                    if (first == null) first = t;
                }
            return first;
        }

        /// <summary>Creates a tab with an empty panel and adds it to the ribbon's items.</summary>
        public RibbonTabItem CreateRibbonTab(string text, string name) { return CreateRibbonTab(text, name, -1); }

        public RibbonTabItem CreateRibbonTab(string text, string name, int insertPosition)
        {
            var panel = new RibbonPanel { Name = name + "Panel", Dock = DockStyle.Fill, Visible = false };
            var tab = new RibbonTabItem(name, text) { Panel = panel };
            Controls.Add(panel);
            if (insertPosition >= 0 && insertPosition <= Items.Count) Items.Insert(insertPosition, tab);
            else Items.Add(tab);
            return tab;
        }

        internal override Rectangle StripBounds => new Rectangle(0, 0, ClientSize.Width, StripHeight);
        internal override Rectangle ChildArea => new Rectangle(0, StripHeight, ClientSize.Width, Math.Max(0, ClientSize.Height - StripHeight));

        internal override void FillStrip()
        {
            base.FillStrip();
            ShowSelectedPanel();
        }

        private void ShowSelectedPanel()
        {
            if (_selected == null || !Items.Contains(_selected)) _selected = FirstVisibleTab(true);
            foreach (BaseItem i in Items)
            {
                if (!(i is RibbonTabItem t)) continue;
                bool sel = t == _selected;
                if (t.Checked != sel) t.Checked = sel;
                if (t.Panel != null)
                {
                    if (t.Panel.Parent != this) Controls.Add(t.Panel);
                    t.Panel.Visible = sel && _expanded;
                    if (sel) t.Panel.BringToFront();
                }
            }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is RibbonPanel p && p.RibbonTabItem != _selected) p.Visible = false;
        }
    }

    /// <summary>The panel of a ribbon tab.</summary>
    public partial class RibbonPanel : PanelControl
    {
        public RibbonTabItem RibbonTabItem { get; internal set; }

        /// <summary>
        /// Lays the ribbon bars out side by side as docked to the left (the last in the controls first),
        /// each as wide as its items and as high as the panel.
        /// </summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            var area = DisplayRectangle;
            int x = area.Left;
            for (int i = Controls.Count - 1; i >= 0; i--)
            {
                if (!(Controls[i] is RibbonBar b) || !b.Shown) continue;
                var r = new Rectangle(x, area.Top, b.ContentWidth(), area.Height);
                if (b.Bounds != r) b.Bounds = r;
                x += r.Width;
            }
        }
    }

    /// <summary>Holds a form's ribbon bars; merging moves them onto a tab of the main ribbon and back.</summary>
    public partial class RibbonBarMergeContainer : RibbonPanel
    {
        private readonly List<Control> _merged = new List<Control>();
        private RibbonTabItem _mergedTab;
        private bool _createdTab;

        public string MergeIntoRibbonTabItemName { get; set; }
        public string MergeRibbonGroupName { get; set; }
        public int MergeRibbonTabItemIndex { get; set; }
        public string RibbonTabText { get; set; }
        public new RibbonTabItem RibbonTabItem => _mergedTab;

        /// <summary>Moves the ribbon bars onto the named tab of the ribbon (a new tab when none has that name).</summary>
        public void MergeRibbonBars(RibbonControl ribbon)
        {
            if (ribbon == null || _mergedTab != null) return;
            bool named = !string.IsNullOrEmpty(MergeIntoRibbonTabItemName);
            var tab = named ? ribbon.Items[MergeIntoRibbonTabItemName] as RibbonTabItem : null;
            if (tab == null)
            {
                tab = ribbon.CreateRibbonTab(string.IsNullOrEmpty(RibbonTabText) ? Text : RibbonTabText, named ? MergeIntoRibbonTabItemName : Name);
                _createdTab = true;
            }
            _mergedTab = tab;
            _merged.Clear();
            // The bars keep their order (the last in the controls stands left) and follow the tab's own bars.
            var bars = new List<Control>();
            foreach (Control c in Controls) bars.Insert(0, c);
            foreach (var c in bars)
            {
                _merged.Add(c);
                tab.Panel.Controls.Add(c);
                c.BringToFront();
            }
            tab.Visible = true;
        }

        /// <summary>Takes the merged ribbon bars back from the ribbon.</summary>
        public void RemoveMergedRibbonBars(RibbonControl ribbon)
        {
            if (_mergedTab == null) return;
            for (int i = _merged.Count - 1; i >= 0; i--) Controls.Add(_merged[i]);
            _merged.Clear();
            if (_createdTab && ribbon != null)
            {
                ribbon.Items.Remove(_mergedTab);
                ribbon.Controls.Remove(_mergedTab.Panel);
            }
            else if (_mergedTab.Panel != null && _mergedTab.Panel.Controls.Count == 0) _mergedTab.Visible = false;
            _mergedTab = null;
            _createdTab = false;
        }
    }

    namespace Ribbon
    {
        /// <summary>The client area of a ribbon form.</summary>
        public partial class RibbonClientPanel : PanelControl { }
    }
}
