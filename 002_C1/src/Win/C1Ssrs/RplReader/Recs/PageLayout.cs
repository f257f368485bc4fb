/*
 * Declares which child records a page layout record may contain: page size, margins, a style and a
 * page name, each with a factory and a default value.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public class PageLayout : RplContainerRec
    {
        public const byte c_PageHeight = 0x10;
        public const byte c_PageWidth = 0x11;
        public const byte c_MarginTop = 0x12;
        public const byte c_MarginLeft = 0x13;
        /// <summary>
        /// Right and bottom margin codes are out of name order: bottom is 0x14 and right is 0x15.
        /// </summary>
        public const byte c_MarginRight = 0x15;
        public const byte c_MarginBottom = 0x14;
        public const byte c_Style = 0x06;
        public const byte c_PageName = 0x30;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        /// <summary>
        /// Runs once before the type is first used, so the table is complete before any read.
        /// </summary>
        static PageLayout()
        {
            ChildTable = new RecTable();
            ChildTable.Add(c_PageHeight, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_PageWidth, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_MarginTop, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_MarginLeft, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_MarginRight, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_MarginBottom, () => { return new FloatRec(); }, 0);
            ChildTable.Add(c_Style, () => { return new Style(); }, null);
            ChildTable.Add(c_PageName, () => { return new StringRec(); }, string.Empty);
        }
    }
}
