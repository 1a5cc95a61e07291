// Stands in for the MSWinsock ActiveX control's wrapper (AxMSWinsockLib.AxWinsock): a TCP client over TcpClient, text as Windows-1252.
using System;
using System.ComponentModel;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace AxMSWinsockLib
{
    public class DMSWinsockControlEvents_DataArrivalEvent
    {
        public int bytesTotal;
        public DMSWinsockControlEvents_DataArrivalEvent(int bytesTotal) { this.bytesTotal = bytesTotal; }
    }

    public delegate void DMSWinsockControlEvents_DataArrivalEventHandler(object sender, DMSWinsockControlEvents_DataArrivalEvent e);

    /// <summary>
    /// Unlike the real wrapper, which derives from AxHost and hosts the ActiveX control, this class
    /// derives from Control and works over TcpClient.
    /// </summary>
    public class AxWinsock : Control, ISupportInitialize
    {
        // CtlState values of the control (StateConstants).
        private const short sckClosed = 0, sckConnecting = 6, sckConnected = 7, sckClosing = 8, sckError = 9;
        private static readonly Encoding Ansi = Encoding.GetEncoding(1252);

        private TcpClient client;
        private NetworkStream stream;
        private readonly System.IO.MemoryStream received = new System.IO.MemoryStream();
        private SynchronizationContext ui;
        private short state;

        public event DMSWinsockControlEvents_DataArrivalEventHandler DataArrival;
        public event EventHandler ConnectEvent, CloseEvent;

        public AxWinsock() { Visible = false; }

        /// <summary>
        /// OcxState is only stored here and never applied, whereas AxHost uses it to load the
        /// control's persisted state.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        public string RemoteHost { get; set; } = "";
        public int RemotePort { get; set; }
        public short CtlState { get { return state; } }

        // Connects in the background; ConnectEvent, DataArrival and CloseEvent come on the thread that called Connect.
        public void Connect(object remoteHost = null, object remotePort = null)
        {
            if (state != sckClosed) throw new COMException("Invalid operation at current state", 40020);
            if (remoteHost != null) RemoteHost = Convert.ToString(remoteHost);
            if (remotePort != null) RemotePort = Convert.ToInt32(remotePort);
            ui = SynchronizationContext.Current ?? new SynchronizationContext();
            var c = client = new TcpClient();
            state = sckConnecting;
            c.BeginConnect(RemoteHost, RemotePort, ar =>
            {
                try
                {
                    c.EndConnect(ar);
                }
                catch (Exception)
                {
                    // A failed connection only leaves CtlState at sckError here, whereas the real
                    // control also raises its Error event, which this stub does not have.
                    Post(c, () => state = sckError);
                    return;
                }
                Post(c, () =>
                {
                    stream = c.GetStream();
                    state = sckConnected;
                    ConnectEvent?.Invoke(this, EventArgs.Empty);
                    Read(c);
                });
            }, null);
        }

        private void Read(TcpClient c)
        {
            var buffer = new byte[8192];
            try
            {
                c.GetStream().BeginRead(buffer, 0, buffer.Length, ar =>
                {
                    int n;
                    try { n = c.GetStream().EndRead(ar); } catch (Exception) { n = 0; }
                    Post(c, () =>
                    {
                        if (n == 0)
                        {
                            state = sckClosing;
                            CloseEvent?.Invoke(this, EventArgs.Empty);
                            return;
                        }
                        long total;
                        lock (received)
                        {
                            received.Write(buffer, 0, n);
                            total = received.Length;
                        }
                        Read(c);
                        DataArrival?.Invoke(this, new DMSWinsockControlEvents_DataArrivalEvent((int)total));
                    });
                }, null);
            }
            catch (Exception) { }
        }

        // Runs on the caller's thread only while the connection it belongs to is still the current one.
        private void Post(TcpClient c, Action a)
        {
            ui.Post(_ => { if (c == client) a(); }, null);
        }

        // Text goes out as Windows-1252 bytes, byte arrays as they are, numbers as their little-endian binary form.
        public void SendData(object data)
        {
            if (state != sckConnected) throw new COMException("Wrong protocol or connection state for the requested transaction or request", 40006);
            byte[] bytes;
            if (data is byte[]) bytes = (byte[])data;
            else if (data is byte) bytes = new[] { (byte)data };
            else if (data is short) bytes = BitConverter.GetBytes((short)data);
            else if (data is int) bytes = BitConverter.GetBytes((int)data);
            else if (data is long) bytes = BitConverter.GetBytes((long)data);
            else bytes = Ansi.GetBytes(Convert.ToString(data));
            stream.Write(bytes, 0, bytes.Length);
        }

        // Hands over what has arrived (at most maxLen bytes): a byte array when type is vbArray + vbByte (8209), text otherwise.
        public void GetData(ref object data, object type = null, object maxLen = null)
        {
            byte[] all;
            lock (received)
            {
                all = received.ToArray();
                int take = maxLen == null ? all.Length : Math.Min(all.Length, Convert.ToInt32(maxLen));
                received.SetLength(0);
                received.Write(all, take, all.Length - take);
                Array.Resize(ref all, take);
            }
            if (type != null && Convert.ToInt32(type) == 8209) data = all;
            else data = Ansi.GetString(all);
        }

        public void Close()
        {
            var c = client;
            client = null;
            stream = null;
            state = sckClosed;
            lock (received) received.SetLength(0);
            if (c != null) c.Close();
        }
    }
}
