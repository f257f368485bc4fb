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

        public C1Ribbon()
        {
            Dock = DockStyle.Top;
            Height = 131;
            Controls.Add(_pages);
            Tabs = new RibbonCollection<RibbonTab>((i, tab) => _pages.TabPages.Insert(i, tab.Page), tab => _pages.TabPages.Remove(tab.Page));
        }

        public RibbonCollection<RibbonTab> Tabs { get; private set; }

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
        private readonly FlowLayoutPanel _body = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false, AutoScroll = true };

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
    /// with a large image or a separator takes a column of its own. Columns are built when the group is shown.</summary>
    public class RibbonGroup
    {
        internal readonly TableLayoutPanel View = new TableLayoutPanel { AutoSize = true, ColumnCount = 1, RowCount = 2, Margin = new Padding(1), CellBorderStyle = TableLayoutPanelCellBorderStyle.None, BorderStyle = BorderStyle.FixedSingle };
        private readonly FlowLayoutPanel _columns = new FlowLayoutPanel { AutoSize = true, WrapContents = false, Margin = Padding.Empty, Height = 72 };
        private readonly Label _caption = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, ForeColor = SystemColors.GrayText, AutoSize = true };

        public RibbonGroup()
        {
            View.Controls.Add(_columns, 0, 0);
            View.Controls.Add(_caption, 0, 1);
            Items = new RibbonCollection<RibbonItem>((i, item) => Arrange(), item => { item.Tool.Owner?.Items.Remove(item.Tool); Arrange(); });
            View.HandleCreated += (s, e) => Arrange();
        }

        public string Name
        {
            get { return View.Name; }
            set { View.Name = value; }
        }

        public string Text
        {
            get { return _caption.Text; }
            set { _caption.Text = value; }
        }

        public RibbonCollection<RibbonItem> Items { get; private set; }

        private void Arrange()
        {
            if (!View.IsHandleCreated)
                return;
            _columns.SuspendLayout();
            foreach (ToolStrip old in _columns.Controls)
                old.Items.Clear();
            while (_columns.Controls.Count > 0)
                _columns.Controls[0].Dispose();
            ToolStrip column = null;
            foreach (RibbonItem item in Items)
            {
                bool alone = item.IsLarge || item is RibbonSeparator;
                if (column == null || alone || column.Items.Count == 3 || column.Tag != null)
                {
                    column = new ToolStrip
                    {
                        LayoutStyle = alone ? ToolStripLayoutStyle.HorizontalStackWithOverflow : ToolStripLayoutStyle.VerticalStackWithOverflow,
                        GripStyle = ToolStripGripStyle.Hidden,
                        CanOverflow = false,
                        Dock = DockStyle.None,
                        AutoSize = !alone,
                        Height = 72,
                        Margin = Padding.Empty,
                        ImageScalingSize = item.IsLarge ? new Size(32, 32) : new Size(16, 16),
                        RenderMode = ToolStripRenderMode.System,
                        Tag = alone ? item : null
                    };
                    _columns.Controls.Add(column);
                }
                column.Items.Add(item.Tool);
                if (alone)
                    column.Width = column.PreferredSize.Width;
            }
            _columns.ResumeLayout();
        }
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
