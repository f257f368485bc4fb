/*
 * Reads a style container that holds shared and/or non-shared StyleProps children and returns one
 * of them.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public class Style : RplContainerRec
    {
        public const byte c_SharedStyleProperties = 0x00;
        public const byte c_NonSharedStyleProperties = 0x01;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static Style()
        {
            ChildTable = new RecTable();

            // Both kinds are parsed with the same StyleProps layout.
            ChildTable.Add(c_SharedStyleProperties, () => { return new StyleProps(); }, null);
            ChildTable.Add(c_NonSharedStyleProperties, () => { return new StyleProps(); }, null);
        }

        /// <summary>
        /// Returns the shared props when present, otherwise the non-shared ones, otherwise null;
        /// the two are not merged.
        /// </summary>
        public StyleProps GetProps()
        {
            StyleProps result = Children.FindByRecType(c_SharedStyleProperties) as StyleProps;
            if (result != null)
            {
                return result;
            }

            return Children.FindByRecType(c_NonSharedStyleProperties) as StyleProps;
        }
    }
}
