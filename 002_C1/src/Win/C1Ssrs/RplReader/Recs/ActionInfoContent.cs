/*
 * Parses the action and image-map records of the report stream. Fixed-layout records override Read
 * and take their fields straight from the RplReader in stream order. Container records instead
 * expose a RecTable that maps each child type byte to a factory for the record that parses it.
 * Counted lists read an Int32 count first; for actions and action-with-maps entries a fixed type
 * byte must come before every item, or RplParsingException is thrown.
 */
using System;
using System.Collections.Generic;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
	/// <summary>
	/// Holds one action. All five child codes are read as StringRec, so label, hyperlink, bookmark
	/// and drillthrough values arrive as text.
	/// </summary>
	public class Action : RplContainerRec
	{
		public const byte c_Label=4;
		public const byte c_Hyperlink=6;
		public const byte c_BookmarkLink = 7;
		public const byte c_DrillthroughId = 8;
		public const byte c_DrillthroughUrl = 9;

		/// <summary>
		/// Every Action instance shares this table, which the static constructor fills once, so a
		/// new child code needs one more entry there.
		/// </summary>
		public static readonly RecTable ChildTable;

		static Action()
		{
			ChildTable = new RecTable();
			ChildTable.Add(Action.c_Label, delegate() { return new StringRec(); }, null);
			ChildTable.Add(Action.c_Hyperlink, delegate() { return new StringRec(); }, null);
			ChildTable.Add(Action.c_BookmarkLink, delegate() { return new StringRec(); }, null);
			ChildTable.Add(Action.c_DrillthroughId, delegate() { return new StringRec(); }, null);
			ChildTable.Add(Action.c_DrillthroughUrl, delegate() { return new StringRec(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return Action.ChildTable;
			}
		}
	}

	public class ActionInfoContent : RplRec
	{
		public const byte c_Action = 3;

		public Action[] Items;

		protected override void Read(RplReader rr)
		{
			// A count of 0 leaves an empty array. A negative count makes the array allocation
			// throw OverflowException before any item is read.
			int count = rr.ReadInt32();
			Items = new Action[count];
			for (int i = 0; i < count; i++)
			{
				// Each action is preceded by its own type byte, which must be 3. That byte is
				// consumed here, before ReadRec is called on the new Action.
				if (rr.ReadByte() != c_Action)
					throw new RplParsingException(DevStrings.RplReaderInvalidRplRecord, this.GetType().Name);
				Items[i] = new Action();
				Items[i].ReadRec(rr);
			}
		}
	}

	public class ActionInfo : RplContainerRec
	{
		public const byte c_ActionInfoContent = 2;

		public static readonly RecTable ChildTable;

		static ActionInfo()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ActionInfo.c_ActionInfoContent, delegate() { return new ActionInfoContent(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ActionInfo.ChildTable;
			}
		}
	}


	/// <summary>
	/// Reading this record always throws NotSupportedException, so any code mapped to it stops
	/// parsing at that record.
	/// </summary>
	public class NotSupportedRec : RplRec
	{
		protected override void Read(RplReader rr)
		{
			throw new NotSupportedException();
		}
	}

	public class Measurement : RplRec
	{
		public float Left;
		public float Top;
		public float Width;
		public float Height;
		public int ZIndex;
		public ItemState State;
		public long ReportElemntEndOffset;

		/// <summary>
		/// The fields come in a fixed order: four floats for bounds, an Int32 z-order, one state
		/// byte cast to ItemState, and an Int64 end offset. Reordering these reads would misalign
		/// every later read.
		/// </summary>
		protected override void Read(RplReader rr)
		{
			this.Left = rr.ReadFloat();
			this.Top = rr.ReadFloat();
			this.Width = rr.ReadFloat();
			this.Height = rr.ReadFloat();
			this.ZIndex = rr.ReadInt32();
			this.State = (ItemState)rr.ReadByte();
			this.ReportElemntEndOffset =rr.ReadInt64();
		}

		/// <summary>
		/// Uses the invariant culture so the text does not follow the current locale; for example,
		/// a Left of 1.5 prints as 1.5, not 1,5. ZIndex and the end offset are left out.
		/// </summary>
		public override string ToString()
		{
			return string.Format("Bounds = [{0}, {1}, {2}, {3}], State={4}", Left.ToString(System.Globalization.CultureInfo.InvariantCulture),
				Top.ToString(System.Globalization.CultureInfo.InvariantCulture),
				Width.ToString(System.Globalization.CultureInfo.InvariantCulture),
				Height.ToString(System.Globalization.CultureInfo.InvariantCulture),
				State.ToString());
		}

		/// <summary>
		/// A single shared instance whose fields all hold their default values.
		/// </summary>
		public static readonly Measurement Empty = new Measurement();
	}

	public class Measurements : RplRec
	{
		public List<Measurement> Items = new List<Measurement>();

		public long ParentOffset;

		protected override void Read(RplReader rr)
		{
			// The parent offset precedes the count, so it has to be read first.
			ParentOffset = rr.ReadInt64();
			int count = rr.ReadInt32();
			for (int i = 0; i < count; i++)
			{
				Measurement m = new Measurement();
				m.ReadRec(rr);
				Items.Add(m);
			}
		}
	}

	public class ImageMapArea : RplRec
	{
		public ShapeType ShapeType;
		public float[] Coordinates;
		public string ToolTip;

		protected override void Read(RplReader rr)
		{
			// The layout is a shape byte, an Int32 coordinate count, that many floats, and then a
			// marker byte. For example, a count of 4 reads four floats before the marker.
			this.ShapeType = (ShapeType)rr.ReadByte();
			int count = rr.ReadInt32();
			Coordinates = new float[count];
			for (int i = 0; i < count; i++)
			{
				Coordinates[i] = rr.ReadFloat();
			}
			// 0xff ends the area with no tooltip and leaves ToolTip null. 5 means a tooltip string
			// follows. Any other value is rejected.
			byte rt = rr.ReadByte();
			if (rt == 0xff)
			{
				return;
			}
			else if (rt != 5)
				throw new RplParsingException(DevStrings.RplReaderInvalidRplRecord, this.GetType().Name);
			ToolTip = rr.ReadString(); ;
		}
	}

	public class ImageMapAreas : RplRec
	{
		public List<ImageMapArea> Items = new List<ImageMapArea>();

		protected override void Read(RplReader rr)
		{
			int count = rr.ReadInt32();
			for (int i = 0; i < count; i++)
			{
				ImageMapArea area = new ImageMapArea();
				area.ReadRec(rr);
				Items.Add(area);
			}
		}
	}

	/// <summary>
	/// Pairs one action set (child code 2) with its image-map areas (child code 10).
	/// </summary>
	public class ActionInfoWithMaps : RplContainerRec
	{
		public const int c_ActionInfoContent = 2;
		public const int c_ImageMapAreas = 10;

		private static readonly RecTable ChildTable;

		static ActionInfoWithMaps()
		{
			ChildTable = new RecTable();
			ChildTable.Add(c_ActionInfoContent, delegate() { return new ActionInfoContent(); }, null);
			ChildTable.Add(c_ImageMapAreas, delegate() { return new ImageMapAreas(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class ActionImageMapAreas : RplRec
	{
		public const byte c_ActionInfoWithMaps = 7;

		public ActionInfoWithMaps[] Items;

		protected override void Read(RplReader rr)
		{
			int count = rr.ReadInt32();
			Items = new ActionInfoWithMaps[count];
			for (int i = 0; i < count; i++)
			{
				// Every entry must start with type byte 7, which is consumed here before the
				// entry's own ReadRec.
				if (rr.ReadByte() != c_ActionInfoWithMaps)
					throw new RplParsingException(DevStrings.RplReaderInvalidRplRecord, this.GetType().Name);
				Items[i] = new ActionInfoWithMaps();
				Items[i].ReadRec(rr);
			}
		}
	}

	public class DynamicImageData : RplRec
	{
		public byte[] Data;
		protected override void Read(RplReader rr)
		{
			// Length-prefixed raw bytes: an Int32 count followed by exactly that many bytes of
			// image data.
			int count = rr.ReadInt32();
			Data = rr.ReadBytes(count);
		}
	}
}
