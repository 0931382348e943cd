// Stand-in for the maker's viewer library Alvovia.CxCommon: English names for the viewer's toolbars and their controls.
using System.Collections.Generic;
using System.Windows.Forms;

namespace Alvovia.CxCommon.Control
{
	public class StringTableSetting
	{
		private static readonly Dictionary<string, string> table = new Dictionary<string, string>
		{
			{ "plMain", "Main" }, { "plPage", "Page" }, { "plScale", "Scale" }, { "plHelp", "Help" }, { "plAngle", "Rotate" },
			{ "btnOpen", "Open" }, { "btnClose", "Close" }, { "btnPrint", "Print" }, { "btnSearch", "Find" }, { "btnPageSetUp", "Page Setup" },
			{ "btnTop", "First Page" }, { "btnPrev", "Previous Page" }, { "btnNext", "Next Page" }, { "btnLast", "Last Page" }, { "txtPostion", "Page Number" },
			{ "btScaleHeight", "Fit to Height" }, { "btScaleWidth", "Fit to Width" }, { "btScaleWhole", "Fit to Window" }, { "cmbScale", "Zoom" },
			{ "btnClockwise", "Rotate Right 90°" }, { "btnCounterclockwise", "Rotate Left 90°" },
		};

		/// <summary>Gives the control its English text; with a tool tip, the English text becomes its tip instead.</summary>
		public void SetControlString(System.Windows.Forms.Control control, ToolTip toolTip)
		{
			string text;
			if (!table.TryGetValue(control.Name, out text)) return;
			if (toolTip != null)
				toolTip.SetToolTip(control, text);
			else
				control.Text = text;
		}
	}
}
