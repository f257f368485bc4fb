/*
 * Helpers for the split container, built around one display scale factor that the static
 * constructor reads from the screen's DPI. Scale turns design-time pixel sizes into screen pixels,
 * and DpiMode chooses which set of image resources ScTheme loads. The remaining helpers answer
 * design-time questions (whether an object needs serializing, a free component name), hit-test the
 * mouse against windows and elements, cut and recolour images, and check a calling assembly's
 * version, marker attribute and public key.
 */
using System;
using System.Text;
using System.ComponentModel.Design;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using System.ComponentModel;
using System.Reflection;
using C1.Framework;
using C1.Util.Licensing;

namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// The util class used by the C1SplitContainer enginee internally.
	/// </summary>
	internal static class ScUtil
	{
		internal static readonly float ScaleFactor;
		internal static readonly DpiMode DpiMode;

		static ScUtil()
		{
			// Opens an information context for the display only long enough to read its logical
			// DPI on both axes, then releases it.
			IntPtr dc = NativeMethods.CreateIC("DISPLAY", IntPtr.Zero, IntPtr.Zero, IntPtr.Zero);
			int x = NativeMethods.GetDeviceCaps(dc, (int)NativeMethods.DeviceCap.LOGPIXELSX); // for X Dpi
			int y = NativeMethods.GetDeviceCaps(dc, (int)NativeMethods.DeviceCap.LOGPIXELSY); // for y Dpi
			NativeMethods.DeleteDC(dc);

			_version = Assembly.GetExecutingAssembly().GetName().Version;
			// Dividing (x + y) by 192 gives the average DPI over 96. For example, 120 by 120 gives
			// 1.25 and 144 by 144 gives 1.5.
			float sf = (float)(x + y) / 192.0f;
			// The thresholds lie halfway between the nominal factors 1.0, 1.25, 1.5, 2.0 and 2.5.
			// A factor of 1.3 maps to Dpi120, and 1.4 maps to Dpi144.
			if (sf < 1.125f)
			{ DpiMode = DpiMode.Default; }
			else if (sf < 1.375f)
			{ DpiMode = DpiMode.Dpi120; }
			else if (sf < 1.75f)
			{ DpiMode = DpiMode.Dpi144; }
			else if (sf < 2.25f)
			{ DpiMode = DpiMode.Dpi192; }
			else if (sf < 2.75f)
			{ DpiMode = DpiMode.Dpi240; }
			else
			{ DpiMode = DpiMode.HighDpi; }
			ScaleFactor = sf;
		}

		internal static int Scale(int n)
		{
			return Scale(n, ScUtil.ScaleFactor);
		}

		/// <summary>
		/// Multiplies n by k and adds 0.499 toward n's sign before the cast drops the fraction. For
		/// example, Scale(21, 1.25) gives 26.25 + 0.499, which truncates to 26, and Scale(-7, 1.5)
		/// gives -10.999, which truncates to -10.
		/// </summary>
		internal static int Scale(int n, float k)
		{
			// HALF_AWAY_FROM_ZERO mode
			if (n >= 0)
			{ n = (int)(k * n + 0.499f); }
			else
			{ n = (int)(k * n - 0.499f); }
			return n;
		}

		/// <summary>
		/// Returns true as soon as any property that is not hidden from serialization holds a value
		/// other than its default, and false when no property does.
		/// </summary>
		internal static bool ShouldSerializeObject(object obj)
		{
			foreach (PropertyDescriptor prop in TypeDescriptor.GetProperties(obj))
			{
				if (prop.SerializationVisibility != DesignerSerializationVisibility.Hidden
					&& prop.ShouldSerializeValue(obj))
				{
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Starts at the window under the cursor and walks up its parent chain. The result is true
		/// if controlHandle appears anywhere on that chain.
		/// </summary>
		internal static bool IsMouseInWindow(IntPtr controlHandle)
		{
			// check if the mouse cursor is over the control or one of its child windows.
			IntPtr hwndPointed = NativeMethods.WindowFromPoint(new Win32.POINT(Control.MousePosition));
			while (hwndPointed != IntPtr.Zero)
			{
				if (hwndPointed == controlHandle)
				{ return true; }
				else
				{ hwndPointed = NativeMethods.GetParent(hwndPointed); }
			}
			return false;
		}

		internal static bool IsElementHot(Element e)
		{
			bool isHot = false;
			XView c1view = e.HostControl as XView;
			// The element counts as hot only when its host XView is alive, the element is visible
			// and enabled, and the cursor is over the host's window or one of its child windows.
			if (c1view != null && !c1view.IsDisposed && e.IsVisible && e.IsEnabled && ScUtil.IsMouseInWindow(c1view.Handle))
			{
				Form parent = c1view.FindForm();
				if (parent == null || parent.Visible)
				{
					// check if the mouse cursor is within the element bounds.
					Point pt = Cursor.Position;
					pt = c1view.PointToClient(pt);
					Rectangle contRect = c1view.GetBounds(e);
					// The bounds are shrunk by the style's margins, adjusted for right-to-left
					// layout, so the margin area does not count as hot.
					contRect = e.RenderStyle.MarginsRtl.Deflate(contRect);
					isHot = contRect.Contains(pt);
				}
			}
			return isHot;
		}

		/// <summary>
		/// Builds an identifier from proposedName and makes it unique among the container's site
		/// names. For example, "  my panel-1" becomes "mypanel"; if "mypanel" and "mypanel1" are
		/// both taken, the result is "mypanel2". The method returns null for null or empty input,
		/// or when no valid first character is found, as with "1abc".
		/// </summary>
		internal static string CreateUniqueName(IContainer container, string proposedName)
		{
			if (string.IsNullOrEmpty(proposedName))
				return null;

			StringBuilder sb = new StringBuilder(proposedName.Length);
			string name;
            int num;
            bool nameInUse;

			// The first kept character must be a letter or an underscore. Later characters may
			// also be digits. Whitespace is dropped anywhere, and any other character ends the
			// name.
			for (int i = 0; i < proposedName.Length; i++)
			{
				char c = proposedName[i];
				if (sb.Length > 0)
				{
					if (char.IsLetterOrDigit(c) || c == '_')
						sb.Append(c);
					else if (char.IsWhiteSpace(c)) // skip whitespaces
						continue;
					else
						break; // found invalid char
				}
				else
				{
					if (char.IsLetter(c) || c == '_')
						sb.Append(c);
					else if (!char.IsWhiteSpace(c)) // skip whitespaces
						break; // found invalid char
				}
			}

			if (sb.Length == 0)
				return null;

			proposedName = sb.ToString();
            name = proposedName;
            num = 0;
            // After each clash, the counter goes up and the whole scan starts again, because the
            // new suffixed name could also clash. Names are compared ignoring case.
            do
            {
                nameInUse = false;
                foreach (object component in container.Components)
                {
                    if (string.Compare(((IComponent)component).Site.Name, name, StringComparison.OrdinalIgnoreCase) == 0)
                    {
                        num++;
                        name = proposedName + num.ToString();
                        nameInUse = true;
                        break;
                    }
                }
            }
            while (nameInUse);

            return name;
		}

		/// <summary>
		/// Cuts one of count equal horizontal strips from a vertically stacked image. For example,
		/// a 16 by 48 image with count 3 and index 1 gives the 16 by 16 tile that starts at y = 16.
		/// The result is null when there is no image or index is not below count.
		/// </summary>
		internal static Image ExtractImageV(Image batchImage, int index, int count)
		{
			Bitmap bmp = null;
			if (batchImage != null && index < count)
			{
				int height = batchImage.Height / count;
				int width = batchImage.Width;
				// Integer division drops any remainder rows or columns, so the tiles line up only
				// when the image divides evenly by count.
				bmp = new Bitmap(width, height, PixelFormat.Format32bppPArgb);
				Graphics graphics = Graphics.FromImage(bmp);
				graphics.DrawImage(batchImage,
					new Rectangle(0, 0, width, height),
					0, index * height, width, height, GraphicsUnit.Pixel);
				graphics.Dispose();
			}
			return bmp;
		}

		/// <summary>
		/// Same as ExtractImageV, but the tiles lie side by side, so index picks a column of width
		/// Width / count.
		/// </summary>
		internal static Image ExtractImageH(Image batchImage, int index, int count)
		{
			Bitmap bmp = null;
			if (batchImage != null && index < count)
			{
				int height = batchImage.Height;
				int width = batchImage.Width / count;
				bmp = new Bitmap(width, height, PixelFormat.Format32bppPArgb);
				Graphics graphics = Graphics.FromImage(bmp);
				graphics.DrawImage(batchImage,
					new Rectangle(0, 0, width, height),
					index * width, 0, width, height, GraphicsUnit.Pixel);
				graphics.Dispose();
			}
			return bmp;
		}

		/// <summary>
		/// Returns a new bitmap in which every exactly opaque-red pixel becomes colorRed and every
		/// exactly opaque-blue pixel becomes colorBlue. The source image is left unchanged.
		/// </summary>
		internal static Image Replace2Colors(Image sourceImage, Color colorRed, Color colorBlue)
		{
			int srcRed = Color.Red.ToArgb();
			int dstRed = colorRed.ToArgb();
			int srcBlue = Color.Blue.ToArgb();
			int dstBlue = colorBlue.ToArgb();

			// convert the image to a bitmap with 32bpp-ARGB pixel format
			Bitmap bmp = new Bitmap(sourceImage);
			int width = bmp.Width;
			int height = bmp.Height;
			BitmapData bmpData = bmp.LockBits(
				new Rectangle(0, 0, width, height),
				ImageLockMode.ReadWrite, bmp.PixelFormat);
			IntPtr scan0 = bmpData.Scan0;
			// Copying width * height ints works because each row of a 32bpp bitmap is exactly
			// width * 4 bytes, so the stride matches the width.
			int numPixels = width * height;
			int[] argbValues = new int[numPixels];
			System.Runtime.InteropServices.Marshal.Copy(scan0, argbValues, 0, numPixels);

			// manipulate the pixels
			for (int i = 0; i < numPixels; i++)
			{
				int value = argbValues[i];
				if (value == srcRed)
				{ argbValues[i] = dstRed; }
				else if (value == srcBlue)
				{ argbValues[i] = dstBlue; }
			}

			System.Runtime.InteropServices.Marshal.Copy(argbValues, 0, scan0, numPixels);
			bmp.UnlockBits(bmpData);
			return bmp;
		}

		/// <summary>
		/// Accepts the calling assembly only if its version equals this assembly's version, it
		/// carries an attribute whose type name is C1ProductInfoAttribute, and its public key
		/// equals one of the two stored keys.
		/// </summary>
		internal static bool CheckKnownSignatures(Assembly callingAsm)
		{
            AssemblyName name = callingAsm.GetName(false);
            // The version check comes first, so an assembly with a different version is rejected
            // before its attributes or key are read.
            if (!name.Version.Equals(_version)) { return false; }

			bool bFound = false;
            object[] attributes = callingAsm.GetCustomAttributes(true);
            foreach (Attribute attr in attributes)
            {
                if (attr.GetType().Name == "C1ProductInfoAttribute")
                {
                    bFound = true;
                    break;
                }
            }

            if (bFound)
            {
                byte[] publicKey = name.GetPublicKey();
                if (CheckSignature(publicKey, _c1DocumentSignature) ||
                    CheckSignature(publicKey, _c1WinReportsSignature))
                {
                    return true;
                }
            }
			return false;
		}

		#region Private fields

		private static Version _version;

		private static readonly byte[] _c1DocumentSignature = System.Convert.FromBase64String(
			"ACQAAASAAACUAAAABgIAAAAkAABSU0ExAAQAAAEAAQAZBAEO4X2DkDa7N1a8ea4AT/hms5J2zMwJq73NOOMuG6F34SZRt907w69oV/wp334dNEJFb0mH+2+3FmQYJgBA94MbwWLcu0zu5UI24Dka1+UQFJ5an3R1QJjKL9uKKL3wvsO2MUcNMx3h2gWvilXBZVc0F270qVHVKK6ZnRa/nA==");
		private static readonly byte[] _c1WinReportsSignature = System.Convert.FromBase64String(
            "ACQAAASAAACUAAAABgIAAAAkAABSU0ExAAQAAAEAAQCj9mVPeOfYyTLyZq8Ubouywm33eqEbWAQu1MjEqKnAHC5zknSREVI8XM+H7HWK261vKC+l9fIIK/nQW2q2ShH67nKxitzbkQRfAz/Wcs2dgtTRZyv+HGbDcZUdv/aL5ZKuUEBc/+erOuNk4nRC8hQ5HsZJ5Q/6cUBlM5DgaxtY0Q==");

		/// <summary>
		/// Returns true only when both arrays have the same length and every byte matches. The loop
		/// compares eight bytes on each pass.
		/// </summary>
		private static bool CheckSignature(byte[] arr, byte[] src)
		{
			if (arr.Length != src.Length)
                return false;

            const int iStep = 8;
			for (int i = 0; i < arr.Length; i += iStep)
			{
				if (arr[i] != src[i] ||
					arr[i + 1] != src[i + 1] ||
					arr[i + 2] != src[i + 2] ||
					arr[i + 3] != src[i + 3] ||
					arr[i + 4] != src[i + 4] ||
					arr[i + 5] != src[i + 5] ||
					arr[i + 6] != src[i + 6] ||
					arr[i + 7] != src[i + 7])
					return false;
			}
			return true;
		}

		#endregion

	}
}
