/*
 * Shared defaults for the split container: tooltip texts read from localized strings, panel ratios
 * on a 0 to 100 scale, and pixel sizes. The three Max values are scaled only once, when the class
 * is first used, by the display factor that ScUtil computes, so they stay fixed for the life of
 * the process.
 */
namespace C1.Win.C1SplitContainer
{
	internal static class ScConst
	{
		internal static readonly string CloseButton_DefaultToolTip = Localization.Strings.MiscStrings.CloseButtonToolTip;
		internal static readonly string Collapsed_DefaultToolTip = Localization.Strings.MiscStrings.Expand;
		internal static readonly string Expanded_DefaultToolTip = Localization.Strings.MiscStrings.Minimize;

		internal const double Panel_DefaultRatio = 50.0;
		internal const double Panel_MinRatio = 0.0;
		internal const double Panel_MaxRatio = 100.0;
		internal const double Splitter_DefaultAlpha = 0.5;

		internal const int CollapsingAreaLargeWidth = 11;
		internal const int CollapsingAreaSmallWidth = 7;
		internal const int Container_DefaultBorderWidth = 0;
		internal const int FixedLine_DefaultWidth = 1;
		internal const int Panel_DefaultBorderWidth = 0;
		internal const int Panel_DefaultMinSize = 40;
		internal const int Panel_DefaultHeight = 100;
		internal const int Panel_DefaultWidth = 200;
		internal const int Header_DefaultHeight = 21;
		internal const int Header_DefaultOffset = 6;
		internal const int Splitter_DefaultWidth = 4;
		internal const int MaxFixedLineWidth = 50;
		internal const int MaxHeaderLineWidth = 20;
		/// <summary>
		/// At a scale factor of 1.5, Scale(20) gives 30, Scale(100) gives 150 and Scale(50) gives
		/// 75; at 1.0 each one equals its unscaled constant.
		/// </summary>
		internal static readonly int MaxBorderWidth = ScUtil.Scale(MaxHeaderLineWidth);
		internal static readonly int MaxHeaderHeight = ScUtil.Scale(Panel_DefaultHeight);
		internal static readonly int MaxSplitterWidth = ScUtil.Scale(MaxFixedLineWidth);
	}
}
