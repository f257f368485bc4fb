/*
 * Parses the table (tablix) records of a binary report stream, along with the chart, gauge, map
 * and subreport items that can sit inside a tablix. Some records have a fixed layout, so they
 * override Read and pull their values straight from the RplReader in stream order. Container
 * records instead return a RecTable from Table, mapping one-byte type codes to factories that
 * build child records. The cell tables are layered: each static constructor copies its parent's
 * table and then adds its own codes. Tablix gathers its children as they are read, keying body
 * rows and nested report items by stream offset.
 */
using System.Collections.Generic;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    #region Table records reports

    #region TablixDefs

    /// <summary>
    /// Reads a count-prefixed list of columns: an Int32 count, then one float width and one flag
    /// byte per column.
    /// </summary>
    public class ColumnsWidths : RplRec
    {
        public ColumnInfo[] Items;

        protected override void Read(RplReader rr)
        {
            int sz = rr.ReadInt32();
            // A negative count is rejected, while a count of 0 leaves Items as an empty array
            // rather than null.
            if (sz < 0)
                throw new RplParsingException();
            var items = new List<ColumnInfo>();
            for (int i = 0; i < sz; ++i)
            {
                var item = new ColumnInfo();
                item.Width = rr.ReadFloat();
                // The byte is cast straight to ByteBool with no range check, so any byte value is
                // accepted.
                item.Fixed = (ByteBool)rr.ReadByte();
                items.Add(item);
            }
            Items = items.ToArray();
        }
    }

    public class RowInfo
    {
        public float Height;
        public RowFlags Flags;
    }

    /// <summary>
    /// Same layout as ColumnsWidths, except that each entry's trailing byte becomes RowFlags
    /// instead of a fixed flag.
    /// </summary>
    public class RowHeights : RplRec
    {

        public RowInfo[] Items;
        protected override void Read(RplReader rr)
        {
            int sz = rr.ReadInt32();
            if (sz < 0)
                throw new RplParsingException();
            var items = new List<RowInfo>();
            for (int i = 0; i < sz; ++i)
            {
                var item = new RowInfo();
                item.Height = rr.ReadFloat();
                item.Flags = (RowFlags)rr.ReadByte();
                items.Add(item);
            }
            Items = items.ToArray();
        }
    }
    /// <summary>
    /// A container whose child codes 0 to 3 are resolved through ChildTable; the path is registered
    /// with null, the two Int32 fields with 0 and the state with None.
    /// </summary>
    public class TablixMemberDef : RplContainerRec
    {
        #region RecType
        public const byte c_DefinitionPath = 0;
        public const byte c_Level = 1;
        public const byte c_MemberCellIndex = 2;
        public const byte c_MemberDefState = 3;
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static TablixMemberDef()
        {
            ChildTable = new RecTable();
            ChildTable.Add(c_DefinitionPath, () => new StringRec(), null);
            ChildTable.Add(c_Level, () => new Int32Rec(), 0);
            ChildTable.Add(c_MemberCellIndex, () => new Int32Rec(), 0);
            ChildTable.Add(c_MemberDefState, () => new EnumRec<TablixMemberDefState>(), TablixMemberDefState.None);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }

    /// <summary>
    /// Reads an Int32 count, then that many member definitions, each of which must be introduced by
    /// type byte 16.
    /// </summary>
    public class TablixRowColMembersDef : RplRec
    {
        public const byte c_TablixMemberDef = 16;
        public TablixMemberDef[] Items;
        protected override void Read(RplReader rr)
        {
            int sz = rr.ReadInt32();
            if (sz < 0)
                throw new RplParsingException();
            var items = new List<TablixMemberDef>();
            for (int i = 0; i < sz; ++i)
            {
                byte b = rr.ReadByte();
                if (b != c_TablixMemberDef)
                {
                    // Any other leading byte stops parsing, and the exception reports that byte.
                    throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, b);
                }
                // The type byte has already been consumed here rather than by ReadRec, so it is
                // stored on the item before the body is read.
                var item = new TablixMemberDef() { RecType = b };
                item.ReadRec(rr);
                items.Add(item);
            }
            Items = items.ToArray();
        }
    }
    #endregion
    #region  TablixBody

    #region TableHeaderCell
    /// <summary>
    /// Holds only the table shared by every cell kind, using codes 0 to 6, 8 and 13; codes 7, 9 to
    /// 12 and 14 are left for subclasses. The item offset and column index are registered with -1,
    /// and both spans with 1.
    /// </summary>
    public abstract class TablixCellBase : RplContainerRec
    {
        #region RecType
        public const byte c_ContentTop = 0;
        public const byte c_ContentLeft = 1;
        public const byte c_ContentWidth = 2;
        public const byte c_ContentHeight = 3;
        public const byte c_CellItemOffset = 4;
        public const byte c_ColSpan = 5;
        public const byte c_RowSpan = 6;
        public const byte c_ColumnIndex = 8;
        public const byte c_CellItemState = 13;

        protected static readonly RecTable s_Table;
        #endregion

        #region  static constructor
        static TablixCellBase()
        {
            s_Table = new RecTable();
            s_Table.Add(c_CellItemOffset, () => new Int64Rec(), -1L);
            s_Table.Add(c_ColSpan, () => new Int32Rec(), 1);
            s_Table.Add(c_RowSpan, () => new Int32Rec(), 1);
            s_Table.Add(c_ColumnIndex, () => new Int32Rec(), -1);
            s_Table.Add(c_CellItemState, () => new EnumRec<ItemState>(), ItemState.None);
            s_Table.Add(c_ContentTop, () => new FloatRec(), 0f);
            s_Table.Add(c_ContentLeft, () => new FloatRec(), 0f);
            s_Table.Add(c_ContentWidth, () => new FloatRec(), 0f);
            s_Table.Add(c_ContentHeight, () => new FloatRec(), 0f);
        }
        #endregion
    }

    public abstract class TablixHeaderCellBase : TablixCellBase
    {
        #region RecType
        public const byte c_RowIndex = 9;

        /// <summary>
        /// The new static field hides the base s_Table. Inside this class, s_Table therefore means
        /// this table, and the base one has to be named in full.
        /// </summary>
        protected new static readonly RecTable s_Table;
        #endregion

        #region  static constructor
        static TablixHeaderCellBase()
        {
            s_Table = new RecTable();
            // The base cell entries are copied first, and only then is the row index (code 9)
            // added.
            s_Table.Add(TablixCellBase.s_Table);
            s_Table.Add(c_RowIndex, () => new Int32Rec(), -1);
        }
        #endregion
    }

    /// <summary>
    /// A corner uses the header-cell table, so it knows the base codes plus RowIndex but none of
    /// the row and column header codes.
    /// </summary>
    public class TablixCorner : TablixHeaderCellBase
    {
        protected override RecTable Table
        {
            // Qualified explicitly, though TablixCorner declares no s_Table of its own, so this
            // resolves to the same field.
            get { return TablixHeaderCellBase.s_Table; }
        }
    }
    #endregion

    #region TablixRow

    /// <summary>
    /// Adds codes 7, 10, 11, 12 and 14, which fill the gaps left by the parent tables, so no code
    /// is registered twice.
    /// </summary>
    public abstract class TablixRowColumnHeader : TablixHeaderCellBase
    {
        #region RecType
        public const byte c_DefIndex = 7;
        public const byte c_GroupLabel = 10;
        public const byte c_UniqueName = 11;
        public const byte c_State = 12;
        public const byte c_RecursiveToggleLevel = 14;

        protected new static readonly RecTable s_Table;
        #endregion

        #region  static constructor
        static TablixRowColumnHeader()
        {
            s_Table = new RecTable();
            s_Table.Add(TablixHeaderCellBase.s_Table);
            s_Table.Add(c_DefIndex, () => new Int32Rec(), -1);
            s_Table.Add(c_GroupLabel, () => new StringRec(), null);
            s_Table.Add(c_UniqueName, () => new StringRec(), null);
            s_Table.Add(c_State, () => new EnumRec<TablixMemberState>(), TablixMemberState.None);
            s_Table.Add(c_RecursiveToggleLevel, () => new Int32Rec(), -1);
        }
        #endregion

        protected override RecTable Table
        {
            get { return s_Table; }
        }
    }

    /// <summary>
    /// Row and column headers share one table and differ only by type; the code under which
    /// TablixRow registers them decides which one is built.
    /// </summary>
    public class TablixRowHeader : TablixRowColumnHeader
    {
    }

    public class TablixColumnHeader : TablixRowColumnHeader
    {
    }

    /// <summary>
    /// The body of this record is a single Int64 offset.
    /// </summary>
    public class TablixBodyRowCells : RplRec
    {
        public long Offset;
        protected override void Read(RplReader rr)
        {
            Offset = rr.ReadInt64();
        }

        public override string ToString()
        {
            return string.Format("Offset = [{0}]", Offset);
        }
    }

    /// <summary>
    /// Child codes here mean something else than the same numbers inside a header table: 10 is a
    /// corner here but a group label there. A code is only meaningful within its own table.
    /// </summary>
    public class TablixRow : RplContainerRec
    {
        #region RecType

        public const byte c_TablixCorner = 10;
        public const byte c_TablixColumnHeader = 11;
        public const byte c_TablixRowHeader = 12;
        public const byte c_TablixBodyRowCells = 9;
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static TablixRow()
        {
            ChildTable = new RecTable();
            ChildTable.Add(c_TablixCorner, () => new TablixCorner(), null);
            ChildTable.Add(c_TablixColumnHeader, () => new TablixColumnHeader(), null);
            ChildTable.Add(c_TablixRowHeader, () => new TablixRowHeader(), null);
            ChildTable.Add(c_TablixBodyRowCells, () => new TablixBodyRowCells(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }

    #endregion

    #endregion
    #region TablixStructure

    /// <summary>
    /// Reads an Int64 offset, then a loop of type byte and value pairs. Scalar and nested fields
    /// are overwritten if they repeat, code 8 adds a row each time, byte 255 ends the record, and
    /// an unknown code throws.
    /// </summary>
    public class TablixStructure : RplRec
    {
        #region RecType
        public const byte c_ColumnHeaderRows = 0;
        public const byte c_RowHeaderColumns = 1;
        public const byte c_ColsBeforeRowHeader = 2;
        public const byte c_LayoutDirection = 3;
        public const byte c_ColumnsWidths = 4;
        public const byte c_RowHeights = 5;
        public const byte c_ContentTop = 6;
        public const byte c_ContentLeft = 7;
        public const byte c_TablixRowMembersDef = 14;
        public const byte c_TablixColMembersDef = 15;
        public const byte c_TablixRow = 8;
        #endregion

        public List<TablixRow> Rows = new List<TablixRow>();

        public long Offset;
        public int ColumnHeaderRows;
        public int RowHeaderColumns;
        public int ColsBeforeRowHeader;
        public Direction LayoutDirection;
        public ColumnsWidths ColumnsWidths;
        public RowHeights RowHeights;
        public float ContentTop;
        public float ContentLeft;
        public TablixRowColMembersDef TablixRowMembersDef;
        public TablixRowColMembersDef TablixColMembersDef;

        protected override void Read(RplReader rr)
        {
            Offset = rr.ReadInt64();
            // Normally ended by the 255 marker; reaching the end of the reader also stops the
            // loop, but without reading a marker.
            while (!rr.Eof)
            {
                byte rt = rr.ReadByte();
                switch (rt)
                {
                    case c_ColumnHeaderRows:
                        ColumnHeaderRows = rr.ReadInt32();
                        break;
                    case c_RowHeaderColumns:
                        RowHeaderColumns = rr.ReadInt32();
                        break;
                    case c_ColsBeforeRowHeader:
                        ColsBeforeRowHeader = rr.ReadInt32();
                        break;
                    case c_LayoutDirection:
                        LayoutDirection = (Direction)rr.ReadByte();
                        break;
                    case c_ColumnsWidths:
                        // Each occurrence builds a fresh instance, so a repeated code replaces the
                        // earlier record.
                        ColumnsWidths = new ColumnsWidths();
                        ColumnsWidths.ReadRec(rr);
                        break;
                    case c_RowHeights:
                        RowHeights = new RowHeights();
                        RowHeights.ReadRec(rr);
                        break;
                    case c_ContentTop:
                        ContentTop = rr.ReadFloat();
                        break;
                    case c_ContentLeft:
                        ContentLeft = rr.ReadFloat();
                        break;
                    case c_TablixRowMembersDef:
                        TablixRowMembersDef = new TablixRowColMembersDef();
                        TablixRowMembersDef.ReadRec(rr);
                        break;
                    case c_TablixColMembersDef:
                        TablixColMembersDef = new TablixRowColMembersDef();
                        TablixColMembersDef.ReadRec(rr);
                        break;
                    case c_TablixRow:
                        // Rows are the only children that accumulate; every other code keeps just
                        // its last value.
                        var r = new TablixRow();
                        r.ReadRec(rr);
                        Rows.Add(r);
                        break;
                    // The end marker returns at once, so nothing past it is consumed.
                    case 255:
                        return;
                    default:
                        throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, rt);
                }
            }
        }
    }
    #endregion
    #region Tablix
    /// <summary>
    /// Combines the ReportItem entries with the properties at 15, nested item kinds at 7 to 14 and
    /// 21, and the body row (18) and structure (17) codes. A Tablix can nest another Tablix.
    /// </summary>
    public class Tablix : ReportItem
    {
        #region RecType
        public const byte c_TablixBodyRow = 18;
        public const byte c_TablixStructure = 17;

        public static readonly RecTable ChildTable;
        #endregion

        public TablixStructure Structure;

        #region  static constructor
        static Tablix()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItem.m_Table);
            ChildTable.Add(15, () => new TablixProperties(), null);
            ChildTable.Add(8, () => new Line(), null);
            ChildTable.Add(9, () => new Image(), null);
            ChildTable.Add(10, () => new Recs.Rectangle(), null);
            ChildTable.Add(7, () => new RichTextBox(), null);
            ChildTable.Add(11, () => new Chart(), null);
            ChildTable.Add(21, () => new Map(), null);
            ChildTable.Add(14, () => new GaugePanel(), null);
            ChildTable.Add(12, () => new SubReport(), null);
            ChildTable.Add(13, () => new Tablix(), null);

            ChildTable.Add(c_TablixBodyRow, () => new TablixBodyRow(), null);
            ChildTable.Add(c_TablixStructure, () => new TablixStructure(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }

        /// <summary>
        /// Runs the base handling first, then files the child by its kind. A body row is keyed by
        /// its own RecOffset, a report item by the RecOffset of its End record, and a structure is
        /// kept as Structure.
        /// </summary>
        protected override void ChildReaded(RplReader rr, RplRec child)
        {
            base.ChildReaded(rr, child);
            var tblxBdyRow = child as TablixBodyRow;
            if (tblxBdyRow != null)
            {
                BodyRows.Add(tblxBdyRow.RecOffset, tblxBdyRow);
                // Returning here stops a body row from also being tested as a report item or
                // structure.
                return;
            }
            var ri = child as ReportItem;
            if (ri != null)
            {
                // A report item without an End record has no key, so parsing fails.
                if (ri.End == null)
                    throw new RplParsingException();
                ReportItems.Add(ri.End.RecOffset, ri);
            }
            var ts = child as TablixStructure;
            if (ts != null)
            {
                // A later structure record replaces an earlier one.
                Structure = ts;
            }
        }

        /// <summary>
        /// Dictionary.Add throws on a repeated key, so two children at the same offset abort
        /// parsing.
        /// </summary>
        public Dictionary<long, ReportItem> ReportItems = new Dictionary<long, ReportItem>();
        public Dictionary<long, TablixBodyRow> BodyRows = new Dictionary<long, TablixBodyRow>();
    }
    #endregion
    #region Chart
    /// <summary>
    /// Chart, GaugePanel and Map build identical tables: the ReportItem entries plus
    /// DynamicImageProperties at code 15.
    /// </summary>
    public class Chart : ReportItem
    {
        #region RecType
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static Chart()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItem.m_Table);
            ChildTable.Add(15, () => new DynamicImageProperties(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }
    #endregion
    #region GaugePanel
    public class GaugePanel : ReportItem
    {
        #region RecType
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static GaugePanel()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItem.m_Table);
            ChildTable.Add(15, () => new DynamicImageProperties(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }
    #endregion
    #region Map
    public class Map : ReportItem
    {
        #region RecType
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static Map()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItem.m_Table);
            ChildTable.Add(15, () => new DynamicImageProperties(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }
    #endregion

    /// <summary>
    /// Extends the shared ReportItemProperties table with two string codes, language (11) and
    /// report name (15).
    /// </summary>
    public class SubReportProperties : ReportItemProperties
    {
        #region RecType
        public const byte c_Language = 11;
        public const byte c_ReportName = 15;

        protected static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static SubReportProperties()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItemProperties.m_Table);
            ChildTable.Add(c_Language, () => new StringRec(), null);
            ChildTable.Add(c_ReportName, () => new StringRec(), null);
        }
        #endregion
        /// <summary>
        /// Returns a new SubReportProperties rather than the base type, so the created object keeps
        /// the subreport-specific table.
        /// </summary>
        protected override ElementProperties CreateSame()
        {
            return new SubReportProperties();
        }

        protected override RecTable SharedTable
        {
            get { return ChildTable; }
        }
    }

    /// <summary>
    /// Besides the ReportItem entries, a subreport reads its properties at 15, a body element at 6
    /// and measurements under c_Measurements.
    /// </summary>
    public class SubReport : ReportItem
    {
        #region RecType
        public const byte c_BodyElement = 6;
        public static readonly RecTable ChildTable;
        #endregion

        #region  static constructor
        static SubReport()
        {
            ChildTable = new RecTable();
            ChildTable.Add(ReportItem.m_Table);
            ChildTable.Add(15, () => new SubReportProperties(), null);
            ChildTable.Add(c_BodyElement, () => new BodyElement(), null);
            ChildTable.Add(c_Measurements, () => new Measurements(), null);
        }
        #endregion

        protected override RecTable Table
        {
            get { return ChildTable; }
        }
    }
    #endregion
}
