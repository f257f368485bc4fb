// Stand-in for the C1.Win.C1TrueDBGrid.C1TrueDBDropdown control: a list grid bound like the main grid, whose current
// row's Columns(..).Value the forms read; it opens under a grid cell whose column names it, and a pick fills the cell.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class C1TrueDBDropdown : TrueDBGridBase
    {
        private C1DataColumn target;

        public C1TrueDBDropdown()
        {
            View.ReadOnly = true;
            View.CellClick += (s, e) => { if (e.RowIndex >= 0) Pick(); };
            View.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter) Pick();
                if (e.KeyCode == Keys.Escape) Visible = false;
            };
        }

        /// <summary>Opens the list under the cell of the grid column it serves (the column's DropDown).</summary>
        internal void Open(TrueDBGridBase grid, C1DataColumn column, Rectangle cell)
        {
            target = column;
            if (Parent == null) grid.FindForm().Controls.Add(this);
            var under = Parent.PointToClient(grid.View.PointToScreen(new Point(cell.Left, cell.Bottom)));
            Location = new Point(Math.Max(0, Math.Min(under.X, Parent.ClientSize.Width - Width)), under.Y);
            Visible = true;
            BringToFront();
            View.Focus();
        }

        /// <summary>The current row is picked: its ValueMember goes into the grid cell, the list closes.</summary>
        private void Pick()
        {
            if (target == null || !Visible) return;
            target.Value = Columns[ValueMember].Value;
            Visible = false;
            DropDownClose?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Field whose value the drop-down gives to the grid cell it serves.</summary>
        public string ValueMember { get; set; }

        public bool AllowColSelect { get; set; }
        public RowSizingEnum AllowRowSizing { get; set; }
        public int ColumnCaptionHeight { get; set; }
        public int ColumnFooterHeight { get; set; }
        public bool FetchRowStyles { get; set; }
        public bool ScrollTips { get; set; }
        public Color RowSubDividerColor { get; set; }
        public RowDividerLine RowDivider { get; } = new RowDividerLine();

        public Style CaptionStyle { get; set; }
        public Style EvenRowStyle { get; set; }
        public Style FooterStyle { get; set; }
        public Style HeadingStyle { get; set; }
        public Style HighLightRowStyle { get; set; }
        public Style OddRowStyle { get; set; }
        public Style RecordSelectorStyle { get; set; }
        public Style Style { get; set; }

        /// <summary>
        /// Raised when the list closes after a pick. The grid column it serves was named in the original designer
        /// data (PropBag), which this stand-in doesn't read: the column's DropDown names it.
        /// </summary>
        public event EventHandler DropDownClose;
    }

    /// <summary>The line drawn between rows.</summary>
    public class RowDividerLine
    {
        public Color Color { get; set; }
        public LineStyleEnum Style { get; set; }
    }
}
