/*
 * Declares the managed COM interop types for a socket component. Two dual interfaces,
 * _CSocketMaster and _Socket, carry the callable methods. Two dispatch-only source interfaces,
 * __CSocketMaster and __Socket, carry seven events each. The ComImport classes CSocketMasterClass
 * and SocketClass bind each set to a coclass GUID. Managed code creates a class and calls its
 * extern members, which the runtime forwards to the registered component; the component raises
 * events by DispId, and they reach handlers typed by the delegates at the end. No field is
 * declared anywhere, so every value lives in the component, and GUIDs, DispIds and signatures must
 * keep the values the type library defines.
 */
namespace SocketMasterOCX
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The flags mark the interface hidden from browsers, dual (callable through its vtable or
    /// through IDispatch), non-extensible so no members appear at run time, and derived from
    /// IDispatch. None of its methods use PreserveSig, so a failure HRESULT from the component
    /// surfaces in managed code as an exception, such as COMException, rather than as a return
    /// value.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("16CC4633-2273-4997-9DC6-771BAA63ACAF")]
    [ComImport()]
    public interface _CSocketMaster
    {
        
        /// <summary>
        /// DispIds here must equal the type library values; the dual interface is called through
        /// its vtable, so member order must also stay as declared.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void WndProc([In()] int hwnd, [In()] int uMsg, [In()] int wParam, [In()] int lParam);
        
        /// <summary>
        /// Returns nothing, and a failing close reaches the caller as an exception, so code that
        /// closes during teardown may need to catch it.
        /// </summary>
        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseSck();
        
        /// <summary>
        /// Optional ref object parameters travel as VARIANTs (UnmanagedType.Struct); callers from
        /// C# must still pass a variable, and Type.Missing can stand in for an omitted argument.
        /// </summary>
        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Connect([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemoteHost, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemotePort);
        
        /// <summary>
        /// Bind takes the port first and the IP second, the reverse of Connect's host-then-port
        /// order, so positional arguments cannot be copied from one call to the other. Both travel
        /// as VARIANTs, so a port may arrive as a boxed number or a boxed string, depending on what
        /// the caller supplies.
        /// </summary>
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Bind([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalPort, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalIP);
        
        /// <summary>
        /// data is boxed into a VARIANT, so its runtime type decides what the component receives: a
        /// managed string marshals as a BSTR and a byte[] as a SAFEARRAY of bytes. Because the
        /// parameter is [In, Out], the component may replace it, and the caller's variable then
        /// holds whatever came back.
        /// </summary>
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SendData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data);
        
        /// <summary>
        /// data receives the read bytes or text; varType chooses the VARIANT type returned and
        /// maxLen limits how much is taken, both optional.
        /// </summary>
        [DispId(1610809380)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        /// <summary>
        /// Same signature as GetData; the name and identical shape indicate it reads without
        /// consuming, so a later GetData sees the same bytes.
        /// </summary>
        [DispId(1610809381)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PeekData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        /// <summary>
        /// Listen takes no endpoint arguments. Among the shown members, a local port or address is
        /// supplied through Bind, or on SocketClass through the LocalPort property.
        /// </summary>
        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Listen();
        
        /// <summary>
        /// requestID comes from the ConnectionRequest event and is passed by reference as the
        /// component declares it.
        /// </summary>
        [DispId(1610809386)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Accept([In(), Out()] ref int requestID);
    }
    
    /// <summary>
    /// This source interface is IDispatch-only, so the component fires each event by calling Invoke
    /// with its DispId. The numbers 1 to 7 therefore matter, not member order, and renumbering one
    /// stops that event from reaching managed handlers.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("9B46E619-BBD6-4003-AF88-17321E95EE08")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface __CSocketMaster
    {
        
        /// <summary>
        /// These event members use PreserveSig and return void, so the component never gets a
        /// failure HRESULT back from a managed handler; a handler that throws cannot report failure
        /// through the return value.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CloseSck();

        /// <summary>
        /// This Connect event takes no arguments and shares its name with the Connect method of
        /// _CSocketMaster. The two are told apart only by interface, and on CSocketMasterClass this
        /// event appears as ConnectEvent.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Connect();

        /// <summary>
        /// requestID is passed by value, so nothing a handler does to it changes the component's
        /// copy; Accept, by contrast, takes the same kind of value by reference.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConnectionRequest([In()] int requestID);
        
        /// <summary>
        /// bytesTotal arrives by value as a signed 32-bit int. The matching delegate,
        /// __CSocketMaster_DataArrivalEventHandler, repeats that single int parameter so a handler
        /// lines up with this dispatch call.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataArrival([In()] int bytesTotal);
        
        /// <summary>
        /// Description and CancelDisplay are passed by reference, so a handler can rewrite the
        /// message or set CancelDisplay to true, and the component reads both back after the call
        /// returns.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error([In()] short Number, [In(), Out(), MarshalAs(UnmanagedType.BStr)] ref string Description, [In()] int sCode, [In(), MarshalAs(UnmanagedType.BStr)] string Source, [In(), MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In(), Out()] ref bool CancelDisplay);
        
        /// <summary>
        /// The event carries no arguments, so a handler cannot tell from the event itself which
        /// send finished. Any tracking of outstanding sends must be kept by the caller.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SendComplete();
        
        /// <summary>
        /// Both counts are by-value signed 32-bit ints, so a handler works on copies. Unlike the
        /// ref parameters of Error, nothing it assigns to them reaches the component.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SendProgress([In()] int bytesSent, [In()] int bytesRemaining);
    }

    /// <summary>
    /// ComImport with a Guid makes `new CSocketMasterClass()` create the registered COM object by
    /// that class id instead of running managed code. ClassInterfaceType.None stops a class
    /// interface from being generated, so calls go through the listed interfaces. The
    /// ComSourceInterfaces string is a null-separated list ended by a double null, and it names
    /// __CSocketMaster as the only event source.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("SocketMasterOCX.__CSocketMaster\0\0")]
    [Guid("0DAF6279-E33B-4853-93E0-AE07C929C409")]
    [ComImport()]
    public class CSocketMasterClass : _CSocketMaster, CSocketMaster, __CSocketMaster_Event
    {
        /// <summary>
        /// Each extern member carries the same DispId as _CSocketMaster; changing one without the
        /// other breaks late-bound calls.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void WndProc([In()] int hwnd, [In()] int uMsg, [In()] int wParam, [In()] int lParam);

        /// <summary>
        /// Like every member here, this is virtual extern with no body: the runtime supplies the
        /// call into the COM object. For that reason its signature and DispId have to match
        /// _CSocketMaster exactly.
        /// </summary>
        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CloseSck();

        /// <summary>
        /// RemoteHost comes first, then RemotePort. Both are [In, Out], so after the call the
        /// caller's variables hold whatever the component left in them.
        /// </summary>
        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Connect([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemoteHost, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemotePort);

        /// <summary>
        /// Mirrors _CSocketMaster.Bind under DispId 1610809365, port first and IP second. That
        /// positional order must match the interface declaration.
        /// </summary>
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Bind([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalPort, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalIP);

        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SendData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data);

        /// <summary>
        /// GetData and PeekData share one signature but have separate DispIds, 1610809380 and
        /// 1610809381. Late-bound callers reach one or the other only by that number.
        /// </summary>
        [DispId(1610809380)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);

        [DispId(1610809381)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PeekData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);

        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Listen();

        /// <summary>
        /// requestID is [In, Out], so the component reads the int variable passed in and may
        /// overwrite it on return.
        /// </summary>
        [DispId(1610809386)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Accept([In(), Out()] ref int requestID);

        /// <summary>
        /// The events are named CloseSckEvent and ConnectEvent because the class already has
        /// methods called CloseSck and Connect, and C# does not allow an event and a method with
        /// the same name in one class. The dispatch names on __CSocketMaster stay CloseSck and
        /// Connect.
        /// </summary>
        public virtual extern event __CSocketMaster_CloseSckEventHandler CloseSckEvent;
        public virtual extern event __CSocketMaster_ConnectEventHandler ConnectEvent;
        /// <summary>
        /// The runtime handles adding and removing handlers on this ComImport class. The delegate
        /// type fixes the handler signature, which mirrors DispId 3 of __CSocketMaster.
        /// </summary>
        public virtual extern event __CSocketMaster_ConnectionRequestEventHandler ConnectionRequest;
        public virtual extern event __CSocketMaster_DataArrivalEventHandler DataArrival;
        /// <summary>
        /// With several handlers attached, the multicast delegate passes the same ref Description
        /// and CancelDisplay to each in turn. Each handler therefore sees what the previous one
        /// wrote, and the last values written are the ones returned.
        /// </summary>
        public virtual extern event __CSocketMaster_ErrorEventHandler Error;
        public virtual extern event __CSocketMaster_SendCompleteEventHandler SendComplete;
        public virtual extern event __CSocketMaster_SendProgressEventHandler SendProgress;
    }
    
    /// <summary>
    /// FControl flags this coclass as a control in the type library. Otherwise it follows the
    /// CSocketMasterClass pattern, with its own class id and __Socket as the only event source.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("SocketMasterOCX.__Socket\0\0")]
    [Guid("DECCEBB8-44BB-4483-9E8A-05DA1513F3F7")]
    [ComImport()]
    public class SocketClass : _Socket, Socket, __Socket_Event
    {
        /// <summary>
        /// Six properties have only a get accessor: SocketHandle, BytesReceived, LocalIP,
        /// LocalHostName, State and RemoteHostIP. C# rejects assignments to them at compile time.
        /// Protocol, Tag, LocalPort, RemoteHost and RemotePort can be both read and set.
        /// </summary>
        [DispId(1745027072)]
        public virtual extern ProtocolConstants Protocol
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Tag crosses as a BSTR in both directions. Nothing in its signature gives it a meaning,
        /// so it carries whatever string the caller stores.
        /// </summary>
        [DispId(1745027073)]
        public virtual extern string Tag
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)] set;
        }

        [DispId(1745027074)]
        public virtual extern int SocketHandle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(1745027075)]
        public virtual extern int BytesReceived
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// LocalIP and LocalHostName are returned as BSTRs, and the runtime builds a new managed
        /// string from the BSTR on each read.
        /// </summary>
        [DispId(1745027076)]
        public virtual extern string LocalIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        [DispId(1745027077)]
        public virtual extern string LocalHostName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        /// <summary>
        /// State arrives as an integer cast to SockState. A value outside 0 to 9 still converts
        /// without error, so a switch on it needs a default branch.
        /// </summary>
        [DispId(1745027078)]
        public virtual extern SockState State
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// LocalPort can be written, but LocalIP is read-only. Among the shown members, a local
        /// address can only be supplied through Bind's LocalIP argument.
        /// </summary>
        [DispId(1745027079)]
        public virtual extern int LocalPort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(1745027080)]
        public virtual extern string RemoteHostIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        /// <summary>
        /// RemoteHost and RemotePort are writable while RemoteHostIP is not. Connect's RemoteHost
        /// and RemotePort arguments are the other shown way of supplying these values.
        /// </summary>
        [DispId(1745027081)]
        public virtual extern string RemoteHost
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)] set;
        }

        [DispId(1745027082)]
        public virtual extern int RemotePort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The _Socket DispIds are numbered in a different order from _CSocketMaster, so the two
        /// interfaces cannot be swapped by DispId even where member names match.
        /// </summary>
        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Accept([In(), Out()] ref int requestID);
        
        /// <summary>
        /// Bind here has DispId 1610809368, not the 1610809365 it has on _CSocketMaster. SendData,
        /// at 1610809374, is the only method whose DispId is the same on both interfaces, and
        /// _Socket declares no WndProc.
        /// </summary>
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Bind([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalPort, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalIP);
        
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CloseSck();
        
        [DispId(1610809370)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Connect([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemoteHost, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemotePort);
        
        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Listen();
        
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PeekData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SendData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data);

        /// <summary>
        /// As on CSocketMasterClass, the Event suffix avoids a clash with the CloseSck and Connect
        /// methods. The handler types here are the __Socket delegates, not the __CSocketMaster
        /// ones.
        /// </summary>
        public virtual extern event __Socket_CloseSckEventHandler CloseSckEvent;
        public virtual extern event __Socket_ConnectEventHandler ConnectEvent;
        public virtual extern event __Socket_ConnectionRequestEventHandler ConnectionRequest;
        public virtual extern event __Socket_DataArrivalEventHandler DataArrival;
        public virtual extern event __Socket_ErrorEventHandler Error;
        public virtual extern event __Socket_SendCompleteEventHandler SendComplete;
        public virtual extern event __Socket_SendProgressEventHandler SendProgress;
    }
    
    /// <summary>
    /// Member order follows DispIds 1610809367 to 1610809374 in ascending order; for this dual
    /// interface the vtable layout depends on that order, so do not sort or reorder.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("C4CC3EF7-C229-4414-B918-CBB748C54E51")]
    [ComImport()]
    public interface _Socket
    {
        /// <summary>
        /// Properties carry the DispIds 1745027072 to 1745027082 (0x68030000 up), below the methods.
        /// </summary>
        [DispId(1745027072)]
        ProtocolConstants Protocol
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(1745027073)]
        string Tag
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)] set;
        }

        /// <summary>
        /// The same read-only declaration appears on SocketClass, which implements _Socket, so the
        /// two must stay identical.
        /// </summary>
        [DispId(1745027074)]
        int SocketHandle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(1745027075)]
        int BytesReceived
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(1745027076)]
        string LocalIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        [DispId(1745027077)]
        string LocalHostName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        [DispId(1745027078)]
        SockState State
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(1745027079)]
        int LocalPort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(1745027080)]
        string RemoteHostIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
        }

        [DispId(1745027081)]
        string RemoteHost
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)] set;
        }

        [DispId(1745027082)]
        int RemotePort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Accept([In(), Out()] ref int requestID);

        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Bind([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalPort, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object LocalIP);
        
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseSck();
        
        [DispId(1610809370)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Connect([In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemoteHost, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object RemotePort);
        
        /// <summary>
        /// GetData here is 1610809371 and PeekData is 1610809373, with Listen at 1610809372 between
        /// them. The two read methods are therefore not adjacent as they are on _CSocketMaster,
        /// where they sit at 1610809380 and 1610809381.
        /// </summary>
        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Listen();
        
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PeekData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object varType, [In(), Out(), Optional(), MarshalAs(UnmanagedType.Struct)] ref object maxLen);
        
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SendData([In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object data);
    }
    
    /// <summary>
    /// __Socket has its own GUID, even though its seven events match __CSocketMaster by DispId and
    /// signature. A handler subscribed through one source interface is tied to that interface's
    /// GUID.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("02423CFC-D925-4F7D-8B39-D6309D978C58")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface __Socket
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CloseSck();
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Connect();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConnectionRequest([In()] int requestID);
        
        /// <summary>
        /// FUiDefault marks DataArrival as the default event of the control; it does not change the
        /// signature.
        /// </summary>
        [DispId(4)]
        [TypeLibFunc(TypeLibFuncFlags.FUiDefault)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataArrival([In()] int bytesTotal);
        
        /// <summary>
        /// Same by-reference rules as the __CSocketMaster Error event: Description and
        /// CancelDisplay are written back to the component.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error([In()] short Number, [In(), Out(), MarshalAs(UnmanagedType.BStr)] ref string Description, [In()] int sCode, [In(), MarshalAs(UnmanagedType.BStr)] string Source, [In(), MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In(), Out()] ref bool CancelDisplay);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SendComplete();
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SendProgress([In()] int bytesSent, [In()] int bytesRemaining);
    }
    
    /// <summary>
    /// Only value 0 is declared, and it is exposed with its own type library GUID.
    /// </summary>
    [Guid("0EE06630-BF7F-4539-AF97-1966B668E5CA")]
    public enum DestResolucion
    {
        /// <summary>
        /// destConnect is also default(DestResolucion), so an unassigned variable of this type
        /// already holds it.
        /// </summary>
        destConnect = 0,
    }
    
    /// <summary>
    /// Reading or writing Protocol marshals this enum as its underlying 32-bit int.
    /// </summary>
    [Guid("DA2E7980-F67F-48F4-90B5-5919FEB80E76")]
    public enum ProtocolConstants
    {
        /// <summary>
        /// Numeric values must stay as they are; the COM component compares against these integers.
        /// </summary>
        sckTCPProtocol = 0,
        /// <summary>
        /// A cast integer other than 0 or 1 still compiles when assigned to Protocol and crosses to
        /// the component with no check on the managed side.
        /// </summary>
        sckUDPProtocol = 1,
    }
    
    /// <summary>
    /// Values are the raw integers the component uses for socket state; 0 is closed and 9 is error,
    /// so never renumber them.
    /// </summary>
    [Guid("64443AA2-EA88-4DC4-B64E-5DDAE0E7F236")]
    public enum SockState
    {
        /// <summary>
        /// sckClosed is also default(SockState), so an uninitialized SockState field in managed
        /// code reads as closed.
        /// </summary>
        sckClosed = 0,
        sckOpen = 1,
        sckListening = 2,
        sckConnectionPending = 3,
        sckResolvingHost = 4,
        sckHostResolved = 5,
        sckConnecting = 6,
        /// <summary>
        /// For example, a State read returning 7 maps to sckConnected. A range test such as `State
        /// &gt;= SockState.sckConnecting` (6) also takes in 7, 8 and 9, so code written that way
        /// depends on this exact ordering.
        /// </summary>
        sckConnected = 7,
        sckClosing = 8,
        sckError = 9,
    }
    
    /// <summary>
    /// ComVisible(false) keeps these event delegates out of COM; their signatures must match the
    /// matching members of __CSocketMaster.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSocketMaster_CloseSckEventHandler();
    
    [ComVisible(false)]
    public delegate void __CSocketMaster_ConnectEventHandler();
    
    /// <summary>
    /// requestID is by value, matching DispId 3 of __CSocketMaster.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSocketMaster_ConnectionRequestEventHandler([In()] int requestID);
    
    /// <summary>
    /// A method such as `void OnData(int bytesTotal)` converts to this delegate, but one taking
    /// long would not, because delegate parameter types must match exactly for value types.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSocketMaster_DataArrivalEventHandler([In()] int bytesTotal);
    
    /// <summary>
    /// ref parameters let handler changes to Description and CancelDisplay flow back to the
    /// component.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSocketMaster_ErrorEventHandler([In()] short Number, [In(), Out(), MarshalAs(UnmanagedType.BStr)] ref string Description, [In()] int sCode, [In(), MarshalAs(UnmanagedType.BStr)] string Source, [In(), MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In(), Out()] ref bool CancelDisplay);
    
    [ComVisible(false)]
    public delegate void __CSocketMaster_SendCompleteEventHandler();
    
    /// <summary>
    /// Both ints are copies, so nothing a handler assigns to them reaches the component.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSocketMaster_SendProgressEventHandler([In()] int bytesSent, [In()] int bytesRemaining);
    
    /// <summary>
    /// Delegates for the __Socket source; they mirror the __CSocketMaster ones but stay separate
    /// types, so handlers are not interchangeable without wrapping.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Socket_CloseSckEventHandler();
    
    [ComVisible(false)]
    public delegate void __Socket_ConnectEventHandler();
    
    /// <summary>
    /// Same shape as __CSocketMaster_ConnectionRequestEventHandler, but a method group must be
    /// converted to this type separately to subscribe on SocketClass.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Socket_ConnectionRequestEventHandler([In()] int requestID);
    
    [ComVisible(false)]
    public delegate void __Socket_DataArrivalEventHandler([In()] int bytesTotal);
    
    /// <summary>
    /// Same ref rules as __CSocketMaster_ErrorEventHandler. Number is a 16-bit short (range -32768
    /// to 32767) while sCode is a 32-bit int, so the two error codes have different ranges.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Socket_ErrorEventHandler([In()] short Number, [In(), Out(), MarshalAs(UnmanagedType.BStr)] ref string Description, [In()] int sCode, [In(), MarshalAs(UnmanagedType.BStr)] string Source, [In(), MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In(), Out()] ref bool CancelDisplay);
    
    [ComVisible(false)]
    public delegate void __Socket_SendCompleteEventHandler();
    
    /// <summary>
    /// bytesSent and bytesRemaining are by-value copies, so changes inside a handler stay local to
    /// it.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Socket_SendProgressEventHandler([In()] int bytesSent, [In()] int bytesRemaining);
}
