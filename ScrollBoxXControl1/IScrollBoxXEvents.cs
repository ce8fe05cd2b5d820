/*
 * Describes the dispatch-only event interface that the control calls back on. A .NET sink
 * implements it, and each call arrives by its DispId, so these numbers must match the control's.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[ComImport, Guid("13EAC497-36CC-11D7-A224-F420CCE10E70"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface IScrollBoxXEvents
	{
		/// <summary>
		/// The ref parameters are in/out, so a handler can change the proposed size or clear
		/// Resize, and the control reads the values back.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
		void OnCanResize([In][Out] ref int NewWidth, [In][Out] ref int NewHeight, [In][Out] ref bool Resize);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
		void OnClick();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
		void OnConstrainedResize([In][Out] ref int MinWidth, [In][Out] ref int MinHeight, [In][Out] ref int MaxWidth, [In][Out] ref int MaxHeight);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
		void OnDblClick();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
		void OnResize();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(22)]
		void onmousewheel([In] int wheeldelta);
	}
}
