// Stand-in for the maker's viewer library Alvovia.CxCommon: the toolbar manager. Plain: the bars
// (panels) sit in one row along the top of the form, wrapping when the form is narrow; they do
// not float. With ShowContextEnable, right-clicking the row offers a check list to show or hide
// each bar, and HolderIsVisible tells the form that a bar was shown or hidden there.
using System;
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control.DockingToolBar
{
	public class ToolBarManager
	{
		public delegate void HolderIsVisibleEventHandler(object sender, EventArgs e);

		public event HolderIsVisibleEventHandler HolderIsVisible;

		private readonly FlowLayoutPanel holder = new FlowLayoutPanel();
		private bool showContextEnable;

		public ToolBarManager(ScrollableControl target, Form form)
		{
			holder.Dock = DockStyle.Top;
			holder.AutoSize = true;
			holder.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			target.Controls.Add(holder);
			ShowContextEnable = true;
		}

		/// <summary>Whether right-clicking the bars offers the list of bars to show or hide.</summary>
		public bool ShowContextEnable
		{
			get { return showContextEnable; }
			set
			{
				showContextEnable = value;
				holder.ContextMenu = value ? new ContextMenu() : null;
				if (value) holder.ContextMenu.Popup += new EventHandler(ContextMenu_Popup);
			}
		}

		public void AddControl(System.Windows.Forms.Control ctl)
		{
			AddControl(ctl, DockStyle.Top, null, DockStyle.Top);
		}

		/// <summary>Adds a bar just after the neighbour bar (only the top side is kept).</summary>
		public void AddControl(System.Windows.Forms.Control ctl, DockStyle dock, System.Windows.Forms.Control neighbour, DockStyle neighbourDock)
		{
			holder.Controls.Add(ctl);
			if (neighbour != null && holder.Controls.Contains(neighbour))
			{
				holder.Controls.SetChildIndex(ctl, holder.Controls.GetChildIndex(neighbour) + 1);
			}
		}

		public void ShowControl(System.Windows.Forms.Control ctl, bool visible)
		{
			ctl.Visible = visible;
		}

		private void ContextMenu_Popup(object sender, EventArgs e)
		{
			ContextMenu menu = (ContextMenu)sender;
			menu.MenuItems.Clear();
			foreach (System.Windows.Forms.Control bar in holder.Controls)
			{
				System.Windows.Forms.Control item = bar;
				MenuItem menuItem = menu.MenuItems.Add(bar.Text, delegate
				{
					item.Visible = !item.Visible;
					if (HolderIsVisible != null) HolderIsVisible(this, EventArgs.Empty);
				});
				menuItem.Checked = bar.Visible;
			}
		}
	}
}
