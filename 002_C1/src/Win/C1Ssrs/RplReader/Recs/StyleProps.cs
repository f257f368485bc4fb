/*
 * Declares the forty style property records a style block may hold. For each, it names the record
 * kind that parses it and the value assumed when it is absent. Codes run without gaps from 0x00 to
 * 0x26, then jump to 0x2a for image data properties. The table is built once in the static
 * constructor and handed to the container base through Table.
 */
using C1.Win.Interop;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public class StyleProps : RplContainerRec
    {
        /// <summary>
        /// Five border colors: a general one, then left, right, top and bottom; border styles and
        /// widths repeat this order.
        /// </summary>
        public const byte c_BorderColor = 0x0;
        public const byte c_BorderColorLeft = 0x1;
        public const byte c_BorderColorRight = 0x2;
        public const byte c_BorderColorTop = 0x3;
        public const byte c_BorderColorBottom = 0x4;
        public const byte c_BorderStyle = 0x5;
        public const byte c_BorderStyleLeft = 0x6;
        public const byte c_BorderStyleRight = 0x7;
        public const byte c_BorderStyleTop = 0x8;
        public const byte c_BorderStyleBottom = 0x9;
        public const byte c_BorderWidth = 0xa;
        public const byte c_BorderWidthLeft = 0xb;
        public const byte c_BorderWidthRight = 0xc;
        public const byte c_BorderWidthTop = 0xd;
        public const byte c_BorderWidthBottom = 0xe;
        /// <summary>
        /// Padding codes follow the border widths directly, in the same left, right, top, bottom
        /// order.
        /// </summary>
        public const byte c_PaddingLeft = 0xf;
        public const byte c_PaddingRight = 0x10;
        public const byte c_PaddingTop = 0x11;
        public const byte c_PaddingBottom = 0x12;
        public const byte c_FontStyle = 0x13;
        public const byte c_FontFamily = 0x14;
        public const byte c_FontSize = 0x15;
        public const byte c_FontWeight = 0x16;
        public const byte c_Format = 0x17;
        public const byte c_TextDecoration = 0x18;
        public const byte c_TextAlign = 0x19;
        public const byte c_VerticalAlign = 0x1a;
        public const byte c_Color = 0x1b;
        public const byte c_LineHeight = 0x1c;
        public const byte c_Direction = 0x1d;
        public const byte c_WritingMode = 0x1e;
        public const byte c_UnicodeBiDi = 0x1f;
        public const byte c_Language = 0x20;
        public const byte c_BackgroundImage = 0x21;
        public const byte c_BackgroundColor = 0x22;
        public const byte c_BackgroundRepeat = 0x23;
        public const byte c_NumeralLanguage = 0x24;
        public const byte c_NumeralVariant = 0x25;
        public const byte c_Calendar = 0x26;
        /// <summary>
        /// Codes 0x27 to 0x29 have no entry in this table.
        /// </summary>
        public const byte c_ImageDataProperties = 0x2a;

        /// <summary>
        /// Private, unlike the public tables of the other record classes, so only Table exposes it.
        /// </summary>
        private static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static StyleProps()
        {
            ChildTable = new RecTable();

            // Border colors default to black, border styles to none and border widths to
            // RplSize.Empty.
            ChildTable.Add(c_BorderColor, () => { return new ColorRec(); }, C1Colors.Black);
            ChildTable.Add(c_BorderColorLeft, () => { return new ColorRec(); }, C1Colors.Black);
            ChildTable.Add(c_BorderColorRight, () => { return new ColorRec(); }, C1Colors.Black);
            ChildTable.Add(c_BorderColorTop, () => { return new ColorRec(); }, C1Colors.Black);
            ChildTable.Add(c_BorderColorBottom, () => { return new ColorRec(); }, C1Colors.Black);
            ChildTable.Add(c_BorderStyle, () => { return new EnumRec<BorderStyle>(); }, BorderStyle.None);
            ChildTable.Add(c_BorderStyleLeft, () => { return new EnumRec<BorderStyle>(); }, BorderStyle.None);
            ChildTable.Add(c_BorderStyleRight, () => { return new EnumRec<BorderStyle>(); }, BorderStyle.None);
            ChildTable.Add(c_BorderStyleTop, () => { return new EnumRec<BorderStyle>(); }, BorderStyle.None);
            ChildTable.Add(c_BorderStyleBottom, () => { return new EnumRec<BorderStyle>(); }, BorderStyle.None);
            ChildTable.Add(c_BorderWidth, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_BorderWidthLeft, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_BorderWidthRight, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_BorderWidthTop, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_BorderWidthBottom, () => { return new RplSizeRec(); }, RplSize.Empty);
            // Padding defaults to RplSize.Empty, like the border widths.
            ChildTable.Add(c_PaddingLeft, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_PaddingRight, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_PaddingTop, () => { return new RplSizeRec(); }, RplSize.Empty);
            ChildTable.Add(c_PaddingBottom, () => { return new RplSizeRec(); }, RplSize.Empty);
            // Font defaults: normal style and weight, the Arial family, and RplSize.Def_FontSize
            // for size.
            ChildTable.Add(c_FontStyle, () => { return new EnumRec<RplFontStyle>(); }, RplFontStyle.Normal);
            ChildTable.Add(c_FontFamily, () => { return new StringRec(); }, "Arial");
            ChildTable.Add(c_FontSize, () => { return new RplSizeRec(); }, RplSize.Def_FontSize);
            ChildTable.Add(c_FontWeight, () => { return new EnumRec<FontWeight>(); }, FontWeight.Normal);
            // Format, Language and NumeralLanguage default to an empty string.
            ChildTable.Add(c_Format, () => { return new StringRec(); }, string.Empty);
            ChildTable.Add(c_TextDecoration, () => { return new EnumRec<TextDecoration>(); }, TextDecoration.None);
            // Horizontal alignment defaults to General and vertical alignment to Top.
            ChildTable.Add(c_TextAlign, () => { return new EnumRec<TextAlign>(); }, TextAlign.General);
            ChildTable.Add(c_VerticalAlign, () => { return new EnumRec<VerticalAlign>(); }, VerticalAlign.Top);
            // Text color defaults to black, while the background color at 0x22 defaults to
            // transparent.
            ChildTable.Add(c_Color, () => { return new ColorRec(); }, C1Colors.Black);
            // Line height has no default beyond RplSize.Empty.
            ChildTable.Add(c_LineHeight, () => { return new RplSizeRec(); }, RplSize.Empty);
            // Text is left-to-right and horizontal with normal bidi handling unless the style sets
            // otherwise.
            ChildTable.Add(c_Direction, () => { return new EnumRec<Direction>(); }, Direction.LTR);
            ChildTable.Add(c_WritingMode, () => { return new EnumRec<WritingMode>(); }, WritingMode.Horizontal);
            ChildTable.Add(c_UnicodeBiDi, () => { return new EnumRec<UnicodeBiDi>(); }, UnicodeBiDi.Normal);
            ChildTable.Add(c_Language, () => { return new StringRec(); }, string.Empty);
            // Background image and image data properties are nested records with a null default.
            ChildTable.Add(c_BackgroundImage, () => { return new BackgroundImage(); }, null);
            ChildTable.Add(c_BackgroundColor, () => { return new ColorRec(); }, C1Colors.Transparent);
            // Background images repeat by default.
            ChildTable.Add(c_BackgroundRepeat, () => { return new EnumRec<BackgroundRepeatType>(); }, BackgroundRepeatType.Repeat);
            ChildTable.Add(c_NumeralLanguage, () => { return new StringRec(); }, string.Empty);
            // Numerals use the default variant unless the style sets one.
            ChildTable.Add(c_NumeralVariant, () => { return new EnumRec<NumeralVariantType>(); }, NumeralVariantType.Default);
            // The default calendar is Gregorian.
            ChildTable.Add(c_Calendar, () => { return new EnumRec<CalendarType>(); }, CalendarType.Gregorian);
            ChildTable.Add(c_ImageDataProperties, () => { return new ImageDataProperties(); }, null);
        }
    }
}
