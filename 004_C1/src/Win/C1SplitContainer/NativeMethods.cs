// Stand-in for the Windows API calls of the split container (gdi32/user32), with managed bodies: Mono
// lacks CreateIC, GetParent and ValidateRect, so these answer from WinForms instead of native code.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1SplitContainer
{
	internal static class NativeMethods
	{
		internal enum DeviceCap
		{
			LOGPIXELSX = 88,
			LOGPIXELSY = 90
		}

		/// <summary>No native information context is needed: GetDeviceCaps asks the screen directly.</summary>
		internal static IntPtr CreateIC(string driver, IntPtr device, IntPtr output, IntPtr devMode)
		{
			return IntPtr.Zero;
		}

		/// <summary>The screen's horizontal or vertical DPI.</summary>
		internal static int GetDeviceCaps(IntPtr hdc, int index)
		{
			using (Graphics g = Graphics.FromHwnd(IntPtr.Zero))
				return (int)Math.Round(index == (int)DeviceCap.LOGPIXELSY ? g.DpiY : g.DpiX);
		}

		internal static bool DeleteDC(IntPtr hdc)
		{
			return true;
		}

		/// <summary>The innermost visible control of an open form under the screen point.</summary>
		internal static IntPtr WindowFromPoint(Win32.POINT pt)
		{
			Point p = new Point(pt.x, pt.y);
			for (int i = Application.OpenForms.Count - 1; i >= 0; i--)
			{
				Control c = Application.OpenForms[i];
				if (!c.Visible || !c.Bounds.Contains(p))
					continue;
				Control child;
				while ((child = c.GetChildAtPoint(c.PointToClient(p))) != null)
					c = child;
				return c.Handle;
			}
			return IntPtr.Zero;
		}

		internal static IntPtr GetParent(IntPtr hWnd)
		{
			Control c = Control.FromHandle(hWnd);
			return c != null && c.Parent != null ? c.Parent.Handle : IntPtr.Zero;
		}

		/// <summary>Only WM_SETREDRAW is sent; WinForms repaints after the resize anyway, so it has nothing to do.</summary>
		internal static IntPtr SendMessage(IntPtr hWnd, int msg, IntPtr wParam, IntPtr lParam)
		{
			return IntPtr.Zero;
		}

		/// <summary>Nothing to validate: WinForms has already painted the whole invalid area.</summary>
		internal static bool ValidateRect(IntPtr hWnd, IntPtr rect)
		{
			return true;
		}

		/// <summary>Layered windows are not available: the splitter is drawn inside the container instead.</summary>
		internal static bool SetLayeredWindowAttributes(IntPtr hwnd, int crKey, byte alpha, int flags)
		{
			return false;
		}
	}
}
