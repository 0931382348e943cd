// Stand-in for the maker's viewer library Alvovia.CxCommon: the version dialog, filled from an assembly's attributes.
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control
{
	public class AboutBox : Form
	{
		protected PictureBox pictureBox;
		protected Label lblProduct;
		protected Label lblVersion;
		protected Label lblCopyright;
		protected Button btOK;

		public AboutBox()
		{
			InitializeComponent();
		}

		/// <summary>Shows the assembly's product name, version and copyright beside the image.</summary>
		public void SetMember(Assembly assembly, Image image)
		{
			AssemblyProductAttribute product = (AssemblyProductAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyProductAttribute));
			AssemblyCopyrightAttribute copyright = (AssemblyCopyrightAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyCopyrightAttribute));
			pictureBox.Image = image;
			lblProduct.Text = product != null ? product.Product : assembly.GetName().Name;
			lblVersion.Text = "Version " + assembly.GetName().Version;
			lblCopyright.Text = copyright != null ? copyright.Copyright : "";
		}

		private void InitializeComponent()
		{
			this.pictureBox = new PictureBox();
			this.lblProduct = new Label();
			this.lblVersion = new Label();
			this.lblCopyright = new Label();
			this.btOK = new Button();
			this.SuspendLayout();
			this.pictureBox.Location = new Point(12, 12);
			this.pictureBox.Size = new Size(48, 48);
			this.pictureBox.SizeMode = PictureBoxSizeMode.CenterImage;
			this.pictureBox.Name = "pictureBox";
			this.lblProduct.Location = new Point(72, 12);
			this.lblProduct.Size = new Size(240, 20);
			this.lblProduct.Name = "lblProduct";
			this.lblVersion.Location = new Point(72, 36);
			this.lblVersion.Size = new Size(240, 20);
			this.lblVersion.Name = "lblVersion";
			this.lblCopyright.Location = new Point(72, 60);
			this.lblCopyright.Size = new Size(240, 20);
			this.lblCopyright.Name = "lblCopyright";
			this.btOK.DialogResult = DialogResult.OK;
			this.btOK.Location = new Point(236, 92);
			this.btOK.Size = new Size(76, 24);
			this.btOK.Name = "btOK";
			this.btOK.Text = "OK";
			this.AcceptButton = this.btOK;
			this.CancelButton = this.btOK;
			this.ClientSize = new Size(324, 128);
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.pictureBox, this.lblProduct, this.lblVersion, this.lblCopyright, this.btOK });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "AboutBox";
			this.Text = new Alvovia.CxCommon.Util.StringTable().IsJapanease() ? "バージョン情報" : "About";
			this.ResumeLayout(false);
		}
	}
}
