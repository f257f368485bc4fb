/*
 * Builds version string constants at compile time by joining a literal prefix with a build suffix.
 */
namespace C1.Util.Licensing
{
    internal static class VersionConst
    {
        private const string _build = ".20173.282";

        private const string _majorMinor = "4.0";

        internal const string VerString = "4.0" + _build;
        internal const string VersionStr = VerString;
        
        internal const string VerAsmName = "4";
    }
}
