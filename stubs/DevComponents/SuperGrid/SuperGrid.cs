// Stand-in for the DevComponents UI library: SuperGrid (SuperGridControl with its PrimaryGrid GridPanel,
// columns, nested rows and cells). It draws its caption, headers, rows (indented under their parent row,
// with expand buttons and check boxes), footer, and edits a cell with the column's editor control.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using DevComponents.Editors;

namespace DevComponents.DotNetBar.SuperGrid
{
    namespace Style
    {
        public enum CellHighlightMode { None, Full }

        /// <summary>A background of cells (two colours and an angle).</summary>
        [TypeConverter(typeof(ExpandableObjectConverter))]
        public partial class Background
        {
            public Color Color1 { get; set; } = Color.Empty;
            public Color Color2 { get; set; } = Color.Empty;
            public int GradientAngle { get; set; }
        }

        /// <summary>The visual style of a cell.</summary>
        [TypeConverter(typeof(ExpandableObjectConverter))]
        public partial class CellVisualStyle
        {
            public Background Background { get; } = new Background();
            public Image Image { get; set; }
            public Color TextColor { get; set; } = Color.Empty;
            public Font Font { get; set; }
        }

        /// <summary>The styles of a cell for its states (only Default is drawn).</summary>
        [TypeConverter(typeof(ExpandableObjectConverter))]
        public partial class CellVisualStyles
        {
            public CellVisualStyle Default { get; } = new CellVisualStyle();
            public CellVisualStyle Selected { get; } = new CellVisualStyle();
        }
    }

    public enum SortDirection { None, Ascending, Descending }

    /// <summary>A column of a grid panel.</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class GridColumn : Component
    {
        private bool _visible = true;
        private int _width = 100;
        internal GridPanel Panel;

        public GridColumn() { }
        public GridColumn(string name) { Name = name; }

        public string Name { get; set; } = "";
        public string HeaderText { get; set; }
        public string DataPropertyName { get; set; }
        public bool Visible { get => _visible; set { _visible = value; Panel?.Invalidate(); } }
        public int Width { get => _width; set { _width = value; Panel?.Invalidate(); } }
        public int MinimumWidth { get; set; } = 5;
        public int FillWeight { get; set; } = 100;
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public bool ReadOnly { get; set; }
        public bool AllowEdit { get; set; } = true;
        public Type EditorType { get; set; }
        public Type RenderType { get; set; }
        public object DefaultNewRowCellValue { get; set; }
        public Style.CellHighlightMode CellHighlightMode { get; set; } = Style.CellHighlightMode.Full;
        public SortDirection SortDirection { get; set; }
        public string ToolTip { get; set; }
        public object Tag { get; set; }
        public int ColumnIndex => Panel == null ? -1 : Panel.Columns.IndexOf(this);

        internal string Caption => HeaderText ?? Name;
        internal string FieldName => string.IsNullOrEmpty(DataPropertyName) ? Name : DataPropertyName;
    }

    /// <summary>The columns of a grid panel, found by index or name.</summary>
    public class GridColumnCollection : CollectionBase
    {
        private readonly GridPanel _panel;
        internal GridColumnCollection(GridPanel panel) { _panel = panel; }

        public GridColumn this[int index] => (GridColumn)List[index];
        public GridColumn this[string name] { get { foreach (GridColumn c in List) if (c.Name == name) return c; return null; } }
        public int Add(GridColumn column) { return List.Add(column); }
        public void AddRange(GridColumn[] columns) { foreach (var c in columns) List.Add(c); }
        public void Remove(GridColumn column) { List.Remove(column); }
        public int IndexOf(GridColumn column) => List.IndexOf(column);

        protected override void OnInsertComplete(int index, object value) { ((GridColumn)value).Panel = _panel; _panel.Invalidate(); }
        protected override void OnRemoveComplete(int index, object value) { _panel.Invalidate(); }
        protected override void OnClearComplete() { _panel.Invalidate(); }
    }

    /// <summary>A cell; setting Value raises PropertyChanged.</summary>
    public partial class GridCell : INotifyPropertyChanged
    {
        private object _value;
        internal GridRow Row;

        public GridCell() { }
        public GridCell(object value) { _value = value; }

        public event PropertyChangedEventHandler PropertyChanged;

        public object Value
        {
            get => _value;
            set
            {
                if (Equals(_value, value)) return;
                _value = value;
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Value"));
                Row?.Panel?.Invalidate();
            }
        }

        public string InfoText { get; set; }
        public bool ReadOnly { get; set; }
        public bool AllowEdit { get; set; } = true;
        public object Tag { get; set; }
        public Style.CellVisualStyles CellStyles { get; } = new Style.CellVisualStyles();
        public GridRow GridRow => Row;
        public GridPanel GridPanel => Row?.Panel;
        public int ColumnIndex => Row == null ? -1 : Row.Cells.IndexOf(this);
        public GridColumn GridColumn { get { var p = GridPanel; int i = ColumnIndex; return p != null && i >= 0 && i < p.Columns.Count ? p.Columns[i] : null; } }
        public SuperGridControl SuperGrid => GridPanel?.SuperGrid;

        /// <summary>Ends the editing of this cell, keeping the editor's value.</summary>
        public void EndEdit() { SuperGrid?.FinishEdit(true); }
        public void CancelEdit() { SuperGrid?.FinishEdit(false); }

        public override string ToString() => Convert.ToString(_value, CultureInfo.CurrentCulture);
    }

    /// <summary>The cells of a row.</summary>
    public class GridCellCollection : CollectionBase
    {
        private readonly GridRow _row;
        internal GridCellCollection(GridRow row) { _row = row; }

        public GridCell this[int index] => (GridCell)List[index];
        public GridCell this[string columnName]
        {
            get { var p = _row.Panel; var c = p?.Columns[columnName]; int i = c == null ? -1 : p.Columns.IndexOf(c); return i >= 0 && i < Count ? this[i] : null; }
        }
        public int Add(GridCell cell) { return List.Add(cell); }
        public void AddRange(GridCell[] cells) { foreach (var c in cells) List.Add(c); }
        public int IndexOf(GridCell cell) => List.IndexOf(cell);

        protected override void OnInsertComplete(int index, object value) { ((GridCell)value).Row = _row; _row.Panel?.Invalidate(); }
    }

    /// <summary>A row; its Rows are shown under it when it is expanded.</summary>
    public partial class GridRow
    {
        private bool _expanded, _checked, _visible = true;
        internal GridPanel OwnerPanel;
        internal GridRow ParentRow;

        public GridRow()
        {
            Cells = new GridCellCollection(this);
            Rows = new GridRowCollection(this, null);
        }

        /// <summary>A row whose cells hold the given values, one each.</summary>
        public GridRow(params object[] values) : this()
        {
            if (values != null) foreach (var v in values) Cells.Add(new GridCell(v));
        }

        public GridCellCollection Cells { get; }
        public GridRowCollection Rows { get; }
        public object Tag { get; set; }
        public int RowHeight { get; set; }
        public bool ShowCheckBox { get; set; } = true;
        public bool ReadOnly { get; set; }
        public string InfoText { get; set; }
        public Style.CellVisualStyles CellStyles { get; } = new Style.CellVisualStyles();

        public GridPanel Panel => OwnerPanel ?? ParentRow?.Panel;
        public GridPanel GridPanel => Panel;
        public GridRow Parent => ParentRow;
        public SuperGridControl SuperGrid => Panel?.SuperGrid;
        public int Index => ParentRow != null ? ParentRow.Rows.IndexOf(this) : OwnerPanel != null ? OwnerPanel.Rows.IndexOf(this) : -1;
        public int IndentLevel => ParentRow == null ? 0 : ParentRow.IndentLevel + 1;

        public bool Visible { get => _visible; set { _visible = value; Panel?.Invalidate(); } }
        public bool Expanded { get => _expanded; set { _expanded = value; Panel?.Invalidate(); } }

        public bool Checked
        {
            get => _checked;
            set { if (_checked == value) return; _checked = value; Panel?.Invalidate(); }
        }


        /// <summary>Makes this the active row of its panel.</summary>
        public void SetActive() { SetActive(true); }
        public bool SetActive(bool select) { Panel?.SetActiveRow(this, true); return true; }

        /// <summary>
        /// The center argument is ignored, so this only expands the row's ancestors and scrolls the
        /// row to the top. The library's grid centres the row in view when center is true.
        /// </summary>
        public void EnsureVisible(bool center) { EnsureVisible(); }
        public void EnsureVisible() { for (var p = ParentRow; p != null; p = p.ParentRow) p.Expanded = true; SuperGrid?.ScrollToRow(this); }

        public object this[int index] { get => index < Cells.Count ? Cells[index].Value : null; set { while (Cells.Count <= index) Cells.Add(new GridCell()); Cells[index].Value = value; } }
    }

    /// <summary>The rows of a panel or of a row.</summary>
    public class GridRowCollection : CollectionBase
    {
        private readonly GridRow _parent;
        private readonly GridPanel _panel;
        internal GridRowCollection(GridRow parent, GridPanel panel) { _parent = parent; _panel = panel; }

        public GridRow this[int index] => (GridRow)List[index];
        public int Add(GridRow row) { return List.Add(row); }
        public void AddRange(GridRow[] rows) { foreach (var r in rows) List.Add(r); }
        public void Insert(int index, GridRow row) { List.Insert(index, row); }
        public void Remove(GridRow row) { List.Remove(row); }
        public int IndexOf(GridRow row) => List.IndexOf(row);
        public bool Contains(GridRow row) => List.Contains(row);

        private GridPanel PanelOf => _panel ?? _parent?.Panel;

        protected override void OnInsertComplete(int index, object value)
        {
            var r = (GridRow)value;
            r.ParentRow = _parent;
            r.OwnerPanel = _panel;
            PanelOf?.Invalidate();
        }

        protected override void OnRemoveComplete(int index, object value)
        {
            var p = PanelOf;
            var r = (GridRow)value;
            r.ParentRow = null;
            r.OwnerPanel = null;
            if (p != null) { p.RowRemoved(r); p.Invalidate(); }
        }

        protected override void OnClear() { var p = PanelOf; if (p != null) p.RowRemoved(null); }
        protected override void OnClearComplete() { PanelOf?.Invalidate(); }
    }

    /// <summary>A text line of a panel (caption or footer).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GridTextRow
    {
        internal GridPanel Panel;
        private string _text = "";
        private bool _visible;
        private int _rowHeight;

        public string Text { get => _text; set { _text = value ?? ""; Panel?.Invalidate(); } }
        public bool Visible { get => _visible; set { _visible = value; Panel?.Invalidate(); } }
        public int RowHeight { get => _rowHeight; set { _rowHeight = value; Panel?.Invalidate(); } }
    }

    /// <summary>The column header row of a panel.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class GridColumnHeader
    {
        internal GridPanel Panel;
        private bool _visible = true;
        public bool Visible { get => _visible; set { _visible = value; Panel?.Invalidate(); } }
        public int RowHeight { get; set; }
    }

    /// <summary>The rows and columns of a grid.</summary>
    public partial class GridPanel
    {
        private object _dataSource;
        private GridRow _activeRow;
        private GridCell _activeCell;
        private bool _showColumnHeader = true;
        internal SuperGridControl SuperGrid;

        public GridPanel()
        {
            Columns = new GridColumnCollection(this);
            Rows = new GridRowCollection(null, this);
            Caption.Panel = Footer.Panel = this;
            ColumnHeader.Panel = this;
        }

        public GridColumnCollection Columns { get; }
        public GridRowCollection Rows { get; }
        public GridTextRow Caption { get; } = new GridTextRow();
        public GridTextRow Footer { get; } = new GridTextRow();
        public GridColumnHeader ColumnHeader { get; } = new GridColumnHeader();
        public bool AllowEdit { get; set; } = true;
        public bool AutoGenerateColumns { get; set; } = true;
        public bool CheckBoxes { get; set; }
        public bool ShowCheckBox { get; set; } = true;
        public bool ShowRowHeaders { get; set; } = true;
        public bool ShowTreeButtons { get; set; } = true;
        /// <summary>
        /// ShowTreeLines is stored but never read, so no connecting lines are drawn between parent
        /// and child rows; the library's grid draws tree lines when this is set.
        /// </summary>
        public bool ShowTreeLines { get; set; }
        public bool ShowColumnHeader { get => _showColumnHeader && ColumnHeader.Visible; set { _showColumnHeader = value; Invalidate(); } }
        /// <summary>
        /// FrozenColumnCount is stored but never read, so every column scrolls horizontally; in the
        /// library's grid that many leading columns stay in place while the rest scroll.
        /// </summary>
        public int FrozenColumnCount { get; set; }
        public GridLines GridLines { get; set; } = GridLines.Both;
        /// <summary>
        /// SelectionGranularity is stored but never read, so the whole active row is always
        /// highlighted; with cell granularity the library's grid highlights only the selected cell.
        /// </summary>
        public SelectionGranularity SelectionGranularity { get; set; }
        public int DefaultRowHeight { get; set; } = 22;
        public string Name { get; set; }
        public object Tag { get; set; }

        public GridRow ActiveRow => _activeRow;
        public GridCell ActiveCell => _activeCell;

        /// <summary>A list (IList, IListSource or BindingSource) whose items become the rows.</summary>
        public object DataSource
        {
            get => _dataSource;
            set
            {
                if (_dataSource is IBindingList old) old.ListChanged -= DataListChanged;
                _dataSource = value;
                if (value is IBindingList bl) bl.ListChanged += DataListChanged;
                LoadDataSource();
            }
        }

        private void DataListChanged(object sender, ListChangedEventArgs e) { LoadDataSource(); }

        private void LoadDataSource()
        {
            Rows.Clear();
            IList list = _dataSource is IListSource ls ? ls.GetList() : _dataSource as IList;
            if (list == null) { Invalidate(); return; }
            PropertyDescriptorCollection props = list is ITypedList tl ? tl.GetItemProperties(null) : null;
            foreach (var item in list)
            {
                if (props == null) props = TypeDescriptor.GetProperties(item);
                if (AutoGenerateColumns && Columns.Count == 0)
                    foreach (PropertyDescriptor p in props) if (p.IsBrowsable) Columns.Add(new GridColumn(p.Name));
                var row = new GridRow();
                foreach (GridColumn c in Columns)
                {
                    var p = props.Find(c.FieldName, true);
                    object v = p?.GetValue(item);
                    if (v == null && p == null && item != null)
                    {
                        var f = item.GetType().GetField(c.FieldName, BindingFlags.Public | BindingFlags.Instance);
                        if (f != null) v = f.GetValue(item);
                    }
                    row.Cells.Add(new GridCell(v));
                }
                Rows.Add(row);
            }
            // Sorting happens only here, when the data source is loaded, in the order the columns
            // are listed. A click on a column header neither sorts nor changes SortDirection in
            // this stub, while the library's grid sorts on header clicks.
            foreach (GridColumn c in Columns)
                if (c.SortDirection != SortDirection.None) Sort(c);
            Invalidate();
        }

        private void Sort(GridColumn c)
        {
            int i = Columns.IndexOf(c);
            var list = new List<GridRow>();
            foreach (GridRow r in Rows) list.Add(r);
            list.Sort((a, b) =>
            {
                var x = i < a.Cells.Count ? a.Cells[i].Value : null;
                var y = i < b.Cells.Count ? b.Cells[i].Value : null;
                int cmp = Comparer.Default.Compare(x, y);
                return c.SortDirection == SortDirection.Descending ? -cmp : cmp;
            });
            Rows.Clear();
            foreach (var r in list) Rows.Add(r);
        }

        internal void SetActiveRow(GridRow row, bool raise)
        {
            _activeRow = row;
            if (_activeCell != null && _activeCell.Row != row) _activeCell = null;
            Invalidate();
        }

        internal void SetActiveCell(GridCell cell) { _activeCell = cell; _activeRow = cell?.Row; Invalidate(); }

        internal void RowRemoved(GridRow row)
        {
            if (_activeRow == null) return;
            for (var r = _activeRow; r != null; r = r.ParentRow)
                if (row == null || r == row) { _activeRow = null; _activeCell = null; return; }
        }

        /// <summary>The rows as shown: each row followed by the rows of it when it is expanded.</summary>
        internal List<GridRow> VisibleRows()
        {
            var list = new List<GridRow>();
            AddVisible(Rows, list);
            return list;
        }

        private static void AddVisible(GridRowCollection rows, List<GridRow> list)
        {
            foreach (GridRow r in rows)
            {
                if (!r.Visible) continue;
                list.Add(r);
                if (r.Expanded) AddVisible(r.Rows, list);
            }
        }

        /// <summary>All rows, at every level.</summary>
        public IEnumerable<GridRow> AllRows() { var l = new List<GridRow>(); AddAll(Rows, l); return l; }
        private static void AddAll(GridRowCollection rows, List<GridRow> l) { foreach (GridRow r in rows) { l.Add(r); AddAll(r.Rows, l); } }

        public void ExpandAll() { foreach (var r in AllRows()) r.Expanded = true; }

        /// <summary>Expands the rows down to the given depth (0 = all levels).</summary>
        public void ExpandAll(int maxDepth) { foreach (var r in AllRows()) if (maxDepth <= 0 || r.IndentLevel < maxDepth) r.Expanded = true; }

        internal void Invalidate() { SuperGrid?.Relayout(); }
    }

    /// <summary>An editor that a grid places over a cell while it is edited.</summary>
    public interface IGridCellEditControl
    {
        GridCell EditorCell { get; set; }
        bool EditorValueChanged { get; set; }
        object EditorValue { get; set; }
    }

    /// <summary>A text editor of a cell.</summary>
    public partial class GridTextBoxXEditControl : Controls.TextBoxX, IGridCellEditControl
    {
        public GridTextBoxXEditControl() { BorderStyle = BorderStyle.None; TextChanged += (s, e) => EditorValueChanged = true; }
        public GridCell EditorCell { get; set; }
        public bool EditorValueChanged { get; set; }
        public object EditorValue { get => Text; set => Text = Convert.ToString(value, CultureInfo.CurrentCulture); }
    }

    /// <summary>A double editor of a cell.</summary>
    public partial class GridDoubleInputEditControl : DoubleInput, IGridCellEditControl
    {
        public GridDoubleInputEditControl() { BorderStyle = BorderStyle.None; ValueChanged += (s, e) => EditorValueChanged = true; }
        public GridCell EditorCell { get; set; }
        public bool EditorValueChanged { get; set; }
        public object EditorValue
        {
            get { Commit(); return ValueObject; }
            set { if (value == null || value == DBNull.Value) IsEmpty = true; else if (double.TryParse(Convert.ToString(value, CultureInfo.CurrentCulture), NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var d)) Value = d; }
        }
    }

    /// <summary>An integer editor of a cell.</summary>
    public partial class GridIntegerInputEditControl : IntegerInput, IGridCellEditControl
    {
        public GridIntegerInputEditControl() { BorderStyle = BorderStyle.None; ValueChanged += (s, e) => EditorValueChanged = true; }
        public GridCell EditorCell { get; set; }
        public bool EditorValueChanged { get; set; }
        public object EditorValue
        {
            get { Commit(); return ValueObject; }
            set { if (value == null || value == DBNull.Value) IsEmpty = true; else if (double.TryParse(Convert.ToString(value, CultureInfo.CurrentCulture), out var d)) Value = (int)Math.Round(d); }
        }
    }

    /// <summary>A check box editor (and renderer) of a cell holding a Boolean.</summary>
    public partial class GridCheckBoxXEditControl : Controls.CheckBoxX, IGridCellEditControl
    {
        public GridCheckBoxXEditControl() { BackColor = SystemColors.Window; CheckedChanged += (s, e) => EditorValueChanged = true; }
        public GridCell EditorCell { get; set; }
        public bool EditorValueChanged { get; set; }
        public object EditorValue { get => Checked; set => Checked = value is bool b ? b : value != null && value != DBNull.Value && Convert.ToBoolean(value); }
    }

    public class GridEventArgs : EventArgs
    {
        public GridEventArgs(GridPanel gridPanel) { GridPanel = gridPanel; }
        public GridPanel GridPanel { get; }
    }

    public class GridCellClickEventArgs : GridEventArgs
    {
        public GridCellClickEventArgs(GridPanel gridPanel, GridCell gridCell, MouseEventArgs e) : base(gridPanel) { GridCell = gridCell; MouseEventArgs = e; }
        public GridCell GridCell { get; }
        public MouseEventArgs MouseEventArgs { get; }
        public bool Cancel { get; set; }
    }

    public class GridRowClickEventArgs : GridEventArgs
    {
        public GridRowClickEventArgs(GridPanel gridPanel, GridRow gridRow, MouseEventArgs e) : base(gridPanel) { GridRow = gridRow; MouseEventArgs = e; }
        public GridRow GridRow { get; }
        public MouseEventArgs MouseEventArgs { get; }
        public bool Cancel { get; set; }
    }

    public class GridAfterCheckEventArgs : GridEventArgs
    {
        public GridAfterCheckEventArgs(GridPanel gridPanel, GridRow item) : base(gridPanel) { Item = item; }
        public GridRow Item { get; }
    }

    public class GridEditEventArgs : GridEventArgs
    {
        public GridEditEventArgs(GridPanel gridPanel, GridCell gridCell, IGridCellEditControl editControl) : base(gridPanel) { GridCell = gridCell; EditControl = editControl; }
        public GridCell GridCell { get; }
        public IGridCellEditControl EditControl { get; }
        public bool Cancel { get; set; }
    }

    public class GridCellValueChangedEventArgs : GridEventArgs
    {
        public GridCellValueChangedEventArgs(GridPanel gridPanel, GridCell gridCell, object oldValue, object newValue) : base(gridPanel) { GridCell = gridCell; OldValue = oldValue; NewValue = newValue; }
        public GridCell GridCell { get; }
        public object OldValue { get; }
        public object NewValue { get; }
    }

    /// <summary>Colours of the filter expression editor (kept, not used).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class FilterExprColors
    {
        public Color SysFunction { get; set; }
    }

    /// <summary>A grid: caption, column headers, rows with nested rows, footer; a click on a
    /// cell raises CellClick and RowClick, a click on an editable cell edits it.</summary>
    public partial class SuperGridControl : ScrollableControl
    {
        private const int Indent = 16, BoxSize = 13;
        private GridPanel _primary;
        private Control _editor;
        private GridCell _editCell;
        private readonly ToolTip _tip = new ToolTip();

        public SuperGridControl()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            AutoScroll = true;
            PrimaryGrid = new GridPanel();
        }

        public event EventHandler<GridCellClickEventArgs> CellClick;
        public event EventHandler<GridCellClickEventArgs> CellDoubleClick;
        public event EventHandler<GridRowClickEventArgs> RowClick;
        public event EventHandler<GridAfterCheckEventArgs> AfterCheck;
        public event EventHandler<GridEditEventArgs> BeginEdit;
        public event EventHandler<GridEditEventArgs> EndEdit;
        public event EventHandler<GridCellValueChangedEventArgs> CellValueChanged;
        public event EventHandler<GridEventArgs> SelectionChanged;

        public GridPanel PrimaryGrid
        {
            get => _primary;
            set { _primary = value; if (value != null) value.SuperGrid = this; Relayout(); }
        }

        public FilterExprColors FilterExprColors { get; } = new FilterExprColors();
        public IGridCellEditControl ActiveEditor => _editor as IGridCellEditControl;
        public GridRow ActiveRow => _primary?.ActiveRow;
        public GridCell ActiveCell => _primary?.ActiveCell;

        private int RowH(GridRow r) => r.RowHeight > 0 ? r.RowHeight : Math.Max(_primary.DefaultRowHeight, Font.Height + 6);
        private int LineH => Math.Max(_primary.DefaultRowHeight, Font.Height + 6);
        private int RowHeaderW => _primary.ShowRowHeaders ? 20 : 0;
        private int CaptionH => _primary.Caption.Visible ? (_primary.Caption.RowHeight > 0 ? _primary.Caption.RowHeight : LineH) : 0;
        private int HeaderH => _primary.ShowColumnHeader ? (_primary.ColumnHeader.RowHeight > 0 ? _primary.ColumnHeader.RowHeight : LineH) : 0;
        private int FooterH => _primary.Footer.Visible ? (_primary.Footer.RowHeight > 0 ? _primary.Footer.RowHeight : LineH) : 0;

        private List<GridColumn> VisibleColumns()
        {
            var l = new List<GridColumn>();
            foreach (GridColumn c in _primary.Columns) if (c.Visible) l.Add(c);
            return l;
        }

        /// <summary>The widths of the visible columns; Fill columns share what is left by FillWeight.</summary>
        private int[] ColumnWidths(List<GridColumn> cols)
        {
            var w = new int[cols.Count];
            int fixedW = 0, weights = 0;
            for (int i = 0; i < cols.Count; i++)
            {
                if (cols[i].AutoSizeMode == ColumnAutoSizeMode.Fill) weights += Math.Max(1, cols[i].FillWeight);
                else { w[i] = Math.Max(cols[i].MinimumWidth, cols[i].Width); fixedW += w[i]; }
            }
            int rest = Math.Max(0, ClientSize.Width - RowHeaderW - fixedW);
            for (int i = 0; i < cols.Count; i++)
                if (cols[i].AutoSizeMode == ColumnAutoSizeMode.Fill)
                    w[i] = Math.Max(cols[i].MinimumWidth, weights == 0 ? 0 : rest * Math.Max(1, cols[i].FillWeight) / weights);
            return w;
        }

        internal void Relayout()
        {
            if (_primary == null) return;
            int h = CaptionH + HeaderH + FooterH;
            foreach (var r in _primary.VisibleRows()) h += RowH(r);
            var cols = VisibleColumns();
            int w = RowHeaderW;
            foreach (var x in ColumnWidths(cols)) w += x;
            AutoScrollMinSize = new Size(w, h);
            Invalidate();
        }

        public void ScrollToRow(GridRow row)
        {
            int y = CaptionH + HeaderH;
            foreach (var r in _primary.VisibleRows()) { if (r == row) break; y += RowH(r); }
            AutoScrollPosition = new Point(-AutoScrollPosition.X, y);
        }

        private static string Display(object v)
        {
            if (v == null || v == DBNull.Value) return "";
            if (v is double d) return d.ToString(CultureInfo.CurrentCulture);
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        private static bool IsCheckColumn(GridColumn c) => c != null && (c.RenderType == typeof(GridCheckBoxXEditControl) || c.EditorType == typeof(GridCheckBoxXEditControl));

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (_primary == null) return;
            var g = e.Graphics;
            int ox = AutoScrollPosition.X, y = AutoScrollPosition.Y;
            var cols = VisibleColumns();
            var widths = ColumnWidths(cols);
            int totalW = RowHeaderW;
            foreach (var x in widths) totalW += x;
            var grid = SystemPens.ControlLight;

            if (CaptionH > 0)
            {
                var r = new Rectangle(ox, y, Math.Max(totalW, ClientSize.Width), CaptionH);
                g.FillRectangle(SystemBrushes.Control, r);
                TextRenderer.DrawText(g, _primary.Caption.Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
                y += CaptionH;
            }
            if (HeaderH > 0)
            {
                int x = ox + RowHeaderW;
                for (int i = 0; i < cols.Count; i++)
                {
                    var r = new Rectangle(x, y, widths[i], HeaderH);
                    g.FillRectangle(SystemBrushes.Control, r);
                    g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                    TextRenderer.DrawText(g, cols[i].Caption, Font, Rectangle.Inflate(r, -3, 0), ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
                    x += widths[i];
                }
                y += HeaderH;
            }
            int colFirst = cols.Count > 0 ? _primary.Columns.IndexOf(cols[0]) : -1;
            foreach (var row in _primary.VisibleRows())
            {
                int h = RowH(row);
                if (y + h >= 0 && y <= ClientSize.Height)
                {
                    var rowRect = new Rectangle(ox, y, totalW, h);
                    var bg = row.CellStyles.Default.Background;
                    if (row == _primary.ActiveRow) g.FillRectangle(SystemBrushes.Highlight, rowRect);
                    else if (!bg.Color1.IsEmpty) PanelPainter.Fill(g, rowRect, bg.Color1, bg.Color2, bg.GradientAngle);
                    if (RowHeaderW > 0) g.FillRectangle(SystemBrushes.Control, ox, y, RowHeaderW, h);
                    int x = ox + RowHeaderW;
                    for (int i = 0; i < cols.Count; i++)
                    {
                        int ci = _primary.Columns.IndexOf(cols[i]);
                        var cell = ci < row.Cells.Count ? row.Cells[ci] : null;
                        var r = new Rectangle(x, y, widths[i], h);
                        var fore = row == _primary.ActiveRow ? SystemColors.HighlightText : ForeColor;
                        int tx = r.X + 3;
                        if (ci == colFirst)
                        {
                            tx += row.IndentLevel * Indent;
                            if (row.Rows.Count > 0 && _primary.ShowTreeButtons)
                            {
                                var box = new Rectangle(tx, y + (h - 9) / 2, 9, 9);
                                g.FillRectangle(Brushes.White, box);
                                g.DrawRectangle(SystemPens.ControlDark, box);
                                g.DrawLine(Pens.Black, box.X + 2, box.Y + 4, box.X + 6, box.Y + 4);
                                if (!row.Expanded) g.DrawLine(Pens.Black, box.X + 4, box.Y + 2, box.X + 4, box.Y + 6);
                            }
                            tx += Indent;
                            if (_primary.CheckBoxes && _primary.ShowCheckBox && row.ShowCheckBox)
                            {
                                ControlPaint.DrawCheckBox(g, tx, y + (h - BoxSize) / 2, BoxSize, BoxSize, row.Checked ? ButtonState.Checked : ButtonState.Normal);
                                tx += BoxSize + 3;
                            }
                        }
                        if (cell != null)
                        {
                            var img = cell.CellStyles.Default.Image;
                            if (img != null)
                            {
                                int ih = Math.Min(img.Height, h - 2), iw = img.Height == 0 ? 0 : img.Width * ih / img.Height;
                                g.DrawImage(img, new Rectangle(tx, y + (h - ih) / 2, iw, ih));
                                tx += iw + 3;
                            }
                            if (IsCheckColumn(cols[i]))
                                ControlPaint.DrawCheckBox(g, r.X + (r.Width - BoxSize) / 2, y + (h - BoxSize) / 2, BoxSize, BoxSize,
                                    cell.Value is bool b && b ? ButtonState.Checked : ButtonState.Normal);
                            else
                            {
                                if (!cell.CellStyles.Default.TextColor.IsEmpty && row != _primary.ActiveRow) fore = cell.CellStyles.Default.TextColor;
                                TextRenderer.DrawText(g, Display(cell.Value), Font, new Rectangle(tx, y, r.Right - tx - 2, h), fore, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
                            }
                        }
                        // Any value other than None draws a full box around each cell. The
                        // library's grid honours Horizontal and Vertical separately, drawing only
                        // the matching lines.
                        if (_primary.GridLines != GridLines.None) g.DrawRectangle(grid, r.X, r.Y, r.Width - 1, r.Height - 1);
                        x += widths[i];
                    }
                }
                y += h;
            }
            if (FooterH > 0)
            {
                var r = new Rectangle(ox, Math.Max(y, ClientSize.Height - FooterH), Math.Max(totalW, ClientSize.Width), FooterH);
                g.FillRectangle(SystemBrushes.Control, r);
                TextRenderer.DrawText(g, _primary.Footer.Text, Font, Rectangle.Inflate(r, -4, 0), ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
            }
        }

        /// <summary>Finds the row and column under a point; part is 1 on the expand button, 2 on the check box.</summary>
        private GridRow HitTest(Point p, out GridColumn column, out Rectangle cellRect, out int part)
        {
            column = null; cellRect = Rectangle.Empty; part = 0;
            int ox = AutoScrollPosition.X, y = AutoScrollPosition.Y + CaptionH + HeaderH;
            var cols = VisibleColumns();
            var widths = ColumnWidths(cols);
            foreach (var row in _primary.VisibleRows())
            {
                int h = RowH(row);
                if (p.Y >= y && p.Y < y + h)
                {
                    int x = ox + RowHeaderW;
                    for (int i = 0; i < cols.Count; i++)
                    {
                        if (p.X >= x && p.X < x + widths[i])
                        {
                            column = cols[i];
                            cellRect = new Rectangle(x, y, widths[i], h);
                            if (i == 0)
                            {
                                int bx = x + 3 + row.IndentLevel * Indent;
                                if (row.Rows.Count > 0 && p.X >= bx && p.X < bx + Indent) part = 1;
                                bx += Indent;
                                if (_primary.CheckBoxes && _primary.ShowCheckBox && row.ShowCheckBox && p.X >= bx && p.X < bx + BoxSize + 3) part = 2;
                            }
                            break;
                        }
                        x += widths[i];
                    }
                    return row;
                }
                y += h;
            }
            return null;
        }

        /// <summary>
        /// Only the mouse changes the active row or cell here; the stub has no keyboard navigation
        /// between rows and cells, which the library's grid supports.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            if (_primary == null) return;
            FinishEdit(true);
            var row = HitTest(e.Location, out var col, out var rect, out int part);
            if (row == null) return;
            if (part == 1) { row.Expanded = !row.Expanded; return; }
            if (part == 2)
            {
                row.Checked = !row.Checked;
                AfterCheck?.Invoke(this, new GridAfterCheckEventArgs(_primary, row));
                return;
            }
            int ci = col == null ? -1 : _primary.Columns.IndexOf(col);
            var cell = ci >= 0 && ci < row.Cells.Count ? row.Cells[ci] : null;
            bool changed = _primary.ActiveRow != row;
            _primary.SetActiveCell(cell);
            if (cell == null) _primary.SetActiveRow(row, true);
            if (changed) SelectionChanged?.Invoke(this, new GridEventArgs(_primary));
            if (cell != null)
            {
                var ce = new GridCellClickEventArgs(_primary, cell, e);
                CellClick?.Invoke(this, ce);
                if (ce.Cancel) return;
            }
            RowClick?.Invoke(this, new GridRowClickEventArgs(_primary, row, e));
            if (cell != null && e.Button == MouseButtons.Left && CanEdit(col, cell, row))
            {
                if (IsCheckColumn(col)) ToggleCheckCell(cell);
                else StartEdit(cell, col, rect);
            }
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            var row = HitTest(e.Location, out var col, out _, out int part);
            if (row == null || part != 0) return;
            int ci = col == null ? -1 : _primary.Columns.IndexOf(col);
            if (ci >= 0 && ci < row.Cells.Count) CellDoubleClick?.Invoke(this, new GridCellClickEventArgs(_primary, row.Cells[ci], e));
            if (row.Rows.Count > 0 && _editor == null) row.Expanded = !row.Expanded;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (_primary == null) return;
            var row = HitTest(e.Location, out var col, out _, out _);
            int ci = col == null ? -1 : _primary.Columns.IndexOf(col);
            string info = row != null && ci >= 0 && ci < row.Cells.Count ? row.Cells[ci].InfoText : null;
            if (_tip.GetToolTip(this) != (info ?? "")) _tip.SetToolTip(this, info ?? "");
        }

        private bool CanEdit(GridColumn col, GridCell cell, GridRow row) =>
            _primary.AllowEdit && col.AllowEdit && !col.ReadOnly && !cell.ReadOnly && cell.AllowEdit && !row.ReadOnly;

        private void ToggleCheckCell(GridCell cell)
        {
            var ed = new GridCheckBoxXEditControl { EditorCell = cell };
            var args = new GridEditEventArgs(_primary, cell, ed);
            BeginEdit?.Invoke(this, args);
            ed.Dispose();
            if (args.Cancel) return;
            var old = cell.Value;
            cell.Value = !(old is bool b && b);
            CellValueChanged?.Invoke(this, new GridCellValueChangedEventArgs(_primary, cell, old, cell.Value));
            EndEdit?.Invoke(this, new GridEditEventArgs(_primary, cell, null));
        }

        private void StartEdit(GridCell cell, GridColumn col, Rectangle rect)
        {
            var type = col.EditorType ?? typeof(GridTextBoxXEditControl);
            if (!(Activator.CreateInstance(type) is Control c) || !(c is IGridCellEditControl ed)) return;
            ed.EditorCell = cell;
            ed.EditorValue = cell.Value;
            ed.EditorValueChanged = false;
            var args = new GridEditEventArgs(_primary, cell, ed);
            BeginEdit?.Invoke(this, args);
            if (args.Cancel) { c.Dispose(); return; }
            _editor = c;
            _editCell = cell;
            c.Bounds = Rectangle.Inflate(rect, -1, -1);
            c.Font = Font;
            c.KeyDown += EditorKeyDown;
            if (c is NumericInputBase n) n.Box.KeyDown += EditorKeyDown;
            Controls.Add(c);
            c.Focus();
            if (c is NumericInputBase nb) nb.SelectAll();
            else if (c is TextBox tb) tb.SelectAll();
        }

        private void EditorKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter) { FinishEdit(true); e.Handled = true; }
            else if (e.KeyCode == Keys.Escape) { FinishEdit(false); e.Handled = true; }
        }

        /// <summary>Ends the current edit; with commit the editor's value goes into the cell.</summary>
        internal void FinishEdit(bool commit)
        {
            var c = _editor;
            if (c == null) return;
            _editor = null;
            var cell = _editCell;
            _editCell = null;
            var ed = (IGridCellEditControl)c;
            object value = ed.EditorValue;
            if (commit && ed.EditorValueChanged && !Equals(value, cell.Value))
            {
                var old = cell.Value;
                cell.Value = value;
                CellValueChanged?.Invoke(this, new GridCellValueChangedEventArgs(_primary, cell, old, value));
            }
            EndEdit?.Invoke(this, new GridEditEventArgs(_primary, cell, ed));
            Controls.Remove(c);
            c.Dispose();
            Invalidate();
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); Relayout(); }

        protected override void Dispose(bool disposing) { if (disposing) _tip.Dispose(); base.Dispose(disposing); }
    }
}
