using System;
using System.Linq;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Size.
    /// </summary>
    public struct RplSize
    {
        /// <summary>
        /// Empty size.
        /// </summary>
        public static readonly RplSize Empty = new RplSize(0, RplSizeType.pt);

        /// <summary>
        /// 1pt
        /// </summary>
        public static readonly RplSize Def_1pt = new RplSize(1, RplSizeType.pt);

        /// <summary>
        /// 12pt
        /// </summary>
        public static readonly RplSize Def_FontSize = new RplSize(12, RplSizeType.pt);
        static string[] s_Names = new string[] { "pt", "pc", "in", "mm", "cm" };

        float _value;
        RplSizeType _type;

        /// <summary>
        /// Constructor.
        /// </summary>
        public RplSize(float value, RplSizeType type)
        {
            _value = value;
            _type = type;
        }

        /// <summary>
        /// Value.
        /// </summary>
        public float Value { get { return _value; } }

        /// <summary>
        /// Type.
        /// </summary>
        public RplSizeType Type { get { return _type; } }

        /// <summary>
        /// Return true size is zero.
        /// </summary>
        /// <returns>True if zero.</returns>
        public bool IsZero()
        {
            return _value == 0;
        }

        /// <summary>
        /// TryParse method.
        /// </summary>
        /// <param name="s">String.</param>
        /// <param name="value">Result of parsing.</param>
        /// <returns>True if Ok.</returns>
        public static bool TryParse(string s, out RplSize value)
        {
            value = RplSize.Empty;
            if (string.IsNullOrEmpty(s))
                return false;

            int i = 0;
            for(; i < s.Length; i++)
            {
                if (!char.IsDigit(s, i) && s[i] != '.' && s[i] != ',')
                    break;
            }
            if (i >= s.Length)
                return false;

            if (!float.TryParse(s.Substring(0, i), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out value._value))
                return false;

            string name = s.Substring(i);
            for (i = 0; i < s_Names.Length; i++)
                if (string.Compare(s_Names[i], name, StringComparison.CurrentCultureIgnoreCase) == 0)
                {
                    value._type = (RplSizeType)i;
                    return true;
                }
            return false;
        }
        /// <summary>
        /// ToString method.
        /// </summary>
        /// <returns>Value as string.</returns>
        public override string ToString()
        { 
            return _value.ToString(System.Globalization.CultureInfo.InvariantCulture)
                + s_Names[(byte)_type];
        }
    }

    /// <summary>
    /// RplSize record.
    /// </summary>
    public class RplSizeRec : RplValueRec<RplSize>
    {
        /// <summary>
        /// Read a rpl record from stream.
        /// </summary>
        /// <param name="rr">Rpl reader.</param>
        protected override void Read(RplReader rr)
        {
            string s = rr.ReadString();
            if (!RplSize.TryParse(s, out Value))
                throw new RplParsingException(DevStrings.RplReaderInvalidRplSize, s);
        }
    }
}
