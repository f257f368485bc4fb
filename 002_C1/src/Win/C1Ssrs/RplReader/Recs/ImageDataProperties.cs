/*
 * Parses the image-data part of an RPL record, which comes in one of three forms chosen by a
 * leading byte. The inline-shared and non-shared forms are container records. Their children are
 * looked up by code in static RecTables, and the non-shared table copies the inline table and adds
 * consolidation-offset codes. ImageDataProperties reads the selector byte and then does one of
 * three things: it reads an inline block and registers itself in the reader's SharedImages, it
 * reads a non-shared block, or it reads an eight-byte offset and resolves it through the reader's
 * GetSharedImage. BackgroundImage requires a fixed leading code before passing control to
 * ImageDataProperties.
 */
using System;
using System.Linq;
using C1.Win.Interop;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Inline shared image properties container.
    /// </summary>
    public class InlineSharedImageDataProperties : RplContainerRec
    {
        #region Consts

        /// <summary>
        /// ImageMimeType.
        /// </summary>
        public const byte c_ImageMimeType = 0x0;
        /// <summary>
        /// ImageName.
        /// </summary>
        public const byte c_ImageName = 0x1;
        /// <summary>
        /// ImageData.
        /// </summary>
        public const byte c_ImageData = 0x2;
        /// <summary>
        /// Width.
        /// </summary>
        public const byte c_Width = 0x3;
        /// <summary>
        /// Height.
        /// </summary>
        public const byte c_Height = 0x4;
        /// <summary>
        /// HorizontalResolution.
        /// </summary>
        public const byte c_HorizontalResolution = 0x5;
        /// <summary>
        /// VerticalResolution.
        /// </summary>
        public const byte c_VerticalResolution = 0x6;
        /// <summary>
        /// RawFormat.
        /// </summary>
        public const byte c_RawFormat = 0x7;
        
        #endregion

        #region Fields

        /// <summary>
        /// ChildTable.
        /// </summary>
        protected static readonly RecTable ChildTable;

        #endregion

        #region Constructors

        /// <summary>
        /// Runs once before first use and maps each child code to a factory and a default value.
        /// GetValue returns that default when the child is absent; for example, with no c_Width
        /// child, GetValue&lt;int&gt;(c_Width) returns 0.
        /// </summary>
        static InlineSharedImageDataProperties()
        {
            ChildTable = new RecTable();
            // Name and MIME type default to an empty string, but image data defaults to null, so
            // callers of GetValue<byte[]>(c_ImageData) must handle a missing payload.
            ChildTable.Add(c_ImageMimeType, () => { return new StringRec(); }, string.Empty);
            ChildTable.Add(c_ImageName, () => { return new StringRec(); }, string.Empty);
            ChildTable.Add(c_ImageData, () => { return new BytesRec(); }, null);
            ChildTable.Add(c_Width, () => { return new Int32Rec(); }, 0);
            ChildTable.Add(c_Height, () => { return new Int32Rec(); }, 0);
            ChildTable.Add(c_HorizontalResolution, () => { return new FloatRec(); }, 0.0f);
            ChildTable.Add(c_VerticalResolution, () => { return new FloatRec(); }, 0.0f);
            // EnumRec reads a byte or an Int32 depending on the underlying type of ImageRawFormat
            // and throws for any other width; if the child is absent, the value is BMP.
            ChildTable.Add(c_RawFormat, () => { return new EnumRec<ImageRawFormat>(); }, ImageRawFormat.BMP);
        }

        #endregion

        #region Overrides

        /// <summary>
        /// Rec table of children records.
        /// </summary>
        protected override RecTable Table
        {
            // RplContainerRec.Read and GetValue both consult this property, so only the codes
            // registered above are accepted as children; any other code throws during
            // ReadChildren.
            get { return ChildTable; }
        }

        /// <summary>
        /// ReportElement
        /// </summary>
        protected override void Read(RplReader rr)
        {
            // Children are read until the container's finish byte, 0xFF by default, which is not
            // overridden here.
            base.Read(rr);
        }
        #endregion
    }

    /// <summary>
    /// Non shared image data properties container.
    /// </summary>
    public class NonSharedImageDataProperties : InlineSharedImageDataProperties
    {
        #region Consts

        /// <summary>
        /// ImageConsolidationOffsets v10.3.0 - 10.3.1
        /// </summary>
        public const byte c_ImageConsolidationOffsets_10_3_1 = 0x25;

        /// <summary>
        /// ImageConsolidationOffsets v10.6.0 up
        /// </summary>
        public const byte c_ImageConsolidationOffsets_10_6 = 0x31;
       
        #endregion

        #region Fields

        /// <summary>
        /// ChildTable.
        /// </summary>
        protected static readonly RecTable ChildTable;

        #endregion

        #region Constructors

        /// <summary>
        /// Reading InlineSharedImageDataProperties.ChildTable below triggers the base class's
        /// static constructor first, so the base table is filled before it is copied.
        /// </summary>
        static NonSharedImageDataProperties()
        {
            ChildTable = new RecTable();
            // RecTable.Add uses Dictionary.Add, so a code already present would throw; 0x25 and
            // 0x31 do not collide with the base codes 0x0 to 0x7.
            ChildTable.Add(InlineSharedImageDataProperties.ChildTable);
            // Both codes create the same record, which reads four Int32 values (16 bytes) as left,
            // top, right, bottom; Rect.Empty is returned when neither is present.
            ChildTable.Add(c_ImageConsolidationOffsets_10_3_1, () => { return new ImageConsolidationOffsetsRec(); }, Rect.Empty);
            ChildTable.Add(c_ImageConsolidationOffsets_10_6, () => { return new ImageConsolidationOffsetsRec(); }, Rect.Empty);
        }

        #endregion

        #region Overrides

        /// <summary>
        /// Rec table of children records.
        /// </summary>
        protected override RecTable Table
        {
            // Without this override, the base table would be used, and codes 0x25 and 0x31 would
            // be rejected as invalid child records.
            get { return ChildTable; }
        }

        /// <summary>
        /// ReportElement
        /// </summary>
        protected override void Read(RplReader rr)
        {
            base.Read(rr);
        }
        #endregion
    }

    #region ImageDataProperties & UseSharedImageDataProperties

    /// <summary>
    /// UseSharedImageDataProperties
    /// </summary>
    public class UseSharedImageDataProperties : RplRec
    {
        /// <summary>
        /// Offset
        /// </summary>
        public Int64 Offset;

        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            // Absolute offset of a shared image block; ImageDataProperties passes it to
            // GetSharedImage, which serves it from the cache or seeks there and parses it.
            Offset = rr.ReadInt64();
        }
    }

    /// <summary>
    /// ImageDataProperties
    /// </summary>
    public class ImageDataProperties : RplRec
    {
        #region Consts

        /// <summary>
        /// UseSharedImageDataProperties.
        /// </summary>
        public const byte c_UseSharedImageDataProperties = 0x2;

        /// <summary>
        /// InlineSharedImageDataProperties.
        /// </summary>
        public const byte c_InlineSharedImageDataProperties = 0x0;

        /// <summary>
        /// NonSharedImageDataProperties.
        /// </summary>
        public const byte c_NonSharedImageDataProperties = 0x1;

        #endregion

        /// <summary>
        /// ImagePropertiesType.
        /// </summary>
        public byte ImagePropertiesType;

        /// <summary>
        /// Offset.
        /// </summary>
        public Int64 Offset;

        /// <summary>
        /// SharedImageDataProperties.
        /// </summary>
        public ImageDataProperties SharedImageDataProperties;

        /// <summary>
        /// UseSharedImageDataProperties.
        /// </summary>
        public UseSharedImageDataProperties UseSharedImageDataProperties;

        /// <summary>
        /// InlineSharedImageDataProperties.
        /// </summary>
        public InlineSharedImageDataProperties InlineSharedImageDataProperties;

        /// <summary>
        /// NonSharedImageDataProperties.
        /// </summary>
        public NonSharedImageDataProperties NonSharedImageDataProperties;
        
        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            // Captured before the selector byte is read. It is the key under which an inline block
            // registers itself, so a later use-shared record must carry the same value to hit the
            // cache.
            Offset = rr.Offset - 1;
            // 0 is inline shared, 1 is non-shared and 2 is use-shared; any other value throws
            // below.
            ImagePropertiesType = rr.ReadByte();
            switch (ImagePropertiesType)
            {
                case c_UseSharedImageDataProperties:
                    UseSharedImageDataProperties = new UseSharedImageDataProperties();
                    UseSharedImageDataProperties.ReadRec(rr);
                    // GetSharedImage restores the stream position afterwards, so reading continues
                    // right after the eight-byte offset.
                    SharedImageDataProperties = rr.GetSharedImage(UseSharedImageDataProperties.Offset);
                    break;
                case c_InlineSharedImageDataProperties:
                    InlineSharedImageDataProperties = new InlineSharedImageDataProperties();
                    InlineSharedImageDataProperties.ReadRec(rr);
                    // Dictionary.Add throws if another image was already registered at the same
                    // offset.
                    rr.SharedImages.Add(Offset, this);
                    break;
                case c_NonSharedImageDataProperties:
                    NonSharedImageDataProperties = new NonSharedImageDataProperties();
                    NonSharedImageDataProperties.ReadRec(rr);
                    break;
                default:
                    throw new RplParsingException();
            }
        }
    }
    #endregion

    #region Others report item records

    /// <summary>
    /// BackgroundImage.
    /// </summary>
    public class BackgroundImage : RplRec
    {
        #region Consts

        /// <summary>
        /// ImageDataProperties.
        /// </summary>
        public const byte c_ImageDataProperties = 0x2a;

        #endregion

        #region Fields
        /// <summary>
        /// ImageDataProperties
        /// </summary>
        public ImageDataProperties ImageDataProperties;

        #endregion

        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            // The ImageDataProperties code 0x2a must come first; any other byte aborts parsing.
            if (rr.ReadByte() != c_ImageDataProperties)
                throw new RplParsingException();
            ImageDataProperties = new ImageDataProperties();
            ImageDataProperties.ReadRec(rr);
        }
    }
    #endregion
}
