/*
 * Holds the display name of a design-time assembly, hidden from code editors and property
 * browsers.
 */
using System;
using System.ComponentModel;

namespace C1.Win.ImportServices
{
    [EditorBrowsable(EditorBrowsableState.Never)]
    [Browsable(false)]
    internal static class AssemblyNames
    {
        public const string AsmName_C1Document_4_Design = "C1.Win.C1Document.4.Design, Version=4.0.20173.282";
    }
}
