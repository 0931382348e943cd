// Stand-in for the maker's viewer library Alvovia.CxCommon: the dialog that sets the view scale in percent.
using System;
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control
{
	public class ViewScale : Form
	{
		protected Label label1;
		protected NumericUpDown numScale;
		protected Label label2;
		protected Button btOK;
		protected Button btCancel;

		public ViewScale()
		{
			InitializeComponent();
		}

		/// <summary>The scale in percent (7 to 500).</summary>
		public int DocScale
		{
			get { return (int)numScale.Value; }
			set { numScale.Value = Math.Max(numScale.Minimum, Math.Min(numScale.Maximum, value)); }
		}

		private void InitializeComponent()
		{
			this.label1 = new Label();
			this.numScale = new NumericUpDown();
			this.label2 = new Label();
			this.btOK = new Button();
			this.btCancel = new Button();
			this.SuspendLayout();
			this.label1.Location = new System.Drawing.Point(12, 16);
			this.label1.Size = new System.Drawing.Size(70, 20);
			this.label1.Name = "label1";
			this.label1.Text = "倍率(&S)：";
			this.numScale.Location = new System.Drawing.Point(86, 12);
			this.numScale.Size = new System.Drawing.Size(80, 20);
			this.numScale.Minimum = 7;
			this.numScale.Maximum = 500;
			this.numScale.Value = 100;
			this.numScale.Name = "numScale";
			this.label2.Location = new System.Drawing.Point(172, 16);
			this.label2.Size = new System.Drawing.Size(30, 20);
			this.label2.Name = "label2";
			this.label2.Text = "%";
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
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.label1, this.numScale, this.label2, this.btOK, this.btCancel });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "ViewScale";
			this.Text = "表示倍率";
			this.ResumeLayout(false);
		}
	}

	public class ViewScaleEN : ViewScale
	{
		public ViewScaleEN()
		{
			this.label1.Text = "&Scale:";
			this.btCancel.Text = "Cancel";
			this.Text = "Zoom";
		}
	}
}
