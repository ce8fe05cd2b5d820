// Stand-in for the SocketMaster "Socket" ActiveX control (Winsock-style socket), over System.Net.Sockets.
// TCP (Connect/Listen/ConnectionRequest/Accept) and UDP (Bind, datagrams); events are raised through
// the advised __Socket sinks on the host control's thread.
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using SocketMasterOCX;

namespace ActiveXHost
{
    [Guid("DECCEBB8-44BB-4483-9E8A-05DA1513F3F7")]
    public class SocketMasterSocket : ConnectionPointContainer, _Socket, IHostedObject
    {
        /// <summary>Connections accepted by a listener, waiting for Accept(requestID) on any control.</summary>
        private static readonly Dictionary<int, System.Net.Sockets.Socket> pending = new Dictionary<int, System.Net.Sockets.Socket>();

        private Control host;
        private SynchronizationContext context;
        private System.Net.Sockets.Socket sock;
        private ManualResetEvent connecting;
        private readonly List<byte> received = new List<byte>();
        private SockState state = SockState.sckClosed;
        private ProtocolConstants protocol = ProtocolConstants.sckTCPProtocol;
        private string remoteHost = "";
        private int remotePort;
        private int localPort;
        private string tag = "";
        private EndPoint lastFrom;

        public SocketMasterSocket() : base(typeof(__Socket))
        {
        }

        public void SetHost(Control host)
        {
            this.host = host;
            context = SynchronizationContext.Current;
            if (host == null)
                CloseSck();
        }

        /// <summary>Runs an event on the host's thread, as the control's window messages would.</summary>
        private void Raise(Action<__Socket> call)
        {
            SendOrPostCallback run = delegate
            {
                foreach (__Socket sink in Sinks<__Socket>())
                    call(sink);
            };
            if (host != null && host.IsHandleCreated)
                host.BeginInvoke(run, new object[] { null });
            else if (context != null)
                context.Post(run, null);
            else
                run(null);
        }

        private void RaiseError(SocketException ex)
        {
            state = SockState.sckError;
            string description = ex.Message;
            bool cancel = false;
            Raise(s => s.Error((short)ex.ErrorCode, ref description, ex.ErrorCode, "Socket", "", 0, ref cancel));
        }

        private static bool Given(object o)
        {
            return o != null && !(o is Missing);
        }

        private static IPAddress Resolve(string hostName)
        {
            IPAddress ip;
            if (IPAddress.TryParse(hostName, out ip))
                return ip;
            foreach (IPAddress a in Dns.GetHostAddresses(hostName))
                if (a.AddressFamily == AddressFamily.InterNetwork)
                    return a;
            return Dns.GetHostAddresses(hostName)[0];
        }

        public int RemotePort
        {
            get { return remotePort; }
            set { remotePort = value; }
        }

        public string RemoteHost
        {
            get { return remoteHost; }
            set { remoteHost = value; }
        }

        public string RemoteHostIP
        {
            get
            {
                IPEndPoint ep = null;
                if (sock != null && sock.Connected)
                    ep = sock.RemoteEndPoint as IPEndPoint;
                else if (lastFrom != null)
                    ep = lastFrom as IPEndPoint;
                return ep == null ? "" : ep.Address.ToString();
            }
        }

        public int LocalPort
        {
            get
            {
                if (sock != null && sock.IsBound)
                    return ((IPEndPoint)sock.LocalEndPoint).Port;
                return localPort;
            }
            set { localPort = value; }
        }

        public SockState State
        {
            get { return state; }
        }

        public string LocalHostName
        {
            get { return Dns.GetHostName(); }
        }

        /// <summary>The computer's own IPv4 address (loopback when it has no other).</summary>
        public string LocalIP
        {
            get
            {
                try
                {
                    foreach (IPAddress a in Dns.GetHostAddresses(Dns.GetHostName()))
                        if (a.AddressFamily == AddressFamily.InterNetwork && !IPAddress.IsLoopback(a))
                            return a.ToString();
                }
                catch (SocketException)
                {
                }
                return "127.0.0.1";
            }
        }

        public int BytesReceived
        {
            get
            {
                lock (received)
                    return received.Count;
            }
        }

        public int SocketHandle
        {
            get { return sock == null ? -1 : sock.Handle.ToInt32(); }
        }

        public string Tag
        {
            get { return tag; }
            set { tag = value; }
        }

        public ProtocolConstants Protocol
        {
            get { return protocol; }
            set { protocol = value; }
        }

        public void Accept(ref int requestID)
        {
            System.Net.Sockets.Socket s;
            lock (pending)
            {
                if (!pending.TryGetValue(requestID, out s))
                    throw new COMException("Invalid request ID", 10022);
                pending.Remove(requestID);
            }
            if (sock != null)
                sock.Close();
            sock = s;
            state = SockState.sckConnected;
            StartReceiving(s);
        }

        public void Bind(ref object LocalPort, ref object LocalIP)
        {
            if (state != SockState.sckClosed)
                throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
            int port = Given(LocalPort) ? Convert.ToInt32(LocalPort) : localPort;
            IPAddress ip = Given(LocalIP) && Convert.ToString(LocalIP) != "" ? IPAddress.Parse(Convert.ToString(LocalIP)) : IPAddress.Any;
            sock = protocol == ProtocolConstants.sckUDPProtocol
                ? new System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                : new System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
            try
            {
                sock.Bind(new IPEndPoint(ip, port));
            }
            catch (SocketException ex)
            {
                sock.Close();
                sock = null;
                throw new COMException(ex.Message, ex.ErrorCode);
            }
            localPort = ((IPEndPoint)sock.LocalEndPoint).Port;
            state = SockState.sckOpen;
            if (protocol == ProtocolConstants.sckUDPProtocol)
                StartReceiving(sock);
        }

        public void CloseSck()
        {
            System.Net.Sockets.Socket s = sock;
            sock = null;
            connecting = null;
            state = SockState.sckClosed;
            lastFrom = null;
            lock (received)
                received.Clear();
            if (s != null)
            {
                try
                {
                    if (s.Connected)
                        s.Shutdown(SocketShutdown.Send);
                }
                catch (SocketException)
                {
                }
                s.Close();
            }
        }

        /// <summary>
        /// The host name is resolved synchronously inside Connect, so a failed lookup throws out of
        /// this call. In the Winsock control, such failures arrive later through the Error event.
        /// </summary>
        public void Connect(ref object RemoteHost, ref object RemotePort)
        {
            if (Given(RemoteHost))
                remoteHost = Convert.ToString(RemoteHost);
            if (Given(RemotePort))
                remotePort = Convert.ToInt32(RemotePort);
            if (protocol == ProtocolConstants.sckUDPProtocol)
                throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
            if (state != SockState.sckClosed)
                throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
            System.Net.Sockets.Socket s = new System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
            if (localPort != 0)
                s.Bind(new IPEndPoint(IPAddress.Any, localPort));
            sock = s;
            state = SockState.sckConnecting;
            connecting = new ManualResetEvent(false);
            s.BeginConnect(Resolve(remoteHost), remotePort, ConnectDone, new object[] { s, connecting });
        }

        private void ConnectDone(IAsyncResult ar)
        {
            System.Net.Sockets.Socket s = (System.Net.Sockets.Socket)((object[])ar.AsyncState)[0];
            ManualResetEvent done = (ManualResetEvent)((object[])ar.AsyncState)[1];
            try
            {
                s.EndConnect(ar);
                if (sock == s)
                {
                    state = SockState.sckConnected;
                    StartReceiving(s);
                    Raise(k => k.Connect());
                }
            }
            catch (SocketException ex)
            {
                if (sock == s)
                    RaiseError(ex);
            }
            catch (ObjectDisposedException)
            {
            }
            finally
            {
                done.Set();
            }
        }

        public void GetData(ref object data, ref object varType, ref object maxLen)
        {
            Take(ref data, varType, maxLen, true);
        }

        public void PeekData(ref object data, ref object varType, ref object maxLen)
        {
            Take(ref data, varType, maxLen, false);
        }

        /// <summary>Hands out received bytes: a byte array for vbByte + vbArray (8209), else a string.</summary>
        private void Take(ref object data, object varType, object maxLen, bool remove)
        {
            byte[] bytes;
            lock (received)
            {
                int n = received.Count;
                if (Given(maxLen) && Convert.ToInt32(maxLen) < n)
                    n = Convert.ToInt32(maxLen);
                bytes = received.GetRange(0, n).ToArray();
                if (remove)
                    received.RemoveRange(0, n);
            }
            if (Given(varType) && Convert.ToInt32(varType) == 8209)
                data = bytes;
            else
                data = Encoding.Default.GetString(bytes);
        }

        public void Listen()
        {
            if (protocol == ProtocolConstants.sckUDPProtocol)
                throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
            if (sock == null)
            {
                object port = localPort, ip = Missing.Value;
                Bind(ref port, ref ip);
            }
            System.Net.Sockets.Socket s = sock;
            s.Listen(5);
            state = SockState.sckListening;
            Thread t = new Thread(delegate ()
            {
                while (true)
                {
                    System.Net.Sockets.Socket c;
                    try
                    {
                        c = s.Accept();
                    }
                    catch (Exception)
                    {
                        return;
                    }
                    int id = c.Handle.ToInt32();
                    lock (pending)
                        pending[id] = c;
                    Raise(k => k.ConnectionRequest(id));
                }
            });
            t.IsBackground = true;
            t.Start();
        }

        /// <summary>
        /// A TCP send completes here before SendComplete is raised, and no SendProgress events are
        /// raised. The Winsock control sends asynchronously and reports progress through events.
        /// While a connect is still pending, this call blocks until it finishes.
        /// </summary>
        public void SendData(ref object data)
        {
            byte[] bytes = data as byte[];
            if (bytes == null)
                bytes = Encoding.Default.GetBytes(Convert.ToString(data));
            if (protocol == ProtocolConstants.sckUDPProtocol)
            {
                if (sock == null)
                {
                    object port = localPort, ip = Missing.Value;
                    Bind(ref port, ref ip);
                }
                sock.SendTo(bytes, new IPEndPoint(Resolve(remoteHost), remotePort));
            }
            else
            {
                ManualResetEvent c = connecting;
                if (state == SockState.sckConnecting && c != null)
                    c.WaitOne();
                if (state != SockState.sckConnected)
                    throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
                try
                {
                    sock.Send(bytes);
                }
                catch (SocketException ex)
                {
                    RaiseError(ex);
                    return;
                }
            }
            Raise(k => k.SendComplete());
        }

        /// <summary>Reads until the peer closes: each read raises DataArrival, the end raises CloseSck.</summary>
        private void StartReceiving(System.Net.Sockets.Socket s)
        {
            Thread t = new Thread(delegate ()
            {
                byte[] buffer = new byte[8192];
                while (true)
                {
                    int n;
                    try
                    {
                        if (s.SocketType == SocketType.Dgram)
                        {
                            EndPoint from = new IPEndPoint(IPAddress.Any, 0);
                            n = s.ReceiveFrom(buffer, ref from);
                            lastFrom = from;
                        }
                        else
                            n = s.Receive(buffer);
                    }
                    catch (Exception)
                    {
                        return;
                    }
                    if (sock != s)
                        return;
                    if (n == 0 && s.SocketType == SocketType.Stream)
                    {
                        state = SockState.sckClosing;
                        Raise(k => k.CloseSck());
                        return;
                    }
                    int total;
                    lock (received)
                    {
                        for (int i = 0; i < n; i++)
                            received.Add(buffer[i]);
                        total = received.Count;
                    }
                    Raise(k => k.DataArrival(total));
                }
            });
            t.IsBackground = true;
            t.Start();
        }
    }
}
