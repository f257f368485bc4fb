// Stand-in for CrystalDecisions.Shared.ViewerExportFormats: the export formats the viewer offers (the code also sets 33, PDF with Excel records).
using System;

namespace CrystalDecisions.Shared
{
    [Flags]
    public enum ViewerExportFormats
    {
        PdfFormat = 1,
        ExcelRecordFormat = 32
    }
}
