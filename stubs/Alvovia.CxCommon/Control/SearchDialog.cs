// Stand-in for the maker's viewer library Alvovia.CxCommon: the find dialog. It looks for a string in the text
// items of the shown document, or of every document open in the viewer's tabs, lists the hits and shows them in turn.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Control.View;
using Alvovia.CxCommon.Fed;

namespace Alvovia.CxCommon.Control
{
	public class SearchDialog : Form
	{
		public delegate void SearchingEventHandler(object sender, EventArgs e);
		public delegate void SearchedEventHandler(object sender, EventArgs e);
		/// <summary>Raised when a search starts.</summary>
		public event SearchingEventHandler Searching;
		/// <summary>Raised when a search has ended or a hit is shown.</summary>
		public event SearchedEventHandler Searched;

		protected Label label1;
		protected TextBox findText;
		protected CheckBox findWord;
		protected CheckBox findChar;
		protected GroupBox groupBox1;
		protected RadioButton viewSearch;
		protected RadioButton viewSearchAll;
		protected Button btFindNext;
		protected Button btFindPrev;
		protected Button btCancel;
		protected ListView listView;
		protected ColumnHeader pageNoCol;
		protected ColumnHeader stringCol;
		/// <summary>Word after the page number in the result list.</summary>
		protected string listPageString = "ページ";
		protected string searchingString = "検索中.....";
		/// <summary>The view shown; the hits are shown in it.</summary>
		protected ViewControl viewCtl;

		private class Hit
		{
			public ViewControl View;
			public int Tab;
			public int Page;
		}
		private List<Hit> hits;
		private int current = -1;
		private string searchedKey;
		private ViewControl searchedView;
		private TabControl tabControl;

		public SearchDialog()
		{
			InitializeComponent();
		}

		public ViewControl View
		{
			get { return viewCtl; }
			set { viewCtl = value; }
		}

		/// <summary>The viewer's document tabs; tab i shows the document of the viewer's i-th MDI child.</summary>
		public TabControl TabControl
		{
			set { tabControl = value; }
		}

		public int FindStringLength
		{
			get { return findText.Text.Length; }
		}

		public string SearchingMessage
		{
			get { return searchingString; }
		}

		/// <summary>The searched string, the shown hit and the number of hits, e.g. "abc" 2/5 (3ページ).</summary>
		public string ResultMessage
		{
			get
			{
				if (hits == null) return "";
				string message = "\"" + findText.Text + "\" " + (current + 1) + "/" + hits.Count;
				return current < 0 ? message : message + " (" + (hits[current].Page + 1) + listPageString + ")";
			}
		}

		/// <summary>Shows the next hit, searching first when the conditions have changed.</summary>
		public virtual void Next()
		{
			Step(1);
		}

		/// <summary>Shows the previous hit, searching first when the conditions have changed.</summary>
		public virtual void Prev()
		{
			Step(-1);
		}

		private void Step(int step)
		{
			string key = findText.Text + "\n" + findWord.Checked + findChar.Checked + viewSearchAll.Checked;
			if (hits == null || key != searchedKey || (viewSearch.Checked && searchedView != viewCtl))
			{
				searchedKey = key;
				searchedView = viewCtl;
				Search();
			}
			if (hits.Count > 0)
			{
				current = current < 0 ? (step > 0 ? 0 : hits.Count - 1) : (current + step + hits.Count) % hits.Count;
				Hit hit = hits[current];
				if (hit.View != viewCtl && tabControl != null)
				{
					tabControl.SelectedIndex = hit.Tab;
				}
				viewCtl = hit.View;
				viewCtl.ViewIndex = hit.Page;
				listView.Items[current].Selected = true;
				listView.Items[current].EnsureVisible();
			}
			if (Searched != null) Searched(this, EventArgs.Empty);
		}

		private void Search()
		{
			if (Searching != null) Searching(this, EventArgs.Empty);
			hits = new List<Hit>();
			current = -1;
			listView.Items.Clear();
			if (viewSearchAll.Checked && tabControl != null)
			{
				Form viewer = tabControl.FindForm();
				for (int tab = 0; tab < tabControl.TabCount; tab++)
				{
					foreach (System.Windows.Forms.Control control in viewer.MdiChildren[tab].Controls)
					{
						if (control is ViewControl) SearchView((ViewControl)control, tab, tabControl.TabPages[tab].Text + " ");
					}
				}
			}
			else
			{
				SearchView(viewCtl, tabControl != null ? tabControl.SelectedIndex : -1, "");
			}
			if (hits.Count > 0 && ClientSize.Height < listView.Bottom + 8)
			{
				ClientSize = new Size(ClientSize.Width, listView.Bottom + 8);
			}
		}

		private void SearchView(ViewControl view, int tab, string prefix)
		{
			DocumentIO document = view.DocumentIO;
			for (int page = 0; page < document.AllPages; page++)
			{
				CxFedObject fed = (CxFedObject)document[document.GetPageInfo(page).endIndex];
				foreach (CxItem item in fed.Items)
				{
					CxTextItem text = item as CxTextItem;
					if (text == null || !Matches(text.Text)) continue;
					Hit hit = new Hit();
					hit.View = view;
					hit.Tab = tab;
					hit.Page = page;
					hits.Add(hit);
					listView.Items.Add(new ListViewItem(new string[] { prefix + (page + 1) + listPageString, text.Text }));
				}
			}
		}

		private bool Matches(string s)
		{
			string word = findText.Text;
			StringComparison comparison = findChar.Checked ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
			for (int i = s.IndexOf(word, comparison); i >= 0; i = s.IndexOf(word, i + 1, comparison))
			{
				if (!findWord.Checked) return true;
				int end = i + word.Length;
				if ((i == 0 || !char.IsLetterOrDigit(s[i - 1])) && (end == s.Length || !char.IsLetterOrDigit(s[end]))) return true;
			}
			return false;
		}

		private void findText_TextChanged(object sender, EventArgs e)
		{
			btFindNext.Enabled = btFindPrev.Enabled = findText.Text.Length > 0;
		}

		private void btFindNext_Click(object sender, EventArgs e)
		{
			Next();
		}

		private void btFindPrev_Click(object sender, EventArgs e)
		{
			Prev();
		}

		/// <summary>Shows the activated hit (through Next, so that a subclass follows it).</summary>
		private void listView_ItemActivate(object sender, EventArgs e)
		{
			current = listView.SelectedIndices[0] - 1;
			Next();
		}

		private void InitializeComponent()
		{
			this.label1 = new Label();
			this.findText = new TextBox();
			this.findWord = new CheckBox();
			this.findChar = new CheckBox();
			this.groupBox1 = new GroupBox();
			this.viewSearch = new RadioButton();
			this.viewSearchAll = new RadioButton();
			this.btFindNext = new Button();
			this.btFindPrev = new Button();
			this.btCancel = new Button();
			this.listView = new ListView();
			this.pageNoCol = new ColumnHeader();
			this.stringCol = new ColumnHeader();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			this.label1.Location = new Point(8, 12);
			this.label1.Size = new Size(84, 18);
			this.label1.Name = "label1";
			this.label1.Text = "検索文字列(&S)：";
			this.findText.Location = new Point(94, 9);
			this.findText.Size = new Size(294, 20);
			this.findText.Name = "findText";
			this.findText.TabIndex = 0;
			this.findText.TextChanged += new EventHandler(this.findText_TextChanged);
			this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] { this.viewSearch, this.viewSearchAll });
			this.groupBox1.Location = new Point(8, 32);
			this.groupBox1.Size = new Size(246, 72);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Text = "対象";
			this.groupBox1.TabIndex = 1;
			this.viewSearch.Checked = true;
			this.viewSearch.Location = new Point(8, 12);
			this.viewSearch.Size = new Size(234, 30);
			this.viewSearch.Name = "viewSearch";
			this.viewSearch.Text = "表示中のドキュメントのみ";
			this.viewSearchAll.Location = new Point(8, 40);
			this.viewSearchAll.Size = new Size(234, 30);
			this.viewSearchAll.Name = "viewSearchAll";
			this.viewSearchAll.Text = "開いているすべてのドキュメント";
			this.findWord.Location = new Point(258, 36);
			this.findWord.Size = new Size(136, 30);
			this.findWord.Name = "findWord";
			this.findWord.Text = "単語単位(&W)";
			this.findWord.TabIndex = 2;
			this.findChar.Location = new Point(258, 68);
			this.findChar.Size = new Size(136, 30);
			this.findChar.Name = "findChar";
			this.findChar.Text = "大小文字を区別(&C)";
			this.findChar.TabIndex = 3;
			this.btFindNext.Enabled = false;
			this.btFindNext.Location = new Point(398, 8);
			this.btFindNext.Size = new Size(70, 24);
			this.btFindNext.Name = "btFindNext";
			this.btFindNext.Text = "次を検索(&N)";
			this.btFindNext.TabIndex = 4;
			this.btFindNext.Click += new EventHandler(this.btFindNext_Click);
			this.btFindPrev.Enabled = false;
			this.btFindPrev.Location = new Point(398, 38);
			this.btFindPrev.Size = new Size(70, 24);
			this.btFindPrev.Name = "btFindPrev";
			this.btFindPrev.Text = "前を検索(&P)";
			this.btFindPrev.TabIndex = 5;
			this.btFindPrev.Click += new EventHandler(this.btFindPrev_Click);
			this.btCancel.DialogResult = DialogResult.Cancel;
			this.btCancel.Location = new Point(398, 68);
			this.btCancel.Size = new Size(70, 24);
			this.btCancel.Name = "btCancel";
			this.btCancel.Text = "キャンセル";
			this.btCancel.TabIndex = 6;
			this.pageNoCol.Text = "ページ";
			this.pageNoCol.Width = 120;
			this.stringCol.Text = "文字列";
			this.stringCol.Width = 320;
			this.listView.Columns.AddRange(new ColumnHeader[] { this.pageNoCol, this.stringCol });
			this.listView.FullRowSelect = true;
			this.listView.HideSelection = false;
			this.listView.MultiSelect = false;
			this.listView.Location = new Point(8, 108);
			this.listView.Size = new Size(460, 150);
			this.listView.Name = "listView";
			this.listView.TabIndex = 7;
			this.listView.View = System.Windows.Forms.View.Details;
			this.listView.ItemActivate += new EventHandler(this.listView_ItemActivate);
			this.AcceptButton = this.btFindNext;
			this.CancelButton = this.btCancel;
			this.ClientSize = new Size(474, 104);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
				this.label1, this.findText, this.groupBox1, this.findWord, this.findChar, this.btFindNext, this.btFindPrev, this.btCancel, this.listView });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "SearchDialog";
			this.Text = "検索";
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
