/*
 * Drives the viewer's modal dialogs through the private handlers its buttons and menus call, and
 * checks what each leaves on the viewer and its current view. Each test first queues an answer,
 * which a Windows Forms timer applies once the dialog is visible. It then invokes the handler by
 * reflection. The handler stays in the dialog's modal loop, where the timer still ticks, until the
 * answer sets DialogResult or presses the OK button. The expected page box values such as 3/3 and
 * the "3" page count show the sample document has three pages, with view indices 0 to 2.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Alvovia.CxCommon.Control;
using Alvovia.CxCommon.Control.View;
using Xunit;

namespace Alvovia.CnViewer.Tests
{
	/// <summary>The viewer's dialogs: find, options, page move, zoom and page setup, answered as a user would.</summary>
	public class DialogTests : ViewerTest
	{
		public DialogTests()
		{
			// Every test starts with sample.rsx open in the only tab.
			Start("sample.rsx");
		}

		private ViewControl View
		{
			// Read afresh on each use, so after a search switches tabs it returns the view of the
			// newly selected document.
			get { return (ViewControl)Call("GetCurrentViewCtl"); }
		}

		/// <summary>Opens the find dialog from the viewer, enters the text, presses Next and closes it.</summary>
		private SearchDialog Find(string text, bool allDocuments, bool caseSensitive)
		{
			// The answer has to be queued before the handler is called, because the handler does
			// not return until the dialog closes.
			Answer<SearchDialog>(delegate(SearchDialog dialog)
			{
				Get<TextBox>(dialog, typeof(SearchDialog), "findText").Text = text;
				Get<RadioButton>(dialog, typeof(SearchDialog), "viewSearchAll").Checked = allDocuments;
				Get<CheckBox>(dialog, typeof(SearchDialog), "findChar").Checked = caseSensitive;
				Get<Button>(dialog, typeof(SearchDialog), "btFindNext").PerformClick();
				// Cancel only closes the dialog; the page and status set by the Next press stay
				// and are what the tests check.
				dialog.DialogResult = DialogResult.Cancel;
			});
			Call("btnFind_Click", Get<Button>("btnSearch"), EventArgs.Empty);
			// searchDlg is the viewer's own dialog field, so its ResultMessage can be compared
			// with the status bar.
			return Get<SearchDialog>("searchDlg");
		}

		[Fact]
		public void Find_MovesToThePageOfTheText()
		{
			SearchDialog dialog = Find("frame", false, false);

			// The text is on the third page: ViewIndex 2 is zero-based, the page box shows it as 3
			// of 3, and the status gives match 1 of 1 on page 3.
			Assert.Equal(2, View.ViewIndex);
			Assert.Equal("3/3", Get<TextBox>("txtPostion").Text);
			Assert.Equal("\"frame\" 1/1 (3Page)", Get<StatusBarPanel>("statusMessage").Text);
			Assert.Equal(dialog.ResultMessage, Get<StatusBarPanel>("statusMessage").Text);
		}

		[Fact]
		public void Find_AllDocuments_GoesToTheOtherTab_AndFindNextComesBack()
		{
			// Opening the .rsi adds a second tab and selects it, so the search starts from tab 1.
			Call("OpenDocument", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "sample.rsi"));
			TabControl tabs = Get<TabControl>("tabControl");
			Assert.Equal(1, tabs.SelectedIndex);

			// The first match is reported in tab 0 on page index 2, and the next one, match 2 of
			// 2, in tab 1 on the same page index.
			Find("FRAME", true, false);
			Assert.Equal(0, tabs.SelectedIndex);
			Assert.Equal(2, View.ViewIndex);

			// No answer is queued here, so this handler has to search again with the last text
			// without showing the dialog.
			Call("menuFindNext_Click", Get<MenuItem>("menuFindNextEN"), EventArgs.Empty);
			Assert.Equal(1, tabs.SelectedIndex);
			Assert.Equal(2, View.ViewIndex);
			Assert.Equal("\"FRAME\" 2/2 (3Page)", Get<StatusBarPanel>("statusMessage").Text);
		}

		[Fact]
		public void Find_CaseSensitive_LeavesThePageWhenNothingMatches()
		{
			// A case-sensitive FRAME matches nothing, so the view stays on index 0 and the status
			// shows 0/0 with no page part.
			Find("FRAME", false, true);

			Assert.Equal(0, View.ViewIndex);
			Assert.Equal("\"FRAME\" 0/0", Get<StatusBarPanel>("statusMessage").Text);
		}

		[Fact]
		public void Options_AreKeptAndGivenToTheViews()
		{
			Answer<PropertyDialog>(delegate(PropertyDialog dialog)
			{
				// The options panel is the first control of the dialog's first tab page; the
				// handler reads it back after OK.
				OptionPanel panel = (OptionPanel)Get<TabControl>(dialog, typeof(PropertyDialog), "tabControl").TabPages[0].Controls[0];
				panel.PrintMode = EmPrintMode.PrintFit;
				panel.PrintFrame = true;
				panel.MaxWindow = true;
				dialog.DialogResult = DialogResult.OK;
			});
			Call("menuOption_Click", Get<MenuItem>("menuOptionEN"), EventArgs.Empty);

			// The choices are kept in the viewer's fields, and the frame setting is also passed to
			// the open view.
			Assert.Equal(EmPrintMode.PrintFit, Get<EmPrintMode>("printMode"));
			Assert.True(Get<bool>("printFrame"));
			Assert.True(Get<bool>("maxWindow"));
			Assert.True(View.PrintFrame);
		}

		[Fact]
		public void PageMove_ShowsTheChosenPage()
		{
			Answer<PageMove>(delegate(PageMove dialog)
			{
				// PageIndex is zero-based: index 1 shows as 2/3 in the page box.
				dialog.PageIndex = 1;
				dialog.DialogResult = DialogResult.OK;
			});
			// The same handler serves the Next button in PrintTests; with the menu item as sender
			// it shows the PageMove dialog instead.
			Call("btnPage_Click", Get<MenuItem>("menuSelectEN"), EventArgs.Empty);

			Assert.Equal(1, View.ViewIndex);
			Assert.Equal("2/3", Get<TextBox>("txtPostion").Text);
		}

		[Fact]
		public void ViewScale_SetsTheScale()
		{
			Answer<ViewScale>(delegate(ViewScale dialog)
			{
				dialog.DocScale = 50;
				dialog.DialogResult = DialogResult.OK;
			});
			Call("menuOptionScale_Click", Get<MenuItem>("menuOptionScaleEN"), EventArgs.Empty);

			Assert.Equal(50, View.GetScale());
			Assert.Equal("50%", Get<ComboBox>("cmbScale").Text);
		}

		[Fact]
		public void PageSetUp_LeavesOutTheUncheckedPage_AndSetsThePrintMode()
		{
			Answer<PageSetUp>(delegate(PageSetUp dialog)
			{
				// Unchecking list item 1 clears printOut for DocumentIO page 1 while page 2 keeps
				// it, so both count from zero. The page's tree node also changes its image index.
				Get<CheckedListBox>(dialog, typeof(PageSetUp), "listPages").SetItemChecked(1, false);
				dialog.PrintMode = EmPrintMode.PrintFree;
				Get<Button>(dialog, typeof(PageSetUp), "btOK").PerformClick();
			});
			Call("btnPageSetUp_Click", Get<Button>("btnPageSetUp"), EventArgs.Empty);

			Assert.False(View.DocumentIO.GetPageInfo(1).printOut);
			Assert.True(View.DocumentIO.GetPageInfo(2).printOut);
			Assert.Equal(16, Get<TreeView>("treeView").Nodes[0].Nodes[1].ImageIndex);
			Assert.Equal(EmPrintMode.PrintFree, View.PrintMode);
		}

		/// <summary>The texts of the dialog's labels of the given names, once it is shown by the menu item; the dialog is then closed.</summary>
		private string[] Shown<T>(string item, params string[] labels) where T : Form
		{
			// shown is filled inside the answer, which runs during PerformClick's modal loop, so
			// it is set by the time PerformClick returns.
			string[] shown = null;
			Answer<T>(delegate(T dialog)
			{
				// The dialog's title comes first, then each label's text in the order given.
				// Looking the labels up on typeof(T) means they must be fields declared on T
				// itself.
				shown = new[] { dialog.Text }.Concat(labels.Select(label => Get<Label>(dialog, typeof(T), label).Text)).ToArray();
				dialog.DialogResult = DialogResult.OK;
			});
			Get<MenuItem>(item).PerformClick();
			return shown;
		}

		[Fact]
		public void About_ShowsProductVersionAndCopyright_UnderAnEnglishTitle()
		{
			// The title is English because the ViewerTest constructor sets the UI culture to en-US
			// before the viewer is built.
			Assert.Equal(new[] { "About", "Alvovia CnViewer", "Version 1.0.0.0", "Copyright © Alvovia" },
				Shown<AboutBox>("menuVersionEN", "lblProduct", "lblVersion", "lblCopyright"));
		}

		[Fact]
		public void DocumentProperties_ShowTheDocument_FromTheJapaneseFileMenu()
		{
			// The viewer is rebuilt after switching to ja-JP, so the new culture takes effect. The
			// Japanese menu field has no EN suffix. Later tests start in en-US again from the
			// ViewerTest constructor.
			viewer.Dispose();
			Thread.CurrentThread.CurrentUICulture = new CultureInfo("ja-JP");
			Start("sample.rsx");

			Assert.Equal(new[] { "ドキュメントのプロパティ", "Sample document", "3", "210 x 297 mm (縦)", "可" },
				Shown<DocumentProperty>("menuProperty", "lblName", "lblPages", "lblPaper", "lblPrint"));
		}
	}
}
