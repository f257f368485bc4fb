/*
 * Reads an element end marker: it records its type byte's position, then reads an Int64 offset and
 * a required 0xff.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public class ReportElementEnd : RplRec
	{
		public long RecOffset;
		public long Offset;

		protected override void Read(RplReader rr)
		{
			this.RecOffset = rr.Offset - 1;
			this.Offset = rr.ReadInt64();
			if (rr.ReadByte() != 0xff)
			{
				throw new RplParsingException();
			}
		}
	}

}
