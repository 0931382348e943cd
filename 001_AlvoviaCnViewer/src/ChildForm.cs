/*
 * An MDI child window whose right-click menu mirrors items of the main CnViewer window.
 * GetParentMenuItem maps each context item to its matching main-window item, and every menu event
 * is passed to the main window's own handler with that counterpart item as sender. Before each
 * popup, SetMenuEnable copies the counterpart's Enabled flag onto each mirrored item. Closing,
 * resizing and clicks on the window are also forwarded to the main window, but only once both
 * MdiParent and the Tab page are set. Key presses first let the main window select the node that
 * belongs to this window's view.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Alvovia.CxCommon.Control.View;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// ChildForm の概要の説明です。
	/// </summary>
	internal class ChildForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.ContextMenu contextMenu;
		private System.Windows.Forms.MenuItem contextScaleHeight;
		private System.Windows.Forms.MenuItem contextScaleWidth;
		private System.Windows.Forms.MenuItem contextScaleWhole;
		private System.Windows.Forms.MenuItem contextFirst;
		private System.Windows.Forms.MenuItem contextNext;
		private System.Windows.Forms.MenuItem contextLast;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem contextSinglePage;
		private System.Windows.Forms.MenuItem contextTwoPages;
		private System.Windows.Forms.MenuItem contextClockwise;
		private System.Windows.Forms.MenuItem contextCounterclockwise;
		private System.Windows.Forms.MenuItem contextTurn180degrees;
		private System.Windows.Forms.MenuItem contextPageDisplay;
		private System.Windows.Forms.MenuItem contextRotateView;
		private System.Windows.Forms.MenuItem contextOptionScale;

		private System.Windows.Forms.MenuItem contextCut;
		private System.Windows.Forms.MenuItem menuItem11;
		private System.Windows.Forms.MenuItem contextCopy;
		private System.Windows.Forms.MenuItem contextPaste;
		private System.Windows.Forms.MenuItem contextPrev;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem contextOnSelect;
		private System.Windows.Forms.MenuItem contextOnFreeHand;
		private System.Windows.Forms.MenuItem contextOnLine;
		private System.Windows.Forms.MenuItem contextOnBox;
		private System.Windows.Forms.MenuItem contextOnCircle;
		private System.Windows.Forms.MenuItem contextOnText;
		private System.Windows.Forms.MenuItem contextOnImage;
		private System.Windows.Forms.MenuItem contextDelete;
		private System.Windows.Forms.MenuItem menuItem12;
		private System.Windows.Forms.MenuItem menuItem2;
		/// <summary>
		/// The tab page tied to this window; while it is null, Closing, Resize and the click
		/// messages in WndProc are not forwarded to the main window.
		/// </summary>
		private TabPage tab;
		public TabPage Tab
		{
			get { return this.tab; }
			set { this.tab = value; }
		}
		#region 初期化
		/// <summary>
		/// ChildForm クラスの新しいインスタンスを初期化します。
		/// </summary>
		public ChildForm()
		{
			//
			// Windows フォーム デザイナ サポートに必要です。
			//
			InitializeComponent();

			// メニュー不整合回避用
			this.contextMenu.MenuItems.Remove(this.contextCut);
			// Together with the line above, these removals detach the edit items, the insert
			// submenu and two separators after the designer has built them, so the popup starts at
			// the scale group; the detached items stay referenced by their fields.
			this.contextMenu.MenuItems.Remove(this.contextCopy);
			this.contextMenu.MenuItems.Remove(this.contextPaste);
			this.contextMenu.MenuItems.Remove(this.contextDelete);
			this.contextMenu.MenuItems.Remove(this.menuItem12);
			this.contextMenu.MenuItems.Remove(this.menuItem3);
			this.contextMenu.MenuItems.Remove(this.menuItem2);
		}
		#endregion
		/// <summary>
		/// Visual Studio .NET のデザイナ サポートに必要なメソッドです。
		/// このメソッドの内容をコード エディタで変更しないでください。
		/// </summary>
		#region Windows フォーム デザイナで生成されたコード 
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ChildForm));
			this.contextMenu = new System.Windows.Forms.ContextMenu();
			this.contextCut = new System.Windows.Forms.MenuItem();
			this.contextCopy = new System.Windows.Forms.MenuItem();
			this.contextPaste = new System.Windows.Forms.MenuItem();
			this.contextDelete = new System.Windows.Forms.MenuItem();
			this.menuItem12 = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.contextOnSelect = new System.Windows.Forms.MenuItem();
			this.contextOnFreeHand = new System.Windows.Forms.MenuItem();
			this.contextOnLine = new System.Windows.Forms.MenuItem();
			this.contextOnBox = new System.Windows.Forms.MenuItem();
			this.contextOnCircle = new System.Windows.Forms.MenuItem();
			this.contextOnText = new System.Windows.Forms.MenuItem();
			this.contextOnImage = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.contextOptionScale = new System.Windows.Forms.MenuItem();
			this.contextScaleHeight = new System.Windows.Forms.MenuItem();
			this.contextScaleWidth = new System.Windows.Forms.MenuItem();
			this.contextScaleWhole = new System.Windows.Forms.MenuItem();
			this.menuItem11 = new System.Windows.Forms.MenuItem();
			this.contextFirst = new System.Windows.Forms.MenuItem();
			this.contextPrev = new System.Windows.Forms.MenuItem();
			this.contextNext = new System.Windows.Forms.MenuItem();
			this.contextLast = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.contextPageDisplay = new System.Windows.Forms.MenuItem();
			this.contextSinglePage = new System.Windows.Forms.MenuItem();
			this.contextTwoPages = new System.Windows.Forms.MenuItem();
			this.contextRotateView = new System.Windows.Forms.MenuItem();
			this.contextClockwise = new System.Windows.Forms.MenuItem();
			this.contextCounterclockwise = new System.Windows.Forms.MenuItem();
			this.contextTurn180degrees = new System.Windows.Forms.MenuItem();
			this.SuspendLayout();
			// 
			// contextMenu
			// 
			this.contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						this.contextCut,
																						this.contextCopy,
																						this.contextPaste,
																						this.contextDelete,
																						this.menuItem12,
																						this.menuItem3,
																						this.menuItem2,
																						this.contextOptionScale,
																						this.contextScaleHeight,
																						this.contextScaleWidth,
																						this.contextScaleWhole,
																						this.menuItem11,
																						this.contextFirst,
																						this.contextPrev,
																						this.contextNext,
																						this.contextLast,
																						this.menuItem1,
																						this.contextPageDisplay,
																						this.contextRotateView});
			this.contextMenu.Popup += new System.EventHandler(this.contextMenu_Popup);
			// 
			// contextCut
			// 
			this.contextCut.Index = 0;
			this.contextCut.OwnerDraw = true;
			this.contextCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX;
			this.contextCut.Text = "切り取り(&T)";
			this.contextCut.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextCut.Click += new System.EventHandler(this.contextEdit_Click);
			this.contextCut.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextCopy
			// 
			this.contextCopy.Index = 1;
			this.contextCopy.OwnerDraw = true;
			this.contextCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC;
			this.contextCopy.Text = "コピー(&C)";
			this.contextCopy.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextCopy.Click += new System.EventHandler(this.contextEdit_Click);
			this.contextCopy.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextPaste
			// 
			this.contextPaste.Index = 2;
			this.contextPaste.OwnerDraw = true;
			this.contextPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV;
			this.contextPaste.Text = "貼りつけ(&P)";
			this.contextPaste.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextPaste.Click += new System.EventHandler(this.contextEdit_Click);
			this.contextPaste.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextDelete
			// 
			this.contextDelete.Index = 3;
			this.contextDelete.OwnerDraw = true;
			this.contextDelete.Shortcut = System.Windows.Forms.Shortcut.Del;
			this.contextDelete.Text = "削除(&A)";
			this.contextDelete.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextDelete.Click += new System.EventHandler(this.contextEdit_Click);
			this.contextDelete.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// menuItem12
			// 
			this.menuItem12.Index = 4;
			this.menuItem12.Text = "-";
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 5;
			this.menuItem3.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.contextOnSelect,
																					  this.contextOnFreeHand,
																					  this.contextOnLine,
																					  this.contextOnBox,
																					  this.contextOnCircle,
																					  this.contextOnText,
																					  this.contextOnImage});
			this.menuItem3.Text = "挿入(&I)";
			// 
			// contextOnSelect
			// 
			this.contextOnSelect.Index = 0;
			this.contextOnSelect.OwnerDraw = true;
			this.contextOnSelect.Text = "選択";
			this.contextOnSelect.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnSelect.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnSelect.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnFreeHand
			// 
			this.contextOnFreeHand.Index = 1;
			this.contextOnFreeHand.OwnerDraw = true;
			this.contextOnFreeHand.Text = "手書き";
			this.contextOnFreeHand.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnFreeHand.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnFreeHand.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnLine
			// 
			this.contextOnLine.Index = 2;
			this.contextOnLine.OwnerDraw = true;
			this.contextOnLine.Text = "線";
			this.contextOnLine.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnLine.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnLine.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnBox
			// 
			this.contextOnBox.Index = 3;
			this.contextOnBox.OwnerDraw = true;
			this.contextOnBox.Text = "四角形";
			this.contextOnBox.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnBox.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnBox.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnCircle
			// 
			this.contextOnCircle.Index = 4;
			this.contextOnCircle.OwnerDraw = true;
			this.contextOnCircle.Text = "円";
			this.contextOnCircle.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnCircle.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnCircle.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnText
			// 
			this.contextOnText.Index = 5;
			this.contextOnText.OwnerDraw = true;
			this.contextOnText.Text = "ラベル";
			this.contextOnText.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnText.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnText.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextOnImage
			// 
			this.contextOnImage.Index = 6;
			this.contextOnImage.OwnerDraw = true;
			this.contextOnImage.Text = "画像";
			this.contextOnImage.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOnImage.Click += new System.EventHandler(this.contextOnDraw_Click);
			this.contextOnImage.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 6;
			this.menuItem2.Text = "-";
			// 
			// contextOptionScale
			// 
			this.contextOptionScale.Index = 7;
			this.contextOptionScale.OwnerDraw = true;
			this.contextOptionScale.Text = "任意倍率（&O）";
			this.contextOptionScale.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextOptionScale.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextOptionScale.Click += new System.EventHandler(this.contextOptionScale_Click);
			this.contextOptionScale.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextScaleHeight
			// 
			this.contextScaleHeight.Index = 8;
			this.contextScaleHeight.OwnerDraw = true;
			this.contextScaleHeight.Text = "画面(縦)に合わせる(&V)";
			this.contextScaleHeight.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextScaleHeight.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextScaleHeight.Click += new System.EventHandler(this.contextPreparedScale_Click);
			this.contextScaleHeight.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextScaleWidth
			// 
			this.contextScaleWidth.Index = 9;
			this.contextScaleWidth.OwnerDraw = true;
			this.contextScaleWidth.Text = "画面（横）に合わせる(&H)";
			this.contextScaleWidth.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextScaleWidth.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextScaleWidth.Click += new System.EventHandler(this.contextPreparedScale_Click);
			this.contextScaleWidth.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextScaleWhole
			// 
			this.contextScaleWhole.Index = 10;
			this.contextScaleWhole.OwnerDraw = true;
			this.contextScaleWhole.Text = "画面サイズに合わせる(&D)";
			this.contextScaleWhole.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextScaleWhole.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextScaleWhole.Click += new System.EventHandler(this.contextPreparedScale_Click);
			this.contextScaleWhole.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// menuItem11
			// 
			this.menuItem11.Index = 11;
			this.menuItem11.Text = "-";
			// 
			// contextFirst
			// 
			this.contextFirst.Index = 12;
			this.contextFirst.OwnerDraw = true;
			this.contextFirst.Text = "先頭ページ(&F)";
			this.contextFirst.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextFirst.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextFirst.Click += new System.EventHandler(this.contextPage_Click);
			this.contextFirst.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextPrev
			// 
			this.contextPrev.Index = 13;
			this.contextPrev.OwnerDraw = true;
			this.contextPrev.Text = "前ページへ(&R)";
			this.contextPrev.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextPrev.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextPrev.Click += new System.EventHandler(this.contextPage_Click);
			this.contextPrev.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextNext
			// 
			this.contextNext.Index = 14;
			this.contextNext.OwnerDraw = true;
			this.contextNext.Text = "次ページ（&N）";
			this.contextNext.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextNext.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextNext.Click += new System.EventHandler(this.contextPage_Click);
			this.contextNext.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextLast
			// 
			this.contextLast.Index = 15;
			this.contextLast.OwnerDraw = true;
			this.contextLast.Text = "最終ページ（&L）";
			this.contextLast.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextLast.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextLast.Click += new System.EventHandler(this.contextPage_Click);
			this.contextLast.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 16;
			this.menuItem1.Text = "-";
			// 
			// contextPageDisplay
			// 
			this.contextPageDisplay.Index = 17;
			this.contextPageDisplay.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																								this.contextSinglePage,
																								this.contextTwoPages});
			this.contextPageDisplay.OwnerDraw = true;
			this.contextPageDisplay.Text = "ページレイアウト";
			this.contextPageDisplay.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextPageDisplay.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextPageDisplay.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextSinglePage
			// 
			this.contextSinglePage.Index = 0;
			this.contextSinglePage.OwnerDraw = true;
			this.contextSinglePage.Text = "単位値ページ(&S)";
			this.contextSinglePage.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextSinglePage.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextSinglePage.Click += new System.EventHandler(this.contextSpread_Click);
			this.contextSinglePage.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextTwoPages
			// 
			this.contextTwoPages.Index = 1;
			this.contextTwoPages.OwnerDraw = true;
			this.contextTwoPages.Text = "見開きページ(&T)";
			this.contextTwoPages.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextTwoPages.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextTwoPages.Click += new System.EventHandler(this.contextSpread_Click);
			this.contextTwoPages.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextRotateView
			// 
			this.contextRotateView.Index = 18;
			this.contextRotateView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																							  this.contextClockwise,
																							  this.contextCounterclockwise,
																							  this.contextTurn180degrees});
			this.contextRotateView.OwnerDraw = true;
			this.contextRotateView.Text = "表示の回転";
			this.contextRotateView.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextRotateView.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextRotateView.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextClockwise
			// 
			this.contextClockwise.Index = 0;
			this.contextClockwise.OwnerDraw = true;
			this.contextClockwise.Text = "右90°回転（&R）";
			this.contextClockwise.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextClockwise.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextClockwise.Click += new System.EventHandler(this.contextAngle_Click);
			this.contextClockwise.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextCounterclockwise
			// 
			this.contextCounterclockwise.Index = 1;
			this.contextCounterclockwise.OwnerDraw = true;
			this.contextCounterclockwise.Text = "左90°回転（&L）";
			this.contextCounterclockwise.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextCounterclockwise.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextCounterclockwise.Click += new System.EventHandler(this.contextAngle_Click);
			this.contextCounterclockwise.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// contextTurn180degrees
			// 
			this.contextTurn180degrees.Index = 2;
			this.contextTurn180degrees.OwnerDraw = true;
			this.contextTurn180degrees.Text = "180°回転（&T）";
			this.contextTurn180degrees.Select += new System.EventHandler(this.parentMenu_Select);
			this.contextTurn180degrees.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.parentMenuIcon_DrawItem);
			this.contextTurn180degrees.Click += new System.EventHandler(this.contextAngle_Click);
			this.contextTurn180degrees.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.parentMenuIcon_MeasureItem);
			// 
			// ChildForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(292, 266);
			this.ContextMenu = this.contextMenu;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "ChildForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds;
			this.Closing += new System.ComponentModel.CancelEventHandler(this.ChildForm_Closing);
			this.Resize += new System.EventHandler(this.ChildForm_Resize);
			this.ResumeLayout(false);

		}
		#endregion

		private void ChildForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Passes this form's own CancelEventArgs to the main window's close-button handler, so
			// a Cancel set there also stops this form from closing.
			if (this.MdiParent != null && this.tab != null)
				((CnViewer)this.MdiParent).btnClose_Click(sender, e);
		}

		private void ChildForm_Resize(object sender, System.EventArgs e)
		{
			// Lets the main window run its resize handling whenever this child is resized.
			if (this.MdiParent != null && this.tab != null)
				((CnViewer)this.MdiParent).CnViewer_Resize(sender, e);
		}

		/// <summary>
		/// Mono activates a child window that is clicked (WM_NCLBUTTONDOWN on its frame, WM_PARENTNOTIFY from
		/// its view) without raising the main window's MdiChildActivate, so the main window is told here.
		/// </summary>
		protected override void WndProc(ref Message m)
		{
			// Base processing runs first, so the message has been fully handled before the main
			// window is told.
			base.WndProc(ref m);
			if ((m.Msg == 0xA1 || m.Msg == 0x210) && this.MdiParent != null && this.tab != null)
				((CnViewer)this.MdiParent).CnViewer_MdiChildActivate(this, EventArgs.Empty);
		}

		protected override bool ProcessDialogKey(System.Windows.Forms.Keys keyData)
		{
			// Only the first child control is checked. If it is a ViewControl, the main window
			// selects the node for its ViewIndex, and the view is focused and the page info
			// refreshed only when UpdateSelectedNode returns true. The key always goes on to
			// default handling.
			if (this.Controls.Count > 0)
			{
				ViewControl ctrl = this.Controls[0] as ViewControl;
				if (ctrl != null)
				{
					if (((CnViewer)this.MdiParent).UpdateSelectedNode(ctrl.ViewIndex))
					{
						ctrl.Focus();
						((CnViewer)this.MdiParent).UpdatePageInfo();
					}
				}
			}
			return base.ProcessDialogKey (keyData);
		}

		#region メニュー処理
		private void contextMenu_Popup(object sender, System.EventArgs e)
		{
			this.UpdatePageMenu();
		}
		/// <summary>
		/// Matches by reference. With no main window, or for an item with no counterpart (edit,
		/// insert and separator items), it returns a new plain object, never null. For example,
		/// contextNext yields MenuNext, so btnPage_Click receives MenuNext as sender.
		/// </summary>
		private object GetParentMenuItem(object obj)
		{
            if (this.MdiParent == null)
                return new object();

			if (obj == this.contextOptionScale)
				return ((CnViewer)this.MdiParent).MenuOptionScale;

			if (obj == this.contextScaleHeight)
				return ((CnViewer)this.MdiParent).MenuScaleHeight;

			if (obj == this.contextScaleWidth)
				return ((CnViewer)this.MdiParent).MenuScaleWidth;

			if (obj == this.contextScaleWhole)
				return ((CnViewer)this.MdiParent).MenuScaleWhole;

			if (obj == this.contextFirst)
				return ((CnViewer)this.MdiParent).MenuFirst;

			if (obj == this.contextPrev)
				return ((CnViewer)this.MdiParent).MenuPrev;

			if (obj == this.contextNext)
				return ((CnViewer)this.MdiParent).MenuNext;

			if (obj == this.contextLast)
				return ((CnViewer)this.MdiParent).MenuLast;

			if (obj == this.contextClockwise)
				return ((CnViewer)this.MdiParent).MenuClockwise;

			if (obj == this.contextCounterclockwise)
				return ((CnViewer)this.MdiParent).MenuCounterclockwise;

			if (obj == this.contextTurn180degrees)
				return ((CnViewer)this.MdiParent).MenuTurn180degrees;

			if (obj == this.contextSinglePage)
				return ((CnViewer)this.MdiParent).MenuSinglePage;

			if (obj == this.contextTwoPages)
				return ((CnViewer)this.MdiParent).MenuTwoPages;

			if (obj == this.contextPageDisplay)
				return ((CnViewer)this.MdiParent).MenuPageDisplay;

			if (obj == this.contextRotateView)
				return ((CnViewer)this.MdiParent).MenuRotateView;

			return new object();
		}
		/// <summary>
		/// These forwarders pass the counterpart item as sender but keep this menu's event args, so
		/// the main window measures and draws with the context item's bounds and graphics.
		/// </summary>
		private void parentMenu_Select(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).menu_Select(this.GetParentMenuItem(sender), e);
		}
		private void parentMenuIcon_MeasureItem(object sender, System.Windows.Forms.MeasureItemEventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).MenuIcon_MeasureItem(this.GetParentMenuItem(sender), e);
		}
		private void parentMenuIcon_DrawItem(object sender, System.Windows.Forms.DrawItemEventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).MenuIcon_DrawItem(this.GetParentMenuItem(sender), e);
		}
		private void UpdatePageMenu()
		{
			// Runs on every popup, so the enabled flags are copied fresh from the main menu each
			// time the menu opens.
			this.SetMenuEnable(this.contextMenu.MenuItems);
		}
		private void SetMenuEnable(Menu.MenuItemCollection collection)
		{
			foreach(MenuItem mItem in collection)
			{
				// Items with no main-window counterpart get a plain object back, so the cast
				// yields null and only their sub-items are set. The loop recurses into the
				// sub-items of every item, as page layout and rotation have counterparts of their
				// own and so do their sub-items; separators have no sub-items.
				MenuItem parent = this.GetParentMenuItem(mItem) as MenuItem;
				if (parent != null)
				{
					mItem.Enabled = parent.Enabled;
				}
				this.SetMenuEnable(mItem.MenuItems);
			}
		}
		private void contextOptionScale_Click(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).menuOptionScale_Click(this.GetParentMenuItem(sender), e);
		}
		/// <summary>
		/// The height, width and whole-window items all call btScale_CheckedChanged; the
		/// counterpart passed as sender is the only argument that differs between them.
		/// </summary>
		private void contextPreparedScale_Click(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).btScale_CheckedChanged(this.GetParentMenuItem(sender), e);
		}
		private void contextPage_Click(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).btnPage_Click(this.GetParentMenuItem(sender), e);
		}
		/// <summary>
		/// As with paging, the three rotation items share one main-window handler and differ only
		/// in the counterpart item sent.
		/// </summary>
		private void contextAngle_Click(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).menuAngle_Click(this.GetParentMenuItem(sender), e);
		}
		private void contextSpread_Click(object sender, System.EventArgs e)
		{
            if (this.MdiParent == null)
                return;
			((CnViewer)this.MdiParent).menuSpread_Click(this.GetParentMenuItem(sender), e);
		}
		private void contextEdit_Click(object sender, System.EventArgs e)
		{
		}
		private void contextOnDraw_Click(object sender, System.EventArgs e)
		{
		}
		#endregion
	}
}
