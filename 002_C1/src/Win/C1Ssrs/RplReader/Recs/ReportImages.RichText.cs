/*
 * Defines the records of a rich text box: the box, its paragraphs, text runs and structure index,
 * and the property set of each. Each properties class builds a static RecTable that maps property
 * codes to record factories and default values, and returns it through SharedTable.
 * RichTextBoxProperties first copies the common report item entries. Paragraph, TextRun and
 * RichTextBoxStructure read Int64 stream offsets, and the fixed-layout records must end with 0xff.
 */
using System;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
	/// <summary>
	/// The copied report item table already uses codes 0 to 6 and 8, so this class's own codes
	/// avoid those numbers.
	/// </summary>
	public class RichTextBoxProperties : ReportItemProperties
	{
		public const byte c_ActionInfo = 7;
		public const byte c_Value = 27;
		public const byte c_ToggleState = 28;
		public const byte c_SortState = 30;
		public const byte c_IsToggleParent = 32;
		public const byte c_ContentHeight = 36;
		public const byte c_ContentOffset = 37;
		public const byte c_ProcessedWithError = 46;
		public const byte c_TypeCode = 33;
		public const byte c_OriginalValue = 34;
		public const byte c_CanGrow = 25;
		public const byte c_CanShrink = 26;
		public const byte c_CanSort = 29;
		public const byte c_Formula = 31;
		public const byte c_IsSimple = 35;
		public const byte c_FormattedValueExpressionBased = 45;

		public static readonly RecTable ChildTable;

		static RichTextBoxProperties()
		{
			ChildTable = new RecTable();
			// Added first so that the common name, style and tooltip entries sit alongside the
			// codes below.
			ChildTable.Add(ReportItemProperties.m_Table);
			ChildTable.Add(c_ActionInfo, delegate() { return new ActionInfo(); }, null);
			ChildTable.Add(c_Value, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ToggleState, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_SortState, delegate() { return new EnumRec<SortType>(); }, SortType.None);
			ChildTable.Add(c_IsToggleParent, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_ContentHeight, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentOffset, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ProcessedWithError, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			// When no type code is present, the value is treated as a String.
			ChildTable.Add(c_TypeCode, delegate() { return new EnumRec<TypeCode>(); }, TypeCode.String);
			ChildTable.Add(c_OriginalValue, delegate() { return new ValueRec(); }, null);
			ChildTable.Add(c_CanGrow, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_CanShrink, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_CanSort, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_Formula, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_IsSimple, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
			ChildTable.Add(c_FormattedValueExpressionBased, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);
		}

		/// <summary>
		/// Gives the base class a fresh instance of this exact type.
		/// </summary>
		protected override ElementProperties CreateSame()
		{
			return new RichTextBoxProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class TextRunProperties : ElementProperties
	{
		/// <summary>
		/// These codes have their own numbering, separate from the report item property codes.
		/// Codes 0 to 3 hold the content bounds.
		/// </summary>
		public const byte c_UniqueName = 4;
		public const byte c_ID = 5;
		public const byte c_Style = 6;
		public const byte c_Markup = 7;
		public const byte c_Label = 8;
		public const byte c_ToolTip = 9;
		public const byte c_Value = 10;
		public const byte c_ActionInfo = 11;
		public const byte c_Formula = 12;
		public const byte c_ProcessedWithError = 13;
		public const byte c_ContentTop = 0;
		public const byte c_ContentLeft = 1;
		public const byte c_ContentWidth = 2;
		public const byte c_ContentHeight = 3;

		public static readonly RecTable ChildTable;

		static TextRunProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(c_UniqueName, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ID, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_Style, delegate() { return new ElementStyle(); }, null);
			ChildTable.Add(c_Markup, delegate() { return new EnumRec<MarkupType>(); }, MarkupType.None);
			ChildTable.Add(c_Label, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ToolTip, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_Value, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ActionInfo, delegate() { return new ActionInfo(); }, null);
			ChildTable.Add(c_Formula, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ProcessedWithError, delegate() { return new EnumRec<ByteBool>(); }, ByteBool.False);

			ChildTable.Add(c_ContentTop, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentLeft, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentWidth, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentHeight, delegate() { return new FloatRec(); }, 0f);
		}

		protected override ElementProperties CreateSame()
		{
			return new TextRunProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class TextRun : RplContainerRec
	{
		public const byte c_ElementProperties = 0x0f;

		public static readonly RecTable ChildTable;

		public long Offset;

		static TextRun()
		{
			ChildTable = new RecTable();
			ChildTable.Add(c_ElementProperties, delegate() { return new TextRunProperties(); }, null);
		}

		/// <summary>
		/// Offset is taken one byte back from the reader position, where the run's type byte sits,
		/// before the base container reads the children.
		/// </summary>
		protected override void Read(RplReader rr)
		{
			Offset = rr.Offset - 1;
			base.Read(rr);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}
	}

	public class ParagraphProperties : ElementProperties
	{
		public const byte c_UniqueName = 4;
		public const byte c_ID = 5;
		public const byte c_Style = 6;
		public const byte c_ListStyle = 7;
		public const byte c_ListLevel = 8;
		public const byte c_ParagraphNumber = 0x0e;
		public const byte c_FirstLine = 0x0f;
		public const byte c_ContentTop = 0;
		public const byte c_ContentLeft = 1;
		public const byte c_ContentWidth = 2;
		public const byte c_ContentHeight = 3;

		public static readonly RecTable ChildTable;



		static ParagraphProperties()
		{
			ChildTable = new RecTable();
			ChildTable.Add(c_UniqueName, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_ID, delegate() { return new StringRec(); }, null);
			ChildTable.Add(c_Style, delegate() { return new ElementStyle(); }, null);
			ChildTable.Add(c_ListStyle, delegate() { return new EnumRec<ListType>(); }, ListType.None);
			ChildTable.Add(c_ListLevel, delegate() { return new Int32Rec(); }, 0);
			ChildTable.Add(c_ParagraphNumber, delegate() { return new Int32Rec(); }, 0);
			ChildTable.Add(c_FirstLine, delegate() { return new EnumRec<ByteBool>(); }, 0);

			ChildTable.Add(c_ContentTop, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentLeft, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentWidth, delegate() { return new FloatRec(); }, 0f);
			ChildTable.Add(c_ContentHeight, delegate() { return new FloatRec(); }, 0f);
		}

		protected override ElementProperties CreateSame()
		{
			return new ParagraphProperties();
		}

		protected override RecTable SharedTable
		{
			get
			{
				return ChildTable;
			}
		}

		/// <summary>
		/// Both style getters pass the style code 6 to the base lookup.
		/// </summary>
		public ElementStyle GetSharedStyle()
		{
			return GetSharedStyle(c_Style);
		}

		public ElementStyle GetNonSharedStyle()
		{
			return GetNonSharedStyle(c_Style);
		}
	}

	public class Paragraph : RplRec
	{
		public ParagraphProperties Properties;

		public long[] Offsets;

		/// <summary>
		/// The layout is type byte 15, the properties, an Int32 count of Int64 offsets, and a
		/// closing 0xff. For example, a count of 2 reads 16 bytes of offsets before the terminator.
		/// </summary>
		protected override void Read(RplReader rr)
		{
			// No child table is used here, so the properties type byte is checked by hand.
			if (rr.ReadByte() != 15)
				throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, 15);
			Properties = new ParagraphProperties();
			Properties.ReadRec(rr);
			int count = rr.ReadInt32();
			Offsets = new long[count];
			for (int i = 0; i < count; i++)
			{
				Offsets[i] = rr.ReadInt64();
			}
			byte rt = rr.ReadByte();
			if (rt != 0xff)
				throw new RplParsingException();
		}
	}

	public class RichTextBoxStructure : RplRec
	{
		public long Offset;
		public long[] OffsetsParagraphContent;

		protected override void Read(RplReader rr)
		{
			// An Int64 offset precedes the paragraph offset list, and the record must end with
			// 0xff.
			Offset = rr.ReadInt64();

			int count = rr.ReadInt32();
			OffsetsParagraphContent = new long[count];
			for (int i = 0; i < count; i++)
			{
				OffsetsParagraphContent[i] = rr.ReadInt64();
			}
			byte rt = rr.ReadByte();
			if (rt != 0xff)
				throw new RplParsingException();
		}
	}

	public class RichTextBox : ReportItem
	{
		public const byte c_TextRun = 20;
		public const byte c_Paragraph = 19;
		/// <summary>
		/// The child codes are 0x0f for properties, 18 for structure, 19 for a paragraph and 20 for
		/// a text run.
		/// </summary>
		public const byte c_RichTextBoxStructure = 0x12;
		public static readonly RecTable ChildTable;

		public bool IsToggle;

		static RichTextBox()
		{
			ChildTable = new RecTable();
			ChildTable.Add(ReportItem.m_Table);
			ChildTable.Add(ReportItem.c_ElementProperties, delegate() { return new RichTextBoxProperties(); }, null);
			ChildTable.Add(c_TextRun, delegate() { return new TextRun(); }, null);
			ChildTable.Add(c_Paragraph, delegate() { return new Paragraph(); }, null);
			ChildTable.Add(c_RichTextBoxStructure, delegate() { return new RichTextBoxStructure(); }, null);
		}

		protected override RecTable Table
		{
			get
			{
				return ChildTable;
			}
		}

		/// <summary>
		/// Narrows the inherited Properties. It yields null before any properties are read, and it
		/// throws InvalidCastException if another properties type was stored.
		/// </summary>
		public new RichTextBoxProperties Properties
		{
			get
			{
				return (RichTextBoxProperties)base.Properties;
			}
		}
	}


}
