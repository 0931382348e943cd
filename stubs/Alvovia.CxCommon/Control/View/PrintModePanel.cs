// Stand-in for the maker's viewer library Alvovia.CxCommon: the print-mode panel (one radio button a mode).
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control.View
{
	public class PrintModePanel : UserControl
	{
		protected GroupBox groupBox1;
		protected RadioButton rbNone;
		protected RadioButton rbPrintFit;
		protected RadioButton rbPrintFree;
		protected RadioButton rbPrintPageLink;
		protected RadioButton rbPrintPageTurn;
		protected RadioButton rbStatementSuppress;

		public PrintModePanel()
		{
			InitializeComponent();
		}

		/// <summary>The mode of the checked radio button (None when none is checked).</summary>
		public EmPrintMode PrintMode
		{
			get
			{
				foreach (RadioButton rb in groupBox1.Controls)
				{
					if (rb.Checked) return (EmPrintMode)rb.Tag;
				}
				return EmPrintMode.None;
			}
			set
			{
				foreach (RadioButton rb in groupBox1.Controls)
				{
					rb.Checked = (EmPrintMode)rb.Tag == value;
				}
			}
		}

		private void InitializeComponent()
		{
			this.groupBox1 = new GroupBox();
			this.rbNone = NewRadio(EmPrintMode.None, "標準", 0);
			this.rbPrintFit = NewRadio(EmPrintMode.PrintFit, "用紙サイズに合わせて印刷", 1);
			this.rbPrintFree = NewRadio(EmPrintMode.PrintFree, "原寸で印刷", 2);
			this.rbPrintPageLink = NewRadio(EmPrintMode.PrintPageLink, "ページを連結して印刷", 3);
			this.rbPrintPageTurn = NewRadio(EmPrintMode.PrintPageTurn, "用紙の向きに合わせて回転", 4);
			this.rbStatementSuppress = NewRadio(EmPrintMode.StatementSuppress, "記述類サプレス", 5);
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
				this.rbNone, this.rbPrintFit, this.rbPrintFree, this.rbPrintPageLink, this.rbPrintPageTurn, this.rbStatementSuppress});
			this.groupBox1.Dock = DockStyle.Fill;
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Text = "印刷モード";
			this.Controls.Add(this.groupBox1);
			this.Name = "PrintModePanel";
			this.Size = new System.Drawing.Size(264, 160);
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		private static RadioButton NewRadio(EmPrintMode mode, string text, int row)
		{
			RadioButton rb = new RadioButton();
			rb.Location = new System.Drawing.Point(12, 18 + row * 22);
			rb.Size = new System.Drawing.Size(244, 20);
			rb.Name = "rb" + mode;
			rb.Tag = mode;
			rb.Text = text;
			rb.TabIndex = row;
			return rb;
		}
	}

	public class PrintModePanelEN : PrintModePanel
	{
		public PrintModePanelEN()
		{
			this.groupBox1.Text = "Print mode";
			this.rbNone.Text = "Standard";
			this.rbPrintFit.Text = "Fit to the paper size";
			this.rbPrintFree.Text = "Actual size";
			this.rbPrintPageLink.Text = "Link the pages";
			this.rbPrintPageTurn.Text = "Turn to the paper orientation";
			this.rbStatementSuppress.Text = "Suppress statements";
		}
	}
}
