using System;
using System.Linq;
using System.Drawing;
using C1.Win.C1Ssrs.RplReader;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// String value.
    /// </summary>
    public class StringRec : RplValueRec<string>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadString();
        }
    }

    /// <summary>
    /// DateTime value.
    /// </summary>
    public class DateTimeRec : RplValueRec<DateTime>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadDateTime();
        }
    }

    /// <summary>
    /// Integer value.
    /// </summary>
    public class Int64Rec : RplValueRec<long>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadInt64();
        }
    }

    /// <summary>
    /// Integer value.
    /// </summary>
    public class Int32Rec : RplValueRec<int>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadInt32();
        }
    }

    /// <summary>
    /// Byte value.
    /// </summary>
    public class ByteRec : RplValueRec<byte>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadByte();
        }
    }

    /// <summary>
    /// Float value.
    /// </summary>
    public class FloatRec : RplValueRec<float>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            Value = rr.ReadFloat();
        }
    }

    /// <summary>
    /// Color value.
    /// </summary>
    public class ColorRec : RplValueRec<Color>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            string colorString = rr.ReadString();
            if (string.IsNullOrEmpty(colorString))
            {
                Value = Interop.C1Colors.Transparent;
                return;
            }

            if (colorString.StartsWith("#"))
            {
                if (colorString.Length == 7)
                {
                    byte r, g, b;
                    if (!byte.TryParse(colorString.Substring(1, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out r) ||
                        !byte.TryParse(colorString.Substring(3, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out g) ||
                        !byte.TryParse(colorString.Substring(5, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out b))
                    {
                        Value = Interop.C1Colors.Transparent;
                        return;
                    }
                    else
                    {
                        Value = Interop.C1Colors.FromRgb(r, g, b);
                        return;
                    }
                }
                else if (colorString.Length == 9)
                {
                    byte a, r, g, b;
                    if (!byte.TryParse(colorString.Substring(1, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out a) ||
                        !byte.TryParse(colorString.Substring(3, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out r) ||
                        !byte.TryParse(colorString.Substring(5, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out g) ||
                        !byte.TryParse(colorString.Substring(7, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, out b))
                    {
                        Value = Interop.C1Colors.Transparent;
                        return;
                    }
                    else
                    {
                        Value = Interop.C1Colors.FromArgb(a, r, g, b);
                        return;
                    }
                }
                else
                {
                    Value = Interop.C1Colors.Transparent;
                    return;
                }
            }
            else
            {
                Color color;
                if (!Interop.C1Colors.TryGetColorByName(colorString, out color))
                    Value = Interop.C1Colors.Transparent;
                else
                    Value = color;
            }
        }
    }

    /// <summary>
    /// Enum value.
    /// </summary>
    public class EnumRec<T> : RplValueRec<T> where T : struct
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            var type = Enum.GetUnderlyingType(typeof(T));
            if (type == typeof(Byte))
                Value = (T)(object)rr.ReadByte();
            else if (type == typeof(Int32))
                Value = (T)(object)rr.ReadInt32();
            else
                throw new NotSupportedException();
        }
    }

    /// <summary>
    /// Bytes
    /// Supplier data are encoded as a sequence of one or more bytes with following format:
    /// length: this is a standard length datum of 4 bytes
    /// bytes: zero or more bytes 
    /// </summary>
    public class BytesRec : RplValueRec<Byte[]>
    {
        /// <summary>
        /// Read value from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            int length = rr.ReadInt32();
            if (length < 0)
                throw new RplParsingException();
            rr.CheckSize(length);
            Value = rr.ReadBytes(length);
        }
    }
}
