/*
 * Routes handlers added or removed through the __CSocketMaster_Event interface to the provider's
 * own add_/remove_ methods, and tears down the COM connection point when the provider is disposed
 * or collected. Disconnect holds the provider's monitor while it unadvises each sink helper by its
 * cookie, releases the connection point and drops the helper list. Later calls find
 * m_ConnectionPoint null and do nothing, so teardown happens once.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
namespace SocketMasterOCX
{
	internal sealed partial class __CSocketMaster_EventProvider
	{
		/// <summary>
		/// The __CSocketMaster_Event events map onto the add_/remove_ methods in the other part of this class.
		/// </summary>
		event __CSocketMaster_CloseSckEventHandler __CSocketMaster_Event.CloseSckEvent { add { this.add_CloseSck(value); } remove { this.remove_CloseSck(value); } }
		event __CSocketMaster_ConnectEventHandler __CSocketMaster_Event.ConnectEvent { add { this.add_Connect(value); } remove { this.remove_Connect(value); } }
		event __CSocketMaster_ConnectionRequestEventHandler __CSocketMaster_Event.ConnectionRequest { add { this.add_ConnectionRequest(value); } remove { this.remove_ConnectionRequest(value); } }
		event __CSocketMaster_DataArrivalEventHandler __CSocketMaster_Event.DataArrival { add { this.add_DataArrival(value); } remove { this.remove_DataArrival(value); } }
		event __CSocketMaster_ErrorEventHandler __CSocketMaster_Event.Error { add { this.add_Error(value); } remove { this.remove_Error(value); } }
		event __CSocketMaster_SendCompleteEventHandler __CSocketMaster_Event.SendComplete { add { this.add_SendComplete(value); } remove { this.remove_SendComplete(value); } }
		event __CSocketMaster_SendProgressEventHandler __CSocketMaster_Event.SendProgress { add { this.add_SendProgress(value); } remove { this.remove_SendProgress(value); } }
		/// <summary>
		/// Unadvises every sink still held and releases the connection point; Dispose and the
		/// finalizer both run it.
		/// </summary>
		private void Disconnect()
		{
			// Locking on the provider itself serialises teardown with other code that holds the
			// same monitor; the finally block releases it even when Unadvise or ReleaseComObject
			// throws.
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (__CSocketMaster_SinkHelper sink in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					}
					// ReleaseComObject drops the runtime callable wrapper's reference at once, so
					// the COM connection point can be freed without waiting for garbage
					// collection; clearing both fields afterwards is what makes a second call a
					// no-op.
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
					this.m_ConnectionPoint = null;
					this.m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		~__CSocketMaster_EventProvider()
		{
			this.Disconnect();
		}
	}
}
