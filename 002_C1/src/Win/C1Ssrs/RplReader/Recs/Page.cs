/*
 * Describes a page container whose children, chosen by type byte, are its properties (3), header
 * (4) and footer (5). The static constructor builds the shared ChildTable once, and Table returns
 * it to the base reader.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public class Page : RplContainerRec
	{
		public const byte c_PageProperties = 3;
		public const byte c_PageHeaderElement = 4;
		public const byte c_PageFooterElement = 5;

		public static readonly RecTable ChildTable;

		static Page()
		{
			ChildTable = new RecTable();
			ChildTable.Add(Page.c_PageProperties, delegate() { return new PageProperties(); }, null);
			ChildTable.Add(Page.c_PageHeaderElement, delegate() { return new PageHeaderElement(); }, null);
			ChildTable.Add(Page.c_PageFooterElement, delegate() { return new PageFooterElement(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return Page.ChildTable;
			}
		}
	}
}
