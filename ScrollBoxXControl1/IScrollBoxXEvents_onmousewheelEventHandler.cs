/*
 * Handler type for onmousewheel; it receives the wheel delta by value.
 */
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ComVisible(false)]
	public delegate void IScrollBoxXEvents_onmousewheelEventHandler([In] int wheeldelta);
}
