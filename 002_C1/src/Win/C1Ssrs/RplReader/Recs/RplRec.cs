using System;
using System.Collections.Generic;
using System.Linq;
using C1.Win.Interop;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Create method delegate.
    /// </summary>
    public delegate RplRec CreateRplRec();

    /// <summary>
    /// Rec item.
    /// </summary>
    public class RecTableItem 
    {
        /// <summary>
        /// Create method.
        /// </summary>
        public CreateRplRec CreateMethod;
        /// <summary>
        /// Default value.
        /// </summary>
        public object DefaultValue;
    }

    /// <summary>
    /// RecTable is table in RLP document, that consists of records type codes and
    /// necessery create methods of records.
    /// </summary>
    public class RecTable : Dictionary<byte, RecTableItem>
    {
        /// <summary>
        /// Add records from another table.
        /// </summary>
        /// <param name="table">Table.</param>
        public void Add(RecTable table)
        {
            foreach (var pair in table)
                base.Add(pair.Key, pair.Value);
        }

        /// <summary>
        /// Add records.
        /// </summary>
        public RecTableItem Add(byte recType, CreateRplRec createMethod, object defaultValue)
        {
            RecTableItem recItem = new RecTableItem { CreateMethod = createMethod, DefaultValue = defaultValue };
            Add(recType, recItem);
            return recItem;
        }
    }

    /// <summary>
    /// Rpl records collection.
    /// </summary>
    public class RplRecs : List<RplRec>
    {
        /// <summary>
        /// Find first item by type.
        /// </summary>
        /// <param name="recType">Rec Type.</param>
        /// <returns>Finded item or null.</returns>
        public RplRec FindByRecType(byte recType)
        { 
            foreach (RplRec rec in this) 
            {
                if (rec.RecType == recType)
                    return rec;
            }
            return null;
        }
    }

    /// <summary>
    /// Rpl records base class.
    /// </summary>
    public abstract class RplRec
    {
        /// <summary>
        /// Line.
        /// </summary>
        public const byte c_Line = 0x8;

        /// <summary>
        /// Image.
        /// </summary>
        public const byte c_Image = 0x9;

        /// <summary>
        /// Chart.
        /// </summary>
        public const byte c_Chart = 0xb;

        /// <summary>
        /// Map.
        /// </summary>
        public const byte c_Map = 0x15;

        /// <summary>
        /// GaugePanel.
        /// </summary>
        public const byte c_GaugePanel = 0xe;

        /// <summary>
        /// Rectangle.
        /// </summary>
        public const byte c_Rectangle = 0xa;

        /// <summary>
        /// SubReport.
        /// </summary>
        public const byte c_SubReport = 0xc;

        /// <summary>
        /// RichTextBox.
        /// </summary>
        public const byte c_RichTextBox = 0x7;

        /// <summary>
        /// Tablix.
        /// </summary>
        public const byte c_Tablix = 0xd;

        /// <summary>
        /// Measurements.
        /// </summary>
        public const byte c_Measurements = 0x10;

        /// <summary>
        /// Report item codes.
        /// </summary>
        public static readonly byte[] c_ReportItems = new byte[]
        {
            c_Line,
            c_Image,
            c_Chart,
            c_Map,
            c_GaugePanel,
            c_Rectangle,
            c_SubReport,
            c_SubReport,
            c_RichTextBox,
            c_Tablix
        };
        
        /// <summary>
        /// Rec type.
        /// </summary>
        public byte RecType;

        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected abstract void Read(RplReader rr);

        /// <summary>
        /// Read children of container records.
        /// </summary>
        /// <param name="rr">Rpl reader</param>
        /// <param name="children">Children records.</param>
        /// <param name="table">Children rec table.</param>
        /// <param name="finishCode">Finish code.</param>
        protected static void ReadChildren(RplReader rr, RplRecs children, RecTable table, byte finishCode)
        {
            while (!rr.Eof)
            {
                byte recType = rr.ReadByte();
                if (recType == finishCode)
                    break;

                RecTableItem recTableItem;
                if (!table.TryGetValue(recType, out recTableItem))
                    throw new RplParsingException(DevStrings.RplReaderInvalidChildRecord, recType);

                RplRec child = recTableItem.CreateMethod();
                child.RecType = recType;
                child.ReadRec(rr);
                children.Add(child);
            }
        }

        /// <summary>
        /// Read record from a stream.
        /// </summary>
        /// <param name="rr">Rpl record.</param>
        public void ReadRec(RplReader rr)
        {
            if (rr.Log != null)
            {
                rr.Log.Log("READING: 0x{0:X2} {1}", RecType, this.GetType().Name);
                rr.Log.Indent += 2;
            }

            Read(rr);

            if (rr.Log != null)
            {
                rr.Log.Indent -= 2;
                rr.Log.Log("READED : 0x{0:X2} {1} Value = {2}", RecType, this.GetType().Name, ToString());
            }
        }
    }

    /// <summary>
    /// Base value rec.
    /// </summary>
    /// <typeparam name="T">Value type.</typeparam>
    public abstract class RplValueRec<T> : RplRec
    {
        /// <summary>
        /// Value.
        /// </summary>
        public T Value;

        /// <summary>
        /// ToString method.
        /// </summary>
        /// <returns>String.</returns>
        public override string ToString()
        {
            return Value.ToString();
        }
    }

    /// <summary>
    /// Container rec. 
    /// Container rec consists a list of child records.
    /// </summary>
    public abstract class RplContainerRec : RplRec
    {
        /// <summary>
        /// Rec table of children records.
        /// </summary>
        protected abstract RecTable Table { get; }

        /// <summary>
        /// Rec finish code.
        /// </summary>
        protected virtual byte FinishCode { get { return 0xFF; } }

        /// <summary>
        /// Read record from a stream.
        /// </summary>
        /// <param name="rr">Rpl record.</param>
        protected override void Read(RplReader rr)
        {
            ReadChildren(rr, Children, Table, FinishCode);
        }

        /// <summary>
        /// Get value of child by record type.
        /// If child doesn't exists - set default value and return false.
        /// If child exists - set value of child and return true.
        /// </summary>
        /// <typeparam name="T">Value type.</typeparam>
        /// <param name="childRecType">Child record type.</param>
        /// <param name="value">Value.</param>
        /// <returns>True if child exists.</returns>
        public bool GetValueNoDef<T>(byte childRecType, out T value)
        {
            value = default(T);
            RplRec child = Children.FindByRecType(childRecType);
            if (child == null)
                return false;

            RplValueRec<T> childValue = child as RplValueRec<T>;
            if (childValue == null)
                throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);

            value = childValue.Value;
            return true;
        }

        /// <summary>
        /// Get value of child by record type.
        /// If child doesn't exists - return default value.
        /// </summary>
        /// <typeparam name="T">Value type.</typeparam>
        /// <param name="childRecType">Child record type.</param>
        /// <returns>Value.</returns>
        public T GetValue<T>(byte childRecType)
        {
            RplRec child = Children.FindByRecType(childRecType);
            if (child == null)
            {
                RecTableItem childItem;
                if (!Table.TryGetValue(childRecType, out childItem))
                    throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);
                return (T)childItem.DefaultValue;
            }

            RplValueRec<T> childValue = child as RplValueRec<T>;
            if (childValue == null)
                throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);

            return childValue.Value;
        }

        /// <summary>
        /// Get value of child by record type.
        /// If child doesn't exists - return default value.
        /// </summary>
        /// <typeparam name="T">Value type.</typeparam>
        /// <param name="childRecType">Child record type.</param>
        /// <param name="defValue">Default value.</param>
        /// <returns>Value.</returns>
        public T GetValue<T>(byte childRecType, T defValue)
        {
            RplRec child = Children.FindByRecType(childRecType);
            if (child == null)
                return defValue;

            RplValueRec<T> childValue = child as RplValueRec<T>;
            if (childValue == null)
                throw new RplParsingException(DevStrings.RplReaderValueNotExists, GetType().Name, childRecType);

            return childValue.Value;
        }

        /// <summary>
        /// Children records.
        /// </summary>
        public RplRecs Children = new RplRecs();
    }
}
