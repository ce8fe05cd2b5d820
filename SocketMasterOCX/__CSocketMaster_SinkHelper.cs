/*
 * Receives socket event calls through the __CSocketMaster interface and passes each one to its own
 * public delegate field. A caller handles only the events it wants by setting only those fields.
 * Each event method checks its delegate for null and returns without doing anything when it is
 * unset, so unhandled events are dropped and nothing is thrown. The COM attributes hide the class
 * from type libraries and give it no class interface, so COM sees it only through the interface it
 * implements.
 */
namespace SocketMasterOCX {
    using System.CodeDom.Compiler;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CSocketMaster_SinkHelper : __CSocketMaster {

        /// <summary>
        /// The constructor sets this to 0, and nothing in this class reads it afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Each handler field holds one delegate, so assigning with = replaces any handler already
        /// there.
        /// </summary>
        public __CSocketMaster_CloseSckEventHandler m_CloseSckDelegate;

        public __CSocketMaster_ConnectEventHandler m_ConnectDelegate;

        public __CSocketMaster_ConnectionRequestEventHandler m_ConnectionRequestDelegate;

        public __CSocketMaster_DataArrivalEventHandler m_DataArrivalDelegate;

        public __CSocketMaster_ErrorEventHandler m_ErrorDelegate;

        public __CSocketMaster_SendCompleteEventHandler m_SendCompleteDelegate;

        public __CSocketMaster_SendProgressEventHandler m_SendProgressDelegate;

        /// <summary>
        /// Only code in the same assembly can create the sink, and every event is ignored until a
        /// field is assigned.
        /// </summary>
        internal __CSocketMaster_SinkHelper() {
            m_dwCookie = 0;
            m_CloseSckDelegate = null;
            m_ConnectDelegate = null;
            m_ConnectionRequestDelegate = null;
            m_DataArrivalDelegate = null;
            m_ErrorDelegate = null;
            m_SendCompleteDelegate = null;
            m_SendProgressDelegate = null;
        }

        public void CloseSck() {
            if ((m_CloseSckDelegate != null)) {
                m_CloseSckDelegate();
            }
        }

        public void Connect() {
            if ((m_ConnectDelegate != null)) {
                m_ConnectDelegate();
            }
        }

        public void ConnectionRequest(int requestID) {
            if ((m_ConnectionRequestDelegate != null)) {
                m_ConnectionRequestDelegate(requestID);
            }
        }

        public void DataArrival(int bytesTotal) {
            if ((m_DataArrivalDelegate != null)) {
                m_DataArrivalDelegate(bytesTotal);
            }
        }

        /// <summary>
        /// The description and cancelDisplay values are passed by ref, so anything the handler
        /// writes to them goes back to whoever raised Error; with no handler, both stay unchanged.
        /// </summary>
        public void Error(short number, ref string description, int sCode, string source, string helpFile, int helpContext, ref bool cancelDisplay) {
            if ((m_ErrorDelegate != null)) {
                m_ErrorDelegate(number, ref description, sCode, source, helpFile, helpContext, ref cancelDisplay);
            }
        }

        public void SendComplete() {
            if ((m_SendCompleteDelegate != null)) {
                m_SendCompleteDelegate();
            }
        }

        /// <summary>
        /// Both counts pass through untouched, so (4096, 1024) reaches the handler as (4096, 1024).
        /// </summary>
        public void SendProgress(int bytesSent, int bytesRemaining) {
            if ((m_SendProgressDelegate != null)) {
                m_SendProgressDelegate(bytesSent, bytesRemaining);
            }
        }
    }
}
