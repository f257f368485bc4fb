/*
 * Vertical splitter that resizes a left- or right-docked panel by dragging. PrepareResizeMode
 * works out how wide the panel may grow and caches the widths of the panels after it;
 * StartResizeMode records the drag origin; UpdatePos raises SplitterMoving and either resizes live
 * or only moves the splitter rectangle; StopResizeMode raises SplitterMoved, applies the final
 * width and drops the cache. DoResize writes Width or SizeRatio and makes the next same-direction
 * panel give up what this one gained, relying on the widths cached by PrepareResizeMode.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using C1.Framework;
using System.Drawing;

namespace C1.Win.C1SplitContainer
{
	internal class XSplitterV : XSplitter
	{
		/// <summary>
		/// cx is the largest width the panel may take in this drag, cy the screen X of the drag
		/// start, and rgt the panel host's width when the drag began.
		/// </summary>
		int cx, cy, rgt;
		/// <summary>
		/// Widths of the panels between this panel and the fill panel, indexed from the panel right
		/// after this one; DoResize reads them as the pre-drag sizes.
		/// </summary>
		int[] panelSizes = null;
		/// <summary>
		/// Offset such that RcX is the new width plus it (Left dock) or it minus the new width
		/// (Right dock), used when only the splitter outline moves.
		/// </summary>
		int startRcX;

		internal XSplitterV(C1SplitterPanel panel)
			: base(panel)
		{
		}

		internal override void ApplyTheme(ScTheme theme)
		{
			C1SplitContainer sc = SplitContainer;
			C1.Framework.Style st = theme[ScStyles.Splitter].Clone() as C1.Framework.Style;
			if (sc.UseSizingCursor)
			{
				st.Cursor = Cursors.SizeWE;
			}
			else
			{
				st.Cursor = Cursors.VSplit;
			}
			st.BackColor = sc.SplitterColor;
			Width = sc.SplitterWidth;
			Style = st;
		}

		/// <summary>
		/// Returns false when the panel has no space of its own (LastFullSize zero or less) or when
		/// its largest width would not exceed MinWidth, so no drag starts.
		/// </summary>
		protected override bool PrepareResizeMode()
		{
			int available = Panel.LastFullSize;
			if (available <= 0)
			{
				return false;
			}

			rgt = Panel.PanelHost.Width;

			C1SplitContainer sc = SplitContainer;
			int spw = sc.SplitterWidth;
			int fxlw = sc.FixedLineWidth;
			int ctlw = sc.CollapsingAreaWidth + fxlw;
			PanelCollection panels = sc.Panels;
			int pmax = panels.Count - 1;
			while (pmax >= 0 && !panels[pmax].Visible) pmax--;

			// This local shadows the field; it starts as the whole available space, is only
			// narrowed, and is stored in the field after the loop.
			int cx  = available;
			PanelDockStyle dock = Panel.Dock;

			bool bottomPanel = false;
			int pstart = panels.IndexOf(Panel) + 1;
			for (int p = pstart; p <= pmax; p++)
			{
				C1SplitterPanel pl = panels[p];
				if (!pl.Visible)
				{
					// A collapsed top/bottom panel spans the remaining width, so its MinWidth caps
					// the width; other collapsed panels only take their collapsing strip plus line
					// from the space.
					if (pl.Collapsible)
					{
						if (pl.TopBottomDocked)
						{
							cx = Math.Min(cx, available - pl.MinWidth);
							bottomPanel = true;
						}
						else
						{
							available -= ctlw;
						}
					}
					continue;
				}
				// The fill panel and any top/bottom docked panel stretch across what is left, so
				// this panel must leave them their MinWidth.
				if (p == pmax || pl.TopBottomDocked) // bottommost and top-bottom docked panels
				{
					cx = Math.Min(cx, available - pl.MinWidth);
					bottomPanel = true;
					continue;
				}

				// Past such a panel, later panels are charged only their MinWidth plus separator.
				if (bottomPanel) // panels below any bottommost or top-bottom docked panel
				{
					available -= pl.MinWidth;
					available -= pl.Resizable ? spw : fxlw;
				}
				else if (pl.Dock != dock || !pl.Resizable) // panels docked differently or fixed
				{
					// A panel docked the other way or not resizable keeps its current width, which
					// comes off the space together with its separator.
					available -= pl.PanelHost.Width;
					available -= pl.Resizable ? spw : fxlw;
				}
				else // next resizable panel of the same direction
				{
					// The splitter trades width with this panel, so growth is capped by what it
					// can give up; e.g. rgt 100 and an 80-pixel neighbour with MinWidth 20 cap cx
					// at 160.
					cx = Math.Min(cx, rgt + pl.PanelHost.Width - pl.MinWidth);
					break;
				}
			}
			this.cx = cx;
			if (cx <= Panel.MinWidth)
			{
				return false;
			}

			// The fill panel at pmax is not cached, and nothing is cached when this panel sits
			// right before it.
			if (pstart < pmax)
			{
				panelSizes = new int[pmax - pstart];
				for (int i = pstart; i < pmax; i++)
				{
					panelSizes[i-pstart] = panels[i].WidthInt;
				}
			}

			return true;
		}

		protected override void StartResizeMode(Point pt)
		{
			base.StartResizeMode(pt);
			// Screen X at the drag start; MousePosToWidth measures mouse travel from it.
			cy = SplitContainer.PointToScreen(pt).X;
			if (!Panel.ResizeWhileDragging)
			{
				// UpdatePos moves RcX by the width change; a right-docked panel's splitter moves
				// left as the panel widens, hence the opposite sign.
				if (Panel.EffectiveDock == PanelDockStyle.Left)
					startRcX = this.RcX - rgt;
				else
					startRcX = this.RcX + rgt;
			}
		}

		private void ResizeLine(int mouse)
		{
			Control sc = SplitContainer;
			// Message 11 equals Win32.WM_SETREDRAW: redrawing is off while DoResize changes sizes
			// and back on before a single full invalidate and update.
			NativeMethods.SendMessage(sc.Handle, 11, IntPtr.Zero, IntPtr.Zero);
			DoResize(mouse);
			NativeMethods.SendMessage(sc.Handle, 11, new IntPtr(1), IntPtr.Zero);
			sc.Invalidate(true);
			sc.Update();
		}

		protected override void UpdatePos(Point pt)
		{
			int width = MousePosToWidth(pt);

			// Native .NET splitter has the Moving event.
			// Here's the code ported from it.
			SplitterCancelEventArgs args = new SplitterCancelEventArgs(pt.X, pt.Y, width, 0);
			SplitContainer.OnSplitterMoving(args);
			// A cancelled move ends the drag at the start point, which puts back the width
			// computed for that point.
			if (args.Cancel)
			{
				StopResizeMode(_startPt);
				return;
			}

			if (Panel.ResizeWhileDragging)
			{
				ResizeLine(width);
			}
			else
			{
				if (Panel.EffectiveDock == PanelDockStyle.Left)
					RcX = MousePosToWidth(pt) + startRcX;
				else
					RcX = startRcX - MousePosToWidth(pt);
			}
		}

		protected override void StopResizeMode(Point pt)
		{
			base.StopResizeMode(pt);
			int width = MousePosToWidth(pt);

			// Native .NET splitter has the Moved event.
			// Here's the code ported from it.
			if (!pt.Equals(_startPt))
			{
				SplitterEventArgs args = new SplitterEventArgs(pt.X, pt.Y, width, 0);
				SplitContainer.OnSplitterMoved(args);
			}

			// Without live resizing this is the only place the width is applied; with it, the last
			// position is applied again with redraw suppressed.
			if (!Panel.ResizeWhileDragging)
			{
				DoResize(width);
			}
			else
			{
				ResizeLine(width);
			}

			// The cache belongs to this drag only; the next PrepareResizeMode rebuilds it.
			panelSizes = null;
		}

		private int MousePosToWidth(Point pt)
		{
			pt = SplitContainer.PointToScreen(pt);
			int  horiz = rgt;

			int actual = pt.X - cy;

			// For Left dock moving right widens the panel, for Right dock it narrows it; e.g. rgt
			// 100 and 30 pixels of rightward travel give 130 or 70.
			if (Panel.EffectiveDock == PanelDockStyle.Left)
				horiz += actual;
			else
				horiz -= actual;
			
			if (horiz > cx)
				horiz = cx;
			
			// MinWidth is applied last, so it wins over cx if cx were smaller.
			if (horiz < Panel.MinWidth)
				horiz = Panel.MinWidth;

			return horiz;
		}

		private void DoResize(int width)
		{
			C1SplitContainer sc = SplitContainer;
			PropertyDescriptor pd = null;
			PropertyDescriptor wd = null;
			// In design mode values are set through TypeDescriptor property descriptors instead of
			// the properties directly.
			if (sc.InDesignMode)
			{
				pd = TypeDescriptor.GetProperties(Panel)["SizeRatio"];
				wd = TypeDescriptor.GetProperties(Panel)["Width"];
			}
			if (Panel.KeepRelativeSize)
			{
				// SizeRatio is a percentage of LastFullSize; e.g. width 150 of 600 gives 25.
				double val = width*100.0 / Panel.LastFullSize;

				if (pd != null)
					pd.SetValue(Panel, val);
				else
					Panel.SizeRatio = val;
			}
			else if (wd != null)
			{
				wd.SetValue(Panel, width);
			}
			else
			{
				Panel.Width = width;
			}

			// diff is how much the panel grew; freeSpace is what remains after it and shrinks as
			// the loop walks the later panels the way the layout does.
			int diff = width - rgt;
			int freeSpace = Panel.LastFullSize - width;

			int spw = sc.SplitterWidth;
			int fxlw = sc.FixedLineWidth;
			int ctlw = sc.CollapsingAreaWidth + fxlw;
			PanelCollection panels = sc.Panels;
			int pmax = panels.Count - 1;
			while (pmax >= 0 && !panels[pmax].Visible) pmax--;

			PanelDockStyle dock = Panel.Dock;

			bool bottomPanel = false;
			int pstart = panels.IndexOf(Panel) + 1;

			// The loop stops before the fill panel and at the first top/bottom docked panel,
			// visible or collapsed, as those take whatever is left.
			for (int p = pstart; p < pmax; p++)
			{
				C1SplitterPanel panel = panels[p];
				if (!panel.Visible)
				{
					if (panel.Collapsible)
					{
						if (panel.TopBottomDocked)
							break;

						freeSpace -= ctlw;
					}
					continue;
				}

				if (panel.TopBottomDocked)
					break;

				// These panels keep their pixel width; a relative one gets its ratio recomputed
				// against the space left after its separator, matching how the layout scales
				// SizeRatio by the space remaining.
				if (bottomPanel || panel.Dock != dock || !panel.Resizable) // panels of the opposite direction
				{
					int origWidth = panelSizes[p - pstart]; ;
					freeSpace -= panel.Resizable ? spw : fxlw;

					if (panel.KeepRelativeSize && freeSpace > 0)
					{
						double val = origWidth*100.0 / freeSpace;
						if (pd != null)
							pd.SetValue(panel, val);
						else
							panel.SizeRatio = val;
					}

					freeSpace -= origWidth;
				}
				else // other panels of the same direction
				{
					// The first same-direction resizable panel absorbs the change by shrinking as
					// much as this panel grew; bottomPanel then makes every later panel keep its
					// width.
					int origWidth = panelSizes[p - pstart] - diff;
					freeSpace -= spw;

					if (panel.KeepRelativeSize && freeSpace > 0)
					{
						double val = origWidth*100.0 / freeSpace;
						if (pd != null)
							pd.SetValue(panel, val);
						else
							panel.SizeRatio = val;
					}
					else if (wd != null)
					{
						wd.SetValue(panel, origWidth);
					}
					else
					{
						panel.Width = origWidth;
					}

					freeSpace -= origWidth;

					bottomPanel = true;
				}
			}
		}
	}
}
