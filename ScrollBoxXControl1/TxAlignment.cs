/*
 * Text alignment values, with fixed integers that match the control's type library.
 */
using System;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[Guid("13EAC49F-36CC-11D7-A224-F420CCE10E70")]
	public enum TxAlignment : int
	{
		taLeftJustify = 0,
		taRightJustify = 1,
		taCenter = 2
	}
}
