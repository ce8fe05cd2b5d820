/*
 * Connects .NET event subscriptions on the scroll box control to a COM connection point, so that
 * callbacks from the COM object reach managed delegates. The constructor only stores the
 * connection point container. The first subscription to any of the six events calls Init, which
 * looks up the connection point and creates the sink list. Each add creates its own sink helper,
 * advises it and keeps the returned cookie, while each remove unadvises one matching sink. All
 * events share one sink list and one connection point under a lock on the instance, and the
 * connection point is released once the last sink of any event is removed.
 */
namespace ScrollBoxXControl1 {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    
    
    internal sealed partial class IScrollBoxXEvents_EventProvider : IScrollBoxXEvents_Event, IDisposable {
        
        /// <summary>
        /// Set once by the constructor and never cleared, so Init can look up the connection point
        /// again after an earlier release.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Shared by all six events; each entry is a sink helper with only the delegate field of
        /// its own event set. It is null before the first add and again after the last remove,
        /// which the remove accessors test for.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected; the add accessors use that as the signal to run Init first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only inside an add accessor's lock while the connection point is null, so the
        /// lookup and list creation happen once per connected period.
        /// </summary>
        private void Init() {
            IConnectionPoint tmpConnectionPoint = null;
            // Identifies the event interface whose connection point is requested; the sixteen
            // bytes are read in the order the Guid byte-array constructor expects.
            Guid tmpIID = new Guid(new byte[] {
                    151,
                    196,
                    234,
                    19,
                    204,
                    54,
                    215,
                    17,
                    162,
                    36,
                    244,
                    32,
                    204,
                    225,
                    14,
                    112});
            // Every later Advise and Unadvise goes through the connection point returned here.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            m_ConnectionPoint = ((IConnectionPoint)(tmpConnectionPoint));
            // A fresh list replaces the null left by the last remove, so sinks from an earlier
            // connected period never mix with new ones.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Each add makes a separate sink and cookie, so subscribing the same delegate twice gives
        /// two sinks and takes two removes to undo.
        /// </summary>
        public event IScrollBoxXEvents_OnCanResizeEventHandler OnCanResize {
            add {
                // The lock covers the null check, Init, Advise and the list update together, so
                // two threads subscribing at once cannot both run Init or interleave list changes.
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    // Advise registers the sink with the COM object and returns a cookie, the
                    // handle Unadvise needs later for this one sink.
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_OnCanResizeDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    // Null means nothing is subscribed to any event, so the remove does nothing; a
                    // delegate that was never added also passes through the loop with no change.
                    if ((m_aEventSinkHelpers != null)) {
                        // The count is read before RemoveAt shrinks the list. The stale value does
                        // no harm because the loop breaks right after the single removal, and it
                        // still tells whether the removed sink was the last one.
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // Sinks made for other events leave this field null, so the null check
                            // skips them; only the first sink whose delegate equals the given one
                            // is removed.
                            if (((tmpSink.m_OnCanResizeDelegate != null) 
                                        && tmpSink.m_OnCanResizeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // The count covers sinks of all events, not just this one.
                                // Example: with one OnCanResize sink and one OnClick sink,
                                // removing OnCanResize sees 2 and keeps the connection. Removing
                                // OnClick next sees 1, releases the connection point and nulls
                                // both fields, so the next add runs Init again.
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same add and remove steps as OnCanResize, with the handler stored in the click field of
        /// its own sink.
        /// </summary>
        public event IScrollBoxXEvents_OnClickEventHandler OnClick {
            add {
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_OnClickDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            if (((tmpSink.m_OnClickDelegate != null) 
                                        && tmpSink.m_OnClickDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // The cookie saved at add time identifies only this sink, so other
                                // sinks, including other click handlers, stay advised.
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Handlers for this event live in their own field, so its remove never matches sinks
        /// created for OnResize.
        /// </summary>
        public event IScrollBoxXEvents_OnConstrainedResizeEventHandler OnConstrainedResize {
            add {
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_OnConstrainedResizeDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            if (((tmpSink.m_OnConstrainedResizeDelegate != null) 
                                        && tmpSink.m_OnConstrainedResizeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // Reached only when this sink was the sole entry in the shared
                                // list, whatever events were subscribed before.
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Double-click handlers follow the same pattern; removing one that is not subscribed
        /// leaves the list and connection untouched.
        /// </summary>
        public event IScrollBoxXEvents_OnDblClickEventHandler OnDblClick {
            add {
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_OnDblClickDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            if (((tmpSink.m_OnDblClickDelegate != null) 
                                        && tmpSink.m_OnDblClickDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // After this release the connection point field is null again,
                                // which the add accessors treat as not connected.
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Resize handlers follow the same pattern, with the delegate kept in the resize field of a
        /// new sink.
        /// </summary>
        public event IScrollBoxXEvents_OnResizeEventHandler OnResize {
            add {
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_OnResizeDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            if (((tmpSink.m_OnResizeDelegate != null) 
                                        && tmpSink.m_OnResizeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// The mouse wheel event keeps its name as declared and uses the same lazy Init, Advise and
        /// cookie steps as the others.
        /// </summary>
        public event IScrollBoxXEvents_onmousewheelEventHandler onmousewheel {
            add {
                lock (this) {
                    if ((m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    IScrollBoxXEvents_SinkHelper tmpSink = new IScrollBoxXEvents_SinkHelper();
                    int tmpCookie;
                    m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                    tmpSink.m_dwCookie = tmpCookie;
                    tmpSink.m_onmousewheelDelegate = value;
                    m_aEventSinkHelpers.Add(tmpSink);
                }
            }
            remove {
                lock (this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int tmpCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < tmpCount); index = (index + 1)) {
                            IScrollBoxXEvents_SinkHelper tmpSink = ((IScrollBoxXEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            if (((tmpSink.m_onmousewheelDelegate != null) 
                                        && tmpSink.m_onmousewheelDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // As in the other remove accessors, the list count taken before
                                // removal decides whether the whole connection is released.
                                if ((tmpCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast fails with an exception if the object does not expose
        /// IConnectionPointContainer. No connection is made here, so nothing is advised until the
        /// first handler is added.
        /// </summary>
        public IScrollBoxXEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs the finalizer's cleanup directly, then suppresses finalization so the garbage
        /// collector does not run it again.
        /// </summary>
        public void Dispose() {
            this.Disconnect();
            // This runs only after Disconnect returns, so if Disconnect throws, finalization stays
            // enabled.
            System.GC.SuppressFinalize(this);
        }
    }
}
