// Stand-in for the maker's viewer library Alvovia.CxCommon: twips to the unit shown to the user.
using System;

namespace Alvovia.CxCommon.Util
{
	public class UnitConv
	{
		/// <summary>Twips (1/1440 inch) in mm or inch, rounded (or cut when round is false) to a whole number.</summary>
		public long GetTwipsToUnit(long twips, EmUnit unit, bool round)
		{
			double value = unit == EmUnit.mm ? twips * 25.4 / 1440 : twips / 1440.0;
			return (long)(round ? Math.Round(value, MidpointRounding.AwayFromZero) : Math.Truncate(value));
		}
	}
}
