/*
 * Extends the shared search dialog so that stepping to the previous or next result also keeps a
 * CnViewer in step. After the base class acts, the page at the inherited viewCtl's ViewIndex is
 * selected in the viewer, focus goes back to the view and the viewer's page info is refreshed.
 * Without a viewer or a viewCtl, only the base step runs.
 */
namespace Alvovia.CnViewer
{
	/// <summary>
	/// CnViewer ：日本語設定
	/// </summary>
	internal class SearchString : Alvovia.CxCommon.Control.SearchDialog
	{
		private System.ComponentModel.IContainer components;
		protected CnViewer cnViewer;
		#region コンストラクタ

		/// <summary>
		/// SearchString コンストラクタ
		/// </summary>
		public SearchString()
        {
			InitializeComponent();
			cnViewer = null;
        }

		/// <summary>
		/// SearchString コンストラクタ
		/// </summary>
		public SearchString(Alvovia.CnViewer.CnViewer value)
		{
			InitializeComponent();
			cnViewer = value;
		}
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
        #region Windows フォーム デザイナで生成されたコード
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // SearchString
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
            this.ClientSize = new System.Drawing.Size(474, 104);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "SearchString";
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
		#endregion
		#region SearchDialog event

		// 前結果
		public override void Prev()
		{
			base.Prev ();
			if(cnViewer != null)
			{
				if(this.viewCtl != null)
				{
					// The index goes out as its value plus one, as text, so ViewIndex 0 selects
					// "1".
					this.cnViewer.SelectMovePage((this.viewCtl.ViewIndex + 1).ToString());
					this.viewCtl.Focus();
					this.cnViewer.UpdatePageInfo();
				}
			}
		}
		// 次結果
		public override void Next()
		{
			base.Next ();
			if(cnViewer != null)
			{
				if(this.viewCtl != null)
				{
					this.cnViewer.SelectMovePage ((this.viewCtl.ViewIndex + 1).ToString());
					this.viewCtl.Focus();
					this.cnViewer.UpdatePageInfo();
				}
			}
		}
        #endregion
	}
}
