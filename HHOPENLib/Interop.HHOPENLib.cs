/*
 * Declares the managed COM interop types for a help-window control: the coclass wrapper
 * HhopenClass, its IDispatch interface _DHhopen, and an empty event interface with its sink
 * helper. Calls on HhopenClass or Hhopen go through the runtime's COM interop to the control by
 * dispatch ID. OpenHelp takes a help file and a section as BSTRs and returns an int, CloseHelp
 * takes nothing, and isHelpOpened reads or writes a flag. Because Hhopen carries
 * CoClass(HhopenClass), writing new Hhopen() in C# creates a HhopenClass instance.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace HHOPENLib
{
	#region TypeLibrary

	#region _DHhopenEvents_SinkHelper

	/// <summary>
	/// ClassInterfaceType.None stops COM from generating a class interface, so COM sees the sink
	/// only through _DHhopenEvents, which has no members.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class _DHhopenEvents_SinkHelper:HHOPENLib._DHhopenEvents
	{
		/// <summary>
		/// Public, and set to zero by the constructor; no code in this file changes it afterward.
		/// </summary>
		public int m_dwCookie;
		
		/// <summary>
		/// Internal, so only code in this assembly can create a sink.
		/// </summary>
		internal _DHhopenEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}

	#endregion

	#region Structures

	#endregion

	#region ConstGroups

	#endregion

	#region CoClasses

	#region HhopenClass
	/// <summary>
	/// CoClass HhopenClass wrapper class
	/// </summary>
	[ComImport,TypeLibType(34),Guid("130D7743-5F5A-11D1-B676-00A0C9697233"),ClassInterface(ClassInterfaceType.None),ComSourceInterfaces(typeof(HHOPENLib._DHhopenEvents))]
	public class HhopenClass : _DHhopen,Hhopen,_DHhopenEvents_Event
	{
		/// <summary>
		/// PreserveSig returns the control's int result as it is, instead of turning a failure
		/// HRESULT into an exception; InternalCall leaves the method body to the runtime's COM
		/// interop.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern int OpenHelp([MarshalAs(UnmanagedType.BStr)] string HelpFile,[MarshalAs(UnmanagedType.BStr)] string HelpSection);

		[MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void CloseHelp();

		/// <summary>
		/// Both the getter and the setter are sent to DISPID 1 on the control.
		/// </summary>
		[DispId(1)]
		public virtual extern bool isHelpOpened
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}
	}
	#endregion

	#endregion

	#region Interfaces

	#region _DHhopen
	/// <summary> 
	/// Interface _DHhopen 
	/// </summary>
	[ComImport,TypeLibType(0x1010),InterfaceType(ComInterfaceType.InterfaceIsIDispatch),Guid("130D7741-5F5A-11D1-B676-00A0C9697233")]
	public interface _DHhopen
	{	
		#region Methods

		/// <summary>
		/// These DISPIDs match those on HhopenClass, so a call through this interface or through
		/// the class reaches the same member.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[DispId(2)]
		int OpenHelp([MarshalAs(UnmanagedType.BStr)] string HelpFile,[MarshalAs(UnmanagedType.BStr)] string HelpSection);

		[MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[DispId(3)]
		void CloseHelp();
		#endregion

		#region Properties

		/// <summary>
		/// Dispatch ID 1: whether the help window is open.
		/// </summary>
		[DispId(1)]
		bool isHelpOpened
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}
		#endregion
}
	#endregion

	#region Hhopen
	/// <summary>
	/// Coclass interface Hhopen: the default interface joined with the events.
	/// </summary>
	[ComImport,Guid("130D7741-5F5A-11D1-B676-00A0C9697233"),CoClass(typeof(HhopenClass))]
	public interface Hhopen : _DHhopen,_DHhopenEvents_Event
	{
	}
	#endregion

	#region _DHhopenEvents
	/// <summary>
	/// Event dispinterface _DHhopenEvents; the control declares no events in it.
	/// </summary>
	[ComImport,TypeLibType(0x1000),InterfaceType(ComInterfaceType.InterfaceIsIDispatch),Guid("130D7742-5F5A-11D1-B676-00A0C9697233")]
	public interface _DHhopenEvents
	{
	}
	#endregion

	#region _DHhopenEvents_Event
	/// <summary>
	/// Managed event view of _DHhopenEvents; empty, as the event interface is.
	/// </summary>
	[ComVisible(false),TypeLibType(0x10)]
	public interface _DHhopenEvents_Event
	{
	}
	#endregion

	#endregion

	#endregion

}
