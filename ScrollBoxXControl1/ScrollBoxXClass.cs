/*
 * Wraps the creatable COM control class named by the Guid. Constructing it creates the COM object,
 * and each extern member is a stub that the runtime routes to that object. It implements
 * IScrollBoxX for method calls and exposes the control's events as .NET events, whose handlers
 * match the IScrollBoxXEvents callbacks.
 */
using stdole;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	/// <summary>
	/// ComSourceInterfaces takes a list that ends with a double null; here the list names only the
	/// one event interface.
	/// </summary>
	[Guid("13EAC499-36CC-11D7-A224-F420CCE10E70"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ScrollBoxXControl1.IScrollBoxXEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComImport]
	public class ScrollBoxXClass : IScrollBoxX, ScrollBoxX, IScrollBoxXEvents_Event
	{
		/// <summary>
		/// InternalCall on a ComImport class means these extern methods have no .NET body. The
		/// runtime forwards each call to the COM object using the DispId listed on it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-512)]
		public extern virtual void let_Font([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IFontDisp")] IFontDisp Value);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
		public extern virtual void DisableAutoRange();
		[DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void EnableAutoRange();
		[DispId(19), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void FlipChildren([In] bool AllLevels);
		[DispId(22), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int DrawTextBiDiModeFlags([In] int Flags);
		[DispId(23), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int DrawTextBiDiModeFlagsReadingOnly();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(24)]
		public extern virtual TxAlignment GetControlsAlignment();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
		public extern virtual void InitiateAction();
		[DispId(27), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsRightToLeft();
		[DispId(32), MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool UseRightToLeftAlignment();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(33)]
		public extern virtual bool UseRightToLeftReading();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(34)]
		public extern virtual bool UseRightToLeftScrollBar();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(39)]
		public extern virtual bool ClassNameIs([In][MarshalAs(UnmanagedType.BStr)] string Name);
		/// <summary>
		/// The events are extern too, so adding or removing a handler is carried out outside this
		/// class. A handler runs when the control fires the matching IScrollBoxXEvents callback.
		/// </summary>
		public extern virtual event IScrollBoxXEvents_OnCanResizeEventHandler OnCanResize;
		public extern virtual event IScrollBoxXEvents_OnClickEventHandler OnClick;
		public extern virtual event IScrollBoxXEvents_OnConstrainedResizeEventHandler OnConstrainedResize;
		public extern virtual event IScrollBoxXEvents_OnDblClickEventHandler OnDblClick;
		public extern virtual event IScrollBoxXEvents_OnResizeEventHandler OnResize;
		public extern virtual event IScrollBoxXEvents_onmousewheelEventHandler onmousewheel;
	}
}
