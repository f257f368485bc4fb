/*
 * Parses report sections and the page header, page footer and body elements inside them.
 * ReportElementBase reads a stream of typed child records until the 0xfe end marker and creates
 * each child from the concrete class's record table. Section extends that loop to accept
 * measurements prefixed with 0xff. The properties child of each section element derives from
 * ElementProperties, so its shared and non-shared lists resolve through that class. GetChildInfo
 * and GetChildren pair a child with the Measurements entry whose index counts the element children
 * before it.
 */
using System.Collections.Generic;
using System.Linq;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    public abstract class SectionElementProperties : ElementProperties
    {
        public const byte c_ID = 0x01;
        public const byte c_Style = 0x06;
        public const byte c_UniqueName = 0x00;

        /// <summary>
        /// Common properties of each section element; the header and footer property tables extend
        /// it, while BodyElementProperties uses it as it is.
        /// </summary>
        protected static readonly RecTable m_Table;

        static SectionElementProperties()
        {
            m_Table = new RecTable();

            m_Table.Add(c_ID, () => { return new StringRec(); }, null);
            m_Table.Add(c_Style, () => { return new ElementStyle(); }, null);
            m_Table.Add(c_UniqueName, () => { return new StringRec(); }, null);
        }
    }

    /// <summary>
    /// Pairs a child record with its measurement from the parent's Measurements record.
    /// </summary>
    public class ChildInfo
    {
        public RplRec Child;
        public Measurement Measurement;
    }

    public abstract class SectionElementBase : ReportElementBase
    {
        /// <summary>
        /// Type code of the properties child that GetProperties looks up.
        /// </summary>
        public const byte c_ElementProperties = 0x0f;

        /// <summary>
        /// Entries shared by body, header and footer elements; this is a separate table from
        /// SectionElementProperties.m_Table despite the same name.
        /// </summary>
        static protected readonly RecTable m_Table;

        static SectionElementBase()
        {
            m_Table = new RecTable();

            m_Table.Add(c_Line, () => { return new Line(); }, null);
            m_Table.Add(c_Image, () => { return new Image(); }, null);
            m_Table.Add(c_Rectangle, () => { return new Rectangle(); }, null);
            m_Table.Add(c_RichTextBox, () => { return new RichTextBox(); }, null);
            // Charts, maps, gauges, subreports and tablixes are all read as NotSupportedRec
            // entries.
            m_Table.Add(c_Chart, () => { return new NotSupportedRec(); }, null);
            m_Table.Add(c_Map, () => { return new NotSupportedRec(); }, null);
            m_Table.Add(c_GaugePanel, () => { return new NotSupportedRec(); }, null);
            m_Table.Add(c_SubReport, () => { return new NotSupportedRec(); }, null);
            m_Table.Add(c_Tablix, () => { return new NotSupportedRec(); }, null);
            m_Table.Add(c_Measurements, () => { return new Measurements(); }, null);
        }

        /// <summary>
        /// Null when no 0x0f child was read; for an element whose table lacks 0x0f, such as
        /// BodyAreaElement, Read never adds one.
        /// </summary>
        public SectionElementProperties GetProperties()
        {
            return Children.FindByRecType(c_ElementProperties) as SectionElementProperties;
        }
    }

    public class BodyElementProperties : SectionElementProperties
    {
        protected override ElementProperties CreateSame()
        {
            return new BodyElementProperties();
        }

        /// <summary>
        /// Uses SectionElementProperties.m_Table, and because NonSharedTable is not overridden,
        /// non-shared records use it too.
        /// </summary>
        protected override RecTable SharedTable { get { return m_Table; } }
    }

    public class BodyElement : SectionElementBase
    {
        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static BodyElement()
        {
            ChildTable = new RecTable();

            // Referencing the base m_Table runs the SectionElementBase static constructor first,
            // so its entries are already present.
            ChildTable.Add(m_Table);
            ChildTable.Add(c_ElementProperties, () => { return new BodyElementProperties(); }, null);
        }
    }

    public class BodyAreaElement : SectionElementBase
    {
        public const byte c_BodyElement = 0x06;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        /// <summary>
        /// Holds only the body element and measurements, with no properties or report items.
        /// </summary>
        static BodyAreaElement()
        {
            ChildTable = new RecTable();

            ChildTable.Add(c_BodyElement, () => { return new BodyElement(); }, null);
            ChildTable.Add(c_Measurements, () => { return new Measurements(); }, null);
        }
    }

    public class PageFooterElementProperties : SectionElementProperties
    {
        /// <summary>
        /// Both print flags default to ByteBool.False when absent.
        /// </summary>
        public const byte c_PrintOnFirstPage = 0x2c;
        public const byte c_PrintBetweenSections = 0x2f;

        public static readonly RecTable ChildTable;

        static PageFooterElementProperties()
        {
            ChildTable = new RecTable();

            // Starts from the common entries and then adds the two print flags.
            ChildTable.Add(m_Table);
            ChildTable.Add(c_PrintOnFirstPage, () => { return new EnumRec<ByteBool>(); }, ByteBool.False);
            ChildTable.Add(c_PrintBetweenSections, () => { return new EnumRec<ByteBool>(); }, ByteBool.False);
        }

        protected override ElementProperties CreateSame()
        {
            return new PageFooterElementProperties();
        }

        protected override RecTable SharedTable { get { return ChildTable; } }
    }

    public class PageFooterElement : SectionElementBase
    {
        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static PageFooterElement()
        {
            ChildTable = new RecTable();

            ChildTable.Add(m_Table);
            ChildTable.Add(c_ElementProperties, () => { return new PageFooterElementProperties(); }, null);
        }
    }

    public class PageHeaderElementProperties : SectionElementProperties
    {
        public const byte c_PrintOnFirstPage = 0x2c;
        public const byte c_PrintBetweenSections = 0x2f;

        public static readonly RecTable ChildTable;

        static PageHeaderElementProperties()
        {
            ChildTable = new RecTable();
            ChildTable.Add(m_Table);

            ChildTable.Add(c_PrintOnFirstPage, () => { return new EnumRec<ByteBool>(); }, ByteBool.False);
            ChildTable.Add(c_PrintBetweenSections, () => { return new EnumRec<ByteBool>(); }, ByteBool.False);
        }

        protected override ElementProperties CreateSame()
        {
            return new PageHeaderElementProperties();
        }

        protected override RecTable SharedTable { get { return ChildTable; } }
    }

    public class PageHeaderElement : SectionElementBase
    {
        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static PageHeaderElement()
        {
            ChildTable = new RecTable();

            ChildTable.Add(m_Table);
            ChildTable.Add(c_ElementProperties, () => { return new PageHeaderElementProperties(); }, null);
        }
    }

    public abstract class ReportElementBase : RplRec
    {
        /// <summary>
        /// Marks the end of a child list; a ReportElementEnd record follows it.
        /// </summary>
        public const byte c_ReportElementEnd = 0xfe;

        public ReportElementEnd End;
        /// <summary>
        /// Children are kept in stream order, and the measurement lookups rely on this order.
        /// </summary>
        public RplRecs Children = new RplRecs();

        protected abstract RecTable Table { get; }

        /// <summary>
        /// Hook called after each child is added; the base version does nothing.
        /// </summary>
        protected virtual void ChildReaded(RplReader rr, RplRec child)
        {
        }

        protected override void Read(RplReader rr)
        {
            // Stops at the 0xfe marker; an unknown child type throws instead of being skipped.
            while (!rr.Eof)
            {
                byte rt = rr.ReadByte();
                if (rt == c_ReportElementEnd)
                {
                    break;
                }

                RecTableItem recItem;
                if (!Table.TryGetValue(rt, out recItem))
                {
                    throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, rt);
                }

                RplRec rec = recItem.CreateMethod();
                // RecType is set before ReadRec so the child can use it while reading itself.
                rec.RecType = rt;
                rec.ReadRec(rr);

                Children.Add(rec);

                ChildReaded(rr, rec);
            }

            // Reaching the end here means there was no end marker, or no bytes left for the end
            // record; both are errors.
            if (rr.Eof)
            {
                throw new RplParsingException();
            }

            // The end record is read after the 0xfe marker as part of this element.
            End = new ReportElementEnd();
            End.ReadRec(rr);
        }

        public ChildInfo GetChildInfo(byte recType)
        {
            // 0x10 is looked up directly; Measurements may sit anywhere among the children because
            // the whole list is searched.
            Measurements measurements = Children.FindByRecType(0x10) as Measurements;
            if (measurements == null)
            {
                return null;
            }

            // index counts the ReportElementBase children before the match, so the nth element
            // child gets Items[n]. For example, with children PageHeaderElement, BodyAreaElement,
            // Measurements, asking for the body area passes the header (index becomes 1) and
            // returns Items[1].
            int index = 0;
            for (int i = 0; i < Children.Count; i++)
            {
                RplRec child = Children[i];
                if (child.RecType == recType)
                {
                    return new ChildInfo()
                        {
                            Child = child,
                            Measurement = measurements.Items[index]
                        };
                }

                if (child is ReportElementBase)
                {
                    index++;
                }
            }

            return null;
        }

        /// <summary>
        /// Deferred iterator: nothing runs until enumeration, and each child whose type is in
        /// recTypes is paired as in GetChildInfo; an empty recTypes yields nothing.
        /// </summary>
        public IEnumerable<ChildInfo> GetChildren(params byte[] recTypes)
        {
            Measurements measurements = Children.FindByRecType(0x10) as Measurements;
            if (measurements == null)
            {
                yield break;
            }

            int index = 0;
            for (int i = 0; i < Children.Count; i++)
            {
                if (recTypes.Any(v => { return v == Children[i].RecType; }))
                {
                    yield return new ChildInfo()
                    {
                        Child = Children[i],
                        Measurement = measurements.Items[index]
                    };
                }

                if (Children[i] is ReportElementBase)
                {
                    index++;
                }
            }

            yield break;
        }
    }

    public class Section : ReportElementBase
    {
        public const byte c_SectionProperties = 0x16;
        public const byte c_BodyAreaElement = 0x14;
        public const byte c_PageFooterElement = 0x05;
        public const byte c_PageHeaderElement = 0x04;
        public const byte c_Section = 0x15;

        public static readonly RecTable ChildTable;

        protected override RecTable Table { get { return ChildTable; } }

        static Section()
        {
            ChildTable = new RecTable();

            ChildTable.Add(c_SectionProperties, () => { return new SectionProperties(); }, null);
            ChildTable.Add(c_BodyAreaElement, () => { return new BodyAreaElement(); }, null);
            ChildTable.Add(c_PageFooterElement, () => { return new PageFooterElement(); }, null);
            ChildTable.Add(c_PageHeaderElement, () => { return new PageHeaderElement(); }, null);
            ChildTable.Add(c_Measurements, () => { return new Measurements(); }, null);
            // Sections can nest inside sections.
            ChildTable.Add(c_Section, () => { return new Section(); }, null);
        }

        /// <summary>
        /// Reads like the base loop, except that a 0xff byte may come before the measurements
        /// record.
        /// </summary>
        protected override void Read(RplReader rr)
        {
            while (!rr.Eof)
            {
                byte rt = rr.ReadByte();
                if (rt == c_ReportElementEnd)
                {
                    break;
                }
                // 0xff only escapes measurements; any other byte after it throws.
                if (rt == 0xff)
                {
                    rt = rr.ReadByte();
                    if (rt != c_Measurements)
                    {
                        throw new RplParsingException();
                    }
                }

                RecTableItem recItem;
                if (!Table.TryGetValue(rt, out recItem))
                {
                    throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, rt);
                }

                RplRec rec = recItem.CreateMethod();
                rec.RecType = rt;
                rec.ReadRec(rr);

                Children.Add(rec);

                ChildReaded(rr, rec);
            }

            if (rr.Eof)
            {
                throw new RplParsingException();
            }

            End = new ReportElementEnd();
            End.ReadRec(rr);
        }

    }
}
