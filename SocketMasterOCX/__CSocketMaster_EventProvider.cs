/*
 * Connects a COM object's connection-point events to .NET handlers for seven events: CloseSck,
 * Connect, ConnectionRequest, DataArrival, Error, SendComplete and SendProgress. Each add_ method
 * sets up the connection point through Init on first use, creates a new sink helper, advises it to
 * get a cookie, stores the handler on that helper and keeps the helper in m_aEventSinkHelpers.
 * Each remove_ method finds the first helper whose field for that event equals the handler and
 * unadvises its cookie. When the last helper is removed, it releases the connection point, so the
 * next add_ runs Init again. Every add_ and remove_ call holds a lock on the instance.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;
namespace SocketMasterOCX
{
	internal sealed partial class __CSocketMaster_EventProvider : __CSocketMaster_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor. Init asks it for the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add_ call, in the order they were added. It is null
		/// before the first add_ and again after the last remove_.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not set up. Each add_ uses this null check to decide whether to call Init
		/// first.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Looks up the connection point for the fixed interface ID built below and starts an empty
		/// helper list. The add_ methods call it under the instance lock, and only while
		/// m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid guid = new Guid(new byte[]
			{
				25,
				230,
				70,
				155,
				214,
				187,
				3,
				64,
				175,
				136,
				23,
				50,
				30,
				149,
				238,
				8
			});
			// If the container has no connection point for this ID, the call fails and the COM
			// error surfaces as an exception. The fields are then left unset and the calling add_
			// stops.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = (IConnectionPoint)connectionPoint;
			// A new list is safe to create here: whenever m_ConnectionPoint is null, the list is
			// either not created yet or was nulled along with it.
			this.m_aEventSinkHelpers = new ArrayList();
		}
		/// <summary>
		/// The cast throws InvalidCastException if the argument is not an
		/// IConnectionPointContainer. No COM call happens until the first add_.
		/// </summary>
		public __CSocketMaster_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}
		/// <summary>
		/// Each call advises a separate helper, even when the same handler is added twice. That
		/// handler then needs two matching remove_ calls.
		/// </summary>
		public void add_CloseSck(__CSocketMaster_CloseSckEventHandler handler)
		{
			// Locks on this, the same object every add_ and remove_ locks on. Init and changes to
			// the helper list therefore never overlap.
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				// Advise runs before the helper goes into the list. If it throws, nothing is
				// recorded and the list stays as it was.
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_CloseSckDelegate = handler;
				// The cookie stays on the helper so remove_ can pass it to Unadvise later.
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Does nothing if no helpers exist or none holds an equal CloseSck delegate. Helpers for
		/// other events have a null CloseSck field, so the check below skips them.
		/// </summary>
		public void remove_CloseSck(__CSocketMaster_CloseSckEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// The count is taken before any removal. The release check below relies on the
					// original size.
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							// Delegate.Equals compares target and method, so a different delegate
							// instance wrapping the same method on the same object still matches.
							if (__CSocketMaster_SinkHelper.m_CloseSckDelegate != null && __CSocketMaster_SinkHelper.m_CloseSckDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								// For example, with three helpers, count is 3, so removing one
								// keeps the connection point. With one helper, count is 1, so the
								// connection point is released and both fields go back to null.
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								// Only the first matching helper is removed per call.
								break;
							}
							num++;
							// The loop ends without changes once every index has been checked and
							// none matched.
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same advise-and-record steps as add_CloseSck, but the handler goes in the helper's
		/// Connect field.
		/// </summary>
		public void add_Connect(__CSocketMaster_ConnectEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_ConnectDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Searches only the Connect field, so a helper registered for another event never matches
		/// here.
		/// </summary>
		public void remove_Connect(__CSocketMaster_ConnectEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_ConnectDelegate != null && __CSocketMaster_SinkHelper.m_ConnectDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Registers a ConnectionRequest handler on its own newly advised helper.
		/// </summary>
		public void add_ConnectionRequest(__CSocketMaster_ConnectionRequestEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_ConnectionRequestDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first helper whose ConnectionRequest delegate equals the handler. The
		/// connection point is released only if that helper was the last one.
		/// </summary>
		public void remove_ConnectionRequest(__CSocketMaster_ConnectionRequestEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_ConnectionRequestDelegate != null && __CSocketMaster_SinkHelper.m_ConnectionRequestDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Registers a DataArrival handler. Every handler gets its own cookie from Advise.
		/// </summary>
		public void add_DataArrival(__CSocketMaster_DataArrivalEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_DataArrivalDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// With two helpers and a match at index 1: RemoveAt(1), then Unadvise. Count was 2, so the
		/// connection point stays.
		/// </summary>
		public void remove_DataArrival(__CSocketMaster_DataArrivalEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_DataArrivalDelegate != null && __CSocketMaster_SinkHelper.m_DataArrivalDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Registers an Error handler the same way as the other add_ methods.
		/// </summary>
		public void add_Error(__CSocketMaster_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_ErrorDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes at most one Error helper per call.
		/// </summary>
		public void remove_Error(__CSocketMaster_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_ErrorDelegate != null && __CSocketMaster_SinkHelper.m_ErrorDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Registers a SendComplete handler through a newly advised helper.
		/// </summary>
		public void add_SendComplete(__CSocketMaster_SendCompleteEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_SendCompleteDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first SendComplete match and unadvises its cookie.
		/// </summary>
		public void remove_SendComplete(__CSocketMaster_SendCompleteEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_SendCompleteDelegate != null && __CSocketMaster_SinkHelper.m_SendCompleteDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Registers a SendProgress handler through a newly advised helper.
		/// </summary>
		public void add_SendProgress(__CSocketMaster_SendProgressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = new __CSocketMaster_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__CSocketMaster_SinkHelper, out dwCookie);
				__CSocketMaster_SinkHelper.m_dwCookie = dwCookie;
				__CSocketMaster_SinkHelper.m_SendProgressDelegate = handler;
				this.m_aEventSinkHelpers.Add(__CSocketMaster_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first SendProgress match. If it was the only helper, the connection point is
		/// released.
		/// </summary>
		public void remove_SendProgress(__CSocketMaster_SendProgressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__CSocketMaster_SinkHelper __CSocketMaster_SinkHelper = (__CSocketMaster_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__CSocketMaster_SinkHelper.m_SendProgressDelegate != null && __CSocketMaster_SinkHelper.m_SendProgressDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__CSocketMaster_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							num++;
							if (num >= count)
							{
								break;
							}
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Calls Disconnect, then suppresses finalization, since any cleanup needed has now run.
		/// </summary>
		public void Dispose()
		{
			this.Disconnect();
			GC.SuppressFinalize(this);
		}
	}
}
