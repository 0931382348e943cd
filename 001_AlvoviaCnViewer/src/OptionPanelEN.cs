/*
 * English variant of the option panel: it swaps the inherited print-mode panel for
 * PrintModePanelEN, then sets English texts on the inherited check boxes.
 */
using System.Drawing;
using System.Windows.Forms;
using Alvovia.CxCommon.Control.View;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// OptionPanel の概要の説明です。
	/// </summary>
	public class OptionPanelEN : OptionPanel
	{
		#region 初期化
		/// <summary>
		/// OptionPanel クラスの新しいインスタンスを初期化します。
		/// </summary>
		public OptionPanelEN()
		{
			// The swap must come before InitializeComponent, which names the panel then held in
			// printModePanel.
			this.Controls.Remove(this.printModePanel);
			this.printModePanel = new PrintModePanelEN();
			this.Controls.Add(this.printModePanel);
			this.printModePanel.Location = new System.Drawing.Point(0, 0);
			this.printModePanel.PrintMode = EmPrintMode.None;
			this.printModePanel.Size = new System.Drawing.Size(264, 160);
			this.printModePanel.TabIndex = 0;
			InitializeComponent();
		}
		#endregion
		#region UI初期化/Windows フォーム デザイナ生成コード
		private void InitializeComponent()
		{
			this.SuspendLayout();
			// 
			// printModePanel
			// 
			this.printModePanel.Name = "printModePanel";
			// 
			// ckPrintHeadOffSet
			// 
			this.ckPrintHeadOffSet.Name = "ckPrintHeadOffSet";
			this.ckPrintHeadOffSet.Text = "Hardware &Offset";
			// 
			// ckPrintFrame
			// 
			this.ckPrintFrame.Name = "ckPrintFrame";
			this.ckPrintFrame.Text = "Paper Information of &Document File";
			// 
			// ckMaxWindow
			// 
			this.ckMaxWindow.Name = "ckMaxWindow";
			this.ckMaxWindow.Text = "Maximize &Parent Window";
			// 
			// ckMaxChildWindow
			// 
			this.ckMaxChildWindow.Name = "ckMaxChildWindow";
			this.ckMaxChildWindow.Text = "Maximize &Child window";
			// 
			// ckPreviewAtDesignLayer
			// 
			this.ckPreviewAtDesignLayer.Name = "ckPreviewAtDesignLayer";
			this.ckPreviewAtDesignLayer.Text = "Draw Design &Layers during the preview";
			this.ResumeLayout(false);
		}
		#endregion
	}
}
