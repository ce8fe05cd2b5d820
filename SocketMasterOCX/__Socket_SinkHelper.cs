/*
 * Implements the __Socket event interface by passing each incoming call to the matching public
 * delegate field. A call has an effect only when its field has been assigned; otherwise the null
 * check turns it into a no-op. The hidden, interface-only COM attributes mean outside COM code
 * reaches the class only through __Socket.
 */
namespace SocketMasterOCX {
    using System.CodeDom.Compiler;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __Socket_SinkHelper : __Socket {

        /// <summary>
        /// The cookie starts at 0 and is not used by any method here.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Unlike an event, a plain field lets a new handler overwrite the current one unless the
        /// caller combines delegates with +=.
        /// </summary>
        public __Socket_CloseSckEventHandler m_CloseSckDelegate;
        public __Socket_ConnectEventHandler m_ConnectDelegate;
        public __Socket_ConnectionRequestEventHandler m_ConnectionRequestDelegate;

        public __Socket_DataArrivalEventHandler m_DataArrivalDelegate;

        public __Socket_ErrorEventHandler m_ErrorDelegate;

        public __Socket_SendCompleteEventHandler m_SendCompleteDelegate;

        public __Socket_SendProgressEventHandler m_SendProgressDelegate;

        /// <summary>
        /// Construction is limited to this assembly, and all handlers start null, so no event
        /// reaches user code until a field is set.
        /// </summary>
        internal __Socket_SinkHelper() {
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
        /// The description and cancelDisplay arguments are by-ref, so the handler can rewrite the
        /// message or set cancelDisplay, and the raiser sees the change after this returns.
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
        /// Values are passed through as received: a call with (512, 0) reaches the handler as (512,
        /// 0), with no checks or totals kept here.
        /// </summary>
        public void SendProgress(int bytesSent, int bytesRemaining) {
            if ((m_SendProgressDelegate != null)) {
                m_SendProgressDelegate(bytesSent, bytesRemaining);
            }
        }
    }
}
