// Stands in for AxMSWinsockLib.AxWinsock, the WinForms host of the MS Winsock ActiveX control (MSWINSCK.OCX):
// a TCP client/listener on System.Net.Sockets with the members and events the parts use. Like the control,
// it raises its events on the UI thread (through the first window handle found up its parent chain);
// with no handle it raises them directly on the socket's thread.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using MSWinsockLib;

namespace AxMSWinsockLib
{
    public class DMSWinsockControlEvents_DataArrivalEvent
    {
        public int bytesTotal;
        public DMSWinsockControlEvents_DataArrivalEvent(int bytesTotal) { this.bytesTotal = bytesTotal; }
    }

    public class DMSWinsockControlEvents_ConnectionRequestEvent
    {
        public int requestID;
        public DMSWinsockControlEvents_ConnectionRequestEvent(int requestID) { this.requestID = requestID; }
    }

    public class DMSWinsockControlEvents_ErrorEvent
    {
        public short number;
        public string description;
        public DMSWinsockControlEvents_ErrorEvent(short number, string description) { this.number = number; this.description = description; }
    }

    public delegate void DMSWinsockControlEvents_DataArrivalEventHandler(object sender, DMSWinsockControlEvents_DataArrivalEvent e);
    public delegate void DMSWinsockControlEvents_ConnectionRequestEventHandler(object sender, DMSWinsockControlEvents_ConnectionRequestEvent e);
    public delegate void DMSWinsockControlEvents_ErrorEventHandler(object sender, DMSWinsockControlEvents_ErrorEvent e);

    public class AxWinsock : Control, ISupportInitialize
    {
        // Connections a listener has taken but no control has accepted yet, by request ID.
        static readonly Dictionary<int, Socket> pending = new Dictionary<int, Socket>();
        static int lastRequestID;

        volatile Socket sock;
        volatile StateConstants state = StateConstants.sckClosed;
        readonly List<byte> inbox = new List<byte>();
        readonly object sendLock = new object();

        public AxWinsock() { Visible = false; }

        public event EventHandler ConnectEvent;
        public event EventHandler CloseEvent;
        public event EventHandler SendComplete;
        public event DMSWinsockControlEvents_DataArrivalEventHandler DataArrival;
        public event DMSWinsockControlEvents_ConnectionRequestEventHandler ConnectionRequest;
        public event DMSWinsockControlEvents_ErrorEventHandler Error;

        /// <summary>The ActiveX state the designer saved; nothing in it is needed.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        public StateConstants CtlState { get { return state; } }
        public string RemoteHost { get; set; } = "";
        public int RemotePort { get; set; }
        public int LocalPort { get; set; }
        public string RemoteHostIP { get; private set; } = "";

        public void Connect()
        {
            RequireClosed();
            var s = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
            string host = RemoteHost;
            int port = RemotePort;
            sock = s;
            state = StateConstants.sckConnecting;
            Run(() =>
            {
                try
                {
                    IPAddress ip;
                    if (!IPAddress.TryParse(host, out ip))
                        ip = Dns.GetHostAddresses(host).First(a => a.AddressFamily == AddressFamily.InterNetwork);
                    s.Connect(new IPEndPoint(ip, port));
                }
                catch (Exception ex)
                {
                    Post(s, () => { state = StateConstants.sckError; RaiseError(ex); });
                    return;
                }
                Post(s, () =>
                {
                    RemoteHostIP = ((IPEndPoint)s.RemoteEndPoint).Address.ToString();
                    state = StateConstants.sckConnected;
                    ConnectEvent?.Invoke(this, EventArgs.Empty);
                });
                Receive(s);
            });
        }

        public void Listen()
        {
            RequireClosed();
            var l = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
            l.Bind(new IPEndPoint(IPAddress.Any, LocalPort));
            l.Listen(5);
            sock = l;
            state = StateConstants.sckListening;
            Run(() =>
            {
                while (true)
                {
                    Socket c;
                    try { c = l.Accept(); }
                    catch (Exception) { return; }
                    int id;
                    lock (pending) { id = ++lastRequestID; pending[id] = c; }
                    Post(() =>
                    {
                        if (sock == l)
                        {
                            var ep = (IPEndPoint)c.RemoteEndPoint;
                            RemoteHostIP = ep.Address.ToString();
                            RemotePort = ep.Port;
                            ConnectionRequest?.Invoke(this, new DMSWinsockControlEvents_ConnectionRequestEvent(id));
                        }
                        // A request no control accepted is dropped, as the control does.
                        lock (pending) { if (!pending.Remove(id)) return; }
                        c.Close();
                    });
                }
            });
        }

        /// <summary>Takes over the connection of a listener's ConnectionRequest. A listening control stops listening to take it itself.</summary>
        public void Accept(int requestID)
        {
            if (state == StateConstants.sckListening) Close();
            RequireClosed();
            Socket c;
            lock (pending)
            {
                if (!pending.TryGetValue(requestID, out c)) throw new InvalidOperationException("Invalid argument: no connection request " + requestID);
                pending.Remove(requestID);
            }
            var ep = (IPEndPoint)c.RemoteEndPoint;
            RemoteHostIP = ep.Address.ToString();
            RemotePort = ep.Port;
            sock = c;
            state = StateConstants.sckConnected;
            Run(() => Receive(c));
        }

        /// <summary>Sends a byte array as it is and anything else as text in the default code page.</summary>
        public void SendData(object data)
        {
            var s = sock;
            if (s == null || state != StateConstants.sckConnected)
                throw new InvalidOperationException("Wrong protocol or connection state for the requested transaction or request");
            byte[] b = data as byte[] ?? Encoding.Default.GetBytes(Convert.ToString(data));
            lock (sendLock) s.Send(b);
            Post(s, () => SendComplete?.Invoke(this, EventArgs.Empty));
        }

        /// <summary>Hands over all received bytes not yet read, as a byte array.</summary>
        public void GetData(ref object data)
        {
            lock (inbox)
            {
                data = inbox.ToArray();
                inbox.Clear();
            }
        }

        public void Close()
        {
            var s = sock;
            sock = null;
            if (s != null) s.Close();
            lock (inbox) inbox.Clear();
            state = StateConstants.sckClosed;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        void Receive(Socket s)
        {
            var buf = new byte[8192];
            while (true)
            {
                int n;
                try { n = s.Receive(buf); }
                catch (Exception ex)
                {
                    // After Close the socket is no longer this control's and Post drops the error.
                    Post(s, () => { state = StateConstants.sckError; RaiseError(ex); });
                    return;
                }
                if (n == 0)
                {
                    // The peer closed: the control reports sckClosing until the program closes its side.
                    Post(s, () => { state = StateConstants.sckClosing; CloseEvent?.Invoke(this, EventArgs.Empty); });
                    return;
                }
                lock (inbox) inbox.AddRange(buf.Take(n));
                Post(s, () =>
                {
                    int total;
                    lock (inbox) total = inbox.Count;
                    if (total > 0) DataArrival?.Invoke(this, new DMSWinsockControlEvents_DataArrivalEvent(total));
                });
            }
        }

        // The number is the WinSock error code (10061 connection refused, 11001 host not found ...).
        void RaiseError(Exception ex)
        {
            var se = ex as SocketException;
            short number = (short)(se != null ? se.SocketErrorCode : SocketError.HostNotFound);
            Error?.Invoke(this, new DMSWinsockControlEvents_ErrorEvent(number, ex.Message));
        }

        void RequireClosed()
        {
            if (state != StateConstants.sckClosed) throw new InvalidOperationException("Invalid operation at current state");
        }

        static void Run(ThreadStart work)
        {
            new Thread(work) { IsBackground = true }.Start();
        }

        // Raises an event only while s is still this control's socket (not closed or replaced meanwhile).
        void Post(Socket s, Action a)
        {
            Post(() => { if (sock == s) a(); });
        }

        void Post(Action a)
        {
            if (IsDisposed) return;
            Control c = this;
            while (c != null && !c.IsHandleCreated) c = c.Parent;
            if (c == null) { a(); return; }
            try { c.BeginInvoke(a); }
            catch (InvalidOperationException) { }
        }
    }
}
