/*
 * Main window of a document viewer. It is a Windows Forms MDI parent whose tab control tracks the
 * open child windows. It also holds one menu tree with EN-suffixed items and one without, plus a
 * print document and the toolbar panels. The constructor copies the system's default printer
 * settings into the print document, then flattens the buttons on three toolbar panels. Changing
 * CurrentTab keeps three things in step: the selected tab, the active MDI child, and the page
 * display. The internal properties hand callers the menu item from whichever language set
 * stringTable reports as active, so outside code never picks a set itself.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Xml.XPath;
using Alvovia.CxCommon.Control.DockingToolBar;
using Alvovia.CxCommon.Util;
using Alvovia.CxCommon.Draw;
using Alvovia.CxCommon.Control.View;



namespace Alvovia.CnViewer
{
	public partial class CnViewer : Form
	{


		#region private定数定義
		//プレビュー画像の印刷時のエラーコード
		private const int DOCUMENT_IMAGE_PRINT_OK = 15;
		/// <summary>
		/// The image indexes of a page node that is printed and of one that page setup leaves out
		/// of printing.
		/// </summary>
		private const int DOCUMENT_IMAGE_PRINT_NO = 16;

		//ツリービューの最小幅
		private const int TREEVIEW_MINIMUM = 40;

		//印刷帳票の拡張子
        private const string DOC_FILE_EXT_XML = ".rsx";
		/// <summary>
		/// The two document extensions are compared as literal strings, including the leading dot.
		/// </summary>
		private const string DOC_FILE_EXT_BINARY = ".rsi";

		//起動オプション
        private const string CMD_OPTION_P = "/p";
        private const string CMD_OPTION_PT = "/pt";
        private const string CMD_OPTION_MP = "/mp";
        private const string CMD_OPTION_MC = "/mc";
        private const string CMD_OPTION_SC = "/sc";
        private const string CMD_OPTION_SW = "/sw";
        private const string CMD_OPTION_TU = "/tu";

		//印刷ジョブエラーメッセージ
		private const string NOT_JOB_MSG = "印刷ジョブが開始できませんでした。";

		//ビューアメッセージ
        private const string STATUS_TABLE_VIEW = "Alvovia.CxCommon.res.StringTableView";
        private const string STATUS_MESSAGE_VIEW = "Alvovia.CxCommon.View.StatusMsg.";
		#endregion

		#region Designer変数
		private System.Windows.Forms.TabPage tabPage1;
		private System.Windows.Forms.TabPage tabPage2;
		private System.Windows.Forms.MainMenu mainMenu;
		private System.Windows.Forms.MenuItem menuFile;
		private System.Windows.Forms.MenuItem menuOpen;
		private System.Windows.Forms.MenuItem menuView;
		private System.Windows.Forms.MenuItem menuItem8;
		private System.Windows.Forms.Panel plPage;
		private System.Windows.Forms.Button btnLast;
		private System.Windows.Forms.Button btnNext;
		private System.Windows.Forms.Button btnPrev;
		private System.Windows.Forms.TextBox txtPostion;
		private System.Windows.Forms.Panel plScale;
		private System.Windows.Forms.RadioButton btScaleHeight;
		private System.Windows.Forms.RadioButton btScaleWidth;
		private System.Windows.Forms.RadioButton btScaleWhole;
		private System.Windows.Forms.ComboBox cmbScale;
		private System.Windows.Forms.ImageList imageList;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.MenuItem menuClose;
		private System.Windows.Forms.MenuItem menuTreeView;
		private System.Windows.Forms.MenuItem menuStatusBar;
		private System.Windows.Forms.MenuItem menuOptionBar;
		private System.Windows.Forms.MenuItem menuMain;
		private System.Windows.Forms.MenuItem menuScale;
		private System.Windows.Forms.MenuItem menuPage;
        private Alvovia.CxCommon.Control.DockingToolBar.ToolBarManager toolBarManager;
		private System.Windows.Forms.MenuItem menuOption;
		private System.Windows.Forms.TabPage currentTab;
		private System.Drawing.Printing.PrintDocument printDocument;
		private System.Windows.Forms.MenuItem menuPageSetUp;
		private System.Windows.Forms.MenuItem menuPrint;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem menuWindow;
		private System.Windows.Forms.MenuItem menuAllClose;
		private System.Windows.Forms.MenuItem menuMove;
		private System.Windows.Forms.MenuItem menuFirst;
		private System.Windows.Forms.MenuItem menuPrev;
		private System.Windows.Forms.MenuItem menuNext;
		private System.Windows.Forms.MenuItem menuLast;
		private System.Windows.Forms.MenuItem menuViewerEnd;
		private System.Windows.Forms.Panel plHelp;
		private System.Windows.Forms.Button btnVersion;
		private System.Windows.Forms.MenuItem menuItem5;
		private System.Windows.Forms.MenuItem menuSelect;
        private System.Windows.Forms.ContextMenu contextMenu;
		private System.Windows.Forms.MenuItem menuVersion;
		private Alvovia.CxCommon.Control.View.EmPrintMode printMode;
		private bool printHeadOffSet;
		private bool printFrame;
		private bool maxChildWindow;
		private bool maxWindow;
		private bool previewAtDesignLayer;
        private int beforePosX;
        private bool onMouseDown;
		private System.Windows.Forms.MenuItem menuItem7;
		private System.Windows.Forms.MenuItem menuPrevTab;
		private System.Windows.Forms.MenuItem menuNextTab;
        private System.Windows.Forms.ToolTip toolTip;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.MenuItem menuScaleWhole;
		private System.Windows.Forms.MenuItem menuScaleHeight;
		private System.Windows.Forms.MenuItem menuOptionScale;
		private System.Windows.Forms.MenuItem menuScaleWidth;
		private System.Windows.Forms.MenuItem menuEditing;
		private System.Windows.Forms.MenuItem menuTool;
		private System.Windows.Forms.MenuItem menuFindNext;
		private System.Windows.Forms.MenuItem menuFindPrev;
		private System.Windows.Forms.MenuItem menuSearch;
        private System.Windows.Forms.StatusBar statusBar;
        private System.Windows.Forms.StatusBarPanel statusMessage;
        private System.Windows.Forms.StatusBarPanel statusPaperSize;
        private System.Windows.Forms.StatusBarPanel statusPosition;
        private System.Windows.Forms.Panel plMain;
		private System.Windows.Forms.Button btnPageSetUp;
		private System.Windows.Forms.Button btnSearch;
		private System.Windows.Forms.Button btnPrint;
		private System.Windows.Forms.Button btnClose;
		private System.Windows.Forms.Button btnOpen;
		private System.Windows.Forms.MenuItem menuWindowCascade;
		private System.Windows.Forms.MenuItem menuWindowHorz;
		private System.Windows.Forms.MenuItem menuWindowVert;
        private System.Windows.Forms.Panel plTreeView;
	    private System.Windows.Forms.TreeView treeView;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem11;
        private System.Windows.Forms.MenuItem contextTreeView;
        private System.Windows.Forms.MenuItem contextStatusBar;
        private System.Windows.Forms.MenuItem contextMain;
        private System.Windows.Forms.MenuItem contextScale;
        private System.Windows.Forms.MenuItem contextPage;
		/// <summary>
		/// Created outside the designer, so Dispose releases it on its own when it is not null.
		/// </summary>
		SearchString searchDlg;
		private bool option_sw;
		private bool option_tu;
		private System.Windows.Forms.Button btnTop;
		/// <summary>
		/// Parallel menu tree whose items carry the EN suffix. The internal properties below return
		/// these items instead of their unsuffixed counterparts whenever stringTable.IsJapanease()
		/// is false.
		/// </summary>
		private System.Windows.Forms.MainMenu mainMenuEN;
		private System.Windows.Forms.MenuItem menuItem12;
		private System.Windows.Forms.MenuItem menuItem15;
		private System.Windows.Forms.MenuItem menuItem17;
		private System.Windows.Forms.MenuItem menuItem21;
		private System.Windows.Forms.MenuItem menuItem26;
		private System.Windows.Forms.MenuItem menuItem33;
		private System.Windows.Forms.MenuItem menuItem35;
		private System.Windows.Forms.MenuItem menuItem40;
		private System.Windows.Forms.MenuItem menuItem44;
		private System.Windows.Forms.MenuItem menuItem47;
		private System.Windows.Forms.MenuItem menuFileEN;
		private System.Windows.Forms.MenuItem menuOpenEN;
		private System.Windows.Forms.MenuItem menuCloseEN;
		private System.Windows.Forms.MenuItem menuPageSetUpEN;
		private System.Windows.Forms.MenuItem menuPrintEN;
		private System.Windows.Forms.MenuItem menuViewerEndEN;
		private System.Windows.Forms.MenuItem menuItem51;
		private System.Windows.Forms.MenuItem menuVersionEN;
		private System.Windows.Forms.MenuItem menuOptionScaleEN;
		private System.Windows.Forms.MenuItem menuScaleHeightEN;
		private System.Windows.Forms.MenuItem menuScaleWidthEN;
		private System.Windows.Forms.MenuItem menuScaleWholeEN;
		private System.Windows.Forms.MenuItem menuMainEN;
		private System.Windows.Forms.MenuItem menuScaleEN;
		private System.Windows.Forms.MenuItem menuPageEN;
		private System.Windows.Forms.MenuItem menuTreeViewEN;
		private System.Windows.Forms.MenuItem menuStatusBarEN;
		private System.Windows.Forms.MenuItem menuOptionEN;
		private System.Windows.Forms.MenuItem menuOptionBarEN;
		private System.Windows.Forms.MenuItem menuSelectEN;
		private System.Windows.Forms.MenuItem menuFirstEN;
		private System.Windows.Forms.MenuItem menuPrevEN;
		private System.Windows.Forms.MenuItem menuNextEN;
		private System.Windows.Forms.MenuItem menuLastEN;
		private System.Windows.Forms.MenuItem menuPrevTabEN;
		private System.Windows.Forms.MenuItem menuWindowHorzEN;
		private System.Windows.Forms.MenuItem menuWindowVertEN;
		private System.Windows.Forms.MenuItem menuWindowCascadeEN;
		private System.Windows.Forms.MenuItem menuWindowEN;
		private System.Windows.Forms.MenuItem menuAllCloseEN;
		private System.Windows.Forms.MenuItem menuSearchEN;
		private System.Windows.Forms.MenuItem menuFindPrevEN;
		private System.Windows.Forms.MenuItem menuFindNextEN;
		private System.Windows.Forms.MenuItem menuNextTabEN;
		/// <summary>
		/// English counterpart of contextMenu, built from the EN-suffixed context items.
		/// </summary>
		private System.Windows.Forms.ContextMenu contextMenuEN;
		private System.Windows.Forms.MenuItem contextMainEN;
		private System.Windows.Forms.MenuItem contextScaleEN;
		private System.Windows.Forms.MenuItem contextPageEN;
		private System.Windows.Forms.MenuItem menuItem13;
		private System.Windows.Forms.MenuItem contextTreeViewEN;
		private System.Windows.Forms.MenuItem contextStatusBarEN;
        private System.Windows.Forms.Panel tabPanel;
		private System.Windows.Forms.TabControl tabControl;
		/// <summary>
		/// A second string table, separate from the stringTable field used to choose the menu
		/// language.
		/// </summary>
		private StringTable statusMsg;
		private System.Windows.Forms.Button btnCounterclockwise;
		private System.Windows.Forms.Button btnClockwise;
        private System.Windows.Forms.Panel plAngle;
		private System.Windows.Forms.MenuItem menuItem14;
		private System.Windows.Forms.MenuItem menuSinglePage;
		private System.Windows.Forms.MenuItem menuTwoPages;
		private System.Windows.Forms.MenuItem menuClockwise;
		private System.Windows.Forms.MenuItem menuCounterclockwise;
        private System.Windows.Forms.MenuItem menuTurn180degrees;
		private System.Windows.Forms.MenuItem menuSinglePageEN;
		private System.Windows.Forms.MenuItem menuTwoPagesEN;
		private System.Windows.Forms.MenuItem menuClockwiseEN;
		private System.Windows.Forms.MenuItem menuCounterclockwiseEN;
		private System.Windows.Forms.MenuItem menuItem18;
		private System.Windows.Forms.MenuItem menuTurn180degreesEN;
		private System.Windows.Forms.MenuItem menuPageDisplay;
		private System.Windows.Forms.MenuItem menuRotateView;
		private System.Windows.Forms.MenuItem menuPageDisplayEN;
		private System.Windows.Forms.MenuItem menuRotateViewEN;
        private System.Windows.Forms.ImageList imageBtnList;
        private System.Windows.Forms.ImageList imageSmallBtnList;
        private PrintDialog printDialog1;
        private MenuItem menuItem1;
        private MenuItem menuProperty;
        private MenuItem menuItem9;
		#endregion

		#region Win32 API
		/// <summary>
		/// Releases the global memory handles that PrinterSettings.GetHdevmode and GetHdevnames
		/// hand to the caller. Those handles are not freed by .NET, so the constructor must free
		/// them itself.
		/// </summary>
		[DllImport("kernel32.dll", EntryPoint = "GlobalFree")]
		private static extern IntPtr GlobalFree(IntPtr hMem);
		#endregion
		
		#region private変数定義
		//背景色（帳票が表示されない箇所の色）
		private Color bitmapTransColor = Color.FromArgb(231,231,214);

		//描画レベル
		private EmDrawLevel drawLevel = EmDrawLevel.WIDTH;

		//Pixel<-->mm 変換クラス
		private UnitConv unitConv = new UnitConv();

		//文字列テーブル
		private StringTable stringTable = new StringTable();

		//設定ファイル
		private ConfigurationSettings configSet = new ConfigurationSettings(Application.StartupPath + "\\Alvovia.CnViewer.exe.config");

		//ステータスバーにヒントを出しているメニュー項目
		private object hintItem;
		#endregion

		#region 起動オプション
		/// <summary>
		/// Starts as an empty string, so the field is non-null even when no value has been
		/// assigned.
		/// </summary>
		private string option_sc = "";
		#endregion

		#region コンストラクタ
		/// <summary>
		/// Builds the form, applies the default printer to the print document, and flattens the
		/// toolbar buttons, in that order.
		/// </summary>
		public CnViewer()
		{
			// Must run first: printDocument, plTreeView and the button panels used by the
			// following steps are created here.
			InitializeComponent();

			// Gives the tree-view panel its own empty context menu, distinct from contextMenu and
			// contextMenuEN.
			plTreeView.ContextMenu = new ContextMenu();

			//既定のプリンタ設定を印刷ドキュメントに反映する
			IntPtr hDevMode = IntPtr.Zero;
			IntPtr hDevNames = IntPtr.Zero;
			try
			{
				// Any exception while reading or applying printer settings is swallowed. For
				// example, GetHdevmode throws when no printer is installed, and the form then
				// keeps the designer's printer settings.
				try
				{
					// Each Get call returns a newly allocated copy of the DEVMODE or DEVNAMES
					// data. The Set calls copy from that memory, so the handles can be freed once
					// the copying is done.
					hDevMode = printDocument.PrinterSettings.GetHdevmode();
					hDevNames = printDocument.PrinterSettings.GetHdevnames();
					// The same DEVMODE and DEVNAMES are applied to both DefaultPageSettings and
					// PrinterSettings, so page setup and printing start from one printer
					// configuration.
					printDocument.DefaultPageSettings.SetHdevmode(hDevMode);
					printDocument.DefaultPageSettings.PrinterSettings.SetHdevnames(hDevNames);
					printDocument.PrinterSettings.SetHdevmode(hDevMode);
					printDocument.PrinterSettings.SetHdevnames(hDevNames);
				}
				catch
				{
				}
			}
			finally
			{
				// Frees only what was obtained. If GetHdevmode succeeded but GetHdevnames threw,
				// hDevNames is still Zero and only hDevMode is released.
				if (hDevMode != IntPtr.Zero)
				{
					GlobalFree(hDevMode);
				}
				if (hDevNames != IntPtr.Zero)
				{
					GlobalFree(hDevNames);
				}
			}

			// Only plPage, plMain and plScale are flattened; plHelp and plAngle keep their
			// designer style.
			SetButtonStyleToFlat(plPage);
			SetButtonStyleToFlat(plMain);
			SetButtonStyleToFlat(plScale);
		}

		/// <summary>
		/// パネル内のボタンをフラットスタイルにする
		/// </summary>
		private void SetButtonStyleToFlat(Panel panel)
		{
			// Visits direct children of the panel only; buttons inside nested containers are not
			// restyled.
			foreach (Control control in panel.Controls)
			{
				// RadioButton derives from ButtonBase rather than Button, so it needs its own
				// branch to receive the same flat style and zero border.
				if (control is Button)
				{
					((Button)control).FlatStyle = FlatStyle.Flat;
					((Button)control).FlatAppearance.BorderSize = 0;
				}
				else if (control is RadioButton)
				{
					((RadioButton)control).FlatStyle = FlatStyle.Flat;
					((RadioButton)control).FlatAppearance.BorderSize = 0;
				}
			}
		}

		/// <summary>
		/// 使用されているリソースを解放する
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Managed components are released only when disposing is true, that is, when called
			// from Dispose rather than from a finalizer. base.Dispose always runs last.
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
				// searchDlg may never have been created, hence the null check before disposing it.
				if (searchDlg != null)
				{
					searchDlg.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		#endregion


        #region private プロパティ
        /// <summary>
        /// The tab that the viewer treats as active. Assigning it moves the tab control, the active
        /// MDI child and the page display together.
        /// </summary>
        private TabPage CurrentTab
        {
            get
            {
                return currentTab;
            }
            set
            {
                // The setter acts only when the tab asked for differs from the stored tab. Repeated
                // assignments of the same tab do not reselect windows or redo the layout.
                if (value != currentTab)
                {
                    currentTab = value;
                    // Drives the tab control from the stored value, so currentTab must already be
                    // updated at this point.
                    tabControl.SelectedTab = this.CurrentTab;
                    // The selected tab's index is used directly as an index into MdiChildren,
                    // which assumes the i-th tab belongs to the i-th child window. SelectedIndex
                    // is -1 when no tab is selected, and then no child is selected.
                    if (tabControl.SelectedIndex > -1 && this.MdiChildren.Length > -1)
                    {
                        // Activates the MDI child that matches the chosen tab, so keyboard focus
                        // follows the tab.
                        this.MdiChildren[tabControl.SelectedIndex].Select();
                    }
                    // Runs after the child is selected, so the page position and buttons reflect
                    // the new active child. The resize handler is then called directly to redo the
                    // layout for that child.
                    this.UpdatePageInfo();
                    this.CnViewer_Resize(this, new EventArgs());
                }
            }
        }
        #endregion

        #region internal プロパティ
        /// <summary>
        /// 拡大率機能切替メニュー
        /// </summary>
        internal MenuItem MenuOptionScale
        {
            // The language is checked on every read rather than cached, so callers always get the
            // item from the menu set that matches the current string table.
            get { return stringTable.IsJapanease() ? this.menuOptionScale : this.menuOptionScaleEN; }
        }
        /// <summary>
        /// 高さに合わせるメニュー
        /// </summary>
        internal MenuItem MenuScaleHeight
        {
            // Same pattern as MenuOptionScale: the unsuffixed item when IsJapanease() is true,
            // otherwise its EN twin.
            get { return stringTable.IsJapanease() ? this.menuScaleHeight : this.menuScaleHeightEN; }
        }
        /// <summary>
        /// 幅に合わせるメニュー
        /// </summary>
        internal MenuItem MenuScaleWidth
        {
            get { return stringTable.IsJapanease() ? this.menuScaleWidth : this.menuScaleWidthEN; }
        }
        /// <summary>
        /// 全体を表示メニュー
        /// </summary>
        internal MenuItem MenuScaleWhole
        {
            // Callers enable, disable or check this item through the property, and only the set
            // that is currently shown is affected.
            get { return stringTable.IsJapanease() ? this.menuScaleWhole : this.menuScaleWholeEN; }
        }
        /// <summary>
        /// 先頭ページ表示メニュー
        /// </summary>
        internal MenuItem MenuFirst
        {
            // Paired with BtnFirstEnabled below, which lets callers read the first-page button
            // state and the first-page menu item side by side.
            get { return stringTable.IsJapanease() ? this.menuFirst : this.menuFirstEN; }
        }
        /// <summary>
        /// 前ページ表示メニュー
        /// </summary>
        internal MenuItem MenuPrev
        {
            get { return stringTable.IsJapanease() ? this.menuPrev : this.menuPrevEN; }
        }
        /// <summary>
        /// 次ページ表示メニュー
        /// </summary>
        internal MenuItem MenuNext
        {
            // Returns menuNext or menuNextEN; the other set's item is left unchanged by whatever
            // the caller does with the result.
            get { return stringTable.IsJapanease() ? this.menuNext : this.menuNextEN; }
        }
        /// <summary>
        /// 最終ページ表示メニュー
        /// </summary>
        internal MenuItem MenuLast
        {
            get { return stringTable.IsJapanease() ? this.menuLast : this.menuLastEN; }
        }
        /// <summary>
        /// 先頭頁ボタンの有効状態の取得
        /// </summary>
        internal bool BtnFirstEnabled
        {
            // The first-page state is read from btnTop, which is the button behind this property.
            get { return btnTop.Enabled; }
        }
        /// <summary>
        /// 前頁ボタンの有効状態の取得
        /// </summary>
        internal bool BtnPrevEnabled
        {
            // Reads the button's current Enabled flag directly; nothing is stored separately, so
            // the value always matches what the button shows.
            get { return btnPrev.Enabled; }
        }
        /// <summary>
        /// 次頁ボタンの有効状態の取得
        /// </summary>
        internal bool BtnNextEnabled
        {
            get { return btnNext.Enabled; }
        }
        /// <summary>
        /// 最終頁ボタンの有効状態の取得
        /// </summary>
        internal bool BtnLastEnabled
        {
            // Like the other Btn…Enabled properties, this is read-only; the button's state can
            // only be changed through the button itself.
            get { return btnLast.Enabled; }
        }
        /// <summary>
        /// 右 90°メニュー
        /// </summary>
        internal MenuItem MenuClockwise
        {
            // Rotation items come in three forms, right 90, left 90 and 180 degrees, each resolved
            // to the active language set in the same way.
            get { return stringTable.IsJapanease() ? this.menuClockwise : this.menuClockwiseEN; }
        }
        /// <summary>
        /// 左 90°メニュー
        /// </summary>
        internal MenuItem MenuCounterclockwise
        {
            get { return stringTable.IsJapanease() ? this.menuCounterclockwise : this.menuCounterclockwiseEN; }
        }
        /// <summary>
        /// 180° 反転 メニュー
        /// </summary>
        internal MenuItem MenuTurn180degrees
        {
            // Resolves the 180-degree turn item, the third of the rotation items, like the other
            // two.
            get { return stringTable.IsJapanease() ? this.menuTurn180degrees : this.menuTurn180degreesEN; }
        }
        /// <summary>
        /// 単一ページ表示 メニュー
        /// </summary>
        internal MenuItem MenuSinglePage
        {
            // Single-page and two-page display items are resolved separately, so each can be
            // checked independently of the other.
            get { return stringTable.IsJapanease() ? this.menuSinglePage : this.menuSinglePageEN; }
        }
        /// <summary>
        /// ２ページ表示 メニュー
        /// </summary>
        internal MenuItem MenuTwoPages
        {
            get { return stringTable.IsJapanease() ? this.menuTwoPages : this.menuTwoPagesEN; }
        }
        /// <summary>
        /// 用紙表示メニュー
        /// </summary>
        internal MenuItem MenuPageDisplay
        {
            // Parent menu for page display. Both it and MenuRotateView resolve to the active
            // language's item at each read.
            get { return stringTable.IsJapanease() ? this.menuPageDisplay : this.menuPageDisplayEN; }
        }
        /// <summary>
        /// 角度表示メニュー
        /// </summary>
        internal MenuItem MenuRotateView
        {
            // Last of the language-dependent menu accessors; like the others, it returns a
            // different MenuItem instance when the string table's language changes.
            get { return stringTable.IsJapanease() ? this.menuRotateView : this.menuRotateViewEN; }
        }
        #endregion
	}
}
