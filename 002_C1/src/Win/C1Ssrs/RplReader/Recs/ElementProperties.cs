/*
 * Parses an element's property block, which can hold shared properties inline, a back-reference to
 * shared properties read earlier, and per-instance non-shared properties. Read loops over kind
 * bytes until 0xff. Inline shared properties are registered with the reader, and a later
 * back-reference reuses the registered instance's shared list instead of parsing it again. Every
 * lookup checks the non-shared list first, so a non-shared record overrides a shared one of the
 * same type.
 */
namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public abstract class ElementProperties : RplRec
    {
        private const byte _c_UseSharedElementProperties = 0x02;
        private const byte _c_InlineSharedElementProperties = 0x00;
        private const byte _c_NonSharedElementProperties = 0x01;

        private long _sharedOffset;
        private RplRecs _shared;
        private RplRecs _nonShared;

        /// <summary>
        /// Record table for the shared list; each subclass supplies it.
        /// </summary>
        protected abstract RecTable SharedTable { get; }
        /// <summary>
        /// Returns a fresh instance of the concrete subclass, which is handed to the reader when a
        /// back-reference is resolved.
        /// </summary>
        protected abstract ElementProperties CreateSame();
        /// <summary>
        /// Non-shared records are parsed with the shared table unless a subclass overrides this.
        /// </summary>
        protected virtual RecTable NonSharedTable { get { return SharedTable; } }

        protected override void Read(RplReader rr)
        {
            // Position before the first kind byte; the inline case registers this instance one
            // byte before it.
            long sharedOffset = rr.Offset;

            // Each kind byte opens one child list closed by its own 0xff, and a further 0xff ends
            // the whole block.
            while (true)
            {
                byte rt = rr.ReadByte();
                if (rt == 0xff)
                {
                    break;
                }
                switch (rt)
                {
                    case _c_UseSharedElementProperties:
                        UseSharedElementProperties usep = new UseSharedElementProperties();
                        usep.ReadRec(rr);

                        _sharedOffset = usep.Offset;

                        // Takes the cached instance's shared list rather than reparsing it.
                        ElementProperties cache = rr.GetSharedProperties(_sharedOffset, this.CreateSame());
                        _shared = cache._shared;
                        break;
                    case _c_InlineSharedElementProperties:
                        // -1 marks shared properties that were read inline rather than by
                        // reference.
                        _sharedOffset = -1;
                        _shared = new RplRecs();

                        ReadChildren(rr, _shared, SharedTable, 0xff);

                        // Registered under the position from the start of Read, not the current
                        // one, even if a non-shared list came first.
                        rr.AddSharedProperties(sharedOffset - 1, this);
                        break;
                    case _c_NonSharedElementProperties:
                        _nonShared = new RplRecs();

                        ReadChildren(rr, _nonShared, NonSharedTable, 0xff);
                        break;
                    default:
                        // Any other kind byte stops parsing and names the three accepted kinds.
                        throw RplReader.CreateUnexpectedRecordException(RecType, _c_UseSharedElementProperties, _c_InlineSharedElementProperties, _c_NonSharedElementProperties);
                }
            }
        }

        public RplRecs Shared { get { return _shared; } }
        public RplRecs NonShared { get { return _nonShared; } }

        /// <summary>
        /// Null when no shared list was read, or when the record is absent or is not an
        /// ElementStyle.
        /// </summary>
        public ElementStyle GetSharedStyle(byte styleRecType)
        {
            if (Shared == null)
            {
                return null;
            }

            return (Shared.FindByRecType(styleRecType) as ElementStyle);
        }

        public ElementStyle GetNonSharedStyle(byte styleRecType)
        {
            if (NonShared == null)
            {
                return null;
            }

            return (NonShared.FindByRecType(styleRecType) as ElementStyle);
        }

        /// <summary>
        /// Non-shared wins over shared; null when neither list holds the type.
        /// </summary>
        public RplRec GetChild(byte childRecType)
        {
            if (NonShared != null)
            {
                RplRec rec = NonShared.FindByRecType(childRecType);
                if (rec != null)
                {
                    return rec;
                }
            }

            if (Shared != null)
            {
                return Shared.FindByRecType(childRecType);
            }

            return null;
        }

        /// <summary>
        /// Returns the first record of the type, non-shared before shared, or defValue when neither
        /// list has one; a found record of the wrong value type throws rather than falling through
        /// to the shared list.
        /// </summary>
        public T GetValue<T>(byte childRecType, T defValue)
        {
            if (NonShared != null)
            {
                RplRec rec = NonShared.FindByRecType(childRecType);
                if (rec != null)
                {
                    RplValueRec<T> value = rec as RplValueRec<T>;
                    if (value == null)
                    {
                        throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);
                    }

                    return value.Value;
                }
            }

            if (Shared != null)
            {
                RplRec rec = Shared.FindByRecType(childRecType);
                if (rec != null)
                {
                    RplValueRec<T> value = rec as RplValueRec<T>;
                    if (value == null)
                    {
                        throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);
                    }
                    return value.Value;
                }
            }

            return defValue;
        }
    }
}
