/*
 * Drag modes, as fixed integers shared with the COM control.
 */
using System;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[Guid("13EAC49D-36CC-11D7-A224-F420CCE10E70")]
	public enum TxDragMode : int
	{
		dmManual = 0,
		dmAutomatic = 1
	}
}
