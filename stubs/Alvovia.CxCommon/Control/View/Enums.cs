// Stand-in for the maker's viewer library Alvovia.CxCommon: the view's enums.
// Some values are used under two or three names; the later names are aliases of the first.
namespace Alvovia.CxCommon.Control.View
{
	public enum EmScaleMode
	{
		WholePage, Height, Width, Custom,
		Whole = WholePage, SHOW_WHOLE = WholePage, SHOW_HEIGHT = Height, SHOW_WIDTH = Width,
	}

	public enum EmPageDisplay
	{
		OnePage, TwoPage,
		SINGLE_PAGE = OnePage, Spread = TwoPage, TWO_PAGES = TwoPage,
	}

	/// <summary>Clockwise rotation of the view.</summary>
	public enum EmAngle
	{
		AngleNone = 0, Angle90 = 90, Angle180 = 180, Angle270 = 270,
		ROTATE_NORMAL = AngleNone, ROTATE_RIGHT90 = Angle90, ROTATE_RIGHT180 = Angle180, ROTATE_RIGHT270 = Angle270,
	}

	public enum EmPrintMode { None, PrintFit, PrintFree, PrintPageLink, PrintPageTurn, StatementSuppress }
}

namespace Alvovia.CxCommon.Draw
{
	public enum EmDrawLevel { WIDTH = 1 }
}

namespace Alvovia.CxCommon.Util
{
	public enum EmUnit { mm, inch }
}
