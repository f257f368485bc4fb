/*
 * Declares the child records of a page properties record: identifiers, page size and margins,
 * column layout and a style, each with the default used when it is absent.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public class PageProperties : RplContainerRec
    {
        public const byte c_ID = 0x01;
        public const byte c_UniqueName = 0x00;
        public const byte c_PageHeight = 0x10;
        public const byte c_PageWidth = 0x11;
        public const byte c_MarginTop = 0x12;
        public const byte c_MarginLeft = 0x13;
        public const byte c_MarginBottom = 0x14;
        public const byte c_MarginRight = 0x15;
        /// <summary>
        /// Columns (0x17) is read as a 32-bit integer, unlike the float sizes, and ColumnSpacing
        /// comes before it at 0x16.
        /// </summary>
        public const byte c_Columns = 0x17;
        public const byte c_ColumnSpacing = 0x16;
        public const byte c_Style = 0x06;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        /// <summary>
        /// Static constructor, so ChildTable is filled before the first access to Table.
        /// </summary>
        static PageProperties()
        {
            ChildTable = new RecTable();

            // Identifiers and the style default to null, and sizes default to 0.0f.
            ChildTable.Add(c_ID, () => { return new StringRec(); }, null);
            ChildTable.Add(c_UniqueName, () => { return new StringRec(); }, null);
            ChildTable.Add(c_PageHeight, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_PageWidth, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_MarginTop, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_MarginLeft, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_MarginBottom, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_MarginRight, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_Columns, () => { return new Int32Rec(); }, 0);
            ChildTable.Add(c_ColumnSpacing, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_Style, () => { return new Style(); }, null);
        }
    }
}
