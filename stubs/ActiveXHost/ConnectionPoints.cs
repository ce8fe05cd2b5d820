// Stand-in for the COM connection-point machinery (IConnectionPointContainer/IConnectionPoint) of the
// ActiveX objects that the Ax* wrappers host; events are raised by calling each advised sink.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ActiveXHost
{
    public abstract class ConnectionPointContainer : IConnectionPointContainer
    {
        private readonly Dictionary<Guid, ConnectionPoint> points = new Dictionary<Guid, ConnectionPoint>();

        protected ConnectionPointContainer(params Type[] eventInterfaces)
        {
            foreach (Type t in eventInterfaces)
                points[t.GUID] = new ConnectionPoint(this, t.GUID);
        }

        /// <summary>The sinks advised for an event interface, as a snapshot to call.</summary>
        protected List<T> Sinks<T>()
        {
            List<T> list = new List<T>();
            foreach (object o in points[typeof(T).GUID].Snapshot())
                list.Add((T)o);
            return list;
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ConnectionPoint cp;
            if (!points.TryGetValue(riid, out cp))
                throw new COMException("No such connection point", unchecked((int)0x80040200));
            ppCP = cp;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotSupportedException();
        }

        private sealed class ConnectionPoint : IConnectionPoint
        {
            private readonly IConnectionPointContainer container;
            private readonly Guid iid;
            private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
            private int nextCookie = 1;

            public ConnectionPoint(IConnectionPointContainer container, Guid iid)
            {
                this.container = container;
                this.iid = iid;
            }

            public object[] Snapshot()
            {
                lock (sinks)
                {
                    object[] a = new object[sinks.Count];
                    sinks.Values.CopyTo(a, 0);
                    return a;
                }
            }

            public void GetConnectionInterface(out Guid pIID)
            {
                pIID = iid;
            }

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
            {
                ppCPC = container;
            }

            /// <summary>
            /// Any object is accepted as a sink here, with no check that it implements the event
            /// interface. Real COM connection points query the sink for that interface and refuse
            /// one that lacks it (CONNECT_E_CANNOTCONNECT).
            /// </summary>
            public void Advise(object pUnkSink, out int pdwCookie)
            {
                lock (sinks)
                {
                    pdwCookie = nextCookie++;
                    sinks[pdwCookie] = pUnkSink;
                }
            }

            /// <summary>
            /// An unknown cookie is silently ignored here. Real COM connection points report it as
            /// an error (CONNECT_E_NOCONNECTION).
            /// </summary>
            public void Unadvise(int dwCookie)
            {
                lock (sinks)
                    sinks.Remove(dwCookie);
            }

            public void EnumConnections(out IEnumConnections ppEnum)
            {
                throw new NotSupportedException();
            }
        }
    }
}
