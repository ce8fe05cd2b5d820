using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	/// <summary>
	/// Managed event view of IScrollBoxXEvents; the event provider connects each handler to the
	/// control's connection point.
	/// </summary>
	[ComEventInterface(typeof(IScrollBoxXEvents), typeof(IScrollBoxXEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
	public interface IScrollBoxXEvents_Event
	{
		event IScrollBoxXEvents_OnCanResizeEventHandler OnCanResize;
		event IScrollBoxXEvents_OnClickEventHandler OnClick;
		event IScrollBoxXEvents_OnConstrainedResizeEventHandler OnConstrainedResize;
		event IScrollBoxXEvents_OnDblClickEventHandler OnDblClick;
		event IScrollBoxXEvents_OnResizeEventHandler OnResize;
		event IScrollBoxXEvents_onmousewheelEventHandler onmousewheel;
	}
}
