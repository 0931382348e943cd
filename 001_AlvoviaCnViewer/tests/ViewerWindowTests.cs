/*
 * Checks the viewer's MDI document windows against the tab control and document tree that mirror
 * them. The tests use menu items and the viewer's private handlers. Each test starts with
 * sample.rsx and sample.rsi open, so there are two tabs and two child windows. The tests check
 * that the selected tab, the active window and the tree stay in step as documents are opened,
 * dropped, closed and switched.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace Alvovia.CnViewer.Tests
{
	/// <summary>The document windows and their tabs, the bars shown, closing and exit, through the viewer's own menus.</summary>
	public class ViewerWindowTests : ViewerTest
	{
		public ViewerWindowTests()
		{
			Start("sample.rsx", "sample.rsi");
		}

		private TabControl Tabs
		{
			get { return Get<TabControl>("tabControl"); }
		}

		private void Click(string item)
		{
			// Reads the item from the viewer's private field by name and runs its Click handler
			// directly.
			Get<MenuItem>(item).PerformClick();
		}

		[Fact]
		public void FileOpen_OfAnOpenDocument_SelectsItsTab()
		{
			Answer("DialogForm", delegate(Form dialog)
			{
				// The file name box is the ComboBox with empty text. Giving it an already open
				// document must select that document's tab, not add a third.
				Find<ComboBox>(dialog, "").Text = Data("sample.rsx");
				Find<Button>(dialog, "Open").PerformClick();
			});
			Click("menuOpenEN");

			Assert.Equal(2, Tabs.TabCount);
			Assert.Equal(0, Tabs.SelectedIndex);
			Assert.Same(viewer.MdiChildren[0], viewer.ActiveMdiChild);
		}

		[Fact]
		public void DroppingFiles_SelectsTheOpenOne_AndOpensTheOthers()
		{
			// Closing the active document leaves only sample.rsx, so only sample.rsi is new in the
			// drop.
			Click("menuCloseEN");
			DataObject files = new DataObject(DataFormats.FileDrop, new[] { Data("sample.rsx"), Data("sample.rsi") });
			Call("tabControl_DragDrop", Tabs, new DragEventArgs(files, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy));

			Assert.Equal(new[] { "sample.rsx", "sample.rsi" }, Tabs.TabPages.Cast<TabPage>().Select(tab => tab.Text));
			// The tab order stays rsx, rsi, and the newly opened document at index 1 ends up
			// selected.
			Assert.Equal(1, Tabs.SelectedIndex);
		}

		[Fact]
		public void ATabActivatesItsWindow_AndAClickOnAWindowSelectsItsTab()
		{
			// Tiling first makes both windows visible before the tab and click checks.
			Click("menuWindowVertEN");
			Tabs.SelectedIndex = 0;
			Assert.Same(viewer.MdiChildren[0], viewer.ActiveMdiChild);

			Form second = viewer.MdiChildren[1];
			// A click in the window's view reaches the window as WM_PARENTNOTIFY of WM_LBUTTONDOWN.
			Message click = Message.Create(second.Handle, 0x210, (IntPtr)0x201, IntPtr.Zero);
			// Calling WndProc by reflection delivers the message as if it came from the window
			// system.
			typeof(Form).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(second, new object[] { click });
			Assert.Same(second, viewer.ActiveMdiChild);
			Assert.Equal(1, Tabs.SelectedIndex);
		}

		[Fact]
		public void WindowMenu_ArrangesTheWindows_AndMovesBetweenTabs()
		{
			Form first = viewer.MdiChildren[0], second = viewer.MdiChildren[1];
			Click("menuWindowVertEN");
			// Vertical tiling gives the same top and different lefts, each window narrower than
			// half the client area. Horizontal gives the same left, and cascade offsets both.
			Assert.True(first.Top == second.Top && first.Left != second.Left && first.Width < viewer.ClientSize.Width / 2);
			Click("menuWindowHorzEN");
			Assert.True(first.Left == second.Left && first.Top != second.Top);
			Click("menuWindowCascadeEN");
			Assert.True(first.Left != second.Left && first.Top != second.Top);

			Click("menuPrevTabEN");
			// Starting from tab 1, two Previous steps reach 0 and stay there. With two tabs,
			// wrapping around would have given 1.
			Click("menuPrevTabEN");
			Assert.Equal(0, Tabs.SelectedIndex);
			Click("menuNextTabEN");
			Assert.Equal(1, Tabs.SelectedIndex);
			Assert.Same(second, viewer.ActiveMdiChild);
		}

		[Fact]
		public void ViewMenu_HidesAndShowsTheToolbarsStatusBarAndTree()
		{
			string[] items = { "menuMainEN", "menuPageEN", "menuScaleEN", "menuStatusBarEN", "menuTreeViewEN" };
			string[] bars = { "plMain", "plPage", "plScale", "statusBar", "plTreeView" };
			// items and bars are parallel arrays. The bar name is the assert message, so a failure
			// names the pair.
			for (int i = 0; i < items.Length; i++)
			{
				Click(items[i]);
				Assert.False(Get<Control>(bars[i]).Visible || Get<MenuItem>(items[i]).Checked, bars[i]);
				Click(items[i]);
				Assert.True(Get<Control>(bars[i]).Visible && Get<MenuItem>(items[i]).Checked, bars[i]);
			}
		}

		[Fact]
		public void CloseCloseAllAndExit_RemoveTheDocuments_AndExitSavesTheSettings()
		{
			Click("menuCloseEN");
			// Close removes only the active document, sample.rsi, from the tabs, the tree and the
			// MDI children.
			Assert.Equal(new[] { "sample.rsx" }, Tabs.TabPages.Cast<TabPage>().Select(tab => tab.Text));
			Assert.Equal(1, Get<TreeView>("treeView").Nodes.Count);
			Assert.Single(viewer.MdiChildren);
			Click("menuAllCloseEN");
			Assert.Equal(0, Tabs.TabCount + Get<TreeView>("treeView").Nodes.Count + viewer.MdiChildren.Length);
			// With no document left, the tab control is hidden as well as empty.
			Assert.False(Tabs.Visible);

			// Exit writes the settings to the .config beside the executable; the finally deletes
			// it so the hidden status bar does not carry into other tests.
			string settings = Path.Combine(Application.StartupPath, "Alvovia.CnViewer.exe.config");
			try
			{
				Call("OpenDocument", Data("sample.rsx"));
				Click("menuStatusBarEN");
				Click("menuViewerEndEN");
				Assert.True(viewer.IsDisposed);

				Start();
				// The new viewer reads the saved settings at start, so its status bar begins
				// hidden.
				Assert.False(Get<StatusBar>("statusBar").Visible);
			}
			finally
			{
				File.Delete(settings);
			}
		}
	}
}
