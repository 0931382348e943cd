/*
 * Option codes with distinct power-of-two values, so several can be combined bitwise.
 */
using System.Windows.Forms;

namespace Alvovia.CnViewer
{
	/// <summary>
	/// EmCmdOption の概要の説明です。
	/// </summary>
	internal enum EmCmdOption
	{
		none	= 0,
		p		= 1,
		pt		= 2,
		mp		= 4,
		mc		= 8,
		sc		= 16,
		sw		= 32,
		tu		= 64,
	}
}
