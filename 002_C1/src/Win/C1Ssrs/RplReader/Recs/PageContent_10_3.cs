/*
 * Reads page content as a table-driven container. Type byte 1 yields a Page, 20 yields a body
 * area, and the inherited measurements code yields a Measurements record, all through one static
 * table.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public class PageContent_10_3 : PageContentBase
	{
		public const byte c_BodyAreaElement = 20;
		public const byte c_Page = 1;

		public static readonly RecTable ChildTable;

		static PageContent_10_3()
		{
			ChildTable = new RecTable();
			ChildTable.Add(PageContent_10_3.c_BodyAreaElement, delegate() { return new BodyAreaElement(); }, null);
			ChildTable.Add(PageContent_10_3.c_Page, delegate() { return new Page(); }, null);
			ChildTable.Add(c_Measurements, delegate() { return new Measurements(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return PageContent_10_3.ChildTable;
			}
		}
	}
}
