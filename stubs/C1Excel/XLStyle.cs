// Stand-in for the C1.C1Excel cell style and alignment enums: the settings are turned into NPOI cell styles on Save.
using System.Drawing;
using System.Text;

namespace C1.C1Excel
{
    public enum XLAlignHorzEnum
    {
        General,
        Center
    }

    public enum XLAlignVertEnum
    {
        Bottom,
        Center
    }

    /// <summary>A cell style of one book: font, colours, alignment and Excel number format.</summary>
    public class XLStyle
    {
        public XLStyle(C1XLBook book)
        {
            Book = book;
        }

        internal C1XLBook Book { get; }

        /// <summary>Nothing uses the book's default font.</summary>
        public Font Font { get; set; }

        /// <summary>Text colour; Color.Empty keeps the automatic colour.</summary>
        public Color ForeColor { get; set; } = Color.Empty;

        /// <summary>Solid fill colour; Color.Empty leaves the cell unfilled.</summary>
        public Color BackColor { get; set; } = Color.Empty;

        public XLAlignHorzEnum AlignHorz { get; set; } = XLAlignHorzEnum.General;

        public XLAlignVertEnum AlignVert { get; set; } = XLAlignVertEnum.Bottom;

        /// <summary>Excel number format, "" for General.</summary>
        public string Format { get; set; } = "";

        /// <summary>
        /// Turns an Excel number format into a .NET custom format string for IFormattable.ToString:
        /// colour and condition brackets, fill (*x) and spacing (_x) marks are dropped, date and time
        /// letters are mapped (m is the month unless it follows h or comes before s), AM/PM becomes tt.
        /// "General" and the text format "@" give "" (the default formatting).
        /// </summary>
        public static string FormatXLToDotNet(string format)
        {
            if (string.IsNullOrEmpty(format) || format.Trim().ToLowerInvariant() == "general" || format.Trim() == "@")
                return "";
            string lower = format.ToLowerInvariant();
            bool twelveHour = lower.Contains("am/pm") || lower.Contains("a/p");
            bool isDate = false;
            foreach (char ch in StripLiterals(lower))
                if (ch == 'y' || ch == 'd' || ch == 'h' || ch == 's' || ch == 'm') { isDate = true; break; }

            var sb = new StringBuilder();
            bool lastWasHour = false;
            for (int i = 0; i < format.Length; i++)
            {
                char c = format[i];
                char lc = char.ToLowerInvariant(c);
                if (c == '"')
                {
                    int end = format.IndexOf('"', i + 1);
                    if (end < 0) end = format.Length - 1;
                    sb.Append(format, i, end - i + 1);
                    i = end;
                }
                else if (c == '\\' && i + 1 < format.Length)
                {
                    sb.Append(c).Append(format[i + 1]);
                    i++;
                }
                else if (c == '[')
                {
                    int end = format.IndexOf(']', i + 1);
                    i = end < 0 ? format.Length : end;
                }
                else if (c == '_' || c == '*')
                {
                    if (c == '_') sb.Append(' ');
                    i++;
                }
                else if (isDate && string.Compare(format, i, "AM/PM", 0, 5, true) == 0)
                {
                    sb.Append("tt");
                    i += 4;
                }
                else if (isDate && string.Compare(format, i, "A/P", 0, 3, true) == 0)
                {
                    sb.Append('t');
                    i += 2;
                }
                else if (isDate && (lc == 'y' || lc == 'd' || lc == 'h' || lc == 's' || lc == 'm'))
                {
                    int run = 1;
                    while (i + run < format.Length && char.ToLowerInvariant(format[i + run]) == lc) run++;
                    string token;
                    if (lc == 'm')
                    {
                        bool minutes = run <= 2 && (lastWasHour || NextLetterIsSecond(lower, i + run));
                        token = new string(minutes ? 'm' : 'M', run);
                    }
                    else if (lc == 'h')
                        token = new string(twelveHour ? 'h' : 'H', run);
                    else
                        token = new string(lc, run);
                    sb.Append(token);
                    if (lc != 's') lastWasHour = lc == 'h';
                    i += run - 1;
                }
                else if (isDate && c == '.' && i + 1 < format.Length && format[i + 1] == '0')
                {
                    sb.Append('.');
                    while (i + 1 < format.Length && format[i + 1] == '0') { sb.Append('f'); i++; }
                }
                else
                    sb.Append(c);
            }
            return sb.ToString();
        }

        private static string StripLiterals(string format)
        {
            var sb = new StringBuilder();
            bool quoted = false;
            for (int i = 0; i < format.Length; i++)
            {
                char c = format[i];
                if (c == '"') quoted = !quoted;
                else if (quoted) continue;
                else if (c == '\\' || c == '_' || c == '*') i++;
                else if (c == '[') { int end = format.IndexOf(']', i); i = end < 0 ? format.Length : end; }
                else if (c == 'a' && (string.Compare(format, i, "am/pm", 0, 5) == 0)) i += 4;
                else sb.Append(c);
            }
            return sb.ToString();
        }

        private static bool NextLetterIsSecond(string lower, int from)
        {
            for (int i = from; i < lower.Length; i++)
            {
                char c = lower[i];
                if (c == 's') return true;
                if (char.IsLetter(c)) return false;
            }
            return false;
        }
    }
}
