/*
 * Text element that, when its owner asks for auto-ellipsis, shortens its text until the measured,
 * style-inflated size fits the element, ending it with an ellipsis and giving the owner the full
 * text as a tooltip; otherwise the owner's tooltip is cleared.
 */
using System;
using System.Text;
using System.Windows.Forms;

using C1.Framework;
using System.Drawing;

namespace C1.Win.C1SplitContainer
{
	internal class XTextElement : TextElement
	{
		IEllipsisAware _owner;

		internal XTextElement(IEllipsisAware owner)
		{
			_owner = owner;
		}

		public override void RenderContent(Graphics g, Rectangle r)
		{
			string text = Text;
			Style st = RenderStyle;
			bool addToolTip = false;

			if (_owner.AutoEllipsis)
			{
				StringBuilder sb = new StringBuilder(text);

				int cnt = text.Length;
				bool fit = false;
				// Each pass drops one character, or two when an accelerator prefix would dangle,
				// and overwrites the new last character with the ellipsis; e.g. "Hello World"
				// becomes "Hello Wor…".
				while (cnt > 1 && !fit)
				{
					Rectangle sizeRect = Rectangle.Empty;
					sizeRect.Size = Measure(st, g, text, -1);
					sizeRect = st.Inflate(sizeRect);

					fit = true;
					if (sizeRect.Width > Width || sizeRect.Height > Height)
					{
						if (!addToolTip)
						{
							_owner.SetEllipsisToolTip(text);
							addToolTip = true;
						}

						--cnt;

						// check for Accelerator
						bool acceloff = true;
						// An odd run of '&' before the ellipsis position is an unpaired
						// accelerator marker and is dropped; an even run is literal ampersands.
						int i = cnt - 2;
						while (i >= 0 && sb[i] == '&')
						{
							--i;
							acceloff = !acceloff;
						}

						if (!acceloff)
							--cnt; // remove accelerator

						// Trailing whitespace before the ellipsis is trimmed as well.
						while (cnt > 1 && Char.IsWhiteSpace(sb[cnt - 2]))
						{
							--cnt;
						}

						// Add the ellipsis
						sb.Length = cnt;
						sb[cnt - 1] = '\x2026';
						text = sb.ToString();

						fit = false;
					}
				}
			}

			if (!addToolTip)
			{
				_owner.SetEllipsisToolTip(string.Empty);
			}

			// render
			base.RenderContent(st, g, text, r);
		}

		static void ExtendToOtherSiblings(Element child, ref Rectangle rect)
		{
			Element parent = child.Parent;
			if (parent.Children.Count > 1)
			{
				Rectangle cb = child.Bounds;
				Size spacing = parent.RenderStyle.ChildSpacing;

				foreach (Element e in parent.Children)
				{
					if ((object)e != (object)child && e.Visible)
					{
						Rectangle rcOther = e.Bounds;
						if (rcOther.Width > 0 && rcOther.Bottom > cb.Top && rcOther.Top < cb.Bottom)
							rect.Width += rcOther.Width + spacing.Width;

						if (rcOther.Height > 0 && rcOther.Right > cb.Left && rcOther.Left < cb.Right)
							rect.Height += rcOther.Height + spacing.Height;
					}
				}
			}
		}
	}
}
