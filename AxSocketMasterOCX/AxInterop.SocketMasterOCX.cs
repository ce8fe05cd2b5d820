/*
 * Wraps a COM socket control, reached through the `_Socket` interface, in an ActiveX host so it
 * can be placed on a form and used like a managed control. `AttachInterfaces` stores the control's
 * interface in `ocx`. `CreateSink` then uses `ocx` to connect an `AxSocketEventMulticaster`, built
 * around this host, to the control's `__Socket` connection point, so it depends on `ocx` already
 * being set. Every property and method first checks `ocx` and throws
 * `InvalidActiveXStateException` when it is null, then forwards the call unchanged. Event calls
 * enter through the internal `Raise` methods, which hand the delegates and the argument classes at
 * the end of the file to subscribers.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using SocketMasterOCX;
using AxHost = ActiveXHost.AxHost;

namespace AxSocketMasterOCX
{
    /// <summary>
    /// `DefaultEvent` makes `CloseSckEvent` the event a designer wires up by default, and
    /// `ClsidAttribute` carries the same class ID that the constructor passes to the base host.
    /// </summary>
    [DefaultEvent("CloseSckEvent")]
    [DesignTimeVisible(true)]
    [ClsidAttribute("{deccebb8-44bb-4483-9e8a-05da1513f3f7}")]
    public class AxSocket : AxHost
    {
        #region Instance fields
        /// <summary>
        /// Stays null until `AttachInterfaces` succeeds; the null check at the top of every member
        /// below is the only guard against using the control before that.
        /// </summary>
        private _Socket ocx;
        /// <summary>
        /// Held in a field so the sink object stays referenced for as long as the connection made
        /// in `CreateSink` is live.
        /// </summary>
        private AxSocketEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only by `CreateSink`; if that failed, this is still null when `DetachSink` runs, and
        /// the resulting exception is swallowed there.
        /// </summary>
        private ConnectionPointCookie cookie;
        #endregion

        #region Constructor
        /// <summary>
        /// The base constructor receives the class ID without braces; it must stay identical to the
        /// one in `ClsidAttribute`.
        /// </summary>
        public AxSocket() : base("deccebb8-44bb-4483-9e8a-05da1513f3f7") { }
        #endregion

        #region Events
        /// <summary>
        /// Backing delegate for `CloseSckEvent`; only `RaiseOnCloseSckEvent` invokes it.
        /// </summary>
        private EventHandler handler1;
        public event EventHandler CloseSckEvent
        {
            // `Synchronized` on an instance accessor locks on this object, so concurrent adds and
            // removes cannot lose a subscription; the same pattern repeats for every event below.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler1 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler1 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `ConnectEvent`, invoked by `RaiseOnConnectEvent`.
        /// </summary>
        private EventHandler handler2;
        public event EventHandler ConnectEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler2 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler2 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `ConnectionRequest`; its argument carries the request ID that
        /// `Accept` takes.
        /// </summary>
        private __Socket_ConnectionRequestEventHandler handler3;
        public event __Socket_ConnectionRequestEventHandler ConnectionRequest
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler3 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler3 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `DataArrival`; the argument reports `bytesTotal`, which a handler
        /// can use before calling `GetData` or `PeekData`.
        /// </summary>
        private __Socket_DataArrivalEventHandler handler4;
        public event __Socket_DataArrivalEventHandler DataArrival
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler4 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler4 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `Error`, whose argument bundles the control's seven error
        /// parameters.
        /// </summary>
        private __Socket_ErrorEventHandler handler5;
        public event __Socket_ErrorEventHandler Error
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler5 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler5 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `SendComplete`, invoked by `RaiseOnSendComplete`.
        /// </summary>
        private EventHandler handler6;
        public event EventHandler SendComplete
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler6 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler6 -= value;
            }
        }
        /// <summary>
        /// Backing delegate for `SendProgress`, reporting bytes sent and bytes remaining.
        /// </summary>
        private __Socket_SendProgressEventHandler handler7;
        public event __Socket_SendProgressEventHandler SendProgress
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                handler7 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                handler7 -= value;
            }
        }
        #endregion

        #region Properties
        /// <summary>
        /// `DispId` gives the dispatch ID each property is bound to; the eleven properties count
        /// down from 1745027082 to 1745027072. `Hidden` keeps the designer from writing these
        /// values into generated code.
        /// </summary>
        [DispId(1745027082)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int RemotePort
        {
            get
            {
                if (ocx == null)
                {
                    // Thrown rather than returning a default, naming the member and the kind of
                    // access so the failure points at the call made before attachment.
                    throw new AxHost.InvalidActiveXStateException("RemotePort", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RemotePort;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("RemotePort", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RemotePort = value;
            }
        }

        [DispId(1745027081)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string RemoteHost
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("RemoteHost", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RemoteHost;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("RemoteHost", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RemoteHost = value;
            }
        }
        /// <summary>
        /// Read-only: only a getter is forwarded.
        /// </summary>
        [DispId(1745027080)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string RemoteHostIP
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("RemoteHostIP", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RemoteHostIP;
            }
        }

        [DispId(1745027079)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LocalPort
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LocalPort", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LocalPort;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LocalPort", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.LocalPort = value;
            }
        }
        /// <summary>
        /// Reads the control's `State` property and returns it as `SockState`.
        /// </summary>
        [DispId(1745027078)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual SockState CtlState
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlState", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.State;
            }
        }
        [DispId(1745027077)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string LocalHostName
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LocalHostName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LocalHostName;
            }
        }

        [DispId(1745027076)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string LocalIP
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LocalIP", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LocalIP;
            }
        }

        /// <summary>
        /// Read-only count forwarded from the control on each access; nothing is cached on the host
        /// side.
        /// </summary>
        [DispId(1745027075)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BytesReceived
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("BytesReceived", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BytesReceived;
            }
        }
        [DispId(1745027074)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SocketHandle
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("SocketHandle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SocketHandle;
            }
        }
        /// <summary>
        /// Reads and writes the control's own `Tag` string, not any value stored by the host.
        /// </summary>
        [DispId(1745027073)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string CtlTag
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlTag", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Tag;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlTag", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Tag = value;
            }
        }

        /// <summary>
        /// Both accessors pass the `ProtocolConstants` value straight through, with no range check
        /// on the host side.
        /// </summary>
        [DispId(1745027072)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ProtocolConstants Protocol
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Protocol", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Protocol;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Protocol", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Protocol = value;
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Takes a request ID by reference, such as the `requestID` delivered in a
        /// `ConnectionRequest` argument, and forwards it to the control.
        /// </summary>
        public virtual void Accept(ref int requestID)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Accept", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Accept(ref requestID);
        }
        public virtual void Bind()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Bind", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // `Type.Missing` fills both optional parameters so the control applies its own
            // defaults. Because `MethodInfo.Invoke` is used, any exception from the control
            // arrives wrapped in `TargetInvocationException`, unlike the two-argument overload.
            Object[] paramsArray = new Object[] { Type.Missing, Type.Missing };
            Type t = typeof(_Socket);
            t.GetMethod("Bind").Invoke(ocx, paramsArray);
        }
        /// <summary>
        /// Passes both values by reference directly to the control; either may hold `Type.Missing`
        /// to leave that argument out.
        /// </summary>
        public virtual void Bind(ref object localPort, ref object localIP)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Bind", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Bind(ref localPort, ref localIP);
        }
        /// <summary>
        /// Forwarded directly; no state is changed on the host side.
        /// </summary>
        public virtual void CloseSck()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CloseSck", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.CloseSck();
        }
        public virtual void Connect()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Connect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Same reflection route as `Bind()`: both optional arguments are `Type.Missing`, so
            // the control falls back on its own `RemoteHost` and `RemotePort` values or defaults.
            Object[] paramsArray = new Object[] { Type.Missing, Type.Missing };
            Type t = typeof(_Socket);
            t.GetMethod("Connect").Invoke(ocx, paramsArray);
        }
        /// <summary>
        /// Direct call; the control may write back into either by-reference argument.
        /// </summary>
        public virtual void Connect(ref object remoteHost, ref object remotePort)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Connect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Connect(ref remoteHost, ref remotePort);
        }
        public virtual void GetData(ref object data)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The caller's `data` goes in slot 0, and the type and length arguments are left as
            // `Type.Missing`.
            Object[] paramsArray = new Object[] { data, Type.Missing, Type.Missing };
            Type t = typeof(_Socket);
            t.GetMethod("GetData").Invoke(ocx, paramsArray);
            // `Invoke` writes by-reference results back into the argument array, so the value must
            // be copied out here. For example, a caller passing null gets the received value from
            // `paramsArray[0]`; without this line it would still hold null.
            data = paramsArray[0];
        }
        /// <summary>
        /// Full form: all three arguments pass through by reference, letting the caller choose the
        /// variant type and the maximum length.
        /// </summary>
        public virtual void GetData(ref object data, ref object varType, ref object maxLen)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.GetData(ref data, ref varType, ref maxLen);
        }
        /// <summary>
        /// Forwarded directly; the host does not check `LocalPort` or `State` first.
        /// </summary>
        public virtual void Listen()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Listen", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Listen();
        }
        public virtual void PeekData(ref object data)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("PeekData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Same shape as `GetData(ref object)`: the data goes in slot 0, the optional arguments
            // are `Type.Missing`, and slot 0 is copied back after the call.
            Object[] paramsArray = new Object[] { data, Type.Missing, Type.Missing };
            Type t = typeof(_Socket);
            t.GetMethod("PeekData").Invoke(ocx, paramsArray);
            data = paramsArray[0];
        }
        /// <summary>
        /// Full form of `PeekData`, with all three by-reference arguments passed straight through.
        /// </summary>
        public virtual void PeekData(ref object data, ref object varType, ref object maxLen)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("PeekData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.PeekData(ref data, ref varType, ref maxLen);
        }
        /// <summary>
        /// The only overload, so no reflection is needed; `data` is passed by reference as the
        /// interface requires.
        /// </summary>
        public virtual void SendData(ref object data)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SendData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SendData(ref data);
        }
        #endregion

        #region Interface management
        /// <summary>
        /// Builds the multicaster around this host and connects it to the control's `__Socket`
        /// connection point. Any failure is swallowed, so the control then works but none of the
        /// events fire.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxSocketEventMulticaster(this);
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(__Socket));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Breaks the event connection. A null cookie or a failed disconnect is swallowed, so
        /// teardown never throws from here.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Casts the object from `GetOcx` to `_Socket`. If either step throws, the exception is
        /// swallowed, `ocx` stays null, and every later member call raises
        /// `InvalidActiveXStateException`.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (_Socket)GetOcx();
            }
            catch (Exception)
            {
            }
        }
        #endregion

        #region delegates management
        /// <summary>
        /// Invokes subscribers only when at least one is attached; an exception thrown by a handler
        /// propagates back to whoever called this method. The same applies to each `Raise` method
        /// below.
        /// </summary>
        internal void RaiseOnCloseSckEvent(object sender, EventArgs e)
        {
            if (handler1 != null)
                handler1(sender, e);
        }
        internal void RaiseOnConnectEvent(object sender, EventArgs e)
        {
            if (handler2 != null)
                handler2(sender, e);
        }
        /// <summary>
        /// Forwards the request-ID argument object unchanged, so every handler sees the same
        /// instance.
        /// </summary>
        internal void RaiseOnConnectionRequest(object sender, __Socket_ConnectionRequestEvent e)
        {
            if (handler3 != null)
                handler3(sender, e);
        }
        internal void RaiseOnDataArrival(object sender, __Socket_DataArrivalEvent e)
        {
            if (handler4 != null)
                handler4(sender, e);
        }
        /// <summary>
        /// Passes the same mutable argument object to every handler, so a change one handler makes,
        /// such as to `cancelDisplay`, is visible to the next.
        /// </summary>
        internal void RaiseOnError(object sender, __Socket_ErrorEvent e)
        {
            if (handler5 != null)
                handler5(sender, e);
        }
        internal void RaiseOnSendComplete(object sender, EventArgs e)
        {
            if (handler6 != null)
                handler6(sender, e);
        }
        internal void RaiseOnSendProgress(object sender, __Socket_SendProgressEvent e)
        {
            if (handler7 != null)
                handler7(sender, e);
        }
        #endregion
    }

    #region define event handler types
    /// <summary>
    /// Delegate types for the events whose data does not fit `EventArgs`; each takes one of the
    /// argument classes below.
    /// </summary>
    public delegate void __Socket_ConnectionRequestEventHandler(object sender, __Socket_ConnectionRequestEvent e);
    public delegate void __Socket_DataArrivalEventHandler(object sender, __Socket_DataArrivalEvent e);
    public delegate void __Socket_ErrorEventHandler(object sender, __Socket_ErrorEvent e);
    public delegate void __Socket_SendProgressEventHandler(object sender, __Socket_SendProgressEvent e);
    #endregion

    #region define event classes
    /// <summary>
    /// The argument classes expose plain public fields set once by their constructors; none derive
    /// from `EventArgs`, and nothing stops a handler from changing them.
    /// </summary>
    public class __Socket_ConnectionRequestEvent
    {
        /// <summary>
        /// ID of the pending incoming connection, the value a handler can pass to `Accept`.
        /// </summary>
        public int requestID;

        public __Socket_ConnectionRequestEvent(int requestID)
        {
            this.requestID = requestID;
        }
    }

    public class __Socket_DataArrivalEvent
    {
        /// <summary>
        /// Number of bytes the control reported for this arrival.
        /// </summary>
        public int bytesTotal;

        public __Socket_DataArrivalEvent(int bytesTotal)
        {
            this.bytesTotal = bytesTotal;
        }
    }

    /// <summary>
    /// Carries the seven error parameters in constructor order; `cancelDisplay` is a writable
    /// field, but nothing shown reads it back after handlers run.
    /// </summary>
    public class __Socket_ErrorEvent
    {
        public short number;
        public string description;
        public int sCode;
        public string source;
        public string helpFile;
        public int helpContext;
        public bool cancelDisplay;

        public __Socket_ErrorEvent(short number, string description, int sCode, string source,
            string helpFile, int helpContext, bool cancelDisplay)
        {
            this.number = number;
            this.description = description;
            this.sCode = sCode;
            this.source = source;
            this.helpFile = helpFile;
            this.helpContext = helpContext;
            this.cancelDisplay = cancelDisplay;
        }
    }

    /// <summary>
    /// For example, a progress report of 1024 sent and 3072 remaining describes a 4096-byte send;
    /// the two values are stored exactly as given.
    /// </summary>
    public class __Socket_SendProgressEvent
    {
        public int bytesSent;
        public int bytesRemaining;

        public __Socket_SendProgressEvent(int bytesSent, int bytesRemaining)
        {
            this.bytesSent = bytesSent;
            this.bytesRemaining = bytesRemaining;
        }
    }
    #endregion
}
