/*
 * Win32 constants for window and class styles, layered-window alpha, redraw suppression,
 * background erasing and screen DPI queries, plus a sequentially laid out POINT struct that native
 * calls can take, with conversions to and from System.Drawing.Point.
 */
using System.Drawing;
using System.Runtime.InteropServices;

namespace C1.Win.C1SplitContainer
{
	internal static class Win32
	{
		internal const int CS_SAVEBITS        = 0x0800;
		internal const int LWA_ALPHA          = 0x2;
		internal const int WM_SETREDRAW       = 0xB;
		internal const int WM_ERASEBKGND      = 0x14;
		/// <summary>
		/// The high bit does not fit a positive int, so unchecked reinterprets it as a negative
		/// value.
		/// </summary>
		internal const int WS_POPUP           = unchecked((int)0x80000000);
		internal const int WS_EX_TOPMOST      = 0x8;
		internal const int WS_EX_LAYERED      = 0x80000;
		internal const int WS_EX_NOACTIVATE   = 0x8000000;
		internal const int LOGPIXELSX         = 88;
		internal const int LOGPIXELSY         = 90;
		internal const int LAST_CONST         = 0;

		[StructLayout(LayoutKind.Sequential)]
		internal struct POINT
		{
			public int x;
			public int y;
			public POINT(int x, int y)
			{
				this.x = x;
				this.y = y;
			}
			public POINT(Point pt)
			{
				this.x = pt.X;
				this.y = pt.Y;
			}
			public void CopyFrom(Point source)
			{
				x = source.X;
				y = source.Y;
			}
			public void CopyFrom(POINT source)
			{
				x = source.x;
				y = source.y;
			}
			public void AssignTo(ref Point destination)
			{
				destination.X = x;
				destination.Y = y;
			}
		}
	}
}
