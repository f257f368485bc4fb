// Stand-in for the C1 status bar: an XView docked at the bottom of its form that shows its left pane items
// from the left edge and its right pane items against the right edge, on a WinForms StatusStrip.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public class C1StatusBar : C1.Framework.XView, ISupportInitialize
    {
        private readonly StatusStrip _strip = new StatusStrip { Dock = DockStyle.Fill, SizingGrip = false, ShowItemToolTips = true };
        private readonly ToolStripStatusLabel _gap = new ToolStripStatusLabel { Spring = true };

        public C1StatusBar()
        {
            Dock = DockStyle.Bottom;
            Height = 22;
            _strip.Items.Add(_gap);
            Controls.Add(_strip);
            // The bar grows when its items need more than the height it was given (fonts differ between systems).
            _strip.Layout += (s, e) => Height = Math.Max(Height, _strip.PreferredSize.Height);
            LeftPaneItems = RibbonCollection<RibbonItem>.Of(_strip.Items, () => 0);
            RightPaneItems = RibbonCollection<RibbonItem>.Of(_strip.Items, () => _strip.Items.IndexOf(_gap) + 1);
        }

        public RibbonCollection<RibbonItem> LeftPaneItems { get; private set; }

        public RibbonCollection<RibbonItem> RightPaneItems { get; private set; }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }
    }
}
