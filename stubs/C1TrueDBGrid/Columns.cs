// Stand-in for the column, display-column and split objects of C1.Win.C1TrueDBGrid (Columns(..), Splits(0).DisplayColumns(..),
// Splits(0).Rows): each column is one DataGridView column bound to one field of the grid's list.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>A data column: its field, the current row's value and its filter-bar settings.</summary>
    public class C1DataColumn
    {
        private readonly TrueDBGridBase grid;
        private string filterText = "";
        private bool filterApplyText;
        private bool filterDropdown;

        internal C1DataColumn(TrueDBGridBase grid, DataGridViewColumn gridColumn, string dataField)
        {
            this.grid = grid;
            GridColumn = gridColumn;
            DataField = dataField;
            Display = new C1DisplayColumn(this);
        }

        internal DataGridViewColumn GridColumn { get; }
        internal C1DisplayColumn Display { get; }

        /// <summary>Values picked in the filter drop-down; empty when the filter text is typed.</summary>
        internal List<string> FilterValues { get; } = new List<string>();

        public string DataField { get; }

        /// <summary>The value of this column in the current row (DBNull when there is none).</summary>
        public object Value
        {
            get { return grid.GetCellValue(grid.Row, this); }
            set { grid.SetCellValue(grid.Row, this, value); }
        }

        /// <summary>Text in the filter bar: rows whose text contains it are shown.</summary>
        public string FilterText
        {
            get { return filterText; }
            set
            {
                filterText = value ?? "";
                FilterValues.Clear();
                grid.FilterChanged();
            }
        }

        /// <summary>True while the filter text holds the values picked in the drop-down; False turns it back into typed text.</summary>
        public bool FilterApplyText
        {
            get { return filterApplyText; }
            set
            {
                filterApplyText = value;
                if (!value && FilterValues.Count > 0)
                {
                    FilterValues.Clear();
                    grid.FilterChanged();
                }
            }
        }

        /// <summary>Shows a button in the filter bar cell that lists the column's values.</summary>
        public bool FilterDropdown
        {
            get { return filterDropdown; }
            set { filterDropdown = value; grid.FilterChanged(); }
        }

        /// <summary>Lets the drop-down pick several values.</summary>
        public bool FilterMultiSelect { get; set; }

        /// <summary>The list that opens, instead of the text editor, to pick this column's value.</summary>
        public C1TrueDBDropdown DropDown { get; set; }

        internal void SetFilterValues(IEnumerable<string> values)
        {
            FilterValues.Clear();
            FilterValues.AddRange(values);
            filterText = string.Join("; ", FilterValues);
            filterApplyText = FilterValues.Count > 0;
            grid.FilterChanged();
        }
    }

    /// <summary>Columns by index (grid order) or by field name.</summary>
    public class C1DataColumnCollection : IEnumerable
    {
        private readonly List<C1DataColumn> list;

        internal C1DataColumnCollection(List<C1DataColumn> list)
        {
            this.list = list;
        }

        public int Count { get { return list.Count; } }

        public C1DataColumn this[int index] { get { return list[index]; } }

        public C1DataColumn this[string name]
        {
            get
            {
                var column = list.FirstOrDefault(c => string.Equals(c.DataField, name, StringComparison.OrdinalIgnoreCase));
                if (column == null) throw new ArgumentException("No column named " + name);
                return column;
            }
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    /// <summary>How a column is shown: width, read-only, visibility and regex cell styles.</summary>
    public class C1DisplayColumn
    {
        internal C1DisplayColumn(C1DataColumn dataColumn)
        {
            DataColumn = dataColumn;
        }

        internal C1DataColumn DataColumn { get; }
        internal List<KeyValuePair<Regex, Style>> RegexStyles { get; } = new List<KeyValuePair<Regex, Style>>();

        public int Width
        {
            get { return DataColumn.GridColumn.Width; }
            set { DataColumn.GridColumn.Width = Math.Max(value, DataColumn.GridColumn.MinimumWidth); }
        }

        /// <summary>A locked column can't be edited.</summary>
        public bool Locked
        {
            get { return DataColumn.GridColumn.ReadOnly; }
            set { DataColumn.GridColumn.ReadOnly = value; }
        }

        public bool Visible
        {
            get { return DataColumn.GridColumn.Visible; }
            set { DataColumn.GridColumn.Visible = value; }
        }

        /// <summary>Cells of this column whose text matches the pattern are drawn with the style.</summary>
        public void AddRegexCellStyle(CellStyleFlag condition, Style style, string regex)
        {
            RegexStyles.Add(new KeyValuePair<Regex, Style>(new Regex(regex), style));
            DataColumn.GridColumn.DataGridView?.Invalidate();
        }

        public void ClearRegexCellStyle(CellStyleFlag condition)
        {
            RegexStyles.Clear();
            DataColumn.GridColumn.DataGridView?.Invalidate();
        }
    }

    /// <summary>Display columns in the order they are shown, by position or field name.</summary>
    public class C1DisplayColumnCollection : IEnumerable
    {
        private readonly List<C1DataColumn> list;

        internal C1DisplayColumnCollection(List<C1DataColumn> list)
        {
            this.list = list;
        }

        private List<C1DisplayColumn> Ordered
        {
            get { return list.OrderBy(c => c.GridColumn.DisplayIndex).Select(c => c.Display).ToList(); }
        }

        public int Count { get { return list.Count; } }

        public C1DisplayColumn this[int index] { get { return Ordered[index]; } }

        public C1DisplayColumn this[string name]
        {
            get { return new C1DataColumnCollection(list)[name].Display; }
        }

        public IEnumerator GetEnumerator()
        {
            return Ordered.GetEnumerator();
        }
    }

    /// <summary>The grid's one split (Splits(0)): its display columns and rows. Not named Split: the forms call VB's Split().</summary>
    public class GridSplit
    {
        internal GridSplit(TrueDBGridBase grid, List<C1DataColumn> columns)
        {
            DisplayColumns = new C1DisplayColumnCollection(columns);
            Rows = new GridSplitRows(grid);
        }

        public C1DisplayColumnCollection DisplayColumns { get; }

        public GridSplitRows Rows { get; }
    }

    public class GridSplitCollection
    {
        private readonly GridSplit split;

        internal GridSplitCollection(GridSplit split)
        {
            this.split = split;
        }

        public int Count { get { return 1; } }

        public GridSplit this[int index]
        {
            get
            {
                if (index != 0) throw new ArgumentOutOfRangeException("index");
                return split;
            }
        }
    }

    /// <summary>The rows of the split: the rows of the list, plus the add-new row while AllowAddNew is on.</summary>
    public class GridSplitRows
    {
        private readonly TrueDBGridBase grid;

        internal GridSplitRows(TrueDBGridBase grid)
        {
            this.grid = grid;
        }

        public int Count
        {
            get { return grid.RowCount + (grid.AddNewRowShown ? 1 : 0); }
        }
    }
}
