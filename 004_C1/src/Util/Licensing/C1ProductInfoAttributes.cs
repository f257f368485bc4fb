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

    /// <summary>
    /// Holds the name shown for a product in its about box.
    /// </summary>
    [AttributeUsage(AttributeTargets.All, Inherited = false)]
    internal class C1AboutNameAttribute : Attribute
    {
        private string _aboutName;

        public C1AboutNameAttribute(string aboutName)
        {
            _aboutName = aboutName;
        }

        public string AboutName
        {
            get
            {
                return _aboutName;
            }
        }
    }
}
