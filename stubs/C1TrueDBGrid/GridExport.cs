// Stand-in for the export of the C1.Win.C1TrueDBGrid grid: the shown columns and rows are written to .xls/.xlsx through
// NPOI and to PDF through PDFsharp.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>The visible columns (in shown order) and the rows of the grid's list, as the grid shows them.</summary>
    internal class GridTable
    {
        public List<string> Headers = new List<string>();
        public List<int> Widths = new List<int>();
        public List<object[]> Rows = new List<object[]>();

        public static string Text(object value)
        {
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }
    }

    internal static class GridExport
    {
        public static GridTable Read(TrueDBGridBase grid)
        {
            var table = new GridTable();
            var columns = grid.ColumnList.Where(c => c.GridColumn.Visible).OrderBy(c => c.GridColumn.DisplayIndex).ToList();
            foreach (var column in columns)
            {
                table.Headers.Add(column.GridColumn.HeaderText);
                table.Widths.Add(column.GridColumn.Width);
            }
            for (int row = 0; row < grid.RowCount; row++)
                table.Rows.Add(columns.Select(c => grid.GetCellValue(row, c)).ToArray());
            return table;
        }

        /// <summary>One sheet: a bold heading row, then the rows with numbers, dates and booleans kept as such.</summary>
        public static void ToExcel(GridTable table, string path)
        {
            IWorkbook book = Path.GetExtension(path).Equals(".xlsx", StringComparison.OrdinalIgnoreCase) ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
            ISheet sheet = book.CreateSheet("Sheet1");
            var bold = book.CreateFont();
            bold.IsBold = true;
            var headStyle = book.CreateCellStyle();
            headStyle.SetFont(bold);
            var dateStyle = book.CreateCellStyle();
            dateStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm");

            var head = sheet.CreateRow(0);
            for (int c = 0; c < table.Headers.Count; c++)
            {
                var cell = head.CreateCell(c);
                cell.SetCellValue(table.Headers[c]);
                cell.CellStyle = headStyle;
                sheet.SetColumnWidth(c, Math.Min(255, table.Widths[c] / 7 + 1) * 256);
            }
            for (int r = 0; r < table.Rows.Count; r++)
            {
                var row = sheet.CreateRow(r + 1);
                for (int c = 0; c < table.Headers.Count; c++)
                {
                    object value = table.Rows[r][c];
                    if (value == null || value is DBNull) continue;
                    var cell = row.CreateCell(c);
                    if (value is DateTime)
                    {
                        cell.SetCellValue((DateTime)value);
                        cell.CellStyle = dateStyle;
                    }
                    else if (value is bool) cell.SetCellValue((bool)value);
                    else if (value is byte || value is short || value is int || value is long || value is float || value is double || value is decimal)
                        cell.SetCellValue(Convert.ToDouble(value, CultureInfo.InvariantCulture));
                    else cell.SetCellValue(GridTable.Text(value));
                }
            }
            using (var stream = new FileStream(path, FileMode.Create, FileAccess.Write)) book.Write(stream);
        }

        /// <summary>A4 landscape pages: the heading row on each page, columns scaled to the page width, page numbers below.</summary>
        public static void ToPdf(GridTable table, string path)
        {
            GridFontResolver.Register();
            const double margin = 30, rowHeight = 12;
            var font = new XFont(GridFontResolver.Family, 7);
            var headFont = new XFont(GridFontResolver.Family, 7, XFontStyleEx.Bold);
            var document = new PdfDocument();
            // PDFsharp's deflated streams failed their checksum when run on Mono: the streams are left plain.
            document.Options.NoCompression = true;
            document.Options.CompressContentStreams = false;
            int next = 0, pageNumber = 0;
            do
            {
                var page = document.AddPage();
                page.Size = PdfSharp.PageSize.A4;
                page.Orientation = PdfSharp.PageOrientation.Landscape;
                pageNumber++;
                using (var gfx = XGraphics.FromPdfPage(page))
                {
                    double usable = page.Width.Point - 2 * margin;
                    double scale = Math.Min(0.75, usable / Math.Max(1, table.Widths.Sum()));
                    double y = margin;
                    DrawRow(gfx, table.Headers.ToArray(), table.Widths, scale, margin, y, rowHeight, headFont, XBrushes.LightGray);
                    y += rowHeight;
                    while (next < table.Rows.Count && y + rowHeight <= page.Height.Point - margin - rowHeight)
                    {
                        DrawRow(gfx, table.Rows[next], table.Widths, scale, margin, y, rowHeight, font, null);
                        y += rowHeight;
                        next++;
                    }
                    gfx.DrawString("Page " + pageNumber, font, XBrushes.Black,
                        new XRect(margin, page.Height.Point - margin, usable, rowHeight), XStringFormats.Center);
                }
            } while (next < table.Rows.Count);
            using (var stream = new FileStream(path, FileMode.Create, FileAccess.Write)) document.Save(stream);
        }

        private static void DrawRow(XGraphics gfx, object[] values, List<int> widths, double scale, double x, double y, double height, XFont font, XBrush fill)
        {
            for (int c = 0; c < values.Length; c++)
            {
                var rect = new XRect(x, y, widths[c] * scale, height);
                if (fill != null) gfx.DrawRectangle(fill, rect);
                gfx.DrawRectangle(XPens.Gray, rect);
                var state = gfx.Save();
                gfx.IntersectClip(rect);
                gfx.DrawString(" " + GridTable.Text(values[c]), font, XBrushes.Black, rect, XStringFormats.CenterLeft);
                gfx.Restore(state);
                x += rect.Width;
            }
        }
    }

    /// <summary>Gives PDFsharp a sans-serif font file of the machine (Arial on Windows, DejaVu or Liberation on Linux).</summary>
    internal class GridFontResolver : IFontResolver
    {
        public const string Family = "Grid Sans";

        private static readonly string[] RegularFiles =
        {
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"),
            "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
            "/usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf",
        };

        private static readonly string[] BoldFiles =
        {
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arialbd.ttf"),
            "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf",
            "/usr/share/fonts/truetype/liberation/LiberationSans-Bold.ttf",
        };

        /// <summary>Sets this resolver unless the program already gave PDFsharp one.</summary>
        public static void Register()
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new GridFontResolver();
        }

        public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
        {
            if (bold && Find(BoldFiles) != null) return new FontResolverInfo("bold");
            return new FontResolverInfo("regular", bold, italic);
        }

        public byte[] GetFont(string faceName)
        {
            string file = Find(faceName == "bold" ? BoldFiles : RegularFiles);
            if (file == null) throw new FileNotFoundException("No font file for the PDF export (tried " + string.Join(", ", RegularFiles) + ")");
            return File.ReadAllBytes(file);
        }

        private static string Find(string[] files)
        {
            return files.FirstOrDefault(f => f.Length > 0 && File.Exists(f));
        }
    }
}
