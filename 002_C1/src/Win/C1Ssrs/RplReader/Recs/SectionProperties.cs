/*
 * Lists a section's child records: an ID string, a 32-bit column count and a float column spacing,
 * which default to empty, 0 and 0.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public class SectionProperties : RplContainerRec
    {
        /// <summary>
        /// ID is 0x00 here, unlike the 0x01 used by page and element properties.
        /// </summary>
        public const byte c_ID = 0x00;
        public const byte c_ColumnCount = 0x01;
        public const byte c_ColumnSpacing = 0x02;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static SectionProperties()
        {
            ChildTable = new RecTable();
            ChildTable.Add(c_ID, () => { return new StringRec(); }, string.Empty);
            ChildTable.Add(c_ColumnCount, () => { return new Int32Rec(); }, 0);
            ChildTable.Add(c_ColumnSpacing, () => { return new FloatRec(); }, 0);
        }
    }
}
