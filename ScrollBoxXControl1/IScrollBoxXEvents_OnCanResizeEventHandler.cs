/*
 * Handler type for OnCanResize; its ref arguments let it edit the proposed size.
 */
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ComVisible(false)]
	public delegate void IScrollBoxXEvents_OnCanResizeEventHandler([In][Out] ref int NewWidth, [In][Out] ref int NewHeight, [In][Out] ref bool Resize);
}
