// Stand-in for the filter bar of the C1.Win.C1TrueDBGrid grid: a text box over each column (what is typed narrows the
// rows), with a button listing the column's values where FilterDropdown is on.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>
    /// The filter bar here is a separate panel docked at the top of its parent, with one box per
    /// column placed by hand over the grid's columns, whereas in C1TrueDBGrid the filter bar is a
    /// row drawn inside the grid itself, below the column headers.
    /// </summary>
    internal class GridFilterBar : Panel
    {
        private const int ButtonWidth = 16;
        private readonly TrueDBGridBase grid;
        private readonly Dictionary<C1DataColumn, TextBox> boxes = new Dictionary<C1DataColumn, TextBox>();
        private readonly Dictionary<C1DataColumn, Button> buttons = new Dictionary<C1DataColumn, Button>();
        private bool syncing;

        public GridFilterBar(TrueDBGridBase grid)
        {
            this.grid = grid;
            Dock = DockStyle.Top;
            Height = 22;
            var view = grid.View;
            view.ColumnWidthChanged += (s, e) => Place();
            view.ColumnDisplayIndexChanged += (s, e) => Place();
            view.ColumnStateChanged += (s, e) => Place();
            view.RowHeadersWidthChanged += (s, e) => Place();
            view.Scroll += (s, e) => Place();
        }

        /// <summary>Makes the boxes and buttons again for the grid's columns.</summary>
        public void Rebuild()
        {
            foreach (Control control in Controls.Cast<Control>().ToList()) control.Dispose();
            boxes.Clear();
            buttons.Clear();
            foreach (var column in grid.ColumnList)
            {
                var box = new TextBox { BorderStyle = BorderStyle.FixedSingle, Text = column.FilterText };
                var owner = column;
                box.TextChanged += (s, e) => { if (!syncing) owner.FilterText = box.Text; };
                Controls.Add(box);
                boxes.Add(column, box);
                if (!column.FilterDropdown) continue;
                var button = new Button { Text = "\u25BE", FlatStyle = FlatStyle.Flat, TabStop = false };
                button.Click += (s, e) => ShowValues(owner, button);
                Controls.Add(button);
                buttons.Add(column, button);
            }
            Place();
        }

        /// <summary>Shows the columns' filter texts; rebuilds when a column's drop-down was turned on or off.</summary>
        public void Sync()
        {
            if (grid.ColumnList.Any(c => c.FilterDropdown != buttons.ContainsKey(c)))
            {
                Rebuild();
                return;
            }
            syncing = true;
            foreach (var pair in boxes)
                if (pair.Value.Text != pair.Key.FilterText) pair.Value.Text = pair.Key.FilterText;
            syncing = false;
        }

        private void Place()
        {
            var view = grid.View;
            int x = (view.RowHeadersVisible ? view.RowHeadersWidth : 0) - view.HorizontalScrollingOffset;
            foreach (var column in grid.ColumnList.OrderBy(c => c.GridColumn.DisplayIndex))
            {
                TextBox box;
                if (!boxes.TryGetValue(column, out box)) continue;
                Button button;
                bool hasButton = buttons.TryGetValue(column, out button);
                bool shown = column.GridColumn.Visible;
                box.Visible = shown;
                if (hasButton) button.Visible = shown;
                if (!shown) continue;
                int width = column.GridColumn.Width;
                box.SetBounds(x, 0, hasButton ? Math.Max(1, width - ButtonWidth) : width, Height);
                if (hasButton) button.SetBounds(x + width - ButtonWidth, 0, ButtonWidth, Height);
                x += width;
            }
        }

        /// <summary>
        /// Lists the column's values of the whole table. A pick filters on that value; with FilterMultiSelect a pick adds
        /// the value to the ones already picked (checked in the list), or takes it away again.
        /// </summary>
        private void ShowValues(C1DataColumn column, Button button)
        {
            var menu = new ContextMenuStrip();
            menu.Items.Add("(All)", null, (s, e) => column.FilterText = "");
            foreach (string value in DistinctValues(column))
            {
                var item = new ToolStripMenuItem(value.Length == 0 ? "(Empty)" : value) { Checked = column.FilterValues.Contains(value) };
                item.Click += (s, e) =>
                {
                    var picked = column.FilterMultiSelect ? column.FilterValues.ToList() : new List<string>();
                    if (!picked.Remove(value)) picked.Add(value);
                    column.SetFilterValues(picked);
                };
                menu.Items.Add(item);
            }
            menu.Show(button, new Point(0, button.Height));
        }

        private List<string> DistinctValues(C1DataColumn column)
        {
            var values = new List<object>();
            var view = grid.Source == null ? null : grid.Source.List as DataView;
            if (view != null)
            {
                foreach (DataRow row in view.Table.Rows)
                    if (row.RowState != DataRowState.Deleted) values.Add(row[column.DataField]);
            }
            else
            {
                for (int row = 0; row < grid.RowCount; row++) values.Add(grid.GetCellValue(row, column));
            }
            return values.Select(GridTable.Text).Distinct().OrderBy(v => v, StringComparer.CurrentCultureIgnoreCase).ToList();
        }
    }
}
