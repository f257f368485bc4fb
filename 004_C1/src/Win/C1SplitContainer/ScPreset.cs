/*
 * Keeps a fixed table of colour presets, one for each named VisualStyle, and moves values between
 * a preset and a C1SplitContainer in both directions. ApplyVisualStyle copies the nine values of a
 * preset onto the control. IdentifyCurrentStyle does the reverse: it reads the control's nine
 * values and finds the preset they match, falling back to Custom. The static constructor builds
 * the table before either method can run, and the private constructor means no other code can add
 * entries. Matching depends on exact Color equality, so the values written by ApplyVisualStyle are
 * the same ones IdentifyCurrentStyle later compares against.
 */
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel;

namespace C1.Win.C1SplitContainer
{
	internal class ScPreset
	{
		/// <summary>
		/// The style this preset stands for; it is the key both lookups use.
		/// </summary>
		private VisualStyle _vs;
		/// <summary>
		/// Built once by the static constructor and only read afterwards; the list order decides
		/// which preset wins when two of them hold identical values.
		/// </summary>
		private static List<ScPreset> _styles;

		/// <summary>
		/// Finds the first preset whose VisualStyle equals vs and copies all nine of its values
		/// onto sc. If no preset matches, for example for Custom, the control is left unchanged.
		/// </summary>
		internal static void ApplyVisualStyle(C1SplitContainer sc, VisualStyle vs)
		{
			ScPreset currStyle = null;
			foreach (ScPreset item in _styles)
			{
				if (item.VisualStyle == vs)
				{
					currStyle = item;
					break;
				}
			}

			if (currStyle != null)
			{
				// At run time the properties are set directly. In design mode the same nine values
				// go through PropertyDescriptor.SetValue, which routes each change through the
				// component's designer services rather than bypassing them.
				if (!sc.InDesignMode)
				{
					sc.BackColor = currStyle.BackColor;
					sc.ForeColor = currStyle.ForeColor;
					sc.ToolTipGradient = currStyle.ToolTipGradient;
					sc.CollapsingAreaColor = currStyle.CollapsingAreaColor;
					sc.CollapsingCueColor = currStyle.CollapsingCueColor;
					sc.SplitterColor = currStyle.SplitterColor;
					sc.FixedLineColor = currStyle.FixedLineColor;
					sc.HeaderBackColor = currStyle.HeaderBackColor;
					sc.HeaderForeColor = currStyle.HeaderForeColor;
					return;
				}

				// Find returns null if the control has no property of that exact name, so these
				// strings must stay in step with the property names on C1SplitContainer.
				PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(sc);
				pdc.Find("BackColor", false).SetValue(sc, currStyle.BackColor);
				pdc.Find("ForeColor", false).SetValue(sc, currStyle.ForeColor);
				pdc.Find("ToolTipGradient", false).SetValue(sc, currStyle.ToolTipGradient);
				pdc.Find("CollapsingAreaColor", false).SetValue(sc, currStyle.CollapsingAreaColor);
				pdc.Find("CollapsingCueColor", false).SetValue(sc, currStyle.CollapsingCueColor);
				pdc.Find("SplitterColor", false).SetValue(sc, currStyle.SplitterColor);
				pdc.Find("FixedLineColor", false).SetValue(sc, currStyle.FixedLineColor);
				pdc.Find("HeaderBackColor", false).SetValue(sc, currStyle.HeaderBackColor);
				pdc.Find("HeaderForeColor", false).SetValue(sc, currStyle.HeaderForeColor);
			}
		}

		/// <summary>
		/// Returns the VisualStyle of the first preset whose nine values all equal the control's
		/// current values, or Custom if none does. After ApplyVisualStyle(sc, x), this returns x,
		/// unless an earlier preset in the list holds identical values.
		/// </summary>
		internal static VisualStyle IdentifyCurrentStyle(C1SplitContainer sc)
		{
			VisualStyle vs = VisualStyle.Custom;
			foreach (ScPreset item in _styles)
			{
				// This uses Color ==, which compares the colour's known-colour identity as well as
				// its ARGB value. A named colour and a FromArgb colour with the same ARGB
				// therefore do not match.
				if (item.BackColor == sc.BackColor
					&& item.ForeColor == sc.ForeColor
					&& item.ToolTipGradient == sc.ToolTipGradient
					&& item.CollapsingAreaColor == sc.CollapsingAreaColor
					&& item.CollapsingCueColor == sc.CollapsingCueColor
					&& item.SplitterColor == sc.SplitterColor
					&& item.FixedLineColor == sc.FixedLineColor
					&& item.HeaderBackColor == sc.HeaderBackColor
					&& item.HeaderForeColor == sc.HeaderForeColor)
				{
					vs = item.VisualStyle;
					break;
				}
			}

			return vs;
		}

		/// <summary>
		/// Fills the table with one entry for each supported style, in a fixed order: System first,
		/// then the Office and Windows7 presets. The header colours and most cue colours are
		/// Color.Empty, and in every preset except System the splitter shares the fixed-line
		/// colour.
		/// </summary>
		static ScPreset()
		{
			_styles = new List<ScPreset>();

			ScPreset style;

			style = new ScPreset(VisualStyle.System);
			// FromArgb(…ToArgb()) takes a plain ARGB snapshot of the system colour at the moment
			// the type is first used. A later change to the system colours does not update this
			// preset, and the control only matches it when it holds this snapshot, not the named
			// SystemColors value.
			style.BackColor = Color.FromArgb(SystemColors.Control.ToArgb());
			style.ForeColor = Color.FromArgb(SystemColors.ControlText.ToArgb());
			style.ToolTipGradient = ToolTipGradient.None;
			style.CollapsingAreaColor = ScTheme.CollapsingArea_DefaultColor;
			style.CollapsingCueColor = ScTheme.CollapsingCue_DefaultColor;
			style.FixedLineColor = ScTheme.FixedLine_DefaultColor;
			style.SplitterColor = ScTheme.Splitter_DefaultColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2007Black);
			style.BackColor = Color.FromArgb(255, 70, 70, 70);
			style.ForeColor = Color.FromArgb(255, 0, 0, 0);
			style.ToolTipGradient = ToolTipGradient.Vista;
			style.CollapsingAreaColor = Color.DimGray;
			style.CollapsingCueColor = Color.Empty;
			style.FixedLineColor = Color.FromArgb(255, 197, 197, 197);
			// The splitter takes the same colour as the fixed line; the Office and Windows7
			// presets below follow the same pattern.
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.FromArgb(255, 255, 255, 255);
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2007Blue);
			style.BackColor = Color.FromArgb(255, 164, 195, 235);
			style.ForeColor = Color.FromArgb(255, 21, 66, 139);
			style.ToolTipGradient = ToolTipGradient.Blue;
			style.CollapsingAreaColor = Color.FromArgb(255, 221, 231, 238);
			style.CollapsingCueColor = Color.Empty;
			style.FixedLineColor = Color.FromArgb(255, 119, 147, 185);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2007Silver);
			style.BackColor = Color.FromArgb(255, 170, 174, 181);
			style.ForeColor = Color.FromArgb(255, 76, 83, 92);
			style.ToolTipGradient = ToolTipGradient.Silver;
			style.CollapsingAreaColor = Color.FromArgb(255, 156, 161, 168);
			style.CollapsingCueColor = Color.Empty;
			style.FixedLineColor = Color.FromArgb(255, 235, 235, 235);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2010Black);
			style.BackColor = Color.FromArgb(255, 139, 139, 139);
			style.ForeColor = Color.FromArgb(255, 0, 0, 0);
			style.ToolTipGradient = ToolTipGradient.Vista;
			style.CollapsingAreaColor = Color.FromArgb(255, 180, 180, 180);
			style.CollapsingCueColor = Color.Empty;
			style.FixedLineColor = Color.FromArgb(255, 82, 82, 82);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.FromArgb(255, 226, 226, 226);
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2010Blue);
			style.BackColor = Color.FromArgb(255, 207, 221, 238);
			style.ForeColor = Color.FromArgb(255, 30, 57, 91);
			style.ToolTipGradient = ToolTipGradient.Blue;
			style.CollapsingAreaColor = Color.FromArgb(255, 240, 245, 250);
			style.CollapsingCueColor = Color.Empty;
			style.FixedLineColor = Color.FromArgb(255, 145, 166, 194);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Office2010Silver);
			style.BackColor = Color.FromArgb(255, 233, 237, 241);
			style.ForeColor = Color.FromArgb(255, 59, 59, 59);
			style.ToolTipGradient = ToolTipGradient.Silver;
			style.CollapsingAreaColor = Color.FromArgb(255, 248, 251, 255);
			style.CollapsingCueColor = Color.FromArgb(255, 160, 164, 168);
			style.FixedLineColor = Color.FromArgb(255, 191, 195, 199);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);

			style = new ScPreset(VisualStyle.Windows7);
			style.BackColor = Color.FromArgb(255, 197, 207, 223);
			style.ForeColor = Color.FromArgb(255, 30, 57, 91);
			style.ToolTipGradient = ToolTipGradient.None;
			style.CollapsingAreaColor = Color.FromArgb(255, 225, 232, 237);
			style.CollapsingCueColor = Color.FromArgb(255, 119, 136, 153);
			style.FixedLineColor = Color.FromArgb(255, 138, 156, 184);
			style.SplitterColor = style.FixedLineColor;
			style.HeaderBackColor = Color.Empty;
			style.HeaderForeColor = Color.Empty;
			_styles.Add(style);
		}

		/// <summary>
		/// Private, so the static constructor is the only code that can create presets; the colour
		/// properties start out as default values until that constructor assigns them.
		/// </summary>
		private ScPreset(VisualStyle vs)
		{
			_vs = vs;
		}

		private VisualStyle VisualStyle
		{ get { return _vs; } }

		private Color BackColor
		{
			get { return _clrBk; }
			set { _clrBk = value; }
		}

		private Color ForeColor
		{
			get { return _clrFg; }
			set { _clrFg = value; }
		}

		private ToolTipGradient ToolTipGradient
		{
			get { return _tooltipGrad; }
			set { _tooltipGrad = value; }
		}

		private Color CollapsingAreaColor
		{
			get { return _clrCollapsingArea; }
			set { _clrCollapsingArea = value; }
		}

		private Color CollapsingCueColor
		{
			get { return _clrCollapsingCue; }
			set { _clrCollapsingCue = value; }
		}

		private Color SplitterColor
		{
			get { return _clrSplitter; }
			set { _clrSplitter = value; }
		}

		private Color FixedLineColor
		{
			get { return _clrFixedLine; }
			set { _clrFixedLine = value; }
		}

		private Color HeaderBackColor
		{
			get { return _clrHeaderBack; }
			set { _clrHeaderBack = value; }
		}

		private Color HeaderForeColor
		{
			get { return _clrHeaderFore; }
			set { _clrHeaderFore = value; }
		}

		/// <summary>
		/// Backing fields for the nine values that ApplyVisualStyle copies and IdentifyCurrentStyle
		/// compares.
		/// </summary>
		private Color _clrBk;
		private Color _clrFg;
		private ToolTipGradient _tooltipGrad;
		private Color _clrCollapsingArea;
		private Color _clrCollapsingCue;
		private Color _clrSplitter;
		private Color _clrFixedLine;
		private Color _clrHeaderBack;
		private Color _clrHeaderFore;
	}
}
