using System;
using System.Linq;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Version container.
    /// </summary>
    public class Version : RplRec
    {
        /// <summary>
        /// Major version.
        /// </summary>
        public byte MajorVersion;

        /// <summary>
        /// Minor version.
        /// </summary>
        public byte MinorVersion;

        /// <summary>
        /// Build.
        /// </summary>
        public int Build;

        /// <summary>
        /// Read from stream.
        /// </summary>
        /// <param name="rr">Rpl stream reader.</param>
        protected override void Read(RplReader rr)
        {
            rr.CheckSize(6);
            MajorVersion = rr.ReadByte();
            MinorVersion = rr.ReadByte();
            Build = rr.ReadInt32();
        }

        /// <summary>
        /// Convert to native Version.
        /// </summary>
        /// <returns>Version.</returns>
        public System.Version ToVersion()
        {
            return new System.Version(MajorVersion, MinorVersion, Build);
        }
    }
}
