// Stand-in for the DevComponents UI library: docking (DotNetBarManager, DockSite, the document
// containers that give a dock site its bars and sizes, DockContainerItem).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A tab of a dock bar: its Control is shown when the tab is selected.</summary>
    public partial class DockContainerItem : ImageItem
    {
        private Control _control;

        public DockContainerItem() { }
        public DockContainerItem(string sName) : base(sName) { }
        public DockContainerItem(string sName, string itemText) : base(sName, itemText) { }

        public Control Control
        {
            get => _control;
            set
            {
                _control = value;
                if (value is PanelDockContainer p) p.DockContainerItem = this;
                ContainerHost()?.RebuildItems();
            }
        }

        public event EventHandler MouseEnter;
        public Size MinimumSize { get; set; }

        internal ToolStripItem CreateTabView()
        {
            var v = new ToolStripButton();
            v.MouseEnter += (s, e) => MouseEnter?.Invoke(this, e);
            Bind(v);
            return v;
        }
    }

    /// <summary>Keeps the dock sites of a form (each placed along its side).</summary>
    public partial class DotNetBarManager : Component
    {
        private DockSite _bottom, _left, _right, _top, _tbottom, _tleft, _tright, _ttop;

        public DotNetBarManager() { }
        public DotNetBarManager(IContainer container) : this() { container?.Add(this); }

        /// <summary>
        /// AutoDispatchShortcuts, EnableFullSizeDock, Style and UseGlobalColorScheme are only
        /// stored in this stub and nothing reads them, whereas the library's manager acts on them,
        /// for example by dispatching the listed shortcuts.
        /// </summary>
        public List<eShortcut> AutoDispatchShortcuts { get; } = new List<eShortcut>();
        public ColorScheme ColorScheme { get; } = new ColorScheme();
        public bool EnableFullSizeDock { get; set; }
        public Form ParentForm { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool UseGlobalColorScheme { get; set; }

        public DockSite BottomDockSite { get => _bottom; set => _bottom = Place(value, DockStyle.Bottom); }
        public DockSite LeftDockSite { get => _left; set => _left = Place(value, DockStyle.Left); }
        public DockSite RightDockSite { get => _right; set => _right = Place(value, DockStyle.Right); }
        public DockSite TopDockSite { get => _top; set => _top = Place(value, DockStyle.Top); }
        public DockSite ToolbarBottomDockSite { get => _tbottom; set => _tbottom = Place(value, DockStyle.Bottom); }
        public DockSite ToolbarLeftDockSite { get => _tleft; set => _tleft = Place(value, DockStyle.Left); }
        public DockSite ToolbarRightDockSite { get => _tright; set => _tright = Place(value, DockStyle.Right); }
        public DockSite ToolbarTopDockSite { get => _ttop; set => _ttop = Place(value, DockStyle.Top); }

        private static DockSite Place(DockSite site, DockStyle side)
        {
            if (site != null && site.Dock == DockStyle.None) site.Dock = side;
            return site;
        }

        public Bar[] Bars
        {
            get
            {
                var list = new List<Bar>();
                foreach (var s in new[] { _bottom, _left, _right, _top, _tbottom, _tleft, _tright, _ttop })
                    if (s != null) foreach (Control c in s.Controls) if (c is Bar b) list.Add(b);
                return list.ToArray();
            }
        }
    }

    /// <summary>Colours of the Office colour scheme (kept, not drawn).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class ColorScheme
    {
        public Color BarCaptionBackground { get; set; }
        public Color BarCaptionBackground2 { get; set; }
    }

    /// <summary>A side of a form that holds dock bars.</summary>
    public partial class DockSite : Control
    {
        private DocumentDockContainer _doc;

        public DockSite() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }

        /// <summary>
        /// BackColor2 and BackColorGradientAngle are kept but never drawn here, while the library
        /// paints the site with that gradient.
        /// </summary>
        public Color BackColor2 { get; set; }
        public int BackColorGradientAngle { get; set; }

        /// <summary>The bars of the site with their sizes; the site takes the first bar's size across.</summary>
        public DocumentDockContainer DocumentDockContainer
        {
            get => _doc;
            set
            {
                _doc = value;
                var first = value?.FirstBar;
                if (first == null) return;
                if (Dock == DockStyle.Left || Dock == DockStyle.Right) { if (Width < 10) Width = first.Size.Width; }
                else if (Dock == DockStyle.Top || Dock == DockStyle.Bottom) { if (Height < 10) Height = first.Size.Height; }
            }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is Bar b) b.Dock = DockStyle.Fill;
        }

        protected override void OnDockChanged(EventArgs e) { base.OnDockChanged(e); DocumentDockContainer = _doc; }
    }

    /// <summary>An entry of a dock site's layout.</summary>
    public abstract partial class DocumentBaseContainer
    {
        public Size Size { get; set; }
    }

    /// <summary>A bar with its size in a dock site's layout.</summary>
    public partial class DocumentBarContainer : DocumentBaseContainer
    {
        public DocumentBarContainer() { }
        public DocumentBarContainer(Bar bar) { Bar = bar; }
        public DocumentBarContainer(Bar bar, int width, int height) { Bar = bar; Size = new Size(width, height); }
        public Bar Bar { get; set; }
    }

    /// <summary>The layout of a dock site: containers across or down.</summary>
    public partial class DocumentDockContainer : DocumentBaseContainer
    {
        public DocumentDockContainer() { }
        public DocumentDockContainer(DocumentBaseContainer[] documents, eOrientation orientation)
        {
            Documents.AddRange(documents);
            Orientation = orientation;
        }

        public List<DocumentBaseContainer> Documents { get; } = new List<DocumentBaseContainer>();
        public eOrientation Orientation { get; set; }

        internal DocumentBarContainer FirstBar
        {
            get
            {
                foreach (var d in Documents)
                {
                    if (d is DocumentBarContainer b) return b;
                    if (d is DocumentDockContainer c && c.FirstBar != null) return c.FirstBar;
                }
                return null;
            }
        }
    }
}
