// Stand-in for what the C1.Win.C1TrueDBGrid grid and dropdown share: a DataGridView showing the rows of a BindingSource,
// with the current row and column, cell values by row and field, columns made from the list's fields and the grid events.
// The DataGridView runs in virtual mode: it asks the list for each value and hands edits back, and the BindingSource alone
// holds the current row. (Mono's DataGridView, bound to a list, fails when the list shrinks under the current row and adds
// committed new rows twice.)
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class TrueDBGridBase : Control, ISupportInitialize
    {
        internal readonly DataGridView View;
        internal readonly List<C1DataColumn> ColumnList = new List<C1DataColumn>();
        internal readonly List<KeyValuePair<Regex, Style>> GridRegexStyles = new List<KeyValuePair<Regex, Style>>();
        private readonly HashSet<Control> hookedEditors = new HashSet<Control>();
        // The rows added on the add-new row, until the cursor leaves them.
        private readonly HashSet<object> newItems = new HashSet<object>();
        private BindingSource source;
        private object dataSource;
        private int col;
        private bool newRowPending;
        private bool cellUpdated;
        private bool alternatingRows;
        private bool allowAddNew;
        private bool allowDelete;
        private bool moving;
        private bool addingNew;
        private bool rejectEdit;
        // The item of the row the cursor is on, and the row being edited in the grid (its edit is ended when left).
        private object currentItem;
        private object editedItem;
        private int leavingRow = -1;

        public TrueDBGridBase()
        {
            View = new DataGridView
            {
                Dock = DockStyle.Fill,
                VirtualMode = true,
                AutoGenerateColumns = false,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                MultiSelect = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                RowHeadersWidth = 20,
            };
            Columns = new C1DataColumnCollection(ColumnList);
            StyleSet = new GridStyleCollection((s, e) => ApplyStyles());
            Controls.Add(View);

            // While a cell is edited its editor raises the key events; Mono's grid raises the first key again.
            View.KeyDown += View_KeyDown;
            View.KeyUp += (s, e) => { if (!EditorKeys) OnKeyUp(e); };
            View.KeyPress += (s, e) => { if (!EditorKeys) OnKeyPress(e); };
            View.Click += (s, e) => OnClick(e);
            View.DoubleClick += (s, e) => OnDoubleClick(e);
            View.MouseClick += (s, e) => OnMouseClick(new MouseEventArgs(e.Button, e.Clicks, e.X + View.Left, e.Y + View.Top, e.Delta));
            View.EditingControlShowing += View_EditingControlShowing;
            View.CellValueNeeded += View_CellValueNeeded;
            View.CellValuePushed += View_CellValuePushed;
            View.CellBeginEdit += View_CellBeginEdit;
            View.CellValidating += View_CellValidating;
            View.CellEndEdit += View_CellEndEdit;
            View.CurrentCellChanged += View_CurrentCellChanged;
            View.CellFormatting += View_CellFormatting;
            View.DataError += (s, e) => { e.ThrowException = false; MessageBox.Show(e.Exception.Message, Name); };
        }

        /// <summary>Styles kept by name; "Normal" and "EvenRow" colour and size the cells.</summary>
        internal GridStyleCollection StyleSet { get; }

        public C1DataColumnCollection Columns { get; }

        /// <summary>Resource string of the original designer; kept as given, the columns come from the data.</summary>
        public string PropBag { get; set; }

        public bool UseCompatibleTextRendering { get; set; }

        public bool AlternatingRows
        {
            get { return alternatingRows; }
            set { alternatingRows = value; ApplyStyles(); }
        }

        public bool AllowColMove
        {
            get { return View.AllowUserToOrderColumns; }
            set { View.AllowUserToOrderColumns = value; }
        }

        public BorderStyle BorderStyle
        {
            get { return View.BorderStyle; }
            set { View.BorderStyle = value; }
        }

        public object DataSource
        {
            get { return dataSource; }
            set { SetDataBinding(value, null, true); }
        }

        public void SetDataBinding(object dataSource, string dataMember)
        {
            SetDataBinding(dataSource, dataMember, false);
        }

        /// <summary>
        /// Binds the grid. A BindingSource is used as it is (the member names the table it already shows), so the grid, the
        /// form's navigator and the code share one current row. With holdFields the columns already there stay, in their
        /// order; fields the list lacks are dropped and new ones added.
        /// </summary>
        public void SetDataBinding(object dataSource, string dataMember, bool holdFields)
        {
            var newSource = dataSource as BindingSource ?? (dataSource == null ? null : new BindingSource(dataSource, dataMember));
            this.dataSource = dataSource;
            if (newSource != source)
            {
                if (source != null)
                {
                    source.ListChanged -= Source_ListChanged;
                    source.PositionChanged -= Source_PositionChanged;
                    source.AddingNew -= Source_AddingNew;
                }
                source = newSource;
                if (source != null)
                {
                    source.ListChanged += Source_ListChanged;
                    source.PositionChanged += Source_PositionChanged;
                    source.AddingNew += Source_AddingNew;
                }
            }
            if (!holdFields) RemoveColumns(ColumnList.ToList());
            Reload();
        }

        internal BindingSource Source { get { return source; } }

        /// <summary>Rows of the list.</summary>
        internal int RowCount
        {
            get { return source == null ? 0 : source.Count; }
        }

        /// <summary>
        /// Lets the user add rows: Down on the last row (or in an empty grid) shows the add-new row, added to the list once
        /// something is written in it; Splits(0).Rows counts the add-new row.
        /// </summary>
        internal bool AddNewRowShown
        {
            get { return allowAddNew; }
            set { allowAddNew = value; }
        }

        /// <summary>Lets the user delete the current row with the Delete key.</summary>
        internal bool DeleteAllowed
        {
            get { return allowDelete; }
            set { allowDelete = value; }
        }

        private bool EditorKeys { get { return View.IsCurrentCellInEditMode && View.EditingControl != null; } }

        /// <summary>Index of the current row; the row after the last one (the add-new row) while a new row is being started or the list is empty.</summary>
        public int Row
        {
            get
            {
                if (source == null) return -1;
                if (leavingRow >= 0) return leavingRow;
                if (newRowPending || (allowAddNew && source.Count == 0)) return source.Count;
                return source.Position;
            }
            set
            {
                if (source == null) return;
                if (value >= 0 && value < source.Count)
                {
                    newRowPending = false;
                    source.Position = value;
                }
                else if (value == source.Count && allowAddNew)
                {
                    source.EndEdit();
                    newRowPending = true;
                }
            }
        }

        /// <summary>Index in Columns of the current column.</summary>
        public int Col
        {
            get { return View.CurrentCell != null ? View.CurrentCell.ColumnIndex : col; }
            set
            {
                col = value;
                if (source != null) ShowPosition();
            }
        }

        public object this[int row, int col]
        {
            get { return GetCellValue(row, ColumnList[col]); }
            set { SetCellValue(row, ColumnList[col], value); }
        }

        public object this[int row, string col]
        {
            get { return GetCellValue(row, Columns[col]); }
            set { SetCellValue(row, Columns[col], value); }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        internal virtual void FilterChanged()
        {
        }

        /// <summary>The value at a row of the list; the edited text while that cell is being edited.</summary>
        internal object GetCellValue(int row, C1DataColumn column)
        {
            var property = FindProperty(column);
            var cell = View.CurrentCell;
            if (View.IsCurrentCellInEditMode && cell.OwningColumn == column.GridColumn && cell.RowIndex == row)
            {
                var edited = cell.EditedFormattedValue;
                try { return ToFieldValue(property.PropertyType, edited); }
                catch (FormatException) { return edited; }
            }
            if (row == -1 || row == RowCount) return DBNull.Value;
            if (row < -1 || row > RowCount) throw new ArgumentOutOfRangeException("row");
            return property.GetValue(source[row]) ?? DBNull.Value;
        }

        /// <summary>Writes a value to a row of the list; on the add-new row it adds the row first.</summary>
        internal void SetCellValue(int row, C1DataColumn column, object value)
        {
            var cell = View.CurrentCell;
            if (View.IsCurrentCellInEditMode && cell.OwningColumn == column.GridColumn && cell.RowIndex == row && View.EditingControl != null)
            {
                View.EditingControl.Text = Convert.ToString(value, CultureInfo.CurrentCulture);
                return;
            }
            if (source != null && row == source.Count && (newRowPending || allowAddNew))
            {
                newRowPending = false;
                source.AddNew();
                row = source.Position;
                newItems.Add(source[row]);
            }
            if (source == null || row < 0 || row >= source.Count) throw new ArgumentOutOfRangeException("row");
            var property = FindProperty(column);
            property.SetValue(source[row], ToFieldValue(property.PropertyType, value));
        }

        private PropertyDescriptor FindProperty(C1DataColumn column)
        {
            var property = source == null ? null : source.GetItemProperties(null).Find(column.DataField, true);
            if (property == null) throw new InvalidOperationException("The list has no field " + column.DataField);
            return property;
        }

        /// <summary>Turns what the code or the user gives (text, numbers, Nothing) into a value of the field's type.</summary>
        internal static object ToFieldValue(Type type, object value)
        {
            if (value == null || value is DBNull) return DBNull.Value;
            if (type.IsInstanceOfType(value) || type == typeof(object)) return value;
            if (value is string && ((string)value).Trim().Length == 0) return DBNull.Value;
            if (type == typeof(string)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            return Convert.ChangeType(value, type, CultureInfo.CurrentCulture);
        }

        public void Delete()
        {
            if (newRowPending)
            {
                newRowPending = false;
                Reload();
                return;
            }
            if (source == null || source.Position < 0 || source.Position >= source.Count) return;
            View.CancelEdit();
            newItems.Remove(source.Current);
            if (editedItem == source.Current) editedItem = null;
            source.RemoveCurrent();
        }

        public void MoveFirst()
        {
            newRowPending = false;
            source?.MoveFirst();
        }

        public void MoveLast()
        {
            newRowPending = false;
            source?.MoveLast();
        }

        public void MoveNext()
        {
            newRowPending = false;
            source?.MoveNext();
        }

        public void MovePrevious()
        {
            newRowPending = false;
            source?.MovePrevious();
        }

        private void Source_AddingNew(object sender, AddingNewEventArgs e)
        {
            addingNew = true;
        }

        private void Source_ListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.ItemAdded && addingNew)
            {
                // A row added through the BindingSource (the grid's or the navigator's Add) becomes the current row, as
                // AddNew does on .NET; Mono's BindingSource leaves the position where it was.
                addingNew = false;
                source.Position = e.NewIndex;
                Reload();
                currentItem = source.Current;
                return;
            }
            if (e.ListChangedType == ListChangedType.ItemChanged && e.NewIndex >= 0 && e.NewIndex < View.RowCount)
            {
                View.InvalidateRow(e.NewIndex);
                return;
            }
            if (e.ListChangedType == ListChangedType.ItemDeleted)
            {
                newItems.RemoveWhere(i => source.IndexOf(i) < 0);
                if (editedItem != null && source.IndexOf(editedItem) < 0) editedItem = null;
            }
            if (e.ListChangedType == ListChangedType.Reset)
            {
                newRowPending = false;
                newItems.Clear();
                currentItem = editedItem = null;
            }
            Reload();
        }

        private void Source_PositionChanged(object sender, EventArgs e)
        {
            newRowPending = false;
            ShowPosition();
        }

        /// <summary>Makes the columns and rows match the list (and the add-new row while it is started) and puts the cursor on its current row.</summary>
        private void Reload()
        {
            SyncColumns();
            int count = source == null || View.Columns.Count == 0 ? 0 : source.Count + (newRowPending ? 1 : 0);
            if (View.RowCount != count)
            {
                moving = true;
                if (View.CurrentCell != null && View.CurrentCell.RowIndex >= count) View.CurrentCell = null;
                View.RowCount = count;
                moving = false;
            }
            View.Invalidate();
            ShowPosition();
        }

        /// <summary>Moves the grid's current cell to the BindingSource's current row.</summary>
        private void ShowPosition()
        {
            int row = source == null ? -1 : newRowPending ? source.Count : source.Position;
            if (row < 0 || row >= View.RowCount || View.Columns.Count == 0) return;
            int column = col >= 0 && col < View.Columns.Count && View.Columns[col].Visible ? col : FirstVisibleColumn();
            if (column < 0) return;
            var cell = View.CurrentCell;
            if (cell != null && cell.RowIndex == row && cell.ColumnIndex == column) return;
            moving = true;
            try { View.CurrentCell = View[column, row]; }
            finally { moving = false; }
            RowChanged();
        }

        private int FirstVisibleColumn()
        {
            var first = View.Columns.GetFirstColumn(DataGridViewElementStates.Visible);
            return first == null ? -1 : first.Index;
        }

        /// <summary>Makes one column per field of the list (child lists left out), keeping the columns that are there.</summary>
        private void SyncColumns()
        {
            var properties = source == null ? null : source.GetItemProperties(null);
            if (properties == null || properties.Count == 0) return;
            var fields = properties.Cast<PropertyDescriptor>().Where(p => !typeof(System.Collections.IList).IsAssignableFrom(p.PropertyType)).ToList();
            var names = new HashSet<string>(fields.Select(p => p.Name), StringComparer.OrdinalIgnoreCase);
            var gone = ColumnList.Where(c => !names.Contains(c.DataField)).ToList();
            if (gone.Count > 0) RemoveColumns(gone);
            bool added = false;
            foreach (var field in OrderNewFields(fields))
            {
                if (ColumnList.Any(c => string.Equals(c.DataField, field.Name, StringComparison.OrdinalIgnoreCase))) continue;
                DataGridViewColumn gridColumn = field.PropertyType == typeof(bool) ? (DataGridViewColumn)new DataGridViewCheckBoxColumn() : new DataGridViewTextBoxColumn();
                gridColumn.Name = field.Name;
                gridColumn.HeaderText = field.DisplayName;
                gridColumn.ValueType = Nullable.GetUnderlyingType(field.PropertyType) ?? field.PropertyType;
                gridColumn.SortMode = DataGridViewColumnSortMode.NotSortable;
                View.Columns.Add(gridColumn);
                ColumnList.Add(new C1DataColumn(this, gridColumn, field.Name));
                added = true;
            }
            if (added || gone.Count > 0) OnColumnsChanged();
        }

        /// <summary>Order in which fields without a column get one (the layout file's order, in the grid).</summary>
        internal virtual IEnumerable<PropertyDescriptor> OrderNewFields(List<PropertyDescriptor> fields)
        {
            return fields;
        }

        internal virtual void OnColumnsChanged()
        {
        }

        private void RemoveColumns(List<C1DataColumn> columns)
        {
            foreach (var column in columns)
            {
                View.Columns.Remove(column.GridColumn);
                ColumnList.Remove(column);
            }
        }

        /// <summary>Filter-bar texts and picked values become the BindingSource filter, so Row and Rows count the shown rows.</summary>
        internal void ApplyFilter()
        {
            if (source == null || !source.SupportsFiltering) return;
            var terms = new List<string>();
            foreach (var column in ColumnList)
            {
                string field = "Convert([" + column.DataField.Replace("]", "\\]") + "], 'System.String')";
                if (column.FilterValues.Count > 0)
                {
                    var values = column.FilterValues.Where(v => v.Length > 0).Select(v => "'" + v.Replace("'", "''") + "'").ToList();
                    var parts = new List<string>();
                    if (values.Count > 0) parts.Add(field + " IN (" + string.Join(",", values) + ")");
                    if (column.FilterValues.Contains("")) parts.Add("(" + field + " IS NULL OR " + field + " = '')");
                    terms.Add("(" + string.Join(" OR ", parts) + ")");
                }
                else if (column.FilterText.Length > 0)
                {
                    terms.Add(field + " LIKE '%" + EscapeLike(column.FilterText) + "%'");
                }
            }
            string filter = terms.Count == 0 ? null : string.Join(" AND ", terms);
            if (source.Filter != filter) source.Filter = filter;
        }

        private static string EscapeLike(string text)
        {
            var sb = new StringBuilder();
            foreach (char c in text)
            {
                if (c == '*' || c == '%' || c == '[' || c == ']') sb.Append('[').Append(c).Append(']');
                else if (c == '\'') sb.Append("''");
                else sb.Append(c);
            }
            return sb.ToString();
        }

        /// <summary>Puts the "Normal" and "EvenRow" styles on the cells.</summary>
        internal void ApplyStyles()
        {
            var normal = StyleSet.Find("Normal");
            var cellStyle = new DataGridViewCellStyle(View.DefaultCellStyle);
            cellStyle.Font = normal != null && normal.HasFont ? normal.Font : Font;
            if (normal != null) normal.ApplyTo(cellStyle);
            View.DefaultCellStyle = cellStyle;
            View.ColumnHeadersDefaultCellStyle.Font = cellStyle.Font;
            var alternate = new DataGridViewCellStyle();
            if (alternatingRows)
            {
                var even = StyleSet.Find("EvenRow");
                alternate.BackColor = even != null && !even.BackColor.IsEmpty ? even.BackColor : Color.FromArgb(232, 240, 250);
                if (even != null) even.ApplyTo(alternate);
            }
            View.AlternatingRowsDefaultCellStyle = alternate;
            OnStylesApplied();
        }

        internal virtual void OnStylesApplied()
        {
        }

        private void View_CellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
        {
            if (source == null || e.RowIndex >= source.Count || e.ColumnIndex >= ColumnList.Count) return;
            var column = ColumnList.First(c => c.GridColumn.Index == e.ColumnIndex);
            var property = source.GetItemProperties(null).Find(column.DataField, true);
            if (property != null) e.Value = property.GetValue(source[e.RowIndex]);
        }

        /// <summary>An edit of the user: the row's edit is begun (ended when the row is left) and the value written.</summary>
        private void View_CellValuePushed(object sender, DataGridViewCellValueEventArgs e)
        {
            if (rejectEdit || source == null) return;
            if (e.RowIndex == source.Count)
            {
                source.AddNew();
                newItems.Add(source.Current);
            }
            if (e.RowIndex >= source.Count) return;
            var item = source[e.RowIndex];
            if (item != editedItem)
            {
                editedItem = item;
                (item as IEditableObject)?.BeginEdit();
            }
            var column = ColumnList.First(c => c.GridColumn.Index == e.ColumnIndex);
            var property = FindProperty(column);
            property.SetValue(item, ToFieldValue(property.PropertyType, e.Value));
        }

        private void View_KeyDown(object sender, KeyEventArgs e)
        {
            if (EditorKeys) return;
            OnKeyDown(e);
            if (e.Handled || e.Modifiers != Keys.None || source == null) return;
            if (e.KeyCode == Keys.Delete && allowDelete && !View.ReadOnly)
            {
                Delete();
                e.Handled = true;
                return;
            }
            if (e.KeyCode != Keys.Down || !allowAddNew || newRowPending || source.Position < source.Count - 1) return;
            var args = new CancelEventArgs();
            BeforeInsert?.Invoke(this, args);
            if (args.Cancel) return;
            // The row left ends its edit first (a new row, once kept, moves in the list), then the add-new row is shown;
            // the list gets a row once something is written in it.
            var left = currentItem;
            currentItem = null;
            if (left != null) LeaveRow(left);
            newRowPending = true;
            Reload();
            e.Handled = true;
        }

        private void View_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            if (!hookedEditors.Add(e.Control)) return;
            e.Control.KeyDown += (s, a) => OnKeyDown(a);
            e.Control.KeyUp += (s, a) => OnKeyUp(a);
            e.Control.KeyPress += (s, a) => OnKeyPress(a);
        }

        // A column with a drop-down list is edited by picking a row of the list.
        private void View_CellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            var column = e.ColumnIndex >= 0 && e.ColumnIndex < ColumnList.Count ? ColumnList[e.ColumnIndex] : null;
            if (column?.DropDown == null) return;
            e.Cancel = true;
            if (!View.Columns[e.ColumnIndex].Displayed) View.FirstDisplayedScrollingColumnIndex = e.ColumnIndex;
            column.DropDown.Open(this, column, View.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, false));
        }

        private void View_CellValidating(object sender, DataGridViewCellValidatingEventArgs e)
        {
            var cell = View.CurrentCell;
            bool changed = View.IsCurrentCellDirty || (View.IsCurrentCellInEditMode &&
                Convert.ToString(e.FormattedValue, CultureInfo.CurrentCulture) != Convert.ToString(cell.FormattedValue, CultureInfo.CurrentCulture));
            if (changed)
            {
                var update = new BeforeColUpdateEventArgs();
                BeforeColUpdate?.Invoke(this, update);
                if (update.Cancel)
                {
                    // The edit is dropped: the value isn't written, and the cell shows the list's value again.
                    rejectEdit = true;
                    View.CancelEdit();
                    return;
                }
                cellUpdated = true;
            }
            if (moving) return;
            var change = new CancelEventArgs();
            BeforeRowColChange?.Invoke(this, change);
            e.Cancel = change.Cancel;
        }

        private void View_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            rejectEdit = false;
            if (!cellUpdated) return;
            cellUpdated = false;
            AfterColUpdate?.Invoke(this, new ColEventArgs());
        }

        private void View_CurrentCellChanged(object sender, EventArgs e)
        {
            var cell = View.CurrentCell;
            if (cell == null) return;
            col = cell.ColumnIndex;
            if (moving) return;
            if (source != null)
            {
                // The row after the list's rows is the add-new row.
                newRowPending = cell.RowIndex >= source.Count;
                if (!newRowPending && source.Position != cell.RowIndex) source.Position = cell.RowIndex;
            }
            RowChanged();
        }

        /// <summary>Ends the edit of a row the cursor left, then raises RowColChange.</summary>
        private void RowChanged()
        {
            var item = source != null && !newRowPending && source.Position >= 0 && source.Position < source.Count ? source.Current : null;
            if (currentItem != null && currentItem != item) LeaveRow(currentItem);
            currentItem = item;
            RowColChange?.Invoke(this, new RowColChangeEventArgs());
        }

        /// <summary>
        /// BeforeUpdate may cancel the row's edit (a new row is then dropped); a kept new row raises AfterInsert. Both
        /// happen once the cursor move is done (Down onto the add-new row: BeforeUpdate before it is shown): the handlers
        /// may save and reload the list.
        /// </summary>
        private void LeaveRow(object item)
        {
            var editable = item as IEditableObject;
            bool inserted = newItems.Contains(item);
            // A row whose edit the form has ended (its save commits the BindingSource) is not being edited any more.
            var row = item as System.Data.DataRowView;
            if (item == editedItem && row != null && !row.IsEdit && !row.IsNew) editedItem = null;
            if (item == editedItem)
            {
                editedItem = null;
                var args = new CancelEventArgs();
                // While BeforeUpdate runs, Row (and so Columns(..).Value) is still the row being left.
                leavingRow = source.IndexOf(item);
                try { BeforeUpdate?.Invoke(this, args); }
                finally { leavingRow = -1; }
                if (args.Cancel)
                {
                    if (inserted) DropNewRow(item);
                    else editable?.CancelEdit();
                    return;
                }
            }
            editable?.EndEdit();
            if (!inserted) return;
            newItems.Remove(item);
            if (IsHandleCreated) BeginInvoke(new Action(() => AfterInsert?.Invoke(this, EventArgs.Empty)));
        }

        private void DropNewRow(object item)
        {
            newItems.Remove(item);
            if (IsHandleCreated) BeginInvoke(new Action(() => { int i = source.IndexOf(item); if (i >= 0) source.RemoveAt(i); }));
        }

        private void View_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var column = ColumnList.FirstOrDefault(c => c.GridColumn.Index == e.ColumnIndex);
            if (column == null) return;
            string text = Convert.ToString(e.Value, CultureInfo.CurrentCulture);
            foreach (var rule in GridRegexStyles.Concat(column.Display.RegexStyles))
                if (rule.Key.IsMatch(text)) rule.Value.ApplyTo(e.CellStyle);
        }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            View.Focus();
        }

        public event EventHandler<CancelEventArgs> BeforeInsert;
        public event EventHandler AfterInsert;
        public event EventHandler<BeforeColUpdateEventArgs> BeforeColUpdate;
        public event EventHandler<CancelEventArgs> BeforeRowColChange;
        public event EventHandler<CancelEventArgs> BeforeUpdate;
        public event EventHandler<RowColChangeEventArgs> RowColChange;
        public event EventHandler<ColEventArgs> AfterColUpdate;
    }
}
