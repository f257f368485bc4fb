using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Imaging;
using System.Reflection;
using System.Windows.Forms;
using C1.Win.C1SplitContainer.Localization;
using C1.Framework;

namespace C1.Win.C1SplitContainer
{
    #region C1SplitterPanel

	[ToolboxItem(false)]
	[Designer("C1.Win.C1SplitContainer.Design.SplitterPanelDesigner, C1.Win.C1SplitContainer.4.Design")]
	public class C1SplitterPanel : ScrollableControl
	{
		//---------------------------------------------------------------------

		#region ** fields
		private XPanelHost panelHost;
		private C1SplitContainer splitContainer;

		private BorderStyle borderStyle;
		private int borderWidth;
		private Color borderColor = Color.Empty;

		private PanelDockStyle dock;
		/// <summary>
		/// Percentage of the remaining area, kept within 0..100.
		/// </summary>
		private double sizeRatio = 50;
		private bool keepRelativeSize = true;
		private bool resizable = true;
		/// <summary>
		/// Stored fixed pixel sizes. They are used directly when relative sizing is off or no full
		/// size is known yet.
		/// </summary>
		private int height = 100, width = 200;
		private int minHeight = 40, minWidth = 40;
		private bool showCloseButton;
		private bool collapsible;
		private string collapsedToolTip = String.Empty;
		private string collapsingToolTip = String.Empty;
		private string closeButtonToolTip = String.Empty;
		private bool resizeWhileDragging = false;

		private Color headerBackColor = Color.Empty;
		private Color headerForeColor = Color.Empty;
		private PanelTextAlign headerTextAlign;
		private Color headerLineColor = Color.Empty;

		// utility
		private int _freeSpace;
		private int _sizeDelta;
		/// <summary>
		/// Zero or less means no layout has supplied a full size yet. The ratio and pixel sizes are
		/// then not converted into each other.
		/// </summary>
		private int _lastFullSize;
		private int _innerSize;
		/// <summary>
		/// Set while SizeRatio and Height/Width update each other, to stop them calling back and
		/// forth.
		/// </summary>
		private bool _inSetSize;
		private bool _hasCaption;

		// delegates
		private static readonly MethodInfo shouldSerializeBackColorDelegate = typeof(Control).GetMethod("ShouldSerializeBackColor", BindingFlags.Instance | BindingFlags.NonPublic);
		private static readonly MethodInfo shouldSerializeForeColorDelegate = typeof(Control).GetMethod("ShouldSerializeForeColor", BindingFlags.Instance | BindingFlags.NonPublic);
		private static readonly MethodInfo shouldSerializeFontDelegate = typeof(Control).GetMethod("ShouldSerializeFont", BindingFlags.Instance | BindingFlags.NonPublic);

		#endregion end of ** fields

		//---------------------------------------------------------------------

		#region ** ctor

		public C1SplitterPanel()
		{
			panelHost = new XPanelHost(this);

			// The panel does not take focus itself. TabStop is fixed to false as well.
			SetStyle(ControlStyles.Selectable, false);
			SetStyle(ControlStyles.SupportsTransparentBackColor, true);
			this.Padding = this.DefaultPadding;

			base.Text = String.Empty;
			base.TabStop = false;
		}

		#endregion ** ctor

		//---------------------------------------------------------------------

		#region ** overrides

		/// <summary>
		/// Releases the unmanaged resources used by the C1SplitterPanel and its child controls
		/// and optionally releases the managed resources.
		/// </summary>
		/// <param name="disposing">true to release both managed and unmanaged resources; false
		/// to release only unmanaged resources.</param>
		protected override void Dispose(bool disposing)
		{
			// Removes the panel from the owner's collection so the collection does not keep a
			// disposed panel. The owner reference is cleared afterwards, so Initializing reports
			// true and later setters skip layout.
			if (disposing && splitContainer != null)
			{
				PanelCollection col = splitContainer.Panels;
				if (col != null && col.Count > 0)
					col.Remove(this);
				splitContainer = null;
			}
			base.Dispose(disposing);
		}

		#endregion ** overrides

		//---------------------------------------------------------------------

		#region ** public

		/// <summary>
		/// Gets panel's owner splitcontainer.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public C1SplitContainer SplitContainer
		{
			get { return splitContainer; }
		}

		#region Appearance

		/// <summary>
		/// Gets or sets the border style of the panel.
		/// </summary>
		[Browsable(false),
		EditorBrowsable(EditorBrowsableState.Never),
		DefaultValue(BorderStyle.None)]
		public BorderStyle BorderStyle
		{
			get { return borderStyle; }
			set
			{
				if (borderStyle != value)
				{
					borderStyle = value;
					// Reapplies the window styles so CreateParams takes effect on an existing
					// handle.
					UpdateStyles();
				}
			}
		}

		/// <summary>
		/// Gets or sets whether the control should redraw its surface using a secondary buffer to reduce or prevent flicker.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new bool DoubleBuffered
		{
			get { return base.DoubleBuffered; }
			set { base.DoubleBuffered = value; }
		}

		/// <summary>
		/// Specifies the border color of a C1SplitterPanel.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.BorderColor", "Specifies the border color of a C1SplitterPanel."),
		Localizable(true)]
		public Color BorderColor
		{
			get { return borderColor; }
			set
			{
				if (borderColor != value)
				{
					borderColor = value;
					// With no border width there is no border to draw, so a color change needs no
					// theme refresh.
					if (borderWidth > 0)
						ResetReLayout();
				}
			}
		}

		internal Color GetBorderColor() 
		{
			Color retVal = borderColor;
			// An empty color falls back to the container's fixed line color. Without an owner it
			// stays empty.
			if (retVal.IsEmpty && splitContainer != null) 
				retVal = splitContainer.FixedLineColor;
			return retVal;
		}

		/// <summary>
		/// Gets a value indicating whether the BorderColor should be persisted.
		/// </summary>
		/// <returns>true if color has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeBorderColor() 
		{
			return !BorderColor.IsEmpty;
		}

		/// <summary>
		/// Resets the BorderColor, so it will have default value.
		/// </summary>
		public void ResetBorderColor() 
		{ 
			BorderColor = Color.Empty;
		}

		/// <summary>
		/// Specifies the border width of a C1SplitterPanel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.BorderWidth", "Specifies the border width of a C1SplitterPanel."),
		DefaultValue(0),
		Localizable(true)]
		public int BorderWidth
		{
			get { return borderWidth; }
			set
			{
				// Clamped to 0..ScConst.MaxBorderWidth. A width change alters the content area, so
				// the layout is recomputed.
				if (value < 0)
					value = 0;
				if (value > ScConst.MaxBorderWidth)
					value = ScConst.MaxBorderWidth;
				if (borderWidth != value)
				{
					borderWidth = value;
					this.ReLayout();
				}
			}
		}

		/// <summary>
		/// The interior spacing of the C1SplitterPanel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.Padding", "The interior spacing of the C1SplitterPanel."),
		Localizable(true)]
		public new Padding Padding
		{
			get { return base.Padding; }
			set { base.Padding = value; }
		}

		/// <summary>
		/// Gets a value indicating whether the Padding should be persisted.
		/// </summary>
		/// <returns>true if panel's padding has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePadding() 
		{
			return Padding != DefaultPadding;
		}

		/// <summary>
		/// Resets the Padding, so it will have default value.
		/// </summary>
		public void ResetPadding()
		{
			Padding = DefaultPadding;
		}

		/// <summary>
		/// Indicates whether the Close button should appear in the panel header.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.ShowCloseButton", "Indicates whether the Close button should appear in the panel header."),
		DefaultValue(false)]
		public bool ShowCloseButton
		{
			get { return showCloseButton; }
			set
			{
				if (showCloseButton != value)
				{
					showCloseButton = value;
					this.ReLayout();
				}
			}
		}

		/// <summary>
		/// Tooltip text for the Close button.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.CloseButtonToolTip", "Tooltip text for the Close button."),
		DefaultValue(""),
		Localizable(true)]
		public string CloseButtonToolTip
		{
			get { return closeButtonToolTip; }
			set
			{
				if (value == null)
					value = string.Empty;
				closeButtonToolTip = value;
			}
		}

		/// <summary>
		/// Indicates whether the panel can be collapsed.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.Collapsible", "Indicates whether the panel can be collapsed."),
		DefaultValue(false)]
		public bool Collapsible
		{
			get { return collapsible; }
			set
			{
				if (collapsible != value)
				{
					collapsible = value;
					this.ReLayout();
				}
			}
		}

		/// <summary>
		/// Gets or sets collapsed state of a panel.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Collapsed
		{
			get { return !this.Visible; }
			set
			{
				this.Visible = !value;
			}
		}

		/// <summary>
		/// Tooltip text for the expanding handle of the panel in collapsed state.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.CollapsedToolTip", "Tooltip text for the expanding handle of the panel in collapsed state."),
		DefaultValue(""),
		Localizable(true)]
		public string CollapsedToolTip
		{
			get { return collapsedToolTip; }
			set 
			{ 
				if (value == null)
					value = String.Empty;
				collapsedToolTip = value;
			}
		}

		/// <summary>
		/// Tooltip text for the collapsing handle of the expanded panel.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.CollapsingToolTip", "Tooltip text for the collapsing handle of the expanded panel."),
		DefaultValue(""),
		Localizable(true)]
		public string CollapsingToolTip
		{
			get { return collapsingToolTip; }
			set 
			{ 
				if (value == null)
					value = String.Empty;
				collapsingToolTip = value;
			}
		}

		/// <summary>
		/// Indicates whether the panel should be resized while the user is dragging the splitter.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.ResizeWhileDragging", "Indicates whether the panel should be resized while the user is dragging the splitter."),
		DefaultValue(false),
		Localizable(true)]
		public bool ResizeWhileDragging
		{
			get { return this.resizeWhileDragging; }
			set { this.resizeWhileDragging = value; }
		}

		/// <summary>
		/// Indicates whether the panel can be resized with a splitter.
		/// </summary>
		[C1Category("Behavior"),
		C1Description("C1SplitterPanel.Resizable", "Indicates whether the panel can be resized with a splitter."),
		DefaultValue(true)]
		public bool Resizable
		{
			get { return resizable; }
			set
			{
				if (resizable != value)
				{
					resizable = value;
					this.ReLayout();
				}
			}
		}

		#endregion end of ** Appearance

		#region Layout

		/// <summary>
		/// Specifies which panel border is docked to its parent C1SplitContainer.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.Dock", "Specifies which panel border is docked to its parent C1SplitContainer."),
		DefaultValue(PanelDockStyle.Top),
		Localizable(true)]
		public PanelDockStyle Dock
		{
			get { return dock; }
			set
			{
				if (dock != value)
				{
					dock = value;
					// The change event is raised before the relayout, so handlers see the new dock
					// value with the old positions.
					this.OnDockChanged (EventArgs.Empty);
					this.ReLayout();
				}
			}
		}

		/// <summary>
		/// Specifies the size of a panel as percentage of the whole remaining area.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.SizeRatio", "Specifies the size of a panel as percentage of the whole remaining area."),
		Localizable(true),
		RefreshProperties(RefreshProperties.Repaint)]
		public double SizeRatio
		{
			get { return sizeRatio; }
			set
			{
				if (value < 0)
					value = 0;
				if (value > 100)
					value = 100;
				// The value is clamped to 0..100 and then rounded to three decimals, so 33.33333
				// is stored as 33.333. Because of the rounding, a ratio worked back from a pixel
				// size can differ slightly from the exact quotient.
				value = Math.Round(value, 3);
				if (sizeRatio != value)
				{
					sizeRatio = value;
					if (!Initializing)
					{
						if (!_inSetSize && _lastFullSize > 0)
						{
							_inSetSize = true;
							// Converts the percentage into pixels of the last known full size,
							// e.g. 25 of 600 gives 150. _inSetSize stays set while Height or Width
							// runs, so that setter does not compute a ratio back and recurse.
							int tmpSize = (int)Math.Round(value * _lastFullSize / 100);
							if (this.TopBottomDocked)
								this.Height = tmpSize;
							else
								this.Width = tmpSize;
							_inSetSize = false;
						}
						if (keepRelativeSize)
							ReLayout();
					}
				}
			}
		}

		/// <summary>
		/// Gets a value indicating whether the SizeRatio should be persisted.
		/// </summary>
		/// <returns>true if panel's SizeRatio property has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeSizeRatio()
		{
			// 50 matches the field's initial value and ResetSizeRatio.
			return (sizeRatio != 50);
		}

		/// <summary>
		/// Resets the SizeRatio, so it will have default value.
		/// </summary>
		public void ResetSizeRatio()
		{
			SizeRatio = 50;
		}

		/// <summary>
		/// Indicates whether the panel tries to keep its relative size when the owner container is resized.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.KeepRelativeSize", "Indicates whether the panel tries to keep its relative size when the owner container is resized."),
		DefaultValue(true),
		RefreshProperties(RefreshProperties.Repaint)]
		public bool KeepRelativeSize
		{
			get { return keepRelativeSize; }
			set
			{
				if (keepRelativeSize != value)
				{
					if (Initializing)
					{
						keepRelativeSize = value;
						return;
					}
					if (value)
					{
						double ratio = this.SizeRatio;
						keepRelativeSize = true;
						// -1 lies outside the 0..100 range the setter clamps to, so the next line
						// always gets past the inequality check. The current ratio is then
						// reapplied and turned into pixels against the last full size.
						sizeRatio = -1;
						this.SizeRatio = ratio;
					}
					else
					{
						if (this.TopBottomDocked)
						{
							int tmpHeight = this.HeightInt;
							keepRelativeSize = false;
							// The Height setter never stores a negative value, so -1 makes the
							// inequality check pass even when the height is unchanged. The current
							// pixel height is then stored as the fixed size.
							height = -1; // trick to change real height
							this.Height = tmpHeight;
						}
						else
						{
							int tmpWidth = this.WidthInt;
							keepRelativeSize = false;
							// The Width setter never stores a negative value, so -1 makes the
							// inequality check pass even when the width is unchanged. The current
							// pixel width is then stored as the fixed size.
							width = -1; // trick to change real width
							this.Width = tmpWidth;
						}
					}
				}
			}
		}

		/// <summary>
		/// Specifies the height of the panel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.Height", "Specifies the height of the panel."),
		RefreshProperties(RefreshProperties.Repaint),
		Localizable(true),
		Browsable(true),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public new int Height
		{
			get
			{
				// Reports the outer extent: the control height plus a border on each side, plus
				// the collapsing area when top/bottom docked and collapsible, plus the header when
				// a caption is shown. For example, 100 + 2*2 + 20 header gives 124.
				int retVal = base.Height + borderWidth * 2;
				if (splitContainer != null)
				{
					if (this.TopBottomDocked && IsCollapsible())
						retVal += splitContainer.CollapsingAreaWidth;
					if (this.HasCaption)
						retVal += splitContainer.HeaderHeight;
				}
				return retVal;
			}
			set
			{
				if (value < 0)
					value = 0;
				// The minimum is not enforced while initializing. Serialized values may arrive
				// before MinHeight, and a stored height below the default of 40 must not be
				// raised.
				if (value < minHeight && !this.Initializing)
					value = minHeight;
				if (height != value)
				{
					height = value;
					if (!this.Initializing && TopBottomDocked)
					{
						if (!_inSetSize && _lastFullSize > 0)
						{
							_inSetSize = true;
							// Keeps the ratio in step with a pixel height, e.g. 150 of 600 gives
							// 25. This is skipped when the change came from SizeRatio itself, or
							// before any full size is known.
							this.SizeRatio = value * 100.0 / _lastFullSize;
							_inSetSize = false;
						}
						// In relative mode the ratio set above drives the layout, so an explicit
						// relayout is needed only for a fixed pixel size.
						if (!keepRelativeSize)
							this.ReLayout();
					}
				}
			}
		}

		/// <summary>
		/// Gets a value indicating whether the Height should be persisted.
		/// </summary>
		/// <returns>true if panel's height has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeight()
		{
			// When the panel is top/bottom docked, the height is always written, even at the
			// default value, because it is the sizing axis.
			return (height != 100 || this.TopBottomDocked);
		}

		/// <summary>
		/// Resets the Height, so it will have default value.
		/// </summary>
		public void ResetHeight()
		{
			Height = 100;
		}

		internal int HeightInt
		{
			get
			{
				if (this.TopBottomDocked)
				{
					// With relative sizing and a known full size, the real height of the host is
					// returned instead of the stored one, because the ratio decides the size.
					if (!keepRelativeSize || _lastFullSize <= 0)
						return height;
					else
						return this.PanelHost.Height;
				}
				return height;
			}
		}

		/// <summary>
		/// Specifies the width of the panel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.Width", "Specifies the width of the panel."),
		RefreshProperties(RefreshProperties.Repaint),
		Localizable(true),
		Browsable(true),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public new int Width
		{
			get
			{
				// Reports the control width plus a border on each side, plus the collapsing area
				// when left/right docked and collapsible. No header is added on this axis.
				int retVal = base.Width + borderWidth * 2;
				if (splitContainer != null && LeftRightDocked && IsCollapsible())
					retVal += splitContainer.CollapsingAreaWidth;
				return retVal;
			}
			set
			{
				if (value < 0)
					value = 0;
				// The minimum is not enforced while initializing. Serialized values may arrive
				// before MinWidth, and a stored width below the default of 40 must not be raised.
				if (value < minWidth && !this.Initializing)
					value = minWidth;
				if (width != value)
				{
					width = value;
					if (!this.Initializing && LeftRightDocked)
					{
						if (!_inSetSize && _lastFullSize > 0)
						{
							_inSetSize = true;
							// Keeps the ratio in step with a pixel width, e.g. 150 of 600 gives
							// 25. This is skipped when the change came from SizeRatio itself, or
							// before any full size is known.
							this.SizeRatio = value * 100.0 / _lastFullSize;
							_inSetSize = false;
						}
						if (!keepRelativeSize)
							this.ReLayout();
					}
				}
			}
		}

		/// <summary>
		/// Gets a value indicating whether the Width should be persisted.
		/// </summary>
		/// <returns>true if panel's width has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeWidth()
		{
			// When the panel is left/right docked, the width is always written, even at the
			// default value, because it is the sizing axis.
			return (width != 200 || this.LeftRightDocked);
		}

		/// <summary>
		/// Resets the Width, so it will have default value.
		/// </summary>
		public void ResetWidth()
		{
			Width = 200;
		}

		internal int WidthInt
		{
			get
			{
				if (LeftRightDocked)
				{
					// With relative sizing and a known full size, the real width of the host is
					// returned instead of the stored one, because the ratio decides the size.
					if (!keepRelativeSize || _lastFullSize <= 0)
						return width;
					else
						return this.PanelHost.Width;
				}
				return width;
			}
		}

		/// <summary>
		/// Specifies the minimum height of the panel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.MinHeight", "Specifies the minimum height of the panel."),
        RefreshProperties(RefreshProperties.Repaint),
        Localizable(true),
		DefaultValue(40)]
		public int MinHeight
		{
			get { return minHeight; }
			set
			{
				// Negative minimums are stored as 0.
				minHeight = Math.Max(0, value);
				if (HeightInt < minHeight)
				{
					// If the height is governed by the ratio, writing Height would move SizeRatio.
					// Instead the layout is recomputed and the container applies the new minimum.
					if (!keepRelativeSize || this.LeftRightDocked)
						this.Height = minHeight;
					else
						this.ReLayout();
				}
			}
		}

		/// <summary>
		/// Specifies the minimum width of the panel.
		/// </summary>
		[C1Category("Layout"),
		C1Description("C1SplitterPanel.MinWidth", "Specifies the minimum width of the panel."),
        RefreshProperties(RefreshProperties.Repaint),
        Localizable(true),
		DefaultValue(40)]
		public int MinWidth
		{
			get { return minWidth; }
			set
			{
				minWidth = Math.Max(0, value);
				if (WidthInt < minWidth)
				{
					// If the width is governed by the ratio, writing Width would move SizeRatio.
					// Instead the layout is recomputed and the container applies the new minimum.
					if (!keepRelativeSize || this.TopBottomDocked)
						this.Width = minWidth;
					else
						this.ReLayout();
				}
			}
		}

		#endregion end of ** Layout

        #region Content

        /// <summary>
        /// Specifies the panel caption.
        /// </summary>
        [C1Category("Appearance"),
        Browsable(true),
        Bindable(true),
        Localizable(true),
        C1Description("C1SplitterPanel.Text", "Specifies the panel caption."),
        DefaultValue("")]
        public override string Text
        {
            get { return base.Text; }
            set
            {
                if (value == null) value = string.Empty;
                if (this.Text != value)
                {
                    base.Text = value;
                    bool bOldCaption = _hasCaption;
                    _hasCaption = value.Length > 0;
                    // A caption that appears or disappears changes the header space, so a full
                    // relayout is needed. Changing only the text needs no more than reapplying the
                    // theme.
                    if (bOldCaption ^ _hasCaption)
                        this.ReLayout();
                    else this.ResetReLayout();
                }
            }
        }
        #endregion Content

		#region Caption

		/// <summary>
		/// The background color of the panel header.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.HeaderBackColor", "The background color of the panel header."),
		Localizable(true)]
		public Color HeaderBackColor
		{
			get { return headerBackColor; }
			set
			{
				if (headerBackColor != value)
				{
					headerBackColor = value;
					if (!Initializing)
					{
						// Reached only when not initializing, which guarantees an owner.
						if (splitContainer.UpdateNestedContainers)
							this.SyncStyleProperty(NestedStyleProperty.HeaderBackColor);
						this.ResetReLayout();
					}
				}
			}
		}

		internal Color GetHeaderBackColor()
		{
			Color retVal = headerBackColor;
			// An empty color falls back to the container's header back color. Without an owner it
			// stays empty.
			if (retVal.IsEmpty && splitContainer != null) 
				retVal = splitContainer.HeaderBackColor;
			return retVal;
		}

		/// <summary>
		/// Gets a value indicating whether the HeaderBackColor should be persisted.
		/// </summary>
		/// <returns>true if color has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeaderBackColor() 
		{
			return !HeaderBackColor.IsEmpty;
		}

		/// <summary>
		/// Resets the HeaderBackColor, so it will have default value.
		/// </summary>
		public void ResetHeaderBackColor() 
		{ 
			HeaderBackColor = Color.Empty;
		}

		/// <summary>
		/// The foreground color of the panel header.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.HeaderForeColor", "The foreground color of the panel header."),
		Localizable(true)]
		public Color HeaderForeColor
		{
			get { return headerForeColor; }
			set
			{
				if (headerForeColor != value)
				{
					headerForeColor = value;
					if (!Initializing)
					{
						// Reached only when not initializing, which guarantees an owner.
						if (splitContainer.UpdateNestedContainers)
							this.SyncStyleProperty(NestedStyleProperty.HeaderForeColor);
						this.ResetReLayout();
					}
				}
			}
		}

		internal Color GetHeaderForeColor() 
		{
			Color retVal = headerForeColor;
			// An empty color falls back to the container's header fore color. Without an owner it
			// stays empty.
			if (retVal.IsEmpty && splitContainer != null) 
				retVal = splitContainer.HeaderForeColor;
			return retVal;
		}

		/// <summary>
		/// Gets a value indicating whether the HeaderForeColor should be persisted.
		/// </summary>
		/// <returns>true if color has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeaderForeColor() 
		{
			return !HeaderForeColor.IsEmpty;
		}

		/// <summary>
		/// Resets the HeaderForeColor, so it will have default value.
		/// </summary>
		public void ResetHeaderForeColor() 
		{ 
			HeaderForeColor = Color.Empty;
		}

		/// <summary>
		/// Specifies alignment of the panel caption text.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.HeaderTextAlign", "Specifies alignment of the panel caption text."),
		Localizable(true),
		DefaultValue(PanelTextAlign.Left)]
		public PanelTextAlign HeaderTextAlign
		{
			get { return headerTextAlign; }
			set
			{
				if (headerTextAlign != value)
				{
					headerTextAlign = value;
					if (!Initializing)
						this.ResetReLayout();
				}
			}
		}

		/// <summary>
		/// Specifies the color of a horizontal line that appears below the panel header.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.HeaderLineColor", "Specifies the color of a horizontal line that appears below the panel header."),
		Localizable(true)]
		public Color HeaderLineColor
		{
			get { return headerLineColor; }
			set
			{
				if (headerLineColor != value)
				{
					headerLineColor = value;
					// The line is drawn only when the container shows a line below the header, so
					// only then is a refresh needed.
					if (splitContainer != null && splitContainer.LineBelowHeader)
						this.ResetReLayout();
				}
			}
		}

		internal Color GetHeaderLineColor() 
		{
			Color retVal = headerLineColor;
			// An empty color falls back to the container's fixed line color. Without an owner it
			// stays empty.
			if (retVal.IsEmpty && splitContainer != null) 
				retVal = splitContainer.FixedLineColor;
			return retVal;
		}
		/// <summary>
		/// Gets a value indicating whether the HeaderLineColor should be persisted.
		/// </summary>
		/// <returns>true if color has to be serialized; otherwise, false.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHeaderLineColor()
		{
			return !HeaderLineColor.IsEmpty;
		}

		/// <summary>
		/// Resets the HeaderLineColor, so it will have default value.
		/// </summary>
		public void ResetHeaderLineColor()
		{
			HeaderLineColor = Color.Empty;
		}

		#endregion end of ** Caption
		
		#region hided properties

		/// <summary>
		/// Represents the coordinates of the upper-left corner of the control relative to the upper-left corner of its container.
		/// </summary>
		[Localizable(false),
		Browsable(false)]
		public new Point Location
		{
			get { return base.Location; }
			set { base.Location = value; }
		}

		/// <summary>
		/// Gets or sets the size of the control.
		/// </summary>
		[Localizable(false),
		Browsable(false)]
		public new Size Size
		{
			get { return base.Size; }
			set { base.Size = value; }
		}

		/// <summary>
		/// Obsolete. Panel always uses parent SplitContainer's RightToLeft property.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override RightToLeft RightToLeft
		{
			get { return base.RightToLeft; }
			// Assignments are ignored. The effective direction comes from the parent.
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Localizable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false)]
		public new Padding Margin
		{
			get { return base.Margin; }
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override AnchorStyles Anchor
		{
			get { return base.Anchor; }
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool AutoSize
		{
			get { return base.AutoSize; }
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Size MaximumSize
		{
			get { return base.MaximumSize; }
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Size MinimumSize
		{
			get { return base.MinimumSize; }
			set { }
		}

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		DefaultValue(false),
		EditorBrowsable(EditorBrowsableState.Never)]
		public new bool TabStop
		{
			// Always false. Assignments are ignored.
			get { return false; }
			set { }
		}

		#endregion end of ** hided properties

		#region events

		/// <summary>
		/// Occurs when the Close button is clicked in the panel header.
		/// </summary>
		[C1Category("Action"),
		C1Description("C1SplitterPanel.CloseButtonClick", "Occurs when the Close button is clicked in the panel header.")]
		public event EventHandler CloseButtonClick;

		/// <summary>
		/// Raises the CloseButtonClick event.
		/// </summary>
		/// <param name="e">An EventArgs that contains the event data.</param>
		protected virtual void OnCloseButtonClick(EventArgs e)
		{
			if (this.CloseButtonClick != null)
				this.CloseButtonClick(this, e);
		}

		internal void RaiseCloseButtonClick()
		{
			OnCloseButtonClick(EventArgs.Empty);
		}

		/// <summary>
		/// Occurs when the panel header is clicked.
		/// </summary>
		[C1Category("Action"),
		C1Description("C1SplitterPanel.HeaderClick", "Occurs when the panel header is clicked.")]
		public event EventHandler HeaderClick;

		/// <summary>
		/// Raises the HeaderClick event.
		/// </summary>
		/// <param name="e">An EventArgs that contains the event data.</param>
		protected virtual void OnHeaderClick(EventArgs e)
		{
			if (this.HeaderClick != null)
				this.HeaderClick(this, e);
		}

		internal void RaiseHeaderClick()
		{
			OnHeaderClick(EventArgs.Empty);
		}

		/// <summary>
		/// Occurs when the panel header is double-clicked.
		/// </summary>
		[C1Category("Action"),
		C1Description("C1SplitterPanel.HeaderDoubleClick", "Occurs when the panel header is double-clicked.")]
		public event EventHandler HeaderDoubleClick;

		/// <summary>
		/// Raises the HeaderDoubleClick event.
		/// </summary>
		/// <param name="e">An EventArgs that contains the event data.</param>
		protected virtual void OnHeaderDoubleClick(EventArgs e)
		{
			if (this.HeaderDoubleClick != null)
				this.HeaderDoubleClick(this, e);
		}

		internal void RaiseHeaderDoubleClick()
		{
			OnHeaderDoubleClick(EventArgs.Empty);
		}

		/// <summary>
		/// Occurs when background of the panel header should be repainted.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.DrawHeader", "Occurs when background of the panel header should be repainted.")]
		public event DrawHeaderEventHandler DrawHeader;

		/// <summary>
		/// Raises the DrawHeader event.
		/// </summary>
		/// <param name="e">A C1.Win.C1SplitContainer.DrawHeaderEventArgs, which contains the event data.</param>
		protected virtual void OnDrawHeader(DrawHeaderEventArgs e) 
		{
			if (DrawHeader != null)
				DrawHeader(this, e);
		}

		internal void RaiseDrawHeader(DrawHeaderEventArgs e)
		{
			OnDrawHeader(e);
		}

		/// <summary>
		/// Occurs when the panel splitter should be repainted.
		/// </summary>
		[C1Category("Appearance"),
		C1Description("C1SplitterPanel.DrawSplitter", "Occurs when the panel splitter should be repainted.")]
		public event DrawSplitterEventHandler DrawSplitter;

		/// <summary>
		/// Raises the DrawSplitter event.
		/// </summary>
		/// <param name="e">A C1.Win.C1SplitContainer.DrawSplitterEventArgs, which contains the event data.</param>
		protected virtual void OnDrawSplitter(DrawSplitterEventArgs e) 
		{
			if (DrawSplitter != null)
				DrawSplitter(this, e);
		}

		internal void RaiseDrawSplitter(DrawSplitterEventArgs e)
		{
			OnDrawSplitter(e);
		}

		/// <summary>
		/// Occurs when the position of the C1SplitterPanel changes.
		/// </summary>
		[Browsable(false),
		EditorBrowsable(EditorBrowsableState.Never)]
		public new event EventHandler LocationChanged;

		/// <summary>
		/// Inherited hidden from base.
		/// </summary>
		[Browsable(false),
		EditorBrowsable(EditorBrowsableState.Never)]
		public new event EventHandler ParentChanged;

		/// <summary>
		/// Occurs when the region used internally for hit testing and drawing changes.
		/// </summary>
		[Browsable(false),
		EditorBrowsable(EditorBrowsableState.Never)]
		public new event EventHandler RegionChanged;

		#endregion end of ** events

		#endregion end of ** public

		//---------------------------------------------------------------------

		#region ** protected 

		/// <summary>
		/// Sets BorderStyle.
		/// </summary>
		protected override CreateParams CreateParams
		{
			[System.Security.Permissions.SecurityPermissionAttribute(
				System.Security.Permissions.SecurityAction.LinkDemand, 
				Flags = System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)]
			get
			{
				CreateParams cp = base.CreateParams;
				// FixedSingle adds a window style bit and Fixed3D adds an extended style bit. Any
				// other style leaves the parameters as the base class builds them.
				switch (borderStyle)
				{
					case BorderStyle.FixedSingle:
						{
							cp.Style |= 0x800000;
							break;
						}
					case BorderStyle.Fixed3D:
						{
							cp.ExStyle |= 0x200;
							break;
						}
				}
				return cp;
			}
		}

		/// <summary>
		/// Performs parent window relayout.
		/// </summary>
		/// <param name="e">Unused argument.</param>
		protected override void OnVisibleChanged(EventArgs e)
		{
			base.OnVisibleChanged (e);

			// Showing or hiding a panel changes the space left for the others, and it can change
			// which panels are collapsible.
			this.ReLayout();
		}

		/// <summary>
		/// Performs synchronization of inner nested containers if necessary.
		/// </summary>
		/// <param name="e">Unused argument.</param>
		protected override void OnControlAdded(ControlEventArgs e)
		{
			base.OnControlAdded (e);
			// splitContainer is non-null here, because Initializing is true whenever there is no
			// owner.
			if (!Initializing && splitContainer.UpdateNestedContainers)
			{
				C1SplitContainer sc = e.Control as C1SplitContainer;
				if (sc != null)
				{
					// In the designer the new container is docked Fill through its property
					// descriptor, so the designer records the change. The Fill check that the sync
					// relies on then holds.
					if (sc.InDesignMode)
					{
						// Scenario: user has changed InnerVisualStyle, then added new child root container to this panel
						PropertyDescriptor pd = TypeDescriptor.GetProperties(sc).Find("Dock", false);
						pd.SetValue(sc, DockStyle.Fill);
						SyncInnerNestedContainer(sc);
					}
					else if (sc.Dock == DockStyle.Fill)
						this.SyncInnerNestedContainer(sc);
				}
			}
		}
		#endregion end of ** protected

		//---------------------------------------------------------------------

		#region ** internal

		/// <summary>
		/// Verifies whether splitcontainer is being initialized.
		/// </summary>
		internal bool Initializing
		{
			// True whenever the panel has no owner. Setters therefore only store values, with no
			// layout or theme work, until SetOwner runs.
			get { return splitContainer == null || splitContainer.Initializing; }
		}

		/// <summary>
		/// Verifies whether the current application is in design mode.
		/// </summary>
		internal bool InDesignMode
		{
			get { return this.DesignMode; }
		}

		/// <summary>
		/// Gets reference to XPanelHost.
		/// </summary>
		internal XPanelHost PanelHost
		{
			get { return panelHost; }
		}

		/// <summary>
		/// Gets caption presence.
		/// </summary>
		internal bool HasCaption
		{
			get { return _hasCaption; }
		}

		/// <summary>
		/// Returns True when laout is Right-To-Left.
		/// </summary>
		internal bool Rtl
		{
			// Reads the resolved base value, which follows the parent because the panel never sets
			// its own.
			get { return base.RightToLeft == RightToLeft.Yes; }
		}

		/// <summary>
		/// Returns True when this panel is docked to left or right.
		/// </summary>
		internal bool LeftRightDocked
		{
			get { return dock == PanelDockStyle.Left || dock == PanelDockStyle.Right; }
		}

		/// <summary>
		/// Returns True when this panel is docked to top or bottom.
		/// </summary>
		internal bool TopBottomDocked
		{
			get { return dock == PanelDockStyle.Top || dock == PanelDockStyle.Bottom; }
		}

		/// <summary>
		/// Returns similar panel dock style value taking in account parent container layout (RightToLeft).
		/// </summary>
		internal PanelDockStyle EffectiveDock
		{
			get
			{
				PanelDockStyle proxyDock = dock;
				// Left and right swap when the owner lays out right-to-left. Top and bottom are
				// never changed.
				if (proxyDock == PanelDockStyle.Left || proxyDock == PanelDockStyle.Right)
					if (this.splitContainer != null && this.splitContainer.Rtl)
						proxyDock = (proxyDock == PanelDockStyle.Left) ? PanelDockStyle.Right : PanelDockStyle.Left;
				return proxyDock;
			}
		}

		/// <summary>
		/// Gets or sets free relative size, that is applied if SizeRatio cannot be interpreted.
		/// </summary>
		internal int FreeSpace
		{
			get { return _freeSpace; }
			set { _freeSpace = value; }
		}

		/// <summary>
		/// Gets or sets difference between previous relative size and new, that is computed to distribute free space.
		/// </summary>
		internal int SizeDelta
		{
			get { return _sizeDelta; }
			set { _sizeDelta = value; }
		}

		/// <summary>
		/// Gets or sets last known full size of panel host window.
		/// </summary>
		internal int LastFullSize
		{
			get { return _lastFullSize; }
			set { _lastFullSize = value; }
		}

		/// <summary>
		/// Gets or sets previous inside sizes (available to place nested containers with their splitters).
		/// </summary>
		internal int InnerSize
		{
			get { return _innerSize; }
			set { _innerSize = value; }
		}

		/// <summary>
		/// Verifies whether panel may be collapsed.
		/// </summary>
		internal bool IsCollapsible()
		{
			if (!collapsible || splitContainer == null)
				return false;
			// Scans from the last panel back to this one. The result is true only if at least one
			// visible panel comes after this panel in the collection. For panels [A, B, C] with C
			// visible, A and B qualify and C does not. A panel not in the collection gives false.
			bool prev = false;
			PanelCollection list = splitContainer.Panels;
			for (int i = list.Count - 1; i >= 0; i--)
			{
				C1SplitterPanel sp = list[i];
				if (sp == this)
					return prev;
				if (sp.Visible)
					prev = true;
			}
			return false;
		}

		/// <summary>
		/// Sets owner splitcontainer.
		/// </summary>
		/// <param name="sc">The splitcontainer to set.</param>
		internal void SetOwner(C1SplitContainer sc)
		{
			splitContainer = sc;
			// Adds the panel to the owner's controls only when it is not already there, so it is
			// never added twice. Passing null clears the owner without removing the panel from any
			// parent.
			if (sc != null && this.Parent != sc)
				sc.Controls.Add(this);
		}

		/// <summary>
		/// Resets sizes settings (if splitcontainer has been initialized).
		/// </summary>
		private void ReLayout()
		{
			// Recomputes the panel sizes through the owner. Does nothing while initializing.
			if (!Initializing)
				splitContainer.UpdateLayout();
		}

		/// <summary>
		/// Resets visual appearance settings (if splitcontainer has been initialized).
		/// </summary>
		private void ResetReLayout()
		{
			// Reapplies the owner's theme without recomputing sizes. Does nothing while
			// initializing.
			if (!Initializing)
				splitContainer.ReapplyTheme();
		}

		/// <summary>
		/// Updates nested container properties.
		/// </summary>
		/// <param name="nsp"></param>
		internal void SyncStyleProperty(NestedStyleProperty nsp)
		{
			foreach (Control ctrl in this.Controls)
			{
				C1SplitContainer nestedSc = ctrl as C1SplitContainer;
				// Only nested containers docked Fill take part in style synchronization. Other
				// docking leaves them independent.
				if (nestedSc != null && nestedSc.Dock == DockStyle.Fill)
					SyncStyleProperty(nsp, nestedSc);
			}
		}

		private void SyncStyleProperty(NestedStyleProperty nsp, C1SplitContainer innerSc)
		{
			C1SplitContainer sc = this.splitContainer;
			bool inDesignMode = innerSc.InDesignMode;
			PropertyDescriptor pd;
			IComponentChangeService ccs = null;
			switch (nsp)
			{
				case NestedStyleProperty.InnerVisualStyle:
					// Design-time changes are reported through the component change service when
					// one is available. Otherwise the property is reset directly.
					if (inDesignMode)
						ccs = (IComponentChangeService)innerSc.Site.GetService(typeof(IComponentChangeService));
					if (ccs == null)
						innerSc.ResetVisualStyle();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("UseParentVisualStyle", false);
						ccs.OnComponentChanging(innerSc, pd);
						innerSc.ResetVisualStyle();
						ccs.OnComponentChanged(innerSc, pd, null, null);
					}
					break;
				case NestedStyleProperty.BackColor:
					if (inDesignMode)
						ccs = (IComponentChangeService)innerSc.Site.GetService(typeof(IComponentChangeService));
					if (ccs == null)
						innerSc.ResetBackColor();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("BackColor", false);
						ccs.OnComponentChanging(innerSc, pd);
						innerSc.ResetBackColor();
						ccs.OnComponentChanged(innerSc, pd, null, null);
					}
					break;
				case NestedStyleProperty.ForeColor:
					if (inDesignMode)
						ccs = (IComponentChangeService)innerSc.Site.GetService(typeof(IComponentChangeService));
					if (ccs == null)
						innerSc.ResetForeColor();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("ForeColor", false);
						ccs.OnComponentChanging(innerSc, pd);
						innerSc.ResetForeColor();
						ccs.OnComponentChanged(innerSc, pd, null, null);
					}
					break;
				case NestedStyleProperty.Font:
					if (inDesignMode)
						ccs = (IComponentChangeService)innerSc.Site.GetService(typeof(IComponentChangeService));
					if (ccs == null)
						innerSc.ResetFont();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("Font", false);
						ccs.OnComponentChanging(innerSc, pd);
						innerSc.ResetFont();
						ccs.OnComponentChanged(innerSc, pd, null, null);
					}
					break;
				case NestedStyleProperty.BoldHeaderFont:
					if (!inDesignMode)
						innerSc.BoldHeaderFont = sc.BoldHeaderFont;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("BoldHeaderFont", false);
						pd.SetValue(innerSc, sc.BoldHeaderFont);
					}
					break;
				case NestedStyleProperty.BorderColor:
					if (!inDesignMode)
						innerSc.BorderColor = sc.BorderColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("BorderColor", false);
						pd.SetValue(innerSc, sc.BorderColor);
					}
					break;
				case NestedStyleProperty.CloseButtonToolTip:
					if (!inDesignMode)
						innerSc.CloseButtonToolTip = sc.CloseButtonToolTip;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("CloseButtonToolTip", false);
						pd.SetValue(innerSc, sc.CloseButtonToolTip);
					}
					break;
				case NestedStyleProperty.CollapsedToolTip:
					if (!inDesignMode)
						innerSc.CollapsedToolTip = sc.CollapsedToolTip;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsedToolTip", false);
						pd.SetValue(innerSc, sc.CollapsedToolTip);
					}
					break;
				case NestedStyleProperty.CollapsingAreaColor:
					if (!inDesignMode)
						innerSc.CollapsingAreaColor = sc.CollapsingAreaColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingAreaColor", false);
						pd.SetValue(innerSc, sc.CollapsingAreaColor);
					}
					break;
				case NestedStyleProperty.CollapsingCueColor:
					if (!inDesignMode)
						innerSc.CollapsingCueColor = sc.CollapsingCueColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingCueColor", false);
						pd.SetValue(innerSc, sc.CollapsingCueColor);
					}
					break;
				case NestedStyleProperty.CollapsingToolTip:
					if (!inDesignMode)
						innerSc.CollapsingToolTip = sc.CollapsingToolTip;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingToolTip", false);
						pd.SetValue(innerSc, sc.CollapsingToolTip);
					}
					break;
				case NestedStyleProperty.EnlargeCollapsingHandle:
					if (!inDesignMode)
						innerSc.EnlargeCollapsingHandle = sc.EnlargeCollapsingHandle;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("EnlargeCollapsingHandle", false);
						pd.SetValue(innerSc, sc.EnlargeCollapsingHandle);
					}
					break;
				case NestedStyleProperty.FixedLineColor:
					if (!inDesignMode)
						innerSc.FixedLineColor = sc.FixedLineColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("FixedLineColor", false);
						pd.SetValue(innerSc, sc.FixedLineColor);
					}
					break;
				case NestedStyleProperty.FixedLineWidth:
					if (!inDesignMode)
						innerSc.FixedLineWidth = sc.FixedLineWidth;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("FixedLineWidth", false);
						pd.SetValue(innerSc, sc.FixedLineWidth);
					}
					break;
				case NestedStyleProperty.HeaderBackColor:
					// Uses this panel's effective header color: the panel's own value, or the
					// container's if the panel's is empty.
					if (!inDesignMode)
						innerSc.HeaderBackColor = this.GetHeaderBackColor();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderBackColor", false);
						pd.SetValue(innerSc, this.GetHeaderBackColor());
					}
					break;
				case NestedStyleProperty.HeaderForeColor:
					if (!inDesignMode)
						innerSc.HeaderForeColor = this.GetHeaderForeColor();
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderForeColor", false);
						pd.SetValue(innerSc, this.GetHeaderForeColor());
					}
					break;
				case NestedStyleProperty.HeaderHeight:
					if (!inDesignMode)
						innerSc.HeaderHeight = sc.HeaderHeight;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderHeight", false);
						pd.SetValue(innerSc, sc.HeaderHeight);
					}
					break;
				case NestedStyleProperty.HeaderLineWidth:
					if (!inDesignMode)
						innerSc.HeaderLineWidth = sc.HeaderLineWidth;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderLineWidth", false);
						pd.SetValue(innerSc, sc.HeaderLineWidth);
					}
					break;
				case NestedStyleProperty.HeaderTextOffset:
					if (!inDesignMode)
						innerSc.HeaderTextOffset = sc.HeaderTextOffset;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderTextOffset", false);
						pd.SetValue(innerSc, sc.HeaderTextOffset);
					}
					break;
				case NestedStyleProperty.LineBelowHeader:
					if (!inDesignMode)
						innerSc.LineBelowHeader = sc.LineBelowHeader;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("LineBelowHeader", false);
						pd.SetValue(innerSc, sc.LineBelowHeader);
					}
					break;
				case NestedStyleProperty.SplitterColor:
					if (!inDesignMode)
						innerSc.SplitterColor = sc.SplitterColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterColor", false);
						pd.SetValue(innerSc, sc.SplitterColor);
					}
					break;
				case NestedStyleProperty.SplitterMovingColor:
					if (!inDesignMode)
						innerSc.SplitterMovingColor = sc.SplitterMovingColor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterMovingColor", false);
						pd.SetValue(innerSc, sc.SplitterMovingColor);
					}
					break;
				case NestedStyleProperty.SplitterMovingOpacity:
					if (!inDesignMode)
						innerSc.SplitterMovingOpacity = sc.SplitterMovingOpacity;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterMovingOpacity", false);
						pd.SetValue(innerSc, sc.SplitterMovingOpacity);
					}
					break;
				case NestedStyleProperty.SplitterWidth:
					if (!inDesignMode)
						innerSc.SplitterWidth = sc.SplitterWidth;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterWidth", false);
						pd.SetValue(innerSc, sc.SplitterWidth);
					}
					break;
                case NestedStyleProperty.ToolTipGradient:
                    if (!inDesignMode)
                        innerSc.ToolTipGradient = sc.ToolTipGradient;
                    else
                    {
                        pd = TypeDescriptor.GetProperties(innerSc).Find("ToolTipGradient", false);
                        pd.SetValue(innerSc, sc.ToolTipGradient);
                    }
                    break;
				// Tooltip properties are assigned directly in both runtime and design mode.
				case NestedStyleProperty.ToolTipBackColor:
					innerSc.ToolTipBackColor = sc.ToolTipBackColor;
					break;
				case NestedStyleProperty.ToolTipForeColor:
					innerSc.ToolTipForeColor = sc.ToolTipForeColor;
					break;
				case NestedStyleProperty.ToolTipFont:
					innerSc.ToolTipFont = sc.ToolTipFont;
					break;
				case NestedStyleProperty.ToolTipBorder:
					innerSc.ToolTipBorder = sc.ToolTipBorder;
					break;
				case NestedStyleProperty.ToolTipBorderColor:
					innerSc.ToolTipBorderColor = sc.ToolTipBorderColor;
					break;
				case NestedStyleProperty.ToolTipShadow:
					innerSc.ToolTipShadow = sc.ToolTipShadow;
					break;
				case NestedStyleProperty.ToolTipRoundedCorners:
					innerSc.ToolTipRoundedCorners = sc.ToolTipRoundedCorners;
					break;
				case NestedStyleProperty.ToolTipUseFading:
					innerSc.ToolTipUseFading = sc.ToolTipUseFading;
					break;
				case NestedStyleProperty.UseSizingCursor:
					if (!inDesignMode)
						innerSc.UseSizingCursor = sc.UseSizingCursor;
					else
					{
						pd = TypeDescriptor.GetProperties(innerSc).Find("UseSizingCursor", false);
						pd.SetValue(innerSc, sc.UseSizingCursor);
					}
					break;
			}
		}

		/// <summary>
		/// Resets inner nested containers properties.
		/// </summary>
		internal void UnsyncStyleProperties()
		{
			if (splitContainer != null)
				foreach (Control ctrl in this.Controls)
				{
					C1SplitContainer nestedSc = ctrl as C1SplitContainer;
					if (nestedSc != null && nestedSc.Dock == DockStyle.Fill)
						UnsyncInnerNestedContainer(nestedSc);
				}
		}

		/// <summary>
		/// Resets visual style for certain nested container.
		/// </summary>
		/// <param name="innerSc">Nested container to be reset. Dock should be fill.</param>
		private void UnsyncInnerNestedContainer(C1SplitContainer innerSc)
		{
			bool doReset = false,
				doReset1 = false,
				doReset2 = false;
			// Calls Control's non-public ShouldSerialize methods. False means the nested container
			// has no value of its own and shows an inherited one. A lookup that found no method
			// leaves that property untouched.
			if (shouldSerializeBackColorDelegate != null && !(bool)shouldSerializeBackColorDelegate.Invoke(innerSc, null))
				doReset = true;
			if (shouldSerializeForeColorDelegate != null && !(bool)shouldSerializeForeColorDelegate.Invoke(innerSc, null))
				doReset1 = true;
			if (shouldSerializeFontDelegate != null && !(bool)shouldSerializeFontDelegate.Invoke(innerSc, null))
				doReset2 = true;
			if (!innerSc.InDesignMode)
			{
				// The parent's current values are copied explicitly, so the nested container keeps
				// its look once UseParentVisualStyle is cleared.
				if (doReset)
					innerSc.BackColor = splitContainer.BackColor;
				if (doReset1)
					innerSc.ForeColor = splitContainer.ForeColor;
				if (doReset2)
					innerSc.Font = splitContainer.Font;
				innerSc.UseParentVisualStyle = false;
			}
			else
			{
				// In design mode values go through property descriptors so the designer records
				// and serializes them.
				if (doReset)
				{
					PropertyDescriptor backColorPd = TypeDescriptor.GetProperties(innerSc).Find("BackColor", false);
					backColorPd.SetValue(innerSc, splitContainer.BackColor);
				}
				if (doReset1)
				{
					PropertyDescriptor foreColorPd = TypeDescriptor.GetProperties(innerSc).Find("ForeColor", false);
					foreColorPd.SetValue(innerSc, splitContainer.ForeColor);
				}
				if (doReset2)
				{
					PropertyDescriptor fontPd = TypeDescriptor.GetProperties(innerSc).Find("Font", false);
					fontPd.SetValue(innerSc, splitContainer.Font);
				}

				PropertyDescriptor upvsInnerPd = TypeDescriptor.GetProperties(innerSc).Find("UseParentVisualStyle", false);
				upvsInnerPd.SetValue(innerSc, false);
			}
		}
		
		/// <summary>
		/// Synchronizes specified nested container with splitcontainer style properties.
		/// </summary>
		internal void SyncAllStyleProperties() 
		{
			if (splitContainer != null)
				foreach (Control ctrl in this.Controls)
				{
					C1SplitContainer nestedSc = ctrl as C1SplitContainer;
					if (nestedSc != null && nestedSc.Dock == DockStyle.Fill)
						SyncInnerNestedContainer(nestedSc);
				}
		}

		/// <summary>
		/// Syncronizes specified nested container with splitcontainer style properties.
		/// </summary>
		/// <param name="innerSc">Nested container to be synchronized. Dock should be fill.</param>
		private void SyncInnerNestedContainer(C1SplitContainer innerSc)
		{
			C1SplitContainer sc = this.splitContainer;
			if (!innerSc.InDesignMode)
			{
				// Back color, fore color and font are reset rather than copied, so they inherit
				// from the enclosing control.
				innerSc.ResetBackColor();
				innerSc.ResetForeColor();
				innerSc.ResetFont();
				innerSc.BoldHeaderFont = sc.BoldHeaderFont;
				innerSc.BorderColor = sc.BorderColor;
				innerSc.CloseButtonToolTip = sc.CloseButtonToolTip;
				innerSc.CollapsedToolTip = sc.CollapsedToolTip;
				innerSc.CollapsingAreaColor = sc.CollapsingAreaColor;
				innerSc.CollapsingCueColor = sc.CollapsingCueColor;
				innerSc.CollapsingToolTip = sc.CollapsingToolTip;
				innerSc.EnlargeCollapsingHandle = sc.EnlargeCollapsingHandle;
				innerSc.FixedLineColor = sc.FixedLineColor;
				innerSc.FixedLineWidth = sc.FixedLineWidth;
				innerSc.HeaderBackColor = this.GetHeaderBackColor();
				innerSc.HeaderForeColor = this.GetHeaderForeColor();
				innerSc.HeaderHeight = sc.HeaderHeight;
				innerSc.HeaderLineWidth = sc.HeaderLineWidth;
				innerSc.HeaderTextOffset = sc.HeaderTextOffset;
				innerSc.LineBelowHeader = sc.LineBelowHeader;
				innerSc.SplitterColor = sc.SplitterColor;
				innerSc.SplitterMovingColor = sc.SplitterMovingColor;
				innerSc.SplitterMovingOpacity = sc.SplitterMovingOpacity;
				innerSc.SplitterWidth = sc.SplitterWidth;
				innerSc.ToolTipGradient = sc.ToolTipGradient;
				innerSc.UseParentVisualStyle = true;
				innerSc.UseSizingCursor = sc.UseSizingCursor;
			}
			else
			{
				// In design mode the resets are wrapped in change notifications so the designer
				// records them. If any notification throws, the catch resets the same properties
				// without notifying.
				PropertyDescriptor pd;
				IComponentChangeService ccs = (IComponentChangeService)innerSc.Site.GetService(typeof(IComponentChangeService));
				try
				{
					pd = TypeDescriptor.GetProperties(innerSc).Find("BackColor", false);
					ccs.OnComponentChanging(innerSc, pd);
					innerSc.ResetBackColor();
					ccs.OnComponentChanged(innerSc, pd, null, null);

					pd = TypeDescriptor.GetProperties(innerSc).Find("ForeColor", false);
					ccs.OnComponentChanging(innerSc, pd);
					innerSc.ResetForeColor();
					ccs.OnComponentChanged(innerSc, pd, null, null);

					pd = TypeDescriptor.GetProperties(innerSc).Find("Font", false);
					ccs.OnComponentChanging(innerSc, pd);
					innerSc.ResetFont();
					ccs.OnComponentChanged(innerSc, pd, null, null);
				}
				catch
				{
					innerSc.ResetBackColor();
					innerSc.ResetForeColor();
					innerSc.ResetFont();
				}
				pd = TypeDescriptor.GetProperties(innerSc).Find("BoldHeaderFont", false);
				pd.SetValue(innerSc, sc.BoldHeaderFont);
				pd = TypeDescriptor.GetProperties(innerSc).Find("BorderColor", false);
				pd.SetValue(innerSc, sc.BorderColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("CloseButtonToolTip", false);
				pd.SetValue(innerSc, sc.CloseButtonToolTip);
				pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsedToolTip", false);
				pd.SetValue(innerSc, sc.CollapsedToolTip);
				pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingAreaColor", false);
				pd.SetValue(innerSc, sc.CollapsingAreaColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingCueColor", false);
				pd.SetValue(innerSc, sc.CollapsingCueColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("CollapsingToolTip", false);
				pd.SetValue(innerSc, sc.CollapsingToolTip);
				pd = TypeDescriptor.GetProperties(innerSc).Find("EnlargeCollapsingHandle", false);
				pd.SetValue(innerSc, sc.EnlargeCollapsingHandle);
				pd = TypeDescriptor.GetProperties(innerSc).Find("FixedLineColor", false);
				pd.SetValue(innerSc, sc.FixedLineColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("FixedLineWidth", false);
				pd.SetValue(innerSc, sc.FixedLineWidth);
				pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderBackColor", false);
				pd.SetValue(innerSc, this.GetHeaderBackColor());
				pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderForeColor", false);
				pd.SetValue(innerSc, this.GetHeaderForeColor());
				pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderHeight", false);
				pd.SetValue(innerSc, sc.HeaderHeight);
				pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderLineWidth", false);
				pd.SetValue(innerSc, sc.HeaderLineWidth);
				pd = TypeDescriptor.GetProperties(innerSc).Find("HeaderTextOffset", false);
				pd.SetValue(innerSc, sc.HeaderTextOffset);
				pd = TypeDescriptor.GetProperties(innerSc).Find("LineBelowHeader", false);
				pd.SetValue(innerSc, sc.LineBelowHeader);
				pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterColor", false);
				pd.SetValue(innerSc, sc.SplitterColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterMovingColor", false);
				pd.SetValue(innerSc, sc.SplitterMovingColor);
				pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterMovingOpacity", false);
				pd.SetValue(innerSc, sc.SplitterMovingOpacity);
				pd = TypeDescriptor.GetProperties(innerSc).Find("SplitterWidth", false);
				pd.SetValue(innerSc, sc.SplitterWidth);
				pd = TypeDescriptor.GetProperties(innerSc).Find("ToolTipGradient", false);
				pd.SetValue(innerSc, sc.ToolTipGradient);
				pd = TypeDescriptor.GetProperties(innerSc).Find("UseParentVisualStyle", false);
				pd.SetValue(innerSc, true);
				pd = TypeDescriptor.GetProperties(innerSc).Find("UseSizingCursor", false);
				pd.SetValue(innerSc, sc.UseSizingCursor);
			}
			// Tooltip properties are set directly in both modes, the same as in the
			// single-property sync.
			innerSc.ToolTipBackColor = sc.ToolTipBackColor;
			innerSc.ToolTipForeColor = sc.ToolTipForeColor;
			innerSc.ToolTipFont = sc.ToolTipFont;
			innerSc.ToolTipBorder = sc.ToolTipBorder;
			innerSc.ToolTipBorderColor = sc.ToolTipBorderColor;
			innerSc.ToolTipShadow = sc.ToolTipShadow;
			innerSc.ToolTipRoundedCorners = sc.ToolTipRoundedCorners;
			innerSc.ToolTipUseFading = sc.ToolTipUseFading;
		}
		#endregion end of ** internal

	}

	#endregion end of C1SplitterPanel
}
