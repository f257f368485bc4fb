// Stand-in for the divider elements of C1SplitContainer: the XSplitter base (mouse drag, preview window,
// DrawSplitter), XSplitterH (the Top/Bottom twin of the existing XSplitterV) and XFixedLine. Written
// from how XSplitterV and XViewSurface call them.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Framework;

namespace C1.Win.C1SplitContainer
{
	/// <summary>A draggable divider after a panel.</summary>
	internal abstract class XSplitter : Element
	{
		readonly C1SplitterPanel _panel;
		SplitterWindow _preview;
		bool _dragging;
		int _rcX;
		protected Point _startPt;

		protected XSplitter(C1SplitterPanel panel)
		{
			_panel = panel;
		}

		internal C1SplitterPanel Panel { get { return _panel; } }

		internal C1SplitContainer SplitContainer { get { return _panel.SplitContainer; } }

		/// <summary>True for a divider between left/right panels, which moves along X.</summary>
		protected virtual bool IsVertical { get { return true; } }

		/// <summary>Position of the divider along the drag axis while the preview is shown.</summary>
		internal int RcX
		{
			get { return _rcX; }
			set
			{
				_rcX = value;
				if (_preview != null)
				{
					Rectangle r = SplitContainer.GetBounds(this);
					if (IsVertical) r.X = value; else r.Y = value;
					_preview.Bounds = SplitContainer.RectangleToScreen(r);
					if (!_preview.Visible)
					{
						IntPtr h = _preview.Handle; // the popup has no parent: create its window first
						_preview.Visible = true;
					}
				}
			}
		}

		internal abstract void ApplyTheme(ScTheme theme);

		/// <summary>Works out the drag limits; false when the divider cannot move.</summary>
		protected abstract bool PrepareResizeMode();

		protected virtual void StartResizeMode(Point pt)
		{
			_startPt = pt;
			_dragging = true;
			Rectangle r = Bounds;
			_rcX = IsVertical ? r.X : r.Y;
			if (!_panel.ResizeWhileDragging)
				_preview = new SplitterWindow(SplitContainer.SplitterMovingColor, SplitContainer.SplitterMovingOpacity);
		}

		protected abstract void UpdatePos(Point pt);

		protected virtual void StopResizeMode(Point pt)
		{
			_dragging = false;
			if (_preview != null)
			{
				_preview.Dispose();
				_preview = null;
			}
		}

		protected internal override void OnMouseDown(MouseEventArgs e)
		{
			if (SplitContainer != null && PrepareResizeMode())
				StartResizeMode(e.Location);
		}

		protected internal override void OnMouseMove(MouseEventArgs e)
		{
			if (_dragging)
				UpdatePos(e.Location);
		}

		protected internal override void OnMouseUp(MouseEventArgs e)
		{
			if (_dragging)
				StopResizeMode(e.Location);
		}

		public override void Render(Graphics g)
		{
			base.Render(g);
			if (Visible && Width > 0 && Height > 0)
				_panel.RaiseDrawSplitter(new DrawSplitterEventArgs(g, Bounds, IsVertical));
		}
	}

	/// <summary>Horizontal divider below a top-docked (or above a bottom-docked) panel; dragging it
	/// changes that panel's height and adjusts the panels that follow it.</summary>
	internal class XSplitterH : XSplitter
	{
		int cy, startY, hgt, startRcX;
		int[] panelSizes;

		internal XSplitterH(C1SplitterPanel panel)
			: base(panel)
		{
		}

		protected override bool IsVertical { get { return false; } }

		internal override void ApplyTheme(ScTheme theme)
		{
			C1SplitContainer sc = SplitContainer;
			Style st = theme[ScStyles.Splitter].Clone();
			st.Cursor = sc.UseSizingCursor ? Cursors.SizeNS : Cursors.HSplit;
			st.BackColor = sc.SplitterColor;
			Height = sc.SplitterWidth;
			Style = st;
		}

		/// <summary>Works out the tallest the panel may become (cy) and records the heights of the
		/// following panels.</summary>
		protected override bool PrepareResizeMode()
		{
			int available = Panel.LastFullSize;
			if (available <= 0)
				return false;
			hgt = Panel.PanelHost.Height;

			C1SplitContainer sc = SplitContainer;
			int spw = sc.SplitterWidth, fxlw = sc.FixedLineWidth, ctlw = sc.CollapsingAreaWidth + fxlw;
			PanelCollection panels = sc.Panels;
			int pmax = panels.Count - 1;
			while (pmax >= 0 && !panels[pmax].Visible) pmax--;

			int cy = available;
			bool bottomPanel = false;
			int pstart = panels.IndexOf(Panel) + 1;
			for (int p = pstart; p <= pmax; p++)
			{
				C1SplitterPanel pl = panels[p];
				if (!pl.Visible)
				{
					if (pl.Collapsible)
					{
						if (pl.LeftRightDocked) { cy = Math.Min(cy, available - pl.MinHeight); bottomPanel = true; }
						else available -= ctlw;
					}
					continue;
				}
				if (p == pmax || pl.LeftRightDocked)
				{
					cy = Math.Min(cy, available - pl.MinHeight);
					bottomPanel = true;
				}
				else if (bottomPanel)
					available -= pl.MinHeight + (pl.Resizable ? spw : fxlw);
				else if (pl.Dock != Panel.Dock || !pl.Resizable)
					available -= pl.PanelHost.Height + (pl.Resizable ? spw : fxlw);
				else
				{
					cy = Math.Min(cy, hgt + pl.PanelHost.Height - pl.MinHeight);
					break;
				}
			}
			this.cy = cy;
			if (cy <= Panel.MinHeight)
				return false;

			if (pstart < pmax)
			{
				panelSizes = new int[pmax - pstart];
				for (int i = pstart; i < pmax; i++)
					panelSizes[i - pstart] = panels[i].HeightInt;
			}
			return true;
		}

		protected override void StartResizeMode(Point pt)
		{
			base.StartResizeMode(pt);
			startY = SplitContainer.PointToScreen(pt).Y;
			if (!Panel.ResizeWhileDragging)
				startRcX = Panel.EffectiveDock == PanelDockStyle.Top ? RcX - hgt : RcX + hgt;
		}

		protected override void UpdatePos(Point pt)
		{
			int height = MousePosToHeight(pt);
			SplitterCancelEventArgs args = new SplitterCancelEventArgs(pt.X, pt.Y, 0, height);
			SplitContainer.OnSplitterMoving(args);
			if (args.Cancel)
			{
				StopResizeMode(_startPt);
				return;
			}
			if (Panel.ResizeWhileDragging)
				ResizeLine(height);
			else
				RcX = Panel.EffectiveDock == PanelDockStyle.Top ? startRcX + height : startRcX - height;
		}

		protected override void StopResizeMode(Point pt)
		{
			base.StopResizeMode(pt);
			int height = MousePosToHeight(pt);
			if (!pt.Equals(_startPt))
				SplitContainer.OnSplitterMoved(new SplitterEventArgs(pt.X, pt.Y, 0, height));
			if (Panel.ResizeWhileDragging)
				ResizeLine(height);
			else
				DoResize(height);
			panelSizes = null;
		}

		void ResizeLine(int height)
		{
			Control sc = SplitContainer;
			NativeMethods.SendMessage(sc.Handle, Win32.WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero);
			DoResize(height);
			NativeMethods.SendMessage(sc.Handle, Win32.WM_SETREDRAW, new IntPtr(1), IntPtr.Zero);
			sc.Invalidate(true);
			sc.Update();
		}

		/// <summary>The pointer as a height for the panel, clamped to MinHeight..cy; for a bottom-docked
		/// panel, moving down makes it lower.</summary>
		int MousePosToHeight(Point pt)
		{
			int moved = SplitContainer.PointToScreen(pt).Y - startY;
			int height = Panel.EffectiveDock == PanelDockStyle.Top ? hgt + moved : hgt - moved;
			if (height > cy) height = cy;
			if (height < Panel.MinHeight) height = Panel.MinHeight;
			return height;
		}

		/// <summary>Sets the panel's size (through property descriptors in the designer, so it records the
		/// change); the next panel docked the same way gives up the difference, the others keep their height.</summary>
		void DoResize(int height)
		{
			C1SplitContainer sc = SplitContainer;
			SetSize(Panel, height);

			int diff = height - hgt;
			int freeSpace = Panel.LastFullSize - height;
			int spw = sc.SplitterWidth, fxlw = sc.FixedLineWidth, ctlw = sc.CollapsingAreaWidth + fxlw;
			PanelCollection panels = sc.Panels;
			int pmax = panels.Count - 1;
			while (pmax >= 0 && !panels[pmax].Visible) pmax--;

			bool bottomPanel = false;
			int pstart = panels.IndexOf(Panel) + 1;
			for (int p = pstart; p < pmax; p++)
			{
				C1SplitterPanel panel = panels[p];
				if (!panel.Visible)
				{
					if (panel.Collapsible)
					{
						if (panel.LeftRightDocked)
							break;
						freeSpace -= ctlw;
					}
					continue;
				}
				if (panel.LeftRightDocked)
					break;

				bool same = !bottomPanel && panel.Dock == Panel.Dock && panel.Resizable;
				int orig = panelSizes[p - pstart] - (same ? diff : 0);
				freeSpace -= panel.Resizable ? spw : fxlw;
				if (panel.KeepRelativeSize && freeSpace > 0)
					Set(panel, "SizeRatio", orig * 100.0 / freeSpace);
				else if (same)
					Set(panel, "Height", orig);
				freeSpace -= orig;
				bottomPanel |= same;
			}
		}

		void SetSize(C1SplitterPanel panel, int height)
		{
			if (panel.KeepRelativeSize)
				Set(panel, "SizeRatio", height * 100.0 / panel.LastFullSize);
			else
				Set(panel, "Height", height);
		}

		void Set(C1SplitterPanel panel, string name, object value)
		{
			if (SplitContainer.InDesignMode)
				TypeDescriptor.GetProperties(panel)[name].SetValue(panel, value);
			else if (value is double)
				panel.SizeRatio = (double)value;
			else
				panel.Height = (int)value;
		}
	}

	/// <summary>A fixed line after a panel that cannot be resized or is collapsed.</summary>
	internal class XFixedLine : Element
	{
		readonly C1SplitterPanel _panel;
		readonly bool _vertical;

		internal XFixedLine(C1SplitterPanel panel, bool vertical)
		{
			_panel = panel;
			_vertical = vertical;
		}

		internal C1SplitterPanel Panel { get { return _panel; } }

		internal void ApplyTheme(ScTheme theme)
		{
			Style st = theme[ScStyles.FixedLine].Clone();
			st.BackColor = _panel.SplitContainer.FixedLineColor;
			Style = st;
		}

		public override void Render(Graphics g)
		{
			base.Render(g);
			if (Visible && Width > 0 && Height > 0)
				_panel.RaiseDrawSplitter(new DrawSplitterEventArgs(g, Bounds, _vertical));
		}
	}
}
