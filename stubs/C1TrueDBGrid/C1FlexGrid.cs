// Stand-in for the C1.Win.C1FlexGrid.C1FlexGrid control (the wire list of PRJ_Tabella_CAVIevo): a DataGridView whose
// row 0 is the column-heading row and column 0 the row-heading column.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Imitates a grid whose row 0 is a heading row and column 0 a heading column, on a
    /// DataGridView: row, column and cell indexes are shifted down by one before they reach the
    /// view, and counts are shifted up by one; row and column objects are made anew on each access
    /// and hold only the grid and an index.
    /// </summary>
    public enum AllowDraggingEnum { None }

    public enum HighLightEnum { WithFocus, Always }

    public enum ShowButtonsEnum { WhenEditing }

    public enum DrawModeEnum { Normal, OwnerDraw }

    public enum TextAlignEnum { CenterCenter }

    public class C1FlexGrid : Control, ISupportInitialize
    {
        internal readonly DataGridView View;

        public C1FlexGrid()
        {
            View = new DataGridView
            {
                Dock = DockStyle.Fill,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                RowHeadersVisible = false,
                ReadOnly = true,
                MultiSelect = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            };
            Controls.Add(View);
            Rows = new FlexRowCollection(this);
            Cols = new FlexColumnCollection(this);
            View.Columns.Add(new DataGridViewTextBoxColumn());
        }

        /// <summary>Row 0 is the heading row; rows 1.. are the list rows.</summary>
        public FlexRowCollection Rows { get; }

        /// <summary>Column 0 is the heading column; columns 1.. hold the cells.</summary>
        public FlexColumnCollection Cols { get; }

        /// <summary>The current row (1 is the first list row).</summary>
        public int Row
        {
            get { return View.CurrentCell == null ? -1 : View.CurrentCell.RowIndex + 1; }
            set
            {
                if (value >= 1 && value <= View.Rows.Count && View.Columns.Count > 0) View.CurrentCell = View[0, value - 1];
            }
        }

        /// <summary>Text of a cell; row 0 / column 0 are the headings.</summary>
        public object this[int row, int col]
        {
            get
            {
                if (col == 0) return row == 0 ? null : View.Rows[row - 1].HeaderCell.Value;
                return row == 0 ? View.Columns[col - 1].HeaderText : View[col - 1, row - 1].Value;
            }
            set
            {
                if (col == 0) { if (row > 0) View.Rows[row - 1].HeaderCell.Value = value; }
                else if (row == 0) View.Columns[col - 1].HeaderText = value == null ? "" : value.ToString();
                else View[col - 1, row - 1].Value = value;
            }
        }

        /// <summary>
        /// Only stored here; in the library's grid this setting lets the user drag columns or rows,
        /// which this stub never allows.
        /// </summary>
        public AllowDraggingEnum AllowDragging { get; set; }

        public bool AllowEditing
        {
            get { return !View.ReadOnly; }
            set { View.ReadOnly = !value; }
        }

        public override Color BackColor
        {
            get { return base.BackColor; }
            set { base.BackColor = value; View.BackgroundColor = value; }
        }

        public override Color ForeColor
        {
            get { return base.ForeColor; }
            set { base.ForeColor = value; View.DefaultCellStyle.ForeColor = value; }
        }

        public override Font Font
        {
            get { return base.Font; }
            set { base.Font = value; View.DefaultCellStyle.Font = value; }
        }

        /// <summary>Resource strings of the original designer; kept as given.</summary>
        public string ColumnInfo { get; set; }
        public string StyleInfo { get; set; }

        public HighLightEnum HighLight { get; set; }
        /// <summary>
        /// Only stored here; in C1FlexGrid, OwnerDraw makes the grid raise OwnerDrawCell for its
        /// cells, and this stub has no such event.
        /// </summary>
        public DrawModeEnum DrawMode { get; set; }
        public ShowButtonsEnum ShowButtons { get; set; }

        public ScrollBars ScrollBars
        {
            get { return View.ScrollBars; }
            set { View.ScrollBars = value; }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class FlexRowCollection
    {
        private readonly C1FlexGrid grid;

        internal FlexRowCollection(C1FlexGrid grid)
        {
            this.grid = grid;
        }

        /// <summary>Rows including the heading row; setting it adds or removes list rows.</summary>
        public int Count
        {
            get { return grid.View.Rows.Count + 1; }
            set { grid.View.RowCount = System.Math.Max(0, value - 1); }
        }

        public int DefaultSize
        {
            get { return grid.View.RowTemplate.Height; }
            set { grid.View.RowTemplate.Height = value; }
        }

        public FlexRow this[int index] { get { return new FlexRow(grid, index); } }
    }

    public class FlexRow
    {
        private readonly C1FlexGrid grid;
        private readonly int index;

        internal FlexRow(C1FlexGrid grid, int index)
        {
            this.grid = grid;
            this.index = index;
        }

        /// <summary>Row 0 is the heading row.</summary>
        public bool Visible
        {
            get { return index == 0 ? grid.View.ColumnHeadersVisible : grid.View.Rows[index - 1].Visible; }
            set
            {
                if (index == 0) grid.View.ColumnHeadersVisible = value;
                else grid.View.Rows[index - 1].Visible = value;
            }
        }
    }

    public class FlexColumnCollection
    {
        private readonly C1FlexGrid grid;

        internal FlexColumnCollection(C1FlexGrid grid)
        {
            this.grid = grid;
        }

        public int Count { get { return grid.View.Columns.Count + 1; } }

        public FlexColumn this[int index] { get { return new FlexColumn(grid.View, index); } }
    }

    /// <summary>Column 0 is the row-heading column; columns 1.. are the DataGridView's columns.</summary>
    public class FlexColumn
    {
        private readonly DataGridView view;
        private readonly int index;

        internal FlexColumn(DataGridView view, int index)
        {
            this.view = view;
            this.index = index;
        }

        private DataGridViewColumn Column { get { return view.Columns[index - 1]; } }

        public int Width
        {
            get { return index == 0 ? view.RowHeadersWidth : Column.Width; }
            set
            {
                if (index == 0) view.RowHeadersWidth = System.Math.Max(4, value);
                else Column.Width = System.Math.Max(Column.MinimumWidth, value);
            }
        }

        /// <summary>Style of the column's cells.</summary>
        public FlexCellStyle Style { get { return new FlexCellStyle(index == 0 ? view.RowHeadersDefaultCellStyle : Column.DefaultCellStyle); } }

        /// <summary>Style the cells are drawn with (the same cells as Style here).</summary>
        public FlexCellStyle StyleDisplay { get { return Style; } }

        /// <summary>
        /// The getter gives CenterCenter whatever was set, and the setter centres the cells
        /// whatever value it gets; the library's column keeps and returns the alignment it is
        /// given.
        /// </summary>
        public TextAlignEnum TextAlign
        {
            get { return TextAlignEnum.CenterCenter; }
            set { Style.Cells.Alignment = DataGridViewContentAlignment.MiddleCenter; }
        }

        /// <summary>Alignment of the column's heading cell.</summary>
        public TextAlignEnum TextAlignFixed
        {
            get { return TextAlignEnum.CenterCenter; }
            set { if (index > 0) Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter; }
        }
    }

    public class FlexCellStyle
    {
        internal FlexCellStyle(DataGridViewCellStyle cells)
        {
            Cells = cells;
        }

        internal DataGridViewCellStyle Cells { get; }

        public Color BackColor
        {
            get { return Cells.BackColor; }
            set { Cells.BackColor = value; }
        }

        public Color ForeColor
        {
            get { return Cells.ForeColor; }
            set { Cells.ForeColor = value; }
        }
    }
}
