// Stand-in for the DevComponents UI library: DataGridViewX and its column types. The numeric and date
// columns edit with DoubleInput/IntegerInput/DateTimeInput editing controls; the others are the
// matching WinForms columns.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.Editors;
using DevComponents.Editors.DateTimeAdv;

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>
    /// A DataGridView, with the .NET grid's current cell, new row, row validation and combo cells where Mono's
    /// grid differs: binding (the handle created, the binding context set) makes no cell of the new row
    /// current, and in virtual mode moves no current cell; in virtual mode the new row raises NewRowNeeded
    /// when it is entered, and UserAddedRow before the first value pushed to it, after which the current
    /// cell stays in that row (Mono raises UserAddedRow on entering it, adds the row only after that value
    /// and enters the new row below); the row left, or current when the grid loses the focus, raises
    /// RowValidating and RowValidated (Mono raises neither), and in virtual mode the current row is dirty
    /// once a value of it was pushed (IsCurrentRowDirty); an edit pushes its cell's value only when it
    /// changed it (Mono pushes it whenever the edit ends); a combo cell edits with its column's list and
    /// takes the value of the item chosen (DataGridViewComboBoxExCell).
    /// </summary>
    public partial class DataGridViewX : DataGridView
    {
        private bool _binding;
        private bool _rowEdited;
        private DataGridViewCellValueEventArgs _newRowValue;
        private object _editStart;

        protected override void OnHandleCreated(EventArgs e)
        {
            _binding = true;
            try
            {
                base.OnHandleCreated(e);
                // The form's binding context made now: made later, by an editing control, it binds the grid again while a cell is edited.
                _ = BindingContext;
            }
            finally { _binding = false; }
        }

        protected override void OnBindingContextChanged(EventArgs e)
        {
            _binding = true;
            try { base.OnBindingContextChanged(e); }
            finally { _binding = false; }
        }

        protected override bool SetCurrentCellAddressCore(int columnIndex, int rowIndex, bool setAnchorCellAddress, bool validateCurrentCell, bool throughMouseClick)
        {
            if (_binding && rowIndex >= 0 && (VirtualMode || (AllowUserToAddRows && rowIndex == NewRowIndex))) return false;
            if (!_binding && _newRowValue == null && CurrentCellAddress.Y >= 0 && rowIndex != CurrentCellAddress.Y && ((IsCurrentCellInEditMode && !EndEdit()) || !ValidateCurrentRow())) return false;
            return base.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick);
        }

        private bool ValidateCurrentRow()
        {
            var e = new DataGridViewCellCancelEventArgs(CurrentCellAddress.X, CurrentCellAddress.Y);
            if (e.RowIndex < 0) return true;
            OnRowValidating(e);
            if (e.Cancel) return false;
            OnRowValidated(new DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex));
            _rowEdited = false;
            return true;
        }

        protected override void OnValidating(CancelEventArgs e)
        {
            e.Cancel = !ValidateCurrentRow();
            base.OnValidating(e);
        }

        protected override void OnRowDirtyStateNeeded(QuestionEventArgs e)
        {
            e.Response = _rowEdited;
            base.OnRowDirtyStateNeeded(e);
        }

        protected override void OnColumnAdded(DataGridViewColumnEventArgs e)
        {
            if (e.Column is DataGridViewComboBoxColumn combo && combo.CellTemplate?.GetType() == typeof(DataGridViewComboBoxCell)) combo.CellTemplate = new DataGridViewComboBoxExCell();
            base.OnColumnAdded(e);
        }

        protected override void OnCellBeginEdit(DataGridViewCellCancelEventArgs e)
        {
            // Mono's combo column hands a list set after a cell was made to the cells made later only (.NET: to all of them).
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && Columns[e.ColumnIndex] is DataGridViewComboBoxColumn column && column.DataSource != null
                && Rows[e.RowIndex].Cells[e.ColumnIndex] is DataGridViewComboBoxCell cell && cell.DataSource == null)
            {
                cell.DisplayMember = column.DisplayMember;
                cell.ValueMember = column.ValueMember;
                cell.DataSource = column.DataSource;
            }
            base.OnCellBeginEdit(e);
        }

        protected override void OnEditingControlShowing(DataGridViewEditingControlShowingEventArgs e)
        {
            base.OnEditingControlShowing(e);
            _editStart = CurrentCell?.FormattedValue;
        }

        protected override void OnCellValuePushed(DataGridViewCellValueEventArgs e)
        {
            if (IsCurrentCellInEditMode && e.RowIndex == CurrentCellAddress.Y && e.ColumnIndex == CurrentCellAddress.X && Equals(CurrentCell.EditedFormattedValue, _editStart)) return;
            if (VirtualMode && AllowUserToAddRows && e.RowIndex == NewRowIndex && _newRowValue == null)
            {
                _newRowValue = e;
                return;
            }
            _rowEdited = true;
            base.OnCellValuePushed(e);
        }

        protected override void OnUserAddedRow(DataGridViewRowEventArgs e)
        {
            if (!VirtualMode)
            {
                base.OnUserAddedRow(e);
                return;
            }
            // Mono has added the row that took the value and entered the new row below it.
            var value = _newRowValue;
            _newRowValue = null;
            if (value == null)
            {
                OnNewRowNeeded(e);
                return;
            }
            base.OnUserAddedRow(e);
            base.OnCellValuePushed(value);
            CurrentCell = Rows[value.RowIndex].Cells[value.ColumnIndex];
            _rowEdited = true;
        }

        /// <summary>
        /// Mono's grid commits the cell in edit whenever the current cell or the rows change, also when the
        /// user changed nothing, and validates it then; as on .NET, a cell the user did not change is not
        /// validated on such a commit.
        /// </summary>
        protected override void OnCellValidating(DataGridViewCellValidatingEventArgs e)
        {
            if (IsCurrentCellInEditMode && !IsCurrentCellDirty) return;
            base.OnCellValidating(e);
        }
    }

    /// <summary>The cell settings that a numeric or date column hands to its editing control.</summary>
    internal interface IInputColumn
    {
        void Setup(Control editor);
    }

    /// <summary>A cell edited by the column's input control; the value is kept as the column's value type.</summary>
    public class InputCell<TEditor> : DataGridViewTextBoxCell where TEditor : Control, IDataGridViewEditingControl, new()
    {
        public override Type EditType => typeof(TEditor);

        public override void InitializeEditingControl(int rowIndex, object initialFormattedValue, DataGridViewCellStyle dataGridViewCellStyle)
        {
            // Not the text cell's: Mono's puts a text box of its own in place of the grid's editing control.
            var editor = DataGridView.EditingControl;
            (OwningColumn as IInputColumn)?.Setup(editor);
            var v = rowIndex >= 0 ? GetValue(rowIndex) : null;
            if (editor is DoubleInput d) d.ValueObject = v == null || v == DBNull.Value ? null : (object)Convert.ToDouble(v);
            else if (editor is IntegerInput i) i.ValueObject = v == null || v == DBNull.Value ? null : (object)Convert.ToInt32(v);
            else if (editor is DateTimeInput t) t.ValueObject = v == null || v == DBNull.Value ? null : (object)Convert.ToDateTime(v);
            // The cell's own value shown is no change by the user.
            ((IDataGridViewEditingControl)editor).EditingControlValueChanged = false;
            DataGridView.NotifyCurrentCellDirty(false);
        }

        /// <summary>An empty input holds no value (Nothing), where Mono's text cell would fail to convert the empty text.</summary>
        public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter)
        {
            if (formattedValue == null || formattedValue as string == "") return null;
            return base.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter);
        }
    }

    /// <summary>Implements the editing-control side for an input control.</summary>
    internal sealed class EditingControlState
    {
        public DataGridView Grid;
        public int Row;
        public bool Changed;
    }

    /// <summary>DoubleInput as the editing control of a DataGridView cell.</summary>
    public class DataGridViewDoubleInputEditingControl : DoubleInput, IDataGridViewEditingControl
    {
        private readonly EditingControlState _s = new EditingControlState();

        public DataGridViewDoubleInputEditingControl() { BorderStyle = BorderStyle.None; ValueChanged += (o, e) => { _s.Changed = true; _s.Grid?.NotifyCurrentCellDirty(true); }; }

        public DataGridView EditingControlDataGridView { get => _s.Grid; set => _s.Grid = value; }
        public object EditingControlFormattedValue { get => IsEmpty ? "" : Value.ToString(); set { if (value == null || value.ToString() == "") IsEmpty = true; else if (double.TryParse(value.ToString(), out var d)) Value = d; } }
        public int EditingControlRowIndex { get => _s.Row; set => _s.Row = value; }
        public bool EditingControlValueChanged { get => _s.Changed; set => _s.Changed = value; }
        public Cursor EditingPanelCursor => Cursors.IBeam;
        public bool RepositionEditingControlOnValueChange => false;
        public void ApplyCellStyleToEditingControl(DataGridViewCellStyle s) { Font = s.Font; }
        public bool EditingControlWantsInputKey(Keys keyData, bool dataGridViewWantsInputKey) => (keyData & Keys.KeyCode) == Keys.Left || (keyData & Keys.KeyCode) == Keys.Right || (keyData & Keys.KeyCode) == Keys.Home || (keyData & Keys.KeyCode) == Keys.End || !dataGridViewWantsInputKey;
        public object GetEditingControlFormattedValue(DataGridViewDataErrorContexts context) { Commit(); return EditingControlFormattedValue; }
        public void PrepareEditingControlForEdit(bool selectAll) { Box.Focus(); if (selectAll) Box.SelectAll(); }
    }

    /// <summary>IntegerInput as the editing control of a DataGridView cell.</summary>
    public class DataGridViewIntegerInputEditingControl : IntegerInput, IDataGridViewEditingControl
    {
        private readonly EditingControlState _s = new EditingControlState();

        public DataGridViewIntegerInputEditingControl() { BorderStyle = BorderStyle.None; ValueChanged += (o, e) => { _s.Changed = true; _s.Grid?.NotifyCurrentCellDirty(true); }; }

        public DataGridView EditingControlDataGridView { get => _s.Grid; set => _s.Grid = value; }
        public object EditingControlFormattedValue { get => IsEmpty ? "" : Value.ToString(); set { if (value == null || value.ToString() == "") IsEmpty = true; else if (int.TryParse(value.ToString(), out var d)) Value = d; } }
        public int EditingControlRowIndex { get => _s.Row; set => _s.Row = value; }
        public bool EditingControlValueChanged { get => _s.Changed; set => _s.Changed = value; }
        public Cursor EditingPanelCursor => Cursors.IBeam;
        public bool RepositionEditingControlOnValueChange => false;
        public void ApplyCellStyleToEditingControl(DataGridViewCellStyle s) { Font = s.Font; }
        public bool EditingControlWantsInputKey(Keys keyData, bool dataGridViewWantsInputKey) => (keyData & Keys.KeyCode) == Keys.Left || (keyData & Keys.KeyCode) == Keys.Right || (keyData & Keys.KeyCode) == Keys.Home || (keyData & Keys.KeyCode) == Keys.End || !dataGridViewWantsInputKey;
        public object GetEditingControlFormattedValue(DataGridViewDataErrorContexts context) { Commit(); return EditingControlFormattedValue; }
        public void PrepareEditingControlForEdit(bool selectAll) { Box.Focus(); if (selectAll) Box.SelectAll(); }
    }

    /// <summary>DateTimeInput as the editing control of a DataGridView cell.</summary>
    public class DataGridViewDateTimeInputEditingControl : DateTimeInput, IDataGridViewEditingControl
    {
        private readonly EditingControlState _s = new EditingControlState();

        public DataGridViewDateTimeInputEditingControl() { ValueChanged += (o, e) => { _s.Changed = true; _s.Grid?.NotifyCurrentCellDirty(true); }; }

        public DataGridView EditingControlDataGridView { get => _s.Grid; set => _s.Grid = value; }
        public object EditingControlFormattedValue { get => IsEmpty ? "" : Value.ToString(); set { if (DateTime.TryParse(value?.ToString(), out var d)) Value = d; } }
        public int EditingControlRowIndex { get => _s.Row; set => _s.Row = value; }
        public bool EditingControlValueChanged { get => _s.Changed; set => _s.Changed = value; }
        public Cursor EditingPanelCursor => Cursors.Default;
        public bool RepositionEditingControlOnValueChange => false;
        public void ApplyCellStyleToEditingControl(DataGridViewCellStyle s) { Font = s.Font; }
        public bool EditingControlWantsInputKey(Keys keyData, bool dataGridViewWantsInputKey) => !dataGridViewWantsInputKey;
        public object GetEditingControlFormattedValue(DataGridViewDataErrorContexts context) => EditingControlFormattedValue;
        public void PrepareEditingControlForEdit(bool selectAll) { }
    }

    /// <summary>A column of double values edited with a DoubleInput.</summary>
    public partial class DataGridViewDoubleInputColumn : DataGridViewColumn, IInputColumn
    {
        public DataGridViewDoubleInputColumn() : base(new InputCell<DataGridViewDoubleInputEditingControl>()) { ValueType = typeof(double); }

        public double MinValue { get; set; } = double.MinValue;
        public double MaxValue { get; set; } = double.MaxValue;
        public double Increment { get; set; } = 1;
        public bool ShowUpDown { get; set; }
        public eHorizontalAlignment InputHorizontalAlignment { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();

        /// <summary>.NET numeric format of the shown value.</summary>
        public string DisplayFormat
        {
            get => DefaultCellStyle.Format;
            set => DefaultCellStyle.Format = value;
        }

        void IInputColumn.Setup(Control editor)
        {
            var d = (DoubleInput)editor;
            d.MinValue = MinValue; d.MaxValue = MaxValue; d.Increment = Increment; d.ShowUpDown = ShowUpDown;
            d.DisplayFormat = DisplayFormat; d.InputHorizontalAlignment = InputHorizontalAlignment;
            d.ButtonCustom.Visible = ButtonCustom.Visible; d.ButtonCustom.Text = ButtonCustom.Text;
        }

        public override object Clone()
        {
            var c = (DataGridViewDoubleInputColumn)base.Clone();
            c.MinValue = MinValue; c.MaxValue = MaxValue; c.Increment = Increment; c.ShowUpDown = ShowUpDown; c.InputHorizontalAlignment = InputHorizontalAlignment;
            return c;
        }
    }

    /// <summary>A column of integer values edited with an IntegerInput.</summary>
    public partial class DataGridViewIntegerInputColumn : DataGridViewColumn, IInputColumn
    {
        public DataGridViewIntegerInputColumn() : base(new InputCell<DataGridViewIntegerInputEditingControl>()) { ValueType = typeof(int); }

        public int MinValue { get; set; } = int.MinValue;
        public int MaxValue { get; set; } = int.MaxValue;
        public int Increment { get; set; } = 1;
        public bool ShowUpDown { get; set; }
        public eHorizontalAlignment InputHorizontalAlignment { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        public string DisplayFormat { get => DefaultCellStyle.Format; set => DefaultCellStyle.Format = value; }

        void IInputColumn.Setup(Control editor)
        {
            var d = (IntegerInput)editor;
            d.MinValue = MinValue; d.MaxValue = MaxValue; d.Increment = Increment; d.ShowUpDown = ShowUpDown;
            d.InputHorizontalAlignment = InputHorizontalAlignment;
            d.ButtonCustom.Visible = ButtonCustom.Visible; d.ButtonCustom.Text = ButtonCustom.Text;
        }

        public override object Clone()
        {
            var c = (DataGridViewIntegerInputColumn)base.Clone();
            c.MinValue = MinValue; c.MaxValue = MaxValue; c.Increment = Increment; c.ShowUpDown = ShowUpDown; c.InputHorizontalAlignment = InputHorizontalAlignment;
            c.ButtonCustom.Visible = ButtonCustom.Visible; c.ButtonCustom.Text = ButtonCustom.Text;
            return c;
        }
    }

    /// <summary>A column of dates edited with a DateTimeInput.</summary>
    public partial class DataGridViewDateTimeInputColumn : DataGridViewColumn, IInputColumn
    {
        public DataGridViewDateTimeInputColumn() : base(new InputCell<DataGridViewDateTimeInputEditingControl>()) { ValueType = typeof(DateTime); }

        public eDateTimePickerFormat Format { get; set; }
        public string CustomFormat { get; set; }
        public eHorizontalAlignment InputHorizontalAlignment { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public MonthCalendarAdv MonthCalendar { get; } = new MonthCalendarAdv();

        void IInputColumn.Setup(Control editor)
        {
            var d = (DateTimeInput)editor;
            d.Format = Format;
            if (!string.IsNullOrEmpty(CustomFormat)) d.CustomFormat = CustomFormat;
        }
    }

    /// <summary>A combo box column.</summary>
    public partial class DataGridViewComboBoxExColumn : DataGridViewComboBoxColumn
    {
        public DataGridViewComboBoxExColumn() { CellTemplate = new DataGridViewComboBoxExCell(); }

        public int ItemHeight { get; set; }
        public bool IntegralHeight { get; set; }
        public ImeMode ImeMode { get; set; }
        public RightToLeft RightToLeft { get; set; }
        public int DropDownHeight { get; set; }
        public ComboBoxStyle DropDownStyle { get; set; }
    }

    /// <summary>
    /// A combo box cell that shows the text of the list item whose value it holds and takes back the value of
    /// the text chosen (Mono's own combo box cell shows and parses the value itself).
    /// </summary>
    public class DataGridViewComboBoxExCell : DataGridViewComboBoxCell
    {
        private System.Collections.IEnumerable Entries => DataSource is IListSource s ? s.GetList() : DataSource as System.Collections.IEnumerable ?? Items;

        private static object Member(object item, string name) => string.IsNullOrEmpty(name) ? item : TypeDescriptor.GetProperties(item)[name]?.GetValue(item);

        protected override object GetFormattedValue(object value, int rowIndex, ref DataGridViewCellStyle cellStyle, TypeConverter valueTypeConverter, TypeConverter formattedValueTypeConverter, DataGridViewDataErrorContexts context)
        {
            foreach (var item in Entries)
                if (Equals(Member(item, ValueMember), value)) return Convert.ToString(Member(item, DisplayMember));
            return base.GetFormattedValue(value, rowIndex, ref cellStyle, valueTypeConverter, formattedValueTypeConverter, context);
        }

        public override void InitializeEditingControl(int rowIndex, object initialFormattedValue, DataGridViewCellStyle dataGridViewCellStyle)
        {
            // Mono's editor opens on the item its list's binding was last on: the item of the cell's own text, as .NET's.
            base.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle);
            if (DataGridView.EditingControl is ComboBox box) box.SelectedIndex = box.FindStringExact(Convert.ToString(initialFormattedValue));
        }

        public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter)
        {
            foreach (var item in Entries)
                if (Equals(Convert.ToString(Member(item, DisplayMember)), formattedValue)) return Member(item, ValueMember);
            return base.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter);
        }
    }

    /// <summary>A check box column.</summary>
    public partial class DataGridViewCheckBoxXColumn : DataGridViewCheckBoxColumn
    {
        public bool Checked { get; set; }
        public object CheckValue { get; set; }
        public CheckState CheckState { get; set; }
    }

    /// <summary>A button column.</summary>
    public partial class DataGridViewButtonXColumn : DataGridViewButtonColumn { }

    /// <summary>A read-only label column.</summary>
    public partial class DataGridViewLabelXColumn : DataGridViewTextBoxColumn { }

    /// <summary>A column that draws its integer (0-100) values as progress bars.</summary>
    public partial class DataGridViewProgressBarXColumn : DataGridViewColumn
    {
        public DataGridViewProgressBarXColumn() : base(new ProgressBarCell()) { }

        public bool TextVisible { get; set; }
        public string Text { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 100;

        private sealed class ProgressBarCell : DataGridViewTextBoxCell
        {
            protected override void Paint(Graphics g, Rectangle clipBounds, Rectangle cellBounds, int rowIndex, DataGridViewElementStates cellState, object value, object formattedValue, string errorText, DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
            {
                base.Paint(g, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle, advancedBorderStyle, paintParts & ~DataGridViewPaintParts.ContentForeground);
                var col = OwningColumn as DataGridViewProgressBarXColumn;
                double v = 0;
                try { if (value != null && value != DBNull.Value) v = Convert.ToDouble(value); } catch (FormatException) { }
                int min = col?.Minimum ?? 0, max = col?.Maximum ?? 100;
                double frac = max > min ? Math.Max(0, Math.Min(1, (v - min) / (max - min))) : 0;
                var r = Rectangle.Inflate(cellBounds, -3, -3);
                r.Width = Math.Max(0, r.Width - 1);
                using (var b = new SolidBrush(Color.LimeGreen)) g.FillRectangle(b, r.X, r.Y, (int)(r.Width * frac), r.Height);
                g.DrawRectangle(Pens.Gray, r);
                if (col == null || col.TextVisible)
                    TextRenderer.DrawText(g, Convert.ToString(formattedValue), cellStyle.Font, r, cellStyle.ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }
    }
}
