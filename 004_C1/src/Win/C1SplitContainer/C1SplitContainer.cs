/*
 * Implements a Windows Forms container control whose panels, held in a PanelCollection, are laid
 * out, painted and themed through an XViewSurface that is installed as the base element. Most
 * public properties follow one pattern: clamp or default the value, store it, pass the change to
 * every panel with SyncStyleProperty, then repaint with ReapplyTheme or re-measure with
 * UpdateLayout. The shared _inInit flag silences that forwarding, theming and painting during
 * construction, ISupportInitialize batches, preset application and disposal. Close-button and
 * collapse-arrow images are built lazily from theme images and cached until a color or size
 * setting releases them. ThemeChanged maps a theme object either onto a preset VisualStyle or onto
 * individual properties read by key.
 */
using C1.Framework;
using C1.Win.C1SplitContainer.Design;
using C1.Win.C1SplitContainer.Localization;
using C1.Win.C1Themes;
using C1.Win.C1Themes.Shared;
using C1.Win.C1SuperTooltip;
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using NSP = C1.Win.C1SplitContainer.NestedStyleProperty;
namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// Represents a C1SplitContainer control for Windows Forms applications.
	/// </summary>
	[ComVisible(true), ClassInterface(ClassInterfaceType.AutoDispatch)]
	[C1Description("C1SplitContainer", "A container for resizable docked panels.")]
	[ToolboxItem(true), ToolboxBitmap(typeof(C1SplitContainer), "C1SplitContainer.png")]
	[Designer("C1.Win.C1SplitContainer.Design.SplitContainerDesigner, C1.Win.C1SplitContainer.4.Design, Version=4.0.20173.282, Culture=neutral, PublicKeyToken=79882d576c6336da")]
	[LicenseProvider(typeof(LicenseProvider))]
	public class C1SplitContainer : XView, ISupportInitialize, IC1ThemeControl
	{
		/// <summary>
		/// Runs once, before the first use of the type. The new provider is handed the provider
		/// currently registered for object and is itself added for object, so it sits in front of
		/// type descriptions for every type, not only this control.
		/// </summary>
		static C1SplitContainer()
		{
			// Register a dynamic type descriptor provider to change the visibility of several properties at runtime
			TypeDescriptor.AddProvider(new DynamicDesignerProvider(TypeDescriptor.GetProvider(typeof(object))), typeof(object));
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="C1SplitContainer"/> class.
		/// </summary>
		public C1SplitContainer()
		{
			// Validate product license
			if (!ScUtil.CheckKnownSignatures(Assembly.GetCallingAssembly()))
				C1.Util.Licensing.ProviderInfo.Validate(typeof(C1SplitContainer), this);

			// The flag stays raised until the end of the constructor. Setters called below,
			// including those reached from InitInnerProperties, then skip SyncStyleProperty,
			// ReapplyTheme and UpdateLayout. ReapplyTheme and UpdateLayout both go through
			// Surface, which is not assigned until the XViewSurface is created near the end.
			_inInit = true;

			// With Opaque set, the control's background painting is skipped and drawing is left to
			// OnPaint. OnBackColorChanged clears Opaque again when a translucent back color is
			// assigned. Selectable is off, so the container itself does not take focus.
			SetStyle(ControlStyles.ContainerControl, true);
			SetStyle(ControlStyles.Opaque, true);
			SetStyle(ControlStyles.Selectable, false);

			// Supplies the ambient VisualStyle under the name held in VisualStyleName, with Custom
			// passed as its default. ResetVisualStyle, OnAmbientChangedVisualStyle and
			// OnParentChanged read the parent's value through GetValue.
			_visualStyleProvider = new AmbientProperty<VisualStyle>(this, VisualStyleName, VisualStyle.Custom);

			// These defaults are written through base on purpose: the overriding BorderStyle,
			// Padding and ScrollBars setters further down discard every assignment, and TabStop
			// always reports false, so setting them through this class would have no effect.
			base.AutoSizeElement = AutoSizeElement.Both;
			base.BorderStyle = BorderStyle.None;
			base.Padding = Padding.Empty;
			base.ScrollBars = ScrollBars.None;
			base.TabStop = false;
			base.Text = string.Empty;

			// The four colors set here use the theme defaults. Their setters map Color.Empty back
			// to those same defaults, so these fields never hold Empty. The collection is ready
			// before any setter can iterate it in SyncStyleProperty.
			_pc = new PanelCollection(this);
			_collapsingAreaColor = ScTheme.CollapsingArea_DefaultColor;
			_splitterColor = ScTheme.Splitter_DefaultColor;
			_splitterMovingColor = ScTheme.Splitter_DefaultMovingColor;
			_fixedLineColor = ScTheme.FixedLine_DefaultColor;

			// Gives the three tooltip texts their ScConst defaults and prepares the inner tooltip.
			// The matching ShouldSerialize and Reset methods compare against and restore those
			// same defaults.
			InitInnerProperties();

			// From here Surface is non-null. UpdateLayout, ReapplyTheme, OnEnabledChanged,
			// OnResize and EndInit all reach it without a null check.
			_mainSurface = new XViewSurface(this);
			base.Element = _mainSurface;

			// Clearing the flag turns forwarding and theming back on. No layout runs in the
			// constructor; the next resize or layout-affecting setter calls UpdateLayout.
			_inInit = false;
		}

		#region Fields

		/// <summary>
		/// Root of the drawn content, reached elsewhere through the Surface property.
		/// </summary>
		XViewSurface _mainSurface;
		PanelCollection _pc;
		/// <summary>
		/// When true, setters store values without syncing panels, ReapplyTheme returns at once and
		/// OnPaint draws nothing. It is raised by the constructor, BeginInit, the InnerVisualStyle
		/// setter and Dispose.
		/// </summary>
		bool _inInit;
		/// <summary>
		/// Backs UpdateNestedContainers. While false, SyncStyleProperty forwards nothing to the
		/// panels.
		/// </summary>
		bool _updateNestedSC = true;
		/// <summary>
		/// True only while ToolTipFont holds an explicit font. While false, the tooltip font
		/// follows the control's Font through OnFontChanged.
		/// </summary>
		bool _hasCustomTooltip;

		/// <summary>
		/// These four colors use Color.Empty to mean "not set". ShouldSerialize returns false for
		/// Empty, and the glyph getters fall back: HeaderForeColor to ForeColor, CollapsingCueColor
		/// to FixedLineColor.
		/// </summary>
		Color _borderColor = Color.Empty;
		Color _collapsingCueColor = Color.Empty;
		Color _headerBackColor = Color.Empty;
		Color _headerForeColor = Color.Empty;

		/// <summary>
		/// These initial values equal the DefaultValue attributes on their properties and the
		/// values that InnerThemeChanged restores before it applies a preset.
		/// </summary>
		int _splitterWidth = 4;
		double _splitterMovingOpacity = 0.5;
		int _fixedLineWidth = 1;
		int _headerHeight = 21;
		int _textOffset = 6;
		bool _boldText = true;
		bool _lineBelowHeader = true;

		/// <summary>
		/// Lazily built image caches. Each getter fills its field on first read. ReleaseCloseGlyphs
		/// and ReleaseArrows dispose and null the fields, so the next read rebuilds the image with
		/// the current colors.
		/// </summary>
		Image _closeImageNormal;
		Image _closeImageHot;
		Image _closeImagePressed;
		Image _arrowLeftCollapsed;
		Image _arrowLeftExpanded;
		Image _arrowRightCollapsed;
		Image _arrowRightExpanded;
		Image _arrowTopCollapsed;
		Image _arrowTopExpanded;
		Image _arrowBottomCollapsed;
		Image _arrowBottomExpanded;
		Image _collapseArrows;
		Image _collapseArrows2;

		/// <summary>
		/// Prefix of every key read in InnerThemeChanged. For example, the splitter width is read
		/// from C1SplitContainer\Splitter\SplitterWidth.
		/// </summary>
		private const string ThemeKeyPrefix = "C1SplitContainer\\";
		#endregion

		#region Cleanup

		/// <summary>
		/// Releases the unmanaged resources used by the control and optionally releases the managed resources.
		/// </summary>
		/// <param name="disposing">When set to <c>true</c>, disposes managed resources.</param>
		protected override void Dispose(bool disposing)
		{
			// The flag is raised first so that painting, theming and forwarding stay idle while
			// the panels are removed.
			_inInit = true;

			if (disposing)
			{
				// Managed cleanup happens only when disposing is true. Panels are cleared with
				// true, then all cached images are disposed.
				_pc.Clear(true);
				ReleaseArrows();
				ReleaseCloseGlyphs();
			}

			base.Dispose(disposing);
		}

		#endregion

		#region Initialization

		/// <summary>
		/// Designer-generated code brackets its property assignments with BeginInit and EndInit. In
		/// between, setters only store their values.
		/// </summary>
		void ISupportInitialize.BeginInit()
		{
			_inInit = true;
		}

		void ISupportInitialize.EndInit()
		{
			// Marks the surface dirty so the values assigned during the batch are picked up.
			// Layout itself is not forced here.
			_inInit = false;
			Surface.SetDirty();
		}
		#endregion

		#region Public properties

		#region Panels

		/// <summary>
		/// Gets the collection of panels.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[C1Description("C1SplitContainer.Panels", "The collection of panels.")]
		[C1Category("Behavior")]
		public PanelCollection Panels
		{
			get
			{
				return _pc;
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePanels()
		{
			// Panels are serialized as content only when at least one panel exists.
			return _pc.Count > 0;
		}
		#endregion

		#region UpdateNestedContainers

		/// <summary>
		/// Indicates whether changes to the style properties affect the nested split containers as well.
		/// </summary>
		[C1Category("Behavior")]
		[C1Description("C1SplitContainer.UpdateNestedContainers", "Indicates whether changes to the style properties affect the nested split containers as well.")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[DefaultValue(true)]
		public bool UpdateNestedContainers
		{
			get
			{
				return _updateNestedSC;
			}
			set
			{
				if (_updateNestedSC == value)
					return;
				_updateNestedSC = value;
				// During initialization only the flag changes. Otherwise, switching forwarding on
				// pushes every style property to each panel at once, and switching it off asks
				// each panel to unsync its properties.
				if (!Initializing)
				{
					foreach (C1SplitterPanel panel in _pc)
					{
						if (value)
							panel.SyncAllStyleProperties();
						else
							panel.UnsyncStyleProperties();
					}
				}
			}
		}
		#endregion

		#region VisualStyle

		private AmbientProperty<VisualStyle> _visualStyleProvider;
		/// <summary>
		/// Whether the control follows the ambient style of its parent. Any assignment to
		/// VisualStyle clears it, and ResetVisualStyle sets it again.
		/// </summary>
		private bool _useParentTheme = true;
		/// <summary>
		/// Name shared by the ambient provider and NotifyChildrenOfAmbientChange.
		/// </summary>
		private const string VisualStyleName = "VisualStyle";

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[RefreshProperties(RefreshProperties.Repaint)]
		[Browsable(false), DefaultValue(true)]
		public bool UseParentVisualStyle
		{
			get
			{
				// Following the parent needs both the flag and a current property set that
				// ScPreset identifies as something other than Custom. If the properties have been
				// edited into a Custom combination, this returns false even though the flag is
				// set.
				return _useParentTheme && InnerVisualStyle != VisualStyle.Custom;
			}
			set
			{
				_useParentTheme = value;
			}
		}

		/// <summary>
		/// Gets or sets the visual style for the C1SplitContainer control.
		/// </summary>
		[C1Category("Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[C1Description("C1SplitContainer.VisualStyle", "Gets or sets the visual style for the C1SplitContainer control.")]
		[RefreshProperties(RefreshProperties.Repaint)]
		public VisualStyle VisualStyle
		{
			get
			{
				return InnerVisualStyle;
			}
			set
			{
				// Custom cannot be applied as a preset, so assigning it changes no properties. In
				// every case, though, the control stops following its parent's style.
				if (value != VisualStyle.Custom)
				{
					InnerVisualStyle = value;
					// Once a preset is applied, children that read the ambient VisualStyle are
					// notified so they can re-read it.
					AmbientProperty<VisualStyle>.NotifyChildrenOfAmbientChange(this, VisualStyleName);
				}
				_useParentTheme = false;
			}
		}

		internal VisualStyle InnerVisualStyle
		{
			get
			{
				// The style is not stored. ScPreset derives it from the control's current property
				// values each time it is read.
				return ScPreset.IdentifyCurrentStyle(this);
			}
			set
			{
				// Ignores Custom, the style already in effect, and any call after disposal.
				if (value == VisualStyle.Custom || value == InnerVisualStyle || IsDisposed)
					return;

				// The flag is raised while ScPreset assigns many properties, so each setter skips
				// its own sync and theme pass. If the caller was not already initializing, one
				// sync of InnerVisualStyle and one ReapplyTheme follow. If it was, the flag stays
				// raised and the caller's EndInit finishes the work.
				bool saveInit = _inInit;
				_inInit = true;

				ScPreset.ApplyVisualStyle(this, value);
				if (!saveInit)
				{
					_inInit = false;
					SyncStyleProperty(NSP.InnerVisualStyle);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeVisualStyle()
		{
			// VisualStyle is written out whenever the control is not following its parent, which
			// includes the case where the current look is Custom.
			return !UseParentVisualStyle;
		}

		/// <exclude/>
		public void ResetVisualStyle()
		{
			// Order matters here. Assigning VisualStyle clears _useParentTheme, so the flag is set
			// back to true only afterwards. If the ambient value is Custom, the setter applies
			// nothing but the flag is still restored.
			VisualStyle = _visualStyleProvider.GetValue();
			_useParentTheme = true;
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected void OnAmbientChangedVisualStyle()
		{
			// Adopts the parent's new style only when all of these hold: initialization is over,
			// the control follows its parent, the value is a real preset, and any split-container
			// designer has finished initializing.
			if (!Initializing && UseParentVisualStyle)
			{
				VisualStyle value = _visualStyleProvider.GetValue();
				if (value != VisualStyle.Custom && DesignerInitialized)
					InnerVisualStyle = value;
			}
		}
		#endregion

		#region UseSizingCursor

		private bool _useSizeCursor = true;

		/// <summary>
		/// Indicates whether the sizing cursor should appear for splitters instead of the split cursor.
		/// </summary>
		[DefaultValue(true)]
		[Localizable(true)]
		[C1Category("Appearance")]
		[C1Description("C1SplitContainer.UseSizingCursor", "Indicates whether the sizing cursor should appear for splitters instead of the split cursor.")]
		public bool UseSizingCursor
		{
			get
			{
				return _useSizeCursor;
			}
			set
			{
				if (_useSizeCursor != value)
				{
					// Store, forward to the panels, then re-theme. Most style setters below repeat
					// these three steps.
					_useSizeCursor = value;
					SyncStyleProperty(NSP.UseSizingCursor);
					ReapplyTheme();
				}
			}
		}
		#endregion

		#region BorderColor

		/// <summary>
		/// Specifies the border color of a C1SplitContainer.
		/// </summary>
		[C1Description("C1SplitContainer.BorderColor", "Specifies the border color of a C1SplitContainer.")]
		[C1Category("Appearance")]
		[Localizable(true)]
		public Color BorderColor
		{
			get
			{
				return _borderColor;
			}
			set
			{
				if (_borderColor != value)
				{
					_borderColor = value;
					SyncStyleProperty(NSP.BorderColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeBorderColor()
		{
			// Empty means no border color was chosen. Only a non-empty value is serialized, and
			// Reset restores Empty.
			return !(BorderColor.IsEmpty);
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetBorderColor()
		{
			BorderColor = Color.Empty;
		}
		#endregion

		#region FixedLineColor

		private Color _fixedLineColor;

		/// <summary>
		/// The color of a fixed dividing line.
		/// </summary>
		[Localizable(true)]
		[RefreshProperties(RefreshProperties.Repaint)]
		[C1Description("C1SplitContainer.FixedLineColor", "The color of a fixed dividing line.")]
		[C1Category("Appearance")]
		public Color FixedLineColor
		{
			get
			{
				return _fixedLineColor;
			}
			set
			{
				// Empty is replaced by the theme default, so the field never holds Empty. For the
				// same reason, ShouldSerialize compares against that default rather than against
				// Empty.
				if (value.IsEmpty)
					value = ScTheme.FixedLine_DefaultColor;
				if (_fixedLineColor != value)
				{
					_fixedLineColor = value;
					// The collapse-arrow strips are built from this color, and the cue color falls
					// back to it, so the arrow caches are dropped and rebuilt on their next read.
					ReleaseArrows();
					SyncStyleProperty(NSP.FixedLineColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeFixedLineColor()
		{
			return FixedLineColor != ScTheme.FixedLine_DefaultColor;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetFixedLineColor()
		{
			FixedLineColor = ScTheme.FixedLine_DefaultColor;
		}
		#endregion

		#region Tooltips

		/// <summary>
		/// Specifies a background gradient for the tooltips.
		/// </summary>
		[C1Category("Appearance")]
		[DefaultValue(ToolTipGradient.None)]
		[C1Description("C1SplitContainer.ToolTipGradient", "Specifies a background gradient for the tooltips.")]
		[RefreshProperties(RefreshProperties.Repaint)]
		public ToolTipGradient ToolTipGradient
		{
			get
			{
				return InnerTooltip.BackgroundGradient;
			}
			set
			{
				if (ToolTipGradient != value)
				{
					// Tooltip properties live on InnerTooltip. A change is forwarded to the panels
					// without a ReapplyTheme call.
					InnerTooltip.BackgroundGradient = value;
					SyncStyleProperty(NSP.ToolTipGradient);
				}
			}
		}

		/// <summary>
		/// Gets or sets the background color of a tooltip.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public Color ToolTipBackColor
		{
			get
			{
				return InnerTooltip.BackColor;
			}
			set
			{
				// Only fully opaque colors are kept. Any alpha below 255, such as
				// Color.Transparent with alpha 0, is replaced by SystemColors.Info.
				if (value.A < 255)
					value = SystemColors.Info;
				if (ToolTipBackColor != value)
				{
					InnerTooltip.BackColor = value;
					SyncStyleProperty(NSP.ToolTipBackColor);
				}
			}
		}

		/// <summary>
		/// Gets or sets the foreground color of a tooltip.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color ToolTipForeColor
		{
			get
			{
				return InnerTooltip.ForeColor;
			}
			set
			{
				if (ToolTipForeColor != value)
				{
					InnerTooltip.ForeColor = value;
					SyncStyleProperty(NSP.ToolTipForeColor);
				}
			}
		}

		/// <summary>
		/// Gets or sets the font of the text in tooltips.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Font ToolTipFont
		{
			get
			{
				// Null means no explicit font is set, even though InnerTooltip.Font then holds the
				// control's own font.
				if (!_hasCustomTooltip)
					return null;
				else
					return InnerTooltip.Font;
			}
			set
			{
				if (ToolTipFont == value)
					return;

				// An explicit font is kept across later Font changes. Null hands the tooltip back
				// to the control's current Font, which OnFontChanged keeps in step from then on.
				if (value != null)
				{
					InnerTooltip.Font = value;
					_hasCustomTooltip = true;
				}
				else
				{
					InnerTooltip.Font = Font;
					_hasCustomTooltip = false;
				}

				SyncStyleProperty(NSP.ToolTipFont);
			}
		}

		/// <summary>
		/// Gets or sets a value indicating whether a border is displayed for tooltips.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ToolTipBorder
		{
			get
			{
				return InnerTooltip.Border;
			}
			set
			{
				if (ToolTipBorder != value)
				{
					InnerTooltip.Border = value;
					SyncStyleProperty(NSP.ToolTipBorder);
				}
			}
		}

		/// <summary>
		/// Gets or sets the border color of a tooltip.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public Color ToolTipBorderColor
		{
			get
			{
				return InnerTooltip.BorderColor;
			}
			set
			{
				if (ToolTipBorderColor != value)
				{
					InnerTooltip.BorderColor = value;
					SyncStyleProperty(NSP.ToolTipBorderColor);
				}
			}
		}

		/// <summary>
		/// Gets or sets a value indicating whether a drop shadow is shown on tooltips.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ToolTipShadow
		{
			get
			{
				return InnerTooltip.Shadow;
			}
			set
			{
				if (ToolTipShadow != value)
				{
					InnerTooltip.Shadow = value;
					SyncStyleProperty(NSP.ToolTipShadow);
				}
			}
		}

		/// <summary>
		/// Gets or sets a value indicating whether a rounded corner is displayed for the tooltips.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ToolTipRoundedCorners
		{
			get
			{
				return InnerTooltip.RoundedCorners;
			}
			set
			{
				if (ToolTipRoundedCorners != value)
				{
					InnerTooltip.RoundedCorners = value;
					SyncStyleProperty(NSP.ToolTipRoundedCorners);
				}
			}
		}

		/// <summary>
		/// Gets or sets a value indicating whether the tooltips are faded in and out.
		/// </summary>
		/// <remarks>
		/// The property is being collected from <see cref="C1SuperTooltip"/> control and is not visible in designer explicitly.
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public bool ToolTipUseFading
		{
			get
			{
				return InnerTooltip.UseFading;
			}
			set
			{
				if (ToolTipUseFading != value)
				{
					InnerTooltip.UseFading = value;
					SyncStyleProperty(NSP.ToolTipUseFading);
				}
			}
		}
		#endregion

		#region CollapsingAreaColor

		private Color _collapsingAreaColor;

		/// <summary>
		/// The color of the collapsing area.
		/// </summary>
		[Localizable(true)]
		[C1Category("Appearance")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[C1Description("C1SplitContainer.CollapsingAreaColor", "The color of the collapsing area.")]
		public Color CollapsingAreaColor
		{
			get
			{
				return _collapsingAreaColor;
			}
			set
			{
				// As with FixedLineColor, Empty maps to the theme default, so ShouldSerialize and
				// Reset both work against that default.
				if (value.IsEmpty)
					value = ScTheme.CollapsingArea_DefaultColor;
				if (_collapsingAreaColor != value)
				{
					_collapsingAreaColor = value;
					SyncStyleProperty(NSP.CollapsingAreaColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeCollapsingAreaColor()
		{
			return CollapsingAreaColor != ScTheme.CollapsingArea_DefaultColor;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetCollapsingAreaColor()
		{
			CollapsingAreaColor = ScTheme.CollapsingArea_DefaultColor;
		}
		#endregion

		#region CollapsingCueColor

		/// <summary>
		/// The color of a small triangle drawing on the collapsing handle.
		/// </summary>
		[RefreshProperties(RefreshProperties.Repaint)]
		[Localizable(true)]
		[C1Category("Appearance")]
		[C1Description("C1SplitContainer.CollapsingCueColor", "The color of a small triangle drawing on the collapsing handle.")]
		public Color CollapsingCueColor
		{
			get
			{
				return _collapsingCueColor;
			}
			set
			{
				if (_collapsingCueColor != value)
				{
					_collapsingCueColor = value;
					// The arrow strips are tinted with this color, or with FixedLineColor when it
					// is Empty, so the arrow caches are cleared.
					ReleaseArrows();
					SyncStyleProperty(NSP.CollapsingCueColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeCollapsingCueColor()
		{
			return !(CollapsingCueColor.IsEmpty);
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetCollapsingCueColor()
		{
			CollapsingCueColor = Color.Empty;
		}
		#endregion

		#region EnlargeCollapsingHandle

		private bool _enlargeExpander;

		/// <summary>
		/// Indicates whether the large image should appear as the collapsing handle.
		/// </summary>
		[Localizable(true)]
		[DefaultValue(false)]
		[C1Category("Appearance")]
		[C1Description("C1SplitContainer.EnlargeCollapsingHandle", "Indicates whether the large image should appear as the collapsing handle.")]
		public bool EnlargeCollapsingHandle
		{
			get
			{
				return _enlargeExpander;
			}
			set
			{
				if (_enlargeExpander != value)
				{
					_enlargeExpander = value;
					// The setting switches the arrow strips between the large and small images and
					// widens CollapsingAreaWidth. The images are always released; layout and panel
					// sync wait until initialization is over.
					ReleaseArrows();

					if (!Initializing)
					{
						UpdateLayout();
						SyncStyleProperty(NSP.EnlargeCollapsingHandle);
					}
				}
			}
		}

		/// <summary>
		/// Gets the default width of the collapsing area a the given scale.
		/// </summary>
		internal int CollapsingAreaWidth
		{
			get
			{
				// The unscaled width is 11 pixels when the handle is enlarged and 7 otherwise,
				// passed through ScUtil.Scale.
				return ScUtil.Scale( _enlargeExpander ? 11 : 7);
			}
		}
		#endregion

		#region CollapsedToolTip

		private string _ttipExpand;

		/// <summary>
		/// Tooltip text for the expanding handle of a collapsed panel.
		/// </summary>
		[C1Category("Behavior")]
		[Localizable(true)]
		[C1Description("C1SplitContainer.CollapsedToolTip", "Tooltip text for the expanding handle of a collapsed panel.")]
		public string CollapsedToolTip
		{
			get
			{
				return _ttipExpand;
			}
			set
			{
				// Null is stored as an empty string, so the getter never returns null.
				// ShouldSerialize and Reset use the ScConst default text, not the empty string.
				// The two other tooltip-text properties below follow the same rules.
				if (value == null)
					value = string.Empty;
				if (_ttipExpand != value)
				{
					_ttipExpand = value;
					SyncStyleProperty(NSP.CollapsedToolTip);
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeCollapsedToolTip()
		{
			return CollapsedToolTip != ScConst.Collapsed_DefaultToolTip;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetCollapsedToolTip()
		{
			CollapsedToolTip = ScConst.Collapsed_DefaultToolTip;
		}
		#endregion

		#region CollapsingToolTip

		private string _ttipCollapse;

		/// <summary>
		/// Tooltip text for the collapsing handle of an expanded panel.
		/// </summary>
		[Localizable(true)]
		[C1Category("Behavior")]
		[C1Description("C1SplitContainer.CollapsingToolTip", "Tooltip text for the collapsing handle of an expanded panel.")]
		public string CollapsingToolTip
		{
			get
			{
				return _ttipCollapse;
			}
			set
			{
				if (value == null)
					value = string.Empty;
				if (_ttipCollapse != value)
				{
					_ttipCollapse = value;
					SyncStyleProperty(NSP.CollapsingToolTip);
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeCollapsingToolTip()
		{
			return CollapsingToolTip != ScConst.Expanded_DefaultToolTip;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetCollapsingToolTip()
		{
			CollapsingToolTip = ScConst.Expanded_DefaultToolTip;
		}
		#endregion

		#region CloseButtonToolTip

		private string _ttipClose;

		/// <summary>
		/// Tooltip text for the Close button of a panel.
		/// </summary>
		[Localizable(true)]
		[C1Category("Behavior")]
		[C1Description("C1SplitContainer.CloseButtonToolTip", "Tooltip text for the Close button of a panel.")]
		public string CloseButtonToolTip
		{
			get
			{
				return _ttipClose;
			}
			set
			{
				if (value == null)
					value = string.Empty;
				if (_ttipClose != value)
				{
					_ttipClose = value;
					SyncStyleProperty(NSP.CloseButtonToolTip);
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeCloseButtonToolTip()
		{
			return CloseButtonToolTip != ScConst.CloseButton_DefaultToolTip;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetCloseButtonToolTip()
		{
			CloseButtonToolTip = ScConst.CloseButton_DefaultToolTip;
		}
		#endregion

		#region HeaderBackColor

		/// <summary>
		/// The background color of a C1SplitterPanel header.
		/// </summary>
		[Localizable(true)]
		[C1Category("Appearance")]
		[C1Description("C1SplitContainer.HeaderBackColor", "The background color of a C1SplitterPanel header.")]
		public Color HeaderBackColor
		{
			get
			{
				return _headerBackColor;
			}
			set
			{
				if (_headerBackColor != value)
				{
					_headerBackColor = value;
					SyncStyleProperty(NSP.HeaderBackColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeaderBackColor()
		{
			return !(HeaderBackColor.IsEmpty);
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetHeaderBackColor()
		{
			HeaderBackColor = Color.Empty;
		}
		#endregion

		#region HeaderForeColor

		/// <summary>
		/// The foreground color of a C1SplitterPanel header.
		/// </summary>
		[C1Category("Appearance")]
		[C1Description("C1SplitContainer.HeaderForeColor", "The foreground color of a C1SplitterPanel header.")]
		[Localizable(true)]
		public Color HeaderForeColor
		{
			get
			{
				return _headerForeColor;
			}
			set
			{
				if (_headerForeColor != value)
				{
					_headerForeColor = value;
					// The normal close-button image is tinted with this color, or with ForeColor
					// when it is Empty, so the close-glyph cache is cleared.
					ReleaseCloseGlyphs();
					SyncStyleProperty(NSP.HeaderForeColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeaderForeColor()
		{
			return !(HeaderForeColor.IsEmpty);
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetHeaderForeColor()
		{
			HeaderForeColor = Color.Empty;
		}
		#endregion

		#region SplitterColor

		private Color _splitterColor;

		/// <summary>
		/// The color of a splitter element.
		/// </summary>
		[C1Category("Appearance")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[C1Description("C1SplitContainer.SplitterColor", "The color of a splitter element.")]
		[Localizable(true)]
		public Color SplitterColor
		{
			get
			{
				return _splitterColor;
			}
			set
			{
				// Same Empty-to-default mapping as the other theme-default colors.
				if (value.IsEmpty)
					value = ScTheme.Splitter_DefaultColor;
				if (_splitterColor != value)
				{
					_splitterColor = value;
					SyncStyleProperty(NSP.SplitterColor);
					ReapplyTheme();
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeSplitterColor()
		{
			return SplitterColor != ScTheme.Splitter_DefaultColor;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetSplitterColor()
		{
			SplitterColor = ScTheme.Splitter_DefaultColor;
		}
		#endregion

		#region SplitterMovingColor

		private Color _splitterMovingColor;
		
		/// <summary>
		/// The color of a splitter being moved by the user.
		/// </summary>
		[C1Category("Appearance")]
		[Localizable(true)]
		[C1Description("C1SplitContainer.SplitterMovingColor", "The color of a splitter being moved by the user.")]
		public Color SplitterMovingColor
		{
			get
			{
				return _splitterMovingColor;
			}
			set
			{
				if (value.IsEmpty)
					value = ScTheme.Splitter_DefaultMovingColor;
				if (_splitterMovingColor != value)
				{
					_splitterMovingColor = value;
					// Only stored and forwarded to the panels; the container itself is not
					// re-themed.
					SyncStyleProperty(NSP.SplitterMovingColor);
				}
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShouldSerializeProperty</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeSplitterMovingColor()
		{
			return SplitterMovingColor != ScTheme.Splitter_DefaultMovingColor;
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ResetProperty</c> methods are designer support routines
		/// </remarks>
		public void ResetSplitterMovingColor()
		{
			SplitterMovingColor = ScTheme.Splitter_DefaultMovingColor;
		}
		#endregion

		#region SplitterMovingOpacity

		/// <summary>
		/// The opacity level of a splitter being moved by the user.
		/// </summary>
		[C1Category("Appearance")]
		[TypeConverter(typeof(OpacityConverter))]
		[Localizable(true)]
		[DefaultValue(0.5)]
		[C1Description("C1SplitContainer.SplitterMovingOpacity", "The opacity level of a splitter being moved by the user.")]
		public double SplitterMovingOpacity
		{
			get
			{
				return _splitterMovingOpacity;
			}
			set
			{
				// Clamped to the range 0 to 1, so 1.3 is stored as 1 and -0.2 as 0. The comparison
				// runs after clamping, so a value that clamps to the current one forwards nothing.
				if (value < 0)
					value = 0;
				if (value > 1)
					value = 1;

				if (_splitterMovingOpacity != value)
				{
					_splitterMovingOpacity = value;
					SyncStyleProperty(NSP.SplitterMovingOpacity);
				}
			}
		}
		#endregion

		#region BorderWidth

		private int _borderWidth;

		/// <summary>
		/// Specifies the border width of the split container.
		/// </summary>
		[Localizable(true)]
		[C1Category("Layout")]
		[DefaultValue(0)]
		[C1Description("C1SplitContainer.BorderWidth", "Specifies the border width of the split container.")]
		public int BorderWidth
		{
			get
			{
				return _borderWidth;
			}
			set
			{
				// Clamped to the range 0 to ScConst.MaxBorderWidth. A change only reruns layout,
				// and during initialization the value is just stored.
				if (value < 0)
					value = 0;
				if (value > ScConst.MaxBorderWidth)
					value = ScConst.MaxBorderWidth;
				if (_borderWidth != value)
				{
					_borderWidth = value;

					if (!Initializing)
						UpdateLayout();
				}
			}
		}
		#endregion

		#region BoldHeaderFont

		/// <summary>
		/// Indicates whether the panel headers use a bold font.
		/// </summary>
		[Localizable(true)]
		[C1Category("Appearance")]
		[DefaultValue(true)]
		[C1Description("C1SplitContainer.BoldHeaderFont", "Indicates whether the panel headers use a bold font.")]
		public bool BoldHeaderFont
		{
			get
			{
				return _boldText;
			}
			set
			{
				if (_boldText != value)
				{
					_boldText = value;
					SyncStyleProperty(NSP.BoldHeaderFont);
					ReapplyTheme();
				}
			}
		}
		#endregion

		#region LineBelowHeader

		/// <summary>
		/// Indicates whether a horizontal line should appear below panel headers.
		/// </summary>
		[C1Category("Appearance")]
		[Localizable(true)]
		[DefaultValue(true)]
		[C1Description("C1SplitContainer.LineBelowHeader", "Indicates whether a horizontal line should appear below panel headers.")]
		public bool LineBelowHeader
		{
			get
			{
				return _lineBelowHeader;
			}
			set
			{
				if (_lineBelowHeader != value)
				{
					_lineBelowHeader = value;
					SyncStyleProperty(NSP.LineBelowHeader);
					ReapplyTheme();
				}
			}
		}
		#endregion

		#region HeaderLineWidth

		private int _headerLineWidth;

		/// <summary>
		/// Specifies the width of a horizontal line that appears below panel headers.
		/// </summary>
		[Localizable(true)]
		[C1Category("Layout")]
		[DefaultValue(0)]
		[C1Description("C1SplitContainer.HeaderLineWidth", "Specifies the width of a horizontal line that appears below panel headers.")]
		public int HeaderLineWidth
		{
			get
			{
				return _headerLineWidth;
			}
			set
			{
				// Clamped to the range 0 to 20. A width of 0 makes ScaleControl fall back to
				// FixedLineWidth for the line below the header. A re-theme is needed only when
				// that line is shown.
				if (value < 0)
					value = 0;
				if (value > 20)
					value = 20;
				if (_headerLineWidth != value)
				{
					_headerLineWidth = value;
					SyncStyleProperty(NSP.HeaderLineWidth);
					if (_lineBelowHeader)
						ReapplyTheme();
				}
			}
		}
		#endregion

		#region SplitterWidth

		/// <summary>
		/// Specifies the width of a splitter element.
		/// </summary>
		[Localizable(true)]
		[C1Category("Layout")]
		[DefaultValue(4)]
		[C1Description("C1SplitContainer.SplitterWidth", "Specifies the width of a splitter element.")]
		public int SplitterWidth
		{
			get
			{
				return _splitterWidth;
			}
			set
			{
				// Clamped to the range 0 to ScConst.MaxSplitterWidth. Layout runs before the
				// panels are synced, and both steps are skipped during initialization. The same
				// pattern holds for the three width and height setters below.
				if (value < 0)
					value = 0;
				if (value > ScConst.MaxSplitterWidth)
					value = ScConst.MaxSplitterWidth;
				if (_splitterWidth != value)
				{
					_splitterWidth = value;
					if (!Initializing)
					{
						UpdateLayout();
						SyncStyleProperty(NSP.SplitterWidth);
					}
				}
			}
		}
		#endregion

		#region FixedLineWidth

		/// <summary>
		/// Specifies the width of a fixed dividing line.
		/// </summary>
		[C1Category("Layout")]
		[DefaultValue(1)]
		[C1Description("C1SplitContainer.FixedLineWidth", "Specifies the width of a fixed dividing line.")]
		[Localizable(true)]
		public int FixedLineWidth
		{
			get
			{
				return _fixedLineWidth;
			}
			set
			{
				// Clamped to the range 0 to 50 pixels.
				if (value < 0)
					value = 0;
				if (value > 50)
					value = 50;
				if (_fixedLineWidth != value)
				{
					_fixedLineWidth = value;
					if (!Initializing)
					{
						UpdateLayout();
						SyncStyleProperty(NSP.FixedLineWidth);
					}
				}
			}
		}
		#endregion

		#region HeaderHeight

		/// <summary>
		/// Specifies the height of the C1SplitterPanel header.
		/// </summary>
		[C1Category("Layout")]
		[DefaultValue(21)]
		[Localizable(true)]
		[C1Description("C1SplitContainer.HeaderHeight", "Specifies the height of the C1SplitterPanel header.")]
		public int HeaderHeight
		{
			get
			{
				return _headerHeight;
			}
			set
			{
				// Clamped to the range 0 to ScConst.MaxHeaderHeight. ScaleControl later rescales
				// this field directly, without going through the clamp.
				if (value < 0)
					value = 0;
				if (value > ScConst.MaxHeaderHeight)
					value = ScConst.MaxHeaderHeight;
				if (_headerHeight != value)
				{
					_headerHeight = value;
					if (!Initializing)
					{
						UpdateLayout();
						SyncStyleProperty(NSP.HeaderHeight);
					}
				}
			}
		}
		#endregion

		#region HeaderTextOffset

		/// <summary>
		/// Specifies the offset value (in pixels) of the panel caption text.
		/// </summary>
		[C1Category("Layout")]
		[DefaultValue(6)]
		[C1Description("C1SplitContainer.HeaderTextOffset", "Specifies the offset value (in pixels) of the panel caption text.")]
		[Localizable(true)]
		public int HeaderTextOffset
		{
			get
			{
				return _textOffset;
			}
			set
			{
				if (value < 0)
					value = 0;
				// The text offset uses ScConst.MaxHeaderHeight as its upper bound as well.
				if (value > ScConst.MaxHeaderHeight)
					value = ScConst.MaxHeaderHeight;
				if (_textOffset != value)
				{
					_textOffset = value;
					if (!Initializing)
					{
						UpdateLayout();
						SyncStyleProperty(NSP.HeaderTextOffset);
					}
				}
			}
		}
		#endregion

		#region TextRenderingHint
		/// <summary>
		/// Gets or sets the rendering mode for text associated with the control.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new TextRenderingHint TextRenderingHint
		{
			// Reads and writes the base value unchanged. UpdateLayout copies this hint onto the
			// Graphics it creates for measuring.
			get
			{
				return base.TextRenderingHint;
			}
			set
			{
				base.TextRenderingHint = value;
			}
		}

		#endregion
		#endregion

		#region Overrides

		/// <summary>
		/// Gets the default size.
		/// </summary>
		protected override Size DefaultSize
		{
			get
			{
				// Size used when the control is created without explicit bounds.
				return new Size(300, 200);
			}
		}

		/// <exclude/>
		/// <remarks>
		/// <c>ShowAboutBox</c> methods are designer support routines
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ShowAboutBox()
		{
			C1.Util.Licensing.ProviderInfo.ShowAboutBox(this);
		}

		/// <summary>
		/// Called only from the constructor, while _inInit is raised, so the assignments below
		/// trigger no forwarding.
		/// </summary>
		private void InitInnerProperties()
		{
			_ttipClose = ScConst.CloseButton_DefaultToolTip;
			_ttipExpand = ScConst.Collapsed_DefaultToolTip;
			_ttipCollapse = ScConst.Expanded_DefaultToolTip;

			// Tooltips start enabled.
			ShowToolTips = true;

			// The tooltip starts with no gradient, a gray border and the control's font.
			// ToolTipGradient, ToolTipBorderColor and ToolTipFont with null are set to these same
			// values again when InnerThemeChanged applies a preset.
			C1SuperTooltipBase defaults = InnerTooltip;
			defaults.BackgroundGradient = ToolTipGradient.None;
			defaults.BorderColor = Color.Gray;
			defaults.Font = Font;
		}
		#endregion

		#region HideProperties

		/// <exclude/>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DefaultValue(false)]
		new public bool TabStop
		{
			// Always reports false and ignores assignment, so the container itself never joins the
			// tab order.
			get { return false; }
			set { }
		}

		// Controls

		/// <exclude/>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		new public Control.ControlCollection Controls
		{
			// Returns base.Controls unchanged. The Hidden attribute keeps the designer from
			// writing child controls out directly; panels are serialized through Panels instead.
			get { return base.Controls; }
		}

		// AllowDrop

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool AllowDrop
		{
			// The setters of AllowDrop, BackgroundImage, BackgroundImageLayout and BorderStyle
			// discard the value, so each keeps whatever the base or the constructor set.
			get { return base.AllowDrop; }
			set { }
		}

		// BackgroundImage

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Image BackgroundImage
		{
			get { return base.BackgroundImage; }
			set { }
		}

		// BackgroundImageLayout

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override ImageLayout BackgroundImageLayout
		{
			get { return base.BackgroundImageLayout; }
			set { }
		}

		// BorderStyle

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override BorderStyle BorderStyle
		{
			get { return base.BorderStyle; }
			set { }
		}

		// Padding

		/// <exclude/>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Localizable(false)]
		new public Padding Padding
		{
			get { return base.Padding; }
			// Assignments are dropped; the padding stays at the Padding.Empty set in the
			// constructor.
			set { }
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override System.Windows.Forms.ScrollBars ScrollBars
		{
			get
			{
				return base.ScrollBars;
			}
			// Assignments are ignored; the constructor fixes ScrollBars at None through base.
			set
			{
			}
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override System.Drawing.Point ScrollPosition
		{
			get
			{
				return base.ScrollPosition;
			}
			set
			{
				base.ScrollPosition = value;
			}
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override System.Drawing.Size ScrollSize
		{
			get
			{
				return base.ScrollSize;
			}
			set
			{
				// The value reaches the base only once the window handle exists; assignments made
				// earlier are dropped.
				if (IsHandleCreated)
					base.ScrollSize = value;
			}
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override bool ScrollTrack
		{
			get
			{
				return base.ScrollTrack;
			}
			set
			{
				base.ScrollTrack = value;
			}
		}

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event EventHandler TabStopChanged;

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event EventHandler PaddingChanged;

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event EventHandler BackgroundImageChanged;

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event EventHandler BackgroundImageLayoutChanged;

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event ControlEventHandler ControlAdded;

		/// <exclude/>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public event ControlEventHandler ControlRemoved;

		#endregion

		#region Behavior Events

		/// <exclude/>
		protected override void OnBackColorChanged(EventArgs e)
		{
			// A translucent back color turns the Opaque style off, so background painting is no
			// longer skipped. The style switch happens before the base raises BackColorChanged.
			if (BackColor.A < 255)
				SetStyle(ControlStyles.Opaque, false);
			base.OnBackColorChanged(e);

			// Passes the new back color to the panels, then re-themes.
			SyncStyleProperty(NSP.BackColor);
			ReapplyTheme();
		}

		/// <exclude/>
		protected override void OnForeColorChanged(EventArgs e)
		{
			base.OnForeColorChanged(e);
			// The normal close glyph falls back to ForeColor when HeaderForeColor is Empty, so the
			// glyph is rebuilt.
			ReleaseCloseGlyphs();
			
			SyncStyleProperty(NSP.ForeColor);
			ReapplyTheme();
		}

		/// <exclude/>
		protected override void OnEnabledChanged(EventArgs e)
		{
			// The surface gets the new state before the base raises EnabledChanged, so handlers
			// already see it updated.
			Surface.Enabled = Enabled;
			base.OnEnabledChanged(e);
		}

		/// <exclude/>
		protected override void OnVisibleChanged(EventArgs e)
		{
			base.OnVisibleChanged(e);

			// Marks the surface dirty when the control becomes visible, so the next layout or
			// paint uses fresh state.
			if (Visible)
				Surface.SetDirty();
		}

		/// <exclude/>
		protected override void OnPaint(PaintEventArgs e)
		{
			// Nothing is drawn while initializing or disposing.
			if (_inInit)
				return;

			base.OnPaint(e);

			// After the base has painted, the loop looks at each visible panel. A panel with a
			// back color whose alpha is below 255, or with a background image that has flag bit 2
			// set and is laid out as Tile, ends the method early.
			foreach (C1SplitterPanel p in _pc)
			{
				if (!p.Visible)
					continue;
				if (p.BackColor.A < 255)
					return;
				Image image = p.BackgroundImage;
				if (image != null && (image.Flags & 2) != 0)
				{
					if (p.BackgroundImageLayout == ImageLayout.Tile)
						return;
				}
			}
			// When no such panel is found, ValidateRect with a null rectangle removes the whole
			// client area from the window's update region.
			NativeMethods.ValidateRect(Handle, IntPtr.Zero);
		}

		/// <exclude/>
		protected override void OnFontChanged(EventArgs e)
		{
			base.OnFontChanged(e);

			// not use default font
			if (!_hasCustomTooltip)
				InnerTooltip.Font = Font;

			// Passes the font change to the panels, then re-themes.
			SyncStyleProperty(NSP.Font);
			ReapplyTheme();
		}

		/// <exclude/>
		protected override void OnResize(EventArgs e)
		{
			base.OnResize(e);
			int w = Width;
			int h = Height;
			// Sizes of zero or less are ignored, so the surface's parent never gets an empty size.
			// That parent is resized even during initialization; only the layout pass waits.
			if (w > 0 && h > 0)
			{
				Surface.Parent.SetSize(w, h);
				if (!Initializing)
					UpdateLayout();
			}
		}

		/// <exclude/>
		protected override void ScaleControl(SizeF factor, BoundsSpecified specified)
		{

			base.ScaleControl(factor, specified);

			// Both factors are averaged into one scale: 1.5 with 1.5 gives 1.5, and 1.25 with 1.5
			// gives 1.375. A scale within 0.0001 of 1 skips all rescaling.
			float scale = (factor.Width + factor.Height) * 0.5f;

			// check for "almost" 1.0 value
			if (scale >= 0.9999f && scale <= 1.0001f)
				return;

			// Panel sizes and minimums are scaled. Border and splitter widths are then written to
			// their fields directly, bypassing the clamping and forwarding in their setters.
			foreach (C1SplitterPanel p in _pc)
			{
				p.Width = ScUtil.Scale(p.WidthInt, scale);
				p.Height = ScUtil.Scale(p.HeightInt, scale);
				p.MinWidth = ScUtil.Scale(p.MinWidth, scale);
				p.MinHeight = ScUtil.Scale(p.MinHeight, scale);
			}

			_borderWidth = ScUtil.Scale(_borderWidth, scale);
			_splitterWidth = ScUtil.Scale(_splitterWidth, scale);

			// The header line keeps its unscaled width. With HeaderHeight 21, LineBelowHeader on
			// and HeaderLineWidth 0, the line width falls back to FixedLineWidth 1. The remaining
			// 20 pixels are scaled, then the 1 is added back.
			int lineWidth = HeaderLineWidth;
			if (lineWidth == 0)
				lineWidth = FixedLineWidth;
			int h = _headerHeight;
			if (_lineBelowHeader)
				h -= (lineWidth);

			h = ScUtil.Scale(h, scale);
			if (_lineBelowHeader)
				h+= lineWidth;

			_headerHeight = h;
			// The layout pass runs unless initialization is still in progress.
			if (!Initializing)
				UpdateLayout();
		}

		/// <exclude/>
		protected override void OnRightToLeftChanged(EventArgs e)
		{
			base.OnRightToLeftChanged(e);
			// Reruns layout when the reading direction changes, unless initialization is still in
			// progress.
			if (!Initializing )
				UpdateLayout();
		}

		/// <exclude/>
		protected override void OnParentChanged(EventArgs e)
		{
			base.OnParentChanged(e);
			// When the control is placed under a new parent, it re-reads the ambient style and
			// adopts it under the same conditions as OnAmbientChangedVisualStyle.
			if (Initializing || !UseParentVisualStyle)
				return;
			VisualStyle value = _visualStyleProvider.GetValue();
			if (value != VisualStyle.Custom && DesignerInitialized)
				InnerVisualStyle = value;


		}
		#endregion

		#region Image Glyph

		internal Image CloseButtonNormal
		{
			get
			{
				// Built on first read from ScTheme.CloseButton through Replace2Colors, with Silver
				// and the header color (ForeColor when HeaderForeColor is Empty). It stays cached
				// until ReleaseCloseGlyphs.
				if (_closeImageNormal == null)
				{
					Color color = HeaderForeColor;
					if (color.IsEmpty)
						color = ForeColor;
					_closeImageNormal = ScUtil.Replace2Colors(ScTheme.CloseButton, Color.Silver, color);
				}
				return _closeImageNormal;
			}
		}

		internal Image CloseButtonHot
		{
			get
			{
				// The hot and pressed images use fixed color pairs and depend on no property. They
				// are released together with the normal image all the same.
				if (_closeImageHot == null)
					_closeImageHot = ScUtil.Replace2Colors(ScTheme.CloseButton, Color.Pink, Color.Crimson);

				return _closeImageHot;
			}
		}

		internal Image CloseButtonPressed
		{
			get
			{
				if (_closeImagePressed == null)
					_closeImagePressed = ScUtil.Replace2Colors(ScTheme.CloseButton, Color.Salmon, Color.White);

				return _closeImagePressed;
			}
		}

		/// <summary>
		/// Disposes and nulls each cached close image; the getters rebuild them on their next read.
		/// </summary>
		private void ReleaseCloseGlyphs()
		{
			if (_closeImageNormal != null)
			{
				_closeImageNormal.Dispose();
				_closeImageNormal = null;
			}
			if (_closeImageHot != null)
			{
				_closeImageHot.Dispose();
				_closeImageHot = null;
			}
			if (_closeImagePressed != null)
			{
				_closeImagePressed.Dispose();
				_closeImagePressed = null;
			}
		}
		#endregion

		#region Arrows glyph
		private Image VCollapseSet
		{
			get
			{
				// Picks the large or small vertical image according to EnlargeCollapsingHandle. It
				// passes FixedLineColor and the cue color to Replace2Colors; when the cue is
				// Empty, both colors passed are the same.
				if (_collapseArrows == null)
				{
					Color color = CollapsingCueColor;
					if (color.IsEmpty)
						color = FixedLineColor;
					_collapseArrows = ScUtil.Replace2Colors(_enlargeExpander ? ScTheme.VCollapseLarge : ScTheme.VCollapseSmall, this.FixedLineColor, color);
				}
				return _collapseArrows;
			}
		}

		private Image HCollapseSet
		{
			get
			{
				// Same as VCollapseSet, but built from the horizontal large or small images.
				if (_collapseArrows2 == null)
				{
					Color color = CollapsingCueColor;
					if (color.IsEmpty)
						color = FixedLineColor;
					_collapseArrows2 = ScUtil.Replace2Colors(_enlargeExpander ? ScTheme.HCollapseLarge : ScTheme.HCollapseSmall, this.FixedLineColor, color);
				}
				return _collapseArrows2;
			}
		}

		internal Image LeftCollapsed
		{
			get
			{
				// Left and right glyphs are cut from VCollapseSet with ExtractImageH and a count
				// of 4. The indexes are 0 for left collapsed, 1 for left expanded, 2 for right
				// expanded and 3 for right collapsed.
				if (_arrowLeftCollapsed == null)
					_arrowLeftCollapsed = ScUtil.ExtractImageH(VCollapseSet, 0, 4);
				return _arrowLeftCollapsed;
			}
		}

		internal Image LeftExpanded
		{
			get
			{
				if (_arrowLeftExpanded == null)
					_arrowLeftExpanded = ScUtil.ExtractImageH(VCollapseSet, 1, 4);
				return _arrowLeftExpanded;
			}
		}

		internal Image RightCollapsed
		{
			get
			{
				if (_arrowRightCollapsed == null)
					_arrowRightCollapsed = ScUtil.ExtractImageH(VCollapseSet, 3, 4);
				return _arrowRightCollapsed;
			}
		}

		internal Image RightExpanded
		{
			get
			{
				if (_arrowRightExpanded == null)
					_arrowRightExpanded = ScUtil.ExtractImageH(VCollapseSet, 2, 4);
				return _arrowRightExpanded;
			}

		}

		internal Image TopCollapsed
		{
			get
			{
				// Top and bottom glyphs are cut from HCollapseSet with ExtractImageV, using the
				// same order: 0 for top collapsed, 1 for top expanded, 2 for bottom expanded and 3
				// for bottom collapsed.
				if (_arrowTopCollapsed == null)
					_arrowTopCollapsed = ScUtil.ExtractImageV(HCollapseSet, 0, 4);
				return _arrowTopCollapsed;
			}
		}

		internal Image TopExpanded
		{
			get
			{
				if (_arrowTopExpanded == null)
					_arrowTopExpanded = ScUtil.ExtractImageV(HCollapseSet, 1, 4);
				return _arrowTopExpanded;
			}
		}

		internal Image BottomCollapsed
		{
			get
			{
				if (_arrowBottomCollapsed == null)
					_arrowBottomCollapsed = ScUtil.ExtractImageV(HCollapseSet, 3, 4);
				return _arrowBottomCollapsed;
			}
		}

		internal Image BottomExpanded
		{
			get
			{
				if (_arrowBottomExpanded == null)
					_arrowBottomExpanded = ScUtil.ExtractImageV(HCollapseSet, 2, 4);
				return _arrowBottomExpanded;
			}
		}

		/// <summary>
		/// Drops both strips and all eight glyphs. The glyphs must go as well, because they were
		/// cut from the old strips.
		/// </summary>
		private void ReleaseArrows()
		{
			ReleaseCollapseArrows();
			ReleaseCollapseGlyphs();
		}

		private void ReleaseCollapseArrows()
		{
			if (_collapseArrows != null)
			{
				_collapseArrows.Dispose();
				_collapseArrows = null;
			}
			if (_collapseArrows2 != null)
			{
				_collapseArrows2.Dispose();
				_collapseArrows2 = null;
			}
		}

		private void ReleaseCollapseGlyphs()
		{
			// release glyphs
			if (_arrowLeftCollapsed != null)
			{
				_arrowLeftCollapsed.Dispose();
				_arrowLeftCollapsed = null;
			}
			if (_arrowLeftExpanded != null)
			{
				_arrowLeftExpanded.Dispose();
				_arrowLeftExpanded = null;
			}
			if (_arrowRightCollapsed != null)
			{
				_arrowRightCollapsed.Dispose();
				_arrowRightCollapsed = null;
			}
			if (_arrowRightExpanded != null)
			{
				_arrowRightExpanded.Dispose();
				_arrowRightExpanded = null;
			}
			if (_arrowTopCollapsed != null)
			{
				_arrowTopCollapsed.Dispose();
				_arrowTopCollapsed = null;
			}
			if (_arrowTopExpanded != null)
			{
				_arrowTopExpanded.Dispose();
				_arrowTopExpanded = null;
			}
			if (_arrowBottomCollapsed != null)
			{
				_arrowBottomCollapsed.Dispose();
				_arrowBottomCollapsed = null;
			}
			if (_arrowBottomExpanded != null)
			{
				_arrowBottomExpanded.Dispose();
				_arrowBottomExpanded = null;
			}
		}
		#endregion

		#region Private

		/// <summary>
		/// Read-only view of _inInit, which setters check before layout and forwarding.
		/// </summary>
		internal bool Initializing
		{
			get
			{
				return _inInit;
			}
		}

		internal bool InDesignMode
		{
			get
			{
				return DesignMode;
			}
		}

		internal XViewSurface Surface
		{
			get
			{
				return _mainSurface;
			}
		}

		/// <summary>
		/// True only for RightToLeft.Yes.
		/// </summary>
		internal bool Rtl
		{
			get
			{
				return RightToLeft == RightToLeft.Yes;
			}
		}

		/// <summary>
		/// Marks the surface dirty, sizes it to the client area, then lays it out with a temporary
		/// Graphics carrying the control's smoothing and text-rendering settings. The Graphics is
		/// disposed once Layout returns. Callers check Initializing before calling this.
		/// </summary>
		internal void UpdateLayout()
		{
			Surface.SetDirty();
			Surface.Size = ClientSize;
			
			using (Graphics g = CreateGraphics())
			{
				g.SmoothingMode = SmoothingMode;
				g.TextRenderingHint = TextRenderingHint;
				Surface.Layout(g);
			}
		}

		/// <summary>
		/// Applies the theme.
		/// </summary>
		internal void ReapplyTheme()
		{
			// Does nothing during initialization or disposal; otherwise the surface re-applies the
			// theme.
			if (_inInit)
				return;

			this.Surface.ApplyTheme();
		}

		/// <summary>
		/// True at run time, when no designer host is found, or when the designer is not an
		/// ISplitContainerDesigner. Otherwise it reports that designer's Initialized flag.
		/// </summary>
		bool DesignerInitialized
		{
			get
			{
				ISite site = Site;
				if (site != null && site.DesignMode)
				{
					// Find designer host
					IDesignerHost host = site.GetService(typeof(IDesignerHost)) as IDesignerHost;
					if (host != null)
					{
						ISplitContainerDesigner designer = host.GetDesigner(this) as ISplitContainerDesigner;

						return (designer != null) ? designer.Initialized : true;
					}
				}
				return true;
			}
		}

		internal void SyncStyleProperty(NSP nsp)
		{
			// Stays silent during initialization or when nested updating is off. Otherwise each
			// panel receives the name of the changed property.
			if (Initializing || !_updateNestedSC)
				return;
			foreach (C1SplitterPanel panel in _pc)
				panel.SyncStyleProperty(nsp);
		}

		#endregion

		#region Events

		#region SplitterMoving

		/// <summary>
		/// Occurs when the splitter control is in the process of moving.
		/// </summary>
		[C1Description("C1SplitContainer.SplitterMoving", "Occurs when the splitter control is in the process of moving.")]
		public event SplitterCancelEventHandler SplitterMoving;

		#endregion

		#region SplitterMoved

		/// <summary>
		/// Occurs when the splitter control is moved.
		/// </summary>
		[C1Description("C1SplitContainer.SplitterMoved", "Occurs when the splitter control is moved.")]
		public event SplitterEventHandler SplitterMoved;
		#endregion

		#region OnSplitterMoving

		/// <summary>
		/// Raises the <see cref="SplitterMoving"/> event.
		/// </summary>
		protected internal virtual void OnSplitterMoving(SplitterCancelEventArgs e)
		{
			// Handlers receive the args object and may set its Cancel flag, which the caller can
			// read after this method returns.
			if (SplitterMoving != null)
				SplitterMoving(this, e);
		}
		#endregion

		#region OnSplitterMoved

		/// <summary>
		/// Raises the <see cref="SplitterMoved"/> event.
		/// </summary>
		protected internal virtual void OnSplitterMoved(SplitterEventArgs e)
		{
			if (SplitterMoved != null)
				SplitterMoved(this, e);
		}
		#endregion

		#endregion

		#region IC1ThemeKeyStyleAccess Members

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ThemeChanged(object newTheme)
		{
			// A null theme falls back to the Office2010Blue preset path, without the BeginUpdate
			// and EndUpdate bracket.
			if (null == newTheme)
			{
				InnerThemeChanged(VisualStyle.Office2010Blue);
				return;
			}

			// BeginUpdate and EndUpdate bracket the many property assignments made below.
			BeginUpdate();

			C1ThemeProxy theme = new C1ThemeProxy(newTheme);
			// A theme that names a preset under its VisualStyle key gets that preset. Otherwise
			// the individual keys are read.
			VisualStyle vs = theme.GetEnum("C1SplitContainer\\VisualStyle", VisualStyle.Custom);
			if (vs != VisualStyle.Custom)
				InnerThemeChanged(vs);
			else
				InnerThemeChanged(theme);

			EndUpdate();
		}

		/// <summary>
		/// Restores the layout, header and tooltip settings to fixed values; the layout ones match
		/// the field initializers. The preset is assigned last, so its values win. Because
		/// VisualStyle is assigned, the control also stops following its parent.
		/// </summary>
		private void InnerThemeChanged(VisualStyle visStyle)
		{
			ResetFont();
			ResetSplitterMovingColor();
			SplitterMovingOpacity = 0.5;
			SplitterWidth = 4;
			UseSizingCursor = true;

			EnlargeCollapsingHandle = false;

			HeaderHeight = 21;
			BoldHeaderFont = true;
			HeaderTextOffset = 6;
			LineBelowHeader = true;
			HeaderLineWidth = 0;

			FixedLineWidth = 1;

			ResetBorderColor();
			ToolTipBackColor = SystemColors.Info;
			ToolTipForeColor = SystemColors.InfoText;
			ToolTipFont = null;
			ToolTipBorder = true;
			ToolTipBorderColor = Color.Gray;
			ToolTipShadow = true;
			ToolTipRoundedCorners = false;
			ToolTipUseFading = true;

			this.VisualStyle = visStyle;
		}

		private void InnerThemeChanged(C1ThemeProxy theme)
		{
			string test;
			Color c;

			const string commonSect = ThemeKeyPrefix + "Common\\";
			const string splitSect = ThemeKeyPrefix + "Splitter\\";
			const string expandSect = ThemeKeyPrefix + "CollapsingArea\\";
			const string headerSect = ThemeKeyPrefix + "PanelHeader\\";
			const string tooltipSect = ThemeKeyPrefix + "Tooltip\\";
			const string miscSect = ThemeKeyPrefix + "Miscellaneous\\";

			// Starts from the System preset, then overrides it key by key. If the current style
			// already identifies as System, the assignment changes nothing.
			InnerVisualStyle = VisualStyle.System;

				// first look for common colors
				c = theme.GetColor(commonSect + "BackColor", Color.Empty);
				// Back and fore colors change only when the theme defines them; missing keys leave
				// them as they are. The colors further down are reset instead.
				if (!c.IsEmpty)
					BackColor = c;
				c = theme.GetColor(commonSect + "ForeColor", Color.Empty);
				if (!c.IsEmpty)
					ForeColor = c;

				// A theme font replaces the control font; without one, the font is reset.
				test = commonSect + "Font";
				if (theme.HasValue(test))
					Font = theme.GetFont(test);
				else
					ResetFont();

				// splitter
				c = theme.GetColor(splitSect + "SplitterColor", Color.Empty);
				// Each optional color uses the theme's value when present and otherwise calls the
				// property's Reset method.
				if (!c.IsEmpty)
					SplitterColor = c;
				else
					ResetSplitterColor();
				c = theme.GetColor(splitSect + "SplitterMovingColor", Color.Empty);
				if (!c.IsEmpty)
					SplitterMovingColor = c;
				else
					ResetSplitterMovingColor();
				// Numeric and boolean keys pass their own fallbacks, such as 0.5 for opacity and 4
				// for splitter width. The setters still clamp whatever the theme supplies.
				SplitterMovingOpacity = theme.GetDouble(splitSect + "SplitterMovingOpacity", 0.5);
				SplitterWidth = theme.GetInt(splitSect + "SplitterWidth", 4);
				UseSizingCursor = theme.GetBool(splitSect + "UseSizingCursor", true);

				//  expander area
				c = theme.GetColor(expandSect + "CollapsingAreaColor", Color.Empty);
				if (!c.IsEmpty)
					CollapsingAreaColor = c;
				else
					ResetCollapsingAreaColor();
				c = theme.GetColor(expandSect + "CollapsingCueColor", Color.Empty);
				if (!c.IsEmpty)
					CollapsingCueColor = c;
				else
					ResetCollapsingCueColor();
				EnlargeCollapsingHandle = theme.GetBool(expandSect + "EnlargeCollapsingHandle", false);

				// panel header
				HeaderHeight = theme.GetInt(headerSect + "HeaderHeight", 21);
				BoldHeaderFont = theme.GetBool(headerSect + "BoldHeaderFont", true);
				HeaderTextOffset = theme.GetInt(headerSect + "HeaderTextOffset", 6);
				c = theme.GetColor(headerSect + "HeaderBackColor", Color.Empty);
				if (!c.IsEmpty)
					HeaderBackColor = c;
				else
					ResetHeaderBackColor();
				c = theme.GetColor(headerSect + "HeaderForeColor", Color.Empty);
				if (!c.IsEmpty)
					HeaderForeColor = c;
				else
					ResetHeaderForeColor();
				LineBelowHeader = theme.GetBool(headerSect + "LineBelowHeader", true);
				HeaderLineWidth = theme.GetInt(headerSect + "HeaderLineWidth", 0);

				// tooltips
				ToolTipGradient = theme.GetEnum<ToolTipGradient>(tooltipSect + "Gradient", ToolTipGradient.None);
				// Only a solid theme brush yields a back color. Any other brush type, or a missing
				// key, leaves SystemColors.Info.
				ThemeSolidBrush ts = ThemeBrushHelper.CreateThemeBrush(theme, tooltipSect + "Background") as ThemeSolidBrush;
				ToolTipBackColor = ts != null ? ts.Color : SystemColors.Info;
				c = theme.GetColor(tooltipSect + "TextColor", Color.Empty);
				ToolTipForeColor = !c.IsEmpty ? c : SystemColors.InfoText;

				// A theme font becomes the explicit tooltip font; without one, null hands the
				// tooltip back to the control font.
				test = tooltipSect + "Font";
				if (theme.HasValue(test))
					ToolTipFont = theme.GetFont(test);
				else
					ToolTipFont = null;
				ToolTipBorder = theme.GetBool(tooltipSect + "HasBorder", true);
				c = theme.GetColor(tooltipSect + "BorderColor", Color.Empty);
				ToolTipBorderColor = !c.IsEmpty ? c : Color.Gray;
				ToolTipShadow = theme.GetBool(tooltipSect + "HasShadow", true);
				ToolTipRoundedCorners = theme.GetBool(tooltipSect + "RoundedCorners", true);
				ToolTipUseFading = theme.GetBool(tooltipSect + "UseFading", true);

				// miscellaneous
				c = theme.GetColor(miscSect + "FixedLineColor", Color.Empty);
				if (!c.IsEmpty)
					FixedLineColor = c;
				else
					ResetFixedLineColor();
				FixedLineWidth = theme.GetInt(miscSect + "FixedLineWidth", 1);
				c = theme.GetColor(miscSect + "BorderColor", Color.Empty);
				if (!c.IsEmpty)
					BorderColor = c;
				else
					ResetBorderColor();
		}
		#endregion
	}
}
