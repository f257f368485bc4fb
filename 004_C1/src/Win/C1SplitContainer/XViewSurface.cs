/*
 * Lays out a split container's panels. BuildPanel turns the panel collection into a flat child
 * list of panel hosts, each followed by a splitter or fixed line, with the last visible panel
 * alone at the end to fill. LayoutChildren sizes panels in BuildOffsetArrays, then peels each
 * child off an edge of the remaining client rectangle. When a panel does not fit, space is taken
 * back from earlier panels that are above their minimum, kept in two lists sorted by free space.
 */
using System;
using System.Windows.Forms;
using C1.Framework;
using System.Drawing;
using System.Collections.Generic;

namespace C1.Win.C1SplitContainer
{
	internal class XViewSurface : BasePanel
	{
		C1SplitContainer c1sc;

		/// <summary>
		/// cx and cy are the width and height still unassigned while sizing, cw and cy0 the inside
		/// size without border, cl the collapsing strip, sw the splitter and fl the fixed-line
		/// width.
		/// </summary>
		int cx, cy, cw, cy0, cl, sw, fl;
		// space for horz. and vert. splitter panels taking resizable panels into account
		List<C1SplitterPanel> lsth = new List<C1SplitterPanel>(),
			lstv = new List<C1SplitterPanel>();

		internal XViewSurface(C1SplitContainer sc)
		{
			c1sc = sc;
		}

		internal C1SplitContainer SplitContainter
		{
			get { return c1sc; }
		}

		public override void Layout(Graphics g)
		{
			if (!c1sc.Initializing && IsDirty)
			{
				BuildPanel();
				base.Layout(g);
			}
		}

		internal void BuildPanel()
		{
			Children.Clear();

			PanelCollection panels = c1sc.Panels;
			// Trailing invisible panels get no element; pmax is the last visible one.
			int pmax = panels.Count - 1;
			while (pmax >= 0 && !panels[pmax].Visible) --pmax;

			for (int i = 0; i < pmax; i++)
			{
				C1SplitterPanel pl = panels[i];
				bool collapsed = false;
				if (!pl.Visible)
				{
					// An invisible panel stays in the layout only if collapsible, as a collapsed
					// strip followed by a fixed line.
					if (!pl.Collapsible)
						continue;
					collapsed = true;
				}

				Children.Add(pl.PanelHost);

				Element sp = null;

				switch (pl.Dock)
				{
					case PanelDockStyle.Top:
					case PanelDockStyle.Bottom:
						// Only an expanded resizable panel gets a draggable splitter; the
						// XFixedLine flag is false for top/bottom and true for left/right docks.
						if (!collapsed && pl.Resizable)
							sp = new XSplitterH(pl);
						else
							sp = new XFixedLine(pl, false);
						break;

					case PanelDockStyle.Left:
					case PanelDockStyle.Right:
						if (!collapsed && pl.Resizable)
							sp = new XSplitterV(pl);
						else
							sp = new XFixedLine(pl, true);
						break;
				}

				Children.Add(sp);
			}

			if (pmax >= 0)
				Children.Add(panels[pmax].PanelHost);

			c1sc.ReapplyTheme();
		}

		internal void ApplyTheme()
		{
			ScTheme theme = ScTheme.Theme;
			C1SplitContainer sc = c1sc;

			RightToLeft = sc.Rtl;

			Style surface = theme[ScStyles.ViewPanel].Clone();
			surface.Font = sc.Font;
			surface.BackColor = sc.BackColor;
			Color borderColor = sc.BorderColor;
			if (borderColor.IsEmpty) borderColor = sc.FixedLineColor;
			surface.BorderColor = borderColor;
			surface.Border = new Thickness(sc.BorderWidth);

			Style = surface;

			foreach (Element child in Children)
			{
				XPanelHost panelHost = child as XPanelHost;
				// Each child is themed only if its panel belongs to this container, compared by
				// reference.
				if (panelHost != null && (object)panelHost.Panel.SplitContainer == (object)sc)
				{
					panelHost.ApplyTheme(theme);
					continue;
				}

				XSplitter splitter = child as XSplitter;
				if (splitter != null && (object)splitter.Panel.SplitContainer == (object)sc)
				{
					splitter.ApplyTheme(theme);
					continue;
				}

				XFixedLine fixedLine = child as XFixedLine;
				if (fixedLine != null && (object)fixedLine.Panel.SplitContainer == (object)sc)
				{
					fixedLine.ApplyTheme(theme);
					continue;
				}
			}
		}

		protected override void LayoutChildren(Graphics g)
		{
			C1SplitContainer sc = c1sc;

			sw = sc.SplitterWidth;
			fl = sc.FixedLineWidth;
			cl = sc.CollapsingAreaWidth;
			int fh = sc.HeaderHeight;
			int border = sc.BorderWidth;

			// right and bottom hold the remaining width and height, not coordinates; left and top
			// move inward as panels dock there.
			cw = sc.Width - border * 2;
			cy0 = sc.Height - border * 2;

			// BuildOffsetArrays must run first, since it sets the InnerSize each panel is given
			// below.
			BuildOffsetArrays();

			int left = border, top = border;
			int right = cw, bottom = cy0;

			ElementList children = Children;
			int maxChild = children.Count - 1;
			C1SplitterPanel splitterPanel = null;
			// treshold carries the separator width of the latest panel host to the splitter or
			// line element after it.
			int treshold = 0;
			for (int i = 0; i <= maxChild; i++)
			{
				Element child = children[i];

				Rectangle crect = new Rectangle(left, top, 0, 0);

				if (child is XPanelHost)
				{
					splitterPanel = ((XPanelHost)child).Panel;
					if (!splitterPanel.Visible)
					{
						// A collapsed panel gets a strip of the collapsing width and no space of
						// its own, and its fixed line follows.
						splitterPanel.LastFullSize = 0;
						treshold = fl;
						switch (splitterPanel.EffectiveDock)
						{
							case PanelDockStyle.Top:
								crect.Height = Math.Min(cl, bottom);
								crect.Width = right;
								bottom -= crect.Height;
								top += crect.Height;
								break;
							case PanelDockStyle.Bottom:
								crect.Height = Math.Min(cl, bottom);
								crect.Y = top + bottom - crect.Height;
								crect.Width = right;
								bottom -= crect.Height;
								break;
							case PanelDockStyle.Left:
								crect.Width = Math.Min(cl, right);
								crect.Height = bottom;
								right -= crect.Width;
								left += crect.Width;
								break;
							case PanelDockStyle.Right:
								crect.Width = Math.Min(cl, right);
								crect.X = left + right - crect.Width;
								crect.Height = bottom;
								right -= crect.Width;
								break;
						}
					}
					else // Visible
					{
						int leftOffs = 0;
						int rightOffs = 0;
						int topOffs = 0;
						int bottomOffs = 0;
						int nonExpanded = 0;
						if (i == maxChild)
						{ // Fill
							crect.Width = right;
							crect.Height = bottom;
						}
						else
						{
							treshold = splitterPanel.Resizable ? sw : fl;
							switch (splitterPanel.EffectiveDock)
							{
								case PanelDockStyle.Top:
									// nonExpanded is the space this panel could take, remaining
									// minus its separator; stored as LastFullSize, XSplitterV uses
									// it as the drag limit and the base for SizeRatio.
									nonExpanded = Math.Max(bottom - treshold, 0);
									crect.Height = splitterPanel.InnerSize;
									crect.Width = right;
									bottom -= crect.Height;
									top += crect.Height;
									// A collapsible panel keeps a collapsing strip inside its
									// rectangle on the side facing its separator, e.g. at the
									// bottom of a Top panel.
									if (splitterPanel.Collapsible)
										bottomOffs = cl;
									break;
								case PanelDockStyle.Bottom:
									nonExpanded = Math.Max(bottom - treshold, 0);
									crect.Height = splitterPanel.InnerSize;
									crect.Y = top + bottom - crect.Height;
									crect.Width = right;
									bottom -= crect.Height;
									if (splitterPanel.Collapsible)
										topOffs = cl;
									break;
								case PanelDockStyle.Left:
									nonExpanded = Math.Max(right - treshold, 0);
									crect.Width = splitterPanel.InnerSize;
									crect.Height = bottom;
									right -= crect.Width;
									left += crect.Width;
									if (splitterPanel.Collapsible)
										rightOffs = cl;
									break;
								case PanelDockStyle.Right:
									nonExpanded = Math.Max(right - treshold, 0);
									crect.Width = splitterPanel.InnerSize;
									crect.X = left + right - crect.Width;
									crect.Height = bottom;
									right -= crect.Width;
									if (splitterPanel.Collapsible)
										leftOffs = cl;
									break;
							}
						}

						splitterPanel.LastFullSize = nonExpanded;

						Rectangle rc = crect;
						rc.X += leftOffs;
						rc.Width -= leftOffs + rightOffs;
						rc.Y += topOffs;
						rc.Height -= topOffs + bottomOffs;

						if (splitterPanel.BorderWidth > 0)
						{
							// Each border side is capped at half the size; e.g. a 3-pixel border
							// on a 4-pixel-wide rect takes 2 from each side.
							int inWidth = Math.Min(splitterPanel.BorderWidth, rc.Width >> 1);
							rc.X += inWidth;
							rc.Width -= inWidth * 2;
							inWidth = Math.Min(splitterPanel.BorderWidth, rc.Height >> 1);
							rc.Y += inWidth;
							rc.Height -= inWidth * 2;
						}

						if (splitterPanel.HasCaption)
						{
							int h = Math.Min(fh, rc.Height);
							rc.Y += h;
							rc.Height -= h;
						}
						// Bounds is the content area inside offsets, border and caption, while the
						// host element gets the full crect.
						splitterPanel.Bounds = rc;
					}
				}
				else if (splitterPanel != null) // Splitter
				{
					// A separator follows its panel's dock and the threshold set for that panel,
					// capped at the space left.
					switch (splitterPanel.EffectiveDock)
					{
						case PanelDockStyle.Top:
							crect.Height = Math.Min(treshold, bottom);
							crect.Width = right;
							bottom -= crect.Height;
							top += crect.Height;
							break;
						case PanelDockStyle.Bottom:
							crect.Height = Math.Min(treshold, bottom);
							crect.Y = top + bottom - crect.Height;
							crect.Width = right;
							bottom -= crect.Height;
							break;
						case PanelDockStyle.Left:
							crect.Width = Math.Min(treshold, right);
							crect.Height = bottom;
							right -= crect.Width;
							left += crect.Width;
							break;
						case PanelDockStyle.Right:
							crect.Width = Math.Min(treshold, right);
							crect.X = left + right - crect.Width;
							crect.Height = bottom;
							right -= crect.Width;
							break;
					}
				}

				child.SetBounds(g, crect);
			}
		}

		/// <summary>
		/// Walks panels in order, cutting each InnerSize from cx or cy; panels above their minimum
		/// are registered with their FreeSpace so later panels short of room can take from them.
		/// </summary>
		private void BuildOffsetArrays()
		{
			PanelCollection panels = c1sc.Panels;
			int pmax = panels.Count - 1;
			// Trailing invisible panels and the last visible one get InnerSize 0; the fill panel
			// takes what remains.
			for (; pmax >= 0; pmax--)
			{
				C1SplitterPanel pl = panels[pmax];
				pl.InnerSize = 0;
				if (pl.Visible)
					break;
			}

			cx = cw;
			cy = cy0;
			lstv.Clear(); lsth.Clear();

			for (int i = 0; i < pmax; i++)
			{
				C1SplitterPanel pl = panels[i];
				if (!pl.Visible)
				{
					pl.InnerSize = 0;

					if (!pl.Collapsible) continue;

					// A collapsed top/bottom panel still spans the remaining width, so a width
					// below its MinWidth shrinks earlier left/right panels; it takes its strip
					// plus line from the height.
					if (pl.TopBottomDocked)
					{
						if (cx < pl.MinWidth)
							DistributeHorz(i, cx - pl.MinWidth);

						cy -= cl + fl;
					}
					else
					{
						if (cy < pl.MinHeight)
							DistributeVert(i, cy - pl.MinHeight);

						cx -= cl + fl;
					}
				}
				else
				{
					pl.SizeDelta = 0;

					int th = pl.Resizable ? sw : fl;

					if (pl.TopBottomDocked)
					{
						if (cx < pl.MinWidth)
							DistributeHorz(i, cx - pl.MinWidth);

						int box = cy - th;
						int test = 0;
						if (box > 0)
						{
							// With KeepRelativeSize the height is SizeRatio percent of the space
							// after the separator; otherwise a height that doesn't fit asks
							// earlier panels for half the shortfall, e.g. 296 available for 400
							// asks for 52.
							if (pl.KeepRelativeSize)
								box = (int)Math.Round(pl.SizeRatio*.01 * box);
							else if (box < pl.HeightInt)
								test = (box - pl.HeightInt) / 2;
							else
								box = pl.HeightInt;
						}

						if (test < 0)
							box += DistributeVert(i, test);

						// Excess over MinHeight becomes FreeSpace others may take; a deficit is
						// reclaimed from earlier panels and the result floored at zero.
						test = box - pl.MinHeight;
						if (test > 0)
						{
							pl.FreeSpace = test;
							AddToList(lsth, pl);
						}
						else if (test < 0)
						{
							test = DistributeVert(i, test);
							box = Math.Max(box + test, 0);
						}

						pl.InnerSize = box;

						cy -= box + th;
					}
					else
					{
						if (cy < pl.MinHeight)
							DistributeVert(i, cy - pl.MinHeight);

						int box = cx - th;
						int test = 0;
						if (box > 0)
						{
							if (pl.KeepRelativeSize)
								box = (int)Math.Round(pl.SizeRatio*.01 * box);
							else
								if (box < pl.WidthInt)
									test = (box - pl.WidthInt) / 2;
								else
									box = pl.WidthInt;
						}

						if (test < 0)
							box += DistributeHorz(i, test);

						test = box - pl.MinWidth;
						if (test > 0)
						{
							pl.FreeSpace = test;
							AddToList(lstv, pl);
						}
						else if (test < 0)
						{
							test = DistributeHorz(i, test);
							box = Math.Max(box + test, 0);
						}

						pl.InnerSize = box;

						cx -= box + th;
					}
				}
			}

			// The fill panel needs its MinHeight and MinWidth from what is left, reclaimed from
			// earlier panels if short.
			if (pmax >= 0)
			{
				C1SplitterPanel pl = panels[pmax];
				if (cy < pl.MinHeight)
					DistributeVert(pmax, cy - pl.MinHeight);

				if (cx < pl.MinWidth)
					DistributeHorz(pmax, cx - pl.MinWidth);
			}
		}

		private static int GetFreeSpace(List<C1SplitterPanel> lst)
		{
			int sum = 0;
			for (int i = 0, cnt = lst.Count; i < cnt; i++)
			{
				sum += lst[i].FreeSpace;
			}

			return sum;
		}

		/// <summary>
		/// Binary search keeps descending FreeSpace order and puts a new panel after equal ones;
		/// e.g. inserting 30 into [50, 30, 10] gives [50, 30, 30, 10].
		/// </summary>
		private static void AddToList(List<C1SplitterPanel> lst, C1SplitterPanel pl)
		{
			int l = 0, r = lst.Count, fs = pl.FreeSpace;

			while (l < r)
			{
				int m = (l + r) >> 1;
				int mfs = lst[m].FreeSpace;
				if (mfs >= fs)
					l = m + 1; // go down
				else
					r = m; // go up
			}

			lst.Insert(l, pl);
		}

		/// <summary>
		/// Takes up to delta pixels from the listed panels as evenly as their FreeSpace allows and
		/// returns the amount taken, short of delta only when the list runs out; shares go to
		/// SizeDelta and come off FreeSpace.
		/// </summary>
		private static int EashDistribution(List<C1SplitterPanel> lst, int delta)
		{
			int total = 0;

			int r = lst.Count;
			while (r > 0 && delta > 0)
			{
				C1SplitterPanel pl = lst[r - 1];

				int slack = pl.FreeSpace;
				// From the end, where FreeSpace is smallest, a panel whose slack is at most an
				// even share gives it all and leaves; otherwise all give the share and the
				// remainder comes a pixel each from the smallest. E.g. [40, 10, 5] and 30: 5, 10,
				// then 15.
				int part = delta / r;
				if (slack <= part)
				{
					r--;
					// SizeDelta is assigned rather than added, since the Distribute methods
					// consume and clear it right after each call.
					pl.SizeDelta = slack;
					pl.FreeSpace = 0;
					total += slack;
					delta -= slack;

					lst.RemoveAt(r);
				}
				else
				{
					total += delta;

					if (part > 0)
					{
						for (int i = 0; i < r; i++)
						{
							pl = lst[i];
							pl.SizeDelta = part;
							pl.FreeSpace -= part;
						}
						delta -= part * r;
					}

					for (int i = 1; i <= delta; i++)
					{
						pl = lst[r - i];
						pl.SizeDelta += 1;
						if (--pl.FreeSpace == 0)
							lst.RemoveAt(r - i);
					}

					break;
				}
			}

			return total;
		}

		/// <summary>
		/// Frees -delta pixels of width from lstv; if any were taken, applies SizeDelta to panels
		/// before upto and recomputes cx from the full width, skipping top/bottom panels. Returns
		/// the width gained.
		/// </summary>
		private int DistributeHorz(int upto, int delta)
		{
			int total = EashDistribution(lstv, -delta);
			if (total > 0)
			{
				cx = cw;
				PanelCollection panels = c1sc.Panels;
				for (int i = 0; i < upto; i++)
				{
					C1SplitterPanel pl = panels[i];
					if (pl.TopBottomDocked) continue;

					if (!pl.Visible)
					{
						if (pl.Collapsible)
							cx -= cl + fl;
					}
					else
					{
						int old = pl.InnerSize;
						if (pl.SizeDelta > 0)
						{
							old -= pl.SizeDelta;
							pl.SizeDelta = 0;
							pl.InnerSize = old;
						}

						cx -= old + (pl.Resizable ? sw : fl);
					}
				}
			}
			return total;
		}

		/// <summary>
		/// Height counterpart of DistributeHorz, using lsth and skipping left/right panels.
		/// </summary>
		private int DistributeVert(int upto, int delta)
		{
			int total = EashDistribution(lsth, -delta);
			if (total > 0)
			{
				cy = cy0;
				PanelCollection panels = c1sc.Panels;
				for (int i = 0; i < upto; i++)
				{
					C1SplitterPanel pl = panels[i];
					if (pl.LeftRightDocked) continue;

					if (!pl.Visible)
					{
						if (pl.Collapsible)
							cy -= cl + fl;
					}
					else
					{
						int old = pl.InnerSize;
						if (pl.SizeDelta > 0)
						{
							old -= pl.SizeDelta;
							pl.SizeDelta = 0;
							pl.InnerSize = old;
						}

						cy -= old + (pl.Resizable ? sw : fl);
					}
				}
			}
			return total;
		}
	}
}
