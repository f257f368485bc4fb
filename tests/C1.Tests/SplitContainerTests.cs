/*
 * Builds a shown form holding a docked C1SplitContainer with two panels, each filled by a
 * RichTextBox, and checks layout, header painting, splitter dragging, collapsing and the licence
 * check. Mouse input is simulated by invoking the control's protected OnMouse* methods through
 * reflection. Painting is checked by rendering the control to a bitmap and counting pixels of an
 * exact colour. xUnit builds a new form for each test and disposes it afterwards.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using C1.Win.C1SplitContainer;
using Xunit;

namespace C1.Tests
{
	/// <summary>A form holding a C1SplitContainer with two panels, set up as PRJ_Anag_CAVI_NULLI's designer does.</summary>
	public class SplitContainerTests : IDisposable
	{
		/// <summary>
		/// The docked container fills this 800×500 client area.
		/// </summary>
		readonly Form form = new Form { ClientSize = new Size(800, 500) };
		readonly C1SplitContainer sc = new C1SplitContainer();
		readonly C1SplitterPanel p1 = new C1SplitterPanel(), p2 = new C1SplitterPanel();
		readonly RichTextBox child1 = new RichTextBox { Dock = DockStyle.Fill }, child2 = new RichTextBox { Dock = DockStyle.Fill };

		public SplitContainerTests()
		{
			((ISupportInitialize)sc).BeginInit();
			// Layout is held until every property is set, so the panels are laid out at EndInit
			// and ResumeLayout rather than after each assignment.
			sc.SuspendLayout();
			p1.SuspendLayout();
			p2.SuspendLayout();
			form.SuspendLayout();
			sc.BackColor = Color.FromArgb(240, 240, 240);
			sc.CollapsingCueColor = Color.FromArgb(133, 133, 150);
			sc.Dock = DockStyle.Fill;
			sc.ForeColor = Color.Black;
			sc.Panels.Add(p1);
			sc.Panels.Add(p2);
			p1.Controls.Add(child1);
			p1.Height = 351;
			// SizeRatio is p1's percentage of the height left after the splitter; the layout test
			// checks p1.Height against it.
			p1.SizeRatio = 59.472;
			p1.Text = "Table of cable";
			p2.Controls.Add(child2);
			p2.Height = 240;
			p2.Text = "C.Evo db System - Cable Type";
			form.Controls.Add(sc);
			((ISupportInitialize)sc).EndInit();
			sc.ResumeLayout(false);
			p1.ResumeLayout(false);
			p2.ResumeLayout(false);
			form.ResumeLayout(false);
			// Showing the form and pumping messages creates the handles and runs the pending
			// layout and paint before the tests measure.
			form.Show();
			Application.DoEvents();
		}

		public void Dispose()
		{
			form.Dispose();
		}

		static void Mouse(Control c, string method, int x, int y)
		{
			// The protected handler is called directly, so the event runs synchronously, with
			// coordinates in the control's client space and no real mouse.
			typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance)
				.Invoke(c, new object[] { new MouseEventArgs(MouseButtons.Left, 1, x, y, 0) });
		}

		static void Click(Control c, int x, int y)
		{
			Mouse(c, "OnMouseDown", x, y);
			Mouse(c, "OnMouseUp", x, y);
		}

		int Pixels(Bitmap bmp, Rectangle r, Color color)
		{
			// Counts the pixels whose ARGB equals the colour exactly; r must lie inside the
			// bitmap, because GetPixel throws outside it.
			int n = 0;
			for (int y = r.Top; y < r.Bottom; y++)
				for (int x = r.Left; x < r.Right; x++)
					if (bmp.GetPixel(x, y).ToArgb() == color.ToArgb())
						n++;
			return n;
		}

		[Fact]
		public void PanelsAndHeadersAreLaidOutAndPainted()
		{
			int header = sc.HeaderHeight, client = sc.ClientSize.Height;
			Assert.Equal(header, p1.Top);
			// For example, with a client height of 500 and a 5-pixel splitter, 0.59472 × 495 =
			// 294.39, which rounds to 294.
			Assert.Equal((int)Math.Round(0.59472 * (client - sc.SplitterWidth)), p1.Height);
			Assert.Equal(p1.Bottom + sc.SplitterWidth + header, p2.Top);
			Assert.Equal(client, p2.Bottom);
			Assert.Equal(new Rectangle(0, 0, sc.ClientSize.Width, p1.Bounds.Height), child1.Bounds);
			Assert.Equal(p2.ClientRectangle, child2.Bounds);

			// The caption is drawn in the header band above its panel, in the panel's header colour.
			p1.HeaderForeColor = Color.Red;
			using (Bitmap bmp = new Bitmap(sc.Width, sc.Height))
			{
				sc.DrawToBitmap(bmp, sc.ClientRectangle);
				// More than 20 red pixels in p1's header band show that its caption was drawn
				// there in p1's HeaderForeColor.
				Assert.True(Pixels(bmp, new Rectangle(0, 0, 300, header), Color.Red) > 20);
				// p2's band keeps the container's black ForeColor and has no red, so the header
				// colour is set per panel.
				Assert.True(Pixels(bmp, new Rectangle(0, p2.Top - header, 300, header), Color.Black) > 20);
				Assert.Equal(0, Pixels(bmp, new Rectangle(0, p2.Top - header, 300, header), Color.Red));
			}
		}

		[Fact]
		public void DraggingTheSplitterMovesTheBoundaryBeforeMouseUp()
		{
			int h1 = p1.Height, h2 = p2.Height, atMouseUp = -1;
			// p2's height is read inside the MouseUp handler, so the assert sees the layout as it
			// stands when MouseUp is raised.
			sc.MouseUp += (s, e) => atMouseUp = p2.Height;
			// The press lands in the middle of the splitter bar, which starts at p1's bottom.
			int x = 400, y = p1.Bottom + sc.SplitterWidth / 2;

			Mouse(sc, "OnMouseDown", x, y);
			// Both moves are measured from the press point, so the second move ends 100 pixels
			// above it.
			Mouse(sc, "OnMouseMove", x, y - 60);
			Mouse(sc, "OnMouseMove", x, y - 100);
			Mouse(sc, "OnMouseUp", x, y - 100);

			Assert.Equal(h1 - 100, p1.Height);
			Assert.Equal(h2 + 100, atMouseUp);
			// For example, with h1 = 294 and 495 pixels available, 194 × 100 / 495 = 39.1919…,
			// which is stored as 39.192.
			Assert.Equal(Math.Round((h1 - 100) * 100.0 / (sc.ClientSize.Height - sc.SplitterWidth), 3), p1.SizeRatio);
		}

		[Fact]
		public void CollapsiblePanelCollapsesAndRestores()
		{
			p1.Collapsible = true;
			p2.Collapsible = true;
			Rectangle b1 = p1.Bounds, b2 = p2.Bounds;
			// The part of p1.Height that is neither its bounds nor its header is the collapse
			// strip under the panel, which appears once the panel is collapsible.
			int strip = p1.Height - p1.Bounds.Height - sc.HeaderHeight;
			Assert.True(strip > 0);

			// A click in the middle of the strip below p1 collapses p1.
			Click(sc, sc.Width / 2, p1.Bottom + strip / 2);
			Assert.False(p1.Visible);
			Assert.True(p1.Collapsed);
			// p2 moves up under the strip, a fixed line and its own header, and still reaches the
			// bottom.
			Assert.Equal(strip + sc.FixedLineWidth + sc.HeaderHeight, p2.Top);
			Assert.Equal(sc.ClientSize.Height, p2.Bottom);

			// With p1 collapsed the strip sits at the top, so its middle is at strip / 2; clicking
			// there restores both panels to their old bounds.
			Click(sc, sc.Width / 2, strip / 2);
			Assert.True(p1.Visible);
			Assert.Equal(b1, p1.Bounds);
			Assert.Equal(b2, p2.Bounds);

			// Collapsed set in code does what the handle does.
			p1.Collapsed = true;
			Assert.False(p1.Visible);
			Assert.Equal(strip + sc.FixedLineWidth + sc.HeaderHeight, p2.Top);
			p1.Collapsed = false;
			Assert.True(p1.Visible);
			Assert.False(p1.Collapsed);
			Assert.Equal(b2, p2.Bounds);
		}

		[Fact]
		public void UnlicensedConstructionFollowsTheEvaluationPath()
		{
			using (C1SplitContainer other = new C1SplitContainer())
			{
				// ProviderInfo is looked up by name, and its non-public static Validate(Type,
				// object) is called with the new container.
				Type provider = typeof(C1SplitContainer).Assembly.GetType("C1.Util.Licensing.ProviderInfo");
				object li = provider.GetMethod("Validate", BindingFlags.NonPublic | BindingFlags.Static, null,
					new[] { typeof(Type), typeof(object) }, null).Invoke(null, new object[] { typeof(C1SplitContainer), other });
				Func<string, object> get = name => li.GetType().GetProperty(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(li);
				Assert.Equal("Unlicensed", get("LicenseStatus").ToString());
				// InRange is inclusive, so any value from 0 to 30 days passes.
				Assert.InRange((int)get("EvaluationDaysLeft"), 0, 30);
			}
		}
	}
}
