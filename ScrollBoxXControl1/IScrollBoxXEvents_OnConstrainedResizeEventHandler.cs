/*
 * Handler type for OnConstrainedResize; each bound is passed by ref, so a handler can change it.
 */
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ComVisible(false)]
	public delegate void IScrollBoxXEvents_OnConstrainedResizeEventHandler([In][Out] ref int MinWidth, [In][Out] ref int MinHeight, [In][Out] ref int MaxWidth, [In][Out] ref int MaxHeight);
}
