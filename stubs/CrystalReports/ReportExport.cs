// Stand-in for the Crystal Reports export: writes a report's title, parameter values and rows as a PDF table (PDFsharp) or as Excel records (NPOI .xls).
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>
    /// Writes a ReportDocument to a file in one of two ways. WritePdf draws the title, then each
    /// parameter as "Name: value", then the rows as a ruled table on A4 landscape pages. WriteXls
    /// puts the column names and the rows on one .xls sheet. Unlike Crystal Reports, which exports
    /// the layout designed in the .rpt file, this writes only the loaded data table and the
    /// parameter values. A report given no data source gets a table with no columns or rows.
    /// </summary>
    internal static class ReportExport
    {
        private const double Margin = 36;      // half an inch
        private const double RowHeight = 13;
        private const double CellPadding = 3;
        private const double MaxColumnWidth = 180;

        /// <summary>
        /// A4 landscape pages: title and parameter values on the first page, then the rows in a ruled
        /// table with a header on every page. Columns that do not fit the width go to further pages.
        /// </summary>
        public static void WritePdf(ReportDocument report, string fileName)
        {
            // PDFsharp takes one font resolver per process and refuses a change once it has been used:
            // another part that set one first keeps it.
            if (GlobalFontSettings.FontResolver == null && Environment.OSVersion.Platform == PlatformID.Unix)
                GlobalFontSettings.FontResolver = new FontConfigResolver();
            var titleFont = new XFont("Arial", 14, XFontStyleEx.Bold);
            var paramFont = new XFont("Arial", 9, XFontStyleEx.Regular);
            var headFont = new XFont("Arial", 8, XFontStyleEx.Bold);
            var cellFont = new XFont("Arial", 8, XFontStyleEx.Regular);
            DataTable table = report.DataTable ?? new DataTable();

            var document = new PdfDocument();
            document.Info.Title = report.Title;
            XGraphics gfx = null;
            double pageWidth = 0, pageHeight = 0;
            Func<XGraphics> newPage = () =>
            {
                if (gfx != null) gfx.Dispose();
                PdfPage page = document.AddPage();
                page.Size = PageSize.A4;
                page.Orientation = PageOrientation.Landscape;
                pageWidth = page.Width.Point;
                pageHeight = page.Height.Point;
                return XGraphics.FromPdfPage(page);
            };
            gfx = newPage();

            double y = Margin;
            gfx.DrawString(report.Title, titleFont, XBrushes.Black, new XRect(Margin, y, pageWidth - 2 * Margin, 20), XStringFormats.TopLeft);
            y += 22;
            foreach (KeyValuePair<string, object> p in report.Parameters)
            {
                gfx.DrawString(p.Key + ": " + Convert.ToString(p.Value, CultureInfo.CurrentCulture), paramFont, XBrushes.Black,
                    new XRect(Margin, y, pageWidth - 2 * Margin, 12), XStringFormats.TopLeft);
                y += 12;
            }
            y += 6;

            // Column widths from the widest text (capped), then column bands that fit the page width.
            int columnCount = table.Columns.Count;
            var widths = new double[columnCount];
            for (int c = 0; c < columnCount; c++)
            {
                double w = gfx.MeasureString(table.Columns[c].ColumnName, headFont).Width;
                foreach (DataRow row in table.Rows)
                    w = Math.Max(w, gfx.MeasureString(CellText(row[c]), cellFont).Width);
                widths[c] = Math.Min(MaxColumnWidth, w) + 2 * CellPadding;
            }
            var bands = new List<int[]>();
            for (int c = 0; c < columnCount;)
            {
                double used = 0;
                int first = c;
                while (c < columnCount && (c == first || used + widths[c] <= pageWidth - 2 * Margin))
                    used += widths[c++];
                bands.Add(new[] { first, c });
            }

            for (int b = 0; b < bands.Count; b++)
            {
                if (b > 0)
                {
                    gfx = newPage();
                    y = Margin;
                }
                int from = bands[b][0], to = bands[b][1];
                y = DrawRow(gfx, y, widths, from, to, c => table.Columns[c].ColumnName, headFont, XBrushes.LightGray);
                foreach (DataRow row in table.Rows)
                {
                    if (y + RowHeight > pageHeight - Margin)
                    {
                        gfx = newPage();
                        y = DrawRow(gfx, Margin, widths, from, to, c => table.Columns[c].ColumnName, headFont, XBrushes.LightGray);
                    }
                    DataRow current = row;
                    y = DrawRow(gfx, y, widths, from, to, c => CellText(current[c]), cellFont, null);
                }
            }
            gfx.Dispose();
            document.Save(fileName);
        }

        /// <summary>One .xls sheet: a header row of column names, then one row per record.</summary>
        public static void WriteXls(ReportDocument report, string fileName)
        {
            DataTable table = report.DataTable ?? new DataTable();
            var workbook = new HSSFWorkbook();
            ISheet sheet = workbook.CreateSheet(string.IsNullOrEmpty(report.Title) ? "Report" : report.Title.Length > 31 ? report.Title.Substring(0, 31) : report.Title);
            IRow header = sheet.CreateRow(0);
            for (int c = 0; c < table.Columns.Count; c++)
                header.CreateCell(c).SetCellValue(table.Columns[c].ColumnName);
            for (int r = 0; r < table.Rows.Count; r++)
            {
                IRow row = sheet.CreateRow(r + 1);
                for (int c = 0; c < table.Columns.Count; c++)
                {
                    object value = table.Rows[r][c];
                    if (value == null || value is DBNull)
                        continue;
                    ICell cell = row.CreateCell(c);
                    if (value is string || value is DateTime || value is bool || !(value is IConvertible))
                        cell.SetCellValue(CellText(value));
                    else
                        cell.SetCellValue(Convert.ToDouble(value, CultureInfo.InvariantCulture));
                }
            }
            using (var stream = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                workbook.Write(stream);
        }

        private static double DrawRow(XGraphics gfx, double y, double[] widths, int from, int to, Func<int, string> text, XFont font, XBrush fill)
        {
            double x = Margin;
            for (int c = from; c < to; c++)
            {
                var cell = new XRect(x, y, widths[c], RowHeight);
                if (fill != null)
                    gfx.DrawRectangle(fill, cell);
                gfx.DrawRectangle(XPens.Gray, cell);
                string s = Fit(gfx, text(c), font, widths[c] - 2 * CellPadding);
                gfx.DrawString(s, font, XBrushes.Black, new XRect(x + CellPadding, y, widths[c] - 2 * CellPadding, RowHeight), XStringFormats.CenterLeft);
                x += widths[c];
            }
            return y + RowHeight;
        }

        // Cuts the text so that it fits the column, ending it with "..." when cut.
        private static string Fit(XGraphics gfx, string s, XFont font, double width)
        {
            if (gfx.MeasureString(s, font).Width <= width)
                return s;
            while (s.Length > 0 && gfx.MeasureString(s + "...", font).Width > width)
                s = s.Substring(0, s.Length - 1);
            return s + "...";
        }

        private static string CellText(object value)
        {
            if (value == null || value is DBNull)
                return "";
            return Convert.ToString(value, CultureInfo.CurrentCulture).Replace("\r", " ").Replace("\n", " ");
        }

        /// <summary>
        /// Finds the font files for PDFsharp on Linux, where its own platform lookup finds none: asks
        /// fontconfig (fc-match) for the nearest TrueType file of the family and style.
        /// </summary>
        private sealed class FontConfigResolver : IFontResolver
        {
            private readonly Dictionary<string, FontResolverInfo> _faces = new Dictionary<string, FontResolverInfo>();

            public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
            {
                string key = familyName + (bold ? "|b" : "|") + (italic ? "i" : "");
                lock (_faces)
                {
                    FontResolverInfo info;
                    if (_faces.TryGetValue(key, out info))
                        return info;
                    info = Match(familyName, bold, italic);
                    _faces[key] = info;
                    return info;
                }
            }

            public byte[] GetFont(string faceName)
            {
                return File.ReadAllBytes(faceName);
            }

            private static FontResolverInfo Match(string familyName, bool bold, bool italic)
            {
                string pattern = familyName.Replace(":", "\\:").Replace("-", "\\-") + (bold ? ":weight=bold" : "") + (italic ? ":slant=italic" : "") + ":fontformat=TrueType";
                var start = new ProcessStartInfo("fc-match", "-f \"%{file}\\n%{weight}\\n%{slant}\" \"" + pattern.Replace("\"", "") + "\"")
                {
                    UseShellExecute = false,
                    RedirectStandardOutput = true,
                    CreateNoWindow = true
                };
                try
                {
                    using (Process process = Process.Start(start))
                    {
                        string[] lines = process.StandardOutput.ReadToEnd().Split('\n');
                        process.WaitForExit();
                        if (lines.Length < 3 || !File.Exists(lines[0]))
                            return null;
                        int weight, slant;
                        bool hasBold = int.TryParse(lines[1].Trim(), out weight) && weight >= 200;
                        bool hasItalic = int.TryParse(lines[2].Trim(), out slant) && slant > 0;
                        return new FontResolverInfo(lines[0], bold && !hasBold, italic && !hasItalic);
                    }
                }
                catch (System.ComponentModel.Win32Exception)
                {
                    return null;
                }
            }
        }
    }
}
