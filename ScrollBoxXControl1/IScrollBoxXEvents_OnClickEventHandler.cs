/*
 * Handler type for OnClick, hidden from COM by ComVisible(false).
 */
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ComVisible(false)]
	public delegate void IScrollBoxXEvents_OnClickEventHandler();
}
