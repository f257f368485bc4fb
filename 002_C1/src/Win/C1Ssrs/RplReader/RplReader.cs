/*
 * Reads an RPL stream. Init checks the prefix string and then reads the version record and the
 * report properties. ReadPage is then called repeatedly to parse page contents until an
 * offsets-array code marks the end. Records deeper in the stream call back into the reader to
 * check the remaining length, read timestamps, and resolve shared images and shared element
 * properties by absolute offset. Those lookups seek, parse, cache by offset and restore the stream
 * position. The page parser is chosen by exact version match, and after each page the collected
 * report items are scanned to flag rich text boxes named as toggle targets.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using C1.Win.C1Ssrs.RplReader.Recs;

namespace C1.Win.C1Ssrs.RplReader
{
    /// <summary>
    /// RPL stream reader.
    /// </summary>
    public class RplReader : ReaderBase
    {
        #region Consts

        /// <summary>
        /// Compared with == against the three-part version read from the stream. A stream with
        /// build 1, giving 10.3.1, matches neither value and is rejected in ReadPage.
        /// </summary>
        private static readonly System.Version c_RPL_10_3 = new System.Version("10.3.0");
        private static readonly System.Version c_RPL_10_6 = new System.Version("10.6.0");

        private const string c_Prefix = "RPLIF";

        private const Byte c_Report = 0x00;
        private const Byte c_ReportProperties = 0x02;
        private const Byte c_PageContent = 0x13;
        /// <summary>
        /// Appears where a page code is expected and ends page reading.
        /// </summary>
        private const Byte c_OffsetsArrayElement = 0x12;
        private const Byte c_ReportElementEnd = 0xfe;

        #endregion

        #region Fields

        private System.Version _version;
        private string _description;
        private string _location;
        private string _language;
        private DateTime _executionTime;
        private string _author;
        private int _autoRefresh;
        private string _reportName;
        private bool _consumeContainerWhiteSpace;
        /// <summary>
        /// Stream offsets of the pages parsed so far, in reading order; a page is added only after
        /// it parses successfully.
        /// </summary>
        private List<long> _pageContentOffsets;
        /// <summary>
        /// Once set, ReadPage returns null without touching the stream.
        /// </summary>
        private bool _allPagesReaden;
        /// <summary>
        /// Both caches are keyed by absolute stream offset; inline image blocks also add themselves
        /// here through SharedImages.
        /// </summary>
        private Dictionary<long, ImageDataProperties> _sharedImages = new Dictionary<long, ImageDataProperties>();
        private Dictionary<long, ElementProperties> _sharedProperties = new Dictionary<long, ElementProperties>();
        private ReportItemCollection _reportItems = new ReportItemCollection();

        #endregion

        #region Constructors

        /// <summary>
        /// Constructor.
        /// </summary>
        public RplReader(Stream stream, IReaderLog log)
            : base(stream, log)
        {
        }

        #endregion

        #region Init

        /// <summary>
        /// Init the object properties.
        /// </summary>
        protected override void Init()
        {
            // Recreated on every Init, so offsets from an earlier pass are dropped.
            _pageContentOffsets = new List<long>();

            // The checks follow the stream layout in order, and each mismatch throws before
            // anything later is read.
            if (ReadString() != c_Prefix)
                throw new RplParsingException(DevStrings.RplReaderInvalidStreamPrefix, c_Prefix);

            Recs.Version version = new Recs.Version();
            version.ReadRec(this);
            _version = version.ToVersion();

            // The report code 0x00 and then the properties code 0x02 must directly follow the
            // version record.
            if (ReadByte() != c_Report)
                throw new RplParsingException(DevStrings.RplReaderReportRecNotFound);

            if (ReadByte() != c_ReportProperties)
                throw new RplParsingException(DevStrings.RplReaderReportPropertiesRecNotFound);

            ReportProperties reportProperties = new ReportProperties();
            // Children are read up to the 0xFF finish byte; each GetValue below falls back to the
            // table default for a property that is absent.
            reportProperties.ReadRec(this);
            _description = reportProperties.GetValue<string>(ReportProperties.c_Description);
            _location = reportProperties.GetValue<string>(ReportProperties.c_Location);
            _language = reportProperties.GetValue<string>(ReportProperties.c_Language);
            _executionTime = reportProperties.GetValue<DateTime>(ReportProperties.c_ExecutionTime);
            _author = reportProperties.GetValue<string>(ReportProperties.c_Author);
            _autoRefresh = reportProperties.GetValue<int>(ReportProperties.c_AutoRefresh);
            _reportName = reportProperties.GetValue<string>(ReportProperties.c_ReportName);
            // Any nonzero byte counts as true.
            _consumeContainerWhiteSpace = reportProperties.GetValue<Byte>(ReportProperties.c_ConsumeContainerWhiteSpace) != 0;
        }
        #endregion

        #region internal methods
        
        /// <summary>
        /// Builds a hex list of the expected codes; for example, a record 0x05 with expected codes
        /// 0x13 and 0x12 yields "0x13, 0x12". At least one expected code is required, or indexing
        /// element 0 throws.
        /// </summary>
        internal static RplParsingException CreateUnexpectedRecordException(byte recType, params byte[] expectedTypes)
        {
            StringBuilder s = new StringBuilder(string.Format("0x{0:X2}", expectedTypes[0]));
            for(int i = 1; i < expectedTypes.Length; i++)
            {
                s.Append(", ");
                s.Append(string.Format("0x{0:X2}", expectedTypes[i]));
            }
            return new RplParsingException(DevStrings.RplReaderUnexpectedRecord, recType, s.ToString());
        }

        /// <summary>
        /// The first registration for an offset wins, and later ones are ignored.
        /// </summary>
        internal void AddSharedProperties(long offset, ElementProperties properties)
        {
            if (_sharedProperties.ContainsKey(offset))
                return;
            _sharedProperties.Add(offset, properties);
        }

        /// <summary>
        /// On a cache miss, the caller's empty instance is filled from the stream at the offset and
        /// cached, so that instance becomes the shared one. The finally block restores the position
        /// even if parsing throws, and in that case nothing is cached.
        /// </summary>
        internal ElementProperties GetSharedProperties(long offset, ElementProperties emptyProperties)
        {
            ElementProperties properties;
            if (_sharedProperties.TryGetValue(offset, out properties))
                return properties;        

            long currentPositon = Stream.Position;
            try
            {
                Stream.Position = offset;
                emptyProperties.ReadRec(this);
                _sharedProperties.Add(offset, emptyProperties);
                return emptyProperties;
            }
            finally
            {
                Stream.Position = currentPositon;
            }            
        }

        /// <summary>
        /// Same seek, parse, cache and restore pattern as GetSharedProperties, but this method
        /// creates its own ImageDataProperties.
        /// </summary>
        internal ImageDataProperties GetSharedImage(long offset)
        {
            ImageDataProperties imageData;
            if (_sharedImages.TryGetValue(offset, out imageData))
                return imageData;

            long currentPositon = Stream.Position;
            try
            {
                Stream.Position = offset;

                imageData = new ImageDataProperties();
                imageData.ReadRec(this);
                _sharedImages.Add(offset, imageData);
                return imageData;
            }
            finally
            {
                Stream.Position = currentPositon;
            }
        }

        /// <summary>
        /// For example, with a length of 100, a position of 90 and a size of 16, only 10 bytes
        /// remain, so it throws. Callers use it before allocating and reading counted data.
        /// </summary>
        internal void CheckSize(int size)
        {
            if (Stream.Length - Stream.Position < size)
                throw new RplParsingException();
        }

        /// <summary>
        /// The value is read as DateTime ticks. Zero or negative maps to MinValue, which also
        /// avoids the constructor's exception for negative ticks, but values above
        /// DateTime.MaxValue.Ticks still throw.
        /// </summary>
        internal DateTime ReadDateTime()
        {
            Int64 value = m_Br.ReadInt64();
            if (value <= 0)
                return DateTime.MinValue;
            else
                return new DateTime(value);
        }

        #endregion

        #region Properties

        /// <summary>
        /// Shared properties.
        /// </summary>
        public Dictionary<long, Recs.ElementProperties> SharedProperties
        {
            get { return _sharedProperties; }
        }

        /// <summary>
        /// Shared images.
        /// </summary>
        public Dictionary<long, Recs.ImageDataProperties> SharedImages
        {
            get { return _sharedImages; }
        }

        #endregion

        #region Public interface

        /// <summary>
        /// Read next page from stream.
        /// </summary>
        /// <returns>Readed page content.</returns>
        public PageContentBase ReadPage()
        {
            if (_allPagesReaden)
                return null;

            byte rec = ReadByte();

            if (rec == c_PageContent)
            {
                // Taken after the page code byte has been consumed and recorded only once the page
                // has parsed successfully.
                long offset = Offset;

                PageContentBase pageContent;
                // Only exact matches of the two supported versions select a parser; any other
                // version throws before the page body is read.
                if (_version == c_RPL_10_3)
                    pageContent = new PageContent_10_3();
                else if (_version == c_RPL_10_6)
                    pageContent = new PageContent_10_6();
                else
                    throw new RplParsingException(DevStrings.RplReaderUnsupportedRPLVersion, _version);
                
                pageContent.ReadRec(this);

                _pageContentOffsets.Add(offset);

                // Every collected item is rescanned after each page, including items from earlier
                // pages. A ToggleItem that names a RichTextBox marks that box; names that are not
                // found, or that name other item kinds, are skipped.
                foreach(ReportItem item in _reportItems)
                {
                    if (item.Properties == null || string.IsNullOrEmpty(item.Properties.ToggleItem))
                        continue;
                    ReportItem reportItem;
                    if (!_reportItems.TryGetValue(item.Properties.ToggleItem, out reportItem))
                        continue;
                    RichTextBox richTextBoxItem = reportItem as RichTextBox;
                    if (richTextBoxItem != null)
                        richTextBoxItem.IsToggle = true;
                }

                return pageContent;
            }
            else if (rec == c_OffsetsArrayElement)
            {
                _allPagesReaden = true;
                return null;
            }
            else
                throw CreateUnexpectedRecordException(rec, c_PageContent, c_OffsetsArrayElement);
        }
        
        public ReportItemCollection ReportItems
        {
            get { return _reportItems; }
        }

        #endregion
    }
}
