// Stand-in for the DevComponents UI library: the tree (AdvTree with Node, Cell, NodeConnector) shown by a
// WinForms TreeView, and ComboTree (a drop-down tree). Nodes keep their own data; the TreeView mirrors them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.AdvTree
{
    /// <summary>A cell of a node (the node's own text is its first cell).</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class Cell : Component
    {
        private string _text = "";
        internal Node Owner;

        public Cell() { }
        public Cell(string text) { _text = text ?? ""; }
        public Cell(string text, ElementStyle style) : this(text) { StyleNormal = style; }

        public string Text { get => _text; set { _text = value ?? ""; Owner?.Changed(); } }
        public string Name { get; set; }
        public object Tag { get; set; }
        public Image Image { get; set; }
        public ElementStyle StyleNormal { get; set; }
        public bool Editable { get; set; } = true;
    }

    /// <summary>The cells of a node.</summary>
    public class CellCollection : CollectionBase
    {
        private readonly Node _owner;
        internal CellCollection(Node owner) { _owner = owner; }
        public Cell this[int index] => (Cell)List[index];
        public int Add(Cell cell) { return List.Add(cell); }
        public void AddRange(Cell[] cells) { foreach (var c in cells) Add(c); }
        protected override void OnInsertComplete(int index, object value) { ((Cell)value).Owner = _owner; _owner.Changed(); }
        protected override void OnRemoveComplete(int index, object value) { _owner.Changed(); }
    }

    /// <summary>The nodes of a tree or of a node.</summary>
    public class NodeCollection : CollectionBase
    {
        private readonly Node _parentNode;
        internal AdvTree Tree;

        internal NodeCollection(Node parentNode, AdvTree tree) { _parentNode = parentNode; Tree = tree; }

        public Node this[int index] => (Node)List[index];
        public Node this[string name] { get { foreach (Node n in List) if (n.Name == name) return n; return null; } }

        public int Add(Node node) { return List.Add(node); }
        public int Add(Node node, eTreeAction action) { return List.Add(node); }
        public void AddRange(Node[] nodes) { foreach (var n in nodes) List.Add(n); }
        public void Insert(int index, Node node) { List.Insert(index, node); }
        public void Remove(Node node) { List.Remove(node); }
        public void Remove(Node node, eTreeAction action) { List.Remove(node); }
        public bool Contains(Node node) => List.Contains(node);
        public int IndexOf(Node node) => List.IndexOf(node);

        /// <summary>Finds the nodes whose Name is the key, searching the child nodes too when asked.</summary>
        public Node[] Find(string key, bool searchAllChildren)
        {
            var found = new List<Node>();
            Find(this, key, searchAllChildren, found);
            return found.ToArray();
        }

        private static void Find(NodeCollection nodes, string key, bool deep, List<Node> found)
        {
            foreach (Node n in nodes)
            {
                if (string.Equals(n.Name, key, StringComparison.OrdinalIgnoreCase)) found.Add(n);
                if (deep) Find(n.Nodes, key, true, found);
            }
        }

        internal TreeNodeCollection ViewNodes => _parentNode != null ? _parentNode.View?.Nodes : Tree?.View.Nodes;

        protected override void OnInsertComplete(int index, object value)
        {
            var n = (Node)value;
            n.Parent = _parentNode;
            n.OwnerCollection = this;
            var vn = ViewNodes;
            if (vn != null) { n.Attach(TreeOf()); vn.Insert(Math.Min(index, vn.Count), n.View); }
        }

        protected override void OnRemoveComplete(int index, object value)
        {
            var n = (Node)value;
            n.Parent = null;
            n.OwnerCollection = null;
            if (n.View != null) { n.View.Remove(); n.Detach(); }
            TreeOf()?.OnNodeRemoved(n);
        }

        protected override void OnClear()
        {
            foreach (Node n in List) { n.Parent = null; n.OwnerCollection = null; n.Detach(); }
            ViewNodes?.Clear();
            TreeOf()?.OnNodeRemoved(null);
        }

        internal AdvTree TreeOf() => _parentNode != null ? _parentNode.TreeControl : Tree;
    }

    /// <summary>A node of the tree.</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class Node : Component
    {
        private bool _expanded, _checked, _visible = true, _enabled = true;
        private Image _image;
        internal TreeNode View;
        internal AdvTree Tree;
        internal NodeCollection OwnerCollection;

        public Node()
        {
            Nodes = new NodeCollection(this, null);
            Cells = new CellCollection(this);
            Cells.Add(new Cell());
        }

        public Node(string text) : this() { Text = text; }
        public Node(string text, ElementStyle style) : this(text) { Style = style; }

        public NodeCollection Nodes { get; }
        public CellCollection Cells { get; }
        public Node Parent { get; internal set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public object DataKey { get; set; }
        public string DataKeyString { get; set; }

        /// <summary>Acts as a click on the node: selects it and raises the tree's NodeClick.</summary>
        public void RaiseClick()
        {
            var t = TreeControl;
            if (t == null) return;
            t.SetSelected(this, eTreeAction.Code);
            t.RaiseNodeClick(this);
        }
        public string Tooltip { get; set; }
        public bool Selectable { get; set; } = true;
        public ElementStyle Style { get; set; }

        public string Text { get => Cells[0].Text; set => Cells[0].Text = value; }
        public Image Image { get => _image; set { _image = value; Changed(); } }
        /// <summary>
        /// Visible is only stored, and Changed does not hide anything, so a node set to false stays
        /// in the TreeView; the real tree leaves nodes whose Visible is false out of its display.
        /// </summary>
        public bool Visible { get => _visible; set { _visible = value; Changed(); } }
        public bool Enabled { get => _enabled; set { _enabled = value; Changed(); } }

        public bool Expanded
        {
            get => _expanded;
            set { _expanded = value; if (View != null) { if (value) View.Expand(); else View.Collapse(); } }
        }

        public bool Checked
        {
            get => _checked;
            set { if (_checked == value) return; _checked = value; if (View != null && View.Checked != value) View.Checked = value; }
        }

        public int Level => Parent == null ? 0 : Parent.Level + 1;
        public bool HasChildNodes => Nodes.Count > 0;
        public AdvTree TreeControl => Parent != null ? Parent.TreeControl : Tree;
        public int Index => OwnerCollection?.IndexOf(this) ?? -1;

        public string FullPath
        {
            get
            {
                var sep = TreeControl?.PathSeparator ?? ";";
                return Parent == null ? Text : Parent.FullPath + sep + Text;
            }
        }

        public void Expand() { Expanded = true; }
        public void ExpandAll() { Expanded = true; foreach (Node n in Nodes) n.ExpandAll(); }
        public void EnsureVisible() { View?.EnsureVisible(); }
        public void Remove() { OwnerCollection?.Remove(this); }

        /// <summary>The text shown for the node: its cells one after another.</summary>
        internal string ViewText
        {
            get
            {
                if (Cells.Count == 1) return Text;
                var parts = new List<string>();
                foreach (Cell c in Cells) parts.Add(c.Text);
                return string.Join("    ", parts);
            }
        }

        internal void Changed()
        {
            if (View == null) return;
            View.Text = ViewText;
            // Of the node's ElementStyle only TextColor is applied here; the real tree draws the
            // node with the rest of the style too, such as its back colors and font.
            View.ForeColor = !_enabled ? SystemColors.GrayText : (Style != null && !Style.TextColor.IsEmpty ? Style.TextColor : Color.Empty);
            View.ToolTipText = Tooltip;
            Tree?.SetImage(this);
        }

        /// <summary>Makes the TreeView node of this node and its children.</summary>
        internal void Attach(AdvTree tree)
        {
            Tree = Parent == null ? tree : null;
            View = new TreeNode { Tag = this };
            Changed();
            View.Checked = _checked;
            foreach (Node n in Nodes) { n.Attach(tree); View.Nodes.Add(n.View); }
            if (_expanded) View.Expand();
            tree?.SetImage(this);
        }

        internal void Detach()
        {
            View = null;
            Tree = null;
            foreach (Node n in Nodes) n.Detach();
        }

        public override string ToString() => Text;
    }

    /// <summary>The lines between nodes (kept, not drawn differently).</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class NodeConnector : Component
    {
        public Color LineColor { get; set; }
        public int LineWidth { get; set; } = 1;
    }

    public class AdvTreeNodeEventArgs : EventArgs
    {
        public AdvTreeNodeEventArgs(eTreeAction action, Node node) { Action = action; Node = node; }
        public eTreeAction Action { get; }
        public Node Node { get; }
    }
    public class AdvTreeCellEventArgs : EventArgs
    {
        public AdvTreeCellEventArgs(eTreeAction action, Cell cell) { Action = action; Cell = cell; }
        public eTreeAction Action { get; }
        public Cell Cell { get; }
    }

    public class TreeNodeMouseEventArgs : MouseEventArgs
    {
        public TreeNodeMouseEventArgs(Node node, MouseButtons button, int clicks, int delta, int x, int y) : base(button, clicks, x, y, delta) { Node = node; }
        public Node Node { get; }
    }

    public delegate void AdvTreeNodeEventHandler(object sender, AdvTreeNodeEventArgs e);
    public delegate void AdvTreeCellEventHandler(object sender, AdvTreeCellEventArgs e);
    public delegate void TreeNodeMouseEventHandler(object sender, TreeNodeMouseEventArgs e);

    /// <summary>The styles of a tree.</summary>
    public class ElementStyleCollection : CollectionBase
    {
        public ElementStyle this[int index] => (ElementStyle)List[index];
        public ElementStyle this[string name] { get { foreach (ElementStyle s in List) if (s.Name == name) return s; return null; } }
        public int Add(ElementStyle style) { return List.Add(style); }
        public void AddRange(ElementStyle[] styles) { foreach (var s in styles) List.Add(s); }
    }

    /// <summary>A tree of nodes shown by a TreeView.</summary>
    [DefaultEvent("AfterNodeSelect")]
    public partial class AdvTree : Control, ISupportInitialize
    {
        internal readonly TreeView View = new TreeView { Dock = DockStyle.Fill, HideSelection = false, BorderStyle = BorderStyle.None };
        private readonly ImageList _images = new ImageList { ColorDepth = ColorDepth.Depth32Bit, ImageSize = new Size(16, 16) };
        private Node _selected;
        private bool _settingSelection;

        public AdvTree()
        {
            Nodes = new NodeCollection(null, this);
            View.ImageList = _images;
            View.AfterSelect += (s, e) => { if (!_settingSelection) SetSelected(e.Node?.Tag as Node, eTreeAction.Mouse); };
            View.BeforeSelect += (s, e) => { if (e.Node?.Tag is Node n && (!n.Selectable || !n.Enabled)) e.Cancel = true; };
            View.AfterCheck += (s, e) =>
            {
                if (e.Node?.Tag is Node n && n.Checked != e.Node.Checked)
                {
                    n.Checked = e.Node.Checked;
                    AfterCheck?.Invoke(this, new AdvTreeCellEventArgs(eTreeAction.Mouse, n.Cells[0]));
                }
            };
            View.NodeMouseClick += (s, e) => { if (e.Node?.Tag is Node n) NodeClick?.Invoke(this, new TreeNodeMouseEventArgs(n, e.Button, e.Clicks, 0, e.X, e.Y)); };
            View.MouseDown += (s, e) => OnMouseDown(e);
            View.MouseUp += (s, e) => OnMouseUp(e);
            View.DoubleClick += (s, e) => OnDoubleClick(e);
            View.Click += (s, e) => OnClick(e);
            View.KeyDown += (s, e) => OnKeyDown(e);
            Controls.Add(View);
        }

        public event AdvTreeNodeEventHandler AfterNodeSelect;
        public event AdvTreeCellEventHandler AfterCheck;
        public event TreeNodeMouseEventHandler NodeClick;
        public event EventHandler SelectedIndexChanged;
        public event EventHandler SelectionChanged;

        public NodeCollection Nodes { get; }
        public ElementStyleCollection Styles { get; } = new ElementStyleCollection();
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NodeStyle { get; set; }
        public ElementStyle CellStyleDefault { get; set; }
        public NodeConnector NodesConnector { get; set; }
        public string PathSeparator { get; set; } = ";";
        /// <summary>
        /// These drag-and-drop flags are only stored and nothing in this stub reads them, so nodes
        /// cannot be dragged here, while the real tree lets its nodes be dragged when
        /// DragDropEnabled is true.
        /// </summary>
        public bool DragDropEnabled { get; set; }
        public bool DragDropNodeCopyEnabled { get; set; }
        public bool MultiNodeDragDropAllowed { get; set; }
        public bool MultiNodeDragCountVisible { get; set; }
        public bool PaintDragDropInsertMarker { get; set; }
        public bool AllowExternalDrop { get; set; }
        public bool CheckBoxes { get => View.CheckBoxes; set => View.CheckBoxes = value; }

        public override Color BackColor { get => base.BackColor; set { base.BackColor = value; View.BackColor = value.A == 255 ? value : SystemColors.Window; } }
        public override Font Font { get => base.Font; set { base.Font = value; View.Font = value; } }

        public void BeginInit() { }
        public void EndInit() { }
        public void EndUpdate() { View.EndUpdate(); }
        public void ExpandAll() { foreach (Node n in Nodes) n.ExpandAll(); }
        public void RecalcLayout() { }

        /// <summary>The selected node; setting it selects and shows it.</summary>
        public Node SelectedNode
        {
            get => _selected;
            set => SetSelected(value, eTreeAction.Code);
        }

        public int SelectedIndex
        {
            get => _selected == null ? -1 : _selected.Index;
            set => SelectedNode = value >= 0 && value < Nodes.Count ? Nodes[value] : null;
        }

        internal void SetSelected(Node node, eTreeAction action)
        {
            if (node == _selected) return;
            _selected = node;
            SyncViewSelection();
            AfterNodeSelect?.Invoke(this, new AdvTreeNodeEventArgs(action, node));
            SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            SelectionChanged?.Invoke(this, EventArgs.Empty);
        }

        private void SyncViewSelection()
        {
            _settingSelection = true;
            View.SelectedNode = _selected?.View;
            _selected?.View?.EnsureVisible();
            _settingSelection = false;
        }

        internal void RaiseNodeClick(Node n) { NodeClick?.Invoke(this, new TreeNodeMouseEventArgs(n, MouseButtons.Left, 1, 0, 0, 0)); }

        internal void OnNodeRemoved(Node node)
        {
            if (_selected == null) return;
            for (var n = _selected; n != null; n = n.Parent)
                if (node == null ? n.Parent == null && !Nodes.Contains(n) : n == node) { SetSelected(null, eTreeAction.Code); return; }
        }

        internal void SetImage(Node n)
        {
            if (n.View == null) return;
            if (n.Image == null) { n.View.ImageIndex = n.View.SelectedImageIndex = -1; n.View.ImageKey = n.View.SelectedImageKey = null; return; }
            string key = "i" + n.Image.GetHashCode();
            if (!_images.Images.ContainsKey(key)) _images.Images.Add(key, n.Image);
            n.View.ImageKey = n.View.SelectedImageKey = key;
        }

        /// <summary>Finds the first node with the given data key.</summary>

        private static Node FindByKey(NodeCollection nodes, object key)
        {
            foreach (Node n in nodes)
            {
                if (Equals(n.DataKey, key)) return n;
                var f = FindByKey(n.Nodes, key);
                if (f != null) return f;
            }
            return null;
        }

        protected override void Dispose(bool disposing) { if (disposing) _images.Dispose(); base.Dispose(disposing); }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    using DevComponents.AdvTree;
    using DevComponents.Editors;
    using TreeControl = global::DevComponents.AdvTree.AdvTree;

    /// <summary>A combo box whose drop-down is a tree of nodes.</summary>
    [DefaultEvent("SelectionChanged")]
    public partial class ComboTree : Control
    {
        private readonly TextBox _text = new TextBox { ReadOnly = true, BorderStyle = BorderStyle.None, Dock = DockStyle.Fill, BackColor = SystemColors.Window };
        private readonly Button _drop = new Button { Dock = DockStyle.Right, Width = 18, Text = "▾", TabStop = false, FlatStyle = FlatStyle.Flat };
        private readonly TreeControl _tree = new TreeControl { Width = 220, Height = 260 };
        private readonly Button _clear = new Button { Dock = DockStyle.Right, Width = 18, Text = "×", TabStop = false, FlatStyle = FlatStyle.Flat, Visible = false };
        private ToolStripDropDown _dropDown;

        public ComboTree()
        {
            ButtonClear.Changed = () => _clear.Visible = ButtonClear.Visible;
            _clear.FlatAppearance.BorderSize = 0;
            _clear.Click += (s, e) =>
            {
                var a = new CancelEventArgs();
                ButtonClearClick?.Invoke(this, a);
                if (!a.Cancel) SelectedNode = null;
            };
            BackColor = SystemColors.Window;
            Controls.Add(_text);
            Controls.Add(_clear);
            Controls.Add(_drop);
            Height = _text.PreferredHeight + 6;
            Padding = new Padding(2, 3, 1, 1);
            _drop.FlatAppearance.BorderSize = 0;
            _drop.Click += (s, e) => ShowDropDown();
            _text.Click += (s, e) => ShowDropDown();
            _tree.AfterNodeSelect += (s, e) =>
            {
                _text.Text = e.Node?.Text ?? "";
                if (e.Action == eTreeAction.Mouse && e.Node != null && e.Node.Selectable) _dropDown?.Close();
                SelectionChanged?.Invoke(this, new AdvTreeNodeEventArgs(e.Action, e.Node));
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            };
        }

        public event AdvTreeNodeEventHandler SelectionChanged;
        public event EventHandler SelectedIndexChanged;
        public event CancelEventHandler ButtonClearClick;

        public NodeCollection Nodes => _tree.Nodes;
        public TreeControl AdvTree => _tree;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// ButtonDropDown is never read, so the drop button is always shown, whereas the real
        /// control hides it when ButtonDropDown.Visible is false.
        /// </summary>
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public eDotNetBarStyle Style { get; set; }
        /// <summary>
        /// WatermarkText and WatermarkColor are only stored and the read-only text box never shows
        /// them, unlike the real control, which draws the watermark text while the box is empty.
        /// </summary>
        public string WatermarkText { get; set; }
        public Color WatermarkColor { get; set; }
        public ElementStyle GroupNodeStyle { get; set; }
        public string PathSeparator { get => _tree.PathSeparator; set => _tree.PathSeparator = value; }

        public Node SelectedNode { get => _tree.SelectedNode; set { _tree.SelectedNode = value; _text.Text = value?.Text ?? ""; } }
        public int SelectedIndex { get => _tree.SelectedIndex; set => _tree.SelectedIndex = value; }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get => _text.Text; set => _text.Text = value; }


        public void ShowDropDown()
        {
            if (_dropDown == null)
            {
                _dropDown = new ToolStripDropDown { Padding = Padding.Empty, AutoClose = true };
                _dropDown.Items.Add(new ToolStripControlHost(_tree) { AutoSize = false, Size = _tree.Size, Padding = Padding.Empty, Margin = Padding.Empty });
            }
            _tree.Width = Math.Max(Width, 180);
            ((ToolStripControlHost)_dropDown.Items[0]).Size = _tree.Size;
            _dropDown.Show(this, new Point(0, Height));
        }

        protected override void OnBackColorChanged(EventArgs e) { base.OnBackColorChanged(e); _text.BackColor = BackColor; }

        protected override void Dispose(bool disposing)
        {
            if (disposing) { _dropDown?.Dispose(); _tree.Dispose(); }
            base.Dispose(disposing);
        }
    }
}
