/*
 * Declares the control's dual COM interface, so its methods can be reached through IDispatch by
 * the DispId numbers and also through the vtable. ComImport means the methods are implemented by
 * the COM object, not in .NET.
 */
using stdole;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	[Guid("13EAC495-36CC-11D7-A224-F420CCE10E70"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[ComImport]
	public interface IScrollBoxX
	{
		/// <summary>
		/// Dispatch ID -512 is the standard OLE font property; let_Font is its property-put form
		/// and takes a stdole IFontDisp.
		/// </summary>
		[DispId(-512)]
		void let_Font([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IFontDisp")] IFontDisp Value);
		[DispId(13)]
		void DisableAutoRange();
		[DispId(14)]
		void EnableAutoRange();
		[DispId(19)]
		void FlipChildren([In] bool AllLevels);
		[DispId(22)]
		int DrawTextBiDiModeFlags([In] int Flags);
		[DispId(23)]
		int DrawTextBiDiModeFlagsReadingOnly();
		[DispId(24)]
		TxAlignment GetControlsAlignment();
		[DispId(26)]
		void InitiateAction();
		[DispId(27)]
		bool IsRightToLeft();
		[DispId(32)]
		bool UseRightToLeftAlignment();
		[DispId(33)]
		bool UseRightToLeftReading();
		[DispId(34)]
		bool UseRightToLeftScrollBar();
		[DispId(39)]
		bool ClassNameIs([In][MarshalAs(UnmanagedType.BStr)] string Name);
	}
}
