// Stand-in for the maker's viewer library Alvovia.CxCommon: the viewer's option page (print mode and display settings).
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control.View
{
	public class OptionPanel : UserControl
	{
		protected PrintModePanel printModePanel;
		protected CheckBox ckPrintHeadOffSet;
		protected CheckBox ckPrintFrame;
		protected CheckBox ckMaxWindow;
		protected CheckBox ckMaxChildWindow;
		protected CheckBox ckPreviewAtDesignLayer;

		public OptionPanel()
		{
			InitializeComponent();
		}

		public EmPrintMode PrintMode
		{
			get { return printModePanel.PrintMode; }
			set { printModePanel.PrintMode = value; }
		}
		public bool PrintHeadOffSet
		{
			get { return ckPrintHeadOffSet.Checked; }
			set { ckPrintHeadOffSet.Checked = value; }
		}
		public bool PrintFrame
		{
			get { return ckPrintFrame.Checked; }
			set { ckPrintFrame.Checked = value; }
		}
		public bool MaxWindow
		{
			get { return ckMaxWindow.Checked; }
			set { ckMaxWindow.Checked = value; }
		}
		public bool MaxChildWindow
		{
			get { return ckMaxChildWindow.Checked; }
			set { ckMaxChildWindow.Checked = value; }
		}
		public bool PreviewAtDesignLayer
		{
			get { return ckPreviewAtDesignLayer.Checked; }
			set { ckPreviewAtDesignLayer.Checked = value; }
		}

		private void InitializeComponent()
		{
			this.printModePanel = new PrintModePanel();
			this.ckPrintHeadOffSet = NewCheck("ckPrintHeadOffSet", "印刷ヘッドオフセット(&O)", 0);
			this.ckPrintFrame = NewCheck("ckPrintFrame", "ドキュメントファイルの用紙情報(&D)", 1);
			this.ckMaxWindow = NewCheck("ckMaxWindow", "親ウィンドウを最大化(&P)", 2);
			this.ckMaxChildWindow = NewCheck("ckMaxChildWindow", "子ウィンドウを最大化(&C)", 3);
			this.ckPreviewAtDesignLayer = NewCheck("ckPreviewAtDesignLayer", "プレビュー時にデザインレイヤーを描画(&L)", 4);
			this.SuspendLayout();
			this.printModePanel.Location = new System.Drawing.Point(0, 0);
			this.printModePanel.Name = "printModePanel";
			this.printModePanel.Size = new System.Drawing.Size(264, 160);
			this.printModePanel.TabIndex = 0;
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
				this.printModePanel, this.ckPrintHeadOffSet, this.ckPrintFrame, this.ckMaxWindow, this.ckMaxChildWindow, this.ckPreviewAtDesignLayer});
			this.Name = "OptionPanel";
			this.Size = new System.Drawing.Size(272, 286);
			this.ResumeLayout(false);
		}

		private static CheckBox NewCheck(string name, string text, int row)
		{
			CheckBox ck = new CheckBox();
			ck.Location = new System.Drawing.Point(8, 168 + row * 24);
			ck.Size = new System.Drawing.Size(260, 20);
			ck.Name = name;
			ck.Text = text;
			ck.TabIndex = row + 1;
			return ck;
		}
	}
}
