// Stand-in for the C1.Win.C1TrueDBGrid.C1TrueDBDropdown control: a list grid bound like the main grid, whose current
// row's Columns(..).Value the forms read.
using System;
using System.Drawing;

namespace C1.Win.C1TrueDBGrid
{
    public class C1TrueDBDropdown : TrueDBGridBase
    {
        public C1TrueDBDropdown()
        {
            View.ReadOnly = true;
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

#pragma warning disable 0067
        /// <summary>
        /// Raised when the list closes after a pick. The grid column it serves was named in the original designer
        /// data (PropBag), which this stand-in doesn't read, so nothing opens the list and the event doesn't come.
        /// </summary>
        public event EventHandler DropDownClose;
#pragma warning restore 0067
    }

    /// <summary>The line drawn between rows.</summary>
    public class RowDividerLine
    {
        public Color Color { get; set; }
        public LineStyleEnum Style { get; set; }
    }
}
