// Stand-in for the C1.Win.C1TrueDBGrid Style object and the grid's named Styles collection.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>Font and colours for cells; only what was set is applied, the rest comes from the grid.</summary>
    public class Style
    {
        private Font font;
        private Color backColor = Color.Empty;
        private Color foreColor = Color.Empty;

        internal event EventHandler Changed;

        /// <summary>Never Nothing: a new style reports the default font until one is set.</summary>
        public Font Font
        {
            get { return font ?? Control.DefaultFont; }
            set { font = value; OnChanged(); }
        }

        public Color BackColor
        {
            get { return backColor; }
            set { backColor = value; OnChanged(); }
        }

        public Color ForeColor
        {
            get { return foreColor; }
            set { foreColor = value; OnChanged(); }
        }

        internal bool HasFont { get { return font != null; } }

        /// <summary>Copies the properties that were set onto a cell style.</summary>
        internal void ApplyTo(DataGridViewCellStyle cellStyle)
        {
            if (font != null) cellStyle.Font = font;
            if (!backColor.IsEmpty) cellStyle.BackColor = backColor;
            if (!foreColor.IsEmpty) cellStyle.ForeColor = foreColor;
        }

        private void OnChanged()
        {
            Changed?.Invoke(this, EventArgs.Empty);
        }
    }

    /// <summary>The grid's styles by name ("Normal", "EvenRow", ...); a name is made on first use.</summary>
    public class GridStyleCollection
    {
        private readonly Dictionary<string, Style> styles = new Dictionary<string, Style>(StringComparer.OrdinalIgnoreCase);
        private readonly EventHandler changed;

        internal GridStyleCollection(EventHandler changed)
        {
            this.changed = changed;
        }

        public Style this[string name]
        {
            get
            {
                Style style;
                if (!styles.TryGetValue(name, out style))
                {
                    style = new Style();
                    style.Changed += changed;
                    styles.Add(name, style);
                }
                return style;
            }
        }

        internal Style Find(string name)
        {
            Style style;
            styles.TryGetValue(name, out style);
            return style;
        }
    }
}
