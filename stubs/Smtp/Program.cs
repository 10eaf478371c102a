// Stands in for an SMTP mail server (the outside server 028 sends through, and the one SQL Server's
// Database Mail hands its messages to): on 127.0.0.1, it takes every message and stores it, as received
// after DATA, in a file <folder>/<time>-<n>.eml, with the envelope in X-Envelope-From / X-Envelope-To lines
// on top. Nothing is relayed.
//   usage: Smtp [port=2525] [folder=/tmp/escolar-correo] [account:password ...]
// AUTH PLAIN / LOGIN is offered; a client that logs in with an account or password not in the list is
// refused (535). Clients that do not log in are accepted.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SmtpStandIn;

static class Program
{
    static int count;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 2525;
        string folder = args.Length > 1 ? args[1] : "/tmp/escolar-correo";
        var accounts = args.Skip(2).Select(a => a.Split(':', 2)).ToDictionary(a => a[0], a => a.Length > 1 ? a[1] : "");
        Directory.CreateDirectory(folder);
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SMTP stand-in listening on 127.0.0.1:{port}, messages in {folder}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() =>
            {
                try { Session(client, folder, accounts); }
                catch (Exception e) when (e is IOException or SocketException) { }
                finally { client.Dispose(); }
            }) { IsBackground = true }.Start();
        }
    }

    static void Session(TcpClient client, string folder, Dictionary<string, string> accounts)
    {
        var ns = client.GetStream();
        var rd = new StreamReader(ns, Encoding.Latin1);
        void Say(string s) { var b = Encoding.ASCII.GetBytes(s + "\r\n"); ns.Write(b); }
        string Arg(string line) => line.Substring(line.IndexOf(':') + 1).Trim().Split(' ')[0].Trim('<', '>');

        string from = null;
        var to = new List<string>();
        Say("220 localhost ESMTP stand-in");
        string line;
        while ((line = rd.ReadLine()) != null)
        {
            string verb = line.Split(' ')[0].ToUpperInvariant();
            switch (verb)
            {
                case "EHLO": Say("250-localhost"); Say("250-AUTH PLAIN LOGIN"); Say("250 8BITMIME"); break;
                case "HELO": Say("250 localhost"); break;
                case "AUTH":
                {
                    var parts = line.Split(' ', StringSplitOptions.RemoveEmptyEntries);
                    string user, pass;
                    if (parts[1].Equals("PLAIN", StringComparison.OrdinalIgnoreCase))
                    {
                        if (parts.Length < 3) { Say("334 "); parts = new[] { "", "", rd.ReadLine() }; }
                        var f = Encoding.UTF8.GetString(Convert.FromBase64String(parts[2])).Split('\0');
                        user = f[1]; pass = f[2];
                    }
                    else if (parts[1].Equals("LOGIN", StringComparison.OrdinalIgnoreCase))
                    {
                        if (parts.Length < 3) { Say("334 VXNlcm5hbWU6"); parts = new[] { "", "", rd.ReadLine() }; }
                        user = Encoding.UTF8.GetString(Convert.FromBase64String(parts[2]));
                        Say("334 UGFzc3dvcmQ6");
                        pass = Encoding.UTF8.GetString(Convert.FromBase64String(rd.ReadLine()));
                    }
                    else { Say("504 Unrecognized authentication type"); break; }
                    Say(accounts.TryGetValue(user, out var p) && p == pass ? "235 Authentication successful" : "535 Authentication credentials invalid");
                    break;
                }
                case "MAIL": from = Arg(line); to.Clear(); Say("250 OK"); break;
                case "RCPT":
                    if (from == null) { Say("503 MAIL first"); break; }
                    to.Add(Arg(line)); Say("250 OK"); break;
                case "DATA":
                {
                    if (to.Count == 0) { Say("554 No valid recipients"); break; }
                    Say("354 End data with <CR><LF>.<CR><LF>");
                    var sb = new StringBuilder($"X-Envelope-From: {from}\r\nX-Envelope-To: {string.Join(", ", to)}\r\n");
                    while ((line = rd.ReadLine()) != null && line != ".") sb.Append(line.StartsWith('.') ? line[1..] : line).Append("\r\n");
                    string name = Path.Combine(folder, $"{DateTime.Now:yyyyMMdd-HHmmss}-{Interlocked.Increment(ref count)}.eml");
                    File.WriteAllText(name, sb.ToString(), Encoding.Latin1);
                    Console.WriteLine($"{from} -> {string.Join(", ", to)}: {name}");
                    from = null; to.Clear();
                    Say("250 OK stored");
                    break;
                }
                case "RSET": from = null; to.Clear(); Say("250 OK"); break;
                case "NOOP": Say("250 OK"); break;
                case "QUIT": Say("221 Bye"); return;
                default: Say("502 Command not implemented"); break;
            }
        }
    }
}
