/*
 * Declares the constants and enumerations used by the RPL record reader for layout, text style,
 * borders, images and value types. Most enums are stored in one byte each. Several are flag sets
 * whose bits combine with bitwise OR.
 */
using System;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    #region		Constants
    #endregion		// Constants

    #region		Enumerations
    /// <summary>
    /// Declared as byte so each value fits in one byte. Members take implicit values from zero, so
    /// General is 0 and Right is 3.
    /// </summary>
    public enum TextAlign : byte
    {
        General,
        Left,
        Center,
        Right,
    }
    public enum Direction : byte
    {
        LTR,
        RTL,
    }
    public enum WritingMode : byte
    {
        Horizontal,
        Vertical,
        Rotate270,
    }
    public enum VerticalAlign : byte
    {
        Top,
        Middle,
        Bottom,
    }
    public enum BorderStyle : byte
    {
        None,
        Dotted,
        Dashed,
        Solid,
        Double,
    }
    public enum FontWeight : byte
    {
        Normal,
        Thin,
        ExtraLight,
        Light,
        Medium,
        SemiBold,
        Bold,
        ExtraBold,
        Heavy,
    }
    public enum RplFontStyle : byte
    {
        Normal,
        Italic,
    }
    public enum TextDecoration : byte
    {
        None,
        Underline,
        Overline,
        LineThrough,
    }
    public enum UnicodeBiDi : byte
    {
        Normal,
        Embed,
        BiDiOverride,
    }
    public enum MarkupType : byte
    {
        None,
        HTML,
        RTF
    }
    public enum ListType : byte
    {
        None,
        Numbered,
        Bulleted
    }
    /// <summary>
    /// Unlike most enums here, it keeps the default int base. Values run from zero in declaration
    /// order, so mm is 3.
    /// </summary>
    public enum RplSizeType
    {
        pt,
        pc,
        inch,
        mm,
        cm,
    }
    public enum BackgroundRepeatType : byte
    {
        Repeat,
        Clip,
        RepeatX,
        RepeatY,
    }
    public enum CalendarType : byte
    {
        Gregorian,
        GregorianArabic,
        GregorianMiddleEastFrench,
        GregorianTransliteratedEnglish,
        GregorianTransliteratedFrench,
        GregorianUSEnglish,
        Hebrew,
        Hijri,
        Japanese,
        Korean,
        Julian,
        Taiwan,
        ThaiBuddist,
    }
    /// <summary>
    /// Values are explicit and not contiguous. The gaps 5, 8, 10 and 16 have no member, so casting
    /// such a byte yields an unnamed value.
    /// </summary>
    public enum TypeCode : byte
	{
		Boolean = 3,
		Char = 4,
		Byte = 6, 
		Int16 = 7,
		Int32 = 9,
		Int64 = 11,
		Single = 12,
		Double = 13,
		Decimal = 14,
		DateTime = 15,
		String = 17,
		String2 = 18,
	};

    /// <summary>
    /// Numbering starts at 1, so default(NumeralVariantType) is 0 and matches no member.
    /// </summary>
    public enum NumeralVariantType
    {
        Default = 1,
        Dig01234567890 = 2,
        Traditional = 3,
        SimplifiedNumberFormat = 4,
        TraditionalNumberFormat = 5,
        WideVersionsOfRegularDigits = 6,
        KoNumeralLanguages = 7,
    }

    public enum SortType : byte
    {
        None,
        Ascending,
        Descending,
    };
    
    public enum ByteBool : byte
    {
        False,
        True,
    }

    /// <summary>
    /// Bits combine, so a top-clipped item with a toggle reads 0x11. The four Omit bits occupy the
    /// low nibble.
    /// </summary>
    [Flags]
    public enum ItemState : byte
    {
        None			= 0,
        OmitTop			= 0x01,
        OmitBottom		= 0x02,
        OmitLeft		= 0x04,
        OmitRight		= 0x08,
        HasToggle		= 0x10,
        ToggleCollapse	= 0x20,
        SpanPages		= 0x40,
        Reserved		= 0x80,
    }

    [Flags]
    public enum RowFlags : byte
    {
        None			= 0x00,
        FixedRows		= 0x01,
        SharedLayoutRow	= 0x02,
        /// <summary>
        /// Equals FixedRows | SharedLayoutRow (0x01 | 0x02), so HasFlag(UseSharedLayoutRow) is true
        /// only when both bits are set.
        /// </summary>
        UseSharedLayoutRow	= 0x03,
    }

    [Flags]
    public enum TablixMemberState : byte
    {
        None = 0,
        HasToggle = 0x01,
        ToggleCollapse = 0x02,
        InnerMost = 0x04,
    }

    /// <summary>
    /// Bits combine; for example, a static column member is 0x03.
    /// </summary>
    [Flags]
    public enum TablixMemberDefState : byte
    {
        None = 0,
        Column = 0x01,
        Static = 0x02,
        StaticHeadersTree = 0x04,
    }

    public enum ShapeType : byte
    {
        Rectangle,
        Polygon,
        Circle,
    }
    public enum ImageRawFormat : byte
    {
        BMP,
        JPEG,
        GIF,
        PNG,
    }
    public enum SizingType : byte
    {
        AutoSize,
        Fit,
        FitProportional,
        Clip,
    }
    public enum SlantType : byte
    {
        LeftBottomToRightTop,
        LeftTopToRightBottom
    }
    #endregion		// Enumerations
}
