// Stands in for SQL Server: a small TDS server on 127.0.0.1 that System.Data.SqlClient connects to with
// any SQL login and any Initial Catalog. Everything is handed to MariaDB (database escolar) through
// MySqlConnector on a session with sql_mode MSSQL; results, row counts, output parameters, return
// values and errors are sent back as TDS tokens.
//   usage: SqlServer [port=1433] [MariaDB connection string]   (or env ESCOLAR_MARIADB)
// Conventions for procedures in db/ (see db/000_base.sql):
//   - parameters are matched by name (@x -> x); parameters not sent are NULL; OUTPUT <-> OUT/INOUT.
//   - return value: the procedure does SET @RETURN_VALUE = n; (reset to 0 before each call).
//   - table-valued parameter @p: a TEMPORARY table p, dropped after the call; its columns are named after
//     the ordinary table <procedure>_<p> (or <p>) when db/ declares one, else as sent, else c1, c2, ...
//   - errors: SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '...' arrives as SqlException number 50000
//     (or MYSQL_ERRNO when set).
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace SqlServerStandIn;

static class Program
{
    static void Main(string[] args)
    {
        if (args.Length > 0 && args[0] == "--translate") // prints the MariaDB text for T-SQL read from stdin
        {
            foreach (var st in Translator.Translate(Console.In.ReadToEnd(), new SessionFlags())) Console.WriteLine($"{st.Kind}: {st.Sql ?? st.Proc + " " + string.Join(", ", st.Args)}");
            return;
        }
        int port = args.Length > 0 ? int.Parse(args[0]) : 1433;
        string cs = args.Length > 1 ? args[1] : Environment.GetEnvironmentVariable("ESCOLAR_MARIADB")
            ?? "Server=127.0.0.1;User ID=escolar;Password=escolar;Database=escolar";
        var b = new MySqlConnectionStringBuilder(cs) { AllowUserVariables = true, NoBackslashEscapes = true, GuidFormat = MySqlGuidFormat.None, ConvertZeroDateTime = true, Pooling = false };
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client, b.ConnectionString).Run()) { IsBackground = true }.Start();
        }
    }
}

sealed class TdsError(int number, string message) : Exception(message)
{
    public int Number = number;
}

/// <summary>An RPC parameter or EXEC argument: name (with @), declared type, value, OUTPUT flag.</summary>
sealed class Param
{
    public string Name;
    public TdsType Type;
    public object Value;
    public bool Output;
    public int Ordinal;
}

sealed class Session(TcpClient client, string backend)
{
    readonly NetworkStream ns = client.GetStream();
    int packetSize = 4096;
    byte packetId;
    MySqlConnection db;
    SessionFlags flags = new();
    long tranId;
    string bulkTable;

    public void Run()
    {
        try
        {
            while (ReadMessage(out byte type, out byte status, out byte[] data))
            {
                var w = new TdsWriter();
                if ((status & 0x08) != 0 && db != null) Reset();
                switch (type)
                {
                    case 0x12: Prelogin(); continue;
                    case 0x10: Login(data, w); break;
                    case 0x01: Guard(w, 0xFD, () => Batch(data, w)); break;
                    case 0x03: Guard(w, 0xFE, () => Rpc(data, w)); break;
                    case 0x0E: Guard(w, 0xFD, () => Transaction(data, w)); break;
                    case 0x07: Guard(w, 0xFD, () => BulkLoad(data, w)); break;
                    case 0x06: w.Done(0xFD, TdsWriter.DoneAttn, 0, 0); break;
                    default: w.Error(50000, $"TDS message type {type} not supported"); w.Done(0xFD, TdsWriter.DoneError, 0, 0); break;
                }
                Send(0x04, w.Ms.ToArray());
            }
        }
        catch (Exception e) when (e is IOException or SocketException or ObjectDisposedException) { }
        catch (Exception e) { Console.WriteLine(e); }
        finally { db?.Dispose(); client.Dispose(); }
    }

    /// <summary>Runs a request; a failure becomes an ERROR token and a final DONE with the error flag.</summary>
    void Guard(TdsWriter w, byte doneToken, Action request)
    {
        try { request(); }
        catch (Exception e) when (e is not IOException and not SocketException)
        {
            int number = e is TdsError te ? te.Number : e is MySqlException me ? MapError(me) : 50000;
            Console.WriteLine($"error {number}: {e.Message}");
            w.Error(number, e.Message);
            w.Done(doneToken, TdsWriter.DoneError, 0, 0);
        }
    }

    static int MapError(MySqlException e) => e.Number switch
    {
        1062 => 2627, 1451 or 1452 => 547, 1146 => 208, 1054 => 207, 1305 => 2812, 1644 => 50000, _ => e.Number
    };

    // ---------- packets
    bool ReadMessage(out byte type, out byte status, out byte[] data)
    {
        var ms = new MemoryStream();
        var h = new byte[8];
        type = status = 0;
        bool first = true;
        while (true)
        {
            if (!ReadFull(h, 8)) { data = null; return false; }
            if (first) { type = h[0]; status = h[1]; first = false; }
            int len = (h[2] << 8 | h[3]) - 8;
            var body = new byte[len];
            if (!ReadFull(body, len)) { data = null; return false; }
            ms.Write(body);
            if ((h[1] & 0x01) != 0) break;
        }
        data = ms.ToArray();
        return true;
    }

    bool ReadFull(byte[] b, int n)
    {
        for (int got = 0; got < n;)
        {
            int r = ns.Read(b, got, n - got);
            if (r <= 0) return false;
            got += r;
        }
        return true;
    }

    void Send(byte type, byte[] data)
    {
        int max = packetSize - 8, off = 0;
        do
        {
            int n = Math.Min(max, data.Length - off);
            bool last = off + n >= data.Length;
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = ++packetId;
            Array.Copy(data, off, p, 8, n);
            ns.Write(p);
            off += n;
        } while (off < data.Length);
    }

    // ---------- PRELOGIN / LOGIN7
    void Prelogin()
    {
        // VERSION, ENCRYPTION (0x02 = not supported), INSTOPT, MARS
        byte[] d = { 0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, 0xFF, 15, 0, 0x07, 0xD0, 0, 0, 2, 0, 0 };
        Send(0x04, d);
    }

    void Login(byte[] d, TdsWriter w)
    {
        uint version = BitConverter.ToUInt32(d, 4);
        packetSize = Math.Clamp((int)BitConverter.ToUInt32(d, 8), 512, 32767);
        string database = Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, 68), BitConverter.ToUInt16(d, 70) * 2);
        if (database == "") database = "escolar";
        try
        {
            db = new MySqlConnection(backend);
            db.Open();
            Exec("SET SESSION sql_mode = 'MSSQL,NO_BACKSLASH_ESCAPES,STRICT_TRANS_TABLES'");
        }
        catch (MySqlException e)
        {
            w.Error(18456, "Login failed: MariaDB: " + e.Message);
            w.Done(0xFD, TdsWriter.DoneError, 0, 0);
            return;
        }
        w.EnvChange(1, database, "master");
        w.EnvChange(7, TdsWriter.Collation, Array.Empty<byte>());
        w.Token(0xAD, t =>
        {
            t.U8(1);
            t.Bytes(new[] { (byte)(version >> 24), (byte)(version >> 16), (byte)(version >> 8), (byte)version });
            t.BVarChar("Microsoft SQL Server");
            t.Bytes(new byte[] { 15, 0, 0x07, 0xD0 });
        });
        w.EnvChange(4, packetSize.ToString(), "4096");
        w.Done(0xFD, 0, 0, 0);
    }

    void Reset()
    {
        if (flags.TranCount > 0) Exec("ROLLBACK");
        flags = new SessionFlags();
    }

    int Exec(string sql, params MySqlParameter[] ps)
    {
        using var cmd = new MySqlCommand(sql, db);
        cmd.Parameters.AddRange(ps);
        return cmd.ExecuteNonQuery();
    }

    // ---------- SQL batch
    static readonly Regex InsertBulk = new(@"^\s*insert\s+bulk\s+(\S+)", RegexOptions.IgnoreCase);

    void Batch(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d);
        r.SkipAllHeaders();
        string text = r.Chars((d.Length - r.Pos) / 2);
        var m = InsertBulk.Match(text);
        if (m.Success)
        {
            bulkTable = Name(m.Groups[1].Value);
            w.Done(0xFD, 0, 0, 0);
            return;
        }
        long n = RunText(text, new List<Param>(), w, false);
        w.Done(0xFD, Count(n), 0xC3, Math.Max(n, 0));
    }

    ushort Count(long n) => (ushort)(n >= 0 && !flags.NoCount ? TdsWriter.DoneCount : 0);

    /// <summary>Plain name of a (possibly qualified, bracketed) object: [dbo].[X] -> X.</summary>
    static string Name(string s) => s.Split('.')[^1].Trim('[', ']', '"', '`', ' ');

    /// <summary>Translates and runs T-SQL text; consecutive statements go to MariaDB as one command.</summary>
    long RunText(string text, List<Param> ps, TdsWriter w, bool inProc)
    {
        long total = -1;
        var pending = new List<string>();
        void Flush()
        {
            if (pending.Count == 0) return;
            using var cmd = new MySqlCommand(string.Join(";\n", pending), db);
            foreach (var p in ps) if (p.Value is not List<object[]>) cmd.Parameters.AddWithValue(p.Name, p.Value ?? DBNull.Value);
            long n = Results(cmd, w, inProc);
            if (n >= 0) total = Math.Max(total, 0) + n;
            pending.Clear();
        }
        var temps = CreateTvpTables(null, ps);
        try
        {
            foreach (var st in Translator.Translate(text, flags))
            {
                switch (st.Kind)
                {
                    case StmtKind.Sql: pending.Add(st.Sql); break;
                    case StmtKind.Exec:
                        Flush();
                        var args = st.Args.Select((a, i) => new Param { Name = a.Name, Value = ArgValue(a.Value, ps), Ordinal = i }).ToList();
                        long n = CallProc(st.Proc, args, w);
                        if (n >= 0) total = Math.Max(total, 0) + n;
                        break;
                    default:
                        Flush();
                        Exec(st.Sql);
                        TranEnv(st.Kind, w);
                        break;
                }
            }
            Flush();
        }
        finally { DropTables(temps); }
        return total;
    }

    static object ArgValue(string v, List<Param> ps)
    {
        if (v.StartsWith('@')) return ps.Find(p => string.Equals(p.Name, v, StringComparison.OrdinalIgnoreCase))?.Value ?? DBNull.Value;
        if (v.StartsWith('\'')) return v[1..^1].Replace("''", "'");
        if (v.Equals("NULL", StringComparison.OrdinalIgnoreCase)) return DBNull.Value;
        return decimal.Parse(v, System.Globalization.CultureInfo.InvariantCulture);
    }

    void TranEnv(StmtKind kind, TdsWriter w)
    {
        var desc = BitConverter.GetBytes(tranId);
        if (kind == StmtKind.Begin)
        {
            desc = BitConverter.GetBytes(++tranId);
            flags.TranCount = 1;
            w.EnvChange(8, desc, Array.Empty<byte>());
        }
        else if (flags.TranCount > 0)
        {
            flags.TranCount = 0;
            w.EnvChange((byte)(kind == StmtKind.Commit ? 9 : 10), Array.Empty<byte>(), desc);
        }
    }

    /// <summary>Sends every result set of the command (COLMETADATA, ROWs, DONE); returns the rows affected.</summary>
    long Results(MySqlCommand cmd, TdsWriter w, bool inProc)
    {
        using var rd = cmd.ExecuteReader();
        do
        {
            if (rd.FieldCount == 0) continue;
            var cols = rd.GetColumnSchema();
            var types = new TdsType[cols.Count];
            w.U8(0x81);
            w.U16((ushort)cols.Count);
            for (int i = 0; i < cols.Count; i++)
            {
                var c = (MySqlDbColumn)cols[i];
                types[i] = ResultType(c);
                bool table = !string.IsNullOrEmpty(c.BaseTableName);
                w.I32(0);
                // always nullable: the client reads a non-nullable INTN/BITN/FLTN/DATETIMN as the fixed type
                w.U16((ushort)(0x01 | (table ? 0x04 : 0) | (c.IsAutoIncrement == true ? 0x10 : 0)));
                w.TypeInfo(types[i]);
                w.BVarChar(c.ColumnName);
            }
            long rows = 0;
            while (rd.Read())
            {
                w.U8(0xD1);
                for (int i = 0; i < types.Length; i++) w.Value(types[i], rd.IsDBNull(i) ? null : rd.GetValue(i));
                rows++;
            }
            w.Done(inProc ? (byte)0xFF : (byte)0xFD, (ushort)(TdsWriter.DoneMore | Count(rows)), 0xC1, rows);
        } while (rd.NextResult());
        return rd.RecordsAffected;
    }

    /// <summary>The SQL Server type a MariaDB result column is sent as.</summary>
    static TdsType ResultType(MySqlDbColumn c)
    {
        bool computed = string.IsNullOrEmpty(c.BaseTableName);
        switch (c.ProviderType)
        {
            case MySqlDbType.Bool: return TdsType.Bit;
            case MySqlDbType.UByte: return TdsType.Int(1);
            case MySqlDbType.Byte: case MySqlDbType.Int16: case MySqlDbType.Year: return TdsType.Int(2);
            case MySqlDbType.UInt16: case MySqlDbType.Int24: case MySqlDbType.UInt24: case MySqlDbType.Int32: return TdsType.Int(4);
            case MySqlDbType.Bit: return c.ColumnSize == 1 ? TdsType.Bit : TdsType.Int(8);
            case MySqlDbType.UInt32: return TdsType.Int(8);
            case MySqlDbType.Int64: return TdsType.Int(computed ? 4 : 8); // COUNT(*), CAST(x AS INT): int, as SQL Server gives
            case MySqlDbType.UInt64: return TdsType.Decimal(38, 0); // LAST_INSERT_ID(): numeric(38,0) like SCOPE_IDENTITY()
            case MySqlDbType.Decimal: case MySqlDbType.NewDecimal: return TdsType.Decimal(c.NumericPrecision ?? 18, c.NumericScale ?? 0);
            case MySqlDbType.Float: return TdsType.Float(4);
            case MySqlDbType.Double: return TdsType.Float(8);
            case MySqlDbType.Date: case MySqlDbType.DateTime: case MySqlDbType.Timestamp: case MySqlDbType.Newdate: return TdsType.DateTime;
            case MySqlDbType.Null: return TdsType.Int(4);
            case MySqlDbType.Binary: case MySqlDbType.VarBinary: case MySqlDbType.TinyBlob: case MySqlDbType.Blob:
            case MySqlDbType.MediumBlob: case MySqlDbType.LongBlob: case MySqlDbType.Geometry:
                return TdsType.VarBinary(c.ColumnSize is null or > 8000);
            default: return TdsType.NVarChar(c.ColumnSize is null or > 4000);
        }
    }

    // ---------- RPC
    void Rpc(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d);
        r.SkipAllHeaders();
        while (r.More)
        {
            int nameLen = r.U16();
            string proc = nameLen == 0xFFFF ? r.U16() switch { 10 => "sp_executesql", 11 => "sp_prepare", 12 => "sp_execute", 13 => "sp_prepexec", var id => "proc#" + id } : r.Chars(nameLen);
            r.U16();
            var ps = new List<Param>();
            while (r.More && r.Peek() != 0xFF && r.Peek() != 0x80 && r.Peek() != 0xFE)
            {
                var p = new Param { Name = r.BVarChar(), Ordinal = ps.Count };
                p.Output = (r.U8() & 0x01) != 0;
                p.Type = r.TypeInfo(false);
                p.Value = r.Value(p.Type, false);
                ps.Add(p);
            }
            long n;
            if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                string text = ps[0].Value as string ?? "";
                n = RunText(text, ps.Skip(2).ToList(), w, true);
                w.U8(0x79); w.I32(0);
            }
            else n = CallProc(proc, ps, w);
            w.Done(0xFE, (ushort)(Count(n) | (r.More ? TdsWriter.DoneMore : 0)), 0xE0, Math.Max(n, 0));
            if (r.More) r.U8();
        }
    }

    /// <summary>
    /// Calls a MariaDB procedure: arguments by name (or position), OUTPUT via user variables,
    /// @RETURN_VALUE as the return status, table-valued arguments as temporary tables.
    /// </summary>
    long CallProc(string rawName, List<Param> args, TdsWriter w)
    {
        string name = Name(rawName);
        if (name.Equals("sp_send_dbmail", StringComparison.OrdinalIgnoreCase))
        {
            SendDbMail(args.ToDictionary(a => a.Name ?? "", a => a.Value));
            return -1;
        }
        var formal = new List<(string Name, string Mode)>();
        using (var cmd = new MySqlCommand("SELECT PARAMETER_NAME, PARAMETER_MODE, ORDINAL_POSITION FROM information_schema.PARAMETERS " +
            "WHERE SPECIFIC_SCHEMA = DATABASE() AND SPECIFIC_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE' ORDER BY ORDINAL_POSITION", db))
        {
            cmd.Parameters.AddWithValue("@n", name);
            using var rd = cmd.ExecuteReader();
            while (rd.Read()) if (rd.GetInt32(2) > 0) formal.Add((rd.GetString(0), rd.GetString(1)));
        }
        var existe = new MySqlCommand("SELECT COUNT(*) FROM information_schema.ROUTINES WHERE ROUTINE_SCHEMA = DATABASE() AND ROUTINE_TYPE = 'PROCEDURE' AND ROUTINE_NAME = @n", db);
        existe.Parameters.AddWithValue("@n", name);
        if (formal.Count == 0 && Convert.ToInt64(existe.ExecuteScalar()) == 0)
            throw new TdsError(2812, $"Could not find stored procedure '{name}'.");

        var bound = new Param[formal.Count];
        foreach (var a in args)
        {
            if (a.Value is List<object[]>) continue;
            int i = a.Name == null ? a.Ordinal : formal.FindIndex(f => string.Equals(f.Name, a.Name.TrimStart('@'), StringComparison.OrdinalIgnoreCase));
            if (i < 0 || i >= formal.Count) throw new TdsError(8145, $"{a.Name} is not a parameter for procedure {name}.");
            bound[i] = a;
        }
        var temps = CreateTvpTables(name, args);
        try
        {
            var setup = new MySqlCommand("SET @RETURN_VALUE = 0", db);
            var call = new MySqlCommand("", db);
            var list = new List<string>();
            var outs = new List<(Param P, string Var)>();
            for (int i = 0; i < formal.Count; i++)
            {
                var a = bound[i];
                if (formal[i].Mode == "IN")
                {
                    if (a == null) { list.Add("NULL"); continue; }
                    list.Add("@__p" + i);
                    call.Parameters.AddWithValue("@__p" + i, a.Value ?? DBNull.Value);
                }
                else
                {
                    list.Add("@__o" + i);
                    setup.CommandText += $"; SET @__o{i} = @__p{i}";
                    setup.Parameters.AddWithValue("@__p" + i, a?.Value ?? DBNull.Value);
                    if (a != null && a.Output) outs.Add((a, "@__o" + i));
                }
            }
            setup.ExecuteNonQuery();
            call.CommandText = $"CALL `{name}`({string.Join(", ", list)})";
            long n = Results(call, w, true);
            using var get = new MySqlCommand("SELECT @RETURN_VALUE" + string.Concat(outs.Select(o => ", " + o.Var)), db);
            using var rd = get.ExecuteReader();
            rd.Read();
            w.U8(0x79);
            w.I32(rd.IsDBNull(0) ? 0 : Convert.ToInt32(rd.GetValue(0)));
            for (int i = 0; i < outs.Count; i++)
            {
                var p = outs[i].P;
                var t = OutputType(p.Type);
                w.U8(0xAC);
                w.U16((ushort)p.Ordinal);
                w.BVarChar(p.Name);
                w.U8(0x01);
                w.I32(0);
                w.U16(0);
                w.TypeInfo(t);
                w.Value(t, rd.IsDBNull(i + 1) ? null : rd.GetValue(i + 1));
            }
            return n;
        }
        finally { DropTables(temps); }
    }

    /// <summary>The type an OUTPUT parameter is returned as, from the type the client declared.</summary>
    static TdsType OutputType(TdsType t) => t.Id switch
    {
        0x30 => TdsType.Int(1), 0x34 => TdsType.Int(2), 0x38 => TdsType.Int(4), 0x7F => TdsType.Int(8), 0x26 => TdsType.Int(t.Len),
        0x32 or 0x68 => TdsType.Bit,
        0x3B or 0x3E or 0x6D => TdsType.Float(t.Id == 0x3B ? 4 : t.Id == 0x3E ? 8 : t.Len),
        0x6A or 0x6C => TdsType.Decimal(t.Prec, t.Scale),
        0x3C or 0x7A or 0x6E => TdsType.Decimal(19, 4),
        0x3A or 0x3D or 0x6F or 0x28 or 0x2A or 0x2B => TdsType.DateTime,
        _ when t.IsBinary => TdsType.VarBinary(t.IsPlp || t.Len > 8000),
        _ => TdsType.NVarChar(t.IsPlp || t.Len > 8000 || t.Id == 0x63 || t.Id == 0x23),
    };

    /// <summary>Each table-valued argument @p becomes TEMPORARY TABLE p with its rows.</summary>
    List<string> CreateTvpTables(string proc, List<Param> args)
    {
        var made = new List<string>();
        foreach (var a in args)
        {
            if (a.Value is not List<object[]> rows) continue;
            string table = a.Name.TrimStart('@');
            var cols = a.Type.Columns;
            var names = new List<string>();
            foreach (var template in new[] { proc + "_" + table, table })
            {
                if (proc == null && template != table) continue;
                using var cmd = new MySqlCommand("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @t ORDER BY ORDINAL_POSITION", db);
                cmd.Parameters.AddWithValue("@t", template);
                using var rd = cmd.ExecuteReader();
                while (rd.Read()) names.Add(rd.GetString(0));
                if (names.Count > 0) break;
            }
            for (int i = names.Count; i < cols.Count; i++) names.Add(cols[i].Name != "" ? cols[i].Name : "c" + (i + 1));
            Exec($"DROP TEMPORARY TABLE IF EXISTS `{table}`");
            Exec($"CREATE TEMPORARY TABLE `{table}` ({string.Join(", ", cols.Select((c, i) => $"`{names[i]}` {c.Type.SqlType()} NULL"))})");
            made.Add(table);
            Insert(table, names.Take(cols.Count).ToList(), rows);
        }
        return made;
    }

    void DropTables(List<string> tables)
    {
        foreach (var t in tables) Exec($"DROP TEMPORARY TABLE IF EXISTS `{t}`");
    }

    /// <summary>Inserts rows in multi-row INSERTs of up to 500 rows.</summary>
    long Insert(string table, List<string> cols, List<object[]> rows)
    {
        long n = 0;
        for (int start = 0; start < rows.Count; start += 500)
        {
            using var cmd = new MySqlCommand("", db);
            var sb = new StringBuilder($"INSERT INTO `{table}` ({string.Join(", ", cols.Select(c => "`" + c + "`"))}) VALUES ");
            for (int r = start; r < Math.Min(rows.Count, start + 500); r++)
            {
                sb.Append(r > start ? ",(" : "(");
                for (int c = 0; c < cols.Count; c++)
                {
                    sb.Append(c > 0 ? ",@r" : "@r").Append(r).Append('_').Append(c);
                    cmd.Parameters.AddWithValue($"@r{r}_{c}", rows[r][c] ?? DBNull.Value);
                }
                sb.Append(')');
            }
            cmd.CommandText = sb.ToString();
            n += cmd.ExecuteNonQuery();
        }
        return n;
    }

    // Database Mail: msdb.dbo.sp_send_dbmail arrives here with its arguments by name. The message goes from
    // the profile's account (table sysmail_profile, db/016) to the SMTP server in env ESCOLAR_SMTP (host:port,
    // default 127.0.0.1:2525, the SMTP stand-in). Each message is logged in sysmail_allitems with sent_status
    // 'sent' or 'failed'; as with Database Mail's queue, a failed delivery is not an error to the caller.
    void SendDbMail(Dictionary<string, object> args)
    {
        string A(string n) => args.FirstOrDefault(a => a.Key.TrimStart('@').Equals(n, StringComparison.OrdinalIgnoreCase)).Value is { } v and not DBNull ? v.ToString() : null;
        using var find = new MySqlCommand("SELECT profile_id, email_address, display_name FROM sysmail_profile WHERE name = @n OR (@n IS NULL AND is_default = 1) LIMIT 1", db);
        find.Parameters.AddWithValue("@n", (object)A("profile_name") ?? DBNull.Value);
        int profile; string email, display;
        using (var rd = find.ExecuteReader())
        {
            if (!rd.Read()) throw new TdsError(14607, "profile name is not valid");
            profile = rd.GetInt32(0); email = rd.GetString(1); display = rd.IsDBNull(2) ? null : rd.GetString(2);
        }
        string to = A("recipients"), cc = A("copy_recipients"), bcc = A("blind_copy_recipients");
        if (string.IsNullOrWhiteSpace(to) && string.IsNullOrWhiteSpace(cc) && string.IsNullOrWhiteSpace(bcc))
            throw new TdsError(14624, "At least one of the following parameters must be specified. \"@recipients, @copy_recipients, @blind_copy_recipients\".");
        string status = "sent";
        try
        {
            using var m = new System.Net.Mail.MailMessage { From = new System.Net.Mail.MailAddress(email, display), Subject = A("subject") ?? "", Body = A("body") ?? "",
                IsBodyHtml = string.Equals(A("body_format"), "HTML", StringComparison.OrdinalIgnoreCase) };
            foreach (var (list, field) in new[] { (to, m.To), (cc, m.CC), (bcc, m.Bcc) })
                foreach (var a in (list ?? "").Split(';', ',', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries)) field.Add(a);
            foreach (var f in (A("file_attachments") ?? "").Split(';', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries))
                m.Attachments.Add(new System.Net.Mail.Attachment(f));
            var server = (Environment.GetEnvironmentVariable("ESCOLAR_SMTP") ?? "127.0.0.1:2525").Split(':');
            using var smtp = new System.Net.Mail.SmtpClient(server[0], server.Length > 1 ? int.Parse(server[1]) : 25);
            smtp.Send(m);
        }
        catch (Exception e)
        {
            Console.WriteLine("Database Mail: " + e.Message);
            status = "failed";
        }
        Exec("INSERT INTO sysmail_allitems (profile_id, recipients, copy_recipients, blind_copy_recipients, subject, body, body_format, " +
            "file_attachments, sent_status, send_request_date) VALUES (@p, @to, @cc, @bcc, @s, @b, @f, @a, @st, NOW())",
            new("@p", profile), new("@to", to), new("@cc", cc), new("@bcc", bcc), new("@s", A("subject")), new("@b", A("body")),
            new("@f", A("body_format") ?? "TEXT"), new("@a", A("file_attachments")), new("@st", status));
    }

    // ---------- transaction manager requests
    void Transaction(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d);
        r.SkipAllHeaders();
        int req = r.U16();
        void Begin(byte iso)
        {
            string level = iso switch { 1 => "READ UNCOMMITTED", 2 => "READ COMMITTED", 3 => "REPEATABLE READ", 4 => "SERIALIZABLE", _ => null };
            if (level != null) Exec("SET TRANSACTION ISOLATION LEVEL " + level);
            Exec("START TRANSACTION");
            TranEnv(StmtKind.Begin, w);
        }
        switch (req)
        {
            case 5: { byte iso = r.U8(); r.BVarChar(); Begin(iso); break; }
            case 7:
            case 8:
            {
                string save = r.BVarChar();
                if (req == 8 && save != "") { Exec($"ROLLBACK TO SAVEPOINT `{save}`"); break; }
                Exec(req == 7 ? "COMMIT" : "ROLLBACK");
                TranEnv(req == 7 ? StmtKind.Commit : StmtKind.Rollback, w);
                if (r.More && (r.U8() & 1) != 0) { byte iso = r.U8(); r.BVarChar(); Begin(iso); }
                break;
            }
            case 9: Exec($"SAVEPOINT `{r.BVarChar()}`"); break;
            default: throw new TdsError(50000, $"Transaction manager request {req} not supported");
        }
        w.Done(0xFD, 0, 0, 0);
    }

    // ---------- SqlBulkCopy: "insert bulk T (...)" then a BULK_LOAD message of COLMETADATA + ROWs
    void BulkLoad(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d);
        if (r.U8() != 0x81) throw new TdsError(4804, "Bulk load data without column metadata");
        var cols = new List<TdsColumn>();
        for (int i = 0, n = r.U16(); i < n; i++)
        {
            r.U32();
            var c = new TdsColumn { Flags = r.U16(), Type = r.TypeInfo(true) };
            c.Name = r.BVarChar();
            cols.Add(c);
        }
        var rows = new List<object[]>();
        while (r.More && r.U8() == 0xD1)
        {
            var row = new object[cols.Count];
            for (int i = 0; i < row.Length; i++) row[i] = r.Value(cols[i].Type, true);
            rows.Add(row);
        }
        string table = bulkTable ?? throw new TdsError(4804, "Bulk load without insert bulk");
        bulkTable = null;
        long count = Insert(table, cols.Select(c => c.Name).ToList(), rows);
        w.Done(0xFD, TdsWriter.DoneCount, 0xC3, count);
    }
}
