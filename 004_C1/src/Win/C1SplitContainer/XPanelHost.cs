// Stand-in for the element that frames a C1SplitterPanel on the container surface: border, header
// (caption, line below it, Close button) and collapsing strip. Written from the hooks the panel and the
// container expose for it (GetHeaderBackColor, RaiseDrawHeader, TopExpanded ...) and XViewSurface's layout.
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Framework;

namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// Frames one splitter panel on the container surface. LayoutChildren cuts Bounds into the
	/// frame, header, line and strip rectangles and places the caption, Close button and handle
	/// children in them. RenderContent paints those rectangles, and the click handlers test against
	/// them.
	/// </summary>
	internal class XPanelHost : BasePanel, IEllipsisAware
	{
		readonly C1SplitterPanel _panel;
		readonly XTextElement _caption;
		readonly PartElement _close, _handle;
		/// <summary>
		/// Recomputed on every LayoutChildren call and read by RenderContent and the click
		/// handlers; all stay Empty while the panel has no SplitContainer.
		/// </summary>
		Rectangle _frame, _header, _line, _strip;
		/// <summary>
		/// Cached bold copy of the container font, rebuilt only when the family or size no longer
		/// matches.
		/// </summary>
		Font _boldFont;
		/// <summary>
		/// Starts empty, so ToolTipText is empty until SetEllipsisToolTip is called.
		/// </summary>
		string _ellipsisTip = string.Empty;

		internal XPanelHost(C1SplitterPanel panel)
		{
			_panel = panel;
			_caption = new XTextElement(this);
			_close = new PartElement(this, false);
			_handle = new PartElement(this, true);
			Children.Add(_caption);
			Children.Add(_close);
			Children.Add(_handle);
		}

		internal C1SplitterPanel Panel { get { return _panel; } }

		public bool AutoEllipsis { get { return true; } }

		public void SetEllipsisToolTip(string text)
		{
			_ellipsisTip = text;
		}

		public override string ToolTipText { get { return _ellipsisTip; } }

		protected internal override void OnClick(MouseEventArgs e)
		{
			// Only clicks inside the header raise HeaderClick; clicks on the border or strip raise
			// nothing.
			if (_header.Contains(e.Location))
				_panel.RaiseHeaderClick();
		}

		protected internal override void OnDoubleClick(MouseEventArgs e)
		{
			if (_header.Contains(e.Location))
				_panel.RaiseHeaderDoubleClick();
		}

		internal void ApplyTheme(ScTheme theme)
		{
			C1SplitContainer sc = _panel.SplitContainer;
			Style = theme[ScStyles.PanelHost].Clone();

			Style text = theme[ScStyles.PanelHeaderText].Clone();
			Font font = sc.Font;
			if (sc.BoldHeaderFont)
			{
				// A bold font is made only when none is cached or the container font changed, e.g.
				// from 9pt to 10pt; otherwise the cached one is reused.
				if (_boldFont == null || !_boldFont.FontFamily.Equals(font.FontFamily) || _boldFont.Size != font.Size)
					_boldFont = new Font(font, FontStyle.Bold);
				font = _boldFont;
			}
			text.Font = font;
			Color fore = _panel.GetHeaderForeColor();
			// An empty header fore colour falls back to the container's ForeColor.
			text.ForeColor = fore.IsEmpty ? sc.ForeColor : fore;
			// Center maps to Center, Right to Far, and any other value to Near.
			text.HorizontalAlignment = _panel.HeaderTextAlign == PanelTextAlign.Center ? Alignment.Center
				: _panel.HeaderTextAlign == PanelTextAlign.Right ? Alignment.Far : Alignment.Near;
			text.VerticalAlignment = Alignment.Center;
			_caption.Style = text;
			_caption.Text = _panel.Text;
			_caption.Enabled = _panel.Enabled;

			Style close = theme[ScStyles.CloseButton].Clone();
			// The Normal, Hot and Pressed images come from the container only when the theme
			// defines a Close button image.
			if (ScTheme.CloseButton != null)
			{
				close.BackImage = sc.CloseButtonNormal;
				close.Hot = close.Hot.Clone();
				close.Hot.BackImage = sc.CloseButtonHot;
				close.Pressed = close.Pressed.Clone();
				close.Pressed.BackImage = sc.CloseButtonPressed;
			}
			_close.Style = close;

			Style handle = theme[ScStyles.CollapsingHandle].Clone();
			handle.BackImageAlignment = ImageAlignment.CenterCenter;
			handle.BackImage = ArrowImage(sc);
			_handle.Style = handle;
		}

		/// <summary>The arrow pointing the way a click moves the strip; none when the theme has no images.</summary>
		Image ArrowImage(C1SplitContainer sc)
		{
			// A collapsed panel is a hidden one. Top and Bottom depend on HCollapseSmall; Left and
			// every other dock depend on VCollapseSmall.
			bool collapsed = !_panel.Visible;
			switch (_panel.EffectiveDock)
			{
				case PanelDockStyle.Top:
					return ScTheme.HCollapseSmall == null ? null : collapsed ? sc.TopCollapsed : sc.TopExpanded;
				case PanelDockStyle.Bottom:
					return ScTheme.HCollapseSmall == null ? null : collapsed ? sc.BottomCollapsed : sc.BottomExpanded;
				case PanelDockStyle.Left:
					return ScTheme.VCollapseSmall == null ? null : collapsed ? sc.LeftCollapsed : sc.LeftExpanded;
				default:
					return ScTheme.VCollapseSmall == null ? null : collapsed ? sc.RightCollapsed : sc.RightExpanded;
			}
		}

		protected override void LayoutChildren(Graphics g)
		{
			C1SplitContainer sc = _panel.SplitContainer;
			Rectangle r = Bounds;
			// Reset first so no stale geometry survives a layout without a container.
			_frame = _header = _line = _strip = Rectangle.Empty;
			Rectangle caption = Rectangle.Empty, close = Rectangle.Empty, handle = Rectangle.Empty;
			if (sc != null)
			{
				PanelDockStyle dock = _panel.EffectiveDock;
				bool horizontal = dock == PanelDockStyle.Top || dock == PanelDockStyle.Bottom;
				// A hidden panel shows only its strip, over its whole bounds; a visible one gets a
				// strip only when it is collapsible and is not the parent's last child.
				if (!_panel.Visible)
					_strip = r;
				else if (_panel.Collapsible && Parent != null && Parent.Children[Parent.Children.Count - 1] != this)
				{
					// The thickness is capped at the panel's cross size. The strip faces the next
					// panel: a Top panel at Y 0, 100 high, with width 8 gets a strip at Y 92 and
					// keeps 92 for its frame.
					int cl = Math.Min(sc.CollapsingAreaWidth, horizontal ? r.Height : r.Width);
					switch (dock)
					{
						case PanelDockStyle.Top: _strip = new Rectangle(r.X, r.Bottom - cl, r.Width, cl); r.Height -= cl; break;
						case PanelDockStyle.Bottom: _strip = new Rectangle(r.X, r.Y, r.Width, cl); r.Y += cl; r.Height -= cl; break;
						case PanelDockStyle.Left: _strip = new Rectangle(r.Right - cl, r.Y, cl, r.Height); r.Width -= cl; break;
						default: _strip = new Rectangle(r.X, r.Y, cl, r.Height); r.X += cl; r.Width -= cl; break;
					}
				}
				_frame = _panel.Visible ? r : Rectangle.Empty;
				if (!_strip.IsEmpty)
				{
					// The handle is a short stretch in the middle of the strip.
					int len = Math.Min(ScUtil.Scale(40), horizontal ? _strip.Width : _strip.Height);
					handle = horizontal
						? new Rectangle(_strip.X + (_strip.Width - len) / 2, _strip.Y, len, _strip.Height)
						: new Rectangle(_strip.X, _strip.Y + (_strip.Height - len) / 2, _strip.Width, len);
				}
				if (_panel.Visible && _panel.HasCaption)
				{
					// Borders are capped at half the size, so the header never gets a negative
					// width or height.
					int bw = Math.Min(_panel.BorderWidth, r.Width >> 1);
					int bh = Math.Min(_panel.BorderWidth, r.Height >> 1);
					_header = new Rectangle(r.X + bw, r.Y + bh, r.Width - 2 * bw, Math.Min(sc.HeaderHeight, r.Height - 2 * bh));
					// The line uses HeaderLineWidth when positive, otherwise FixedLineWidth,
					// capped at the header height; it is 0 when LineBelowHeader is off.
					int lw = sc.LineBelowHeader ? Math.Min(sc.HeaderLineWidth > 0 ? sc.HeaderLineWidth : sc.FixedLineWidth, _header.Height) : 0;
					_line = new Rectangle(_header.X, _header.Bottom - lw, _header.Width, lw);
					// The caption starts HeaderTextOffset in from the header's left edge and stops
					// above the line.
					caption = new Rectangle(_header.X + sc.HeaderTextOffset, _header.Y, _header.Width - sc.HeaderTextOffset, _header.Height - lw);
					if (_panel.ShowCloseButton)
					{
						// The Close button is a square as tall as the caption, taken from the
						// caption's right end.
						close = new Rectangle(caption.Right - caption.Height, caption.Y, caption.Height, caption.Height);
						caption.Width -= close.Width;
					}
					caption.Width = Math.Max(0, caption.Width);
				}
			}
			// Each child is visible exactly when its rectangle is not empty.
			_caption.Visible = !caption.IsEmpty;
			_caption.SetBounds(g, caption);
			_close.Visible = !close.IsEmpty;
			_close.SetBounds(g, close);
			_handle.Visible = !handle.IsEmpty;
			_handle.SetBounds(g, handle);
		}

		public override void RenderContent(Graphics g, Rectangle r)
		{
			C1SplitContainer sc = _panel.SplitContainer;
			if (sc == null)
				return;
			// The border is drawn only for a visible panel with a positive BorderWidth.
			if (!_frame.IsEmpty && _panel.BorderWidth > 0)
			{
				Style frame = new Style();
				frame.Border = new Thickness(_panel.BorderWidth);
				frame.BorderColor = _panel.GetBorderColor();
				RenderBorder(g, frame, _frame);
			}
			if (!_header.IsEmpty)
			{
				DrawHeaderEventArgs e = new DrawHeaderEventArgs(g, _header);
				_panel.RaiseDrawHeader(e);
				// A DrawHeader handler that sets Finished replaces the default background and line
				// fill.
				if (!e.Finished)
				{
					Color back = _panel.GetHeaderBackColor();
					// An empty back colour leaves the header unfilled.
					if (!back.IsEmpty)
						using (Brush b = new SolidBrush(back))
							g.FillRectangle(b, _header);
					if (_line.Height > 0)
						using (Brush b = new SolidBrush(_panel.GetHeaderLineColor()))
							g.FillRectangle(b, _line);
				}
			}
			if (!_strip.IsEmpty)
				using (Brush b = new SolidBrush(sc.CollapsingAreaColor))
					g.FillRectangle(b, _strip);
		}

		/// <summary>The Close button or the collapsing handle: a clickable part with its own tooltip.</summary>
		sealed class PartElement : Element
		{
			readonly XPanelHost _host;
			readonly bool _isHandle;

			internal PartElement(XPanelHost host, bool isHandle)
			{
				_host = host;
				_isHandle = isHandle;
			}

			public override string ToolTipText
			{
				get
				{
					// Without a container there is no tooltip. Otherwise the panel's own text wins
					// when non-empty, else the container's; the handle shows the Collapsing text
					// while the panel is visible and the Collapsed text once it is hidden.
					C1SplitterPanel p = _host._panel;
					C1SplitContainer sc = p.SplitContainer;
					if (sc == null)
						return null;
					if (!_isHandle)
						return p.CloseButtonToolTip.Length > 0 ? p.CloseButtonToolTip : sc.CloseButtonToolTip;
					if (p.Visible)
						return p.CollapsingToolTip.Length > 0 ? p.CollapsingToolTip : sc.CollapsingToolTip;
					return p.CollapsedToolTip.Length > 0 ? p.CollapsedToolTip : sc.CollapsedToolTip;
				}
			}

			protected internal override void OnClick(MouseEventArgs e)
			{
				C1SplitterPanel p = _host._panel;
				// The handle toggles Visible, which collapses or expands the panel; the Close
				// button only raises an event.
				if (_isHandle)
					p.Visible = !p.Visible; // collapsed panels are the hidden ones
				else
					p.RaiseCloseButtonClick();
			}
		}
	}
}
