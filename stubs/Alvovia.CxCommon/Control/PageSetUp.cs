// Stand-in for the maker's viewer library Alvovia.CxCommon: the page setup dialog (print mode, paper, pages to print).
using System;
using System.Drawing.Printing;
using System.Windows.Forms;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Control.View;

namespace Alvovia.CxCommon.Control
{
	public class PageSetUp : Form
	{
		protected PrintModePanel printModePanel;
		protected Button btPaper;
		protected Label label1;
		protected CheckedListBox listPages;
		protected Button btOK;
		protected Button btCancel;
		protected string pageFormat = "{0}ページ";
		private PrintDocument printDocument;
		private DocumentIO documentIO;

		public PageSetUp()
		{
			InitializeComponent();
		}

		public PrintDocument PrintDocument
		{
			get { return printDocument; }
			set { printDocument = value; }
		}

		/// <summary>The document whose pages are listed; a checked page prints.</summary>
		public DocumentIO DocumentIO
		{
			set
			{
				documentIO = value;
				listPages.Items.Clear();
				for (int i = 0; i < value.AllPages; i++)
				{
					listPages.Items.Add(string.Format(pageFormat, i + 1), value.GetPageInfo(i).printOut);
				}
			}
		}

		public EmPrintMode PrintMode
		{
			get { return printModePanel.PrintMode; }
			set { printModePanel.PrintMode = value; }
		}

		private void btPaper_Click(object sender, EventArgs e)
		{
			using (PageSetupDialog dialog = new PageSetupDialog())
			{
				dialog.Document = printDocument;
				dialog.ShowDialog(this);
			}
		}

		private void btOK_Click(object sender, EventArgs e)
		{
			for (int i = 0; i < listPages.Items.Count; i++)
			{
				documentIO.GetPageInfo(i).printOut = listPages.GetItemChecked(i);
			}
		}

		private void InitializeComponent()
		{
			this.printModePanel = new PrintModePanel();
			this.btPaper = new Button();
			this.label1 = new Label();
			this.listPages = new CheckedListBox();
			this.btOK = new Button();
			this.btCancel = new Button();
			this.SuspendLayout();
			this.printModePanel.Location = new System.Drawing.Point(8, 8);
			this.printModePanel.Size = new System.Drawing.Size(264, 160);
			this.printModePanel.Name = "printModePanel";
			this.btPaper.Location = new System.Drawing.Point(8, 176);
			this.btPaper.Size = new System.Drawing.Size(140, 24);
			this.btPaper.Name = "btPaper";
			this.btPaper.Text = "用紙設定(&U)...";
			this.btPaper.Click += new EventHandler(this.btPaper_Click);
			this.label1.Location = new System.Drawing.Point(284, 8);
			this.label1.Size = new System.Drawing.Size(170, 18);
			this.label1.Name = "label1";
			this.label1.Text = "印刷するページ(&G)：";
			this.listPages.CheckOnClick = true;
			this.listPages.Location = new System.Drawing.Point(284, 28);
			this.listPages.Size = new System.Drawing.Size(170, 172);
			this.listPages.Name = "listPages";
			this.btOK.DialogResult = DialogResult.OK;
			this.btOK.Location = new System.Drawing.Point(296, 212);
			this.btOK.Size = new System.Drawing.Size(76, 24);
			this.btOK.Name = "btOK";
			this.btOK.Text = "OK";
			this.btOK.Click += new EventHandler(this.btOK_Click);
			this.btCancel.DialogResult = DialogResult.Cancel;
			this.btCancel.Location = new System.Drawing.Point(378, 212);
			this.btCancel.Size = new System.Drawing.Size(76, 24);
			this.btCancel.Name = "btCancel";
			this.btCancel.Text = "キャンセル";
			this.AcceptButton = this.btOK;
			this.CancelButton = this.btCancel;
			this.ClientSize = new System.Drawing.Size(464, 246);
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.printModePanel, this.btPaper, this.label1, this.listPages, this.btOK, this.btCancel });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "PageSetUp";
			this.Text = "ページ設定";
			this.ResumeLayout(false);
		}
	}

	public class PageSetUpEN : PageSetUp
	{
		public PageSetUpEN()
		{
			this.Controls.Remove(this.printModePanel);
			this.printModePanel = new PrintModePanelEN();
			this.printModePanel.Location = new System.Drawing.Point(8, 8);
			this.printModePanel.Size = new System.Drawing.Size(264, 160);
			this.Controls.Add(this.printModePanel);
			this.btPaper.Text = "&Paper...";
			this.label1.Text = "Pa&ges to print:";
			this.btCancel.Text = "Cancel";
			this.pageFormat = "Page {0}";
			this.Text = "Page Setup";
		}
	}
}
