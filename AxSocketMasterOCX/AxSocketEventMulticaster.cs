/*
 * Bridges socket notifications from the COM control into .NET: the control calls these interface
 * methods, and each packs its arguments into an event-argument object, or a plain EventArgs when
 * there are none, and hands it to a raise method on the AxSocket it was built with. Only Error has
 * ref parameters, so it is the one event that carries handler changes back to the control.
 */
using System;
using System.Runtime.InteropServices;
using SocketMasterOCX;

namespace AxSocketMasterOCX
{
    /// <summary>
    /// Sink for the control's __Socket events: each one becomes the matching event of the parent
    /// AxSocket, with the parent as sender.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxSocketEventMulticaster : __Socket
    {
        private AxSocket parent;

        public AxSocketEventMulticaster(AxSocket parent)
        {
            // Set once here. A null parent fails on the first event, not at construction.
            this.parent = parent;
        }

        public virtual void CloseSck()
        {
            EventArgs e = new EventArgs();
            // The raise methods for CloseSck and Connect end in "Event", unlike the others.
            parent.RaiseOnCloseSckEvent(parent, e);
        }

        public virtual void Connect()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnConnectEvent(parent, e);
        }

        public virtual void ConnectionRequest(int requestID)
        {
            __Socket_ConnectionRequestEvent e = new __Socket_ConnectionRequestEvent(requestID);
            parent.RaiseOnConnectionRequest(parent, e);
        }

        public virtual void DataArrival(int bytesTotal)
        {
            __Socket_DataArrivalEvent e = new __Socket_DataArrivalEvent(bytesTotal);
            parent.RaiseOnDataArrival(parent, e);
        }

        /// <summary>
        /// Description and CancelDisplay go back to the control after the handlers ran.
        /// </summary>
        public virtual void Error(short number, ref string description, int sCode, string source, string helpFile, int helpContext, ref bool cancelDisplay)
        {
            // Only description and cancelDisplay are read back afterwards; the other arguments go
            // one way.
            __Socket_ErrorEvent e = new __Socket_ErrorEvent(number, description, sCode, source, helpFile, helpContext, cancelDisplay);
            parent.RaiseOnError(parent, e);
            // The args were seeded from the incoming values, so if no handler assigns them the
            // control gets its own values back; otherwise the last handler's write wins.
            description = e.description;
            cancelDisplay = e.cancelDisplay;
        }

        public virtual void SendComplete()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnSendComplete(parent, e);
        }

        public virtual void SendProgress(int bytesSent, int bytesRemaining)
        {
            __Socket_SendProgressEvent e = new __Socket_SendProgressEvent(bytesSent, bytesRemaining);
            parent.RaiseOnSendProgress(parent, e);
        }
    }
}
