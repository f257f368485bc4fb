/*
 * Defines the common report item records: the properties every item shares, the ReportItem base
 * that captures its properties child, and the line, image, rectangle and dynamic image types. Each
 * properties class copies the common table, then adds its own codes. Each item class maps code
 * 0x0f to its own properties type. Rectangle's table also lists nested item types, itself
 * included. ReportItemCollection indexes items by the name in their properties.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
	/// <summary>
	/// Keyed on Properties.Name. KeyedCollection skips null keys, so an item with no properties or
	/// no name is stored but cannot be found by name. A duplicate name throws on add.
	/// </summary>
	public class ReportItemCollection : KeyedCollection<string, ReportItem>
	{
		public bool TryGetValue(string name, out ReportItem ri)
		{
			// KeyedCollection creates its dictionary only when the first keyed item is added. An
			// empty or all-unnamed collection therefore reports not found here.
			if (Dictionary == null)
			{
				ri = null;
				return false;
			}
			return Dictionary.TryGetValue(name, out ri);
		}

		protected override string GetKeyForItem(ReportItem item)
		{
			if (item.Properties != null)
				return item.Properties.Name;
			return null;
		}
	}

	public abstract class ReportItemProperties : ElementProperties
	{
		public const byte c_UniqueName = 0;
		public const byte c_ID = 1;
		public const byte c_Name = 2;
		public const byte c_ToolTip = 5;
		public const byte c_Bookmark = 4;
		public const byte c_Label = 3;
		public const byte c_ToggleItem = 8;
		public const byte c_Style = 6;

		protected static readonly RecTable m_Table;

		public string Name;
		public string ID;
		public string UniqueName;
		public string ToggleItem;

		static ReportItemProperties()
		{
			m_Table = new RecTable();
			m_Table.Add(c_UniqueName, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_ID, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_Name, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_ToolTip, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_Bookmark, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_Label, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_ToggleItem, delegate() { return new StringRec(); }, null);
			m_Table.Add(c_Style, delegate() { return new ElementStyle(); }, null);
		}

		/// <summary>
		/// Runs after base.Read so the cached strings reflect the records just read. Each string
		/// stays null when its code was absent.
		/// </summary>
		protected override void Read(RplReader rr)
		{
			base.Read(rr);

			Name = GetValue<string>(c_Name, null);
			ID = GetValue<string>(c_ID, null);
			UniqueName = GetValue<string>(c_UniqueName, null);
			ToggleItem = GetValue<string>(c_ToggleItem, null);
		}

		public ElementStyle GetSharedStyle()
		{
			return GetSharedStyle(c_Style);
		}

		public ElementStyle GetNonSharedStyle()
		{
			return GetNonSharedStyle(c_Style);
		}

		/// <summary>
		/// Returns null when no tooltip record was read.
		/// </summary>
		public string GetToolTip()
		{
			return GetValue<string>(c_ToolTip, null);
		}
	}

	public abstract class ReportItem : ReportElementBase
	{
		public const byte c_ElementProperties = 0x0f;

		protected static readonly RecTable m_Table;

		public ReportItemProperties Properties;

		static ReportItem()
		{
			m_Table = new RecTable();
		}

		/// <summary>
		/// Whichever properties record is read last becomes Properties.
		/// </summary>
		protected override void ChildReaded(RplReader rr, RplRec child)
		{
			base.ChildReaded(rr, child);
			if (child is ReportItemProperties) Properties = (ReportItemProperties)child;
		}

		protected override void Read(RplReader rr)
		{
			base.Read(rr);
		}
	}

	public class DynamicImageProperties : ReportItemProperties
	{
		/// <summary>
		/// Codes 38 to 40 and 47 extend the common table with image map areas, raw image bytes, a
		/// stream name and consolidation offsets.
		/// </summary>
		public const byte c_ActionImageMapAreas = 38;
		public const byte c_DynamicImageData = 39;
		public const byte c_StreamName = 40;
		public const byte c_ImageConsolidationOffsets = 47;

		public static readonly RecTable ChildTable;

		static DynamicImageProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItemProperties.m_Table);
			ChildTable.Add(c_ActionImageMapAreas, delegate() { return new ActionImageMapAreas(); }, null);
			ChildTable.Add(c_DynamicImageData, delegate() { return new DynamicImageData(); }, null);
			ChildTable.Add(c_StreamName, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ImageConsolidationOffsets, delegate() { return new ImageConsolidationOffsetsRec(); }, null);
		}

		protected override ElementProperties CreateSame()
		{
			return new DynamicImageProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class LineProperties : ReportItemProperties
	{
		public const byte c_Slant = 24;

		public static readonly RecTable ChildTable;

		static LineProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItemProperties.m_Table);
			// When no slant is stored, the line defaults to running from left bottom to right top.
			ChildTable.Add(c_Slant, delegate() { return new EnumRec<SlantType>(); }, SlantType.LeftBottomToRightTop);
		}

		protected override ElementProperties CreateSame()
		{
			return new LineProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class Line : ReportItem
	{
		public static readonly RecTable ChildTable;

		static Line()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItem.m_Table);
			ChildTable.Add(ReportItem.c_ElementProperties, delegate() { return new LineProperties(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class ImageProperties : ReportItemProperties
	{
		public const byte c_Sizing = 41;
		public const byte c_ActionInfo = 7;
		/// <summary>
		/// These codes also appear in other properties classes, but each class has its own table,
		/// so they do not clash.
		/// </summary>
		public const byte c_ActionImageMapAreas = 38;
		public const byte c_ImageDataProperties = 42;

		public static readonly RecTable ChildTable;

		static ImageProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItemProperties.m_Table);
			ChildTable.Add(c_Sizing, delegate() { return new EnumRec<SizingType>(); }, SizingType.AutoSize);
			ChildTable.Add(c_ActionInfo, delegate() { return new ActionInfo(); }, null);
			ChildTable.Add(c_ActionImageMapAreas, delegate() { return new ActionImageMapAreas(); }, null);
			ChildTable.Add(c_ImageDataProperties, delegate() { return new ImageDataProperties(); }, null);
		}

		protected override ElementProperties CreateSame()
		{
			return new ImageProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class Image : ReportItem
	{
		public static readonly RecTable ChildTable;

		static Image()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItem.m_Table);
			ChildTable.Add(ReportItem.c_ElementProperties, delegate() { return new ImageProperties(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class RectangleProperties : ReportItemProperties
	{
		public const byte c_LinkToChild = 43;

		public static readonly RecTable ChildTable;

		static RectangleProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItemProperties.m_Table);
			ChildTable.Add(c_LinkToChild, delegate() { return new StringRec(); }, null);
		}

		protected override ElementProperties CreateSame()
		{
			return new RectangleProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}

		protected override void Read(RplReader rr)
		{
			base.Read(rr);
		}
	}

	public class Rectangle : ReportItem
	{
		public static readonly RecTable ChildTable;

		static Rectangle()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItem.m_Table);
			ChildTable.Add(ReportItem.c_ElementProperties, delegate() { return new RectangleProperties(); }, null);
			// Nested item codes are 7 rich text, 8 line, 9 image, 10 rectangle, 11 chart, 12
			// subreport, 13 tablix, 14 gauge panel and 21 map. The Rectangle entry lets rectangles
			// nest to any depth.
			ChildTable.Add(8, delegate() { return new Line(); }, null);
			ChildTable.Add(9, delegate() { return new Image(); }, null);
			ChildTable.Add(10, delegate() { return new Rectangle(); }, null);
			ChildTable.Add(7, delegate() { return new RichTextBox(); }, null);
			ChildTable.Add(11, delegate() { return new Chart(); }, null);
			ChildTable.Add(21, delegate() { return new Map(); }, null);
			ChildTable.Add(14, delegate() { return new GaugePanel(); }, null);
			ChildTable.Add(12, delegate() { return new SubReport(); }, null);
			ChildTable.Add(13, delegate() { return new Tablix(); }, null);
			ChildTable.Add(c_Measurements, delegate() { return new Measurements(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}
	}
}
