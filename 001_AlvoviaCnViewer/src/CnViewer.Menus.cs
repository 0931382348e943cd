// System
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Text;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Imaging;

#region Using

using Alvovia.CxCommon.Control;
using Alvovia.CxCommon.Control.View;
using Alvovia.CxCommon.Fed;
using Alvovia.CxCommon.Res;
using Alvovia.CxCommon.Util;
using Alvovia.CxCommon.Fed.Printer;

#region Draw

using Alvovia.CxCommon.Res.Message;
using Alvovia.CxCommon.Draw;

#endregion

#endregion

namespace Alvovia.CnViewer
{
	/// <summary>
	/// FEDデータビューアアプリケーション
	/// </summary>
	public partial class CnViewer : System.Windows.Forms.Form
	{
	#region ボタン
		/// <summary>
		/// 時計回りボタンイベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void btnClockwise_Click(object sender, System.EventArgs e)
		{
			ViewControl view = GetCurrentViewCtl();
			if (view != null)
			{
				// Switching to Custom before rotating means CnViewer_Resize keeps the view's
				// current scale for a single-page view, because Custom matches none of its Height,
				// Whole or Width cases and so nothing recomputes a fit.
				view.ViewScaleMode = EmScaleMode.Custom;
				// In spread (two-page) display the new angle is applied through SetAngle rather
				// than the Angle property. The spread layout is then handled again through
				// menuSpread_Click.
				if (view.PageDisplay == EmPageDisplay.Spread)
				{
					// Clockwise order is AngleNone → 90 → 180 → 270 → AngleNone. For example,
					// starting at 270 one click wraps back to AngleNone. An angle outside these
					// four cases is left unchanged.
					switch (view.Angle)
					{
						case EmAngle.AngleNone:
							view.SetAngle(EmAngle.Angle90);
							break;
						case EmAngle.Angle90:
							view.SetAngle(EmAngle.Angle180);
							break;
						case EmAngle.Angle180:
							view.SetAngle(EmAngle.Angle270);
							break;
						case EmAngle.Angle270:
							view.SetAngle(EmAngle.AngleNone);
							break;
					}
					// Runs only after the new angle is set, so the two-pages handler works with
					// the rotated angle. It passes menuTwoPages as the sender, as if that menu
					// item had been clicked.
					menuSpread_Click(this.menuTwoPages, e);
				}
				else
				{
					// Single-page display assigns the Angle property directly, using the same
					// clockwise cycle as the spread branch.
					switch (view.Angle)
					{
						case EmAngle.AngleNone:
							view.Angle = EmAngle.Angle90;
							break;
						case EmAngle.Angle90:
							view.Angle = EmAngle.Angle180;
							break;
						case EmAngle.Angle180:
							view.Angle = EmAngle.Angle270;
							break;
						case EmAngle.Angle270:
							view.Angle = EmAngle.AngleNone;
							break;
					}
				}
				// Called after the angle change in either branch, so it runs against the updated
				// angle and the Custom scale mode set above.
				btnScaleCheck();



			}
		}
		/// <summary>
		/// 反時計回りボタンイベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void btnCounterclockwise_Click(object sender, System.EventArgs e)
		{
			// Returns early with no effect when there is no current view.
			ViewControl view = GetCurrentViewCtl();
			if (view != null)
			{
				// As in the clockwise handler, rotation forces the Custom scale mode so resizing
				// does not recompute a fit scale for a single-page view.
				view.ViewScaleMode = EmScaleMode.Custom;
				if (view.PageDisplay == EmPageDisplay.Spread)
				{
					// Counterclockwise is the exact inverse of the clockwise cycle. Starting at
					// 90, one click gives AngleNone and a second click gives 270.
					switch (view.Angle)
					{
						case EmAngle.AngleNone:
							view.SetAngle(EmAngle.Angle270);
							break;
						case EmAngle.Angle90:
							view.SetAngle(EmAngle.AngleNone);
							break;
						case EmAngle.Angle180:
							view.SetAngle(EmAngle.Angle90);
							break;
						case EmAngle.Angle270:
							view.SetAngle(EmAngle.Angle180);
							break;
					}
					// Re-runs the two-pages handler after SetAngle so the spread layout uses the
					// new angle, mirroring the clockwise handler.
					menuSpread_Click(this.menuTwoPages, e);
				}
				else
				{
					switch (view.Angle)
					{
						case EmAngle.AngleNone:
							view.Angle = EmAngle.Angle270;
							break;
						case EmAngle.Angle90:
							view.Angle = EmAngle.AngleNone;
							break;
						case EmAngle.Angle180:
							view.Angle = EmAngle.Angle90;
							break;
						case EmAngle.Angle270:
							view.Angle = EmAngle.Angle180;
							break;
					}
				}
				btnScaleCheck();


				// Unlike the clockwise handler, this one returns keyboard focus to the view after
				// rotating.
				view.Focus();

			}
		}
	#endregion ボタン

		#region メニュー

		/// <summary>
		/// ボタンのマウス侵入イベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void btn_MouseEnter(object sender, System.EventArgs e)
		{
			// Hovering a toolbar button reuses the menu selection logic, so a button and its
			// matching menu items show the same status hint.
			menu_Select(sender, e);
		}
		/// <summary>
		///  メニュー選択イベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		internal void menu_Select(object sender, System.EventArgs e)
		{
			// The comparisons below use the value returned by FormMenuItem, not the raw sender,
			// and that same value is kept in hintItem.
			sender = FormMenuItem(sender);
			// Clearing first means a sender that matches none of the checks below leaves the
			// status bar empty.
			StatusMsgClear();
			hintItem = sender;
			
			// The string table is created lazily on the first selection and reused for every later
			// hint.
			if(this.statusMsg == null)
				this.statusMsg = new StringTable(STATUS_TABLE_VIEW);

			// Each check maps a group of equivalent controls to one EmSelectBotton member: the
			// Japanese menu item, its EN counterpart, and a toolbar or context item. The lookup
			// key is STATUS_MESSAGE_VIEW followed by the member name, e.g. STATUS_MESSAGE_VIEW +
			// "MenuFileOpen". The first match sets the text and returns.
			if (sender == this.menuOpen || sender == this.btnOpen || sender == this.menuOpenEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileOpen.ToString());
				return;
			}
			if (sender == this.menuClose || sender == this.btnClose || sender == this.menuCloseEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileClose.ToString());
				return;
			}
			if (sender == this.menuPrint || sender == this.btnPrint || sender == this.menuPrintEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFilePrint.ToString());
				return;
			}
			if (sender == this.menuPageSetUp || sender == this.btnPageSetUp || sender == this.menuPageSetUpEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFilePageSetUp.ToString());
				return;
			}
			if (sender == this.menuViewerEnd || sender  == this.menuViewerEndEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewerEnd.ToString());
				return;
			}
			if (sender == this.menuMain || sender == this.contextMain || sender == this.menuMainEN || sender == this.contextMainEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewMainBar.ToString());
				return;
			}
			if (sender == this.menuScale || sender == this.contextScale || sender == this.menuScaleEN || sender == this.contextScaleEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewScaleBar.ToString());
				return;
			}
			if (sender == this.menuPage || sender == this.contextPage || sender == this.menuPageEN || sender == this.contextPageEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewPageBar.ToString());
				return;
			}
			if (sender == this.menuTreeView || sender == this.contextTreeView || sender == this.menuTreeViewEN || sender == this.contextTreeViewEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewTreeView.ToString());
				return;
			}
			if (sender == this.menuStatusBar || sender == this.contextStatusBar || sender == this.menuStatusBarEN || sender == this.contextStatusBarEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuFileViewStatusBar.ToString());
				return;
			}

			// The page position text box shares the page-select hint with the select menu items.
			if (sender == this.menuSelect || sender == this.txtPostion || sender == this.menuSelectEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuPageSelect.ToString());
				return;
			}
			if (sender == this.menuFirst || sender == this.btnTop || sender == this.menuFirstEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuPageFirst.ToString());
				return;
			}
			if (sender == this.menuPrev || sender == this.btnPrev || sender == this.menuPrevEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuPagePrev.ToString());
				return;
			}
			if (sender == this.menuNext || sender == this.btnNext || sender == this.menuNextEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuPageNext.ToString());
				return;
			}
			if (sender == this.menuLast || sender == this.btnLast || sender == this.menuLastEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuPageLast.ToString());
				return;
			}
			if (sender == this.menuOption || sender == this.menuOptionEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuOption.ToString());
				return;
			}

			if (sender == this.menuAllClose || sender == this.menuAllCloseEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowAllClose.ToString());
				return;
			}
			if (sender == this.menuPrevTab || sender == this.menuPrevTabEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowPrevTab.ToString());
				return;
			}
			if (sender == this.menuNextTab || sender == this.menuNextTabEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowNextTab.ToString());
				return;
			}
			if (sender == this.menuWindowCascade || sender == this.menuWindowCascadeEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowCascade.ToString());
				return;
			}		
			if (sender == this.menuWindowHorz || sender == this.menuWindowHorzEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowHorz.ToString());
				return;
			}
			if (sender == this.menuWindowVert || sender == this.menuWindowVertEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuWindowVert.ToString());
				return;
			}
			if (sender == this.menuVersion || sender == this.menuVersionEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuHelpVersion.ToString());
				return;
			}

			// The scale combo box shares the scale-value hint with the option scale menu items.
			if (sender == this.cmbScale || sender == this.menuOptionScale || sender == this.menuOptionScaleEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.ScaleValue.ToString());
				return;
			}
			if (sender == this.btScaleHeight || sender == this.menuScaleHeight || sender == this.menuScaleHeightEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.ScaleHeight.ToString());
				return;
			}
			if (sender == this.btScaleWidth || sender == this.menuScaleWidth || sender == this.menuScaleWidthEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.ScaleWidth.ToString());
				return;
			}
			if (sender == this.btScaleWhole || sender == this.menuScaleWhole || sender == this.menuScaleWholeEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.ScaleWhole.ToString());
				return;
			}
			if(sender == this.btnSearch || sender == this.menuSearch || sender == this.menuSearchEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.MenuSearch.ToString());
				return;
			}

			if (sender == this.btnClockwise || sender == this.menuClockwise || sender == this.menuClockwiseEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.Clockwise.ToString());
				return;
			}
			if (sender == this.btnCounterclockwise || sender == this.menuCounterclockwise || sender == this.menuCounterclockwiseEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.Counterclockwise.ToString());
				return;
			}
			if (sender == this.menuTurn180degrees || sender == this.menuTurn180degreesEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.Turn180degrees.ToString());
				return;
			}
			if (sender == this.menuSinglePage || sender == this.menuSinglePageEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.SinglePage.ToString());
				return;
			}
			if (sender == this.menuTwoPages || sender == this.menuTwoPagesEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.TwoPages.ToString());
				return;
			}
			if (sender == this.menuPageDisplay || sender == this.menuPageDisplayEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.PageDisplay.ToString());
				return;
			}
			// This is the last check; a sender that reaches the end unmatched keeps the cleared
			// status text.
			if (sender == this.menuRotateView || sender == this.menuRotateViewEN)
			{
				statusMessage.Text = statusMsg.GetString(STATUS_MESSAGE_VIEW + EmSelectBotton.ViewAngle.ToString());
				return;
			}



		}
		#endregion
		/// <summary>
		/// ボタンのマウス外イベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void btn_MouseLeave(object sender, System.EventArgs e)
		{
			// Leaving a button removes the hint that btn_MouseEnter put in the status bar.
			StatusMsgClear();
		}
		#region メニュー選択可能設定
		/// <summary>
		/// 設定前に、メニューの選択可能かどうかを設定する
		/// </summary>
		private void MainmenuSetting()
		{
			// The current view and the tab count are read separately. The print button depends on
			// the view, while the menu visibility below depends only on whether any tab exists.
			ViewControl ctl = GetCurrentViewCtl();
			bool hasDocument = (tabControl.TabCount > 0);
			// ドキュメントが存在すれば
			if (ctl != null)
			{

				// プリンタボタンを有効にするかどうかは、ドキュメントが印刷できるかどうかで判定する。
				// 印刷できない（情報提供書等）の場合は、プリントボタンを無効にする
				btnPrint.Enabled = ctl.DocumentIO.AllowPrint;
				// This runs after the AllowPrint assignment and overrides it. A printable document
				// still gets a disabled print button when no printer is installed.
				if (CxPrinterList.GetInstalledPrintersCount() == 0)
				{
					btnPrint.Enabled = false;
				}
			}
			else
			{
				// それ以外場合は、プリントボタンを無効にする
				btnPrint.Enabled = false;
			}
			// ドキュメントが存在していなければ、ファイル以外のメニュー＆ボタンは、選択無しに設定する
			// ファイル
			Menu.MenuItems[0].MenuItems[1].Visible = hasDocument;			// 閉じるメニュー表示
			// Menu items are addressed by position, so reordering the designer menus changes which
			// items these lines toggle. With the line above, indices 1 through 6 of the first
			// top-level menu follow hasDocument; index 0 is not touched here.
			Menu.MenuItems[0].MenuItems[2].Visible = hasDocument;			// ページ設定メニュー表示
			Menu.MenuItems[0].MenuItems[3].Visible = hasDocument;			// プリントビューメニュー表示
			Menu.MenuItems[0].MenuItems[4].Visible = hasDocument;			// プリントメニュー表示
			Menu.MenuItems[0].MenuItems[5].Visible = hasDocument;			// 全て閉じるメニュー表示
			Menu.MenuItems[0].MenuItems[6].Visible = hasDocument;			// 終了メニュー
		
			// 表示
			Menu.MenuItems[1].Visible = hasDocument;					// オプションメニュー表示

			// ページ操作
			Menu.MenuItems[2].MenuItems[0].Visible = hasDocument;			// 先頭ページ
			// With the line above, indices 0 through 4 of the page menu follow hasDocument.
			Menu.MenuItems[2].MenuItems[1].Visible = hasDocument;			// 前のページ
			Menu.MenuItems[2].MenuItems[2].Visible = hasDocument;			// 次のページ
			Menu.MenuItems[2].MenuItems[3].Visible = hasDocument;			// 最終ページ
			Menu.MenuItems[2].MenuItems[4].Visible = hasDocument;			// ページ選択

			// These separators and the page-display and rotate-view menus, in both languages, are
			// hidden whether or not a document is open.
			menuItem11.Visible = false;							// セパレータ

			menuItem14.Visible = false;							// セパレータ
			menuPageDisplay.Visible = false;					//見開き
			menuPageDisplayEN.Visible = false;					//PageDisplay
			menuRotateView.Visible = false;						//ビュー回転
			menuRotateViewEN.Visible = false;					//ViewRotaion

			// ウィンドウ切り替え
			Menu.MenuItems[3].Visible = hasDocument;						// 表示中のウィンドウのリスト



			// ヘルプ
			Menu.MenuItems[5].Visible = hasDocument;					// バージョン情報メニュー表示

			// ボタン
			this.btnClose.Enabled = hasDocument;						// 閉じるボタン
			// Toolbar buttons are switched with Enabled while menus use Visible, so without a
			// document the buttons stay on screen but greyed out.
			this.btnPageSetUp.Enabled = hasDocument;					// ページ設定ボタン
			this.btnSearch.Enabled = hasDocument;						// 検索ボタン
			// The rotation panel follows hasDocument in spread mode too, unlike the scale panel
			// below.
			this.plAngle.Enabled = hasDocument;						// 回転パネル

			// パネル
            if (ctl != null && ctl.PageDisplay == EmPageDisplay.Spread)
			{
				// In spread display the scale panel is disabled even with a document open. This
				// matches CnViewer_Resize, which always uses the whole-page scale for spread
				// views.
				this.plScale.Enabled = false;
			}
			else
			{
				// Outside spread display, the scale panel is usable only while a tab exists.
				this.plScale.Enabled = hasDocument;					// 拡大パネル
			}
		}
		#endregion

		/// <summary>
		/// メッセージボックスを表示
		/// </summary>
		/// <param name="message"></param>
		private void ShowMessageBox(string message)
		{
			// The one-argument overload always shows an OK button with an error icon.
			this.ShowMessageBox(message, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}	

		/// <summary>
		/// メッセージボックスを表示
		/// </summary>
		/// <param name="message"></param>
		/// <param name="buttons"></param>
		/// <param name="icon"></param>
		private void ShowMessageBox(string message, MessageBoxButtons buttons, MessageBoxIcon icon)
		{
			// メッセージがない場合は抜ける
			if (message.Length == 0)
			{
				// An empty message shows no box and leaves the status bar text as it was.
				return;
			}

			// ステータスバーに出力
			statusMessage.Text = message;

			// タイトルバーはアセンブリ名
			string title = System.Reflection.Assembly.GetEntryAssembly().GetName().Name;

			// メッセージボックスを表示
			MessageBox.Show(this, message, title, buttons, icon);

		}
		#region ステータスバー
		/// <summary>
		/// ステータスバーメッセージ消去
		/// </summary>
		internal void StatusMsgClear()
		{
			statusMessage.Text = "";
		}
		#endregion
		#region ウィンドウ
		/// <summary>
		/// フォームの大きさが変更・[ウィンドウ→表示中のウィンドウリスト]をした場合のイベント
		/// </summary>
		internal void CnViewer_Resize(object sender, System.EventArgs e)
		{
			// When no view is current, resizing changes neither the scale nor the combo box.
			ViewControl view = GetCurrentViewCtl();

			if (view != null)
			{
				// The current scale is the starting value. It is kept as is for Custom and for any
				// mode the switch below does not list.
				int nScale = view.GetScale();

                // Spread display always fits the whole page, whatever ViewScaleMode says.
                if (view.PageDisplay == EmPageDisplay.Spread)
                {
                    nScale = view.GetWholeScale();
                }
				else
				{
					switch (view.ViewScaleMode)
					{
						case EmScaleMode.Height:
							nScale = view.GetHeightScale();
							break;
						case EmScaleMode.Whole:
							nScale = view.GetWholeScale();
							break;
						case EmScaleMode.Width:
							nScale = view.GetWidthScale();
							break;
					}
				}
					
				// The scale is applied even when the computed value equals the current one.
				view.SetScale(nScale);

				// Combo items are percentage strings, so a scale of 75 is looked up as "75%".
				// IndexOf returns -1 when no preset item has that text.
				int intIndex = cmbScale.Items.IndexOf(nScale.ToString() + "%");
				// Any hint left in the status bar is cleared on every resize that has a view.
				this.StatusMsgClear();

				if (intIndex != -1)
				{
					// コンボボックスを選択状態に
					cmbScale.SelectedIndex = intIndex;
				}
				else
				{
					// コンボボックスを非選択状態に
					SetCmbScale(nScale.ToString());
					// For a scale with no preset item, SetCmbScale receives the bare number
					// without "%". A zero selection length then leaves the combo text
					// unhighlighted.
					cmbScale.SelectionLength = 0;
				}
			}
		}

		/// <summary>
		/// 印刷時の仮のスケール再設定
		/// </summary>
		internal void SetPrintScale()
		{
			// 記述類サプレス(StatementSuppress)は、印刷時は表示倍率をＡ４に設定する必要があるため削除
			int intScale = 100;

			// 印刷が可能な時のみ印刷用スケールを再設定する
			ViewControl view = GetCurrentViewCtl();
			// There is no null check on view here, so callers must ensure a current view exists
			// before calling this method.
			switch (view.PrintMode)
			{
				// The fit, free and page-turn modes restore the view's original print scale.
				// StatementSuppress, PrintPageLink and any unlisted mode keep 100; for example,
				// PrintPageLink sets PrintScale to 100.
				case EmPrintMode.PrintFit:
				case EmPrintMode.PrintFree:
				case EmPrintMode.PrintPageTurn:
					intScale = view.OrgPrintScale;
					break;

				case EmPrintMode.StatementSuppress:
					break;
                
                case EmPrintMode.PrintPageLink:
                    break;
			}
			view.PrintScale = intScale;
		}
		#endregion
		#region アプリケーションプログラム設定
		/// <summary>
		/// ビューアソフト終了時
		/// </summary>
		private void CnViewer_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Any exception from SetConfig or Save is swallowed, and e.Cancel is never set, so a
			// failed save does not stop the form from closing.
			try
			{
				// メニューメニュー（罫線なし／印刷ヘッドオフセット機能／子ウィンドウ最大化／ウィンドウ最大化）
				configSet.SetConfig("Wakusen", this.printFrame);
				// Each option field is stored under a fixed key name, so renaming a key means an
				// earlier saved value is no longer read back under the new name.
				configSet.SetConfig("PreviewAtDesignLayer", this.previewAtDesignLayer);
				configSet.SetConfig("HeadOffSet", this.printHeadOffSet);
				configSet.SetConfig("ChildViewMax", this.maxChildWindow);
				configSet.SetConfig("MainViewMax", this.maxWindow );
                // Enum settings such as PrintMode and DrawLevel are stored as their integer
                // values.
                configSet.SetConfig("PrintMode", (int)this.printMode);

				// メニューのチェック状態
				configSet.SetConfig("ShowMainBar", this.menuMain.Checked.ToString());
				// Bar visibility is stored as bool.ToString of each menu item's Checked state,
				// which gives "True" or "False".
				configSet.SetConfig("ShowPageBar", this.menuPage.Checked.ToString());
				configSet.SetConfig("ShowScaleBar", this.menuScale.Checked.ToString());
				configSet.SetConfig("ShowStatusBar", this.menuStatusBar.Checked.ToString());
				configSet.SetConfig("ShowTreeView", this.menuTreeView.Checked.ToString());
				// 描画レベル
				configSet.SetConfig("DrawLevel", (int)this.drawLevel);

				// 設定情報保存
				configSet.Save();
			}
			catch
			{
			}
		}
		#endregion
		#region 記録

		/// <summary>
		/// ショートカットキーをカスタマイズ
		/// </summary>
		private string CustomShortcutKey(MenuItem menuItem)
		{
			// Returns display text for the four page-navigation items in both languages. Every
			// other item gets an empty string.
			if (menuItem == this.menuFirst || menuItem == this.menuFirstEN)
			{
				return "Ctrl+Shift+PgUp";
			}
			else if (menuItem == this.menuPrev || menuItem == this.menuPrevEN)
			{
				return "LeftArrow";
			}
			else if (menuItem == this.menuNext || menuItem == this.menuNextEN)
			{
				return "RightArrow";
			}
			else if (menuItem == this.menuLast || menuItem == this.menuLastEN)
			{
				return "Ctrl+Shift+PgDn";
			}
			else
			{
				// An empty string means the item has no custom shortcut text.
				return "";
			}
		}
		#endregion
		#region 検索ダイアログ
		/// <summary>
		/// 検索ダイアログを生成
		/// </summary>
		private void CreateSearchDialog()
		{
			// The dialog is created only once, in Japanese or English depending on the string
			// table. Its handlers are attached only at creation, so repeated calls do not
			// subscribe them twice.
			if (searchDlg == null)
			{
				searchDlg = this.stringTable.IsJapanease()
					? new SearchString(this)
					: new SearchStringEN(this);
				// Formイベントを登録
				searchDlg.Closed += new EventHandler(Dialog_Closed);
				searchDlg.Move += new EventHandler(Dialog_Move);
				// Controlイベントを登録
				searchDlg.Searched += new Alvovia.CxCommon.Control.SearchDialog.SearchedEventHandler(SearchDlg_Searched);
				searchDlg.Searching += new Alvovia.CxCommon.Control.SearchDialog.SearchingEventHandler(SearchDlg_Searching);
			}
			// The tab control is assigned on every call, including when an existing dialog is
			// reused.
			searchDlg.TabControl = this.tabControl;
		}
		/// <summary>
		/// ダイアログが閉じられた時の再描画
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void Dialog_Closed(object sender, System.EventArgs e)
		{
			// Repaints the current view, if there is one, whenever a dialog using this handler
			// closes.
			ViewControl view = GetCurrentViewCtl();

			if (view != null)
			{
				view.Refresh();
			}
		}
		/// <summary>
		/// ダイアログ移動時の再描画
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void Dialog_Move(object sender, System.EventArgs e)
		{
			// Moving the dialog reuses the close handler, so the view is repainted on each move
			// event.
			Dialog_Closed(sender, e);
		}
		/// <summary>
		/// 検索完了後に呼ばれる
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
        private void SearchDlg_Searched(object sender, System.EventArgs e)
		{
			// Copies the dialog's result text to the status bar once a search finishes.
			this.statusMessage.Text = this.searchDlg.ResultMessage;
		}

		/// <summary>
		/// 検索中に呼ばれる
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
        private void SearchDlg_Searching(object sender, System.EventArgs e)
		{
			// While a search runs, the status bar shows the dialog's progress text.
			this.statusMessage.Text = this.searchDlg.SearchingMessage;
		}
		#endregion
		#region ビューアコントロール
		/// <summary>
		/// ViewControl上でのイベント
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
        private void ViewControl_Click(object sender, System.EventArgs e)
		{
			// Clicking the view clears any menu hint or search message from the status bar.
			this.statusMessage.Text = "";			// メッセージ消去
		}
		private void menuProperty_Click(object sender, System.EventArgs e)
		{
			// The property dialog opens only when a view is current; its language follows the
			// string table.
			ViewControl view = GetCurrentViewCtl();
			if (view != null)
			{
				DocumentProperty property = null;
				if (this.stringTable.IsJapanease())
				{
					property = new DocumentProperty();
				}
				else
				{
					property = new DocumentPropertyEN();
				}
				// Document information is set before the modal dialog opens, with this form as its
				// owner.
				property.SetDocumentInfo(view.DocumentIO);
				property.ShowDialog(this);
			}
		}
		#endregion
		public delegate void ToolBarCloseEventHandler(object sender, System.EventArgs e);
	}
}
