/*
 * Draws an image into a target rectangle using one of several scaling modes, and for unscaled or
 * proportionally scaled images it also places the image by an alignment. RenderImage is the single
 * entry point. Stretch, tile and nine-slice modes draw at once, while Scale and Clip first compute
 * a size and place it with AlignInternal. Scale and Clip then clip drawing to the target whenever
 * the image spills past it.
 */
namespace C1.Win.C1Themes.Shared
{
    using System;
    using System.Drawing;
    using System.Drawing.Imaging;

    internal static class DrawHelper
	{
		/// <summary>
		/// Calculates actual location of aliend rectangle comparing to outer rect with provided alignment.
		/// </summary>
		/// <param name="r">Outer rectangle.</param>
		/// <param name="inner">Rectangle to be aligned.</param>
		/// <param name="alignment">Alingment to be used.</param>
		/// <returns>Aligned rectangle shifted from outer rect.</returns>
		private static Rectangle AlignInternal(Rectangle r, Rectangle inner, ImageAlignment alignment)
		{
			// Leftover space on each axis. It is negative when inner is larger than r, which
			// shifts inner up or left so it overhangs. Example: r 100x50, inner 40x20 and
			// CenterCenter give diffx 60 and diffy 30, so inner moves by (30, 15).
			int diffx = r.Width - inner.Width;
			int diffy = r.Height - inner.Height;

			// Offsets apply to inner's current location, so callers pass inner already placed at
			// r's origin. LeftTop and any unlisted value leave it there.
			switch (alignment)
			{
				case ImageAlignment.RightTop:
					inner.Offset(diffx, 0);
					break;
				case ImageAlignment.CenterTop:
					inner.Offset(diffx / 2, 0);
					break;
				case ImageAlignment.LeftCenter:
					inner.Offset(0, diffy / 2);
					break;
				case ImageAlignment.RightCenter:
					inner.Offset(diffx, diffy / 2);
					break;
				case ImageAlignment.CenterCenter:
					inner.Offset(diffx / 2, diffy / 2);
					break;
				case ImageAlignment.LeftBottom:
					inner.Offset(0, diffy);
					break;
				case ImageAlignment.RightBottom:
					inner.Offset(diffx, diffy);
					break;
				case ImageAlignment.CenterBottom:
					inner.Offset(diffx / 2, diffy);
					break;
				case ImageAlignment.LeftTop:
					break;
			}
			return inner;
		}

		private static void TileStretchInternal(Graphics g, Image image, Rectangle dest, ImageScaling scale)
		{
			// Edge size for the nine-slice is a third of the smaller of image and target on each
			// axis, and never below 1. Example: a 30x30 image drawn into 120x60 gives a 10x10
			// offset, so the 10-pixel corners are copied at their own size and the edges and
			// center are stretched.
			Size offset = new Size(
						Math.Max(1, Math.Min(image.Width / 3, dest.Width / 3)),
						Math.Max(1, Math.Min(image.Height / 3, dest.Height / 3)));

			switch (scale)
			{
				case ImageScaling.TileStretchHorizontal:
					// Zeroing the height skips the corners and the top and bottom edges. That
					// leaves full-height left and right strips plus a stretched middle; the
					// vertical mode does the same on the other axis.
					offset.Height = 0;
					break;
				case ImageScaling.TileStretchVertical:
					offset.Width = 0;
					break;
			}
			Rectangle to;
			Rectangle from;

			// corners
			if (offset.Height > 0 && offset.Width > 0)
			{
				to = new Rectangle(dest.Location, offset);
				from = new Rectangle(Point.Empty, offset);
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);

				to.X = dest.Right - offset.Width;
				from.X = image.Width - offset.Width;
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);

				to = new Rectangle(new Point(dest.X, dest.Bottom - offset.Height), offset);
				from = new Rectangle(new Point(0, image.Height - offset.Height), offset);
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);

				to.X = dest.Right - offset.Width;
				from.X = image.Width - offset.Width;
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);
			}

			//horisontal sides
			if (offset.Height > 0)
			{
				to = new Rectangle(dest.X + offset.Width, dest.Y, dest.Width - 2 * offset.Width, offset.Height);
				from = new Rectangle(offset.Width, 0, image.Width - 2 * offset.Width, offset.Height);
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);

				to.Y = dest.Bottom - offset.Height;
				from.Y = image.Height - offset.Height;
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);
			}

			//vertical sides
			if (offset.Width > 0)
			{
				to = new Rectangle(dest.X, dest.Y + offset.Height, offset.Width, dest.Height - 2 * offset.Height);
				from = new Rectangle(0, offset.Height, offset.Width, image.Height - 2 * offset.Height);
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);

				to.X = dest.Right - offset.Width;
				from.X = image.Width - offset.Width;
				g.DrawImage(image, to, from, GraphicsUnit.Pixel);
			}

			// center
			to = new Rectangle(dest.X + offset.Width, dest.Y + offset.Height, dest.Width - 2 * offset.Width, dest.Height - 2 * offset.Height);
			// The center is drawn in every mode, filling whatever the edges left in both the
			// source and the target.
			from = new Rectangle(offset.Width, offset.Height, image.Width - 2 * offset.Width, image.Height - 2 * offset.Height);
			g.DrawImage(image, to, from, GraphicsUnit.Pixel);
		}

		internal static void RenderImage(Graphics g, Image img, Rectangle rc, ImageScaling scale, ImageAlignment align)
		{
			float scaleW = 1f;
			float scaleH = 1f;

			switch (scale)
			{
				case ImageScaling.Hide:
					return;
				case ImageScaling.Stretch:
					g.DrawImage(img, rc);
					return;
				case ImageScaling.TileStretch:
				case ImageScaling.TileStretchHorizontal:
				case ImageScaling.TileStretchVertical:
					TileStretchInternal(g, img, rc, scale);
					return;
				case ImageScaling.Tile:
					using (TextureBrush texturedBrush = new TextureBrush(img, System.Drawing.Drawing2D.WrapMode.Tile))
					{
						// Moves the texture origin to the rectangle's corner so tiles start at rc
						// instead of at the graphics origin.
						texturedBrush.TranslateTransform(rc.X, rc.Y);
						g.FillRectangle(texturedBrush, rc);
					}
					return;
				case ImageScaling.Scale:
					Size max = img.Size;
					// One factor is used for both axes so the aspect ratio holds. Example: a
					// 200x100 image in a 100x100 rect gives min(0.5, 1.0) = 0.5 and a 100x50
					// result; a zero-size image keeps factor 1.
					if (max.Width > 0 && max.Height > 0)
						scaleW = scaleH = Math.Min((float)rc.Width / (float)max.Width,
							(float)rc.Height / (float)max.Height);
					break;
				case ImageScaling.Clip:
					break;
				// Any other scaling value draws nothing.
				default:
					return;
			}

			Rectangle rr = rc;
			// Adding 0.5 before truncating rounds the scaled size to the nearest pixel.
			rr.Width = (int)((float)img.Width * scaleW + 0.5f);
			rr.Height = (int)((float)img.Height * scaleH + 0.5f);
			rr = AlignInternal(rc, rr, align);

			if (rc.Contains(rr))
				g.DrawImage(img, rr);
			else
			{
				if (img is Metafile)
					img = new Bitmap(img); // this is a workaround for System.Drawing bug (clip doesn't work for Metafile)
				// g.Clip returns a copy of the current clip, saved here before IntersectClip
				// narrows it and restored afterwards; the using disposes that copy.
				using (Region r = g.Clip)
				{
					g.IntersectClip(rc);
					g.DrawImage(img, rr);
					g.Clip = r;
				}
			}
		}
	}
}
