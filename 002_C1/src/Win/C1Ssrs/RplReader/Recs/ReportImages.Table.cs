/*
 * Holds the tablix body row and cell records and the tablix properties. A row reads its index and
 * then its cells, each introduced by type byte 13, until a 0xff marker or the end of the stream.
 * Cells and properties reuse inherited tables.
 */
using System.Collections.Generic;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
	public class TablixBodyCell : TablixCellBase
	{
		protected override RecTable Table
		{
			get
			{
				return s_Table;
			}
		}
	}

	public class TablixBodyRow : RplRec
	{
		public static byte c_TablixBodyCell = 13;

		public List<TablixBodyCell> Cells = new List<TablixBodyCell>();
		public long RecOffset;
		public int RowIndex;

		protected override void Read(RplReader rr)
		{
			// The position of the row's type byte, one byte before the reader's current offset.
			RecOffset = rr.Offset - 1;

			RowIndex = rr.ReadInt32();
			while (!rr.Eof)
			{
				byte b = rr.ReadByte();
				if (b == 0xff)
					break;

				if (b != c_TablixBodyCell)
					throw new RplParsingException();

				TablixBodyCell cc = new TablixBodyCell();
				cc.RecType = c_TablixBodyCell;
				cc.ReadRec(rr);
				Cells.Add(cc);
			}
		}
	}

	public class TablixProperties : ReportItemProperties
	{
		protected override ElementProperties CreateSame()
		{
			return new TablixProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ReportItemProperties.m_Table;
			}
		}
	}

	public class ColumnInfo
	{
		public float Width;
		public ByteBool Fixed;
	}
}
