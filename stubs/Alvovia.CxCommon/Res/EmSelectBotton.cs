// Stand-in for the maker's viewer library Alvovia.CxCommon: the menu items and buttons whose
// status bar hint the viewer shows (key: "Alvovia.CxCommon.View.StatusMsg." + member name).
namespace Alvovia.CxCommon.Res.Message
{
	public enum EmSelectBotton
	{
		MenuFileOpen, MenuFileClose, MenuFilePrint, MenuFilePageSetUp, MenuFileViewerEnd,
		MenuFileViewMainBar, MenuFileViewScaleBar, MenuFileViewPageBar, MenuFileViewTreeView, MenuFileViewStatusBar,
		MenuPageSelect, MenuPageFirst, MenuPagePrev, MenuPageNext, MenuPageLast, MenuOption,
		MenuWindowAllClose, MenuWindowPrevTab, MenuWindowNextTab, MenuWindowCascade, MenuWindowHorz, MenuWindowVert,
		MenuHelpVersion, ScaleValue, ScaleHeight, ScaleWidth, ScaleWhole, MenuSearch,
		Clockwise, Counterclockwise, Turn180degrees, SinglePage, TwoPages, PageDisplay, ViewAngle,
	}
}
