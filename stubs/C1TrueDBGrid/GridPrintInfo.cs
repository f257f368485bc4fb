// Stand-in for the PrintInfo and PreviewInfo objects of the C1.Win.C1TrueDBGrid grid: a plain table print of the shown
// rows in the WinForms print preview.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>Window of the print preview.</summary>
    public class GridPreviewInfo
    {
        public string Caption { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }

        /// <summary>Zoom of the preview in percent.</summary>
        public double ZoomFactor { get; set; } = 100;
    }

    /// <summary>Page settings, page header and footer of the grid print.</summary>
    public class GridPrintInfo
    {
        private readonly C1TrueDBGrid grid;
        private PageSettings pageSettings;

        internal GridPrintInfo(C1TrueDBGrid grid)
        {
            this.grid = grid;
            PageHeaderStyle = new Style { Font = new Font(Control.DefaultFont.FontFamily, 10f) };
        }

        /// <summary>Never Nothing: setting Nothing keeps the current settings.</summary>
        public PageSettings PageSettings
        {
            get { return pageSettings ?? (pageSettings = new PageSettings()); }
            set { if (value != null) pageSettings = value; }
        }

        public Style PageHeaderStyle { get; }
        public string PageHeader { get; set; }

        /// <summary>"\p" stands for the page number.</summary>
        public string PageFooter { get; set; }

        public bool RepeatColumnHeaders { get; set; }
        /// <summary>
        /// UseGridColors is stored here but never read, so the print is always black text in
        /// grey-bordered cells whatever the grid's styles, while in C1TrueDBGrid it makes the print
        /// use the grid's colours.
        /// </summary>
        public bool UseGridColors { get; set; }

        public void PrintPreview()
        {
            var table = GridExport.Read(grid);
            var font = grid.StyleSet["Normal"].Font;
            var headFont = new Font(font, FontStyle.Bold);
            int next = 0, page = 0;
            var document = new PrintDocument { DefaultPageSettings = PageSettings };
            document.BeginPrint += (s, e) => { next = 0; page = 0; };
            document.PrintPage += (s, e) =>
            {
                page++;
                var g = e.Graphics;
                RectangleF area = e.MarginBounds;
                float y = area.Top;
                float rowHeight = font.GetHeight(g) + 4;
                if (!string.IsNullOrEmpty(PageHeader))
                {
                    g.DrawString(PageHeader, PageHeaderStyle.Font, Brushes.Black, area.Left, y);
                    y += PageHeaderStyle.Font.GetHeight(g) + 6;
                }
                float total = 0;
                foreach (int w in table.Widths) total += w;
                float scale = Math.Min(1f, area.Width / Math.Max(1f, total));
                if (page == 1 || RepeatColumnHeaders)
                {
                    DrawRow(g, table.Headers.ToArray(), table, scale, area.Left, y, rowHeight, headFont);
                    y += rowHeight;
                }
                float bottom = area.Bottom - (string.IsNullOrEmpty(PageFooter) ? 0 : rowHeight);
                while (next < table.Rows.Count && y + rowHeight <= bottom)
                {
                    DrawRow(g, table.Rows[next], table, scale, area.Left, y, rowHeight, font);
                    y += rowHeight;
                    next++;
                }
                if (!string.IsNullOrEmpty(PageFooter))
                    g.DrawString(PageFooter.Replace("\\p", page.ToString()), font, Brushes.Black, area.Left, area.Bottom - rowHeight + 2);
                grid.OnOwnerDrawPageFooter();
                e.HasMorePages = next < table.Rows.Count;
            };
            var preview = grid.PreviewInfo;
            using (var dialog = new PrintPreviewDialog { Document = document, Text = preview.Caption })
            {
                if (preview.Size.Width > 0 && preview.Size.Height > 0)
                {
                    dialog.StartPosition = FormStartPosition.Manual;
                    dialog.Location = preview.Location;
                    dialog.Size = preview.Size;
                }
                dialog.PrintPreviewControl.Zoom = preview.ZoomFactor / 100;
                dialog.ShowDialog(grid.FindForm());
            }
        }

        private static void DrawRow(Graphics g, object[] values, GridTable table, float scale, float x, float y, float height, Font font)
        {
            var format = new StringFormat { LineAlignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter, FormatFlags = StringFormatFlags.NoWrap };
            for (int c = 0; c < values.Length; c++)
            {
                var cell = new RectangleF(x, y, table.Widths[c] * scale, height);
                g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height);
                g.DrawString(GridTable.Text(values[c]), font, Brushes.Black, cell, format);
                x += cell.Width;
            }
        }
    }
}
