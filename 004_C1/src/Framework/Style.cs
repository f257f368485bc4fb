// Stand-in for the C1.Framework style classes: written from how the 004 files (ScTheme, XViewSurface,
// XSplitterV, XTextElement, ScUtil) and the ribbon stand-in call them.
using System;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;

namespace C1.Framework
{
	/// <summary>How an element's size follows its host view.</summary>
	public enum AutoSizeElement
	{
		/// <summary>The element keeps its own size.</summary>
		None = 0,
		/// <summary>The element's width follows the view's width.</summary>
		Width = 1,
		/// <summary>The element's height follows the view's height.</summary>
		Height = 2,
		/// <summary>The element fills the view.</summary>
		Both = 3
	}

	/// <summary>Alignment of content within an element.</summary>
	public enum Alignment { Near, Center, Far }

	/// <summary>How a background image is scaled.</summary>
	public enum ImageScaling { None, Stretch, Scale, Tile }

	/// <summary>Where a background image is placed.</summary>
	public enum ImageAlignment
	{
		LeftTop, CenterTop, RightTop, LeftCenter, CenterCenter, RightCenter, LeftBottom, CenterBottom, RightBottom
	}

	/// <summary>Widths of the four sides of a frame (margin, border, padding).</summary>
	public struct Thickness
	{
		public int Left, Top, Right, Bottom;

		public Thickness(int all) : this(all, all, all, all) { }

		public Thickness(int left, int top, int right, int bottom)
		{
			Left = left; Top = top; Right = right; Bottom = bottom;
		}

		/// <summary>Removes the sides from r (never below zero size).</summary>
		public Rectangle Deflate(Rectangle r)
		{
			return new Rectangle(r.X + Left, r.Y + Top, Math.Max(0, r.Width - Left - Right), Math.Max(0, r.Height - Top - Bottom));
		}

		/// <summary>Adds the sides around r.</summary>
		public Rectangle Inflate(Rectangle r)
		{
			return new Rectangle(r.X - Left, r.Y - Top, r.Width + Left + Right, r.Height + Top + Bottom);
		}
	}

	/// <summary>Visual settings of an element, with optional state styles.</summary>
	public class Style
	{
		public Style Disabled { get; set; }
		public Style Hot { get; set; }
		public Style Pressed { get; set; }

		public Alignment HorizontalAlignment { get; set; }
		public Alignment VerticalAlignment { get; set; }
		public Image BackImage { get; set; }
		public ImageScaling BackImageScaling { get; set; }
		public ImageAlignment BackImageAlignment { get; set; }
		public Cursor Cursor { get; set; }
		public HotkeyPrefix HotkeyPrefix { get; set; } = HotkeyPrefix.Show;
		public bool WordWrap { get; set; } = true;
		public Brush ForeBrush { get; set; }
		public Brush BackBrush { get; set; }
		public Color ForeColor { get; set; }
		public Color BackColor { get; set; }
		public Color BorderColor { get; set; }
		public Thickness Border { get; set; }
		public Thickness Margins { get; set; }
		public Thickness Padding { get; set; }
		public Font Font { get; set; }
		public Size ChildSpacing { get; set; }

		/// <summary>Margins as applied to the layout; right-to-left mirroring swaps left and right.</summary>
		public Thickness MarginsRtl
		{
			get { return Margins; }
		}

		/// <summary>A copy of this style; the state styles and brushes are shared.</summary>
		public Style Clone()
		{
			return (Style)MemberwiseClone();
		}

		/// <summary>Grows a content rectangle by padding, border and margins to the element's outer rectangle.</summary>
		public Rectangle Inflate(Rectangle r)
		{
			return Margins.Inflate(Border.Inflate(Padding.Inflate(r)));
		}

		internal StringFormat CreateStringFormat()
		{
			StringFormat sf = new StringFormat();
			sf.Alignment = ToStringAlignment(HorizontalAlignment);
			sf.LineAlignment = ToStringAlignment(VerticalAlignment);
			sf.HotkeyPrefix = HotkeyPrefix;
			if (!WordWrap)
				sf.FormatFlags |= StringFormatFlags.NoWrap;
			sf.Trimming = StringTrimming.None;
			return sf;
		}

		static StringAlignment ToStringAlignment(Alignment a)
		{
			return a == Alignment.Center ? StringAlignment.Center : a == Alignment.Far ? StringAlignment.Far : StringAlignment.Near;
		}
	}

	/// <summary>Base of a component theme.</summary>
	public abstract class Theme
	{
		/// <summary>Name of the component the theme is for.</summary>
		protected abstract string ComponentType { get; }
	}
}
