/*
 * Wraps the ScrollBoxX ActiveX control so .NET code can call its methods and subscribe to its
 * events. AttachInterfaces casts the object returned by GetOcx to IScrollBoxX and keeps it in ocx,
 * and each public method checks ocx and then forwards the call with its arguments and result
 * unchanged. CreateSink builds an AxScrollBoxXEventMulticaster bound to this wrapper and connects
 * it to the control's IScrollBoxXEvents connection point, keeping the cookie so DetachSink can
 * disconnect it. Events flow back the other way: the multicaster calls the internal RaiseOn
 * methods, which invoke the delegates stored by the six event accessors. CreateSink uses ocx, so
 * it has to run after AttachInterfaces.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ScrollBoxXControl1;
using AxHost = ActiveXHost.AxHost;

namespace AxScrollBoxXControl1
{
    /// <summary>
    /// Wrapper of the ScrollBoxX control, a scrolling container: child controls go into its
    /// Controls collection. The CLSID here must match the string passed to the base constructor.
    /// </summary>
    [DefaultEvent("OnCanResize")]
    [DesignTimeVisible(true)]
    [AxHost.ClsidAttribute("{13eac499-36cc-11d7-a224-f420cce10e70}")]
    public class AxScrollBoxX : AxHost
    {
        #region Instance fields
        /// <summary>
        /// Set only by AttachInterfaces; while it is null every method below throws
        /// InvalidActiveXStateException.
        /// </summary>
        private IScrollBoxX ocx;
        /// <summary>
        /// Built in CreateSink with this wrapper as its parent, and held here so the sink object
        /// stays referenced for as long as the wrapper is.
        /// </summary>
        private AxScrollBoxXEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the connection made in CreateSink so that DetachSink can disconnect it; it stays
        /// null until a connection succeeds.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        #endregion

        #region Constructor
        public AxScrollBoxX() : base("13eac499-36cc-11d7-a224-f420cce10e70") { }
        #endregion

        #region Events
        /// <summary>
        /// The multicaster fires each event through the matching RaiseOn method.
        /// </summary>
        private IScrollBoxXEvents_OnCanResizeEventHandler handler1;
        /// <summary>
        /// Handlers are combined into handler1 and run in subscription order when the event is
        /// raised; adding the same handler twice makes it run twice.
        /// </summary>
        public event IScrollBoxXEvents_OnCanResizeEventHandler OnCanResize
        {
            // Synchronized takes a lock on this instance, so concurrent add and remove calls on
            // any of these six events are serialized; the RaiseOn methods take no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Adding null leaves handler1 unchanged.
                handler1 += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Removes the last matching occurrence; removing a handler that was never added
                // leaves handler1 as it was.
                handler1 -= value;
            }
        }

        private EventHandler handler2;
        /// <summary>
        /// OnClick, OnDblClick and OnResize carry plain EventArgs, so their handlers get no data
        /// from the control.
        /// </summary>
        public event EventHandler OnClick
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

        private IScrollBoxXEvents_OnConstrainedResizeEventHandler handler3;
        public event IScrollBoxXEvents_OnConstrainedResizeEventHandler OnConstrainedResize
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

        private EventHandler handler4;
        public event EventHandler OnDblClick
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

        private EventHandler handler5;
        public event EventHandler OnResize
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

        private IScrollBoxXEvents_onmousewheelEventHandler handler6;
        public event IScrollBoxXEvents_onmousewheelEventHandler onmousewheel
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
        #endregion

        #region Methods
        /// <summary>
        /// Every method in this region has the same shape: a null ocx means AttachInterfaces never
        /// obtained the control interface, so the call fails with the method's own name and
        /// MethodInvoke instead of a NullReferenceException; otherwise it goes straight to the
        /// control.
        /// </summary>
        public virtual void DisableAutoRange()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisableAutoRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.DisableAutoRange();
        }

        public virtual void EnableAutoRange()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("EnableAutoRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.EnableAutoRange();
        }

        /// <summary>
        /// allLevels is passed through unchanged; what it selects is up to the control.
        /// </summary>
        public virtual void FlipChildren(bool allLevels)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("FlipChildren", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FlipChildren(allLevels);
        }

        /// <summary>
        /// The flags value and the returned int pass through untouched.
        /// </summary>
        public virtual int DrawTextBiDiModeFlags(int flags)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlags", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.DrawTextBiDiModeFlags(flags);
        }

        public virtual int DrawTextBiDiModeFlagsReadingOnly()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.DrawTextBiDiModeFlagsReadingOnly();
        }

        /// <summary>
        /// Returns the control's TxAlignment value as it comes.
        /// </summary>
        public virtual ScrollBoxXControl1.TxAlignment GetControlsAlignment()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetControlsAlignment", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetControlsAlignment();
        }

        public virtual void InitiateAction()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("InitiateAction", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.InitiateAction();
        }

        public virtual bool IsRightToLeft()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("IsRightToLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsRightToLeft();
        }

        public virtual bool UseRightToLeftAlignment()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftAlignment", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.UseRightToLeftAlignment();
        }

        public virtual bool UseRightToLeftReading()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftReading", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.UseRightToLeftReading();
        }

        public virtual bool UseRightToLeftScrollBar()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftScrollBar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.UseRightToLeftScrollBar();
        }

        /// <summary>
        /// name is forwarded as given, null included; the comparison itself is done by the control.
        /// </summary>
        public virtual bool ClassNameIs(string name)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClassNameIs", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClassNameIs(name);
        }
        #endregion

        #region Interface management
        protected override void CreateSink()
        {
            try
            {
                // The multicaster is created first because the connection needs an existing sink
                // object to deliver events to.
                eventMulticaster = new AxScrollBoxXEventMulticaster(this);
                // Reads ocx, so AttachInterfaces must have set it already. Any exception here is
                // caught and dropped, and cookie then keeps its previous value.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(IScrollBoxXEvents));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never set cookie, the resulting exception is caught here, so
                // DetachSink returns quietly either way; cookie is not cleared afterwards.
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If GetOcx throws or its object does not implement IScrollBoxX, the exception is
                // caught and ocx keeps its old value, so while it is null the methods keep
                // throwing InvalidActiveXStateException.
                ocx = (IScrollBoxX)GetOcx();
            }
            catch (Exception)
            {
            }
        }
        #endregion

        #region delegates management
        /// <summary>
        /// With no subscribers the event is dropped. Otherwise the handlers run synchronously on
        /// the caller's thread, and an exception from one of them stops the rest and propagates
        /// back to the caller.
        /// </summary>
        internal void RaiseOnOnCanResize(object sender, IScrollBoxXEvents_OnCanResizeEvent e)
        {
            if (handler1 != null)
                handler1(sender, e);
        }

        internal void RaiseOnOnClick(object sender, EventArgs e)
        {
            if (handler2 != null)
                handler2(sender, e);
        }

        internal void RaiseOnOnConstrainedResize(object sender, IScrollBoxXEvents_OnConstrainedResizeEvent e)
        {
            if (handler3 != null)
                handler3(sender, e);
        }

        internal void RaiseOnOnDblClick(object sender, EventArgs e)
        {
            if (handler4 != null)
                handler4(sender, e);
        }

        internal void RaiseOnOnResize(object sender, EventArgs e)
        {
            if (handler5 != null)
                handler5(sender, e);
        }

        internal void RaiseOnonmousewheel(object sender, IScrollBoxXEvents_onmousewheelEvent e)
        {
            if (handler6 != null)
                handler6(sender, e);
        }
        #endregion
    }

    #region define event handler types
    /// <summary>
    /// Only the three events that carry data get their own delegate types; the rest use
    /// EventHandler.
    /// </summary>
    public delegate void IScrollBoxXEvents_OnCanResizeEventHandler(object sender, IScrollBoxXEvents_OnCanResizeEvent e);
    public delegate void IScrollBoxXEvents_OnConstrainedResizeEventHandler(object sender, IScrollBoxXEvents_OnConstrainedResizeEvent e);
    public delegate void IScrollBoxXEvents_onmousewheelEventHandler(object sender, IScrollBoxXEvents_onmousewheelEvent e);
    #endregion

    #region define event classes
    /// <summary>
    /// A handler may change the proposed size or set resize to false; the multicaster hands the
    /// fields back to the control.
    /// </summary>
    public class IScrollBoxXEvents_OnCanResizeEvent
    {
        /// <summary>
        /// These are public fields, not properties, so a handler writes them directly on the one
        /// instance that every later handler also sees.
        /// </summary>
        public int newWidth;
        public int newHeight;
        public bool resize;

        public IScrollBoxXEvents_OnCanResizeEvent(int newWidth, int newHeight, bool resize)
        {
            this.newWidth = newWidth;
            this.newHeight = newHeight;
            this.resize = resize;
        }
    }

    public class IScrollBoxXEvents_OnConstrainedResizeEvent
    {
        /// <summary>
        /// The limits arrive as four separate ints, and the constructor does not check that a
        /// minimum is at most its maximum, so whatever values the control sends are kept.
        /// </summary>
        public int minWidth;
        public int minHeight;
        public int maxWidth;
        public int maxHeight;

        public IScrollBoxXEvents_OnConstrainedResizeEvent(int minWidth, int minHeight, int maxWidth, int maxHeight)
        {
            this.minWidth = minWidth;
            this.minHeight = minHeight;
            this.maxWidth = maxWidth;
            this.maxHeight = maxHeight;
        }
    }

    public class IScrollBoxXEvents_onmousewheelEvent
    {
        /// <summary>
        /// Stored exactly as received; its sign and scale are whatever the control sends.
        /// </summary>
        public int wheeldelta;

        public IScrollBoxXEvents_onmousewheelEvent(int wheeldelta)
        {
            this.wheeldelta = wheeldelta;
        }
    }
    #endregion
}
