/*
 * Declares the child codes of the report-properties container and a static table that maps each
 * code to its value record and default. RplContainerRec.Read uses the table to parse children, and
 * GetValue uses it to supply defaults for absent ones. RplReader.Init reads this container right
 * after the report code and copies each value into its own fields.
 */
using System;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Report properties container.
    /// </summary>
    public class ReportProperties : RplContainerRec
    {
        #region Consts

        /// <summary>
        /// Description.
        /// </summary>
        public const int c_Description = 9;

        /// <summary>
        /// Location.
        /// </summary>
        public const int c_Location = 10;

        /// <summary>
        /// Language.
        /// </summary>
        public const int c_Language = 11;

        /// <summary>
        /// ExecutionTime.
        /// </summary>
        public const int c_ExecutionTime = 12;

        /// <summary>
        /// Author.
        /// </summary>
        public const int c_Author = 13;

        /// <summary>
        /// AutoRefresh.
        /// </summary>
        public const int c_AutoRefresh = 14;

        /// <summary>
        /// ReportName.
        /// </summary>
        public const int c_ReportName = 15;

        /// <summary>
        /// ConsumeContainerWhiteSpace.
        /// </summary>
        public const int c_ConsumeContainerWhiteSpace = 50;

        #endregion

        #region Fields

        /// <summary>
        /// Shared by all instances and built once by the static constructor; it is never modified
        /// afterwards.
        /// </summary>
        private static readonly RecTable ChildTable;

        #endregion

        #region Constructors

        /// <summary>
        /// String properties default to null here, unlike the empty-string defaults of the image
        /// tables, so callers of the string getters must allow null.
        /// </summary>
        static ReportProperties()
        {
            ChildTable = new RecTable();
            ChildTable.Add(c_Description, () => { return new StringRec(); }, null);
            ChildTable.Add(c_Location, () => { return new StringRec(); }, null);
            ChildTable.Add(c_Language, () => { return new StringRec(); }, null);
            // DateTime.MinValue matches what RplReader.ReadDateTime returns for non-positive tick
            // values, so absent and zero timestamps look the same.
            ChildTable.Add(c_ExecutionTime, () => { return new DateTimeRec(); }, DateTime.MinValue);
            ChildTable.Add(c_Author, () => { return new StringRec(); }, null);
            ChildTable.Add(c_AutoRefresh, () => { return new Int32Rec(); }, 0);
            ChildTable.Add(c_ReportName, () => { return new StringRec(); }, null);
            // The default is boxed as a Byte because GetValue<Byte> unboxes it with a direct cast;
            // a boxed int 0 would throw InvalidCastException.
            ChildTable.Add(c_ConsumeContainerWhiteSpace, () => { return new ByteRec(); }, (Byte)0);
        }

        #endregion

        #region Overrides

        /// <summary>
        /// Rec table of children records.
        /// </summary>
        protected override RecTable Table
        {
            get { return ChildTable; }
        }
        #endregion
    }
}
