using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Resources;
using System.Reflection;
using System.Globalization;
using SmartAssembly.Attributes;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// A class containing dynamically lookuped localizable strings.
	/// </summary>
	[System.Reflection.Obfuscation(Exclude = true, ApplyToMembers = true), DoNotObfuscateType]
	static class Strings
	{
		/// <summary>
		/// Null until a caller assigns a manager.
		/// </summary>
		private static ResourceManager _resourceManager;

		#region Localization Helpers
		/// <summary>
		/// Gets or sets a value giving the resource manager used to 
		/// lookup localized strings.
		/// </summary>
		public static ResourceManager ResourceManager
		{
			get
			{
				return _resourceManager;
			}
			set
			{
				_resourceManager = value;
			}
		}

		/// <summary>
		/// Gets the culture used to lookup localized strings.
		/// </summary>
		public static CultureInfo UICulture
		{
			get
			{
				return CultureInfo.CurrentUICulture;
			}
		}
		#endregion
	}

	/// <summary>
	/// Strings type of the property-grid attributes (C1Description); it holds no resources of
	/// its own, so StringsManager looks the texts up in the satellite resources or keeps the defaults.
	/// </summary>
	[System.Reflection.Obfuscation(Exclude = true, ApplyToMembers = true), DoNotObfuscateType]
	static class AttrStrings
	{
	}
}
