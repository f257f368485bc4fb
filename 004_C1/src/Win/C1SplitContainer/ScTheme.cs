/*
 * Holds the split container's drawing defaults: bitmaps chosen for the current DPI mode, default
 * colours, and one Style for each ScStyles element, held in an array indexed by the enum. The
 * static constructor loads the images first and then creates the single shared Theme instance.
 * Creating that instance fills the style table and attaches the Disabled, Hot and Pressed
 * variants. Using this type triggers ScUtil's static initialisation, because the image names
 * depend on its DpiMode.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Reflection;
using C1.Framework;

namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// The theme class is internal use only.
	/// </summary>
	internal class ScTheme : Theme
	{
		#region Theme

		internal static readonly ScTheme Theme;

		private Style[] _styles;

		static ScTheme()
		{
			#region Images

			Assembly asm = Assembly.GetExecutingAssembly();
			string[] resNames = asm.GetManifestResourceNames();
			// The DPI mode's name becomes part of the resource name, so each image has to be
			// embedded once for every mode that is in use.
			string dpiSuffix = ScUtil.DpiMode.ToString();
			string closeBtnName = ".CloseBtn" + dpiSuffix + ".png";
			string hcLargeName = ".HCLarge" + dpiSuffix + ".png";
			string hcSmallName = ".HCSmall" + dpiSuffix + ".png";
			string vcLargeName = ".VCLarge" + dpiSuffix + ".png";
			string vcSmallName = ".VCSmall" + dpiSuffix + ".png";
			// The match is on the end of the resource name only, so the namespace prefix does not
			// matter. An image with no matching resource stays null.
			for (int i = 0; i < resNames.Length; i++)
			{
				string resName = resNames[i];
				if (resName.EndsWith(closeBtnName))
				{ CloseButton = new Bitmap(asm.GetManifestResourceStream(resName)); }
				else if (resName.EndsWith(hcLargeName))
				{ HCollapseLarge = new Bitmap(asm.GetManifestResourceStream(resName)); }
				else if (resName.EndsWith(hcSmallName))
				{ HCollapseSmall = new Bitmap(asm.GetManifestResourceStream(resName)); }
				else if (resName.EndsWith(vcLargeName))
				{ VCollapseLarge = new Bitmap(asm.GetManifestResourceStream(resName)); }
				else if (resName.EndsWith(vcSmallName))
				{ VCollapseSmall = new Bitmap(asm.GetManifestResourceStream(resName)); }
			}

			#endregion

			// Created last, so the image fields are already set when the shared theme exists.
			Theme = new ScTheme();
		}

		public ScTheme()
		{
			// Sized by the number of names in ScStyles. The indexer uses each enum value as an
			// array position, so the values must run from 0 to count minus 1.
			int count = Enum.GetNames(typeof(ScStyles)).Length;
			_styles = new Style[count];
			Brush disabledBrush;
			Brush buttonDisabledBrush;
 
			// These two brushes are each shared by a single Disabled style below, and are never
			// disposed here.
			disabledBrush = new SolidBrush(Color.FromArgb(0x7A, 0x86, 0x99));
			buttonDisabledBrush = new SolidBrush(Color.FromArgb(0xC1, 0xC1, 0xC1));
			
			Style style;

			style = new Style();
			style.HorizontalAlignment = C1.Framework.Alignment.Center;
			style.VerticalAlignment = C1.Framework.Alignment.Center;
			this[ScStyles.CollapsingArea] = style;

			style = new Style();
			style.BackImageScaling = ImageScaling.None;
			style.Cursor = Cursors.Hand;
			this[ScStyles.CollapsingHandle] = style;

			style = new Style();
			this[ScStyles.FixedLine] = style;

			style = new Style();
			this[ScStyles.OuterPanel] = style;

			style = new Style();
			style.VerticalAlignment = C1.Framework.Alignment.Far;
			style.HorizontalAlignment = C1.Framework.Alignment.Near;
			this[ScStyles.PanelHeader] = style;

			style = new Style();
			style.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None;
			style.WordWrap = false;
			this[ScStyles.PanelHeaderText] = style;
			// The clone copies the settings made above, and then only its ForeBrush is changed, so
			// disabled header text differs from normal text in colour alone.
			style.Disabled = style.Clone();
			style.Disabled.ForeBrush = disabledBrush;

			style = new Style();
			this[ScStyles.PanelHost] = style;

			style = new Style();
			style.VerticalAlignment = C1.Framework.Alignment.Center;
			style.HorizontalAlignment = C1.Framework.Alignment.Near;
			this[ScStyles.PanelTextCell] = style;

			style = new Style();
			style.VerticalAlignment = C1.Framework.Alignment.Center;
			this[ScStyles.CloseButtonCell] = style;

			style = new Style();
			style.BackImageAlignment = ImageAlignment.RightCenter;
			style.BackImageScaling = ImageScaling.None;
			this[ScStyles.CloseButton] = style;
			// Hot and Pressed start as exact copies. Any change to their look has to be applied to
			// the clones, because changes made to the base style afterwards do not reach them.
			style.Hot = style.Clone();
			style.Pressed = style.Clone();

			style = new Style();
			this[ScStyles.Splitter] = style;
			// The disabled splitter keeps the normal settings but is painted with the grey
			// buttonDisabledBrush.
			style.Disabled = style.Clone();
			style.Disabled.BackBrush = buttonDisabledBrush;

			style = new Style();
			style.HorizontalAlignment = C1.Framework.Alignment.Near;
			style.VerticalAlignment = C1.Framework.Alignment.Near;
			this[ScStyles.ViewPanel] = style;
		}

		/// <summary>
		/// Indexes the style table by element. A value outside the enum's range throws
		/// IndexOutOfRangeException.
		/// </summary>
		internal Style this[ScStyles styleElement]
		{
			get { return _styles[(int)styleElement]; }
			set { _styles[(int)styleElement] = value; }
		}

		#endregion

		#region Images

		/// <summary>
		/// Filled by the static constructor from embedded PNG resources; null when no resource
		/// matches the current DPI suffix.
		/// </summary>
		internal static readonly Image CloseButton;
		internal static readonly Image HCollapseLarge;
		internal static readonly Image HCollapseSmall;
		internal static readonly Image VCollapseLarge;
		internal static readonly Image VCollapseSmall;

		internal static readonly Color FixedLine_DefaultColor = Color.FromArgb(255, 160, 160, 180);
		internal static readonly Color CollapsingArea_DefaultColor = Color.FromArgb(255, 248, 248, 255);
		internal static readonly Color CollapsingCue_DefaultColor = Color.FromArgb(255, 133, 133, 150);
		internal static readonly Color Splitter_DefaultColor = Color.FromArgb(255, 160, 160, 180);
		internal static readonly Color Splitter_DefaultMovingColor = Color.FromArgb(255, 0, 0, 0);

		protected override string ComponentType
		{ get { return "C1SplitContainer"; } }

		#endregion
	}
}
