/*
 * Keeps the viewer's navigation controls in step with the active document view. The toolbar, both
 * menu sets (Japanese and the EN copies) and the context menus all lead into shared handlers that
 * act on the ViewControl returned by GetCurrentViewCtl. Those handlers move pages, change scale,
 * spread and rotation, open the option, scale, page and search dialogs, and switch tabs and MDI
 * windows. After each change they refresh the scale combo box, the page text box and the enabled
 * state of the buttons and menus. Menu senders first pass through FormMenuItem so the copied items
 * Mono shows for a maximized child compare equal to the form's own fields. The menus are
 * owner-drawn through MeasureItem and DrawItem, and a splitter on the tree panel resizes the tree
 * view.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using System.Reflection;
using Alvovia.CxCommon;
using Alvovia.CxCommon.Control;
using Alvovia.CxCommon.Control.View;
using Alvovia.CxCommon.Fed;
using Alvovia.CxCommon.Fed.Printer;
using Alvovia.CxCommon.Util;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// CnViewerアプリケーション
	/// </summary>
	public partial class CnViewer : System.Windows.Forms.Form
	{
        /// <summary>
        /// 倍率コンボボックスの値を変更
        /// </summary>
        /// <param name="scale"></param>
        private void SetCmbScale(string scale)
        {
            // Reduces any scale text to a whole percentage from 7 to 500, selects it in the combo
            // box and adds it to the list if it is new. For example "3" becomes "7" and "150%"
            // becomes "150" and then "150%". Non-numeric text makes Convert.ToInt32 throw, which
            // the catch blocks handle.
            try
            {
                // The caller's text is written into the box before the checks, so every later step
                // reads and rewrites cmbScale.Text rather than the parameter.
                cmbScale.Text = scale;

                // Scale Empty >> current scale
                if (cmbScale.Text == string.Empty)
                    cmbScale.Text = GetCurrentViewCtl().GetScale().ToString();

                // The "%" is trimmed before the range checks because Convert.ToInt32 would throw a
                // FormatException on "150%".
                if (cmbScale.Text.EndsWith("%"))
                    cmbScale.Text = cmbScale.Text.TrimEnd(new char[] { '%' });

                // Values below 7 are clamped to 7. Negative input such as "-20" also parses and
                // ends up as "7".
                if (Convert.ToInt32(cmbScale.Text) < 7)
                    cmbScale.Text = "7";

                if (Convert.ToInt32(cmbScale.Text) > 500)
                    cmbScale.Text = "500";

                // Items are stored with a trailing "%", so the lookup appends it. When the value
                // is already listed, that entry is selected and the list order is left as it is.
                int Index = cmbScale.Items.IndexOf(cmbScale.Text + "%");
                if (Index != -1)
                {
                    cmbScale.Text += "%";

                    cmbScale.SelectedIndex = Index;
                    return;
                }
				// Convert.ToInt32 accepts a sign, so text such as "+50" passes the range checks
				// and fails the list lookup. This loop stops such text before it becomes a list
				// entry: the text is selected for the user to retype, and nothing is inserted or
				// applied.
				for(int i=0; i<cmbScale.Text.Length; i++)
				{
					if(cmbScale.Text[i] < '0' || cmbScale.Text[i] > '9')
					{
						// Returning here leaves the box showing the raw text without "%", and no
						// selection change is raised.
						cmbScale.SelectAll();
						return;
					}
				}

                // set as first item
                cmbScale.Items.Insert(0, cmbScale.Text + "%");

                // Keep 10 items in
                if (cmbScale.Items.Count > 10)
                    cmbScale.Items.RemoveAt(1);

                // Mono keeps index 0 selected across the insert, so selecting it again would raise no
                // SelectedIndexChanged and the view would keep its scale; the selection is cleared first.
                cmbScale.SelectedIndex = -1;
                // Setting the index raises SelectedIndexChanged for the new first item, and that
                // event is how the combo box handlers learn of the chosen scale.
                cmbScale.SelectedIndex = 0;
                cmbScale.SelectAll();
            }
            catch (FormatException ex)
            {
                // Shown when the text cannot be parsed as an int, for example "abc".
                MessageBox.Show(this, ex.Message, Name,
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
                // The method calls itself again with the active view's current scale, so the box
                // returns to a valid value. That retry goes through the same clamping and list
                // update.
                SetCmbScale(GetCurrentViewCtl().GetScale().ToString());
            }
            catch (OverflowException ex)
            {
                // Shown when the digits exceed the Int32 range, for example "99999999999", before
                // the range checks are reached.
                MessageBox.Show(this, ex.Message, Name,
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
                // Same recovery as for a FormatException: the box is reset to the view's current
                // scale.
                SetCmbScale(GetCurrentViewCtl().GetScale().ToString());
            }
        }

        /// <summary>
        /// ボタンや、メニューの表示、非表示 (MainForm情報再描画処理)
        /// </summary>
        private void UpdateButtonEnable()
        {
            // 倍率ボタンの表示、非表示
            btnScaleCheck();

            // With no open document all page and print buttons are disabled. The menu items below
            // then copy whatever state the buttons ended up in.
            ViewControl view = GetCurrentViewCtl();
            if (view != null)
            {
                // The page-select dialog is only useful for documents with more than one page.
                menuSelect.Enabled = (view.DocumentIO.AllPages > 1);

                // Printing needs at least one installed printer and the document's AllowPrint
                // flag. With no printer the flag is not read at all.
                if (CxPrinterList.GetInstalledPrintersCount() == 0)
                    btnPrint.Enabled = false;
                else
                    btnPrint.Enabled = view.DocumentIO.AllowPrint;

                // First and Prev share CheckPrev, and Next and Last share CheckNext, so on page
                // one both First and Prev are off, and on the last page both Next and Last are
                // off.
                btnTop.Enabled = view.CheckPrev();      //btnFirst
                btnPrev.Enabled = view.CheckPrev();
                btnNext.Enabled = view.CheckNext();
                btnLast.Enabled = view.CheckNext();     //btnLastPage
            }
            else
            {
                // ページ移動
                btnTop.Enabled = false;
                btnPrev.Enabled = false;
                btnNext.Enabled = false;
                btnLast.Enabled = false;

                btnPrint.Enabled = false;
            }

            // 先頭のページメニュー
            menuFirst.Enabled = btnTop.Enabled;
            // The menu items take their state from the buttons, so the button assignments above
            // must run first.
            menuPrev.Enabled = btnPrev.Enabled;
            menuNext.Enabled = btnNext.Enabled;
            menuLast.Enabled = btnLast.Enabled;

            menuPrint.Enabled = btnPrint.Enabled;

            // 先頭のページメニュー
            menuFirstEN.Enabled = btnTop.Enabled;
            // The EN menu set mirrors the same button states, so both languages stay consistent
            // whichever menu is shown.
            menuPrevEN.Enabled = btnPrev.Enabled;
            menuNextEN.Enabled = btnNext.Enabled;
            menuLastEN.Enabled = btnLast.Enabled;

            menuPrintEN.Enabled = btnPrint.Enabled;
        }

        /// <summary>
        /// タブ切り替え時のイベント
        /// </summary>
        private void tabControl_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // CurrentTab is updated before the null check, so it also becomes null when the last
            // tab goes away.
            CurrentTab = tabControl.SelectedTab;
            if (tabControl.SelectedTab != null)
            {
                // The search dialog is retargeted to the newly shown view, so Find Next and Find
                // Prev search the document the user is looking at.
                CreateSearchDialog();
                searchDlg.View = GetCurrentViewCtl();
                // Syncs the tree's selected node with the page index of the view on the new tab.
                UpdateSelectedNode(searchDlg.View.ViewIndex);

                // Only the selected tab shows the DOCUMENT_IMAGE_PRINT_OK icon, and every other
                // tab's icon is cleared with -1.
                foreach (TabPage tab in tabControl.TabPages)
                   tab.ImageIndex = (tab == tabControl.SelectedTab) ? DOCUMENT_IMAGE_PRINT_OK : -1;

                // Fixed scale settings are disabled in two-page display, where menuSpread_Click
                // sets the scale to fit the whole spread.
                bool isSinglePage = (GetCurrentViewCtl().PageDisplay == EmPageDisplay.TWO_PAGES) ? false : true;
                SetScaleMenuEnable(isSinglePage);
            }
        }

        /// <summary>
        /// ツールバーのscaleコンボボックスに値を設定
        /// </summary>
        private void SetScaleComboBox()
        {
            // The old text is kept so the combo box is only rewritten through SetCmbScale when the
            // scale actually differs. For example, a view at 100 with the box already showing
            // "100%" returns early, which avoids reselecting or reinserting the same entry.
            string oldstr = cmbScale.Text;
            ViewControl view = GetCurrentViewCtl();
            if (view != null)
            {
                cmbScale.Text = view.GetScale().ToString();
            }
            else
            {
                // With no view the box falls back to 100%.
                cmbScale.Text = "100";
            }
            cmbScale.Text += "%";
            if (oldstr == cmbScale.Text)
                return;
            SetCmbScale(cmbScale.Text);
        }

        /// <summary>
        /// ブランドロゴを表示するダイアログの表示
        /// </summary>
        private void btnVersion_Click(object sender, System.EventArgs e)
        {
            // The About dialog gets the Closed and Move handlers that the other dialogs in this
            // file use too.
            AboutBox brand = new AboutBox();
            brand.Closed += new EventHandler(Dialog_Closed);
            brand.Move += new EventHandler(Dialog_Move);

            Assembly myassm = Assembly.GetExecutingAssembly();
            // The icon is read from a resource embedded in this assembly. The stream stays open
            // until after the dialog has closed, because the Icon was built from it.
            Stream myStream = myassm.GetManifestResourceStream("Alvovia.CnViewer.App.ico");
            Icon icon = new Icon(myStream);
            brand.Icon = icon;
            brand.SetMember(Assembly.GetExecutingAssembly(), icon.ToBitmap());
            brand.ShowDialog(this);
            // ShowDialog blocks until the dialog closes, so the dialog, icon and stream are
            // disposed only after it is gone, in that order.
            brand.Dispose();
            icon.Dispose();
            myStream.Close();

            StatusMsgClear();
        }

        /// <summary>
        /// 目的のページにスキップする処理
        /// </summary>
        /// <param name="idx"></param>
        internal void SelectMovePage(string idx)
        {
            // idx is the page number as typed or as passed by callers, who use ViewIndex + 1, the
            // same number txtPostion shows.
            try
            {
                // Input with more characters than the page count has digits is dropped silently
                // before parsing. With 25 pages, "100" (3 characters against 2) is ignored, but
                // "99" passes this check and goes on to SelectPage.
                if (GetCurrentViewCtl().DocumentIO.AllPages.ToString().Length < idx.Length) return;
                GetCurrentViewCtl().SelectPage(Convert.ToInt32(idx));

                // After the page changes, the view's fit mode (whole, height or width) is applied
                // again by calling the matching scale handler with a null EventArgs, so the new
                // page is fitted in the same way. A fixed percentage is left unchanged.
                switch (GetCurrentViewCtl().ViewScaleMode)
                {
                    case EmScaleMode.SHOW_WHOLE:
                        btScale_CheckedChanged(btScaleWhole, null);
                        break;
                    case EmScaleMode.SHOW_HEIGHT:
                        btScale_CheckedChanged(btScaleHeight, null);
                        break;
                    case EmScaleMode.SHOW_WIDTH:
                        btScale_CheckedChanged(btScaleWidth, null);
                        break;
                    default:
                        // do nothing
                        break;

                }

                // The tree selection and keyboard focus follow the page that is now shown.
                UpdateSelectedNode(GetCurrentViewCtl().ViewIndex);
                GetCurrentViewCtl().Focus();
            }
            catch (FormatException ex)
            {
                // A FormatException from Convert.ToInt32 (for example "1a") and an
                // OverflowException are both reported in a warning box, and the page stays
                // unchanged.
                MessageBox.Show(this, ex.Message, Name,
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            catch (OverflowException ex)
            {
                MessageBox.Show(this, ex.Message, Name,
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// 画面のページ表示を変更する
        /// </summary>
        internal void btnPage_Click(object sender, EventArgs e)
        {
            // Maps a Mono menu copy back to the form's item, so the sender comparisons below work
            // for copied menus too.
            sender = FormMenuItem(sender);
            ViewControl view = GetCurrentViewCtl();

            if (view != null)
            {
                if (sender == menuSelect || sender == menuSelectEN)
                {
                    // The dialog language follows stringTable. PageMoveEN is used as a PageMove,
                    // so both share the DocumentIO and PageIndex members.
                    PageMove pageMove;
                    if (stringTable.IsJapanease())
                        pageMove = new PageMove();
                    else
                        pageMove = new PageMoveEN();

                    pageMove.DocumentIO = view.DocumentIO;
                    pageMove.PageIndex = view.ViewIndex;
                    // On OK the page chosen in the dialog is applied through SelectMovePage. The
                    // call after the if chain then runs SelectMovePage again for the page now
                    // shown.
                    if (pageMove.ShowDialog(this) == DialogResult.OK)
                        SelectMovePage(pageMove.PageIndex.ToString());
                }
                else if (sender == btnLast || sender == menuLast || sender == menuLastEN)
                    GetCurrentViewCtl().Last();
                else if (sender == btnNext || sender == menuNext || sender == menuNextEN)
                    GetCurrentViewCtl().Next();
                else if (sender == btnPrev || sender == menuPrev || sender == menuPrevEN)
                    GetCurrentViewCtl().Prev();
                else if (sender == btnTop || sender == menuFirst || sender == menuFirstEN)
                    GetCurrentViewCtl().First();

                // Runs after every branch, including a sender that matches none of them. It uses
                // the view's page after the move to apply the fit mode again and to resync the
                // tree node.
                SelectMovePage((view.ViewIndex + 1).ToString());
                UpdatePageInfo();
                view.Focus();
            }
            StatusMsgClear();
        }

        /// <summary>
        /// txtPostionのKeyDownイベントハンドラ
        /// </summary>
        private void txtPostion_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Only Enter submits the typed page, so partial typing does not jump pages.
            if (e.KeyCode.Equals(Keys.Return))	// Key = ENTER
            {
                if (!txtPostion.Text.Equals(string.Empty))
                {
                    string idx = string.Empty;
                    // The box shows "current/total". For "3/25" the slash is at index 1 and "3" is
                    // taken. For "3" there is no slash and the whole text is taken. For "/25" the
                    // slash is at index 0, so no page move is attempted.
                    int cutIdx = txtPostion.Text.IndexOf("/");
                    if (cutIdx != 0)
                    {
                        if (cutIdx > 0)
                            idx = txtPostion.Text.Substring(0, cutIdx);
                        else
                            idx = txtPostion.Text;

                        SelectMovePage(idx);
                    }
                }
                // UpdatePageInfo runs even when nothing was submitted, which rewrites the box
                // after the user's edit.
                UpdatePageInfo();
            }
        }

        /// <summary>
        /// txtPostionのLeaveイベントハンドラ
        /// </summary>
        private void txtPostion_Leave(object sender, System.EventArgs e)
        {
            // Leaving the box without pressing Enter discards the edit, because the text is
            // rebuilt from the view's current page.
            UpdateTextPostion();
        }

        /// <summary>
        /// ツールバーのテキストボックスに値を設定
        /// </summary>
        private void UpdateTextPostion()
        {
            ViewControl view = GetCurrentViewCtl();

            if (view != null)
            {
                // Typing a page is only enabled when the document has more than one page.
                if (1 < view.DocumentIO.AllPages)
                    txtPostion.Enabled = true;
                else
                    txtPostion.Enabled = false;

                // ViewIndex is zero-based and the box shows one-based numbers. Page index 0 of 25
                // reads "1/25".
                txtPostion.Text =
                    (view.ViewIndex + 1).ToString() +
                    "/" + view.DocumentIO.AllPages.ToString();
            }
            else
            {
                txtPostion.Enabled = false;
                // "0/0" marks that no document is open.
                txtPostion.Text = "0/0";
            }
        }

        /// <summary>
        /// 設定ダイアログの表示
        /// </summary>
        private void menuOption_Click(object sender, EventArgs e)
        {
            PropertyDialog ops;
            OptionPanel panel;
            // The language picks both the dialog and the panel class. The panel is kept in its own
            // variable so its values can be read back after the dialog closes.
            if (stringTable.IsJapanease())
            {
                ops = new PropertyDialog();
                panel = new OptionPanel();
                ops.Add(panel, "表示");
            }
            else
            {
                ops = new PropertyDialogEN();
                panel = new OptionPanelEN();
                ops.Add(panel, "Indication");
            }

            ops.Closed += new EventHandler(Dialog_Closed);
            ops.Move += new EventHandler(Dialog_Move);

            // セッティングパラメータをダイアログにセット
            panel.PrintMode = printMode;
            panel.PrintHeadOffSet = printHeadOffSet;
            panel.PrintFrame = printFrame;
            panel.MaxChildWindow = maxChildWindow;
            panel.PreviewAtDesignLayer = previewAtDesignLayer;
			panel.MaxWindow = maxWindow;

			// ApplicationVisible is turned off before the dialog is shown.
			ops.ApplicationVisible = false;
            if (ops.ShowDialog(this) == DialogResult.OK)
            {
                // セッティングパラメータを設定画面で変更したのでセット
                printMode = panel.PrintMode;
                printHeadOffSet = panel.PrintHeadOffSet;
                printFrame = panel.PrintFrame;
                maxChildWindow = panel.MaxChildWindow;
                previewAtDesignLayer = panel.PreviewAtDesignLayer;
                maxWindow = panel.MaxWindow;

                // 設定を各ビューアーウインドウに通知
                foreach (Form childForm in MdiChildren)
                {
                    ViewControl vc = (ViewControl)childForm.Controls[0];

                    vc.PrintHeadOffSet = printHeadOffSet;
                    vc.PrintFrame = printFrame;
                    vc.PreviewAtDesignLayer = previewAtDesignLayer;
                }
                if (GetCurrentViewCtl() != null)
                {
                    // The current page is assigned again through the ViewIndex setter, so the
                    // active view sets the same page again with the changed settings.
                    GetCurrentViewCtl().ViewIndex = GetCurrentViewCtl().ViewIndex;
                }
            }
            // The dialog is disposed on both OK and Cancel.
            ops.Dispose();
            StatusMsgClear();
        }

        /// <summary>
        /// ドキュメントタブのドラッグアンドドロップ挙動イベント
        /// </summary>
		private void tabControl_DragDrop(object sender, System.Windows.Forms.DragEventArgs e)
		{
            // 文字列列表示を取得します。
            string[] names = (string[])e.Data.GetData(DataFormats.FileDrop, false);

            // Each dropped path is handled in order, and the last one opened or selected is the
            // tab that stays current.
            for (int i = 0; i < names.Length; i++)
            {
                // 既に開いているドキュメントの場合はそのタブを選択
                bool isOpen = false;

                for (int index = 0; tabControl.TabPages.Count > index; index++)
                {
                    // Tab pages are named by file path, so a dropped file that is already open
                    // only selects its tab, and the next dropped file is taken.
                    if (names[i] == tabControl.TabPages[index].Name)
                    {
                        CurrentTab = tabControl.TabPages[index];
                        isOpen = true;
                        break;
                    }
                }
                // Files not already shown in a tab are opened. MainmenuSetting then runs once
                // after the whole drop, not once per file.
                if (!isOpen)
                    OpenDocument(names[i]);
            }
            MainmenuSetting();
		}

        /// <summary>
        /// ドキュメントタブのドラッグアンドドロップ挙動イベント
        /// </summary>
		private void tabControl_DragEnter(object sender, System.Windows.Forms.DragEventArgs e)
		{
			// Only file drops get the Copy effect. Any other data shows the no-drop cursor, and
			// DragDrop is not raised for it.
			if (e.Data.GetDataPresent(DataFormats.FileDrop))
				e.Effect = DragDropEffects.Copy;		// Copyするが可能
			else
				e.Effect = DragDropEffects.None;		// 許容しない
		}

        /// <summary>
        /// 全てのドキュメントを閉じるイベント
        /// </summary>
		private void menuAllClose_Click(object sender, System.EventArgs e)
		{
			// The tabs are cleared and hidden before the MDI children are disposed. The tree of
			// pages is emptied and the menus are then reset for having no document open.
			tabControl.TabPages.Clear();
			tabControl.Visible = false;
			tabPanel.Visible = false;
			// Disposing the children while iterating is fine because MdiChildren returns an array.
			foreach(Form frm in this.MdiChildren)
				frm.Dispose();

			treeView.Nodes.Clear();

			MainmenuSetting();
        }

        /// <summary>
        /// ビューステートを変更
        /// </summary>
        private void WindowMdi_Click(object sender, System.EventArgs e)
        {
            // Each layout has a JP and an EN menu item, and both run the same LayoutMdi call.
            sender = FormMenuItem(sender);
            if (sender == menuWindowCascade || sender == menuWindowCascadeEN)
                LayoutMdi(MdiLayout.Cascade);
            else if (sender == menuWindowHorz || sender == menuWindowHorzEN)
                LayoutMdi(MdiLayout.TileHorizontal);
            else if (sender == menuWindowVert || sender == menuWindowVertEN)
                LayoutMdi(MdiLayout.TileVertical);
        }

        /// <summary>
        /// アクティブウインドウを切り替えるたびに発生する
        /// </summary>
        /// <remarks>
        /// 切り替えられたウインドウのタブを選択する
        /// </remarks>
        internal void CnViewer_MdiChildActivate(object sender, System.EventArgs e)
        {
            // Every MDI child is expected to be a ChildForm carrying its tab. The tab is only set
            // when it differs, so this handler and the tab's SelectedIndexChanged handler do not
            // keep setting each other.
            if (ActiveMdiChild != null && tabControl.SelectedTab != ((ChildForm)ActiveMdiChild).Tab)
                tabControl.SelectedTab = ((ChildForm)ActiveMdiChild).Tab;
        }

        /// <summary>
        /// 倍率設定ダイアログを表示するためのイベント
        /// </summary>
        internal void menuOptionScale_Click(object sender, System.EventArgs e)
        {
            ViewControl view = GetCurrentViewCtl();
            if (view != null)
            {
                ViewScale vscale;
                if (stringTable.IsJapanease())
                    vscale = new ViewScale();
                else
                    vscale = new ViewScaleEN();
                
                vscale.Closed += new EventHandler(Dialog_Closed);
                vscale.Move += new EventHandler(Dialog_Move);
                // The dialog starts from the active view's scale.
                vscale.DocScale = view.GetScale();
                if (vscale.ShowDialog(this) == DialogResult.OK)
                {
                    // On OK the entered value is normalised and selected in the combo box, and
                    // SelectionChangeCommitted is then called directly so the view applies it.
                    // Setting SelectedIndex alone does not raise SelectionChangeCommitted.
                    SetCmbScale(vscale.DocScale.ToString());
                    cmbScale_SelectionChangeCommitted(sender, e);
                }
                vscale.Dispose();
            }
            StatusMsgClear();
        }

        /// <summary>
        /// 検索ダイアログを表示するためのイベント
        /// </summary>
        private void btnFind_Click(object sender, System.EventArgs e)
        {
			// Nothing happens when no document is open.
			ViewControl view = GetCurrentViewCtl();
			if(view != null)
			{
				CreateSearchDialog();
				searchDlg.View = view;
				// After Cancel the status bar is cleared only when it still shows the dialog's
				// searching message, so any other message stays.
				if(searchDlg.ShowDialog(this) == DialogResult.Cancel)
					if(statusMessage.Text == searchDlg.SearchingMessage)
						statusMessage.Text = "";
				view.Focus();
			}
		}

        /// <summary>
        /// 次の検索文字列を見つけるためのイベント
        /// </summary>
        private void menuFindNext_Click(object sender, System.EventArgs e)
		{
			// Find Next and Find Prev fall back to opening the search dialog while no search
			// string has been entered yet, that is while FindStringLength is 0.
			if(GetCurrentViewCtl() != null)
			{
				CreateSearchDialog();
				if(searchDlg.FindStringLength == 0)
					btnFind_Click(sender, e);
				else
					searchDlg.Next();
			}		
		}

        /// <summary>
        /// 前の検索文字列を見つけるためのイベント
        /// </summary>
        private void menuFindPrev_Click(object sender, System.EventArgs e)
		{
			// Mirrors menuFindNext_Click, but steps backwards through the matches with Prev.
			if(GetCurrentViewCtl() != null)
			{
				CreateSearchDialog();
				if(searchDlg.FindStringLength == 0)
					btnFind_Click(sender, e);
				else
					searchDlg.Prev();
			}		
		}

        /// <summary>
        /// 子ウィンドウ最大化中のメニュー項目をフォームのメニュー項目に戻す
        /// </summary>
        /// <remarks>
        /// While a child window is maximized Mono shows its own copy of the form's menu, made when the child is
        /// first maximized: the copied items carry this form's handlers but are other objects, and keep the
        /// enabled state they had then. A copied item is led back to the form's item with the same text under a
        /// parent with the same text, and takes that item's enabled state; any other sender is returned as it is.
        /// </remarks>
        private object FormMenuItem(object sender)
        {
            // Anything that is not a MenuItem (a toolbar button, for example) yields null here and
            // is returned unchanged.
            MenuItem copy = sender as MenuItem;
            MenuItem item = (copy == null) ? null : FindMenuItem(Menu, copy);
            if (item == null)
                return sender;
            // The copy takes the form item's enabled state, so the maximized child's menu shows
            // the form's current state.
            copy.Enabled = item.Enabled;
            return item;
        }

        /// <summary>
        /// 同じ名前の親の下にある同じ名前のメニュー項目を探す
        /// </summary>
        private MenuItem FindMenuItem(Menu parent, MenuItem copy)
        {
            // A depth-first search that returns the first item whose text and parent text both
            // match. Top-level items have a Menu, not a MenuItem, as their parent, so both parent
            // texts are null and compare equal. When two items share a text under parents with the
            // same text, the one found first wins.
            foreach (MenuItem item in parent.MenuItems)
            {
                if (item.Text == copy.Text && (parent as MenuItem)?.Text == (copy.Parent as MenuItem)?.Text)
                    return item;
                MenuItem found = FindMenuItem(item, copy);
                if (found != null)
                    return found;
            }
            return null;
        }

        /// <summary>
        /// メニューのサイズを測定するためのイベント
        /// </summary>
        internal void MenuIcon_MeasureItem(object sender, MeasureItemEventArgs e)
        {
            // The sender is mapped to the form's item before measuring, so a copy is sized like
            // the original.
            MenuItem menuItem = (MenuItem)FormMenuItem(sender);

            MeasureItem(menuItem, e);
        }

        /// <summary>
        /// メニューを描画するためのイベント
        /// </summary>
        internal void MenuIcon_DrawItem(object sender, DrawItemEventArgs e)
        {
            // The sender is mapped first so every comparison below matches the form's fields. A
            // sender that matches none of them is not drawn by this handler.
            sender = FormMenuItem(sender);
            MenuItem menuItem = (MenuItem)sender;

            if (sender == menuOpen || sender == menuOpenEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[0]);
            else if (sender == menuClose || sender == menuCloseEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[1]);
            else if (sender == menuPrint || sender == menuPrintEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[2]);
            else if (sender == menuPageSetUp || sender == menuPageSetUpEN)
            {
                // Bitmaps from the image lists get bitmapTransColor made transparent before
                // drawing, so that colour does not show as a box behind the icon.
                Bitmap pageImg = (Bitmap)imageSmallBtnList.Images[3];
                pageImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, pageImg);
            }
            else if (sender == menuViewerEnd || sender == menuViewerEndEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuOptionBar || sender == menuOptionBarEN)
                DrawItem(menuItem, e, null);

            // 右クリックメニュー
            else if (sender == menuMain || sender == contextMain || sender == menuMainEN || sender == contextMainEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuScale || sender == contextScale || sender == menuScaleEN || sender == contextScaleEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuPage || sender == contextPage || sender == menuPageEN || sender == contextPageEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuTreeView || sender == contextTreeView || sender == menuTreeViewEN || sender == contextTreeViewEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuStatusBar || sender == contextStatusBar || sender == menuStatusBarEN || sender == contextStatusBarEN)
                DrawItem(menuItem, e, null);

            // ページ移動メニュー
            else if (sender == menuSelect || sender == menuSelectEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuFirst || sender == menuFirstEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[5]);
            else if (sender == menuPrev || sender == menuPrevEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[6]);
            else if (sender == menuNext || sender == menuNextEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[7]);
            else if (sender == menuLast || sender == menuLastEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[8]);

            // 表示メニュー
            else if (sender == menuOption || sender == menuOptionEN)
            {
                Bitmap optImg = (Bitmap)imageList.Images[19];
                optImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, optImg);
            }
            else if (sender == menuAllClose || sender == menuAllCloseEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuPrevTab || sender == menuPrevTabEN)
            {
                Bitmap prevTabImg = (Bitmap)imageList.Images[21];
                prevTabImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, prevTabImg);
            }
            else if (sender == menuNextTab || sender == menuNextTabEN)
            {
                Bitmap nextTabImg = (Bitmap)imageList.Images[22];
                nextTabImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, nextTabImg);
            }
            else if (sender == menuWindowCascade || sender == menuWindowCascadeEN)
            {
                Bitmap cascadeImg = (Bitmap)imageList.Images[23];
                cascadeImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, cascadeImg);
            }
            else if (sender == menuWindowHorz || sender == menuWindowHorzEN)
            {
                Bitmap horzImg = (Bitmap)imageList.Images[24];
                horzImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, horzImg);
            }
            else if (sender == menuWindowVert || sender == menuWindowVertEN)
            {
                Bitmap vertImg = (Bitmap)imageList.Images[25];
                vertImg.MakeTransparent(bitmapTransColor);
                DrawItem(menuItem, e, vertImg);
            }
            else if (sender == menuVersion || sender == menuVersionEN)
                DrawItem(menuItem, e, null);

            // スケールメニュー
            else if (sender == menuOptionScale || sender == menuOptionScaleEN)
                DrawItem(menuItem, e, imageList.Images[20]);
            else if (sender == menuScaleHeight || sender == menuScaleHeightEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[9]);
            else if (sender == menuScaleWidth || sender == menuScaleWidthEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[10]);
            else if (sender == menuScaleWhole || sender == menuScaleWholeEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[11]);

            else if (sender == menuSearch || sender == menuSearchEN)
                DrawItem(menuItem, e, imageSmallBtnList.Images[4]);
            else if (sender == menuFindPrev || sender == menuFindPrevEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuFindNext || sender == menuFindNextEN)
                DrawItem(menuItem, e, null);

            // 見開きメニュー
            else if (sender == menuPageDisplay || sender == menuPageDisplayEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuSinglePage || sender == menuSinglePageEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuTwoPages || sender == menuTwoPagesEN)
                DrawItem(menuItem, e, null);

            // 表示ページの回転方向メニュー
            else if (sender == menuRotateView || sender == menuRotateViewEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuClockwise || sender == menuClockwiseEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuCounterclockwise || sender == menuCounterclockwiseEN)
                DrawItem(menuItem, e, null);
            else if (sender == menuTurn180degrees || sender == menuTurn180degreesEN)
                DrawItem(menuItem, e, null);

            // Mono raises an item's Select before it repaints the items, so only the hint of an item
            // painted as no longer selected is cleared.
            if ((e.State & DrawItemState.Selected) == 0 && sender == hintItem)
                StatusMsgClear();
		}

        /// <summary>
        /// メニューのサイズを測定する
        /// </summary>
        private void MeasureItem(MenuItem menuItem, MeasureItemEventArgs e)
        {
            // Width leaves 16 px for the icon column and 30 px of padding beside the text. A 100
            // px text gives an ItemWidth of 146, and the height is at least 16 even for a shorter
            // font.
            string text = menuItem.Text;

            // Items whose Shortcut is None get their key text from CustomShortcutKey, so the measured
            // width includes the same text DrawItem paints.
            if (menuItem.ShowShortcut)
                if (menuItem.Shortcut == Shortcut.None)     //add 2010.01.25
                    text = text + " " + CustomShortcutKey(menuItem);
                else
                text = text + " " + TypeDescriptor.GetConverter(typeof(Keys)).ConvertToString((Keys)menuItem.Shortcut);

            // Measuring with HotkeyPrefix.Show matches DrawItem, which uses the same format, so
            // the "&" mnemonic marker is measured the same way it is drawn.
            StringFormat format = new StringFormat();
            format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show;

            SizeF textMeasure = e.Graphics.MeasureString(text, SystemInformation.MenuFont,
                1024, format);
            e.ItemWidth = 16 + 30 + (int)textMeasure.Width;
            e.ItemHeight = System.Math.Max(16, (int)textMeasure.Height);

            format.Dispose();
        }

        /// <summary>
        /// メニューを描画する
        /// </summary>
        private void DrawItem(MenuItem menuItem, DrawItemEventArgs e, Image image)
        {
            // Draws, in order, the background, the optional icon, the check glyph, the item text
            // and the right-aligned shortcut. Later steps paint over earlier ones.
            StringFormat format = new StringFormat();
            format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show;

            // SystemBrushes are shared objects and are not disposed here. Only the SolidBrush
            // created for the text is disposed at the end.
            Brush bkgndBrush = ((e.State & DrawItemState.Selected) != 0)
                ? SystemBrushes.Highlight : SystemBrushes.Menu;

            e.Graphics.FillRectangle(bkgndBrush, e.Bounds);

            // The icon sits 2 px from the left and is centred vertically. With a 22 px bounds
            // height and a 16 px image it is drawn 3 px below the top.
            if (image != null)
                e.Graphics.DrawImage(image, e.Bounds.Left + 2,
                    e.Bounds.Top + (e.Bounds.Height - image.Height) / 2);

            // A checked item draws its check glyph near the left edge, over any icon drawn just
            // before.
            if (menuItem.Checked)
                ControlPaint.DrawMenuGlyph(e.Graphics,
                    e.Bounds.Left + 5,     // 文字左隙間
                    e.Bounds.Top, e.Bounds.Height - 2,
                    e.Bounds.Height, MenuGlyph.Checkmark);

            // Disabled items use grey text even when highlighted. Enabled items switch between
            // highlight and normal menu text depending on the selected state.
            Brush textBrush = !menuItem.Enabled
                ? new SolidBrush(SystemColors.GrayText)
                : ((e.State & DrawItemState.Selected) != 0)
                ? new SolidBrush(SystemColors.HighlightText)
                : new SolidBrush(SystemColors.MenuText);

            // Centres the menu font's line in the bounds. With bounds 22 px high and a 12 px font
            // the text starts 5 px below the top.
            int StringHeight = (e.Bounds.Height - SystemInformation.MenuFont.Height) / 2;
            e.Graphics.DrawString(menuItem.Text,
                SystemInformation.MenuFont, textBrush,
                e.Bounds.Left + 22,     // 文字左端位置
                e.Bounds.Top + StringHeight, format);

            // The shortcut text is built as in MeasureItem. It is right-aligned so that it ends 24
            // px before the item's right edge.
            if (menuItem.ShowShortcut)
            {
                string text;
                if (menuItem.Shortcut == Shortcut.None)     //add 2010.01.25
                    text = CustomShortcutKey(menuItem);
                else
                text = TypeDescriptor.GetConverter(typeof(Keys)).
                    ConvertToString((Keys)menuItem.Shortcut);

                int textWidth = (int)e.Graphics.MeasureString(text,
                    SystemInformation.MenuFont, Int32.MaxValue, format).Width;
                e.Graphics.DrawString(text,
                    SystemInformation.MenuFont, textBrush,
                    e.Bounds.Right - textWidth - 24,
                    e.Bounds.Top + StringHeight, format);
            }
            format.Dispose();
            textBrush.Dispose();
        }

        /// <summary>
        /// ドキュメントタブ移動
        /// </summary>
		private void tabPageMove_Click(object sender, System.EventArgs e)
		{
            sender = FormMenuItem(sender);
            StatusMsgClear();

            // The tab switch is only attempted when at least one tab exists.
            if (tabControl.TabCount == 0)
                return;

			// Prev stops at the first tab and Next at the last one, without wrapping. A sender
			// that is neither item reselects the current tab.
			int idx = tabControl.SelectedIndex;
			if(sender == menuPrevTab || sender == menuPrevTabEN)
			{
				if(idx == 0)
					return ;
				else
					idx--;
			}
			else if(sender == menuNextTab || sender == menuNextTabEN)
			{
				if(idx == tabControl.TabCount - 1)
					return ;
				else
					idx++;
			}
			tabControl.SelectedTab = tabControl.TabPages[idx];
		}

        /// <summary>
        /// twips単位からユーザが設定した単位に変換する
        /// </summary>
        private long ConvTwipsToUnit(long twips, EmUnit unit)
        {
            // unitConv.GetTwipsToUnit does the conversion into the chosen EmUnit.
            return unitConv.GetTwipsToUnit(twips, unit, true);
        }

        #region PlTreeViewアタッチメント
        /// <summary>
        /// A left press starts a drag that widens the tree panel and records the X position as the
        /// starting point for MouseMove.
        /// </summary>
        private void treeView_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                this.onMouseDown = true;
                this.beforePosX = e.X;
            }
        }

        /// <summary>
        /// The resize cursor is shown over the panel even without a drag. During a drag the width
        /// changes by the X offset since the last move, and moves below TREEVIEW_MINIMUM are
        /// ignored.
        /// </summary>
        private void plTreeView_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            this.Cursor = Cursors.SizeWE;

            if (this.onMouseDown == false || e.X < TREEVIEW_MINIMUM)
                return;

            // From a start at X=100, a move to X=130 widens the panel by 30 px, and 130 becomes
            // the point for the next move.
            plTreeView.Width += (e.X - this.beforePosX);
            this.beforePosX = e.X;
        }

        /// <summary>
        /// Leaving the panel ends the drag and restores the cursor, so a release outside the panel
        /// does not leave the drag active.
        /// </summary>
        private void plTreeView_MouseLeave(object sender, System.EventArgs e)
        {
            this.onMouseDown = false;
            this.Cursor = Cursors.Default;
        }

        private void plTreeView_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            this.onMouseDown = false;
        }

        private void plTreeView_Resize(object sender, System.EventArgs e)
        {
            // Clamps the panel to TREEVIEW_MINIMUM however its width was changed.
            if (plTreeView.Width < TREEVIEW_MINIMUM)
                plTreeView.Width = TREEVIEW_MINIMUM;

            // The tree is kept 5 px narrower than its panel, so that strip of the panel remains
            // uncovered for MouseMove to receive the drag.
            treeView.Height = plTreeView.Height;
            treeView.Width = plTreeView.Width - 5;		// added at 2010.03.26 #2586
        }
        #endregion

        /// <summary>
        /// 見開きメニューのイベントハンドラ
        /// </summary>
        internal void menuSpread_Click(object sender, System.EventArgs e)
        {
            sender = FormMenuItem(sender);
            ViewControl view = GetCurrentViewCtl();
            if (view == null) return;

            // Starts out true, so a sender other than the two spread items re-enables the scale
            // menus.
            bool isSinglePage = true;
            if (sender == menuSinglePage || sender == menuSinglePageEN)
            {
                view.PageDisplay = EmPageDisplay.SINGLE_PAGE;
                view.Refresh();
            }
            else if (sender == menuTwoPages || sender == menuTwoPagesEN)
            {
				view.PageDisplay = EmPageDisplay.TWO_PAGES;
				isSinglePage = false;
				// The current page index is set again after switching to two-page display, so the
				// view lays out the spread around that page.
				view.SetViewIndex(view.ViewIndex);

				// The spread is fitted with the whole-page scale, raised to at least 7 to match
				// the combo box minimum. A whole scale of 5 becomes 7 and shows "7%". The box text
				// is set directly here rather than through SetCmbScale.
				int scale = GetCurrentViewCtl().GetWholeScale();
				if(scale < 7)
					scale = 7;
				view.SetScale(scale);
				cmbScale.Text = scale.ToString() + "%";
				view.Refresh();

            }
            // Scale menus and the scale panel are disabled for two-page display. The buttons are
            // then refreshed for the new layout.
            SetScaleMenuEnable(isSinglePage);
            UpdateButtonEnable();
        }

        /// <summary>
        /// メニューの倍率ボタンの表示・非表示
        /// </summary>
        /// <param name="enable"></param>
        private void SetScaleMenuEnable(bool enable)
        {
            // plScale and the scale menu items of both language sets are switched together.
            plScale.Enabled = enable;

            menuScaleHeight.Enabled = enable;
            menuScaleWidth.Enabled = enable;
            menuScaleWhole.Enabled = enable;
            menuOptionScale.Enabled = enable;

            menuScaleHeightEN.Enabled = enable;
            menuScaleWidthEN.Enabled = enable;
            menuScaleWholeEN.Enabled = enable;
            menuOptionScaleEN.Enabled = enable;

        }

        /// <summary>
        /// 表示ページの回転方向メニューのイベントハンドラ
        /// </summary> 
        internal void menuAngle_Click(object sender, System.EventArgs e)
        {
            // The sender is mapped before the clockwise and counterclockwise comparisons below, so
            // copied items are recognised.
            sender = FormMenuItem(sender);
            if (sender == menuClockwise || sender == menuClockwiseEN)
            {
                btnClockwise_Click(btnClockwise,e);
            }
            else if (sender == menuCounterclockwise || sender == menuCounterclockwiseEN)
            {
                btnCounterclockwise_Click(btnClockwise, e);   // altered at 2010.03.26  #2588
            }
            else if (sender == menuTurn180degrees || sender == menuTurn180degreesEN)
            {
                ViewControl view = GetCurrentViewCtl();
                if (view == null) return;

                // Steps the angle one quarter turn along NORMAL, RIGHT90, RIGHT180, RIGHT270 and
                // back to NORMAL before btnClockwise_Click is called. From NORMAL the angle is set
                // to RIGHT90 first.
                switch (view.Angle)
                {
                    case EmAngle.ROTATE_RIGHT90:
                        view.SetAngle(EmAngle.ROTATE_RIGHT180);
                        break;
                    case EmAngle.ROTATE_RIGHT180:
                        view.SetAngle(EmAngle.ROTATE_RIGHT270);
                        break;
                    case EmAngle.ROTATE_RIGHT270:
                        view.SetAngle(EmAngle.ROTATE_NORMAL);
                        break;
                    case EmAngle.ROTATE_NORMAL:
                        view.SetAngle(EmAngle.ROTATE_RIGHT90);
                        break;
                }
                btnClockwise_Click(btnClockwise, e);
            }
        }
    }
}
