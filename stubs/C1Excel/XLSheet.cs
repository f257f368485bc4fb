// Stand-in for the C1.C1Excel worksheet types (sheet, cell, rows, columns): cells held in memory until C1XLBook.Save.
using System.Collections.Generic;

namespace C1.C1Excel
{
    /// <summary>One worksheet: cells addressed by zero-based row and column; it grows as cells are reached.</summary>
    public class XLSheet
    {
        private readonly Dictionary<long, XLCell> _cells = new Dictionary<long, XLCell>();

        internal XLSheet(string name)
        {
            Name = name;
            Rows = new XLRowCollection();
            Columns = new XLColumnCollection();
        }

        public string Name { get; set; }

        public XLRowCollection Rows { get; }

        public XLColumnCollection Columns { get; }

        /// <summary>The cell at (row, col), created on first use.</summary>
        public XLCell this[int row, int col]
        {
            get
            {
                Rows.Grow(row);
                Columns.Grow(col);
                long key = ((long)row << 32) | (uint)col;
                XLCell cell;
                if (!_cells.TryGetValue(key, out cell))
                {
                    cell = new XLCell();
                    _cells.Add(key, cell);
                }
                return cell;
            }
        }

        /// <summary>The cells that exist, with their row and column, for the writer.</summary>
        internal IEnumerable<KeyValuePair<long, XLCell>> Cells
        {
            get { return _cells; }
        }
    }

    /// <summary>One cell: a value and the style it is written with.</summary>
    public class XLCell
    {
        public object Value { get; set; }

        public XLStyle Style { get; set; }
    }

    /// <summary>A worksheet row; Height in twips, -1 keeps the default height.</summary>
    public class XLRow
    {
        public int Height { get; set; } = -1;
    }

    /// <summary>A worksheet column; Width in twips, -1 keeps the default width.</summary>
    public class XLColumn
    {
        public int Width { get; set; } = -1;
    }

    /// <summary>The rows of a sheet, up to the last row reached.</summary>
    public class XLRowCollection
    {
        private readonly List<XLRow> _items = new List<XLRow>();

        public int Count
        {
            get { return _items.Count; }
        }

        public XLRow this[int index]
        {
            get
            {
                Grow(index);
                return _items[index];
            }
        }

        internal void Grow(int index)
        {
            while (_items.Count <= index)
                _items.Add(new XLRow());
        }
    }

    /// <summary>The columns of a sheet, up to the last column reached.</summary>
    public class XLColumnCollection
    {
        private readonly List<XLColumn> _items = new List<XLColumn>();

        public int Count
        {
            get { return _items.Count; }
        }

        public XLColumn this[int index]
        {
            get
            {
                Grow(index);
                return _items[index];
            }
        }

        internal void Grow(int index)
        {
            while (_items.Count <= index)
                _items.Add(new XLColumn());
        }
    }
}
