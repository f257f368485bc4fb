// Stand-in for the C1.Framework element tree (Element, BasePanel, TextElement, ElementList): written
// from how the 004 files (XViewSurface, XTextElement, XSplitterV, ScUtil) call it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace C1.Framework
{
	/// <summary>A rectangular, styled part of an XView, with child elements.</summary>
	public class Element
	{
		internal Element _parent;
		ElementList _children;
		Style _style;
		Rectangle _bounds;
		bool _visible = true, _enabled = true;
		internal bool _dirty = true;

		public Element Parent { get { return _parent; } }

		public ElementList Children
		{
			get { return _children ?? (_children = new ElementList(this)); }
		}

		/// <summary>The control that hosts the tree this element belongs to.</summary>
		public virtual Control HostControl
		{
			get { return _parent == null ? null : _parent.HostControl; }
		}

		public Style Style
		{
			get { return _style; }
			set { _style = value; Invalidate(); }
		}

		/// <summary>The style for the current state: disabled, pressed, hot or normal.</summary>
		public Style RenderStyle
		{
			get
			{
				Style st = _style ?? (_style = new Style());
				if (!IsEnabled)
					return st.Disabled ?? st;
				XView view = HostControl as XView;
				if (view != null && view.PressedElement == this && st.Pressed != null)
					return st.Pressed;
				if (view != null && view.HotElement == this && st.Hot != null)
					return st.Hot;
				return st;
			}
		}

		/// <summary>Bounds in the host's element coordinates.</summary>
		public Rectangle Bounds { get { return _bounds; } }

		public int Width
		{
			get { return _bounds.Width; }
			set { _bounds.Width = value; }
		}

		public int Height
		{
			get { return _bounds.Height; }
			set { _bounds.Height = value; }
		}

		public Size Size
		{
			get { return _bounds.Size; }
			set { _bounds.Size = value; }
		}

		public bool Visible
		{
			get { return _visible; }
			set { if (_visible != value) { _visible = value; SetDirty(); } }
		}

		public bool Enabled
		{
			get { return _enabled; }
			set { if (_enabled != value) { _enabled = value; Invalidate(); } }
		}

		public bool IsVisible { get { return _visible && (_parent == null || _parent.IsVisible); } }

		public bool IsEnabled { get { return _enabled && (_parent == null || _parent.IsEnabled); } }

		public bool RightToLeft { get; set; }

		/// <summary>Text the host shows as a tooltip while the pointer is over this element; by default the parent's.</summary>
		public virtual string ToolTipText { get { return _parent == null ? null : _parent.ToolTipText; } }

		public bool IsDirty { get { return _dirty; } }

		/// <summary>Marks this element and its ancestors for a new layout, and repaints the host.</summary>
		public void SetDirty()
		{
			for (Element e = this; e != null; e = e._parent)
				e._dirty = true;
			Control host = HostControl;
			if (host != null)
				host.Invalidate();
		}

		public void SetSize(int width, int height)
		{
			if (_bounds.Width != width || _bounds.Height != height)
			{
				_bounds.Size = new Size(width, height);
				SetDirty();
			}
		}

		/// <summary>Places the element and lays it out when its bounds changed or it is dirty.</summary>
		public virtual void SetBounds(Graphics g, Rectangle bounds)
		{
			if (bounds != _bounds)
			{
				_bounds = bounds;
				_dirty = true;
			}
			if (_dirty)
				Layout(g);
		}

		/// <summary>Lays out the element's content.</summary>
		public virtual void Layout(Graphics g)
		{
			_dirty = false;
		}

		/// <summary>Repaints the element's area on the host.</summary>
		public void Invalidate()
		{
			XView view = HostControl as XView;
			if (view != null)
				view.Invalidate(view.GetBounds(this));
		}

		/// <summary>The area inside margins, border and padding.</summary>
		protected Rectangle ContentBounds
		{
			get
			{
				Style st = RenderStyle;
				return st.Padding.Deflate(st.Border.Deflate(st.MarginsRtl.Deflate(_bounds)));
			}
		}

		/// <summary>Paints background, border, content and children.</summary>
		public virtual void Render(Graphics g)
		{
			if (!_visible || _bounds.Width <= 0 || _bounds.Height <= 0)
				return;
			Style st = RenderStyle;
			Rectangle r = st.MarginsRtl.Deflate(_bounds);
			RenderBackground(g, st, r);
			RenderBorder(g, st, r);
			RenderContent(g, st.Padding.Deflate(st.Border.Deflate(r)));
			if (_children != null)
				foreach (Element child in _children)
					child.Render(g);
		}

		protected virtual void RenderBackground(Graphics g, Style st, Rectangle r)
		{
			if (st.BackBrush != null)
				g.FillRectangle(st.BackBrush, r);
			else if (!st.BackColor.IsEmpty && st.BackColor.A > 0)
				using (Brush b = new SolidBrush(st.BackColor))
					g.FillRectangle(b, r);
			Image img = st.BackImage;
			if (img == null)
				return;
			switch (st.BackImageScaling)
			{
				case ImageScaling.Stretch:
					g.DrawImage(img, r);
					break;
				case ImageScaling.Tile:
					using (TextureBrush tb = new TextureBrush(img))
					{
						tb.TranslateTransform(r.X, r.Y);
						g.FillRectangle(tb, r);
					}
					break;
				case ImageScaling.Scale:
					float k = Math.Min((float)r.Width / img.Width, (float)r.Height / img.Height);
					g.DrawImage(img, Align(r, new Size((int)(img.Width * k), (int)(img.Height * k)), st.BackImageAlignment));
					break;
				default:
					g.DrawImage(img, Align(r, img.Size, st.BackImageAlignment));
					break;
			}
		}

		static Rectangle Align(Rectangle r, Size s, ImageAlignment a)
		{
			int col = (int)a % 3, row = (int)a / 3;
			return new Rectangle(r.X + (r.Width - s.Width) * col / 2, r.Y + (r.Height - s.Height) * row / 2, s.Width, s.Height);
		}

		protected virtual void RenderBorder(Graphics g, Style st, Rectangle r)
		{
			Thickness b = st.Border;
			if (st.BorderColor.IsEmpty || (b.Left | b.Top | b.Right | b.Bottom) == 0)
				return;
			using (Brush br = new SolidBrush(st.BorderColor))
			{
				g.FillRectangle(br, r.X, r.Y, r.Width, b.Top);
				g.FillRectangle(br, r.X, r.Bottom - b.Bottom, r.Width, b.Bottom);
				g.FillRectangle(br, r.X, r.Y, b.Left, r.Height);
				g.FillRectangle(br, r.Right - b.Right, r.Y, b.Right, r.Height);
			}
		}

		/// <summary>Paints what the element shows inside its content area.</summary>
		public virtual void RenderContent(Graphics g, Rectangle r)
		{
		}

		/// <summary>The deepest visible element at p (host element coordinates), or null.</summary>
		public Element HitTest(Point p)
		{
			if (!_visible || !_bounds.Contains(p))
				return null;
			if (_children != null)
				for (int i = _children.Count - 1; i >= 0; i--)
				{
					Element hit = _children[i].HitTest(p);
					if (hit != null)
						return hit;
				}
			return this;
		}

		// Mouse input routed by the host view. The element that got the button press keeps
		// receiving moves until the button is released. Clicks go up to the parent unless handled.
		// The event arguments carry client coordinates of the host.
		protected internal virtual void OnMouseDown(MouseEventArgs e) { }
		protected internal virtual void OnMouseMove(MouseEventArgs e) { }
		protected internal virtual void OnMouseUp(MouseEventArgs e) { }

		protected internal virtual void OnClick(MouseEventArgs e)
		{
			if (_parent != null) _parent.OnClick(e);
		}

		protected internal virtual void OnDoubleClick(MouseEventArgs e)
		{
			if (_parent != null) _parent.OnDoubleClick(e);
		}
	}

	/// <summary>An element that arranges child elements.</summary>
	public class BasePanel : Element
	{
		public override void Layout(Graphics g)
		{
			LayoutChildren(g);
			base.Layout(g);
		}

		/// <summary>Default arrangement: every child fills the content area.</summary>
		protected virtual void LayoutChildren(Graphics g)
		{
			Rectangle r = ContentBounds;
			foreach (Element child in Children)
				child.SetBounds(g, r);
		}
	}

	/// <summary>An element that shows a line of text with its style's font, brush and alignment.</summary>
	public class TextElement : Element
	{
		string _text = string.Empty;

		public string Text
		{
			get { return _text; }
			set { _text = value ?? string.Empty; Invalidate(); }
		}

		public override void RenderContent(Graphics g, Rectangle r)
		{
			RenderContent(RenderStyle, g, _text, r);
		}

		public void RenderContent(Style st, Graphics g, string text, Rectangle r)
		{
			if (string.IsNullOrEmpty(text) || r.Width <= 0 || r.Height <= 0)
				return;
			using (StringFormat sf = st.CreateStringFormat())
			{
				Brush brush = st.ForeBrush;
				using (Brush own = brush == null ? new SolidBrush(ForeColor(st)) : null)
					g.DrawString(text, FontOf(st), brush ?? own, r, sf);
			}
		}

		/// <summary>The size text takes with the style; maxWidth below zero means no limit.</summary>
		public Size Measure(Style st, Graphics g, string text, int maxWidth)
		{
			using (StringFormat sf = st.CreateStringFormat())
			{
				SizeF s = g.MeasureString(text ?? string.Empty, FontOf(st), maxWidth < 0 ? int.MaxValue : maxWidth, sf);
				return new Size((int)Math.Ceiling(s.Width), (int)Math.Ceiling(s.Height));
			}
		}

		Font FontOf(Style st)
		{
			Control host = HostControl;
			return st.Font ?? (host != null ? host.Font : Control.DefaultFont);
		}

		Color ForeColor(Style st)
		{
			Control host = HostControl;
			return !st.ForeColor.IsEmpty ? st.ForeColor : host != null ? host.ForeColor : Control.DefaultForeColor;
		}
	}

	/// <summary>The ordered children of an element; adding sets the child's parent.</summary>
	public class ElementList : IEnumerable<Element>
	{
		readonly Element _owner;
		readonly List<Element> _list = new List<Element>();

		internal ElementList(Element owner)
		{
			_owner = owner;
		}

		public int Count { get { return _list.Count; } }

		public Element this[int index] { get { return _list[index]; } }

		public void Add(Element e)
		{
			if (e._parent != null && e._parent != _owner)
				e._parent.Children._list.Remove(e);
			e._parent = _owner;
			e._dirty = true;
			_list.Add(e);
			_owner.SetDirty();
		}

		public void Clear()
		{
			foreach (Element e in _list)
				if (e._parent == _owner)
					e._parent = null;
			_list.Clear();
			_owner.SetDirty();
		}

		public IEnumerator<Element> GetEnumerator() { return _list.GetEnumerator(); }

		IEnumerator IEnumerable.GetEnumerator() { return _list.GetEnumerator(); }
	}
}
