// Stand-in for the maker's viewer library Alvovia.CxCommon: string tables in Japanese and English.
// A table is a .resx under res/ (English) with its .ja.resx, read for the current UI culture.
using System.Globalization;
using System.Resources;

namespace Alvovia.CxCommon.Util
{
	public class StringTable
	{
		private readonly ResourceManager resources;

		public StringTable() : this("Alvovia.CxCommon.res.StringTable")
		{
		}

		/// <summary>A table by its resource name, e.g. "Alvovia.CxCommon.res.StringTableView".</summary>
		public StringTable(string tableName)
		{
			resources = new ResourceManager(tableName, typeof(StringTable).Assembly);
		}

		public bool IsJapanease()
		{
			return CultureInfo.CurrentUICulture.TwoLetterISOLanguageName == "ja";
		}

		/// <summary>The text of the key in the current language; empty when the table lacks it.</summary>
		public string GetString(string key)
		{
			return resources.GetString(key) ?? "";
		}
	}
}
