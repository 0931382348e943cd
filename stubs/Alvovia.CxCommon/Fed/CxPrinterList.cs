// Stand-in for the maker's viewer library Alvovia.CxCommon: the installed printers.
using System.Drawing.Printing;

namespace Alvovia.CxCommon.Fed.Printer
{
	public class CxPrinterList
	{
		public static int GetInstalledPrintersCount()
		{
			return PrinterSettings.InstalledPrinters.Count;
		}
	}
}
