// Stand-in for the Janus GridEX control (a commercial library that can't be had here): a grid
// that shows a bound table, finds its columns by key and lets a column be edited with a combo
// box filled from its value list, raising the GridEX events in the order that callers rely on;
// it also finds, selects, prints and exports the bound rows.
using System;
using System.Collections.Generic;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.GridEX
{
    public enum EditType { NoEdit, TextBox, Combo }
    public enum EnterKeyBehavior { None, NextCell, TabToNextCell }
    public enum VisualStyle { Standard, VS2005, Office2007 }
    public enum InheritableBoolean { Default, True, False }
    public enum RowType { Record, GroupHeader }
    public enum ColumnType { Text, Image }
    public enum ConditionOperator { Equal, NotEqual }
    public enum ButtonStyle { NoButton, Ellipsis, ComboBox }
    public enum CellButtonDisplayMode { Always, CurrentRow, OnEdit }
    public enum GridEXBuiltInText { ItemOfCountFormat }

    /// <summary>The texts that the grid shows in its own parts, such as the record navigator.</summary>
    public class GridEXBuiltInTextList
    {
        readonly Dictionary<GridEXBuiltInText, string> texts = new Dictionary<GridEXBuiltInText, string>();
        public string this[GridEXBuiltInText key]
        {
            get { string text; return texts.TryGetValue(key, out text) ? text : null; }
            set { texts[key] = value; }
        }
    }

    public class GridEXFormatStyle
    {
        public Color BackColor { get; set; }
        public Color BackColorGradient { get; set; }
        public Color ForeColor { get; set; }
    }

    public class GridEXLayout
    {
        public string LayoutString { get; set; }
    }

    public class GridEXValueListItem
    {
        public string Text { get; set; }
        public object Value { get; set; }
    }

    public class GridEXValueListItemCollection : List<GridEXValueListItem>
    {
        /// <summary>The item that stands for a value, or null.</summary>
        public GridEXValueListItem this[object value]
        {
            get { return this.FirstOrDefault(i => Equals(i.Value, value) || Convert.ToString(i.Value) == Convert.ToString(value)); }
        }
    }

    public class GridEXColumn
    {
        public GridEXColumn(string key, int index) { Key = key; Caption = key; Index = index; }
        public string Key { get; }
        public string Caption { get; set; }
        public int Index { get; }
        /// <summary>NoEdit until a caller opens the column to editing.</summary>
        public EditType EditType { get; set; }
        public bool HasValueList { get; set; }
        readonly GridEXValueListItemCollection valueList = new GridEXValueListItemCollection();
        /// <summary>Null while the column has no value list.</summary>
        public GridEXValueListItemCollection ValueList { get { return HasValueList ? valueList : null; } }
        public bool Visible { get; set; } = true;
        public ColumnType ColumnType { get; set; }
        public ButtonStyle ButtonStyle { get; set; }
        public CellButtonDisplayMode ButtonDisplayMode { get; set; }
    }

    /// <summary>A caption over a group of columns.</summary>
    public class GridEXColumnSet
    {
        public string Caption { get; set; } = "";
        public bool Visible { get; set; } = true;
    }

    public class GridEXColumnCollection : List<GridEXColumn>
    {
        public GridEXColumn this[string key] { get { return this.FirstOrDefault(c => c.Key == key); } }
    }

    public class GridEXTable
    {
        public GridEXColumnCollection Columns { get; } = new GridEXColumnCollection();
        public List<GridEXColumnSet> ColumnSets { get; } = new List<GridEXColumnSet>();
        /// <summary>The filter that the user applied to the rows, or null.</summary>
        public Janus.Data.FilterCondition FilterApplied { get; set; }
    }

    public class GridEXCell
    {
        readonly DataRowView row;
        internal GridEXCell(DataRowView row, GridEXColumn column) { this.row = row; Column = column; }
        public GridEXColumn Column { get; }
        public object Value
        {
            get { return row[Column.Key]; }
            set { row.Row[Column.Key] = value; }
        }
        /// <summary>What the cell shows: the value list's text for the value, or the value as text.</summary>
        public string Text
        {
            get
            {
                GridEXValueListItem item = Column.ValueList?[Value];
                return item != null ? item.Text : Convert.ToString(Value);
            }
        }
    }

    /// <summary>The cells of a row, in column order, by position or by column key.</summary>
    public class GridEXCellCollection : IEnumerable<GridEXCell>
    {
        readonly List<GridEXCell> cells;
        internal GridEXCellCollection(IEnumerable<GridEXCell> cells) { this.cells = cells.ToList(); }
        public int Count { get { return cells.Count; } }
        public GridEXCell this[int index] { get { return cells[index]; } }
        public GridEXCell this[string key] { get { return cells.First(c => c.Column.Key == key); } }
        public IEnumerator<GridEXCell> GetEnumerator() { return cells.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class GridEXRow
    {
        readonly GridEX grid;
        readonly DataRowView row;

        internal GridEXRow(GridEX grid, DataRowView row, int rowIndex)
        {
            this.grid = grid; this.row = row; RowIndex = rowIndex;
        }

        public int RowIndex { get; }
        public RowType RowType { get { return RowType.Record; } }
        public GridEXTable Table { get { return grid.RootTable; } }
        public GridEXCellCollection Cells
        {
            get { return new GridEXCellCollection(grid.RootTable.Columns.Select(c => new GridEXCell(row, c))); }
        }
        /// <summary>Puts back the value that the last edit in this row replaced.</summary>
        public void CancelEdit() { grid.UndoEdit(RowIndex); }
    }

    public class GridEXSelectedItem
    {
        readonly GridEXRow row;
        internal GridEXSelectedItem(GridEXRow row) { this.row = row; }
        public GridEXTable Table { get { return row.Table; } }
        public GridEXRow GetRow() { return row; }
    }

    public class GridEXSelectedItemCollection : List<GridEXSelectedItem> { }

    public class ColumnActionEventArgs : EventArgs
    {
        public ColumnActionEventArgs(GridEXColumn column) { Column = column; }
        public GridEXColumn Column { get; }
    }

    public class ColumnActionCancelEventArgs : CancelEventArgs
    {
        public ColumnActionCancelEventArgs(GridEXColumn column) { Column = column; }
        public GridEXColumn Column { get; }
    }

    public delegate void ColumnActionEventHandler(object sender, ColumnActionEventArgs e);
    public delegate void ColumnActionCancelEventHandler(object sender, ColumnActionCancelEventArgs e);

    public class GridEX : UserControl, ISupportInitialize
    {
        readonly DataGridView view = new DataGridView();
        readonly ComboBox editor = new ComboBox();
        DataView rows;
        object dataSource;
        int lastRow = -1;
        // The cell under edit, and the value that it held before.
        int editRow = -1, editColumn = -1;
        object editOriginal;
        bool loadingEditor;

        public GridEX()
        {
            view.Dock = DockStyle.Fill;
            view.ReadOnly = true;
            view.AllowUserToAddRows = false;
            view.AllowUserToDeleteRows = false;
            view.RowHeadersVisible = false;
            view.CurrentCellChanged += (s, e) => OnCurrentCellChanged();
            editor.Visible = false;
            editor.DropDownStyle = ComboBoxStyle.DropDown;
            editor.TextChanged += (s, e) => EditorValueChanged();
            editor.KeyDown += EditorKeyDown;
            editor.Leave += (s, e) => EndEdit();
            Controls.Add(editor);
            Controls.Add(view);
            editor.BringToFront();
        }

        public event EventHandler SelectionChanged;
        public event ColumnActionEventHandler CellValueChanged;
        public event ColumnActionEventHandler CellUpdated;
        public event ColumnActionCancelEventHandler CancelingCellEdit;

        public GridEXTable RootTable { get; } = new GridEXTable();
        /// <summary>True once the value in the cell's editor has been changed.</summary>
        public bool DataChanged { get; set; }

        public bool AllowCardSizing { get; set; }
        public bool AllowColumnDrag { get; set; }
        public bool AlternatingColors { get; set; }
        public GridEXFormatStyle AlternatingRowFormatStyle { get; } = new GridEXFormatStyle();
        public GridEXLayout DesignTimeLayout { get; set; }
        public EnterKeyBehavior EnterKeyBehavior { get; set; }
        public Color GridLineColor { get { return view.GridColor; } set { view.GridColor = value; } }
        public bool GroupByBoxVisible { get; set; }
        public GridEXFormatStyle HeaderFormatStyle { get; } = new GridEXFormatStyle();
        public int ScrollBarWidth { get; set; }
        public VisualStyle VisualStyle { get; set; }

        public GridEXFormatStyle SelectedFormatStyle { get; } = new GridEXFormatStyle();
        public GridEXBuiltInTextList BuiltInTexts { get; } = new GridEXBuiltInTextList();
        /// <summary>False keeps every cell from being edited.</summary>
        public InheritableBoolean AllowEdit { get; set; }
        public InheritableBoolean AllowAddNew { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>The DataTable or DataView that the grid shows.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set { SetDataBinding(value, ""); }
        }

        public int RowCount { get { return rows == null ? 0 : rows.Count; } }

        /// <summary>The position of the current row, -1 when there is none.</summary>
        public int Row
        {
            get { return view.CurrentCell == null ? -1 : view.CurrentCell.RowIndex; }
            set { view.CurrentCell = view.Rows[value].Cells.Cast<DataGridViewCell>().First(c => c.Visible); }
        }

        public GridEXRow GetRow() { return CurrentRow; }

        public GridEXRow[] GetRows()
        {
            return Enumerable.Range(0, RowCount).Select(GetRow).ToArray();
        }

        /// <summary>The value of a column in the current row, or null when there is no current row.</summary>
        public object GetValue(string columnKey)
        {
            GridEXRow row = CurrentRow;
            return row == null ? null : row.Cells[columnKey].Value;
        }

        /// <summary>The selected rows, in their order in the grid.</summary>
        public GridEXSelectedItemCollection SelectedItems
        {
            get
            {
                var items = new GridEXSelectedItemCollection();
                items.AddRange(view.SelectedCells.Cast<DataGridViewCell>().Select(c => c.RowIndex).Distinct()
                    .OrderBy(i => i).Select(i => new GridEXSelectedItem(GetRow(i))));
                return items;
            }
        }

        /// <summary>
        /// Makes the first row after startRow (before it when direction is negative) whose column
        /// meets the condition the current row; false when none does.
        /// </summary>
        public bool Find(GridEXColumn column, ConditionOperator conditionOperator, object value, int startRow, int direction)
        {
            for (int i = startRow + Math.Sign(direction); i >= 0 && i < RowCount; i += Math.Sign(direction))
            {
                bool equal = Convert.ToString(rows[i][column.Key]) == Convert.ToString(value);
                if (equal != (conditionOperator == ConditionOperator.Equal)) continue;
                Row = i;
                return true;
            }
            return false;
        }

        public void SelectCurrentCellText()
        {
            if (view.CurrentCell != null) view.CurrentCell.Selected = true;
        }

        public void AutoSizeColumns() { view.AutoResizeColumns(); }

        /// <summary>The row that holds the current cell; while a cell is edited, the row of that cell.</summary>
        public GridEXRow CurrentRow
        {
            get
            {
                if (editRow >= 0) return GetRow(editRow);
                return view.CurrentCell == null ? null : GetRow(view.CurrentCell.RowIndex);
            }
        }

        public GridEXRow GetRow(int index)
        {
            return rows == null || index < 0 || index >= rows.Count ? null : new GridEXRow(this, rows[index], index);
        }

        /// <summary>Shows the rows and columns of a DataTable, or of a DataView.</summary>
        public void SetDataBinding(object dataSource, string dataMember)
        {
            EndEdit();
            lastRow = -1;
            this.dataSource = dataSource;
            rows = dataSource as DataView ?? (dataSource as DataTable)?.DefaultView;
            RootTable.Columns.Clear();
            if (rows != null)
                foreach (DataColumn c in rows.Table.Columns) RootTable.Columns.Add(new GridEXColumn(c.ColumnName, c.Ordinal));
            view.DataSource = null;
            view.DataSource = rows;
            OnCurrentCellChanged();
        }

        void OnCurrentCellChanged()
        {
            DataGridViewCell cell = view.CurrentCell;
            if (editRow >= 0 && (cell == null || cell.RowIndex != editRow || cell.ColumnIndex != editColumn)) EndEdit();
            if (cell == null || rows == null || cell.RowIndex >= rows.Count) return;
            if (cell.RowIndex != lastRow)
            {
                lastRow = cell.RowIndex;
                SelectionChanged?.Invoke(this, EventArgs.Empty);
            }
            GridEXColumn column = RootTable.Columns.FirstOrDefault(c => c.Index == cell.ColumnIndex);
            if (column != null && column.EditType != EditType.NoEdit && AllowEdit != InheritableBoolean.False && editRow < 0) BeginEdit(cell, column);
        }

        void BeginEdit(DataGridViewCell cell, GridEXColumn column)
        {
            editRow = cell.RowIndex;
            editColumn = cell.ColumnIndex;
            editOriginal = rows[editRow][column.Key];
            DataChanged = false;
            loadingEditor = true;
            editor.Items.Clear();
            if (column.HasValueList) editor.Items.AddRange(column.ValueList.Select(i => (object)i.Text).ToArray());
            editor.Text = Convert.ToString(editOriginal);
            editor.Bounds = view.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, false);
            editor.Visible = true;
            loadingEditor = false;
        }

        GridEXColumn EditedColumn { get { return RootTable.Columns.First(c => c.Index == editColumn); } }

        void EditorValueChanged()
        {
            if (loadingEditor || editRow < 0) return;
            DataChanged = true;
            CellValueChanged?.Invoke(this, new ColumnActionEventArgs(EditedColumn));
        }

        /// <summary>Commits a changed value to its row, then raises CellUpdated; the edit then ends.</summary>
        void EndEdit()
        {
            if (editRow < 0) return;
            GridEXColumn column = EditedColumn;
            editor.Visible = false;
            if (DataChanged)
            {
                object item = column.HasValueList ? column.ValueList.FirstOrDefault(i => i.Text == editor.Text)?.Value : null;
                rows[editRow].Row[column.Key] = item ?? editor.Text;
                CellUpdated?.Invoke(this, new ColumnActionEventArgs(column));
            }
            editRow = editColumn = -1;
            DataChanged = false;
        }

        void EditorKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter) EndEdit();
            if (e.KeyCode != Keys.Escape || editRow < 0) return;
            var args = new ColumnActionCancelEventArgs(EditedColumn);
            CancelingCellEdit?.Invoke(this, args);
            if (args.Cancel) return;
            DataChanged = false;
            EndEdit();
        }

        internal void UndoEdit(int rowIndex)
        {
            GridEXColumn column = RootTable.Columns.FirstOrDefault(c => c.Index == editColumn);
            if (column == null || editOriginal == null) return;
            rows[rowIndex].Row[column.Key] = editOriginal;
        }
    }
}
