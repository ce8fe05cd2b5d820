/*
 * Forwards subscriptions made through the __Socket_Event interface to the provider's add_/remove_
 * methods and disconnects from the COM connection point on Dispose or finalization. Disconnect
 * works under the provider's monitor: each remaining sink helper is unadvised by its cookie, then
 * the connection point is released and both fields are cleared.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
namespace SocketMasterOCX
{
	internal sealed partial class __Socket_EventProvider
	{
		/// <summary>
		/// The __Socket_Event events map onto the add_/remove_ methods in the other part of this class.
		/// </summary>
		event __Socket_CloseSckEventHandler __Socket_Event.CloseSckEvent { add { this.add_CloseSck(value); } remove { this.remove_CloseSck(value); } }
		event __Socket_ConnectEventHandler __Socket_Event.ConnectEvent { add { this.add_Connect(value); } remove { this.remove_Connect(value); } }
		event __Socket_ConnectionRequestEventHandler __Socket_Event.ConnectionRequest { add { this.add_ConnectionRequest(value); } remove { this.remove_ConnectionRequest(value); } }
		event __Socket_DataArrivalEventHandler __Socket_Event.DataArrival { add { this.add_DataArrival(value); } remove { this.remove_DataArrival(value); } }
		event __Socket_ErrorEventHandler __Socket_Event.Error { add { this.add_Error(value); } remove { this.remove_Error(value); } }
		event __Socket_SendCompleteEventHandler __Socket_Event.SendComplete { add { this.add_SendComplete(value); } remove { this.remove_SendComplete(value); } }
		event __Socket_SendProgressEventHandler __Socket_Event.SendProgress { add { this.add_SendProgress(value); } remove { this.remove_SendProgress(value); } }
		/// <summary>
		/// Unadvises every sink still held and releases the connection point; Dispose and the
		/// finalizer both run it.
		/// </summary>
		private void Disconnect()
		{
			Monitor.Enter(this);
			try
			{
				// A null connection point means teardown has already run, so a finalizer call
				// after Dispose falls through without touching COM again.
				if (this.m_ConnectionPoint != null)
				{
					foreach (__Socket_SinkHelper sink in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
					this.m_ConnectionPoint = null;
					this.m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				// Released in finally so that a failing Unadvise or ReleaseComObject cannot leave
				// the provider locked.
				Monitor.Exit(this);
			}
		}
		~__Socket_EventProvider()
		{
			this.Disconnect();
		}
	}
}
