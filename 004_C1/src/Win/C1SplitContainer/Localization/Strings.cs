// Stand-in for the split container's localizable strings, in the form the shared StringsManager looks up.
using System.Globalization;
using System.Reflection;
using System.Resources;
using C1.Win.Localization;

namespace C1.Win.C1SplitContainer.Localization
{
	/// <summary>Localizable strings of the split container.</summary>
	internal static class Strings
	{
		/// <summary>Resource manager with translated strings; null until a caller assigns one.</summary>
		public static ResourceManager ResourceManager { get; set; }

		/// <summary>The culture used to look up strings.</summary>
		public static CultureInfo UICulture
		{
			get { return CultureInfo.CurrentUICulture; }
		}

		/// <summary>Default tooltip texts.</summary>
		internal static class MiscStrings
		{
			public static string CloseButtonToolTip
			{
				get { return StringsManager.GetString(MethodBase.GetCurrentMethod(), "Close"); }
			}

			public static string Expand
			{
				get { return StringsManager.GetString(MethodBase.GetCurrentMethod(), "Expand"); }
			}

			public static string Minimize
			{
				get { return StringsManager.GetString(MethodBase.GetCurrentMethod(), "Minimize"); }
			}
		}
	}
}
