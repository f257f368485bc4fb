// Stand-in for the C1.C1Excel workbook (C1XLBook): sheets kept in memory and written by NPOI, .xls (BIFF8) or .xlsx by the file's extension.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace C1.C1Excel
{
    /// <summary>A workbook; a new one holds one empty sheet, "Sheet1".</summary>
    public class C1XLBook : Component
    {
        public C1XLBook()
        {
            Sheets = new XLSheetCollection();
            Sheets.Add(new XLSheet("Sheet1"));
        }

        public XLSheetCollection Sheets { get; }

        /// <summary>The font of cells whose style sets none (Arial 10, the default of a new .xls workbook).</summary>
        public Font DefaultFont { get; } = new Font("Arial", 10f);

        /// <summary>Screen pixels (96 per inch) to twips (1440 per inch).</summary>
        public static int PixelsToTwips(int pixels)
        {
            return pixels * 1440 / 96;
        }

        /// <summary>Writes every sheet to fileName: an .xlsx name gives an Office Open XML file, any other a BIFF8 .xls file.</summary>
        public void Save(string fileName)
        {
            bool xlsx = string.Equals(Path.GetExtension(fileName), ".xlsx", StringComparison.OrdinalIgnoreCase);
            IWorkbook wb = xlsx ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
            var writer = new StyleWriter(this, wb);
            foreach (XLSheet sheet in Sheets.Items)
            {
                ISheet ws = wb.CreateSheet(sheet.Name);
                for (int c = 0; c < sheet.Columns.Count; c++)
                {
                    int twips = sheet.Columns[c].Width;
                    if (twips >= 0)
                        ws.SetColumnWidth(c, TwipsToColumnUnits(twips));
                }
                for (int r = 0; r < sheet.Rows.Count; r++)
                {
                    int twips = sheet.Rows[r].Height;
                    if (twips >= 0)
                        (ws.GetRow(r) ?? ws.CreateRow(r)).Height = (short)Math.Min(twips, short.MaxValue);
                }
                foreach (KeyValuePair<long, XLCell> pair in sheet.Cells)
                {
                    XLCell cell = pair.Value;
                    if (cell.Value == null && cell.Style == null)
                        continue;
                    int r = (int)(pair.Key >> 32);
                    int c = (int)(uint)pair.Key;
                    IRow row = ws.GetRow(r) ?? ws.CreateRow(r);
                    ICell target = row.CreateCell(c);
                    SetValue(target, cell.Value);
                    if (cell.Style != null)
                        target.CellStyle = writer.Get(cell.Style, cell.Value is DateTime);
                    else if (cell.Value is DateTime)
                        target.CellStyle = writer.Get(null, true);
                }
            }
            using (var stream = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                wb.Write(stream);
        }

        // Column widths in NPOI are 1/256 of a character of the default font (7 pixels wide for Arial 10).
        private static int TwipsToColumnUnits(int twips)
        {
            double pixels = twips * 96.0 / 1440.0;
            return (int)Math.Min(255 * 256, Math.Round(pixels / 7.0 * 256));
        }

        private static void SetValue(ICell target, object value)
        {
            if (value == null || value is DBNull)
                return;
            if (value is string s)
                target.SetCellValue(s);
            else if (value is bool b)
                target.SetCellValue(b);
            else if (value is DateTime d)
                target.SetCellValue(d);
            else if (value is byte || value is sbyte || value is short || value is ushort || value is int || value is uint
                     || value is long || value is ulong || value is float || value is double || value is decimal)
                target.SetCellValue(Convert.ToDouble(value));
            else
                target.SetCellValue(value.ToString());
        }

        /// <summary>Makes one NPOI cell style (and font) per XLStyle used, with the colours the file format can hold.</summary>
        private sealed class StyleWriter
        {
            private readonly C1XLBook _book;
            private readonly IWorkbook _wb;
            private readonly Dictionary<string, ICellStyle> _styles = new Dictionary<string, ICellStyle>();
            private readonly Dictionary<XLStyle, string> _keys = new Dictionary<XLStyle, string>();
            private short _nextPaletteIndex = 0x3F;
            private readonly HashSet<short> _usedIndexes = new HashSet<short>();

            public StyleWriter(C1XLBook book, IWorkbook wb)
            {
                _book = book;
                _wb = wb;
            }

            public ICellStyle Get(XLStyle style, bool isDate)
            {
                string key;
                if (style == null || !_keys.TryGetValue(style, out key))
                {
                    key = style == null ? "" : string.Join("|", style.Font == null ? "" : style.Font.OriginalFontName + style.Font.Name + style.Font.SizeInPoints + style.Font.Style,
                        style.ForeColor.ToArgb(), style.BackColor.ToArgb(), style.AlignHorz, style.AlignVert, style.Format);
                    if (style != null)
                        _keys.Add(style, key);
                }
                key += isDate ? "|date" : "";
                ICellStyle cs;
                if (!_styles.TryGetValue(key, out cs))
                {
                    cs = Create(style, isDate);
                    _styles.Add(key, cs);
                }
                return cs;
            }

            private ICellStyle Create(XLStyle style, bool isDate)
            {
                ICellStyle cs = _wb.CreateCellStyle();
                string format = style == null ? "" : style.Format;
                if (string.IsNullOrEmpty(format) && isDate)
                    format = "dd/mm/yyyy hh:mm";
                if (!string.IsNullOrEmpty(format))
                    cs.DataFormat = _wb.CreateDataFormat().GetFormat(format);
                if (style == null)
                    return cs;

                Font f = style.Font ?? _book.DefaultFont;
                IFont font = _wb.CreateFont();
                font.FontName = string.IsNullOrEmpty(f.OriginalFontName) ? f.Name : f.OriginalFontName;
                font.FontHeightInPoints = f.SizeInPoints;
                font.IsBold = f.Bold;
                font.IsItalic = f.Italic;
                font.IsStrikeout = f.Strikeout;
                if (f.Underline)
                    font.Underline = FontUnderlineType.Single;
                if (!style.ForeColor.IsEmpty)
                {
                    if (font is XSSFFont xf)
                        xf.SetColor(new XSSFColor(Rgb(style.ForeColor)));
                    else
                        font.Color = PaletteIndex(style.ForeColor);
                }
                cs.SetFont(font);

                if (!style.BackColor.IsEmpty)
                {
                    if (cs is XSSFCellStyle xs)
                        xs.SetFillForegroundColor(new XSSFColor(Rgb(style.BackColor)));
                    else
                        cs.FillForegroundColor = PaletteIndex(style.BackColor);
                    cs.FillPattern = FillPattern.SolidForeground;
                }
                cs.Alignment = style.AlignHorz == XLAlignHorzEnum.Center ? HorizontalAlignment.Center : HorizontalAlignment.General;
                cs.VerticalAlignment = style.AlignVert == XLAlignVertEnum.Center ? VerticalAlignment.Center : VerticalAlignment.Bottom;
                return cs;
            }

            private static byte[] Rgb(Color c)
            {
                return new[] { c.R, c.G, c.B };
            }

            // A .xls file holds colours in a 56-entry palette: an exact entry is used, else the next
            // entry from the end of the palette is set to the colour.
            private short PaletteIndex(Color c)
            {
                HSSFPalette palette = ((HSSFWorkbook)_wb).GetCustomPalette();
                var found = palette.FindColor(c.R, c.G, c.B);
                if (found != null)
                {
                    _usedIndexes.Add(found.Indexed);
                    return found.Indexed;
                }
                while (_nextPaletteIndex >= 0x08 && _usedIndexes.Contains(_nextPaletteIndex))
                    _nextPaletteIndex--;
                if (_nextPaletteIndex < 0x08)
                    return palette.FindSimilarColor(c.R, c.G, c.B).Indexed;
                short index = _nextPaletteIndex--;
                palette.SetColorAtIndex(index, c.R, c.G, c.B);
                _usedIndexes.Add(index);
                return index;
            }
        }
    }

    /// <summary>The sheets of a book, by position.</summary>
    public class XLSheetCollection
    {
        private readonly List<XLSheet> _items = new List<XLSheet>();

        public XLSheet this[int index]
        {
            get { return _items[index]; }
        }

        internal void Add(XLSheet sheet)
        {
            _items.Add(sheet);
        }

        internal IEnumerable<XLSheet> Items
        {
            get { return _items; }
        }
    }
}
