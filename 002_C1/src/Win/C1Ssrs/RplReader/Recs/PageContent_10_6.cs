/*
 * Parses page content with a hand-written Read in place of a child table, and enforces a fixed
 * order: an optional start layout, any number of sections, measurements, an optional end layout,
 * then the element end record. Each record is kept both in its own field and in Children.
 */
using System.Collections.Generic;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public abstract class PageContentBase : ReportElementBase
	{
		protected PageContentBase()
		{
		}
	}

	public class PageContent_10_6 : PageContentBase
	{
		public const byte c_PageLayout = 3;
		public const byte c_Section = 21;

		public PageLayout PageLayoutStart;
		public Measurements Measurements;
		public PageLayout PageLayoutEnd;

		public List<Section> Sections = new List<Section>();

		protected override void Read(RplReader rr)
		{
			// The look-ahead byte in type is carried from step to step. Each branch that consumes
			// a record reads the next byte so that the following check can see it.
			byte type = rr.ReadByte();
			if (type == c_PageLayout)
			{
				PageLayoutStart = new PageLayout();
				PageLayoutStart.RecType = type;
				PageLayoutStart.ReadRec(rr);
				Children.Add(PageLayoutStart);
				type = rr.ReadByte();
			}
			while (!rr.Eof)
			{
				if (type == c_Section)
				{
					Section sec = new Section();
					sec.RecType = type;
					sec.ReadRec(rr);
					Sections.Add(sec);
					Children.Add(sec);
					type = rr.ReadByte();
				}
				else
				{
					break;
				}
			}
			// Measurements may come directly or after a 0xff separator. A 0xff followed by any
			// other code throws.
			if (type == 0xff || type == c_Measurements)
			{
				if (type == 0xff)
				{
					type = rr.ReadByte();
					if (type != c_Measurements)
					{
						throw new RplParsingException();
					}
				}
				Measurements = new Measurements();
				Measurements.RecType = type;
				Measurements.ReadRec(rr);
				Children.Add(Measurements);
				type = rr.ReadByte();
			}
			if (type == c_PageLayout)
			{
				PageLayoutEnd = new PageLayout();
				PageLayoutEnd.RecType = type;
				PageLayoutEnd.ReadRec(rr);
				Children.Add(PageLayoutEnd);
				type = rr.ReadByte();
			}
			// Any other byte at this point, such as a section that appears after the measurements,
			// fails parsing.
			if (type != c_ReportElementEnd)
			{
				throw new RplParsingException();
			}
			End = new ReportElementEnd();
			End.ReadRec(rr);
		}

		protected override RecTable Table
		{
			get
			{
				return null;
			}
		}
	}
}
