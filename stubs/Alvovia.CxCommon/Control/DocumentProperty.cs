// Stand-in for the maker's viewer library Alvovia.CxCommon: the document's properties (name, pages, paper, printing).
using System.Windows.Forms;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Fed;

namespace Alvovia.CxCommon.Control
{
	public class DocumentProperty : Form
	{
		protected Label label1;
		protected Label label2;
		protected Label label3;
		protected Label label4;
		protected Label lblName;
		protected Label lblPages;
		protected Label lblPaper;
		protected Label lblPrint;
		protected Button btOK;
		protected string portraitString = "縦";
		protected string landscapeString = "横";
		protected string allowString = "可";
		protected string denyString = "不可";

		public DocumentProperty()
		{
			InitializeComponent();
		}

		/// <summary>Shows the document's name, page count, first page's paper (mm) and whether it may be printed.</summary>
		public void SetDocumentInfo(DocumentIO document)
		{
			CxPageSetting paper = ((CxFedObject)document[document.GetPageInfo(0).endIndex]).PageList[0];
			lblName.Text = document.DocumentName;
			lblPages.Text = document.AllPages.ToString();
			lblPaper.Text = string.Format("{0:0.#} x {1:0.#} mm ({2})", paper.PaperWidth * 25.4 / 1440, paper.PaperLength * 25.4 / 1440,
				paper.Orientation == EmOrientation.Portrait ? portraitString : landscapeString);
			lblPrint.Text = document.AllowPrint ? allowString : denyString;
		}

		private void InitializeComponent()
		{
			this.label1 = NewLabel("label1", "ドキュメント名：", 12, 12, 100);
			this.label2 = NewLabel("label2", "ページ数：", 12, 36, 100);
			this.label3 = NewLabel("label3", "用紙：", 12, 60, 100);
			this.label4 = NewLabel("label4", "印刷：", 12, 84, 100);
			this.lblName = NewLabel("lblName", "", 116, 12, 220);
			this.lblPages = NewLabel("lblPages", "", 116, 36, 220);
			this.lblPaper = NewLabel("lblPaper", "", 116, 60, 220);
			this.lblPrint = NewLabel("lblPrint", "", 116, 84, 220);
			this.btOK = new Button();
			this.SuspendLayout();
			this.btOK.DialogResult = DialogResult.OK;
			this.btOK.Location = new System.Drawing.Point(260, 116);
			this.btOK.Size = new System.Drawing.Size(76, 24);
			this.btOK.Name = "btOK";
			this.btOK.Text = "OK";
			this.AcceptButton = this.btOK;
			this.CancelButton = this.btOK;
			this.ClientSize = new System.Drawing.Size(348, 152);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
				this.label1, this.label2, this.label3, this.label4, this.lblName, this.lblPages, this.lblPaper, this.lblPrint, this.btOK });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "DocumentProperty";
			this.Text = "ドキュメントのプロパティ";
			this.ResumeLayout(false);
		}

		private static Label NewLabel(string name, string text, int x, int y, int width)
		{
			Label label = new Label();
			label.Location = new System.Drawing.Point(x, y);
			label.Size = new System.Drawing.Size(width, 20);
			label.Name = name;
			label.Text = text;
			return label;
		}
	}

	public class DocumentPropertyEN : DocumentProperty
	{
		public DocumentPropertyEN()
		{
			this.label1.Text = "Document name:";
			this.label2.Text = "Pages:";
			this.label3.Text = "Paper:";
			this.label4.Text = "Printing:";
			this.portraitString = "Portrait";
			this.landscapeString = "Landscape";
			this.allowString = "Allowed";
			this.denyString = "Not allowed";
			this.Text = "Document Properties";
		}
	}
}
