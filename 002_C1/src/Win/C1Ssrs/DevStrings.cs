using System.ComponentModel.Design;
using System.Text;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Reflection;
using SmartAssembly.Attributes;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// A class containing localizable strings. 
	/// </summary>
	[System.Reflection.Obfuscation(Exclude = true, ApplyToMembers = true), DoNotObfuscateType]
	static class DevStrings
	{

		//----------------------------------------------------
		// Runtime-support strings

		/// <summary>
		/// Looks up a localized string similar to "Unsupported RPL version {0}.".
		/// </summary>
		public static string RplReaderUnsupportedRPLVersion
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Unsupported RPL version {0}.");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "Invalid {0} record.".
		/// </summary>
		public static string RplReaderInvalidRplRecord
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Invalid {0} record.");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "Invalid RplSize: [{0}].".
		/// </summary>
		public static string RplReaderInvalidRplSize
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Invalid RplSize: [{0}].");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "Unsupported child record [0x{0:X2}].".
		/// </summary>
		public static string RplReaderInvalidChildRecord
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Unsupported child record [0x{0:X2}].");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "Unexpected record [0x{0:X2}], one of following records expected: [{1}].".
		/// </summary>
		public static string RplReaderUnexpectedRecord
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Unexpected record [0x{0:X2}], one of following records expected: [{1}].");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "RPL stream should start with \"{0}\" prefix.".
		/// </summary>
		public static string RplReaderInvalidStreamPrefix
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"RPL stream should start with \"{0}\" prefix.");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "Report record not found.".
		/// </summary>
		public static string RplReaderReportRecNotFound
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"Report record not found.");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "ReportProperties record not found.".
		/// </summary>
		public static string RplReaderReportPropertiesRecNotFound
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"ReportProperties record not found.");
			}
		}

		/// <summary>
		/// Looks up a localized string similar to "RPL record [{0}] has no value with code [0x{1:X2}].".
		/// </summary>
		public static string RplReaderValueNotExists
		{
			get
			{
				return C1.Win.Localization.StringsManager.GetString(MethodBase.GetCurrentMethod(),
					"RPL record [{0}] has no value with code [0x{1:X2}].");
			}
		}
	}
}
