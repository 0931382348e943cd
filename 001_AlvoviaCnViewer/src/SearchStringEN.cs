/*
 * English variant of the search dialog that only relabels inherited controls and sets inherited
 * fields, keeping the base search behaviour.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// SearchString の概要の説明です。
	/// </summary>
	internal class SearchStringEN : SearchString
	{
		/// <summary> 
		/// 必要なデザイナ変数です。
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		#region 初期化
		/// <summary>
		/// SearchString クラスの新しいインスタンスを初期化します。
		/// </summary>
		public SearchStringEN(CnViewer value)
		{

			//
			// Windows フォーム デザイナ サポートに必要です。
			//
			this.InitializeComponent();

			// Set after InitializeComponent: keeps the owning viewer and puts English text into
			// the inherited listPageString and searchingString fields.
			this.cnViewer = value;
			this.listPageString = "Page";
			this.searchingString = "Searching.....";
		}
		#endregion
		/// <summary>
		/// 使用されているリソースに後処理を実行します。
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows フォーム デザイナで生成されたコード
		/// <summary>
		/// デザイナ サポートに必要なメソッドです。このメソッドの内容を
		/// コード エディタで変更しないでください。
		/// </summary>
		private void InitializeComponent()
		{
			this.SuspendLayout();
            // 
            // findWord
            // 
            this.findWord.Text = "Match whole word only";
            // 
            // findChar
            // 
            this.findChar.Text = "&Case sensitive";
            // 
            // label1
            // 
            this.label1.Text = "&Search：";
            // 
            // groupBox1
            // 
            this.groupBox1.Text = "object";
            // 
            // btCancel
            // 
            this.btCancel.Text = "Cancel";
            // 
            // btFindNext
            // 
            this.btFindNext.Text = "&Next";
            // 
            // btFindPrev
            // 
            this.btFindPrev.Text = "&Prev";
            // 
            // viewSearchAll
            // 
            this.viewSearchAll.Text = "All open documents";
            // 
            // viewSearch
            // 
            this.viewSearch.Text = "Only the document currently displayed";
            // 
            // pageNo
            // 
            this.pageNoCol.Text = "PageNo";
            // 
            // string
            // 
            this.stringCol.Text = "Text";
            // 
            // SearchStringEN
            // 
            this.Text = "Find";
			this.ResumeLayout(false);

		}
		#endregion
	}
}
