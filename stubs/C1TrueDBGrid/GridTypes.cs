// Stand-in for the enums and event-argument types of C1.Win.C1TrueDBGrid that the forms name.
using System;

namespace C1.Win.C1TrueDBGrid
{
    /// <summary>How the current row and cell are marked; the one value the designers set highlights the row.</summary>
    public enum MarqueeEnum { HighlightRowRaiseCell }

    /// <summary>Row selection by the user; the designers only turn it off.</summary>
    public enum MultiSelectEnum { None }

    /// <summary>Colour scheme of the grid (the settings store it as a number).</summary>
    public enum VisualStyle { Office2007Blue }

    /// <summary>Which cells a regex cell style is tested on.</summary>
    [Flags]
    public enum CellStyleFlag { AllCells = 1 }

    public enum RowSizingEnum { AllRows }

    public enum LineStyleEnum { Single }

    /// <summary>Cancellable grid event (BeforeRowColChange, BeforeUpdate, BeforeInsert).</summary>
    public class CancelEventArgs : System.ComponentModel.CancelEventArgs
    {
    }

    /// <summary>Raised before an edited cell is written to the row; Cancel keeps the old value.</summary>
    public class BeforeColUpdateEventArgs : System.ComponentModel.CancelEventArgs
    {
    }

    /// <summary>Raised after an edited cell was written to the row.</summary>
    public class ColEventArgs : EventArgs
    {
    }

    /// <summary>Raised after the current row or column changed.</summary>
    public class RowColChangeEventArgs : EventArgs
    {
    }

    /// <summary>Page footer drawing while printing.</summary>
    public class OwnerDrawPageEventArgs : EventArgs
    {
    }
}
