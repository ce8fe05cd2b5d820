/*
 * Receives IScrollBoxXEvents calls and forwards each one to the matching delegate field, doing
 * nothing when that field is null. The fields are public, so whatever code wires up the sink sets
 * the delegates and m_dwCookie directly. The sink keeps no other state.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IScrollBoxXEvents_SinkHelper : IScrollBoxXEvents
	{
		public int m_dwCookie;
		public IScrollBoxXEvents_OnCanResizeEventHandler m_OnCanResizeDelegate;
		public IScrollBoxXEvents_OnClickEventHandler m_OnClickDelegate;
		public IScrollBoxXEvents_OnConstrainedResizeEventHandler m_OnConstrainedResizeDelegate;
		public IScrollBoxXEvents_OnDblClickEventHandler m_OnDblClickDelegate;
		public IScrollBoxXEvents_OnResizeEventHandler m_OnResizeDelegate;
		public IScrollBoxXEvents_onmousewheelEventHandler m_onmousewheelDelegate;
		/// <summary>
		/// Passing a, b and c by ref hands the control's own variables to the handler, so its edits
		/// to the size or the Resize flag travel back. With no handler, the values return
		/// unchanged.
		/// </summary>
		public void OnCanResize(ref int a, ref int b, ref bool c)
		{
			if (this.m_OnCanResizeDelegate != null)
			{
				this.m_OnCanResizeDelegate(ref a, ref b, ref c);
				return;
			}
		}
		public void OnClick()
		{
			if (this.m_OnClickDelegate != null)
			{
				this.m_OnClickDelegate();
				return;
			}
		}
		public void OnConstrainedResize(ref int a, ref int b, ref int c, ref int d)
		{
			if (this.m_OnConstrainedResizeDelegate != null)
			{
				this.m_OnConstrainedResizeDelegate(ref a, ref b, ref c, ref d);
				return;
			}
		}
		public void OnDblClick()
		{
			if (this.m_OnDblClickDelegate != null)
			{
				this.m_OnDblClickDelegate();
				return;
			}
		}
		public void OnResize()
		{
			if (this.m_OnResizeDelegate != null)
			{
				this.m_OnResizeDelegate();
				return;
			}
		}
		public void onmousewheel(int a)
		{
			if (this.m_onmousewheelDelegate != null)
			{
				this.m_onmousewheelDelegate(a);
				return;
			}
		}
		/// <summary>
		/// Internal, so only this assembly can create sinks; each one starts with m_dwCookie at 0
		/// and no handlers.
		/// </summary>
		internal IScrollBoxXEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_OnCanResizeDelegate = null;
			this.m_OnClickDelegate = null;
			this.m_OnConstrainedResizeDelegate = null;
			this.m_OnDblClickDelegate = null;
			this.m_OnResizeDelegate = null;
			this.m_onmousewheelDelegate = null;
		}
	}
}
