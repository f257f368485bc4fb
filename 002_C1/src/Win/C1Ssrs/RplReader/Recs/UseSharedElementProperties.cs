/*
 * Reads the 64-bit offset that ElementProperties uses to find cached shared properties.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public class UseSharedElementProperties : RplRec
	{
		public long Offset;

		protected override void Read(RplReader rr)
		{
			Offset = rr.ReadInt64();
		}
	}
}
