namespace ScrollBoxXControl1 {
    using System;
    using System.Runtime.InteropServices.ComTypes;
    
    
    internal sealed partial class IScrollBoxXEvents_EventProvider {
        
        /// <summary>
        /// Unadvises every sink still held and releases the connection point; Dispose and the
        /// finalizer both run it.
        /// </summary>
        private void Disconnect() {
            lock (this) {
                if ((m_ConnectionPoint != null)) {
                    foreach (IScrollBoxXEvents_SinkHelper tmpSink in m_aEventSinkHelpers) {
                        m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
        }
        
        ~IScrollBoxXEvents_EventProvider() {
            this.Disconnect();
        }
    }
}
