// Stand-in for the vendor's mail server (SMTP) that 002 AggiornamentoDordalix sends its notices to: a sink on 127.0.0.1,
// port SMTP_PORT (2525 unless set), accepting any login, keeping every message it receives as <n>.eml in SERVICES_DATA/
// aggiornamento/posta/ (envelope sender and recipients in X-Envelope-* header lines at the top).
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace AggiornamentoStandIn
{
    public static class SmtpSink
    {
        public static void Start(string dir)
        {
            Directory.CreateDirectory(dir);
            int port = int.TryParse(Environment.GetEnvironmentVariable("SMTP_PORT"), out int p) ? p : 2525;
            var listener = new TcpListener(IPAddress.Loopback, port);
            try { listener.Start(); }
            catch (SocketException e) { Console.Error.WriteLine("SMTP sink: porta " + port + ": " + e.Message); return; }
            new Thread(() =>
            {
                while (true)
                {
                    TcpClient c = listener.AcceptTcpClient();
                    new Thread(() => { try { Sessione(c, dir); } catch (IOException) { } finally { c.Close(); } }) { IsBackground = true }.Start();
                }
            }) { IsBackground = true }.Start();
        }

        static void Sessione(TcpClient c, string dir)
        {
            var s = c.GetStream();
            var r = new StreamReader(s, Encoding.ASCII);
            var w = new StreamWriter(s, Encoding.ASCII) { NewLine = "\r\n", AutoFlush = true };
            w.WriteLine("220 127.0.0.1 SMTP stand-in");
            string from = null;
            var to = new List<string>();
            string line;
            while ((line = r.ReadLine()) != null)
            {
                string cmd = line.Length >= 4 ? line.Substring(0, 4).ToUpperInvariant() : line.ToUpperInvariant();
                switch (cmd)
                {
                    case "EHLO":
                        w.WriteLine("250-127.0.0.1");
                        w.WriteLine("250-AUTH PLAIN LOGIN");
                        w.WriteLine("250 8BITMIME");
                        break;
                    case "HELO": w.WriteLine("250 127.0.0.1"); break;
                    case "AUTH":
                        string[] a = line.Split(' ');
                        if (a.Length > 1 && a[1].ToUpperInvariant() == "LOGIN")
                        {
                            if (a.Length < 3) { w.WriteLine("334 VXNlcm5hbWU6"); r.ReadLine(); }
                            w.WriteLine("334 UGFzc3dvcmQ6"); r.ReadLine();
                        }
                        else if (a.Length < 3) { w.WriteLine("334 "); r.ReadLine(); }
                        w.WriteLine("235 2.7.0 Authentication successful");
                        break;
                    case "MAIL": from = Indirizzo(line); to.Clear(); w.WriteLine("250 OK"); break;
                    case "RCPT": to.Add(Indirizzo(line)); w.WriteLine("250 OK"); break;
                    // DATA is accepted with no MAIL or RCPT before it, and RCPT with no MAIL; a
                    // real SMTP server answers commands out of that order with 503.
                    case "DATA":
                        w.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                        var msg = new StringBuilder();
                        msg.Append("X-Envelope-From: ").Append(from).Append("\r\n");
                        msg.Append("X-Envelope-To: ").Append(string.Join(", ", to)).Append("\r\n");
                        while ((line = r.ReadLine()) != null && line != ".")
                            msg.Append(line.StartsWith("..") ? line.Substring(1) : line).Append("\r\n");
                        lock (typeof(SmtpSink))
                        {
                            int n = Directory.GetFiles(dir, "*.eml").Length + 1;
                            File.WriteAllText(Path.Combine(dir, n.ToString("D4") + ".eml"), msg.ToString());
                        }
                        w.WriteLine("250 OK queued");
                        break;
                    case "QUIT": w.WriteLine("221 Bye"); return;
                    case "RSET": from = null; to.Clear(); w.WriteLine("250 OK"); break;
                    case "NOOP": w.WriteLine("250 OK"); break;
                    default: w.WriteLine("502 Command not implemented"); break;
                }
            }
        }

        static string Indirizzo(string line)
        {
            int i = line.IndexOf('<'), j = line.IndexOf('>');
            return i >= 0 && j > i ? line.Substring(i + 1, j - i - 1) : line.Substring(line.IndexOf(':') + 1).Trim();
        }
    }
}
