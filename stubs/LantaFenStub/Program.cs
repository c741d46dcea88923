// Stand-in for the cash-handling service (LantaFenService): SOAP over HTTP on 127.0.0.1, events over TCP, typed commands on stdin.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;

namespace LantaFenStub
{
    static class Program
    {
        static readonly object LogLock = new object();

        public static void Log(string s)
        {
            lock (LogLock)
            {
                Console.Out.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + s);
                Console.Out.Flush();
            }
        }

        static int Main(string[] args)
        {
            int port = 9090;
            for (int i = 0; i + 1 < args.Length; i++)
            {
                if (args[i] == "--port") port = int.Parse(args[++i]);
            }
            string stock = FindStock();
            if (stock == null)
            {
                Console.Error.WriteLine("stock file not found: stock.txt");
                return 2;
            }
            var machine = new Machine(stock) { Port = port };
            machine.Ev = new Events();
            var http = new HttpListener();
            http.Prefixes.Add("http://127.0.0.1:" + port + "/");
            http.Prefixes.Add("http://localhost:" + port + "/");
            http.Start();
            new Thread(() => Serve(http, machine)) { IsBackground = true }.Start();
            lock (LogLock)
            {
                Console.Out.WriteLine("READY " + port);
                Console.Out.Flush();
            }
            string line;
            while ((line = Console.In.ReadLine()) != null)
            {
                string[] w = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                if (w.Length == 0) continue;
                Log("typed: " + line.Trim());
                int n = w.Length > 1 ? (int)Machine.Num(w[1], -1) : -1;
                switch (w[0].ToLowerInvariant())
                {
                    case "insert": machine.Insert(w.Skip(1)); break;
                    case "lock": case "close": machine.DoorCommand(w[0].ToLowerInvariant(), n); break;
                    case "error": machine.Error(n, w.Length > 2 ? (int)Machine.Num(w[2], 1) : 1); break;
                    case "heartbeat": machine.Ev.Heartbeat = w.Length < 2 || w[1] != "off"; Log("heartbeat " + (machine.Ev.Heartbeat ? "on" : "off")); break;
                    case "status": Log(machine.Describe()); break;
                    case "quit": Log("bye"); http.Close(); return 0;
                    default: Log("commands: insert FVxN.. | lock N | close N | error CODE [devid] | heartbeat on|off | status | quit"); break;
                }
            }
            Thread.Sleep(Timeout.Infinite);   // stdin closed: keep serving until killed
            return 0;
        }

        static string FindStock()
        {
            foreach (string start in new[] { AppDomain.CurrentDomain.BaseDirectory, Directory.GetCurrentDirectory() })
                for (var dir = new DirectoryInfo(start); dir != null; dir = dir.Parent)
                {
                    foreach (string f in new[] { Path.Combine(dir.FullName, "stock.txt"), Path.Combine(dir.FullName, "stubs", "LantaFenStub", "stock.txt") })
                        if (File.Exists(f)) return f;
                }
            return null;
        }

        static void Serve(HttpListener http, Machine machine)
        {
            while (http.IsListening)
            {
                HttpListenerContext c;
                try { c = http.GetContext(); }
                catch (Exception) { return; }
                new Thread(() => Handle(c, machine)) { IsBackground = true }.Start();
            }
        }

        static byte[] png;

        static void Handle(HttpListenerContext c, Machine machine)
        {
            try
            {
                if (c.Request.HttpMethod == "GET")
                {
                    bool image = c.Request.Url.AbsolutePath.StartsWith("/recovery");
                    Log("GET " + c.Request.Url.AbsolutePath + (image ? " -> blank recovery image" : " -> 404"));
                    Write(c, image ? 200 : 404, image ? "image/png" : "text/plain", image ? BlankPng() : Encoding.UTF8.GetBytes("POST SOAP requests here\n"));
                    return;
                }
                var doc = new XmlDocument();
                doc.Load(c.Request.InputStream);
                XmlElement body = doc.DocumentElement.ChildNodes.OfType<XmlElement>().FirstOrDefault(e => e.LocalName == "Body");
                XmlElement req = body == null ? null : body.ChildNodes.OfType<XmlElement>().FirstOrDefault();
                if (req == null) throw new InvalidDataException("no request element in the SOAP Body");
                Log("CALL " + req.LocalName + " " + req.OuterXml);
                string reply = machine.Call(req);
                Log("REPLY " + reply);
                Write(c, 200, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(Envelope(reply)));
            }
            catch (Exception e)
            {
                Log("FAULT " + e.Message);
                string fault = "<soap:Fault><faultcode>soap:" + (e is NotSupportedException || e is XmlException || e is InvalidDataException ? "Client" : "Server")
                    + "</faultcode><faultstring>" + Machine.Esc(e.Message) + "</faultstring></soap:Fault>";
                try { Write(c, 500, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(Envelope(fault))); }
                catch (Exception) { }
            }
        }

        static string Envelope(string inner)
        {
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\" "
                + "xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\"><soap:Body>" + inner
                + "</soap:Body></soap:Envelope>";
        }

        static void Write(HttpListenerContext c, int status, string type, byte[] b)
        {
            c.Response.StatusCode = status;
            c.Response.ContentType = type;
            c.Response.ContentLength64 = b.Length;
            c.Response.OutputStream.Write(b, 0, b.Length);
            c.Response.OutputStream.Close();
        }

        static byte[] BlankPng()
        {
            if (png != null) return png;
            using (var bmp = new Bitmap(320, 240))
            using (var ms = new MemoryStream())
            {
                using (Graphics g = Graphics.FromImage(bmp)) g.Clear(Color.White);
                bmp.Save(ms, ImageFormat.Png);
                return png = ms.ToArray();
            }
        }
    }

    /// <summary>
    /// The registered event listeners: the service is the TCP client, connects to Url:Port (this machine's addresses only),
    /// retries once a second, and writes each event as &lt;BbxEventRequest&gt;EVENT&lt;/BbxEventRequest&gt; followed by one \0.
    /// </summary>
    class Events
    {
        class Listener
        {
            public string Host;
            public int Port;
            public volatile bool Stop, Connected;
            public readonly Queue<string> Q = new Queue<string>();
        }

        readonly List<Listener> listeners = new List<Listener>();
        public volatile bool Heartbeat = true;

        public Events()
        {
            new Thread(() =>
            {
                while (true)
                {
                    Thread.Sleep(15000);
                    if (Heartbeat) Send("<HeartBeatEvent/>", true);
                }
            }) { IsBackground = true }.Start();
        }

        static bool OnThisMachine(IPAddress a)
        {
            if (IPAddress.IsLoopback(a)) return true;
            try
            {
                return NetworkInterface.GetAllNetworkInterfaces().SelectMany(n => n.GetIPProperties().UnicastAddresses).Any(u => u.Address.Equals(a))
                    || Dns.GetHostAddresses(Dns.GetHostName()).Contains(a);
            }
            catch (Exception) { return false; }
        }

        public bool Register(string url, int port)
        {
            IPAddress a;
            if (url == null || port <= 0 || port > 65535) { Program.Log("events: bad Url/Port " + url + ":" + port); return false; }
            if (!IPAddress.TryParse(url.Trim(), out a) || !OnThisMachine(a))
            {
                Program.Log("events: NOT connecting to " + url + ":" + port + " (only this machine, through loopback)");
                return true;
            }
            Unregister(url, port);
            var l = new Listener { Host = a.ToString(), Port = port };
            lock (listeners) listeners.Add(l);
            new Thread(() => Run(l)) { IsBackground = true }.Start();
            Program.Log("events: registered " + l.Host + ":" + port);
            return true;
        }

        public void Unregister(string url, int port)
        {
            lock (listeners)
                foreach (Listener l in listeners.Where(x => x.Host == (url ?? "").Trim() && x.Port == port).ToList())
                {
                    l.Stop = true;
                    listeners.Remove(l);
                    lock (l.Q) Monitor.PulseAll(l.Q);
                }
        }

        public void Push(string ev) { Send(ev, false); }

        void Send(string ev, bool onlyConnected)
        {
            string msg = "<BbxEventRequest>" + ev + "</BbxEventRequest>";
            lock (listeners)
            {
                if (listeners.Count == 0 && !onlyConnected) Program.Log("EVENT (no listener registered) " + msg);
                foreach (Listener l in listeners)
                {
                    if (onlyConnected && !l.Connected) continue;
                    lock (l.Q)
                    {
                        if (l.Q.Count >= 500) l.Q.Dequeue();
                        l.Q.Enqueue(msg);
                        Monitor.PulseAll(l.Q);
                    }
                }
            }
        }

        void Run(Listener l)
        {
            int fails = 0;
            while (!l.Stop)
            {
                var tcp = new TcpClient();
                // This machine's own addresses are reached through loopback, so no event leaves it.
                try { tcp.Connect(IPAddress.Loopback, l.Port); }
                catch (Exception)
                {
                    if (fails++ % 60 == 0) Program.Log("events: " + l.Host + ":" + l.Port + " not listening yet, retrying every second");
                    tcp.Close();
                    Thread.Sleep(1000);
                    continue;
                }
                fails = 0;
                l.Connected = true;
                Program.Log("events: connected to " + l.Host + ":" + l.Port);
                if (Heartbeat) lock (l.Q) l.Q.Enqueue("<BbxEventRequest><HeartBeatEvent/></BbxEventRequest>");
                try
                {
                    NetworkStream s = tcp.GetStream();
                    while (!l.Stop)
                    {
                        string msg;
                        lock (l.Q)
                        {
                            while (l.Q.Count == 0 && !l.Stop) Monitor.Wait(l.Q, 1000);
                            if (l.Stop) break;
                            msg = l.Q.Peek();
                        }
                        if (tcp.Client.Poll(0, SelectMode.SelectRead) && tcp.Client.Available == 0) throw new IOException("closed by the listener");
                        byte[] b = Encoding.ASCII.GetBytes(msg + "\0");
                        s.Write(b, 0, b.Length);
                        lock (l.Q) if (l.Q.Count > 0 && ReferenceEquals(l.Q.Peek(), msg)) l.Q.Dequeue();
                        Program.Log("EVENT -> " + l.Host + ":" + l.Port + " " + msg);
                    }
                }
                catch (Exception e) { Program.Log("events: connection to " + l.Host + ":" + l.Port + " lost (" + e.Message + "), reconnecting"); }
                l.Connected = false;
                tcp.Close();
            }
        }
    }
}
