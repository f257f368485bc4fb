using System;
using System.Drawing;
using System.Security.Permissions;
using System.Windows.Forms;
using C1.Framework;

namespace C1.Win.C1SplitContainer
{
	/// <summary>Overlay window to represent the splitter.</summary>
	internal class SplitterWindow : Control
	{
		private Color _color;
		private byte _opacity;

		/// <summary>Initializes a new instance of the <see cref="SplitterWindow"/> class.</summary>
		/// <param name="color">The color of the splitter.</param>
		/// <param name="opacity">The opacity of the splitter, from <c>0</c> to <c>1</c>.</param>
		public SplitterWindow(Color color, double opacity)
		{
			_color   = color;
			// Opacity 0..1 is mapped to 0..255, e.g. 0.5 becomes 128.
			_opacity = (byte)Math.Round(opacity * 255);
			SetStyle(ControlStyles.Selectable, false);
			SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			SetStyle(ControlStyles.UserPaint, true);
			SetStyle(ControlStyles.Opaque, true);
			this.Visible = false;
		}

		/// <summary>Paints the client area of the splitter.</summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			e.Graphics.Clear(_color);
		}

		/// <summary>Gets the required creation parameters when the control handle is created.</summary>
		protected override CreateParams CreateParams
		{
			[SecurityPermission(SecurityAction.LinkDemand)]
			get
			{
				CreateParams cp = base.CreateParams;
				// A topmost layered popup that never takes activation, so it can show the drag
				// preview over other windows without taking focus.
				cp.Style     = unchecked((int)Win32.WS_POPUP);
				cp.ExStyle   = (int)(Win32.WS_EX_TOPMOST |
									 Win32.WS_EX_LAYERED |
									 Win32.WS_EX_NOACTIVATE);
				cp.ClassStyle= (int)Win32.CS_SAVEBITS;
				return cp;
			}
		}

		/// <summary>Raises the <see cref="Control.HandleCreated"/> event.</summary>
		protected override void OnHandleCreated(EventArgs e)
		{
			base.OnHandleCreated(e);
			// Alpha can be applied only after the handle exists.
			NativeMethods.SetLayeredWindowAttributes(this.Handle, 0, _opacity, Win32.LWA_ALPHA);
		}

		/// <summary>Overrides <see cref="Control.WndProc"/>.</summary>
		[SecurityPermission(SecurityAction.LinkDemand, Flags=SecurityPermissionFlag.UnmanagedCode)]
		protected override void WndProc(ref Message m)
		{
			// the background is never erased, the whole area is painted in OnPaint
			if (m.Msg != Win32.WM_ERASEBKGND)
				base.WndProc(ref m);
			else
				m.Result = new IntPtr(1);
		}
	}
}
