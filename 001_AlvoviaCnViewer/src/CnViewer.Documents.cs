/*
 * Runs the viewer's main window: the entry point, start-up from saved settings and the command
 * line, and opening, browsing, scaling, printing and closing report documents. Each open document
 * gets a ViewControl inside an MDI child form, a tab page and a root tree node whose children are
 * its pages. The code expects these three to sit at the same index, so a tab's position is also
 * used to find its tree node and its child form. Load reads the settings first and then lets the
 * command line override them. After that it either runs a command-line job and closes, or lays out
 * the toolbars and menus. Scale, page and status updates all go through GetCurrentViewCtl, which
 * returns null while no tab is current.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Drawing.Printing;

using Alvovia.CxCommon;
using Alvovia.CxCommon.Fed;
using Alvovia.CxCommon.Fed.Printer;
using Alvovia.CxCommon.Util;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Control;
using Alvovia.CxCommon.Control.DockingToolBar;
using Alvovia.CxCommon.Draw;
using Alvovia.CxCommon.Control.View;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// CnViewer の概要の説明です。
	/// </summary>
	public partial class CnViewer : System.Windows.Forms.Form
	{
		#region メイン
		/// <summary>
		/// Windows Forms needs a single-threaded apartment for its dialogs and clipboard, so the
		/// entry point is marked STA.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.EnableVisualStyles();
			Application.DoEvents();
			// Run blocks until the main form closes.
			Application.Run(new CnViewer());
		}
		/// <summary>
		/// The order matters here: the settings must be read before SetCmdLineOpen, because -mp and
		/// -mc overwrite maxWindow and maxChildWindow, and OpenDocument copies printMode,
		/// printFrame and the other values into each new view.
		/// </summary>
		private void CnViewer_Load(object sender, System.EventArgs e)
		{
			tabControl.Visible = false;
			tabPanel.Visible = false;

			// Selects the fourth preset of the scale combo as the start-up entry.
			cmbScale.SelectedIndex = 3;

			// 初期設定値セット
			printFrame = configSet.GetConfigBool("Wakusen");
			previewAtDesignLayer = configSet.GetConfigBool("PreviewAtDesignLayer");
			printHeadOffSet = configSet.GetConfigBool("HeadOffSet");
			// The second argument is the value used when the setting is absent, so child windows
			// open maximized unless configured otherwise.
			maxChildWindow = configSet.GetConfigBool("ChildViewMax", true);
			// The print mode and draw level are stored as integers and cast back to their enums.
			printMode = (EmPrintMode)configSet.GetConfigInt("PrintMode");
			maxWindow = configSet.GetConfigBool("MainViewMax");
			drawLevel = (EmDrawLevel)configSet.GetConfigInt("DrawLevel", 1);

			// タブの名称割り当て
			plMain.Text = "メイン";
			plPage.Text = "ページ";
			plScale.Text = "スケール";
			plHelp.Text = "ヘルプ";
			plAngle.Text = "回転";

			// For a non-Japanese UI, the English main and context menus replace the Japanese ones.
			// Each toolbar child's text and tooltip is then translated, and finally the toolbar
			// captions themselves.
			if (!(stringTable.IsJapanease()))
			{
				this.Text = "Viewer";
				this.Menu = this.mainMenuEN;
				this.ContextMenu = this.contextMenuEN;

				StringTableSetting setting = new StringTableSetting();

				// ツールバー内のコントロールではツールチップメッセージは名称の翻訳を行っていなかった
				foreach(Control ctl in plMain.Controls)
				{
					setting.SetControlString(ctl, toolTip);
				}

				foreach(Control ctl in plPage.Controls)
				{
					setting.SetControlString(ctl, toolTip);
				}

				foreach(Control ctl in plScale.Controls)
				{
					setting.SetControlString(ctl, toolTip);
				}

				foreach(Control ctl in plHelp.Controls)
				{
					setting.SetControlString(ctl, toolTip);
				}

				foreach(Control ctl in plAngle.Controls)
				{
					setting.SetControlString(ctl, toolTip);
				}

				// ツールバーに対して名称の翻訳
				setting.SetControlString(plMain, null);
				setting.SetControlString(plPage, null);
				setting.SetControlString(plScale, null);
				setting.SetControlString(plHelp, null);
				setting.SetControlString(plAngle, null);
			}

			// 起動時のコマンドライン解析
			if (SetCmdLineOpen(Environment.GetCommandLineArgs()))
			{
				// アプリケーション終了 (Mono fails when a form closes inside Load: it closes once the loop runs.)
				BeginInvoke(new MethodInvoker(Close));
				// Returning here skips the toolbar and menu layout, because the form closes as
				// soon as the message loop runs.
				return;
			}

			// ツールバーの配置を行う
			toolBarManager = new ToolBarManager(this, this);
			toolBarManager.AddControl(plMain);
			toolBarManager.AddControl(plPage, DockStyle.Top, plMain, DockStyle.Top);
			toolBarManager.AddControl(plScale, DockStyle.Top,plPage, DockStyle.Top);
			plAngle.Visible = false;
			// プルダウンメニュー 
			toolBarManager.ShowContextEnable = false;

			// プルダウンメニューから表示制御するためのイベント補足
			toolBarManager.HolderIsVisible += new ToolBarManager.HolderIsVisibleEventHandler(this.toolBarManager_HolderIsVisible);

			// メイン
			if(!(configSet.GetConfigBool("ShowMainBar", true)))
			{
				// menuView_Click flips the item's check mark and the bar's visibility, so calling
				// it here turns off a bar whose saved setting is false.
				menuView_Click(menuMain, new EventArgs());
			}

			// ページ
			if(!(configSet.GetConfigBool("ShowPageBar", true)))
			{
				menuView_Click(menuPage, new EventArgs());
			}

			// スケール
			if(!(configSet.GetConfigBool("ShowScaleBar", true)))
			{
				menuView_Click(menuScale, new EventArgs());
			}

			// ステータスバー
			if(!(configSet.GetConfigBool("ShowStatusBar", true)))
			{
				menuView_Click(menuStatusBar, new EventArgs());
			}

			// プレビュー情報
			if(!(configSet.GetConfigBool("ShowTreeView", true)))
			{
				menuView_Click(menuTreeView, new EventArgs());
			}

			// ステータスバーのページ情報の表示設定
			UpdatePageInfo();

			// メインメニュー
			MainmenuSetting();

			// メインフォームの表示モードが最大化モードであるか？
			if(maxWindow && WindowState != FormWindowState.Maximized)
			{
				WindowState = FormWindowState.Maximized;
			}
		}
		#endregion

		#region コマンドライン起動
		/// <summary>
		/// Parses the arguments and opens any documents named in them. It returns true when the
		/// program should exit: after command-line printing, after an error message, or when none
		/// of the given documents opened. -p and -pt share a bit set, and whichever comes later
		/// clears the other. For example, "a.rsx -p -pt Printer1" ends with only pt set.
		/// </summary>
		private bool SetCmdLineOpen(string[] args)
		{
			bool isCommand = false;
			Int64 commandLine = (Int64)EmCmdOption.none;
			// 複数オープンに対応
			ArrayList argsFilePath =new ArrayList();
			String argsPrinter = String.Empty; 

			option_sw = false;
			option_tu = false;
			option_sc = "";

			foreach(string argsArray in args)
			{
				// Matching is done on a lowercased copy, while the original argument is kept for
				// file paths and printer names.
				string argsItem = argsArray.ToLower();
				#region Documentファイル指定
				// GetCommandLineArgs also returns the program path. It reaches the printer branch
				// and is taken as a printer only if it equals an installed printer's name.
				if(argsItem.EndsWith(DOC_FILE_EXT_XML) || argsItem.EndsWith(DOC_FILE_EXT_BINARY))
				{
					argsFilePath.Add(argsArray);
					isCommand = true;
				}
				#endregion
				#region -p
				else if(argsItem.Equals(CMD_OPTION_P))
				{
					// Clears -pt when it was given earlier, so only the last of -p and -pt takes
					// effect.
					if((commandLine & (Int64)EmCmdOption.pt) == (Int64)EmCmdOption.pt)
					{
						commandLine -= (Int64)EmCmdOption.pt;
					}
					commandLine |= (Int64)EmCmdOption.p;
					isCommand = true;
				}
				#endregion
				#region -pt
				else if(argsItem.Equals(CMD_OPTION_PT))
				{
					if((commandLine & (Int64)EmCmdOption.p) == (Int64)EmCmdOption.p)
					{
						// Clears the Print bit by subtracting one, which works only while Print is
						// the lowest bit of EmCmdOption. The Print_Set branch for -p clears its
						// flag with an explicit subtraction instead.
						commandLine--;
					}
					commandLine |= (Int64)EmCmdOption.pt; 
					isCommand = true;
				}
				#endregion
				#region -mp
				else if(argsItem.Equals(CMD_OPTION_MP))
				{
					commandLine |= (Int64)EmCmdOption.mp;
					isCommand = true;
					// -mp and -mc override the maximize settings read from the configuration in
					// Load.
					this.maxWindow = true;
				}
				#endregion
				#region -mc
				else if(argsItem.Equals(CMD_OPTION_MC))
				{
					commandLine |= (Int64)EmCmdOption.mc;
					isCommand = true;
					this.maxChildWindow = true;
				}
				#endregion
				#region -sc:
				else if(argsItem.StartsWith(CMD_OPTION_SC))
				{
					// The option is accepted only when at least two characters follow the prefix.
					// Its value after the first colon is kept in option_sc, and OpenDocument
					// applies it.
					if(argsItem.Length > CMD_OPTION_SC.Length +1)
					{
						commandLine |= (Int64)EmCmdOption.sc;
						option_sc = argsItem.Remove(0, argsItem.IndexOf(":")+1 );
						isCommand = true;
					}
				}
				#endregion
				#region -sw
				else if(argsItem.Equals(CMD_OPTION_SW))
				{
					commandLine |= (Int64)EmCmdOption.sw;
					option_sw = true;
					isCommand = true;
				}
				#endregion
				#region -tu
				else if(argsItem.Equals(CMD_OPTION_TU))
				{
					commandLine |= (Int64)EmCmdOption.tu;
					option_tu = true;
					isCommand = true;
				}
				#endregion
				#region プリンタの指定
				else if(!argsItem.Equals(string.Empty) && argsPrinter.Equals(string.Empty))
				{
					// A printer name counts only when a document came earlier; otherwise the error
					// is shown and the program exits. It is kept only when -pt was already seen;
					// otherwise the break ignores it. So "a.rsx -pt Printer1" prints, but "-pt
					// Printer1 a.rsx" shows the error.
					if(CxPrinterList.GetInstalledPrintersCount() > 0)
					{
						foreach(string ipArray in PrinterSettings.InstalledPrinters)
						{
							if(argsItem.Equals(ipArray.ToLower()))
							{
								if(argsFilePath.Count < 1)
								{
									// ドキュメント指定なしエラー
									ShowMessageBox(stringTable.GetString("Alvovia.CxCommon.Error.OpenDocument"),
										MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
									return true;
								}
								else
								{
									if((commandLine & (Int64)EmCmdOption.pt) != (Int64)EmCmdOption.pt)
									{
										break;
									}
									// The argument keeps its original casing, because it is later
									// assigned as the printer name.
									argsPrinter = argsArray;
									break;
								}
								
							}
						}
					}
				}
				#endregion
			}

			// コマンドラインでの起動か？
			if(isCommand)
			{

				// ドキュメントファイルチェック
				if(argsFilePath.Count > 0)
				{

					// open
					int nowTabPageCnt = tabControl.TabPages.Count;
					// Each document is opened in order, and each successful open adds a tab.
					foreach(string file in argsFilePath)
					{
						OpenDocument(file);
					}

					// A failed open adds no tab, so an unchanged count means nothing opened and
					// the program exits.
					if(tabControl.TabPages.Count <= nowTabPageCnt)
					{
						return true;
					}
					

					// -pt without a matching installed printer shows the message, closes the
					// current document and exits.
					if((commandLine & (Int64)EmCmdOption.pt) == (Int64)EmCmdOption.pt)
					{
						if(argsPrinter.Equals(String.Empty))
						{
							// ドキュメント指定なしエラー
							ShowMessageBox(NOT_JOB_MSG,
								MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
							btnClose_Click(this, new EventArgs());
							return true;
						}
					}

					// 印刷
					if((commandLine & (Int64)EmCmdOption.pt) == (Int64)EmCmdOption.pt || (commandLine & (Int64)EmCmdOption.p) == (Int64)EmCmdOption.p)
					{
						// Each pass selects a tab so that GetCurrentViewCtl returns its view,
						// prints it and closes it. Closing removes the tab, so the remaining tabs
						// shift down while i rises.
						int tabPageCnt = tabControl.TabPages.Count;
						// 最後に開いたドキュメント動作
						for(int i=0 ; i < tabPageCnt ; i++)
						{
							// Past the last tab Windows keeps the selection; Mono clears it, so the index stops at the last tab.
							tabControl.SelectedIndex = Math.Min(i, tabControl.TabCount - 1);
							ViewControl viewCtl = GetCurrentViewCtl();
							
							if(viewCtl != null)
							{
								try
								{
									if((commandLine & (Int64)EmCmdOption.pt) == (Int64)EmCmdOption.pt)
									{
										// プリンタの指定
										if(!(argsPrinter.Equals(printDocument.PrinterSettings.PrinterName)))
										{
											printDocument.PrinterSettings.PrinterName = argsPrinter;
										}
									}
									// ファイルがロードできるかでチェックしているので
									viewCtl.PrintOut(true);
									btnClose_Click(this, new EventArgs());

								}
								catch
								{
									// ドキュメント指定なしエラー
									ShowMessageBox(NOT_JOB_MSG,
										MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
								}
							}
						}
						// After command-line printing the program always exits, even when some
						// prints raised errors.
						return true;
					}
				}
				else
				{
					// A print option with no document given is an error and ends the program.
					if((commandLine & (Int64)EmCmdOption.pt) == (Int64)EmCmdOption.pt || (commandLine & (Int64)EmCmdOption.p) == (Int64)EmCmdOption.p)
					{
						// オープンドキュメント無指定エラー
						ShowMessageBox(stringTable.GetString("Alvovia.CxCommon.Error.OpenDocument"),
							MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
						return true;
					}
				}
			}
			// False lets Load go on with normal start-up. This also happens when documents were
			// opened without a print option.
			return false;
		}
		#endregion

		#region データ取得系
		/// <summary>
		/// currentTab is used as the test for whether a document is open. The view is then taken
		/// from the active MDI child's first control, which OpenDocument made the ViewControl.
		/// </summary>
		private ViewControl GetCurrentViewCtl()
		{
			ViewControl _viewControl = null;
			if(currentTab != null)
			{
				_viewControl = (ViewControl)(this.ActiveMdiChild.Controls[0]);
			}
			return _viewControl;
		}
		#endregion

		#region スケールおよびプレビュー情報の制御
		private void cmbScale_SelectedIndexChanged(object sender, EventArgs e)
		{
			// The text before "%" is parsed, so "150%" gives SetScale(150). Text without "%" is
			// ignored.
			if(tabControl.SelectedIndex > -1)
			{
				string scalePercentage = cmbScale.Text;
				if(scalePercentage.IndexOf("%") >= 0)
				{
					scalePercentage = scalePercentage.Substring(0, scalePercentage.IndexOf("%"));
					GetCurrentViewCtl().SetScale(Convert.ToInt32(scalePercentage));
				}
			}
		}

		/// <summary>
		/// Raised only by a user's choice in the combo. It switches the view to a custom scale, so
		/// btnScaleCheck unchecks all three fit buttons.
		/// </summary>
		private void cmbScale_SelectionChangeCommitted(object sender, EventArgs e)
		{
			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				_viewControl.ViewScaleMode = EmScaleMode.Custom;
				btnScaleCheck();
			}
		}

		/// <summary>
		/// A page node's parent index is also the index of its MDI child and its tab.
		/// </summary>
		private void treeView_AfterSelect(object sender, System.Windows.Forms.TreeViewEventArgs e)
		{
			this.Cursor = Cursors.WaitCursor;

			// Only page nodes are handled: the printable image and the non-printable image set
			// by page setup. Document root nodes use images 13/14 and are skipped.
			if(treeView.SelectedNode.ImageIndex == DOCUMENT_IMAGE_PRINT_OK || treeView.SelectedNode.ImageIndex == DOCUMENT_IMAGE_PRINT_NO)
			{
				Form _form = MdiChildren[treeView.SelectedNode.Parent.Index];
				ViewControl _viewControl = (ViewControl)(_form.Controls[0]);
				
				// In two-page view, pages are paired as indexes (0,1), (2,3) and so on.
				// menuSpread_Click runs only when the new page is not the partner of the previous
				// one. For example, going from index 2 to index 3 stays in the same pair, but
				// going from 2 to 5 calls it.
				if(_viewControl.PageDisplay == EmPageDisplay.TwoPage)
				{
					int viewIndex = _viewControl.ViewIndex;
					_viewControl.SetViewIndex(treeView.SelectedNode.Index);
					tabControl.SelectedIndex = treeView.SelectedNode.Parent.Index;

					if((_viewControl.ViewIndex + 1) % 2 == 0)
					{
						if(viewIndex == _viewControl.ViewIndex - 1)
						{
						}
						else
						{
							menuSpread_Click(menuTwoPages, e);
						}
					}
					else
					{
						if(viewIndex == _viewControl.ViewIndex + 1)
						{
						}
						else
						{
							menuSpread_Click(menuTwoPages, e);
						}
					}
				}
				else
				{
					_viewControl.ViewIndex = treeView.SelectedNode.Index;
					tabControl.SelectedIndex = treeView.SelectedNode.Parent.Index;
					
					// Reapplies the selected document's fit mode (whole page, height or width) so
					// that a page with a different size is fitted again. A custom scale is left as
					// it is.
					switch (GetCurrentViewCtl().ViewScaleMode)
					{
						case EmScaleMode.WholePage:
							btScale_CheckedChanged(btScaleWhole,null);
							break;
						case EmScaleMode.Height:
							btScale_CheckedChanged(btScaleHeight,null);
							break;
						case EmScaleMode.Width:
							btScale_CheckedChanged(btScaleWidth,null);
							break;
					}
				}
			}

			// Focus is put back on the tree after the tab and the view have changed.
			treeView.Select();
			this.Cursor = Cursors.Default;

			UpdatePageInfo();
		}
		#endregion

		#region ドキュメント制御系
		/// <summary>
		/// Loads a document into a new ViewControl. On success it adds the tree node, then the tab,
		/// then the child form, keeping them at the same index. When the view loads no DocumentIO,
		/// nothing is added and only the view is released.
		/// </summary>
		private void OpenDocument(string fileName)
		{
			this.Cursor = Cursors.WaitCursor;
			statusMessage.Text = stringTable.GetString("Alvovia.CxCommon.LoadingMessage");

			ViewControl _viewControl = new ViewControl(printMode);
			_viewControl.Click += new EventHandler(ViewControl_Click);

			FileInfo fI = null;

			try
			{
				fI = new FileInfo(fileName);
				_viewControl.OpenDocument(fileName, "");

				if(_viewControl.DocumentIO != null)
				{
					// The root node uses images 13 and 14, which treeView_AfterSelect does not
					// treat as pages. An empty document name falls back to the file name without
					// its extension, so "report.rsx" gives "report".
					TreeNode _treeNode = new TreeNode(_viewControl.DocumentIO.DocumentName, 13, 14);
					if(_treeNode.Text.Length == 0)
					{
						_treeNode.Text = fI.Name.Substring(0, fI.Name.Length - fI.Extension.Length);
					}


					int nodeCount = 50000; // 大量に発生した時対策
					// At most 50000 page nodes are created. A 60000-page document therefore lists
					// only its first 50000 pages, and UpdateSelectedNode does nothing for pages
					// past that.
					int docLen = _viewControl.DocumentIO.AllPages < nodeCount ? _viewControl.DocumentIO.AllPages : nodeCount;

					for (int counter = 1; counter <= docLen; counter += 1)
					{
						if(stringTable.IsJapanease())
						{
							_treeNode.Nodes.Add(new TreeNode(counter.ToString() + "ページ", DOCUMENT_IMAGE_PRINT_OK, DOCUMENT_IMAGE_PRINT_OK));
						}
						else
						{
							_treeNode.Nodes.Add(new TreeNode(counter.ToString() + "Page", DOCUMENT_IMAGE_PRINT_OK, DOCUMENT_IMAGE_PRINT_OK));
						}
					}
					_treeNode.Expand(); 

					treeView.Nodes.Add(_treeNode);

					_viewControl.Dock = DockStyle.Fill;
					// printDocument is first taken from the view that is still current, so the new
					// document inherits the previously active document's printer. With no document
					// open, the field keeps its existing value.
					UpdatePrinterSettings();
					_viewControl.Printer = printDocument;
					_viewControl.PrintFrame = printFrame;
					_viewControl.PrintHeadOffSet = printHeadOffSet;
					_viewControl.PreviewAtDesignLayer = this.previewAtDesignLayer;
					_viewControl.DrawLevel = drawLevel;

					TabPage _tabPage = new TabPage(fI.Name);
					// The tab's Name holds the full path, which btnOpen_Click compares to detect a
					// file that is already open.
					_tabPage.Name = fileName;
					_tabPage.BorderStyle = BorderStyle.Fixed3D;
					_tabPage.ImageIndex = DOCUMENT_IMAGE_PRINT_OK;
					// Mono selects a first page as it is added and raises SelectedIndexChanged before the
					// child window exists; .NET does not, so the handler is held off for the add.
					tabControl.SelectedIndexChanged -= new EventHandler(this.tabControl_SelectedIndexChanged);
					tabControl.TabPages.Add(_tabPage);
					tabControl.SelectedIndexChanged += new EventHandler(this.tabControl_SelectedIndexChanged);
			
					// Mono copies the form's menu when a child window is first maximized, so the menu is set for
					// the open document before the child is shown.
					MainmenuSetting();
					ChildForm _childForm = new ChildForm();
					_childForm.MdiParent = this;
					_childForm.Tab = _tabPage;
					if(maxChildWindow)
					{
						_childForm.WindowState = FormWindowState.Maximized;
					}
					_childForm.Controls.Add(_viewControl);
					_childForm.Show();
					_childForm.Text = fI.Name;

					CurrentTab = _tabPage;

					// XP有効などの場合のスケール変更対応
					if(option_sw)
					{
						btScale_CheckedChanged(btScaleWhole, new EventArgs());
						// The scale is applied directly first, and the button is then checked only
						// if it is not checked already.
						if(!(btScaleWhole.Checked))
						{
							btScaleWhole.Checked = true;
						}
					}
					else if(!option_sc.Equals(""))
					{
						SetCmbScale(option_sc);
					}

					// すべてのコマンド引数のあとで動作させる
					if(option_tu)
					{
						menuSpread_Click(menuTwoPages, new EventArgs());
					}

					SetPrintScale();
					this.UpdateSelectedNode(_viewControl.ViewIndex);
					statusMessage.Text = stringTable.GetString("Alvovia.CxCommon.FinishOpenDocument");
					_viewControl.Focus();

					// 全文字検索ダイアログを開いている時
					if(this.searchDlg != null)
					{
						this.searchDlg.View = _viewControl;
					}
					tabControl.Visible = true;
					tabPanel.Visible = true;
					this.Cursor = Cursors.Default;
					return;// オープン成功
				}

			}
			catch
			{
				// Any error during loading shows a message, with the file name once FileInfo was
				// created.
				_viewControl.Dispose();
				ShowMessageBox(stringTable.GetString("Alvovia.CxCommon.Error.OpenDocument") + (fI == null ? "" : "(" + fI.Name + ")"), 
					MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			}
			_viewControl.Dispose();
			this.Cursor = Cursors.Default;
		}

		/// <summary>
		/// Shows "current/total" pages and the paper size for the current page. For example, index
		/// 0 of 12 pages gives "1/12ページ" or "Page 1/12". The size is read from the object at the
		/// page's endIndex, using its first PageList entry, in millimetres for Japanese and inches
		/// otherwise. Any error blanks both fields.
		/// </summary>
		private void SetStatusBar()
		{
			try
			{
				ViewControl _viewControl = GetCurrentViewCtl();
				if(_viewControl != null)
				{
					PageInfo pageInfo = _viewControl.DocumentIO.GetPageInfo(_viewControl.ViewIndex);
					CxFedObject fObj = (CxFedObject)_viewControl.DocumentIO[pageInfo.endIndex];
					StringBuilder sB = new StringBuilder();
					if(stringTable.IsJapanease())
					{
						statusPosition.Text = (_viewControl.ViewIndex + 1).ToString() + "/" + _viewControl.DocumentIO.AllPages.ToString() + "ページ";

						sB.Append(_viewControl.GetPaperName());
						sB.Append(" (");
						sB.Append(this.ConvTwipsToUnit(fObj.PageList[0].PaperWidth, EmUnit.mm));
						sB.Append("×");
						sB.Append(this.ConvTwipsToUnit(fObj.PageList[0].PaperLength, EmUnit.mm));
						sB.Append("mm");
						sB.Append("：");
						sB.Append(fObj.PageList[0].Orientation == EmOrientation.Portrait ? "縦" : "横");
						sB.Append(")");
					}
					else
					{
						statusPosition.Text = "Page " + (_viewControl.ViewIndex + 1).ToString() + "/" + _viewControl.DocumentIO.AllPages.ToString();

						sB.Append(_viewControl.GetPaperName());
						sB.Append(" (");
						sB.Append(this.ConvTwipsToUnit(fObj.PageList[0].PaperWidth, EmUnit.inch));
						sB.Append(" x ");
						sB.Append(this.ConvTwipsToUnit(fObj.PageList[0].PaperLength, EmUnit.inch));
						sB.Append(" inch");
						sB.Append(" : ");
						sB.Append(fObj.PageList[0].Orientation.ToString());
						sB.Append(")");

					}
					statusPaperSize.Text = sB.ToString();
				}
				else
				{
					statusPosition.Text = "";
					statusPaperSize.Text = "";
				}
			}
			catch
			{
				statusPosition.Text = "";
				statusPaperSize.Text = "";
			}
		}
		#endregion

		#region パブリックインタフェース
		/// <summary>
		/// Refreshes the page-related UI in a fixed order: buttons, page text, then the status bar.
		/// </summary>
		internal void UpdatePageInfo()
		{
			UpdateButtonEnable();
			UpdateTextPostion();
			SetStatusBar();
		}

		/// <summary>
		/// Selects the tree node for page index in the current document. Setting SelectedNode
		/// raises AfterSelect, which runs treeView_AfterSelect. The method returns true only when
		/// the selection actually changed, and false for an index beyond the listed pages.
		/// </summary>
		internal bool UpdateSelectedNode(int index)
		{
			if(index < this.treeView.Nodes[tabControl.SelectedIndex].Nodes.Count)
			{
				TreeNode treeNode = this.treeView.Nodes[tabControl.SelectedIndex].Nodes[index];
				if(treeNode != this.treeView.SelectedNode)
				{
					this.treeView.SelectedNode = treeNode;
					return true;
				}
			}
			return false;
		}
		#endregion

		#region メニュー制御処理

		/// <summary>
		/// All three fit buttons are cleared first, then the one matching the view's scale mode is
		/// checked. A custom scale or no open document leaves all three unchecked.
		/// </summary>
		private void btnScaleCheck()
		{
			// すべてのfalse処理
			this.btScaleWidth.Checked = false;
			this.btScaleHeight.Checked = false;
			this.btScaleWhole.Checked = false;

			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				switch (_viewControl.ViewScaleMode)
				{
					case EmScaleMode.WholePage:
						this.btScaleWhole.Checked = true;
						break;
					case EmScaleMode.Width:
						this.btScaleWidth.Checked = true;
						break;
					case EmScaleMode.Height:
						this.btScaleHeight.Checked = true;
						break;
				}
			}
		}

		/// <summary>
		/// Each bar has four menu items: Japanese and English, in the main and the context menu.
		/// All four are flipped together so they stay in step, and visibility follows
		/// menuMain.Checked or its counterpart. The tree and the status bar are shown or hidden
		/// directly, while the toolbars go through toolBarManager.
		/// </summary>
		private void menuView_Click(object sender, System.EventArgs e)
		{
			sender = FormMenuItem(sender);
			// トレーバーバー
			if(sender == menuTreeView || sender == contextTreeView || sender == menuTreeViewEN || sender == contextTreeViewEN)
			{
				menuTreeView.Checked = !menuTreeView.Checked;
				menuTreeViewEN.Checked = !menuTreeViewEN.Checked;
				contextTreeView.Checked = !contextTreeView.Checked;
				contextTreeViewEN.Checked = !contextTreeViewEN.Checked;
				plTreeView.Visible = menuTreeView.Checked;
			}
			// ステータスバー
			else if(sender == menuStatusBar || sender == contextStatusBar || sender == menuStatusBarEN || sender == contextStatusBarEN)
			{
				menuStatusBar.Checked = !menuStatusBar.Checked;
				menuStatusBarEN.Checked = !menuStatusBarEN.Checked;
				contextStatusBar.Checked = !contextStatusBar.Checked;
				contextStatusBarEN.Checked = !contextStatusBarEN.Checked;
				statusBar.Visible = menuStatusBar.Checked;
			}
			// メイン
			else if(sender == menuMain || sender == contextMain || sender == menuMainEN || sender == contextMainEN)
			{
				menuMain.Checked = !menuMain.Checked;
				menuMainEN.Checked = !menuMainEN.Checked;
				contextMain.Checked = !contextMain.Checked;
				contextMainEN.Checked = !contextMainEN.Checked;
				toolBarManager.ShowControl(plMain, menuMain.Checked);
			}
			// スケール
			else if(sender == menuScale || sender == contextScale || sender == menuScaleEN || sender == contextScaleEN)
			{
				menuScale.Checked = !menuScale.Checked;
				menuScaleEN.Checked = !menuScaleEN.Checked;
				contextScale.Checked = !contextScale.Checked;
				contextScaleEN.Checked = !contextScaleEN.Checked;
				toolBarManager.ShowControl(plScale, menuScale.Checked);
			}
			// ぺージ
			else if(sender == menuPage || sender == contextPage || sender == menuPageEN || sender == contextPageEN)
			{
				menuPage.Checked = !menuPage.Checked;
				menuPageEN.Checked = !menuPageEN.Checked;
				contextPage.Checked = !contextPage.Checked;
				contextPageEN.Checked = !contextPageEN.Checked;
				toolBarManager.ShowControl(plPage, menuPage.Checked);
			}

			StatusMsgClear();
		}

		/// <summary>
		/// Resyncs all twelve check marks from the real visibility of the toolbars.
		/// </summary>
		private void toolBarManager_HolderIsVisible(object sender, System.EventArgs e)
		{
			menuMain.Checked = plMain.Visible;
			menuScale.Checked = plScale.Visible;
			menuPage.Checked = plPage.Visible;
			contextMain.Checked = plMain.Visible;
			contextScale.Checked = plScale.Visible;
			contextPage.Checked = plPage.Visible;
			menuMainEN.Checked = plMain.Visible;
			menuScaleEN.Checked = plScale.Visible;
			menuPageEN.Checked = plPage.Visible;
			contextMainEN.Checked = plMain.Visible;
			contextScaleEN.Checked = plScale.Visible;
			contextPageEN.Checked = plPage.Visible;
		}

		#region ファイルメニュー
		private void btnOpen_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			try
			{
				dlg.Filter = "すべてのドキュメントファイル |*.rsi;*.rsx|XML Document (*.rsx) |*.rsx|Binary Document (*.rsi)|*.rsi|すべてのファイル (*.*)|*.*";

				if(dlg.ShowDialog(this) == DialogResult.OK)
				{
					string fileName = dlg.FileName;
					// A path equal to an open tab's Name, by exact string comparison, only
					// switches to that tab. The return skips StatusMsgClear and MainmenuSetting.
					for(int i = 0 ; i < this.tabControl.TabPages.Count ; i++)
					{
						if(fileName == tabControl.TabPages[i].Name)
						{
							CurrentTab = tabControl.TabPages[i];
							return;
						}
					}

					OpenDocument(fileName);
				}
			}
			catch(Exception ex)
			{
				throw ex;
			}
			finally
			{
				dlg.Dispose();
			}
			StatusMsgClear();
			MainmenuSetting();
		}

		/// <summary>
		/// Removes the selected document's tab, tree node and MDI child at the same index. If the
		/// last tab was closed, the previous one becomes current; for example, closing index 2 of 3
		/// tabs selects index 1. With no tabs left, the tab area is hidden.
		/// </summary>
		internal void btnClose_Click(object sender, System.EventArgs e)
		{
			this.StatusMsgClear();

			if(tabControl.TabCount == 0 && tabControl.SelectedIndex > -1)
			{
				return;
			}

			if(tabControl.SelectedIndex == -1)
			{
				return;
			}

			int index = tabControl.SelectedIndex;
			TabPage _tabPage = tabControl.TabPages[index];
			tabControl.TabPages.Remove(_tabPage);
			_tabPage.Dispose();
	
			treeView.Nodes.RemoveAt(index);
			this.MdiChildren[index].Dispose();

			if(tabControl.TabCount > 0)
			{
				// リサイズ処理
				tabControl.Multiline = true;
				tabControl.Multiline = false;
				if(tabControl.TabCount - 1 < index)
				{
					index--;
				}
				CurrentTab = tabControl.TabPages[index];
			}
			else
			{
				CurrentTab = null;
				tabControl.Visible = false;
				tabPanel.Visible = false;
			}

			MainmenuSetting();
		}
		
		private void menuViewerEnd_Click(object sender, System.EventArgs e)
		{
			Close();
		}
		#endregion
	
		#region 印刷メニュー
		/// <summary>
		/// From a menu item the print dialog asks first. From the toolbar the document prints
		/// directly with the range set last time.
		/// </summary>
		private void btnPrint_Click(object sender, System.EventArgs e)
		{
			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				if(CxPrinterList.GetInstalledPrintersCount() == 0)
				{
					ShowMessageBox(stringTable.GetString("Alvovia.CxCommon.Error.NoPrinter"),
						MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
					_viewControl.Focus();
					return;	
				}

				UpdatePrinterSettings();

				// From a menu (Mono hands its MDI menu's copy of the item as sender), the print dialog asks first.
				if(sender is MenuItem)
				{
					try
					{
						printDialog1.AllowSomePages = true;
						printDialog1.AllowCurrentPage = true;
						
						printDialog1.Document = this.printDocument;
						// The dialog's page range spans the whole document, from 1 to AllPages.
						printDialog1.Document.PrinterSettings.MaximumPage = _viewControl.DocumentIO.AllPages;
						printDialog1.Document.PrinterSettings.MinimumPage = 1;
						printDialog1.Document.PrinterSettings.ToPage = printDialog1.Document.PrinterSettings.MaximumPage;
						printDialog1.Document.PrinterSettings.FromPage = printDialog1.Document.PrinterSettings.MinimumPage;

						if(printDialog1.ShowDialog(this) == DialogResult.OK)
						{
							if(printDialog1.PrinterSettings.PrintRange == PrintRange.CurrentPage)
							{
								// "Current page" prints just the shown page, converting the
								// zero-based index to a one-based page number.
								_viewControl.FromPage = _viewControl.ViewIndex + 1;
								_viewControl.ToPage = _viewControl.ViewIndex + 1;
							}
							else
							{
								_viewControl.FromPage = printDialog1.PrinterSettings.FromPage ;
								_viewControl.ToPage = printDialog1.PrinterSettings.ToPage ;
							}
							// The chosen printer settings are given to every open document.
							foreach(Form _form in this.MdiChildren)
							{
								((ViewControl)_form.Controls[0]).Printer = printDocument;
							}
						}
						else
						{
							_viewControl.Focus();
							return;	//印刷「キャンセル」時
						}
					}
					catch(Exception ex)
					{
						throw ex;
					}
				}

				int oldViewIndex = _viewControl.ViewIndex;
				try
				{
					_viewControl.Printer.DocumentName = currentTab.Text;
					_viewControl.PrintOut();
					_viewControl.Focus();
				}
				catch(Exception ex)
				{
					ShowMessageBox(ex.Message);
					return;
				}
				finally
				{
					// The view index is restored after printing so the view shows the page it
					// showed before.
					_viewControl.ViewIndex = oldViewIndex;
				}
				this.SetStatusBar();
			}
			StatusMsgClear();
		}

		/// <summary>
		/// Copies the current view's printer into printDocument. With no view, the field is left as
		/// it is.
		/// </summary>
		private void UpdatePrinterSettings()
		{
			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				this.printDocument = _viewControl.Printer;
			}
		}

		private void btnPageSetUp_Click(object sender, System.EventArgs e)
		{
			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				// PageSetUpEN is used through the PageSetUp type, so both dialogs are handled
				// alike.
				PageSetUp _dialog = stringTable.IsJapanease() ? new PageSetUp() : new PageSetUpEN();
				_dialog.Closed += new EventHandler(Dialog_Closed);
				_dialog.Move += new EventHandler(Dialog_Move);
				UpdatePrinterSettings();
				_dialog.PrintDocument = this.printDocument;
				_dialog.DocumentIO = _viewControl.DocumentIO;
				_dialog.PrintMode = _viewControl.PrintMode;

				if(_dialog.ShowDialog(this) == DialogResult.OK)
				{
					this.printDocument = _dialog.PrintDocument;

					_viewControl.PrintMode = _dialog.PrintMode;
					_viewControl.Printer = this.printDocument;

					// 印刷対象ページのツリーの表示データを更新
					int tabIndex = tabControl.SelectedIndex;
					for(int i =0 ; i < treeView.Nodes[tabIndex].Nodes.Count; i++)
					{
						// DOCUMENT_IMAGE_PRINT_NO marks pages that are excluded from printing.
						// treeView_AfterSelect accepts both images.
						int imageIndex = _viewControl.DocumentIO.GetPageInfo(i).printOut ? DOCUMENT_IMAGE_PRINT_OK : DOCUMENT_IMAGE_PRINT_NO;
						treeView.Nodes[tabIndex].Nodes[i].ImageIndex = imageIndex;
						treeView.Nodes[tabIndex].Nodes[i].SelectedImageIndex = imageIndex;
					}

					this.SetPrintScale();

					// ページレイアウト
					if( _viewControl.PageDisplay == EmPageDisplay.OnePage )
					{
						// Assigning ViewIndex to itself makes the single-page view show the
						// current page again after the settings changed.
						_viewControl.ViewIndex = _viewControl.ViewIndex;
					}
					else
					{
						menuSpread_Click(menuTwoPages, e);
					}

					this.SetStatusBar();
					_viewControl.Focus();
				}

				_dialog.Dispose();
			}
			StatusMsgClear();
		}
		#endregion

		#region ズームメニュー
		/// <summary>
		/// Computes the fit scale for whole page, height or width; any other sender falls back to
		/// width. The scale is then shown through the combo. If "N%" is a preset, for example 75
		/// gives "75%", selecting it runs cmbScale_SelectedIndexChanged, and the early return skips
		/// btnScaleCheck. Otherwise SetCmbScale takes the number.
		/// </summary>
		internal void btScale_CheckedChanged(object sender, System.EventArgs e)
		{
			sender = FormMenuItem(sender);
			ViewControl _viewControl = GetCurrentViewCtl();
			if(_viewControl != null)
			{
				long Scale = 100;

				if(sender == btScaleWhole || sender == menuScaleWhole || sender == menuScaleWholeEN)
				{
					Scale = GetCurrentViewCtl().GetWholeScale();
					_viewControl.ViewScaleMode = EmScaleMode.WholePage;
				}
				else if(sender == btScaleHeight || sender == menuScaleHeight || sender == menuScaleHeightEN)
				{
					Scale = GetCurrentViewCtl().GetHeightScale();
					_viewControl.ViewScaleMode = EmScaleMode.Height;
				}
				else
				{
					Scale = GetCurrentViewCtl().GetWidthScale();
					_viewControl.ViewScaleMode = EmScaleMode.Width;
				}

				int index = this.cmbScale.Items.IndexOf(Scale.ToString() + "%");
				StatusMsgClear();
				if(index != -1)
				{
					cmbScale.SelectedIndex = index;

					// ビューアはMdiChild なのでフォーカスを移さないと
					// プレビュー画面のスクロールを変更する前にズーム比率を変更すると
					// アプリケーションが落ちる
					_viewControl.Focus();
					return;
				}
				else
				{
					SetCmbScale(Scale.ToString());

					cmbScale.SelectionLength = 0;
					// ビューアはMdiChild なのでフォーカスを移さないと
					// プレビュー画面のスクロールを変更する前にズーム比率を変更すると
					// アプリケーションが落ちる
					_viewControl.Focus();
				}
			}
			btnScaleCheck();
		}

		private void cmbScale_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// Enter commits the typed text: the view switches to a custom scale, then SetCmbScale
			// applies the text.
			if(e.KeyCode == Keys.Return)
			{
				this.cmbScale_SelectionChangeCommitted(sender, e);
				SetCmbScale(cmbScale.Text);
			}
		}

		#endregion
		#endregion

	}
}
