// Stand-in for the maker's viewer library Alvovia.CxCommon: the settings dialog, one tab a panel, with OK/Cancel.
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control
{
	public class PropertyDialog : Form
	{
		protected TabControl tabControl;
		protected Button btOK;
		protected Button btCancel;
		protected Button btApply;

		public PropertyDialog()
		{
			InitializeComponent();
		}

		/// <summary>Adds the panel as a tab page with the title.</summary>
		public void Add(System.Windows.Forms.Control panel, string title)
		{
			TabPage page = new TabPage(title);
			panel.Location = new System.Drawing.Point(4, 4);
			page.Controls.Add(panel);
			tabControl.TabPages.Add(page);
		}

		/// <summary>Whether the Apply button is shown.</summary>
		public bool ApplicationVisible
		{
			set { btApply.Visible = value; }
		}

		private void InitializeComponent()
		{
			this.tabControl = new TabControl();
			this.btOK = new Button();
			this.btCancel = new Button();
			this.btApply = new Button();
			this.SuspendLayout();
			this.tabControl.Location = new System.Drawing.Point(8, 8);
			this.tabControl.Size = new System.Drawing.Size(290, 322);
			this.tabControl.Name = "tabControl";
			this.btOK.DialogResult = DialogResult.OK;
			this.btOK.Location = new System.Drawing.Point(56, 338);
			this.btOK.Name = "btOK";
			this.btOK.Size = new System.Drawing.Size(76, 24);
			this.btOK.Text = "OK";
			this.btCancel.DialogResult = DialogResult.Cancel;
			this.btCancel.Location = new System.Drawing.Point(140, 338);
			this.btCancel.Name = "btCancel";
			this.btCancel.Size = new System.Drawing.Size(76, 24);
			this.btCancel.Text = "キャンセル";
			this.btApply.Location = new System.Drawing.Point(222, 338);
			this.btApply.Name = "btApply";
			this.btApply.Size = new System.Drawing.Size(76, 24);
			this.btApply.Text = "適用(&A)";
			this.AcceptButton = this.btOK;
			this.CancelButton = this.btCancel;
			this.ClientSize = new System.Drawing.Size(306, 370);
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.tabControl, this.btOK, this.btCancel, this.btApply });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "PropertyDialog";
			this.Text = "オプション";
			this.ResumeLayout(false);
		}
	}

	public class PropertyDialogEN : PropertyDialog
	{
		public PropertyDialogEN()
		{
			this.btCancel.Text = "Cancel";
			this.btApply.Text = "&Apply";
			this.Text = "Options";
		}
	}
}
