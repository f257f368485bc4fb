// Stand-in for the C1 command and docking controls (C1CommandHolder, C1Command, C1CommandDock, C1DockingTab,
// C1DockingTabPage): a WinForms panel, tab control and tab pages; the command holder keeps its commands.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public enum VisualStyle
    {
        Custom,
        Office2007Blue
    }

    public enum TabSizeModeEnum
    {
        Fit
    }

    public enum TabStyleEnum
    {
        OneNote
    }

    /// <summary>A command: text, image and shortcut text, kept by a C1CommandHolder.</summary>
    public class C1Command : Component
    {
        public string Name { get; set; }
        public string Text { get; set; }
        public Image Image { get; set; }
        public string ShortcutText { get; set; }
    }

    /// <summary>Holds the commands of its owner form.</summary>
    public class C1CommandHolder : Component, ISupportInitialize
    {
        private readonly Collection<C1Command> _commands = new Collection<C1Command>();

        public Collection<C1Command> Commands { get { return _commands; } }

        public Form Owner { get; set; }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }
    }

    /// <summary>The docked area that holds a docking tab.</summary>
    public class C1CommandDock : Panel, ISupportInitialize
    {
        public int Id { get; set; }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }
    }

    /// <summary>A tab control docked in a C1CommandDock. While AutoHiding, the dock shrinks to the tab strip
    /// and opens again while the pointer is over it.</summary>
    public class C1DockingTab : TabControl, ISupportInitialize
    {
        private bool _autoHiding;
        private int _openWidth;

        public C1DockingTab()
        {
            Dock = DockStyle.Fill;
        }

        public BorderStyle BorderStyle { get; set; }
        public bool CanAutoHide { get; set; }
        public bool CanMoveTabs { get; set; }
        public int Indent { get; set; }
        public bool SelectedTabBold { get; set; }
        public bool ShowCaption { get; set; }
        public TabSizeModeEnum TabSizeMode { get; set; }
        public int TabsSpacing { get; set; }
        public TabStyleEnum TabStyle { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBase { get; set; }

        public bool AutoHiding
        {
            get { return _autoHiding; }
            set
            {
                if (value == _autoHiding)
                    return;
                _autoHiding = value;
                if (Parent == null)
                    return;
                if (value)
                    _openWidth = Parent.Width;
                Open(!value);
            }
        }

        private void Open(bool open)
        {
            Parent.Width = open ? _openWidth : ItemSize.Height + 4;
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            if (_autoHiding && Parent != null)
                Open(true);
            base.OnMouseEnter(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            if (_autoHiding && Parent != null && !Parent.ClientRectangle.Contains(Parent.PointToClient(Cursor.Position)))
                Open(false);
            base.OnMouseLeave(e);
        }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { }
    }

    /// <summary>A page of a C1DockingTab; with CaptionVisible it shows its Text in a caption bar above its controls.</summary>
    public class C1DockingTabPage : TabPage
    {
        private const int CaptionHeight = 22;

        public bool CaptionVisible
        {
            get { return Padding.Top == CaptionHeight; }
            set { Padding = new Padding(0, value ? CaptionHeight : 0, 0, 0); Invalidate(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!CaptionVisible)
                return;
            Rectangle bar = new Rectangle(0, 0, Width, CaptionHeight);
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, bar);
            TextRenderer.DrawText(e.Graphics, Text, Font, bar, SystemColors.ActiveCaptionText, TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }
    }
}
