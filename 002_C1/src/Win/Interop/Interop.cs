// Stand-in for the C1.Win.Interop colour and rectangle helpers that the RPL records use, built on System.Drawing.
using System.Drawing;

namespace C1.Win.Interop
{
    /// <summary>
    /// Colours of the RPL style records.
    /// </summary>
    internal static class C1Colors
    {
        public static readonly Color Transparent = Color.Transparent;
        public static readonly Color Black = Color.Black;

        public static Color FromRgb(byte r, byte g, byte b)
        {
            return Color.FromArgb(r, g, b);
        }

        public static Color FromArgb(byte a, byte r, byte g, byte b)
        {
            return Color.FromArgb(a, r, g, b);
        }

        /// <summary>
        /// Known colour names only ("Red", "LightGrey" ...); any other name gives false.
        /// </summary>
        public static bool TryGetColorByName(string name, out Color color)
        {
            color = Color.FromName(name);
            return color.IsKnownColor;
        }
    }

    /// <summary>
    /// Rectangle given by its four edges (image consolidation offsets).
    /// </summary>
    public struct Rect
    {
        public static readonly Rect Empty = new Rect();

        public readonly int Left, Top, Right, Bottom;

        public Rect(int left, int top, int right, int bottom)
        {
            Left = left;
            Top = top;
            Right = right;
            Bottom = bottom;
        }
    }
}
