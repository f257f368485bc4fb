using System;
using System.Linq;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// OffsetsArrayElement record.
    /// </summary>
    public class OffsetsArrayElement : RplRec
    {
        /// <summary>
        /// Report state.
        /// </summary>
        public Int64 ReportState;

        /// <summary>
        /// Array element count.
        /// </summary>
        public int Count;

        /// <summary>
        /// Offsets of PageContent records.
        /// </summary>
        public Int64[] OffsetsPageContent;

        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            ReportState = rr.ReadInt64();

            Count = rr.ReadInt32();
            if (Count < 0 || Count > int.MaxValue / 8)
                throw new RplParsingException();
            rr.CheckSize(Count * 8);
            OffsetsPageContent = new long[Count];
            for (int i = 0; i < Count; i++)
                OffsetsPageContent[i] = rr.ReadInt64();
        }
    }
}
