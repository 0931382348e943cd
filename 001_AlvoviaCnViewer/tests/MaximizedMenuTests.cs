using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Alvovia.CxCommon.Control.View;
using Xunit;

namespace Alvovia.CnViewer.Tests
{
	/// <summary>The menu bar while a document window is maximized (the default): Mono shows its own copy of the form's menu.</summary>
	public class MaximizedMenuTests : ViewerTest
	{
		public MaximizedMenuTests()
		{
			Start("sample.rsx");
		}

		/// <summary>The menu that Mono shows on the menu bar, and the item under the given texts in it.</summary>
		private MenuItem Shown(params string[] texts)
		{
			Menu menu = (Menu)typeof(Form).GetProperty("ActiveMenu", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(viewer, null);
			Assert.NotSame(viewer.Menu, menu);
			foreach (string text in texts)
				menu = menu.MenuItems.Cast<MenuItem>().First(item => item.Text == text);
			return (MenuItem)menu;
		}

		/// <summary>Measures and paints the owner-drawn item as Mono does when its menu opens; true when more than the background was painted.</summary>
		private static bool Paint(MenuItem item, DrawItemState state)
		{
			using (Bitmap bitmap = new Bitmap(300, 20))
			using (Graphics graphics = Graphics.FromImage(bitmap))
			{
				graphics.Clear(SystemColors.Menu);
				Invoke(item, "OnMeasureItem", new MeasureItemEventArgs(graphics, 0));
				Invoke(item, "OnDrawItem", new DrawItemEventArgs(graphics, SystemInformation.MenuFont, new Rectangle(0, 0, 300, 20), 0, state));
				for (int x = 0; x < bitmap.Width; x++)
					for (int y = 0; y < bitmap.Height; y++)
						if (bitmap.GetPixel(x, y).ToArgb() != SystemColors.Menu.ToArgb()) return true;
				return false;
			}
		}

		private static void Invoke(MenuItem item, string method, EventArgs e)
		{
			typeof(MenuItem).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(item, new object[] { e });
		}

		/// <summary>Opens the item's menu and clicks the item, as Mono does: only a shown and enabled item is clicked.</summary>
		private void Click(params string[] texts)
		{
			MenuItem item = Shown(texts);
			Assert.True(item.Visible && ((MenuItem)item.Parent).Visible);
			Assert.True(Paint(item, DrawItemState.None));
			Assert.True(item.Enabled);
			item.PerformClick();
		}

		[Fact]
		public void MaximizedMenu_DrawsHidesAndActsAsTheFormsMenu()
		{
			ViewControl view = (ViewControl)Call("GetCurrentViewCtl");
			Assert.False(Shown("&View", "Page Display").Visible);

			Click("M&ove", "&Last Page");
			Click("M&ove", "&Top Page");
			Assert.Equal(0, view.ViewIndex);
			Click("&View", "Justify to Display &Height");
			Assert.Equal(EmScaleMode.Height, view.ViewScaleMode);
			Click("&View", "Tree &View");
			Assert.False(Get<Panel>("plTreeView").Visible);

			Call("OpenDocument", Data("sample.rsi"));
			Message key = new Message();
			typeof(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(viewer, new object[] { key, Keys.Control | Keys.F5 });
			Assert.Equal(0, Get<TabControl>("tabControl").SelectedIndex);
		}

		[Fact]
		public void MenuHint_ShowsWhileTheItemIsSelected()
		{
			// Mono selects an item, then paints it and the item left.
			MenuItem height = Shown("&View", "Justify to Display &Height");
			height.PerformSelect();
			Paint(height, DrawItemState.Selected);
			Assert.Equal("Fits the page height to the window.", Get<StatusBarPanel>("statusMessage").Text);

			Shown("&View", "&ToolBar").PerformSelect();
			Paint(height, DrawItemState.None);
			Assert.Equal("", Get<StatusBarPanel>("statusMessage").Text);
		}
	}
}
