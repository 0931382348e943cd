// Stand-in for the maker's viewer library Alvovia.CxCommon: the dialog that picks a page to move to.
using System.Windows.Forms;
using Alvovia.CxCommon.CoReportsFile;

namespace Alvovia.CxCommon.Control
{
	public class PageMove : Form
	{
		protected Label label1;
		protected NumericUpDown numPage;
		protected Label lblAllPages;
		protected Button btOK;
		protected Button btCancel;

		public PageMove()
		{
			InitializeComponent();
		}

		/// <summary>The document whose pages are offered.</summary>
		public DocumentIO DocumentIO
		{
			set
			{
				numPage.Maximum = value.AllPages;
				lblAllPages.Text = "/ " + value.AllPages;
			}
		}

		/// <summary>Set: the current page as a 0-based index. Get: the chosen page, 1-based.</summary>
		public int PageIndex
		{
			get { return (int)numPage.Value; }
			set { numPage.Value = value + 1; }
		}

		private void InitializeComponent()
		{
			this.label1 = new Label();
			this.numPage = new NumericUpDown();
			this.lblAllPages = new Label();
			this.btOK = new Button();
			this.btCancel = new Button();
			this.SuspendLayout();
			this.label1.Location = new System.Drawing.Point(12, 16);
			this.label1.Size = new System.Drawing.Size(70, 20);
			this.label1.Name = "label1";
			this.label1.Text = "ページ(&P)：";
			this.numPage.Location = new System.Drawing.Point(86, 12);
			this.numPage.Size = new System.Drawing.Size(80, 20);
			this.numPage.Minimum = 1;
			this.numPage.Name = "numPage";
			this.lblAllPages.Location = new System.Drawing.Point(172, 16);
			this.lblAllPages.Size = new System.Drawing.Size(70, 20);
			this.lblAllPages.Name = "lblAllPages";
			this.btOK.DialogResult = DialogResult.OK;
			this.btOK.Location = new System.Drawing.Point(86, 48);
			this.btOK.Size = new System.Drawing.Size(76, 24);
			this.btOK.Name = "btOK";
			this.btOK.Text = "OK";
			this.btCancel.DialogResult = DialogResult.Cancel;
			this.btCancel.Location = new System.Drawing.Point(168, 48);
			this.btCancel.Size = new System.Drawing.Size(76, 24);
			this.btCancel.Name = "btCancel";
			this.btCancel.Text = "キャンセル";
			this.AcceptButton = this.btOK;
			this.CancelButton = this.btCancel;
			this.ClientSize = new System.Drawing.Size(256, 84);
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.label1, this.numPage, this.lblAllPages, this.btOK, this.btCancel });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "PageMove";
			this.Text = "ページ選択";
			this.ResumeLayout(false);
		}
	}

	public class PageMoveEN : PageMove
	{
		public PageMoveEN()
		{
			this.label1.Text = "&Page:";
			this.btCancel.Text = "Cancel";
			this.Text = "Go to Page";
		}
	}
}
