using System;

namespace C1.Util.Licensing
{
    /// <summary>
    /// The licensed state of a C1 control.
    /// </summary>
    public enum LicenseStatus
    {
        Valid,
        Unlicensed,
        Expired
    };
}
