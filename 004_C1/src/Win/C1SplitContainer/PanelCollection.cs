// Stand-in for the panel collection of C1SplitContainer, written from how the container, the panels,
// the layout surface and the DalroZo designers (Panels.Add) use it.
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace C1.Win.C1SplitContainer
{
	/// <summary>The panels of a split container, in layout order.</summary>
	public class PanelCollection : Collection<C1SplitterPanel>
	{
		readonly C1SplitContainer _owner;

		public PanelCollection(C1SplitContainer owner)
		{
			_owner = owner;
		}

		/// <summary>Removes every panel, disposing them when dispose is true.</summary>
		public void Clear(bool dispose)
		{
			List<C1SplitterPanel> panels = new List<C1SplitterPanel>(this);
			Clear();
			if (dispose)
				foreach (C1SplitterPanel p in panels)
					p.Dispose();
		}

		protected override void InsertItem(int index, C1SplitterPanel item)
		{
			base.InsertItem(index, item);
			item.SetOwner(_owner);
			Changed();
		}

		protected override void RemoveItem(int index)
		{
			C1SplitterPanel item = this[index];
			base.RemoveItem(index);
			Release(item);
			Changed();
		}

		protected override void ClearItems()
		{
			foreach (C1SplitterPanel item in this)
				Release(item);
			base.ClearItems();
			Changed();
		}

		void Release(C1SplitterPanel item)
		{
			item.SetOwner(null);
			_owner.Controls.Remove(item);
		}

		void Changed()
		{
			if (!_owner.Initializing)
				_owner.UpdateLayout();
		}
	}
}
