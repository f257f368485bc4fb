// Stand-in for the C1 ribbon items (button, toggle button, check box, combo box, label, separator,
// progress bar, menu): each one wraps a WinForms ToolStrip item, shown in a ribbon group or a status bar.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    /// <summary>A collection that passes each insert and removal on to the view that shows its members.</summary>
    public class RibbonCollection<T> : Collection<T>
    {
        private readonly Action<int, T> _inserted;
        private readonly Action<T> _removed;

        internal RibbonCollection(Action<int, T> inserted, Action<T> removed)
        {
            _inserted = inserted;
            _removed = removed;
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            _inserted(index, item);
        }

        protected override void RemoveItem(int index)
        {
            _removed(this[index]);
            base.RemoveItem(index);
        }

        protected override void ClearItems()
        {
            foreach (T item in this)
                _removed(item);
            base.ClearItems();
        }

        /// <summary>A collection of ribbon items shown in a ToolStrip item collection, from position offset() on.</summary>
        internal static RibbonCollection<RibbonItem> Of(ToolStripItemCollection tools, Func<int> offset)
        {
            return new RibbonCollection<RibbonItem>((i, item) => tools.Insert(offset() + i, item.Tool), item => tools.Remove(item.Tool));
        }
    }

    /// <summary>Base of the ribbon items: the common properties map onto the wrapped ToolStrip item.</summary>
    public abstract class RibbonItem
    {
        internal readonly ToolStripItem Tool;
        private Image _smallImage, _largeImage;

        protected RibbonItem(ToolStripItem tool)
        {
            Tool = tool;
        }

        public string Name
        {
            get { return Tool.Name; }
            set { Tool.Name = value; }
        }

        public virtual string Text
        {
            get { return Tool.Text; }
            set { Tool.Text = value; }
        }

        public bool Enabled
        {
            get { return Tool.Enabled; }
            set { Tool.Enabled = value; }
        }

        public bool Visible
        {
            get { return Tool.Available; }
            set { Tool.Available = value; }
        }

        public string ToolTip
        {
            get { return Tool.ToolTipText; }
            set { Tool.ToolTipText = value; }
        }

        public Image SmallImage
        {
            get { return _smallImage; }
            set { _smallImage = value; ShowImage(); }
        }

        /// <summary>An item with a large image takes a whole column of its ribbon group, image above text.</summary>
        public Image LargeImage
        {
            get { return _largeImage; }
            set { _largeImage = value; ShowImage(); }
        }

        internal bool IsLarge { get { return _largeImage != null; } }

        protected virtual void ShowImage()
        {
            Tool.Image = _largeImage ?? _smallImage;
            Tool.TextImageRelation = IsLarge ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
        }

        /// <summary>The text a combo box shows for this item in its list.</summary>
        public override string ToString()
        {
            return Text;
        }
    }

    public class RibbonButton : RibbonItem
    {
        public RibbonButton() : this(new ToolStripButton()) { }

        internal RibbonButton(ToolStripItem tool) : base(tool)
        {
            tool.Click += (s, e) => Click?.Invoke(this, e);
        }

        public event EventHandler Click;
    }

    /// <summary>A button that stays pressed until clicked again; Pressed has its new state when Click is raised.</summary>
    public class RibbonToggleButton : RibbonButton
    {
        public RibbonToggleButton() : base(new ToolStripButton { CheckOnClick = true }) { }

        public bool Pressed
        {
            get { return ((ToolStripButton)Tool).Checked; }
            set { ((ToolStripButton)Tool).Checked = value; }
        }
    }

    public class RibbonCheckBox : RibbonItem
    {
        private readonly CheckBox _box;

        public RibbonCheckBox() : this(new CheckBox { AutoSize = true }) { }

        private RibbonCheckBox(CheckBox box) : base(new ToolStripControlHost(box) { AutoSize = false, ControlAlign = ContentAlignment.MiddleLeft })
        {
            _box = box;
            // The size is taken again once the box has its handle, when it has the font of the strip that shows it.
            EventHandler fit = (s, e) => { Tool.Size = box.PreferredSize; Tool.Owner?.PerformLayout(); };
            box.TextChanged += fit;
            box.HandleCreated += fit;
            box.Click += (s, e) => Click?.Invoke(this, e);
            box.CheckedChanged += (s, e) => CheckedChanged?.Invoke(this, e);
        }

        public event EventHandler Click;
        public event EventHandler CheckedChanged;

        public bool Checked
        {
            get { return _box.Checked; }
            set { _box.Checked = value; }
        }

        protected override void ShowImage()
        {
            _box.Image = SmallImage;
            _box.TextImageRelation = TextImageRelation.ImageBeforeText;
            Tool.Size = _box.PreferredSize;
            Tool.Owner?.PerformLayout();
        }
    }

    /// <summary>A label and a combo box. Items takes strings and RibbonButtons (a button shows its Text).</summary>
    public class RibbonComboBox : RibbonItem
    {
        private readonly Label _label = new Label { AutoSize = true, TextAlign = ContentAlignment.MiddleLeft };
        private readonly ComboBox _combo = new ComboBox { Width = 80 };

        public RibbonComboBox() : base(new ToolStripControlHost(new Panel()))
        {
            Control panel = ((ToolStripControlHost)Tool).Control;
            panel.Controls.Add(_label);
            panel.Controls.Add(_combo);
            _combo.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e);
            panel.HandleCreated += (s, e) => Fit();
            Fit();
        }

        public event EventHandler SelectedIndexChanged;

        public ComboBox.ObjectCollection Items { get { return _combo.Items; } }

        public override string Text
        {
            get { return _combo.Text; }
            set { _combo.Text = value; }
        }

        public int SelectedIndex
        {
            get { return _combo.SelectedIndex; }
            set { _combo.SelectedIndex = value; }
        }

        /// <summary>The caption shown left of the text area.</summary>
        public string Label
        {
            get { return _label.Text; }
            set { _label.Text = value; Fit(); }
        }

        public int TextAreaWidth
        {
            get { return _combo.Width; }
            set { _combo.Width = value; Fit(); }
        }

        public int MaxDropDownItems
        {
            get { return _combo.MaxDropDownItems; }
            set { _combo.MaxDropDownItems = value; }
        }

        /// <summary>Kept for the designer; a WinForms combo box cannot align its text.</summary>
        public HorizontalAlignment TextAlign { get; set; }

        private void Fit()
        {
            int labelWidth = _label.Text.Length == 0 ? 0 : _label.PreferredWidth + 2;
            _label.SetBounds(0, 0, labelWidth, _combo.Height);
            _combo.Left = labelWidth;
            Tool.Size = new Size(labelWidth + _combo.Width, _combo.Height);
            Tool.Owner?.PerformLayout();
        }
    }

    public class RibbonLabel : RibbonItem
    {
        public RibbonLabel() : base(new ToolStripLabel()) { }
    }

    public class RibbonSeparator : RibbonItem
    {
        public RibbonSeparator() : base(new ToolStripSeparator()) { }
    }

    public class RibbonProgressBar : RibbonItem
    {
        public RibbonProgressBar() : base(new ToolStripProgressBar()) { }

        private ToolStripProgressBar Bar { get { return (ToolStripProgressBar)Tool; } }

        public int Minimum { get { return Bar.Minimum; } set { Bar.Minimum = value; } }
        public int Maximum { get { return Bar.Maximum; } set { Bar.Maximum = value; } }
        public int Value { get { return Bar.Value; } set { Bar.Value = value; } }
        public int Step { get { return Bar.Step; } set { Bar.Step = value; } }

        public int Width
        {
            get { return Bar.Width; }
            set { Bar.AutoSize = false; Bar.Width = value; }
        }
    }

    /// <summary>A button that drops down its Items.</summary>
    public class RibbonMenu : RibbonItem
    {
        public RibbonMenu() : base(new ToolStripDropDownButton())
        {
            Items = RibbonCollection<RibbonItem>.Of(((ToolStripDropDownButton)Tool).DropDownItems, () => 0);
        }

        public RibbonCollection<RibbonItem> Items { get; private set; }
    }
}
