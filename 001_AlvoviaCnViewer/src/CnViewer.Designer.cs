using System;
using System.Drawing;

using System.Collections.Generic;
using System.ComponentModel;
using System.IO;

using System.Windows.Forms;

using System.Resources;
using System.Drawing.Printing;

using Alvovia.CxCommon;

namespace Alvovia.CnViewer
{
    /// <summary>
    /// CnViewer の概要の説明です。
    /// </summary>
    public partial class CnViewer : System.Windows.Forms.Form
    {
		/// <summary>
		/// Builds Japanese and English menus on the same handlers; only the Japanese menu and
		/// context menu are attached here.
		/// </summary>
		private void InitializeComponent()
    	{
			this.components = new Container();
			ComponentResourceManager resources = new ComponentResourceManager(typeof(CnViewer));
			this.tabPage1 = new TabPage();
			this.tabPage2 = new TabPage();
			this.mainMenu = new MainMenu(this.components);
			this.menuFile = new MenuItem();
			this.menuOpen = new MenuItem();
			this.menuClose = new MenuItem();
			this.menuItem1 = new MenuItem();
			this.menuProperty = new MenuItem();
			this.menuItem9 = new MenuItem();
			this.menuPageSetUp = new MenuItem();
			this.menuPrint = new MenuItem();
			this.menuItem2 = new MenuItem();
			this.menuViewerEnd = new MenuItem();
			this.menuEditing = new MenuItem();
			this.menuSearch = new MenuItem();
			this.menuFindPrev = new MenuItem();
			this.menuFindNext = new MenuItem();
			this.menuView = new MenuItem();
			this.menuOptionScale = new MenuItem();
			this.menuScaleHeight = new MenuItem();
			this.menuScaleWidth = new MenuItem();
			this.menuScaleWhole = new MenuItem();
			this.menuItem4 = new MenuItem();
			this.menuOptionBar = new MenuItem();
			this.menuMain = new MenuItem();
			this.menuScale = new MenuItem();
			this.menuPage = new MenuItem();
			this.menuTreeView = new MenuItem();
			this.menuStatusBar = new MenuItem();
			this.menuItem14 = new MenuItem();
			this.menuPageDisplay = new MenuItem();
			this.menuSinglePage = new MenuItem();
			this.menuTwoPages = new MenuItem();
			this.menuRotateView = new MenuItem();
			this.menuClockwise = new MenuItem();
			this.menuCounterclockwise = new MenuItem();
			this.menuTurn180degrees = new MenuItem();
			this.menuMove = new MenuItem();
			this.menuSelect = new MenuItem();
			this.menuItem5 = new MenuItem();
			this.menuFirst = new MenuItem();
			this.menuPrev = new MenuItem();
			this.menuNext = new MenuItem();
			this.menuLast = new MenuItem();
			this.menuTool = new MenuItem();
			this.menuOption = new MenuItem();
			this.menuWindow = new MenuItem();
			this.menuAllClose = new MenuItem();
			this.menuItem7 = new MenuItem();
			this.menuPrevTab = new MenuItem();
			this.menuNextTab = new MenuItem();
			this.menuItem3 = new MenuItem();
			this.menuWindowCascade = new MenuItem();
			this.menuWindowHorz = new MenuItem();
			this.menuWindowVert = new MenuItem();
			this.menuItem8 = new MenuItem();
			this.menuVersion = new MenuItem();
			this.plPage = new Panel();
			this.txtPostion = new TextBox();
			this.btnLast = new Button();
			this.imageBtnList = new ImageList(this.components);
			this.btnNext = new Button();
			this.btnPrev = new Button();
			this.btnTop = new Button();
			this.plScale = new Panel();
			this.btScaleHeight = new RadioButton();
			this.btScaleWidth = new RadioButton();
			this.btScaleWhole = new RadioButton();
			this.cmbScale = new ComboBox();
			this.imageList = new ImageList(this.components);
			this.contextMenu = new ContextMenu();
			this.contextMain = new MenuItem();
			this.contextScale = new MenuItem();
			this.contextPage = new MenuItem();
			this.menuItem11 = new MenuItem();
			this.contextTreeView = new MenuItem();
			this.contextStatusBar = new MenuItem();
			this.plHelp = new Panel();
			this.btnVersion = new Button();
			this.printDocument = new PrintDocument();
			this.toolTip = new ToolTip(this.components);
			this.btnPageSetUp = new Button();
			this.btnSearch = new Button();
			this.btnPrint = new Button();
			this.btnClose = new Button();
			this.btnOpen = new Button();
			this.btnCounterclockwise = new Button();
			this.btnClockwise = new Button();
			this.statusBar = new StatusBar();
			this.statusMessage = new StatusBarPanel();
			this.statusPaperSize = new StatusBarPanel();
			this.statusPosition = new StatusBarPanel();
			this.plMain = new Panel();
			this.plTreeView = new Panel();
			this.treeView = new TreeView();
			this.mainMenuEN = new MainMenu(this.components);
			this.menuFileEN = new MenuItem();
			this.menuOpenEN = new MenuItem();
			this.menuCloseEN = new MenuItem();
			this.menuItem12 = new MenuItem();
			this.menuPageSetUpEN = new MenuItem();
			this.menuPrintEN = new MenuItem();
			this.menuItem15 = new MenuItem();
			this.menuViewerEndEN = new MenuItem();
			this.menuItem17 = new MenuItem();
			this.menuSearchEN = new MenuItem();
			this.menuFindPrevEN = new MenuItem();
			this.menuFindNextEN = new MenuItem();
			this.menuItem21 = new MenuItem();
			this.menuOptionScaleEN = new MenuItem();
			this.menuScaleHeightEN = new MenuItem();
			this.menuScaleWidthEN = new MenuItem();
			this.menuScaleWholeEN = new MenuItem();
			this.menuItem26 = new MenuItem();
			this.menuOptionBarEN = new MenuItem();
			this.menuMainEN = new MenuItem();
			this.menuScaleEN = new MenuItem();
			this.menuPageEN = new MenuItem();
			this.menuTreeViewEN = new MenuItem();
			this.menuStatusBarEN = new MenuItem();
			this.menuItem18 = new MenuItem();
			this.menuPageDisplayEN = new MenuItem();
			this.menuSinglePageEN = new MenuItem();
			this.menuTwoPagesEN = new MenuItem();
			this.menuRotateViewEN = new MenuItem();
			this.menuClockwiseEN = new MenuItem();
			this.menuCounterclockwiseEN = new MenuItem();
			this.menuTurn180degreesEN = new MenuItem();
			this.menuItem33 = new MenuItem();
			this.menuSelectEN = new MenuItem();
			this.menuItem35 = new MenuItem();
			this.menuFirstEN = new MenuItem();
			this.menuPrevEN = new MenuItem();
			this.menuNextEN = new MenuItem();
			this.menuLastEN = new MenuItem();
			this.menuItem40 = new MenuItem();
			this.menuOptionEN = new MenuItem();
			this.menuWindowEN = new MenuItem();
			this.menuAllCloseEN = new MenuItem();
			this.menuItem44 = new MenuItem();
			this.menuPrevTabEN = new MenuItem();
			this.menuNextTabEN = new MenuItem();
			this.menuItem47 = new MenuItem();
			this.menuWindowCascadeEN = new MenuItem();
			this.menuWindowHorzEN = new MenuItem();
			this.menuWindowVertEN = new MenuItem();
			this.menuItem51 = new MenuItem();
			this.menuVersionEN = new MenuItem();
			this.contextMenuEN = new ContextMenu();
			this.contextMainEN = new MenuItem();
			this.contextScaleEN = new MenuItem();
			this.contextPageEN = new MenuItem();
			this.menuItem13 = new MenuItem();
			this.contextTreeViewEN = new MenuItem();
			this.contextStatusBarEN = new MenuItem();
			this.tabPanel = new Panel();
			this.tabControl = new TabControl();
			this.plAngle = new Panel();
			this.imageSmallBtnList = new ImageList(this.components);
			this.printDialog1 = new PrintDialog();
			this.plPage.SuspendLayout();
			this.plScale.SuspendLayout();
			this.plHelp.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.statusMessage)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.statusPaperSize)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.statusPosition)).BeginInit();
			this.plMain.SuspendLayout();
			this.plTreeView.SuspendLayout();
			this.tabPanel.SuspendLayout();
			this.plAngle.SuspendLayout();
			this.SuspendLayout();
			// 
			// tabPage1
			// 
			this.tabPage1.Location = new System.Drawing.Point(0, 0);
			this.tabPage1.Name = "tabPage1";
			this.tabPage1.Size = new System.Drawing.Size(200, 100);
			this.tabPage1.TabIndex = 0;
			// 
			// tabPage2
			// 
			this.tabPage2.Location = new System.Drawing.Point(0, 0);
			this.tabPage2.Name = "tabPage2";
			this.tabPage2.Size = new System.Drawing.Size(200, 100);
			this.tabPage2.TabIndex = 0;
			// 
			// mainMenu
			// 
			this.mainMenu.MenuItems.AddRange(new MenuItem[] {
            this.menuFile,
            this.menuEditing,
            this.menuView,
            this.menuMove,
            this.menuTool,
            this.menuWindow,
            this.menuItem8});
			// 
			// menuFile
			// 
			this.menuFile.Index = 0;
			this.menuFile.MenuItems.AddRange(new MenuItem[] {
            this.menuOpen,
            this.menuClose,
            this.menuItem1,
            this.menuProperty,
            this.menuItem9,
            this.menuPageSetUp,
            this.menuPrint,
            this.menuItem2,
            this.menuViewerEnd});
			this.menuFile.Text = "ファイル(&F)";
			// 
			// menuOpen
			// 
			this.menuOpen.Index = 0;
			this.menuOpen.OwnerDraw = true;
			this.menuOpen.Shortcut = Shortcut.CtrlO;
			this.menuOpen.Text = "開く（&O)";
			this.menuOpen.Select += new System.EventHandler(this.menu_Select);
			this.menuOpen.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOpen.Click += new System.EventHandler(this.btnOpen_Click);
			this.menuOpen.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuClose
			// 
			this.menuClose.Index = 1;
			this.menuClose.OwnerDraw = true;
			this.menuClose.Text = "閉じる(&C)";
			this.menuClose.Select += new System.EventHandler(this.menu_Select);
			this.menuClose.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuClose.Click += new System.EventHandler(this.btnClose_Click);
			this.menuClose.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 2;
			this.menuItem1.Text = "-";
			// 
			// menuProperty
			// 
			this.menuProperty.Index = 3;
			this.menuProperty.Text = "プロパティ";
			this.menuProperty.Click += new System.EventHandler(this.menuProperty_Click);
			// 
			// menuItem9
			// 
			this.menuItem9.Index = 4;
			this.menuItem9.Text = "-";
			// 
			// menuPageSetUp
			// 
			this.menuPageSetUp.Index = 5;
			this.menuPageSetUp.OwnerDraw = true;
			this.menuPageSetUp.Text = "ページ設定(&T)";
			this.menuPageSetUp.Select += new System.EventHandler(this.menu_Select);
			this.menuPageSetUp.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPageSetUp.Click += new System.EventHandler(this.btnPageSetUp_Click);
			this.menuPageSetUp.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPrint
			// 
			this.menuPrint.Index = 6;
			this.menuPrint.OwnerDraw = true;
			this.menuPrint.Shortcut = Shortcut.CtrlP;
			this.menuPrint.Text = "印刷(&P)";
			this.menuPrint.Select += new System.EventHandler(this.menu_Select);
			this.menuPrint.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrint.Click += new System.EventHandler(this.btnPrint_Click);
			this.menuPrint.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 7;
			this.menuItem2.Text = "-";
			// 
			// menuViewerEnd
			// 
			this.menuViewerEnd.Index = 8;
			this.menuViewerEnd.OwnerDraw = true;
			this.menuViewerEnd.Text = "Viewerの終了(&X)";
			this.menuViewerEnd.Select += new System.EventHandler(this.menu_Select);
			this.menuViewerEnd.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuViewerEnd.Click += new System.EventHandler(this.menuViewerEnd_Click);
			this.menuViewerEnd.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuEditing
			// 
			this.menuEditing.Index = 1;
			this.menuEditing.MenuItems.AddRange(new MenuItem[] {
            this.menuSearch,
            this.menuFindPrev,
            this.menuFindNext});
			this.menuEditing.Text = "編集(&E)";
			// 
			// menuSearch
			// 
			this.menuSearch.Index = 0;
			this.menuSearch.OwnerDraw = true;
			this.menuSearch.Shortcut = Shortcut.CtrlF;
			this.menuSearch.Text = "検索(&F)";
			this.menuSearch.Select += new System.EventHandler(this.menu_Select);
			this.menuSearch.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuSearch.Click += new System.EventHandler(this.btnFind_Click);
			this.menuSearch.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuFindPrev
			// 
			this.menuFindPrev.Index = 1;
			this.menuFindPrev.OwnerDraw = true;
			this.menuFindPrev.Shortcut = Shortcut.F2;
			this.menuFindPrev.Text = "前へ(&P)";
			this.menuFindPrev.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFindPrev.Click += new System.EventHandler(this.menuFindPrev_Click);
			this.menuFindPrev.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuFindNext
			// 
			this.menuFindNext.Index = 2;
			this.menuFindNext.OwnerDraw = true;
			this.menuFindNext.Shortcut = Shortcut.F3;
			this.menuFindNext.Text = "次へ(&N)";
			this.menuFindNext.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFindNext.Click += new System.EventHandler(this.menuFindNext_Click);
			this.menuFindNext.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuView
			// 
			this.menuView.Index = 2;
			this.menuView.MenuItems.AddRange(new MenuItem[] {
            this.menuOptionScale,
            this.menuScaleHeight,
            this.menuScaleWidth,
            this.menuScaleWhole,
            this.menuItem4,
            this.menuOptionBar,
            this.menuTreeView,
            this.menuStatusBar,
            this.menuItem14,
            this.menuPageDisplay,
            this.menuRotateView});
			this.menuView.Text = "表示(&V)";
			// 
			// menuOptionScale
			// 
			this.menuOptionScale.Index = 0;
			this.menuOptionScale.OwnerDraw = true;
			this.menuOptionScale.Shortcut = Shortcut.CtrlM;
			this.menuOptionScale.Text = "任意倍率（&O）";
			this.menuOptionScale.Select += new System.EventHandler(this.menu_Select);
			this.menuOptionScale.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOptionScale.Click += new System.EventHandler(this.menuOptionScale_Click);
			this.menuOptionScale.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleHeight
			// 
			this.menuScaleHeight.Index = 1;
			this.menuScaleHeight.OwnerDraw = true;
			this.menuScaleHeight.Text = "画面(縦)に合わせる(&V)";
			this.menuScaleHeight.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleHeight.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleHeight.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleHeight.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleWidth
			// 
			this.menuScaleWidth.Index = 2;
			this.menuScaleWidth.OwnerDraw = true;
			this.menuScaleWidth.Text = "画面（横）に合わせる(&H)";
			this.menuScaleWidth.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleWidth.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleWidth.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleWidth.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleWhole
			// 
			this.menuScaleWhole.Index = 3;
			this.menuScaleWhole.OwnerDraw = true;
			this.menuScaleWhole.Text = "画面サイズに合わせる(&D)";
			this.menuScaleWhole.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleWhole.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleWhole.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleWhole.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 4;
			this.menuItem4.Text = "-";
			// 
			// menuOptionBar
			// 
			this.menuOptionBar.Index = 5;
			this.menuOptionBar.MenuItems.AddRange(new MenuItem[] {
            this.menuMain,
            this.menuScale,
            this.menuPage});
			this.menuOptionBar.OwnerDraw = true;
			this.menuOptionBar.Text = "ツールバー(&B)";
			this.menuOptionBar.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOptionBar.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuMain
			// 
			this.menuMain.Checked = true;
			this.menuMain.Index = 0;
			this.menuMain.OwnerDraw = true;
			this.menuMain.Text = "メイン(&M)";
			this.menuMain.Select += new System.EventHandler(this.menu_Select);
			this.menuMain.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuMain.Click += new System.EventHandler(this.menuView_Click);
			this.menuMain.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScale
			// 
			this.menuScale.Checked = true;
			this.menuScale.Index = 1;
			this.menuScale.OwnerDraw = true;
			this.menuScale.Text = "スケール(&S)";
			this.menuScale.Select += new System.EventHandler(this.menu_Select);
			this.menuScale.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScale.Click += new System.EventHandler(this.menuView_Click);
			this.menuScale.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPage
			// 
			this.menuPage.Checked = true;
			this.menuPage.Index = 2;
			this.menuPage.OwnerDraw = true;
			this.menuPage.Text = "ページ(&P)";
			this.menuPage.Select += new System.EventHandler(this.menu_Select);
			this.menuPage.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPage.Click += new System.EventHandler(this.menuView_Click);
			this.menuPage.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuTreeView
			// 
			this.menuTreeView.Checked = true;
			this.menuTreeView.Index = 6;
			this.menuTreeView.OwnerDraw = true;
			this.menuTreeView.Text = "ツリービュー(&V)";
			this.menuTreeView.Select += new System.EventHandler(this.menu_Select);
			this.menuTreeView.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuTreeView.Click += new System.EventHandler(this.menuView_Click);
			this.menuTreeView.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuStatusBar
			// 
			this.menuStatusBar.Checked = true;
			this.menuStatusBar.Index = 7;
			this.menuStatusBar.OwnerDraw = true;
			this.menuStatusBar.Text = "ステータスバー(&S)";
			this.menuStatusBar.Select += new System.EventHandler(this.menu_Select);
			this.menuStatusBar.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuStatusBar.Click += new System.EventHandler(this.menuView_Click);
			this.menuStatusBar.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem14
			// 
			this.menuItem14.Index = 8;
			this.menuItem14.Text = "-";
			// 
			// menuPageDisplay
			// 
			this.menuPageDisplay.Index = 9;
			this.menuPageDisplay.MenuItems.AddRange(new MenuItem[] {
            this.menuSinglePage,
            this.menuTwoPages});
			this.menuPageDisplay.Text = "ページレイアウト";
			// 
			// menuSinglePage
			// 
			this.menuSinglePage.Index = 0;
			this.menuSinglePage.Text = "単一ページ(&S)";
			this.menuSinglePage.Select += new System.EventHandler(this.menu_Select);
			this.menuSinglePage.Click += new System.EventHandler(this.menuSpread_Click);
			// 
			// menuTwoPages
			// 
			this.menuTwoPages.Index = 1;
			this.menuTwoPages.Text = "見開きページ(T)";
			this.menuTwoPages.Select += new System.EventHandler(this.menu_Select);
			this.menuTwoPages.Click += new System.EventHandler(this.menuSpread_Click);
			// 
			// menuRotateView
			// 
			this.menuRotateView.Index = 10;
			this.menuRotateView.MenuItems.AddRange(new MenuItem[] {
            this.menuClockwise,
            this.menuCounterclockwise,
            this.menuTurn180degrees});
			this.menuRotateView.Text = "表示の回転";
			// 
			// menuClockwise
			// 
			this.menuClockwise.Index = 0;
			this.menuClockwise.Text = "右90°回転(&R)";
			this.menuClockwise.Select += new System.EventHandler(this.menu_Select);
			this.menuClockwise.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuCounterclockwise
			// 
			this.menuCounterclockwise.Index = 1;
			this.menuCounterclockwise.Text = "左90°回転(&L)";
			this.menuCounterclockwise.Select += new System.EventHandler(this.menu_Select);
			this.menuCounterclockwise.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuTurn180degrees
			// 
			this.menuTurn180degrees.Index = 2;
			this.menuTurn180degrees.Text = "180°回転(&T)";
			this.menuTurn180degrees.Select += new System.EventHandler(this.menu_Select);
			this.menuTurn180degrees.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuMove
			// 
			this.menuMove.Index = 3;
			this.menuMove.MenuItems.AddRange(new MenuItem[] {
            this.menuSelect,
            this.menuItem5,
            this.menuFirst,
            this.menuPrev,
            this.menuNext,
            this.menuLast});
			this.menuMove.Text = "移動(&O)";
			// 
			// menuSelect
			// 
			this.menuSelect.Index = 0;
			this.menuSelect.OwnerDraw = true;
			this.menuSelect.Shortcut = Shortcut.CtrlJ;
			this.menuSelect.Text = "指定ページ(&P)";
			this.menuSelect.Select += new System.EventHandler(this.menu_Select);
			this.menuSelect.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuSelect.Click += new System.EventHandler(this.btnPage_Click);
			this.menuSelect.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem5
			// 
			this.menuItem5.Index = 1;
			this.menuItem5.Text = "-";
			// 
			// menuFirst
			// 
			this.menuFirst.Index = 2;
			this.menuFirst.OwnerDraw = true;
			this.menuFirst.Text = "先頭ページ(&F)";
			this.menuFirst.Select += new System.EventHandler(this.menu_Select);
			this.menuFirst.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFirst.Click += new System.EventHandler(this.btnPage_Click);
			this.menuFirst.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPrev
			// 
			this.menuPrev.Index = 3;
			this.menuPrev.OwnerDraw = true;
			this.menuPrev.Text = "前ページ(&R)";
			this.menuPrev.Select += new System.EventHandler(this.menu_Select);
			this.menuPrev.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrev.Click += new System.EventHandler(this.btnPage_Click);
			this.menuPrev.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuNext
			// 
			this.menuNext.Index = 4;
			this.menuNext.OwnerDraw = true;
			this.menuNext.Text = "次ページ(&N)";
			this.menuNext.Select += new System.EventHandler(this.menu_Select);
			this.menuNext.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuNext.Click += new System.EventHandler(this.btnPage_Click);
			this.menuNext.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuLast
			// 
			this.menuLast.Index = 5;
			this.menuLast.OwnerDraw = true;
			this.menuLast.Text = "最終ページ(&L)";
			this.menuLast.Select += new System.EventHandler(this.menu_Select);
			this.menuLast.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuLast.Click += new System.EventHandler(this.btnPage_Click);
			this.menuLast.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuTool
			// 
			this.menuTool.Index = 4;
			this.menuTool.MenuItems.AddRange(new MenuItem[] {
            this.menuOption});
			this.menuTool.Text = "ツール(&T)";
			// 
			// menuOption
			// 
			this.menuOption.Index = 0;
			this.menuOption.OwnerDraw = true;
			this.menuOption.Text = "環境設定(&C)";
			this.menuOption.Select += new System.EventHandler(this.menu_Select);
			this.menuOption.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOption.Click += new System.EventHandler(this.menuOption_Click);
			this.menuOption.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindow
			// 
			this.menuWindow.Index = 5;
			this.menuWindow.MenuItems.AddRange(new MenuItem[] {
            this.menuAllClose,
            this.menuItem7,
            this.menuPrevTab,
            this.menuNextTab,
            this.menuItem3,
            this.menuWindowCascade,
            this.menuWindowHorz,
            this.menuWindowVert});
			this.menuWindow.Text = "ウィンドウ(&W)";
			// 
			// menuAllClose
			// 
			this.menuAllClose.Index = 0;
			this.menuAllClose.OwnerDraw = true;
			this.menuAllClose.Text = "すべて閉じる(&O)";
			this.menuAllClose.Select += new System.EventHandler(this.menu_Select);
			this.menuAllClose.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuAllClose.Click += new System.EventHandler(this.menuAllClose_Click);
			this.menuAllClose.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem7
			// 
			this.menuItem7.Index = 1;
			this.menuItem7.Text = "-";
			// 
			// menuPrevTab
			// 
			this.menuPrevTab.Index = 2;
			this.menuPrevTab.OwnerDraw = true;
			this.menuPrevTab.Shortcut = Shortcut.CtrlF5;
			this.menuPrevTab.Text = "前へ(&X)";
			this.menuPrevTab.Select += new System.EventHandler(this.menu_Select);
			this.menuPrevTab.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrevTab.Click += new System.EventHandler(this.tabPageMove_Click);
			this.menuPrevTab.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuNextTab
			// 
			this.menuNextTab.Index = 3;
			this.menuNextTab.OwnerDraw = true;
			this.menuNextTab.Shortcut = Shortcut.CtrlF6;
			this.menuNextTab.Text = "次へ(&V)";
			this.menuNextTab.Select += new System.EventHandler(this.menu_Select);
			this.menuNextTab.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuNextTab.Click += new System.EventHandler(this.tabPageMove_Click);
			this.menuNextTab.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 4;
			this.menuItem3.Text = "-";
			// 
			// menuWindowCascade
			// 
			this.menuWindowCascade.Index = 5;
			this.menuWindowCascade.OwnerDraw = true;
			this.menuWindowCascade.Text = "重ねて表示(&C)";
			this.menuWindowCascade.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowCascade.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowCascade.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowCascade.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindowHorz
			// 
			this.menuWindowHorz.Index = 6;
			this.menuWindowHorz.OwnerDraw = true;
			this.menuWindowHorz.Text = "上下に並べて表示(&H)";
			this.menuWindowHorz.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowHorz.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowHorz.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowHorz.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindowVert
			// 
			this.menuWindowVert.Index = 7;
			this.menuWindowVert.OwnerDraw = true;
			this.menuWindowVert.Text = "左右に並べて表示(&T)";
			this.menuWindowVert.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowVert.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowVert.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowVert.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem8
			// 
			this.menuItem8.Index = 6;
			this.menuItem8.MenuItems.AddRange(new MenuItem[] {
            this.menuVersion});
			this.menuItem8.Text = "ヘルプ(&H)";
			// 
			// menuVersion
			// 
			this.menuVersion.Index = 0;
			this.menuVersion.OwnerDraw = true;
			this.menuVersion.Text = "バージョン情報(&A)";
			this.menuVersion.Select += new System.EventHandler(this.menu_Select);
			this.menuVersion.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuVersion.Click += new System.EventHandler(this.btnVersion_Click);
			this.menuVersion.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// plPage
			// 
			this.plPage.Controls.AddRange(new Control[] {
            this.txtPostion,
            this.btnLast,
            this.btnNext,
            this.btnPrev,
            this.btnTop});
			this.plPage.Location = new System.Drawing.Point(216, 72);
			this.plPage.Margin = new Padding(0);
			this.plPage.Name = "plPage";
			this.plPage.Size = new System.Drawing.Size(257, 33);
			this.plPage.TabIndex = 10;
			// 
			// txtPostion
			// 
			this.txtPostion.Font = new System.Drawing.Font("MS UI Gothic", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
			this.txtPostion.ImeMode = ImeMode.Off;
			this.txtPostion.Location = new System.Drawing.Point(65, 5);
			this.txtPostion.Margin = new Padding(0);
			this.txtPostion.Name = "txtPostion";
			this.txtPostion.Size = new System.Drawing.Size(125, 22);
			this.txtPostion.TabIndex = 21;
			this.txtPostion.Text = "0/0";
			this.txtPostion.TextAlign = HorizontalAlignment.Center;
			this.toolTip.SetToolTip(this.txtPostion, "指定ページ");
			this.txtPostion.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.txtPostion.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtPostion_KeyDown);
			this.txtPostion.Leave += new System.EventHandler(this.txtPostion_Leave);
			this.txtPostion.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnLast
			// 
			this.btnLast.ImageIndex = 8;
			this.btnLast.ImageList = this.imageBtnList;
			this.btnLast.Location = new System.Drawing.Point(224, 0);
			this.btnLast.Margin = new Padding(0);
			this.btnLast.Name = "btnLast";
			this.btnLast.Size = new System.Drawing.Size(32, 32);
			this.btnLast.TabIndex = 20;
			this.toolTip.SetToolTip(this.btnLast, "最終ページ");
			this.btnLast.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnLast.Click += new System.EventHandler(this.btnPage_Click);
			this.btnLast.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// imageBtnList
			// 
			this.imageBtnList.ImageStream = ((ImageListStreamer)(resources.GetObject("imageBtnList.ImageStream")));
			this.imageBtnList.TransparentColor = Color.White;
			this.imageBtnList.Images.SetKeyName(0, "Open file.bmp");
			this.imageBtnList.Images.SetKeyName(1, "Delete.bmp");
			this.imageBtnList.Images.SetKeyName(2, "Print.bmp");
			this.imageBtnList.Images.SetKeyName(3, "Book.bmp");
			this.imageBtnList.Images.SetKeyName(4, "Search.bmp");
			this.imageBtnList.Images.SetKeyName(5, "First.bmp");
			this.imageBtnList.Images.SetKeyName(6, "Back.bmp");
			this.imageBtnList.Images.SetKeyName(7, "Forward.bmp");
			this.imageBtnList.Images.SetKeyName(8, "Last.bmp");
			this.imageBtnList.Images.SetKeyName(9, "ScaleHeight.bmp");
			this.imageBtnList.Images.SetKeyName(10, "ScaleWhole.bmp");
			this.imageBtnList.Images.SetKeyName(11, "ScaleWidth.bmp");
			// 
			// btnNext
			// 
			this.btnNext.ImageIndex = 7;
			this.btnNext.ImageList = this.imageBtnList;
			this.btnNext.Location = new System.Drawing.Point(192, 0);
			this.btnNext.Margin = new Padding(0);
			this.btnNext.Name = "btnNext";
			this.btnNext.Size = new System.Drawing.Size(32, 32);
			this.btnNext.TabIndex = 19;
			this.toolTip.SetToolTip(this.btnNext, "次ページ");
			this.btnNext.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnNext.Click += new System.EventHandler(this.btnPage_Click);
			this.btnNext.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnPrev
			// 
			this.btnPrev.ImageIndex = 6;
			this.btnPrev.ImageList = this.imageBtnList;
			this.btnPrev.Location = new System.Drawing.Point(32, 0);
			this.btnPrev.Margin = new Padding(0);
			this.btnPrev.Name = "btnPrev";
			this.btnPrev.Size = new System.Drawing.Size(32, 32);
			this.btnPrev.TabIndex = 18;
			this.toolTip.SetToolTip(this.btnPrev, "前ページ");
			this.btnPrev.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnPrev.Click += new System.EventHandler(this.btnPage_Click);
			this.btnPrev.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnTop
			// 
			this.btnTop.ImageIndex = 5;
			this.btnTop.ImageList = this.imageBtnList;
			this.btnTop.Location = new System.Drawing.Point(0, 0);
			this.btnTop.Margin = new Padding(0);
			this.btnTop.Name = "btnTop";
			this.btnTop.Size = new System.Drawing.Size(32, 32);
			this.btnTop.TabIndex = 17;
			this.toolTip.SetToolTip(this.btnTop, "先頭ページ");
			this.btnTop.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnTop.Click += new System.EventHandler(this.btnPage_Click);
			this.btnTop.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// plScale
			// 
			this.plScale.Controls.AddRange(new Control[] {
            this.btScaleHeight,
            this.btScaleWidth,
            this.btScaleWhole,
            this.cmbScale});
			this.plScale.Location = new System.Drawing.Point(488, 33);
			this.plScale.Margin = new Padding(0);
			this.plScale.Name = "plScale";
			this.plScale.Size = new System.Drawing.Size(165, 33);
			this.plScale.TabIndex = 9;
			// 
			// btScaleHeight
			// 
			this.btScaleHeight.Appearance = Appearance.Button;
			this.btScaleHeight.CheckAlign = ContentAlignment.MiddleCenter;
			this.btScaleHeight.ImageIndex = 9;
			this.btScaleHeight.ImageList = this.imageBtnList;
			this.btScaleHeight.Location = new System.Drawing.Point(68, 0);
			this.btScaleHeight.Margin = new Padding(0);
			this.btScaleHeight.Name = "btScaleHeight";
			this.btScaleHeight.Size = new System.Drawing.Size(32, 32);
			this.btScaleHeight.TabIndex = 13;
			this.toolTip.SetToolTip(this.btScaleHeight, "縦に合わせる");
			this.btScaleHeight.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btScaleHeight.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			this.btScaleHeight.Click += new System.EventHandler(this.btScale_CheckedChanged);
			// 
			// btScaleWidth
			// 
			this.btScaleWidth.Appearance = Appearance.Button;
			this.btScaleWidth.CheckAlign = ContentAlignment.MiddleCenter;
			this.btScaleWidth.ImageIndex = 11;
			this.btScaleWidth.ImageList = this.imageBtnList;
			this.btScaleWidth.Location = new System.Drawing.Point(100, 0);
			this.btScaleWidth.Margin = new Padding(0);
			this.btScaleWidth.Name = "btScaleWidth";
			this.btScaleWidth.Size = new System.Drawing.Size(32, 32);
			this.btScaleWidth.TabIndex = 12;
			this.toolTip.SetToolTip(this.btScaleWidth, "横に合わせる");
			this.btScaleWidth.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btScaleWidth.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			this.btScaleWidth.Click += new System.EventHandler(this.btScale_CheckedChanged);
			// 
			// btScaleWhole
			// 
			this.btScaleWhole.Appearance = Appearance.Button;
			this.btScaleWhole.CheckAlign = ContentAlignment.MiddleCenter;
			this.btScaleWhole.ImageIndex = 10;
			this.btScaleWhole.ImageList = this.imageBtnList;
			this.btScaleWhole.Location = new System.Drawing.Point(132, 0);
			this.btScaleWhole.Margin = new Padding(0);
			this.btScaleWhole.Name = "btScaleWhole";
			this.btScaleWhole.Size = new System.Drawing.Size(32, 32);
			this.btScaleWhole.TabIndex = 11;
			this.toolTip.SetToolTip(this.btScaleWhole, "画面サイズに合わせる");
			this.btScaleWhole.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btScaleWhole.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			this.btScaleWhole.Click += new System.EventHandler(this.btScale_CheckedChanged);
			// 
			// cmbScale
			// 
			this.cmbScale.Font = new System.Drawing.Font("MS UI Gothic", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
			this.cmbScale.ImeMode = ImeMode.Off;
			this.cmbScale.ItemHeight = 15;
			this.cmbScale.Items.AddRange(new object[] {
            "25%",
            "50%",
            "75%",
            "100%",
            "125%",
            "150%",
            "175%",
            "200%",
            "400%"});
			this.cmbScale.Location = new System.Drawing.Point(0, 5);
			this.cmbScale.Margin = new Padding(0);
			this.cmbScale.MaxLength = 3;
			this.cmbScale.Name = "cmbScale";
			this.cmbScale.Size = new System.Drawing.Size(66, 23);
			this.cmbScale.TabIndex = 10;
			this.toolTip.SetToolTip(this.cmbScale, "拡大縮小率");
			this.cmbScale.MouseHover += new System.EventHandler(this.btn_MouseEnter);
			this.cmbScale.SelectionChangeCommitted += new System.EventHandler(this.cmbScale_SelectionChangeCommitted);
			this.cmbScale.SelectedIndexChanged += new System.EventHandler(this.cmbScale_SelectedIndexChanged);
			this.cmbScale.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			this.cmbScale.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.cmbScale.KeyDown += new System.Windows.Forms.KeyEventHandler(this.cmbScale_KeyDown);
			this.cmbScale.DropDown += new System.EventHandler(this.btn_MouseLeave);
			// 
			// imageList
			// 
			this.imageList.ImageStream = ((ImageListStreamer)(resources.GetObject("imageList.ImageStream")));
			this.imageList.TransparentColor = Color.Transparent;
			this.imageList.Images.SetKeyName(0, "Folder.bmp");
			this.imageList.Images.SetKeyName(1, "Folder (open).bmp");
			this.imageList.Images.SetKeyName(2, "PageGrey.bmp");
			this.imageList.Images.SetKeyName(3, "PageBlue.bmp");
			this.imageList.Images.SetKeyName(4, "PageBlueSmall.bmp");
			this.imageList.Images.SetKeyName(5, "OpenfileSmall.bmp");
			this.imageList.Images.SetKeyName(6, "CloseSmall.bmp");
			this.imageList.Images.SetKeyName(7, "PrintSmall.bmp");
			this.imageList.Images.SetKeyName(8, "PageSetupSmall.bmp");
			this.imageList.Images.SetKeyName(9, "FindSmall.bmp");
			this.imageList.Images.SetKeyName(10, "FindPrevSmall.bmp");
			this.imageList.Images.SetKeyName(11, "FindNextSmall.bmp");
			this.imageList.Images.SetKeyName(12, "DocSmall.bmp");
			this.imageList.Images.SetKeyName(13, "DocInfoSmall.bmp");
			this.imageList.Images.SetKeyName(14, "DisplayScaledSmall.bmp");
			this.imageList.Images.SetKeyName(15, "DisplayHeightSmall.bmp");
			this.imageList.Images.SetKeyName(16, "DisplayWidthSmall.bmp");
			this.imageList.Images.SetKeyName(17, "About.bmp");
			this.imageList.Images.SetKeyName(18, "GoToSmall.bmp");
			this.imageList.Images.SetKeyName(19, "FirstSmall.bmp");
			this.imageList.Images.SetKeyName(20, "PrevSmall.bmp");
			this.imageList.Images.SetKeyName(21, "NextSmall.bmp");
			this.imageList.Images.SetKeyName(22, "LastSmall.bmp");
			this.imageList.Images.SetKeyName(23, "ClockwiseSmall.bmp");
			this.imageList.Images.SetKeyName(24, "CounterclockwiseSmall.bmp");
			this.imageList.Images.SetKeyName(25, "SpreadSmall.bmp");
			this.imageList.Images.SetKeyName(26, "Clockwise.bmp");
			this.imageList.Images.SetKeyName(27, "Counterclockwise.bmp");
			// 
			// contextMenu
			// 
			this.contextMenu.MenuItems.AddRange(new MenuItem[] {
            this.contextMain,
            this.contextScale,
            this.contextPage,
            this.menuItem11,
            this.contextTreeView,
            this.contextStatusBar});
			// 
			// contextMain
			// 
			this.contextMain.Checked = true;
			this.contextMain.Index = 0;
			this.contextMain.Text = "メイン(&M)";
			this.contextMain.Select += new System.EventHandler(this.menu_Select);
			this.contextMain.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextMain.Click += new System.EventHandler(this.menuView_Click);
			this.contextMain.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextScale
			// 
			this.contextScale.Checked = true;
			this.contextScale.Index = 1;
			this.contextScale.Text = "スケール(&S)";
			this.contextScale.Select += new System.EventHandler(this.menu_Select);
			this.contextScale.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextScale.Click += new System.EventHandler(this.menuView_Click);
			this.contextScale.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextPage
			// 
			this.contextPage.Checked = true;
			this.contextPage.Index = 2;
			this.contextPage.Text = "ページ(&P)";
			this.contextPage.Select += new System.EventHandler(this.menu_Select);
			this.contextPage.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextPage.Click += new System.EventHandler(this.menuView_Click);
			this.contextPage.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem11
			// 
			this.menuItem11.Index = 3;
			this.menuItem11.Text = "-";
			// 
			// contextTreeView
			// 
			this.contextTreeView.Checked = true;
			this.contextTreeView.Index = 4;
			this.contextTreeView.Text = "ツリービュー(&V)";
			this.contextTreeView.Select += new System.EventHandler(this.menu_Select);
			this.contextTreeView.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextTreeView.Click += new System.EventHandler(this.menuView_Click);
			this.contextTreeView.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextStatusBar
			// 
			this.contextStatusBar.Checked = true;
			this.contextStatusBar.Index = 5;
			this.contextStatusBar.Text = "ステータスバー(&S)";
			this.contextStatusBar.Select += new System.EventHandler(this.menu_Select);
			this.contextStatusBar.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextStatusBar.Click += new System.EventHandler(this.menuView_Click);
			this.contextStatusBar.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// plHelp
			// 
			this.plHelp.Controls.AddRange(new Control[] {
            this.btnVersion});
			this.plHelp.Location = new System.Drawing.Point(160, 192);
			this.plHelp.Name = "plHelp";
			this.plHelp.Size = new System.Drawing.Size(32, 24);
			this.plHelp.TabIndex = 18;
			// 
			// btnVersion
			// 
			this.btnVersion.ImageAlign = ContentAlignment.MiddleRight;
			this.btnVersion.ImageIndex = 17;
			this.btnVersion.ImageList = this.imageList;
			this.btnVersion.Location = new System.Drawing.Point(0, 2);
			this.btnVersion.Name = "btnVersion";
			this.btnVersion.Size = new System.Drawing.Size(24, 21);
			this.btnVersion.TabIndex = 0;
			this.btnVersion.Click += new System.EventHandler(this.btnVersion_Click);
			// 
			// btnPageSetUp
			// 
			this.btnPageSetUp.ImageIndex = 3;
			this.btnPageSetUp.ImageList = this.imageBtnList;
			this.btnPageSetUp.Location = new System.Drawing.Point(64, 0);
			this.btnPageSetUp.Margin = new Padding(0);
			this.btnPageSetUp.Name = "btnPageSetUp";
			this.btnPageSetUp.Size = new System.Drawing.Size(32, 32);
			this.btnPageSetUp.TabIndex = 22;
			this.toolTip.SetToolTip(this.btnPageSetUp, "ページ設定");
			this.btnPageSetUp.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnPageSetUp.Click += new System.EventHandler(this.btnPageSetUp_Click);
			this.btnPageSetUp.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnSearch
			// 
			this.btnSearch.ImageIndex = 4;
			this.btnSearch.ImageList = this.imageBtnList;
			this.btnSearch.Location = new System.Drawing.Point(128, 0);
			this.btnSearch.Margin = new Padding(0);
			this.btnSearch.Name = "btnSearch";
			this.btnSearch.Size = new System.Drawing.Size(32, 32);
			this.btnSearch.TabIndex = 21;
			this.toolTip.SetToolTip(this.btnSearch, "検索");
			this.btnSearch.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnSearch.Click += new System.EventHandler(this.btnFind_Click);
			this.btnSearch.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnPrint
			// 
			this.btnPrint.ImageIndex = 2;
			this.btnPrint.ImageList = this.imageBtnList;
			this.btnPrint.Location = new System.Drawing.Point(96, 0);
			this.btnPrint.Margin = new Padding(0);
			this.btnPrint.Name = "btnPrint";
			this.btnPrint.Size = new System.Drawing.Size(32, 32);
			this.btnPrint.TabIndex = 19;
			this.toolTip.SetToolTip(this.btnPrint, "印刷");
			this.btnPrint.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnPrint.Click += new System.EventHandler(this.btnPrint_Click);
			this.btnPrint.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnClose
			// 
			this.btnClose.ImageIndex = 1;
			this.btnClose.ImageList = this.imageBtnList;
			this.btnClose.Location = new System.Drawing.Point(32, 0);
			this.btnClose.Margin = new Padding(0);
			this.btnClose.Name = "btnClose";
			this.btnClose.Size = new System.Drawing.Size(32, 32);
			this.btnClose.TabIndex = 18;
			this.toolTip.SetToolTip(this.btnClose, "閉じる");
			this.btnClose.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
			this.btnClose.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnOpen
			// 
			this.btnOpen.ImageIndex = 0;
			this.btnOpen.ImageList = this.imageBtnList;
			this.btnOpen.Location = new System.Drawing.Point(0, 0);
			this.btnOpen.Margin = new Padding(0);
			this.btnOpen.Name = "btnOpen";
			this.btnOpen.Size = new System.Drawing.Size(32, 32);
			this.btnOpen.TabIndex = 17;
			this.toolTip.SetToolTip(this.btnOpen, "開く");
			this.btnOpen.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnOpen.Click += new System.EventHandler(this.btnOpen_Click);
			this.btnOpen.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnCounterclockwise
			// 
			this.btnCounterclockwise.ImageIndex = 27;
			this.btnCounterclockwise.ImageList = this.imageList;
			this.btnCounterclockwise.Location = new System.Drawing.Point(32, 0);
			this.btnCounterclockwise.Margin = new Padding(0);
			this.btnCounterclockwise.Name = "btnCounterclockwise";
			this.btnCounterclockwise.Size = new System.Drawing.Size(32, 32);
			this.btnCounterclockwise.TabIndex = 18;
			this.toolTip.SetToolTip(this.btnCounterclockwise, "左90°回転");
			this.btnCounterclockwise.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnCounterclockwise.Click += new System.EventHandler(this.btnCounterclockwise_Click);
			this.btnCounterclockwise.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// btnClockwise
			// 
			this.btnClockwise.ImageIndex = 26;
			this.btnClockwise.ImageList = this.imageList;
			this.btnClockwise.Location = new System.Drawing.Point(0, 0);
			this.btnClockwise.Margin = new Padding(0);
			this.btnClockwise.Name = "btnClockwise";
			this.btnClockwise.Size = new System.Drawing.Size(32, 32);
			this.btnClockwise.TabIndex = 17;
			this.toolTip.SetToolTip(this.btnClockwise, "右90°回転");
			this.btnClockwise.MouseLeave += new System.EventHandler(this.btn_MouseLeave);
			this.btnClockwise.Click += new System.EventHandler(this.btnClockwise_Click);
			this.btnClockwise.MouseEnter += new System.EventHandler(this.btn_MouseEnter);
			// 
			// statusBar
			// 
			this.statusBar.Location = new System.Drawing.Point(0, 513);
			this.statusBar.Name = "statusBar";
			this.statusBar.Panels.AddRange(new StatusBarPanel[] {
            this.statusMessage,
            this.statusPaperSize,
            this.statusPosition});
			this.statusBar.RightToLeft = RightToLeft.No;
			this.statusBar.ShowPanels = true;
			this.statusBar.Size = new System.Drawing.Size(720, 24);
			this.statusBar.TabIndex = 18;
			// 
			// statusMessage
			// 
			this.statusMessage.AutoSize = StatusBarPanelAutoSize.Spring;
			this.statusMessage.Name = "statusMessage";
			this.statusMessage.Width = 503;
			// 
			// statusPaperSize
			// 
			this.statusPaperSize.AutoSize = StatusBarPanelAutoSize.Contents;
			this.statusPaperSize.MinWidth = 100;
			this.statusPaperSize.Name = "statusPaperSize";
			// 
			// statusPosition
			// 
			this.statusPosition.AutoSize = StatusBarPanelAutoSize.Contents;
			this.statusPosition.MinWidth = 100;
			this.statusPosition.Name = "statusPosition";
			// 
			// plMain
			// 
			this.plMain.Controls.AddRange(new Control[] {
            this.btnPageSetUp,
            this.btnSearch,
            this.btnPrint,
            this.btnClose,
            this.btnOpen});
			this.plMain.Location = new System.Drawing.Point(496, 399);
			this.plMain.Margin = new Padding(0);
			this.plMain.Name = "plMain";
			this.plMain.Size = new System.Drawing.Size(161, 33);
			this.plMain.TabIndex = 20;
			// 
			// plTreeView
			// 
			this.plTreeView.Controls.AddRange(new Control[] {
            this.treeView});
			this.plTreeView.Dock = DockStyle.Left;
			this.plTreeView.Location = new System.Drawing.Point(0, 0);
			this.plTreeView.Name = "plTreeView";
			this.plTreeView.Size = new System.Drawing.Size(128, 513);
			this.plTreeView.TabIndex = 24;
			this.plTreeView.MouseLeave += new System.EventHandler(this.plTreeView_MouseLeave);
			this.plTreeView.MouseMove += new System.Windows.Forms.MouseEventHandler(this.plTreeView_MouseMove);
			this.plTreeView.MouseDown += new System.Windows.Forms.MouseEventHandler(this.treeView_MouseDown);
			this.plTreeView.Resize += new System.EventHandler(this.plTreeView_Resize);
			this.plTreeView.MouseUp += new System.Windows.Forms.MouseEventHandler(this.plTreeView_MouseUp);
			// 
			// treeView
			// 
			this.treeView.HideSelection = false;
			this.treeView.ImageIndex = 0;
			this.treeView.ImageList = this.imageList;
			this.treeView.Location = new System.Drawing.Point(0, 0);
			this.treeView.Name = "treeView";
			this.treeView.SelectedImageIndex = 0;
			this.treeView.Size = new System.Drawing.Size(120, 512);
			this.treeView.TabIndex = 22;
			this.treeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeView_AfterSelect);
			this.treeView.Leave += new System.EventHandler(this.plTreeView_MouseLeave);
			// 
			// mainMenuEN
			// 
			this.mainMenuEN.MenuItems.AddRange(new MenuItem[] {
            this.menuFileEN,
            this.menuItem17,
            this.menuItem21,
            this.menuItem33,
            this.menuItem40,
            this.menuWindowEN,
            this.menuItem51});
			// 
			// menuFileEN
			// 
			this.menuFileEN.Index = 0;
			this.menuFileEN.MenuItems.AddRange(new MenuItem[] {
            this.menuOpenEN,
            this.menuCloseEN,
            this.menuItem12,
            this.menuPageSetUpEN,
            this.menuPrintEN,
            this.menuItem15,
            this.menuViewerEndEN});
			this.menuFileEN.Text = "&File";
			this.menuFileEN.Click += new System.EventHandler(this.btnClose_Click);
			// 
			// menuOpenEN
			// 
			this.menuOpenEN.Index = 0;
			this.menuOpenEN.OwnerDraw = true;
			this.menuOpenEN.Shortcut = Shortcut.CtrlO;
			this.menuOpenEN.Text = "&Open";
			this.menuOpenEN.Select += new System.EventHandler(this.menu_Select);
			this.menuOpenEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOpenEN.Click += new System.EventHandler(this.btnOpen_Click);
			this.menuOpenEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuCloseEN
			// 
			this.menuCloseEN.Index = 1;
			this.menuCloseEN.OwnerDraw = true;
			this.menuCloseEN.Text = "&Close";
			this.menuCloseEN.Select += new System.EventHandler(this.menu_Select);
			this.menuCloseEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuCloseEN.Click += new System.EventHandler(this.btnClose_Click);
			this.menuCloseEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem12
			// 
			this.menuItem12.Index = 2;
			this.menuItem12.Text = "-";
			// 
			// menuPageSetUpEN
			// 
			this.menuPageSetUpEN.Index = 3;
			this.menuPageSetUpEN.OwnerDraw = true;
			this.menuPageSetUpEN.Text = "Page &Setup";
			this.menuPageSetUpEN.Select += new System.EventHandler(this.menu_Select);
			this.menuPageSetUpEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPageSetUpEN.Click += new System.EventHandler(this.btnPageSetUp_Click);
			this.menuPageSetUpEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPrintEN
			// 
			this.menuPrintEN.Index = 4;
			this.menuPrintEN.OwnerDraw = true;
			this.menuPrintEN.Shortcut = Shortcut.CtrlP;
			this.menuPrintEN.Text = "&Print";
			this.menuPrintEN.Select += new System.EventHandler(this.menu_Select);
			this.menuPrintEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrintEN.Click += new System.EventHandler(this.btnPrint_Click);
			this.menuPrintEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem15
			// 
			this.menuItem15.Index = 5;
			this.menuItem15.Text = "-";
			// 
			// menuViewerEndEN
			// 
			this.menuViewerEndEN.Index = 6;
			this.menuViewerEndEN.OwnerDraw = true;
			this.menuViewerEndEN.Text = "E&xit";
			this.menuViewerEndEN.Select += new System.EventHandler(this.menu_Select);
			this.menuViewerEndEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuViewerEndEN.Click += new System.EventHandler(this.menuViewerEnd_Click);
			this.menuViewerEndEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem17
			// 
			this.menuItem17.Index = 1;
			this.menuItem17.MenuItems.AddRange(new MenuItem[] {
            this.menuSearchEN,
            this.menuFindPrevEN,
            this.menuFindNextEN});
			this.menuItem17.Text = "&Edit";
			// 
			// menuSearchEN
			// 
			this.menuSearchEN.Index = 0;
			this.menuSearchEN.OwnerDraw = true;
			this.menuSearchEN.Shortcut = Shortcut.CtrlF;
			this.menuSearchEN.Text = "&Find";
			this.menuSearchEN.Select += new System.EventHandler(this.menu_Select);
			this.menuSearchEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuSearchEN.Click += new System.EventHandler(this.btnFind_Click);
			this.menuSearchEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuFindPrevEN
			// 
			this.menuFindPrevEN.Index = 1;
			this.menuFindPrevEN.OwnerDraw = true;
			this.menuFindPrevEN.Shortcut = Shortcut.F2;
			this.menuFindPrevEN.Text = "&Previous";
			this.menuFindPrevEN.Select += new System.EventHandler(this.menu_Select);
			this.menuFindPrevEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFindPrevEN.Click += new System.EventHandler(this.menuFindPrev_Click);
			this.menuFindPrevEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuFindNextEN
			// 
			this.menuFindNextEN.Index = 2;
			this.menuFindNextEN.OwnerDraw = true;
			this.menuFindNextEN.Shortcut = Shortcut.F3;
			this.menuFindNextEN.Text = "&Next";
			this.menuFindNextEN.Select += new System.EventHandler(this.menu_Select);
			this.menuFindNextEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFindNextEN.Click += new System.EventHandler(this.menuFindNext_Click);
			this.menuFindNextEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem21
			// 
			this.menuItem21.Index = 2;
			this.menuItem21.MenuItems.AddRange(new MenuItem[] {
            this.menuOptionScaleEN,
            this.menuScaleHeightEN,
            this.menuScaleWidthEN,
            this.menuScaleWholeEN,
            this.menuItem26,
            this.menuOptionBarEN,
            this.menuTreeViewEN,
            this.menuStatusBarEN,
            this.menuItem18,
            this.menuPageDisplayEN,
            this.menuRotateViewEN});
			this.menuItem21.Text = "&View";
			// 
			// menuOptionScaleEN
			// 
			this.menuOptionScaleEN.Index = 0;
			this.menuOptionScaleEN.OwnerDraw = true;
			this.menuOptionScaleEN.Shortcut = Shortcut.CtrlM;
			this.menuOptionScaleEN.Text = "Set Scale &Manually";
			this.menuOptionScaleEN.Select += new System.EventHandler(this.menu_Select);
			this.menuOptionScaleEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOptionScaleEN.Click += new System.EventHandler(this.menuOptionScale_Click);
			this.menuOptionScaleEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleHeightEN
			// 
			this.menuScaleHeightEN.Index = 1;
			this.menuScaleHeightEN.OwnerDraw = true;
			this.menuScaleHeightEN.Text = "Justify to Display &Height";
			this.menuScaleHeightEN.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleHeightEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleHeightEN.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleHeightEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleWidthEN
			// 
			this.menuScaleWidthEN.Index = 2;
			this.menuScaleWidthEN.OwnerDraw = true;
			this.menuScaleWidthEN.Text = "Justify to Display &Width";
			this.menuScaleWidthEN.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleWidthEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleWidthEN.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleWidthEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleWholeEN
			// 
			this.menuScaleWholeEN.Index = 3;
			this.menuScaleWholeEN.OwnerDraw = true;
			this.menuScaleWholeEN.Text = "Justify to Display &Size";
			this.menuScaleWholeEN.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleWholeEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleWholeEN.Click += new System.EventHandler(this.btScale_CheckedChanged);
			this.menuScaleWholeEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem26
			// 
			this.menuItem26.Index = 4;
			this.menuItem26.Text = "-";
			// 
			// menuOptionBarEN
			// 
			this.menuOptionBarEN.Index = 5;
			this.menuOptionBarEN.MenuItems.AddRange(new MenuItem[] {
            this.menuMainEN,
            this.menuScaleEN,
            this.menuPageEN});
			this.menuOptionBarEN.OwnerDraw = true;
			this.menuOptionBarEN.Text = "&ToolBar";
			this.menuOptionBarEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOptionBarEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuMainEN
			// 
			this.menuMainEN.Checked = true;
			this.menuMainEN.Index = 0;
			this.menuMainEN.OwnerDraw = true;
			this.menuMainEN.Text = "&Main";
			this.menuMainEN.Select += new System.EventHandler(this.menu_Select);
			this.menuMainEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuMainEN.Click += new System.EventHandler(this.menuView_Click);
			this.menuMainEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuScaleEN
			// 
			this.menuScaleEN.Checked = true;
			this.menuScaleEN.Index = 1;
			this.menuScaleEN.OwnerDraw = true;
			this.menuScaleEN.Text = "&Scale";
			this.menuScaleEN.Select += new System.EventHandler(this.menu_Select);
			this.menuScaleEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuScaleEN.Click += new System.EventHandler(this.menuView_Click);
			this.menuScaleEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPageEN
			// 
			this.menuPageEN.Checked = true;
			this.menuPageEN.Index = 2;
			this.menuPageEN.OwnerDraw = true;
			this.menuPageEN.Text = "&Page";
			this.menuPageEN.Select += new System.EventHandler(this.menu_Select);
			this.menuPageEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPageEN.Click += new System.EventHandler(this.menuView_Click);
			this.menuPageEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuTreeViewEN
			// 
			this.menuTreeViewEN.Checked = true;
			this.menuTreeViewEN.Index = 6;
			this.menuTreeViewEN.OwnerDraw = true;
			this.menuTreeViewEN.Text = "Tree &View";
			this.menuTreeViewEN.Select += new System.EventHandler(this.menu_Select);
			this.menuTreeViewEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuTreeViewEN.Click += new System.EventHandler(this.menuView_Click);
			this.menuTreeViewEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuStatusBarEN
			// 
			this.menuStatusBarEN.Checked = true;
			this.menuStatusBarEN.Index = 7;
			this.menuStatusBarEN.OwnerDraw = true;
			this.menuStatusBarEN.Text = "&Status Bar";
			this.menuStatusBarEN.Select += new System.EventHandler(this.menu_Select);
			this.menuStatusBarEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuStatusBarEN.Click += new System.EventHandler(this.menuView_Click);
			this.menuStatusBarEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem18
			// 
			this.menuItem18.Index = 8;
			this.menuItem18.Text = "-";
			// 
			// menuPageDisplayEN
			// 
			this.menuPageDisplayEN.Index = 9;
			this.menuPageDisplayEN.MenuItems.AddRange(new MenuItem[] {
            this.menuSinglePageEN,
            this.menuTwoPagesEN});
			this.menuPageDisplayEN.Text = "Page Display";
			// 
			// menuSinglePageEN
			// 
			this.menuSinglePageEN.Index = 0;
			this.menuSinglePageEN.Text = "Single Page";
			this.menuSinglePageEN.Select += new System.EventHandler(this.menu_Select);
			this.menuSinglePageEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuSinglePageEN.Click += new System.EventHandler(this.menuSpread_Click);
			// 
			// menuTwoPagesEN
			// 
			this.menuTwoPagesEN.Index = 1;
			this.menuTwoPagesEN.Text = "Two Up";
			this.menuTwoPagesEN.Select += new System.EventHandler(this.menu_Select);
			this.menuTwoPagesEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuTwoPagesEN.Click += new System.EventHandler(this.menuSpread_Click);
			// 
			// menuRotateViewEN
			// 
			this.menuRotateViewEN.Index = 10;
			this.menuRotateViewEN.MenuItems.AddRange(new MenuItem[] {
            this.menuClockwiseEN,
            this.menuCounterclockwiseEN,
            this.menuTurn180degreesEN});
			this.menuRotateViewEN.Text = "Rotate View";
			// 
			// menuClockwiseEN
			// 
			this.menuClockwiseEN.Index = 0;
			this.menuClockwiseEN.Text = "Clockwise";
			this.menuClockwiseEN.Select += new System.EventHandler(this.menu_Select);
			this.menuClockwiseEN.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuCounterclockwiseEN
			// 
			this.menuCounterclockwiseEN.Index = 1;
			this.menuCounterclockwiseEN.Text = "Counterclockwise";
			this.menuCounterclockwiseEN.Select += new System.EventHandler(this.menu_Select);
			this.menuCounterclockwiseEN.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuTurn180degreesEN
			// 
			this.menuTurn180degreesEN.Index = 2;
			this.menuTurn180degreesEN.Text = "Turn 180 degrees";
			this.menuTurn180degreesEN.Select += new System.EventHandler(this.menu_Select);
			this.menuTurn180degreesEN.Click += new System.EventHandler(this.menuAngle_Click);
			// 
			// menuItem33
			// 
			this.menuItem33.Index = 3;
			this.menuItem33.MenuItems.AddRange(new MenuItem[] {
            this.menuSelectEN,
            this.menuItem35,
            this.menuFirstEN,
            this.menuPrevEN,
            this.menuNextEN,
            this.menuLastEN});
			this.menuItem33.Text = "M&ove";
			// 
			// menuSelectEN
			// 
			this.menuSelectEN.Index = 0;
			this.menuSelectEN.OwnerDraw = true;
			this.menuSelectEN.Shortcut = Shortcut.CtrlJ;
			this.menuSelectEN.Text = "Set &Page Manually";
			this.menuSelectEN.Select += new System.EventHandler(this.menu_Select);
			this.menuSelectEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuSelectEN.Click += new System.EventHandler(this.btnPage_Click);
			this.menuSelectEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem35
			// 
			this.menuItem35.Index = 1;
			this.menuItem35.Text = "-";
			// 
			// menuFirstEN
			// 
			this.menuFirstEN.Index = 2;
			this.menuFirstEN.OwnerDraw = true;
			this.menuFirstEN.Text = "&Top Page";
			this.menuFirstEN.Select += new System.EventHandler(this.menu_Select);
			this.menuFirstEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuFirstEN.Click += new System.EventHandler(this.btnPage_Click);
			this.menuFirstEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuPrevEN
			// 
			this.menuPrevEN.Index = 3;
			this.menuPrevEN.OwnerDraw = true;
			this.menuPrevEN.Text = "&Previous Page";
			this.menuPrevEN.Select += new System.EventHandler(this.menu_Select);
			this.menuPrevEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrevEN.Click += new System.EventHandler(this.btnPage_Click);
			this.menuPrevEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuNextEN
			// 
			this.menuNextEN.Index = 4;
			this.menuNextEN.OwnerDraw = true;
			this.menuNextEN.Text = "&Next Page";
			this.menuNextEN.Select += new System.EventHandler(this.menu_Select);
			this.menuNextEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuNextEN.Click += new System.EventHandler(this.btnPage_Click);
			this.menuNextEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuLastEN
			// 
			this.menuLastEN.Index = 5;
			this.menuLastEN.OwnerDraw = true;
			this.menuLastEN.Text = "&Last Page";
			this.menuLastEN.Select += new System.EventHandler(this.menu_Select);
			this.menuLastEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuLastEN.Click += new System.EventHandler(this.btnPage_Click);
			this.menuLastEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem40
			// 
			this.menuItem40.Index = 4;
			this.menuItem40.MenuItems.AddRange(new MenuItem[] {
            this.menuOptionEN});
			this.menuItem40.Text = "&Tool";
			// 
			// menuOptionEN
			// 
			this.menuOptionEN.Index = 0;
			this.menuOptionEN.OwnerDraw = true;
			this.menuOptionEN.Text = "&Configuration";
			this.menuOptionEN.Select += new System.EventHandler(this.menu_Select);
			this.menuOptionEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuOptionEN.Click += new System.EventHandler(this.menuOption_Click);
			this.menuOptionEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindowEN
			// 
			this.menuWindowEN.Index = 5;
			this.menuWindowEN.MenuItems.AddRange(new MenuItem[] {
            this.menuAllCloseEN,
            this.menuItem44,
            this.menuPrevTabEN,
            this.menuNextTabEN,
            this.menuItem47,
            this.menuWindowCascadeEN,
            this.menuWindowHorzEN,
            this.menuWindowVertEN});
			this.menuWindowEN.Text = "&Window";
			// 
			// menuAllCloseEN
			// 
			this.menuAllCloseEN.Index = 0;
			this.menuAllCloseEN.OwnerDraw = true;
			this.menuAllCloseEN.Text = "Close &All";
			this.menuAllCloseEN.Select += new System.EventHandler(this.menu_Select);
			this.menuAllCloseEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuAllCloseEN.Click += new System.EventHandler(this.menuAllClose_Click);
			this.menuAllCloseEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem44
			// 
			this.menuItem44.Index = 1;
			this.menuItem44.Text = "-";
			// 
			// menuPrevTabEN
			// 
			this.menuPrevTabEN.Index = 2;
			this.menuPrevTabEN.OwnerDraw = true;
			this.menuPrevTabEN.Shortcut = Shortcut.CtrlF5;
			this.menuPrevTabEN.Text = "&Previous";
			this.menuPrevTabEN.Select += new System.EventHandler(this.menu_Select);
			this.menuPrevTabEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuPrevTabEN.Click += new System.EventHandler(this.tabPageMove_Click);
			this.menuPrevTabEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuNextTabEN
			// 
			this.menuNextTabEN.Index = 3;
			this.menuNextTabEN.OwnerDraw = true;
			this.menuNextTabEN.Shortcut = Shortcut.CtrlF6;
			this.menuNextTabEN.Text = "&Next";
			this.menuNextTabEN.Select += new System.EventHandler(this.menu_Select);
			this.menuNextTabEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuNextTabEN.Click += new System.EventHandler(this.tabPageMove_Click);
			this.menuNextTabEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem47
			// 
			this.menuItem47.Index = 4;
			this.menuItem47.Text = "-";
			// 
			// menuWindowCascadeEN
			// 
			this.menuWindowCascadeEN.Index = 5;
			this.menuWindowCascadeEN.OwnerDraw = true;
			this.menuWindowCascadeEN.Text = "&Cascade";
			this.menuWindowCascadeEN.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowCascadeEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowCascadeEN.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowCascadeEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindowHorzEN
			// 
			this.menuWindowHorzEN.Index = 6;
			this.menuWindowHorzEN.OwnerDraw = true;
			this.menuWindowHorzEN.Text = "&Horizontally";
			this.menuWindowHorzEN.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowHorzEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowHorzEN.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowHorzEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuWindowVertEN
			// 
			this.menuWindowVertEN.Index = 7;
			this.menuWindowVertEN.OwnerDraw = true;
			this.menuWindowVertEN.Text = "&Vertically";
			this.menuWindowVertEN.Select += new System.EventHandler(this.menu_Select);
			this.menuWindowVertEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuWindowVertEN.Click += new System.EventHandler(this.WindowMdi_Click);
			this.menuWindowVertEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem51
			// 
			this.menuItem51.Index = 6;
			this.menuItem51.MenuItems.AddRange(new MenuItem[] {
            this.menuVersionEN});
			this.menuItem51.Text = "&Help";
			// 
			// menuVersionEN
			// 
			this.menuVersionEN.Index = 0;
			this.menuVersionEN.OwnerDraw = true;
			this.menuVersionEN.Text = "&About Viewer";
			this.menuVersionEN.Select += new System.EventHandler(this.menu_Select);
			this.menuVersionEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.menuVersionEN.Click += new System.EventHandler(this.btnVersion_Click);
			this.menuVersionEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextMenuEN
			// 
			this.contextMenuEN.MenuItems.AddRange(new MenuItem[] {
            this.contextMainEN,
            this.contextScaleEN,
            this.contextPageEN,
            this.menuItem13,
            this.contextTreeViewEN,
            this.contextStatusBarEN});
			// 
			// contextMainEN
			// 
			this.contextMainEN.Checked = true;
			this.contextMainEN.Index = 0;
			this.contextMainEN.Text = "&Main";
			this.contextMainEN.Select += new System.EventHandler(this.menu_Select);
			this.contextMainEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextMainEN.Click += new System.EventHandler(this.menuView_Click);
			this.contextMainEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextScaleEN
			// 
			this.contextScaleEN.Checked = true;
			this.contextScaleEN.Index = 1;
			this.contextScaleEN.Text = "&Scale";
			this.contextScaleEN.Select += new System.EventHandler(this.menu_Select);
			this.contextScaleEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextScaleEN.Click += new System.EventHandler(this.menuView_Click);
			this.contextScaleEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextPageEN
			// 
			this.contextPageEN.Checked = true;
			this.contextPageEN.Index = 2;
			this.contextPageEN.Text = "&Page";
			this.contextPageEN.Select += new System.EventHandler(this.menu_Select);
			this.contextPageEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextPageEN.Click += new System.EventHandler(this.menuView_Click);
			this.contextPageEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// menuItem13
			// 
			this.menuItem13.Index = 3;
			this.menuItem13.Text = "-";
			// 
			// contextTreeViewEN
			// 
			this.contextTreeViewEN.Checked = true;
			this.contextTreeViewEN.Index = 4;
			this.contextTreeViewEN.Text = "Tree &View";
			this.contextTreeViewEN.Select += new System.EventHandler(this.menu_Select);
			this.contextTreeViewEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextTreeViewEN.Click += new System.EventHandler(this.menuView_Click);
			this.contextTreeViewEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// contextStatusBarEN
			// 
			this.contextStatusBarEN.Checked = true;
			this.contextStatusBarEN.Index = 5;
			this.contextStatusBarEN.Text = "&Status Bar";
			this.contextStatusBarEN.Select += new System.EventHandler(this.menu_Select);
			this.contextStatusBarEN.DrawItem += new DrawItemEventHandler(this.MenuIcon_DrawItem);
			this.contextStatusBarEN.Click += new System.EventHandler(this.menuView_Click);
			this.contextStatusBarEN.MeasureItem += new MeasureItemEventHandler(this.MenuIcon_MeasureItem);
			// 
			// tabPanel
			// 
			this.tabPanel.BorderStyle = BorderStyle.Fixed3D;
			this.tabPanel.Controls.AddRange(new Control[] {
            this.tabControl});
			this.tabPanel.Dock = DockStyle.Top;
			this.tabPanel.Location = new System.Drawing.Point(128, 0);
			this.tabPanel.Name = "tabPanel";
			this.tabPanel.Size = new System.Drawing.Size(592, 24);
			this.tabPanel.TabIndex = 28;
			// 
			// tabControl
			// 
			this.tabControl.AllowDrop = true;
			this.tabControl.Dock = DockStyle.Top;
			this.tabControl.ImageList = this.imageList;
			this.tabControl.ImeMode = ImeMode.On;
			this.tabControl.ItemSize = new System.Drawing.Size(0, 19);
			this.tabControl.Location = new System.Drawing.Point(0, 0);
			this.tabControl.Name = "tabControl";
			this.tabControl.SelectedIndex = 0;
			this.tabControl.Size = new System.Drawing.Size(588, 24);
			this.tabControl.TabIndex = 27;
			this.tabControl.Click += new System.EventHandler(this.tabControl_SelectedIndexChanged);
			this.tabControl.SelectedIndexChanged += new System.EventHandler(this.tabControl_SelectedIndexChanged);
			// 
			// plAngle
			// 
			this.plAngle.Controls.AddRange(new Control[] {
            this.btnCounterclockwise,
            this.btnClockwise});
			this.plAngle.Location = new System.Drawing.Point(300, 254);
			this.plAngle.Margin = new Padding(0);
			this.plAngle.Name = "plAngle";
			this.plAngle.Size = new System.Drawing.Size(65, 33);
			this.plAngle.TabIndex = 30;
			// 
			// imageSmallBtnList
			// 
			this.imageSmallBtnList.ImageStream = ((ImageListStreamer)(resources.GetObject("imageSmallBtnList.ImageStream")));
			this.imageSmallBtnList.TransparentColor = Color.White;
			this.imageSmallBtnList.Images.SetKeyName(0, "Open file.bmp");
			this.imageSmallBtnList.Images.SetKeyName(1, "Delete.bmp");
			this.imageSmallBtnList.Images.SetKeyName(2, "Print.bmp");
			this.imageSmallBtnList.Images.SetKeyName(3, "Book.bmp");
			this.imageSmallBtnList.Images.SetKeyName(4, "Search.bmp");
			this.imageSmallBtnList.Images.SetKeyName(5, "First.bmp");
			this.imageSmallBtnList.Images.SetKeyName(6, "Back.bmp");
			this.imageSmallBtnList.Images.SetKeyName(7, "Forward.bmp");
			this.imageSmallBtnList.Images.SetKeyName(8, "Last.bmp");
			this.imageSmallBtnList.Images.SetKeyName(9, "ScaleHeight.bmp");
			this.imageSmallBtnList.Images.SetKeyName(10, "ScaleWhole.bmp");
			this.imageSmallBtnList.Images.SetKeyName(11, "ScaleWidth.bmp");
			// 
			// printDialog1
			// 
			this.printDialog1.UseEXDialog = true;
			// 
			// CnViewer
			// 
			this.AllowDrop = true;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(720, 537);
			this.ContextMenu = this.contextMenu;
			this.Controls.AddRange(new Control[] {
            this.plAngle,
            this.tabPanel,
            this.plTreeView,
            this.plMain,
            this.statusBar,
            this.plPage,
            this.plScale});
			this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
			this.ImeMode = ImeMode.On;
			this.IsMdiContainer = true;
			this.KeyPreview = true;
			this.Menu = this.mainMenu;
			this.Name = "CnViewer";
			this.StartPosition = FormStartPosition.WindowsDefaultBounds;
			this.Text = "ビュアー";
			this.Load += new System.EventHandler(this.CnViewer_Load);
			this.DragDrop += new System.Windows.Forms.DragEventHandler(this.tabControl_DragDrop);
			this.MdiChildActivate += new System.EventHandler(this.CnViewer_MdiChildActivate);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.CnViewer_Closing);
			this.DragEnter += new System.Windows.Forms.DragEventHandler(this.tabControl_DragEnter);
			this.Resize += new System.EventHandler(this.CnViewer_Resize);
			this.plPage.ResumeLayout(false);
			this.plPage.PerformLayout();
			this.plScale.ResumeLayout(false);
			this.plHelp.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.statusMessage)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.statusPaperSize)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.statusPosition)).EndInit();
			this.plMain.ResumeLayout(false);
			this.plTreeView.ResumeLayout(false);
			this.tabPanel.ResumeLayout(false);
			this.plAngle.ResumeLayout(false);
			this.ResumeLayout(false);

		}
    }
}
