// Stand-in for the theme helpers the C1Themes shared files use (theme control interface, brush helper,
// radial theme brushes, value store and conversions). Written from how C1SplitContainer, C1ThemeProxy and
// ThemeBrushes call them; the text format of ValuesStore and Utils is this build's own.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Linq;
using System.Text;
using C1.Win.C1Themes.Shared.Utils;

namespace C1.Win.C1Themes
{
	/// <summary>A control that takes its appearance from a theme.</summary>
	public interface IC1ThemeControl
	{
		void ThemeChanged(object newTheme);
	}
}

namespace C1.Win.C1Themes.Shared
{
	/// <summary>How DrawHelper scales an image into a rectangle.</summary>
	internal enum ImageScaling { Hide, Stretch, TileStretch, TileStretchHorizontal, TileStretchVertical, Tile, Scale, Clip }

	/// <summary>Where DrawHelper places an image in a rectangle.</summary>
	internal enum ImageAlignment
	{
		LeftTop, CenterTop, RightTop, LeftCenter, CenterCenter, RightCenter, LeftBottom, CenterBottom, RightBottom
	}

	internal static class ThemeVersions
	{
		/// <summary>Format version assumed for themes that state none.</summary>
		internal static readonly Version InitialFormatVersion = new Version(1, 0);
	}

	internal static class ThemeBrushHelper
	{
		/// <summary>The brush stored in the theme at path, or null.</summary>
		internal static ThemeBrushBase CreateThemeBrush(C1ThemeProxy theme, string path)
		{
			return theme.GetBrush(path, null);
		}
	}

	/// <summary>Radial gradient from a centre colour to a surround colour.</summary>
	internal class ThemeTwoColorRadialBrush : ThemeGradientBrush
	{
		Color center = Color.Transparent, surround = Color.Transparent;
		Blend blend;

		protected override void EncodeValues(ValuesStore store)
		{
			store.Add(Utils.Utils.ColorToString(center));
			store.Add(Utils.Utils.ColorToString(surround));
			store.Add(Utils.Utils.BlendToString(blend));
		}

		protected override bool DecodeValues(ValuesStore store)
		{
			return store.Next() && Utils.Utils.TryColorFromString(store.Value, out center)
				&& store.Next() && Utils.Utils.TryColorFromString(store.Value, out surround)
				&& store.Next() && Utils.Utils.TryBlendFromString(store.Value, out blend);
		}

		public override void AssignFrom(ThemeBrushBase source)
		{
			ThemeTwoColorRadialBrush tb = source as ThemeTwoColorRadialBrush;
			if (tb != null) { center = tb.center; surround = tb.surround; blend = tb.blend; }
		}

		public override Brush GetBrush(Rectangle brushRect)
		{
			PathGradientBrush b = RadialBrush.Create(brushRect);
			if (b == null) return null;
			b.CenterColor = center;
			b.SurroundColors = new[] { surround };
			if (blend != null) b.Blend = blend;
			return b;
		}

		public override bool Equals(object obj)
		{
			ThemeTwoColorRadialBrush b = obj as ThemeTwoColorRadialBrush;
			return b != null && center.ToArgb() == b.center.ToArgb() && surround.ToArgb() == b.surround.ToArgb()
				&& Utils.Utils.IsBlendEqual(blend, b.blend);
		}

		public override int GetHashCode()
		{
			return center.ToArgb() ^ surround.ToArgb();
		}
	}

	/// <summary>Radial gradient through several colours.</summary>
	internal class ThemeMultiColorRadialBrush : ThemeGradientBrush
	{
		ColorBlend blend;

		protected override void EncodeValues(ValuesStore store)
		{
			store.Add(Utils.Utils.ColorBlendToString(blend));
		}

		protected override bool DecodeValues(ValuesStore store)
		{
			return store.Next() && Utils.Utils.TryColorBlendFromString(store.Value, out blend);
		}

		public override void AssignFrom(ThemeBrushBase source)
		{
			ThemeMultiColorRadialBrush tb = source as ThemeMultiColorRadialBrush;
			if (tb != null) blend = tb.blend;
		}

		public override Brush GetBrush(Rectangle brushRect)
		{
			PathGradientBrush b = RadialBrush.Create(brushRect);
			if (b != null && blend != null) b.InterpolationColors = blend;
			return b;
		}

		public override bool Equals(object obj)
		{
			ThemeMultiColorRadialBrush b = obj as ThemeMultiColorRadialBrush;
			return b != null && Utils.Utils.IsColorBlendEqual(blend, b.blend);
		}

		public override int GetHashCode()
		{
			return blend == null ? 0 : blend.Colors.Length;
		}
	}

	static class RadialBrush
	{
		/// <summary>A gradient over the ellipse filling r; null for an empty rectangle.</summary>
		internal static PathGradientBrush Create(Rectangle r)
		{
			if (r.Width == 0 || r.Height == 0) return null;
			using (GraphicsPath path = new GraphicsPath())
			{
				path.AddEllipse(r);
				return new PathGradientBrush(path);
			}
		}
	}
}

namespace C1.Win.C1Themes.Shared.Utils
{
	/// <summary>A list of text values packed into one string: values separated by ';', with '\' escaping
	/// ';' and '\' inside a value. Reading moves through the values with Next.</summary>
	internal class ValuesStore
	{
		readonly StringBuilder _data = new StringBuilder();
		readonly string _source;
		int _pos;

		public ValuesStore() { }

		public ValuesStore(string data)
		{
			_source = data ?? string.Empty;
		}

		public string Value { get; private set; }

		public void Add(string value)
		{
			if (_data.Length > 0) _data.Append(';');
			foreach (char c in value ?? string.Empty)
			{
				if (c == ';' || c == '\\') _data.Append('\\');
				_data.Append(c);
			}
		}

		public string GetData()
		{
			return _data.ToString();
		}

		/// <summary>Reads the next value into Value; false when there is none.</summary>
		public bool Next()
		{
			if (_source == null || _pos > _source.Length) return false;
			StringBuilder sb = new StringBuilder();
			for (; _pos < _source.Length && _source[_pos] != ';'; _pos++)
			{
				if (_source[_pos] == '\\' && _pos + 1 < _source.Length) _pos++;
				sb.Append(_source[_pos]);
			}
			_pos++;
			Value = sb.ToString();
			return true;
		}
	}

	/// <summary>Text forms of the values theme brushes store. Lists use ',' and colour stops use ' '.</summary>
	internal static class Utils
	{
		static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

		public static string ColorToString(Color c)
		{
			return "#" + c.ToArgb().ToString("X8", Inv);
		}

		public static bool TryColorFromString(string s, out Color c)
		{
			int argb;
			c = Color.Empty;
			if (s == null || !s.StartsWith("#") || !int.TryParse(s.Substring(1), NumberStyles.HexNumber, Inv, out argb))
				return false;
			c = Color.FromArgb(argb);
			return true;
		}

		public static string BoolToString(bool b)
		{
			return b ? "1" : "0";
		}

		public static bool TryBoolFromString(string s, out bool b)
		{
			b = s == "1";
			return s == "1" || s == "0";
		}

		public static string BlendToString(Blend b)
		{
			return b == null ? string.Empty : Floats(b.Factors) + " " + Floats(b.Positions);
		}

		public static bool TryBlendFromString(string s, out Blend b)
		{
			b = null;
			if (string.IsNullOrEmpty(s)) return true;
			string[] parts = s.Split(' ');
			float[] f, p;
			if (parts.Length != 2 || !TryFloats(parts[0], out f) || !TryFloats(parts[1], out p) || f.Length != p.Length)
				return false;
			b = new Blend(f.Length) { Factors = f, Positions = p };
			return true;
		}

		public static bool IsBlendEqual(Blend a, Blend b)
		{
			return a == b || (a != null && b != null && a.Factors.SequenceEqual(b.Factors) && a.Positions.SequenceEqual(b.Positions));
		}

		public static string ColorBlendToString(ColorBlend b)
		{
			return b == null ? string.Empty
				: string.Join(",", b.Colors.Select(ColorToString)) + " " + Floats(b.Positions);
		}

		public static bool TryColorBlendFromString(string s, out ColorBlend b)
		{
			b = null;
			if (string.IsNullOrEmpty(s)) return true;
			string[] parts = s.Split(' ');
			float[] p;
			if (parts.Length != 2 || !TryFloats(parts[1], out p)) return false;
			string[] cs = parts[0].Split(',');
			Color[] colors = new Color[cs.Length];
			for (int i = 0; i < cs.Length; i++)
				if (!TryColorFromString(cs[i], out colors[i])) return false;
			if (colors.Length != p.Length) return false;
			b = new ColorBlend(p.Length) { Colors = colors, Positions = p };
			return true;
		}

		public static bool IsColorBlendEqual(ColorBlend a, ColorBlend b)
		{
			return a == b || (a != null && b != null && a.Positions.SequenceEqual(b.Positions)
				&& a.Colors.Select(c => c.ToArgb()).SequenceEqual(b.Colors.Select(c => c.ToArgb())));
		}

		static string Floats(float[] v)
		{
			return string.Join(",", v.Select(x => x.ToString("R", Inv)));
		}

		static bool TryFloats(string s, out float[] v)
		{
			string[] parts = s.Split(',');
			v = new float[parts.Length];
			for (int i = 0; i < parts.Length; i++)
				if (!float.TryParse(parts[i], NumberStyles.Float, Inv, out v[i])) return false;
			return true;
		}
	}
}
