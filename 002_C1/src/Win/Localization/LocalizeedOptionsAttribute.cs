/*
 * Attributes that attach localizable metadata to classes and members.
 * EndUserLocalizeOptionsAttribute only stores options passed through its constructors or named
 * properties. C1DescriptionAttribute and C1CategoryAttribute override the standard ComponentModel
 * lookups so that the shown text comes from StringsManager.GetCustomString. Each looks up a key
 * under its strings type, prefixed "Attributes.Description." or "Attributes.Category.", and falls
 * back to the text it was given.
 */
using System;
using System.Reflection;
using System.ComponentModel;
using SmartAssembly.Attributes;

namespace C1.Win.Localization
{
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Field )]
    [Obfuscation(Exclude = true, ApplyToMembers = true)]
    [DoNotObfuscateType]
    internal class EndUserLocalizeOptionsAttribute : System.Attribute
    {
        private string[] _properties = null;
        private string[] _excludedMembers = null;
        private bool _exclude = false;
        private string _description = null;
        private Type _stringsType;
        private string _key;

        public EndUserLocalizeOptionsAttribute() { }

        /// <summary>
        /// Keeps the array exactly as passed, and Exclude stays false.
        /// </summary>
        public EndUserLocalizeOptionsAttribute(params System.String[] properties)
        {
            _properties = properties;
        }

        public EndUserLocalizeOptionsAttribute(bool exclude)
        {
            _exclude = exclude;
        }

        public string[] Properties
        {
            get 
            {
                return _properties;
            }
        }

        public string[] ExcludedMembers
        {
            get
            {
                return _excludedMembers;
            }
            set
            {
                _excludedMembers = value;
            }
        }

        public bool Exclude
        {
            get 
            {
                return _exclude;
            }
        }

        public string Description
        {
            get
            {
                // Never returns null; an unset description reads as an empty string.
                return _description == null ? string.Empty : _description;
            }
            set
            {
                _description = value;
            }
        }

        public Type StringsType
        {
            get { return _stringsType; }
            set { _stringsType = value; }
        }

        public string Key
        {
            get { return _key; }
            set { _key = value; }
        }
    }

    [AttributeUsage(AttributeTargets.All)]
    [Obfuscation(Exclude = true, ApplyToMembers = true)]
    [DoNotObfuscateType]
    internal class C1DescriptionAttribute : DescriptionAttribute
    {
        private Type _stringsType;
        private string _key;

        /// <summary>
        /// An empty or null key throws ArgumentNullException, and a null stringsType throws
        /// ArgumentException. The description is stored as DescriptionValue, which later serves as
        /// the fallback for the lookup.
        /// </summary>
        public C1DescriptionAttribute(Type stringsType, string key, string description)
        {
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }
            if (stringsType == null)
            {
                throw new ArgumentException("stringsType");
            }
            _stringsType = stringsType;
            _key = key;
            DescriptionValue = description;
        }

        /// <summary>
        /// Formats with one argument first; for example, "Sets {0}" with "color" becomes "Sets
        /// color".
        /// </summary>
        public C1DescriptionAttribute(Type stringsType, string key, string formatDescription, string ag0)
            : this(stringsType, key, string.Format(formatDescription, ag0))
        {
        }
        public override string Description
        {
            get
            {
                // The lookup runs on every read and is not cached. If the result is null or empty,
                // the key itself is shown.
                string str = StringsManager.GetCustomString(_stringsType, "Attributes.Description." + _key, DescriptionValue);
                return string.IsNullOrEmpty(str) ? _key : str;
            }
        }
    }

    [AttributeUsage(AttributeTargets.All)]
    [Obfuscation(Exclude = true, ApplyToMembers = true)]
    [DoNotObfuscateType]
    internal class C1CategoryAttribute : CategoryAttribute
    {
        private Type _stringsType;
        private string _value;
        private string _defaultValue;

        /// <summary>
        /// The category name serves as both the base value and the lookup key, and _defaultValue
        /// stays null.
        /// </summary>
        public C1CategoryAttribute(Type stringsType, string categoryName)
            : base(categoryName)
        {
            if (stringsType == null)
            {
                throw new ArgumentException("stringsType");
            }
            _stringsType = stringsType;
        }

        /// <summary>
        /// The key is passed to the base as the category, so it becomes the lookup value, while
        /// categoryName is used only as the fallback.
        /// </summary>
        public C1CategoryAttribute(Type stringsType, string key, string categoryName)
            : base(key)
        {
            if (stringsType == null)
            {
                throw new ArgumentException("stringsType");
            }
            _stringsType = stringsType;
            _defaultValue = categoryName;
        }

        /// <summary>
        /// The first result is cached in _value and returned on later calls. When GetCustomString
        /// yields null, the base localization is tried, and then the raw value.
        /// </summary>
        protected override string GetLocalizedString(string value)
        {
            if (_value != null)
            {
                return _value;
            }
            _value = StringsManager.GetCustomString(_stringsType, "Attributes.Category." + value, _defaultValue);
            if (_value == null)
            {
                _value = base.GetLocalizedString(value) ?? value;
            }
            return _value;
        }
    }
}
