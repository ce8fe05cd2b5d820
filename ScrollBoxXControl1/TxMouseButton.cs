/*
 * Mouse buttons, as fixed integers shared with the COM control.
 */
using System;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[Guid("13EAC49E-36CC-11D7-A224-F420CCE10E70")]
	public enum TxMouseButton : int
	{
		mbLeft = 0,
		mbRight = 1,
		mbMiddle = 2
	}
}
