// Stand-in for the C1 ribbon control (C1Ribbon, RibbonTab, RibbonGroup, its toolbar holders and VisualStyle):
// a WinForms tab control whose pages show the groups, each group its items in columns above its caption.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public enum VisualStyle
    {
        Office2010Blue
    }

    /// <summary>The ribbon: one page per tab, docked at the top of its form.</summary>
    public class C1Ribbon : Control, ISupportInitialize
    {
        private readonly TabControl _pages = new TabControl { Dock = DockStyle.Fill };
        private int _openHeight;

        public C1Ribbon()
        {
            Dock = DockStyle.Top;
            Height = 131;
            Controls.Add(_pages);
            _pages.MouseDoubleClick += (s, e) => OnDoubleClick(e);
            Tabs = new RibbonCollection<RibbonTab>((i, tab) => _pages.TabPages.Insert(i, tab.Page), tab => _pages.TabPages.Remove(tab.Page));
        }

        public RibbonCollection<RibbonTab> Tabs { get; private set; }

        /// <summary>A minimized ribbon shows only its tab headers.</summary>
        public bool Minimized
        {
            get { return _openHeight > 0; }
            set
            {
                if (value == Minimized)
                    return;
                if (value)
                    _openHeight = Height;
                Height = value ? _pages.DisplayRectangle.Top + 2 : _openHeight;
                if (!value)
                    _openHeight = 0;
            }
        }

        public C1.Framework.AutoSizeElement AutoSizeElement { get; set; }

        public VisualStyle VisualStyle { get; set; }

        public RibbonApplicationMenu ApplicationMenuHolder { get; set; }
        public RibbonQat QatHolder { get; set; }
        public RibbonConfigToolBar ConfigToolBarHolder { get; set; }
        public RibbonTopToolBar TopToolBarHolder { get; set; }
        public RibbonBottomToolBar BottomToolBarHolder { get; set; }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }
    }

    public class RibbonTab
    {
        internal readonly TabPage Page = new TabPage();
        private readonly FlowLayoutPanel _body = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false };

        public RibbonTab()
        {
            Page.Controls.Add(_body);
            Groups = new RibbonCollection<RibbonGroup>((i, g) => { _body.Controls.Add(g.View); _body.Controls.SetChildIndex(g.View, i); }, g => _body.Controls.Remove(g.View));
        }

        public string Name
        {
            get { return Page.Name; }
            set { Page.Name = value; }
        }

        public string Text
        {
            get { return Page.Text; }
            set { Page.Text = value; }
        }

        public RibbonCollection<RibbonGroup> Groups { get; private set; }
    }

    /// <summary>A framed group of items with its caption below. Small items stack three to a column; an item
    /// with a large image takes a column of its own; a separator is a line between columns. Columns are built when the group is shown.</summary>
    public class RibbonGroup
    {
        internal readonly Panel View = new Panel { BorderStyle = BorderStyle.FixedSingle, Margin = new Padding(1) };
        private readonly FlowLayoutPanel _columns = new FlowLayoutPanel { WrapContents = false, Margin = Padding.Empty };
        private readonly Label _caption = new Label { TextAlign = ContentAlignment.MiddleCenter, ForeColor = SystemColors.GrayText };

        public RibbonGroup()
        {
            View.Controls.Add(_columns);
            View.Controls.Add(_caption);
            Items = new RibbonCollection<RibbonItem>((i, item) => Arrange(), item => { item.Tool.Owner?.Items.Remove(item.Tool); Arrange(); });
            View.HandleCreated += (s, e) => Arrange();
            _columns.Layout += (s, e) => Fit();
        }

        public string Name
        {
            get { return View.Name; }
            set { View.Name = value; }
        }

        public string Text
        {
            get { return _caption.Text; }
            set { _caption.Text = value; Fit(); }
        }

        public RibbonCollection<RibbonItem> Items { get; private set; }

        private void Arrange()
        {
            if (!View.IsHandleCreated)
                return;
            _columns.SuspendLayout();
            foreach (Control old in _columns.Controls)
                (old as ToolStrip)?.Items.Clear();
            while (_columns.Controls.Count > 0)
                _columns.Controls[0].Dispose();
            ToolStrip column = null;
            foreach (RibbonItem item in Items)
            {
                if (item is RibbonSeparator)
                {
                    _columns.Controls.Add(new Label { AutoSize = false, Size = new Size(2, 70), BorderStyle = BorderStyle.Fixed3D, Margin = new Padding(2) });
                    column = null;
                    continue;
                }
                if (column == null || item.IsLarge || column.Items.Count == 3 || column.Tag != null)
                {
                    column = new ToolStrip
                    {
                        Dock = DockStyle.None,
                        LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow,
                        GripStyle = ToolStripGripStyle.Hidden,
                        CanOverflow = false,
                        Margin = Padding.Empty,
                        Padding = Padding.Empty,
                        ImageScalingSize = item.IsLarge ? new Size(32, 32) : new Size(16, 16),
                        Renderer = new ColumnRenderer(),
                        Tag = item.IsLarge ? item : null
                    };
                    _columns.Controls.Add(column);
                }
                column.Items.Add(item.Tool);
            }
            _columns.ResumeLayout();
            Fit();
        }

        /// <summary>Sizes the frame to the width of the columns, with the caption along its bottom.</summary>
        private void Fit()
        {
            const int height = 100, captionHeight = 17;
            int width = Math.Max(_columns.PreferredSize.Width, _caption.PreferredWidth);
            _columns.SetBounds(0, 0, width, height - captionHeight);
            _caption.SetBounds(0, height - captionHeight, width, captionHeight);
            View.ClientSize = new Size(width, height);
        }
    }

    /// <summary>Draws a group's column without the toolbar border.</summary>
    internal sealed class ColumnRenderer : ToolStripSystemRenderer
    {
        protected override void OnRenderToolStripBorder(ToolStripRenderEventArgs e) { }
    }

    /// <summary>Base of the ribbon's holder objects (application menu, quick access and other toolbars); none of
    /// them holds items here, so they only keep their settings.</summary>
    public abstract class RibbonToolBarHolder
    {
        protected RibbonToolBarHolder()
        {
            Visible = true;
        }

        public string Name { get; set; }

        public bool Visible { get; set; }
    }

    public class RibbonApplicationMenu : RibbonToolBarHolder { }

    public class RibbonQat : RibbonToolBarHolder { }

    public class RibbonConfigToolBar : RibbonToolBarHolder { }

    public class RibbonTopToolBar : RibbonToolBarHolder { }

    public class RibbonBottomToolBar : RibbonToolBarHolder { }
}
