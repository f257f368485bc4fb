using System.Linq;
using C1.Win.C1Ssrs.RplReader;
using System.Drawing;
using C1.Win.Interop;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Image consolidation offsets.
    /// </summary>
    public class ImageConsolidationOffsetsRec : RplValueRec<Rect>
    {
        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            int left = rr.ReadInt32();
            int top = rr.ReadInt32();
            int right = rr.ReadInt32();
            int bottom = rr.ReadInt32();
            Value = new Rect(left, top, right, bottom);
        }
    }
}
