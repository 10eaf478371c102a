// Stands in for the Windows domain's directory (Active Directory) that the forms search for the current
// user's groups: a small LDAP v3 server on 127.0.0.1 answering bind, search and unbind.
//   usage: Directorio [port=3890] [file=/tmp/escolar-directorio.txt] [base=dc=escolar,dc=local]
// The users come from the file (read again at every request), one a line: account:password:Group1,Group2
// Each user is the entry cn=<account>,ou=usuarios,<base> with objectClass user, cn, sAMAccountName and one
// memberOf value cn=<group>,ou=grupos,<base> per group. A simple bind with an empty name is anonymous; with a
// name (the account or its DN) the password must match. Search filters: and, or, not, equality, present.
// A user without groups gets memberOf with no values, so that under Mono (whose result properties give null
// for an attribute not returned) the forms count 0 groups, as they do on Windows.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace DirectorioStandIn;

static class Program
{
    static string file, baseDn;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 3890;
        file = args.Length > 1 ? args[1] : "/tmp/escolar-directorio.txt";
        baseDn = args.Length > 2 ? args[2] : "dc=escolar,dc=local";
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"directory stand-in on 127.0.0.1:{port}, users from {file}, base {baseDn}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    // One entry per user of the file: attribute name -> values.
    static List<(string Dn, string Password, Dictionary<string, List<string>> Attrs)> Entries()
    {
        var list = new List<(string, string, Dictionary<string, List<string>>)>();
        if (!File.Exists(file)) return list;
        foreach (var raw in File.ReadAllLines(file))
        {
            var line = raw.Trim();
            if (line == "" || line.StartsWith("#")) continue;
            var parts = line.Split(':');
            var account = parts[0].Trim();
            var attrs = new Dictionary<string, List<string>>(StringComparer.OrdinalIgnoreCase)
            {
                ["objectClass"] = new() { "top", "person", "user" },
                ["cn"] = new() { account },
                ["sAMAccountName"] = new() { account },
                ["memberOf"] = new()
            };
            if (parts.Length > 2)
                foreach (var g in parts[2].Split(',', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries))
                    attrs["memberOf"].Add($"cn={g},ou=grupos,{baseDn}");
            list.Add(($"cn={account},ou=usuarios,{baseDn}", parts.Length > 1 ? parts[1] : "", attrs));
        }
        return list;
    }

    static void Serve(TcpClient client)
    {
        using (client)
        {
            var stream = client.GetStream();
            try
            {
                while (true)
                {
                    var message = Read(stream);
                    if (message == null) return;
                    var parts = Children(message.Value.Content);
                    int id = (int)Integer(parts[0].Content);
                    var op = parts[1];
                    switch (op.Tag)
                    {
                        case 0x60: Bind(stream, id, Children(op.Content)); break;
                        case 0x63: Search(stream, id, Children(op.Content)); break;
                        case 0x42: return;                       // unbind
                        case 0x50: break;                        // abandon
                        default:                                 // anything else: unwillingToPerform
                            Send(stream, id, Result((byte)((op.Tag | 0x20) + 1), 53, "not supported by the stand-in"));
                            break;
                    }
                }
            }
            catch (IOException) { }
        }
    }

    static void Bind(Stream s, int id, List<Tlv> req)
    {
        string name = Encoding.UTF8.GetString(req[1].Content), password = Encoding.UTF8.GetString(req[2].Content);
        int code = 0;
        if (name != "")
        {
            var user = Entries().FirstOrDefault(e => e.Dn.Equals(name, StringComparison.OrdinalIgnoreCase)
                                                    || e.Attrs["sAMAccountName"][0].Equals(name, StringComparison.OrdinalIgnoreCase));
            if (user.Dn == null || user.Password != password) code = 49;   // invalidCredentials
        }
        Send(s, id, Result(0x61, code, code == 0 ? "" : "invalid credentials"));
    }

    static void Search(Stream s, int id, List<Tlv> req)
    {
        string searchBase = Encoding.UTF8.GetString(req[0].Content);
        int scope = (int)Integer(req[1].Content);
        var filter = req[6];
        var wanted = Children(req[7].Content).Select(a => Encoding.UTF8.GetString(a.Content)).ToList();
        foreach (var e in Entries())
        {
            if (!UnderBase(e.Dn, searchBase, scope) || !Matches(filter, e.Attrs)) continue;
            var attrs = new List<byte>();
            foreach (var a in e.Attrs)
            {
                if (wanted.Count > 0 && !wanted.Contains("*") && !wanted.Any(w => w.Equals(a.Key, StringComparison.OrdinalIgnoreCase))) continue;
                var values = a.Value.SelectMany(v => Ber(0x04, Encoding.UTF8.GetBytes(v))).ToArray();
                attrs.AddRange(Ber(0x30, Ber(0x04, Encoding.UTF8.GetBytes(a.Key)).Concat(Ber(0x31, values)).ToArray()));
            }
            Send(s, id, Ber(0x64, Ber(0x04, Encoding.UTF8.GetBytes(e.Dn)).Concat(Ber(0x30, attrs.ToArray())).ToArray()));
        }
        Send(s, id, Result(0x65, 0, ""));
    }

    // Scope 0 = the base itself, 1 = one level under it, 2 = the whole subtree. An empty base is the root.
    static bool UnderBase(string dn, string searchBase, int scope)
    {
        string d = dn.ToLowerInvariant().Replace(" ", ""), b = searchBase.ToLowerInvariant().Replace(" ", "");
        if (b == "") return scope == 2;
        if (scope == 0) return d == b;
        if (!d.EndsWith("," + b)) return false;
        return scope == 2 || !d.Substring(0, d.Length - b.Length - 1).Contains(',');
    }

    static bool Matches(Tlv f, Dictionary<string, List<string>> attrs)
    {
        switch (f.Tag)
        {
            case 0xA0: return Children(f.Content).All(c => Matches(c, attrs));
            case 0xA1: return Children(f.Content).Any(c => Matches(c, attrs));
            case 0xA2: return !Matches(Children(f.Content)[0], attrs);
            case 0x87: return attrs.TryGetValue(Encoding.UTF8.GetString(f.Content), out var p) && p.Count > 0;
            case 0xA3:
                var ava = Children(f.Content);
                string name = Encoding.UTF8.GetString(ava[0].Content), value = Encoding.UTF8.GetString(ava[1].Content);
                return attrs.TryGetValue(name, out var v) && v.Any(x => x.Equals(value, StringComparison.OrdinalIgnoreCase));
            default: return false;
        }
    }

    // BER: tag, length, content.
    record struct Tlv(byte Tag, byte[] Content);

    static Tlv? Read(Stream s)
    {
        int tag = s.ReadByte();
        if (tag < 0) return null;
        int len = s.ReadByte();
        if (len < 0) return null;
        if ((len & 0x80) != 0)
        {
            int n = len & 0x7F; len = 0;
            for (int i = 0; i < n; i++) len = (len << 8) | s.ReadByte();
        }
        var content = new byte[len];
        s.ReadExactly(content);
        return new Tlv((byte)tag, content);
    }

    static List<Tlv> Children(byte[] data)
    {
        var list = new List<Tlv>();
        using var ms = new MemoryStream(data);
        while (ms.Position < ms.Length) list.Add(Read(ms).Value);
        return list;
    }

    static long Integer(byte[] b)
    {
        long v = (b.Length > 0 && (b[0] & 0x80) != 0) ? -1 : 0;
        foreach (var x in b) v = (v << 8) | x;
        return v;
    }

    static byte[] Ber(byte tag, byte[] content)
    {
        var head = new List<byte> { tag };
        if (content.Length < 0x80) head.Add((byte)content.Length);
        else
        {
            var l = BitConverter.GetBytes(content.Length).Reverse().SkipWhile(x => x == 0).ToArray();
            head.Add((byte)(0x80 | l.Length)); head.AddRange(l);
        }
        return head.Concat(content).ToArray();
    }

    static byte[] BerInteger(byte tag, int v)
    {
        var b = BitConverter.GetBytes(v).Reverse().SkipWhile(x => x == 0).ToList();
        if (b.Count == 0 || (b[0] & 0x80) != 0) b.Insert(0, 0);
        return Ber(tag, b.ToArray());
    }

    // LDAPResult: resultCode, matchedDN, diagnosticMessage.
    static byte[] Result(byte tag, int code, string message) =>
        Ber(tag, BerInteger(0x0A, code).Concat(Ber(0x04, Array.Empty<byte>())).Concat(Ber(0x04, Encoding.UTF8.GetBytes(message))).ToArray());

    static void Send(Stream s, int id, byte[] op)
    {
        var m = Ber(0x30, BerInteger(0x02, id).Concat(op).ToArray());
        lock (s) { s.Write(m); s.Flush(); }
    }
}
