/*
 * Holds constant title and description strings, hidden from code editors and property browsers.
 */
using System.ComponentModel;

namespace C1.Util.Licensing
{
    [EditorBrowsable(EditorBrowsableState.Never)]
    [Browsable(false)]
    static class AssemblyNames
    {
        public const string Title = "C1.Win.ImportServices";
        public const string Desc = "Import Library for .NET";
    }
}
