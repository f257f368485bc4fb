/*
 * Parses a style record: one kind byte that must be shared (0x00) or non-shared (0x01), then a
 * StyleProps block.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    using C1.Win.Interop;
    public class ElementStyle : RplRec
    {
        public const byte c_SharedStyleProperties = 0x00;
        public const byte c_NonSharedStyleProperties = 0x01;

        public StyleProps Props;

        protected override void Read(RplReader rr)
        {
            // The kind byte is checked but not kept, and both kinds parse the same way.
            byte recType = rr.ReadByte();
            if (recType != c_SharedStyleProperties
                && recType != c_NonSharedStyleProperties)
            {
                throw RplReader.CreateUnexpectedRecordException(RecType, c_SharedStyleProperties, c_NonSharedStyleProperties);
            }

            Props = new StyleProps();
            Props.ReadRec(rr);
        }
    }
}
