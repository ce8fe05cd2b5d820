/*
 * Lets .NET code subscribe to the Socket COM object's events through its connection point. The
 * events are CloseSck, Connect, ConnectionRequest, DataArrival, Error, SendComplete and
 * SendProgress. Subscribing sets up the connection point on first use, advises a separate sink
 * helper for each handler and records the helper with its cookie. Unsubscribing unadvises the
 * first matching helper. When no helpers remain, it releases the connection point so a later
 * subscription looks it up again. The instance itself is the lock for all subscribe and
 * unsubscribe calls.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;
namespace SocketMasterOCX
{
	internal sealed partial class __Socket_EventProvider : __Socket_Event, IDisposable
	{
		/// <summary>
		/// Kept from construction. Init uses it to find the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds the advised helpers. It is null both before the first subscription and after the
		/// last one is removed.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// A null value makes the next add_ call Init before advising.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Finds the connection point for the constant interface ID below and resets the helper
		/// list. It is only called from add_ methods while m_ConnectionPoint is null and the lock
		/// is held.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid guid = new Guid(new byte[]
			{
				252,
				60,
				66,
				2,
				37,
				217,
				125,
				79,
				139,
				57,
				214,
				48,
				157,
				151,
				140,
				88
			});
			// A failing lookup throws out of the calling add_ and leaves m_ConnectionPoint null,
			// so a later add_ retries.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = (IConnectionPoint)connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}
		/// <summary>
		/// The argument must be an IConnectionPointContainer, or the cast throws. No events are
		/// connected yet.
		/// </summary>
		public __Socket_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}
		/// <summary>
		/// Adds one helper per call. Adding the same handler twice leaves two helpers, and two
		/// removes are needed to clear both.
		/// </summary>
		public void add_CloseSck(__Socket_CloseSckEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// The connection point is looked up lazily on the first subscription, and again
				// after the last unsubscribe released it.
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				// If Advise fails, the exception leaves the list unchanged, because the helper is
				// added only after the cookie is obtained.
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_CloseSckDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Skips helpers registered for other events, whose CloseSck field is null. Nothing happens
		/// when the list is null or holds no match.
		/// </summary>
		public void remove_CloseSck(__Socket_CloseSckEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// Snapshot of the size before removal. The check for the last helper below
					// compares against this value.
					int count = this.m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						while (true)
						{
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							// Equality follows Delegate.Equals, matching the same method on the
							// same target even through a different delegate instance.
							if (__Socket_SinkHelper.m_CloseSckDelegate != null && __Socket_SinkHelper.m_CloseSckDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								// Unadvise uses the cookie Advise returned for this same helper.
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
								// For example, a list of one gives count 1. Removing that helper
								// releases the connection point and nulls the list, so the next
								// add_ calls Init.
								if (count <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								// Stops after the first match, so duplicates stay registered.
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
		/// Works like add_CloseSck, but stores the handler in the Connect field.
		/// </summary>
		public void add_Connect(__Socket_ConnectEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_ConnectDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches only on the Connect field.
		/// </summary>
		public void remove_Connect(__Socket_ConnectEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_ConnectDelegate != null && __Socket_SinkHelper.m_ConnectDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Registers a ConnectionRequest handler on a newly advised helper.
		/// </summary>
		public void add_ConnectionRequest(__Socket_ConnectionRequestEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_ConnectionRequestDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Unadvises the first helper whose ConnectionRequest delegate equals the handler.
		/// </summary>
		public void remove_ConnectionRequest(__Socket_ConnectionRequestEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_ConnectionRequestDelegate != null && __Socket_SinkHelper.m_ConnectionRequestDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Registers a DataArrival handler with its own cookie.
		/// </summary>
		public void add_DataArrival(__Socket_DataArrivalEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_DataArrivalDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// With three helpers and a match at index 2, count is 3. The helper is removed and
		/// unadvised, but the connection point is kept.
		/// </summary>
		public void remove_DataArrival(__Socket_DataArrivalEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_DataArrivalDelegate != null && __Socket_SinkHelper.m_DataArrivalDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Registers an Error handler.
		/// </summary>
		public void add_Error(__Socket_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_ErrorDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes at most one Error helper per call.
		/// </summary>
		public void remove_Error(__Socket_ErrorEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_ErrorDelegate != null && __Socket_SinkHelper.m_ErrorDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Registers a SendComplete handler.
		/// </summary>
		public void add_SendComplete(__Socket_SendCompleteEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_SendCompleteDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first SendComplete match.
		/// </summary>
		public void remove_SendComplete(__Socket_SendCompleteEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_SendCompleteDelegate != null && __Socket_SinkHelper.m_SendCompleteDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Registers a SendProgress handler.
		/// </summary>
		public void add_SendProgress(__Socket_SendProgressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				__Socket_SinkHelper __Socket_SinkHelper = new __Socket_SinkHelper();
				int dwCookie;
				this.m_ConnectionPoint.Advise(__Socket_SinkHelper, out dwCookie);
				__Socket_SinkHelper.m_dwCookie = dwCookie;
				__Socket_SinkHelper.m_SendProgressDelegate = handler;
				this.m_aEventSinkHelpers.Add(__Socket_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first SendProgress match. When it was the last helper, the connection point
		/// is released.
		/// </summary>
		public void remove_SendProgress(__Socket_SendProgressEventHandler handler)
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
							__Socket_SinkHelper __Socket_SinkHelper = (__Socket_SinkHelper)this.m_aEventSinkHelpers[num];
							if (__Socket_SinkHelper.m_SendProgressDelegate != null && __Socket_SinkHelper.m_SendProgressDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(num);
								this.m_ConnectionPoint.Unadvise(__Socket_SinkHelper.m_dwCookie);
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
		/// Calls Disconnect and then turns off finalization for this instance.
		/// </summary>
		public void Dispose()
		{
			this.Disconnect();
			GC.SuppressFinalize(this);
		}
	}
}
