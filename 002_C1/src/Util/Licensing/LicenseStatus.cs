/*
 * Lists the three outcomes a license check can report.
 */
namespace C1.Util.Licensing
{
    internal enum LicenseStatus
    {
        Valid,
        Expired,
        Unlicensed,
    };
}
