// Stand-in for the Smartlog/V5 tester devices and the access-control server, which are not here.
// It is one line of testers (nodes 00-63, see SmartlogNode.cs for their state and commands) reachable
//  - over TCP (default 127.0.0.1:2101, the port V5TCP's copen uses for an IP address),
//  - over a serial line: a pseudo-terminal with a symlink (e.g. /tmp/ttySL0) that a SerialPort opens
//    (Mono needs stubs/ttyshim.c preloaded for that),
// and an access-control server port (default 127.0.0.1:908) that takes "close" and then drops the
// open tester connections, so that its IP server can start again.
//
// Framing: ESC + command text + CR, answered with reply text + CR. A command also ends at the next ESC
// or when the line stays quiet for 100 ms (the suite sends "S00", "P" and "B" without CR).
// "S<nn>" selects node nn on that connection (no reply); only the selected node, if it exists, answers.
//
// Run: mono Smartlog.exe [--nodes 00-03] [--tcp 127.0.0.1:2101] [--ac 127.0.0.1:908] [--pty /tmp/ttySL0] [--quiet]
//      (an address "off" leaves that transport out). In-process: new Bus(...) and its Listen/Open methods.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace Smartlog
{
    /// <summary>The line of testers with its transports.</summary>
    public class Bus : IDisposable
    {
        public readonly Dictionary<int, Node> Nodes = new Dictionary<int, Node>();
        public TextWriter Log;
        public int CloseRequests;                                   // "close" taken on the access-control port
        readonly List<Socket> testerClients = new List<Socket>();
        readonly List<Action> onDispose = new List<Action>();
        volatile bool disposed;

        public Bus(IEnumerable<int> nodes) { foreach (int n in nodes) Nodes[n] = new Node(n); }

        /// <summary>"00-03,07" gives 0, 1, 2, 3 and 7 (only 00-63 exist on a line).</summary>
        public static IEnumerable<int> ParseNodes(string spec) =>
            spec.Split(',').SelectMany(p =>
            {
                string[] r = p.Split('-');
                int a = int.Parse(r[0]), b = int.Parse(r[r.Length - 1]);
                return Enumerable.Range(a, b - a + 1);
            }).Where(n => n >= 0 && n <= 63).Distinct();

        /// <summary>Runs one command for a connection whose selected node is <paramref name="selected"/>.</summary>
        public string Run(ref int selected, string command, string from)
        {
            lock (this)
            {
                string reply = null;
                if (Regex.IsMatch(command, @"^S\d\d$")) selected = int.Parse(command.Substring(1));
                else if (Nodes.TryGetValue(selected, out Node node))
                {
                    string key = Node.Commands.Keys.Where(command.StartsWith).OrderByDescending(k => k.Length).FirstOrDefault();
                    if (key != null) reply = Node.Commands[key](node, command.Substring(key.Length));
                }
                Log?.WriteLine("[{0}] node {1} <- {2} -> {3}", from, selected < 0 ? "--" : selected.ToString("00"), command, reply ?? "(no reply)");
                return reply;
            }
        }

        /// <summary>The framing of one connection: collects bytes into commands and writes the replies.</summary>
        class Line
        {
            readonly Bus bus; readonly string name; readonly Action<string> write;
            readonly StringBuilder text = new StringBuilder();
            int selected = -1;
            public Line(Bus bus, string name, Action<string> write) { this.bus = bus; this.name = name; this.write = write; }
            public void Take(byte[] data, int count)
            {
                for (int i = 0; i < count; i++)
                {
                    if (data[i] == 27 || data[i] == 13) End();
                    else if (data[i] != 10) text.Append((char)data[i]);
                }
            }
            public void End()
            {
                if (text.Length == 0) return;
                string reply = bus.Run(ref selected, text.ToString(), name);
                text.Clear();
                if (reply != null) write(reply + "\r");
            }
        }

        static TcpListener Listen(string host, int port)
        {
            var l = new TcpListener(IPAddress.Parse(host), port);
            l.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            l.Start();
            return l;
        }

        void Background(ThreadStart work) => new Thread(work) { IsBackground = true }.Start();

        void Accept(TcpListener l, Action<Socket> serve)
        {
            onDispose.Add(l.Stop);
            Background(() =>
            {
                while (!disposed)
                {
                    Socket s;
                    try { s = l.AcceptSocket(); } catch { return; }
                    Background(() => { try { serve(s); } catch { } finally { s.Close(); } });
                }
            });
        }

        /// <summary>Testers over TCP (V5TCP's copen with an IP address connects to port 2101).</summary>
        public void ListenTcp(string host, int port)
        {
            Accept(Listen(host, port), s =>
            {
                lock (testerClients) testerClients.Add(s);
                var line = new Line(this, "tcp " + host + ":" + port, r => s.Send(Encoding.ASCII.GetBytes(r)));
                var buffer = new byte[512];
                try
                {
                    while (!disposed)
                    {
                        if (!s.Poll(100000, SelectMode.SelectRead)) { line.End(); continue; }
                        int n = s.Receive(buffer);
                        if (n == 0) break;
                        line.Take(buffer, n);
                    }
                }
                finally { lock (testerClients) testerClients.Remove(s); }
            });
        }

        /// <summary>The access-control server: "close" makes it drop the open tester connections.</summary>
        public void ListenAcServer(string host, int port)
        {
            Accept(Listen(host, port), s =>
            {
                s.ReceiveTimeout = 2000;
                var text = new StringBuilder();
                var buffer = new byte[64];
                int n;
                while (!text.ToString().Contains("close") && (n = s.Receive(buffer)) > 0) text.Append(Encoding.ASCII.GetString(buffer, 0, n));
                if (!text.ToString().Contains("close")) return;
                Socket[] open;
                lock (testerClients) { open = testerClients.ToArray(); testerClients.Clear(); }
                foreach (Socket c in open) { try { c.Shutdown(SocketShutdown.Both); c.Close(); } catch { } }
                Interlocked.Increment(ref CloseRequests);
                Log?.WriteLine("[ac {0}:{1}] close: dropped {2} tester connection(s)", host, port, open.Length);
            });
        }

        [StructLayout(LayoutKind.Sequential)] struct PollFd { public int fd; public short events, revents; }
        [DllImport("libc", SetLastError = true)] static extern int posix_openpt(int flags);
        [DllImport("libc", SetLastError = true)] static extern int grantpt(int fd);
        [DllImport("libc", SetLastError = true)] static extern int unlockpt(int fd);
        [DllImport("libc")] static extern IntPtr ptsname(int fd);
        [DllImport("libc", SetLastError = true)] static extern int open(string path, int flags);
        [DllImport("libc")] static extern int close(int fd);
        [DllImport("libc", SetLastError = true)] static extern IntPtr read(int fd, byte[] buffer, IntPtr count);
        [DllImport("libc", SetLastError = true)] static extern IntPtr write(int fd, byte[] buffer, IntPtr count);
        [DllImport("libc")] static extern int poll([In, Out] PollFd[] fds, ulong count, int timeoutMs);
        [DllImport("libc")] static extern int tcgetattr(int fd, byte[] termios);
        [DllImport("libc")] static extern int tcsetattr(int fd, int when, byte[] termios);
        [DllImport("libc")] static extern void cfmakeraw(byte[] termios);
        [DllImport("libc", SetLastError = true)] static extern int symlink(string target, string link);
        [DllImport("libc")] static extern int unlink(string path);
        const int O_RDWR = 2, O_NOCTTY = 0x100, POLLIN = 1;

        /// <summary>Testers over a serial line: a pseudo-terminal whose slave <paramref name="link"/> points to.</summary>
        public void OpenPty(string link)
        {
            int master = posix_openpt(O_RDWR | O_NOCTTY);
            if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0) throw new IOException("no pseudo-terminal: errno " + Marshal.GetLastWin32Error());
            string slave = Marshal.PtrToStringAnsi(ptsname(master));
            int keep = open(slave, O_RDWR | O_NOCTTY);   // held open so the line stays up between clients
            var termios = new byte[256];
            tcgetattr(keep, termios); cfmakeraw(termios); tcsetattr(keep, 0, termios);
            unlink(link);
            if (symlink(slave, link) != 0) throw new IOException("symlink " + link + ": errno " + Marshal.GetLastWin32Error());
            var line = new Line(this, "pty " + link, r => { byte[] b = Encoding.ASCII.GetBytes(r); write(master, b, (IntPtr)b.Length); });
            var reader = new Thread(() =>
            {
                var fds = new[] { new PollFd { fd = master, events = POLLIN } };
                var buffer = new byte[512];
                while (!disposed)
                {
                    if (poll(fds, 1, 100) <= 0) { line.End(); continue; }
                    int n = (int)read(master, buffer, (IntPtr)buffer.Length);
                    if (n > 0) line.Take(buffer, n); else Thread.Sleep(50);
                }
            }) { IsBackground = true };
            reader.Start();
            onDispose.Add(() => { reader.Join(1000); unlink(link); close(keep); close(master); });
        }

        public void Dispose()
        {
            disposed = true;
            foreach (Action a in onDispose) { try { a(); } catch { } }
            lock (testerClients) foreach (Socket s in testerClients) { try { s.Close(); } catch { } }
        }

        public static int Main(string[] args)
        {
            var opt = new Dictionary<string, string> { ["--nodes"] = "00-03", ["--tcp"] = "127.0.0.1:2101", ["--ac"] = "127.0.0.1:908", ["--pty"] = "off" };
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] == "--quiet") opt["--quiet"] = "";
                else if (opt.ContainsKey(args[i]) && i + 1 < args.Length) opt[args[i]] = args[++i];
                else { Console.Error.WriteLine("usage: mono Smartlog.exe [--nodes 00-03] [--tcp host:port|off] [--ac host:port|off] [--pty path|off] [--quiet]"); return 2; }
            }
            var bus = new Bus(ParseNodes(opt["--nodes"]));
            if (!opt.ContainsKey("--quiet")) bus.Log = TextWriter.Synchronized(Console.Out);
            void Start(string what, Action<string, int> listen)
            {
                if (opt[what] == "off") return;
                int colon = opt[what].LastIndexOf(':');
                try { listen(opt[what].Substring(0, colon), int.Parse(opt[what].Substring(colon + 1))); Console.WriteLine("listening " + what.TrimStart('-') + " " + opt[what]); }
                catch (Exception e) { Console.WriteLine("not listening " + what.TrimStart('-') + " " + opt[what] + ": " + e.Message); }
            }
            Start("--tcp", bus.ListenTcp);
            Start("--ac", bus.ListenAcServer);
            if (opt["--pty"] != "off") { bus.OpenPty(opt["--pty"]); Console.WriteLine("serial line " + opt["--pty"]); }
            Console.WriteLine("Smartlog stand-in ready, nodes " + string.Join(",", bus.Nodes.Keys.Select(n => n.ToString("00"))));
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
