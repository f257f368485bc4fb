// Stand-in for the C1.Win.C1TrueDBGrid.C1TrueDBGrid control: the editing grid of the forms, on a DataGridView, with
// filter bar, layout file, regex cell styles, export to Excel/PDF and print preview.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml.Linq;

namespace C1.Win.C1TrueDBGrid
{
    public class C1TrueDBGrid : TrueDBGridBase
    {
        private GridFilterBar filterBar;
        private List<LayoutColumn> layout;
        private int rowHeight;

        public C1TrueDBGrid()
        {
            Splits = new GridSplitCollection(new GridSplit(this, ColumnList));
            PrintInfo = new GridPrintInfo(this);
            PreviewInfo = new GridPreviewInfo();
            rowHeight = View.RowTemplate.Height;
        }

        public GridSplitCollection Splits { get; }

        public GridStyleCollection Styles { get { return StyleSet; } }

        public GridPrintInfo PrintInfo { get; }

        public GridPreviewInfo PreviewInfo { get; }

        /// <summary>Pictures of the original designer resources; kept, not drawn.</summary>
        public List<Image> Images { get; } = new List<Image>();

        public string GroupByCaption { get; set; }

        public int CaptionHeight { get; set; }

        public VisualStyle VisualStyle { get; set; }

        public MultiSelectEnum MultiSelect { get; set; }

        /// <summary>The grid always highlights the current row.</summary>
        public MarqueeEnum MarqueeStyle { get; set; }

        public override Color BackColor
        {
            get { return base.BackColor; }
            set { base.BackColor = value; View.BackgroundColor = value; }
        }

        /// <summary>Lets the user add rows (Down on the last row starts one); Splits(0).Rows then counts one row more.</summary>
        public bool AllowAddNew
        {
            get { return AddNewRowShown; }
            set { AddNewRowShown = value; }
        }

        /// <summary>Lets the user delete the current row with the Delete key.</summary>
        public bool AllowDelete
        {
            get { return DeleteAllowed; }
            set { DeleteAllowed = value; }
        }

        public bool AllowUpdate
        {
            get { return !View.ReadOnly; }
            set { View.ReadOnly = !value; }
        }

        /// <summary>True while the current cell is being edited; False commits the edit, True starts one.</summary>
        public bool EditActive
        {
            get { return View.IsCurrentCellInEditMode; }
            set
            {
                if (value) View.BeginEdit(true);
                else View.EndEdit();
            }
        }

        /// <summary>
        /// Height asked for the rows. Rows are drawn at least as high as the cell font needs: Mono's grid leaves out the
        /// text of a cell that is lower than its font.
        /// </summary>
        public int RowHeight
        {
            get { return rowHeight; }
            set
            {
                rowHeight = value;
                int height = Math.Max(value, View.DefaultCellStyle.Font.Height + 5);
                View.RowTemplate.Height = height;
                foreach (DataGridViewRow row in View.Rows) row.Height = height;
            }
        }

        internal override void OnStylesApplied()
        {
            RowHeight = rowHeight;
        }

        public int RecordSelectorWidth
        {
            get { return View.RowHeadersWidth; }
            set { View.RowHeadersWidth = Math.Max(value, 4); }
        }

        /// <summary>A row of text boxes over the columns; what is typed narrows the rows.</summary>
        public bool FilterBar
        {
            get { return filterBar != null; }
            set
            {
                if (value == FilterBar) return;
                if (value)
                {
                    filterBar = new GridFilterBar(this);
                    Controls.Add(filterBar);
                    View.BringToFront();
                    filterBar.Rebuild();
                }
                else
                {
                    Controls.Remove(filterBar);
                    filterBar.Dispose();
                    filterBar = null;
                }
            }
        }

        /// <summary>Cells of any column whose text matches the pattern are drawn with the style.</summary>
        public void AddRegexCellStyle(CellStyleFlag condition, Style style, string regex)
        {
            GridRegexStyles.Add(new KeyValuePair<Regex, Style>(new Regex(regex), style));
            View.Invalidate();
        }

        public void ClearRegexCellStyle(CellStyleFlag condition)
        {
            GridRegexStyles.Clear();
            View.Invalidate();
        }

        internal override void FilterChanged()
        {
            ApplyFilter();
            filterBar?.Sync();
        }

        internal override void OnColumnsChanged()
        {
            if (layout != null) ApplyLayout();
            filterBar?.Rebuild();
        }

        internal override IEnumerable<PropertyDescriptor> OrderNewFields(List<PropertyDescriptor> fields)
        {
            if (layout == null) return fields;
            return fields.OrderBy(f =>
            {
                int i = layout.FindIndex(l => string.Equals(l.DataField, f.Name, StringComparison.OrdinalIgnoreCase));
                return i < 0 ? int.MaxValue : i;
            });
        }

        /// <summary>Writes the columns in their shown order with width and visibility to an XML file.</summary>
        public void SaveLayout(string path)
        {
            new XElement("GridLayout",
                ColumnList.OrderBy(c => c.GridColumn.DisplayIndex).Select(c => new XElement("Column",
                    new XAttribute("DataField", c.DataField),
                    new XAttribute("Width", c.GridColumn.Width),
                    new XAttribute("Visible", c.GridColumn.Visible)))).Save(path);
        }

        /// <summary>Reads a file written by SaveLayout; a missing file leaves the columns as they are.</summary>
        public void LoadLayout(string path)
        {
            if (!File.Exists(path)) return;
            layout = XElement.Load(path).Elements("Column").Select(e => new LayoutColumn
            {
                DataField = (string)e.Attribute("DataField"),
                Width = (int)e.Attribute("Width"),
                Visible = (bool)e.Attribute("Visible"),
            }).ToList();
            if (ColumnList.Count > 0) ApplyLayout();
        }

        private void ApplyLayout()
        {
            int index = 0;
            foreach (var entry in layout)
            {
                var column = ColumnList.FirstOrDefault(c => string.Equals(c.DataField, entry.DataField, StringComparison.OrdinalIgnoreCase));
                if (column == null) continue;
                column.GridColumn.DisplayIndex = index++;
                column.GridColumn.Width = entry.Width;
                column.GridColumn.Visible = entry.Visible;
            }
            layout = null;
        }

        /// <summary>Asks for a file and writes the shown rows to it as Excel or PDF, by its extension.</summary>
        public void ExportTo()
        {
            using (var dialog = new SaveFileDialog { Filter = "Excel 97-2003 (*.xls)|*.xls|Excel (*.xlsx)|*.xlsx|PDF (*.pdf)|*.pdf", Title = "Export" })
            {
                if (dialog.ShowDialog(FindForm()) != DialogResult.OK) return;
                if (Path.GetExtension(dialog.FileName).Equals(".pdf", StringComparison.OrdinalIgnoreCase)) ExportToPDF(dialog.FileName);
                else ExportToExcel(dialog.FileName);
            }
        }

        /// <summary>Writes the shown columns and rows to a workbook (.xlsx by that extension, else .xls).</summary>
        public void ExportToExcel(string path)
        {
            View.EndEdit();
            GridExport.ToExcel(GridExport.Read(this), path);
        }

        public void ExportToPDF(string path)
        {
            View.EndEdit();
            GridExport.ToPdf(GridExport.Read(this), path);
        }

        /// <summary>Raised for the page footer when printing; the footer text itself comes from PrintInfo.PageFooter.</summary>
        public event EventHandler<OwnerDrawPageEventArgs> OwnerDrawPageFooter;

        internal void OnOwnerDrawPageFooter()
        {
            OwnerDrawPageFooter?.Invoke(this, new OwnerDrawPageEventArgs());
        }

        private class LayoutColumn
        {
            public string DataField;
            public int Width;
            public bool Visible;
        }
    }
}
