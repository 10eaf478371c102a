// Stands in for SQL Server: the TDS wire format (types, values, tokens) that the stand-in reads from
// and writes to System.Data.SqlClient. Only what the client sends and reads here is covered.
using System.Text;

namespace SqlServerStandIn;

/// <summary>A TDS TYPE_INFO: the type id and its length/precision/scale; for a table-valued parameter, its columns.</summary>
sealed class TdsType
{
    public byte Id;
    public int Len;
    public byte Prec, Scale;
    public List<TdsColumn> Columns;

    public bool IsPlp => Len == 0xFFFF && (Id == 0xA5 || Id == 0xA7 || Id == 0xAD || Id == 0xAF || Id == 0xE7 || Id == 0xEF) || Id == 0xF1;
    public bool IsUnicode => Id == 0xE7 || Id == 0xEF || Id == 0x63 || Id == 0xF1;
    public bool IsText => IsUnicode || Id == 0xA7 || Id == 0xAF || Id == 0x23 || Id == 0x27 || Id == 0x2F;
    public bool IsBinary => Id == 0xA5 || Id == 0xAD || Id == 0x22 || Id == 0x25 || Id == 0x2D;

    // Types the stand-in writes in COLMETADATA and RETURNVALUE tokens.
    public static TdsType Int(int len) => new() { Id = 0x26, Len = len };
    public static readonly TdsType Bit = new() { Id = 0x68, Len = 1 };
    public static TdsType Float(int len) => new() { Id = 0x6D, Len = len };
    public static readonly TdsType DateTime = new() { Id = 0x6F, Len = 8 };
    public static TdsType Decimal(int prec, int scale) =>
        new() { Id = 0x6A, Prec = (byte)Math.Clamp(prec, 1, 38), Scale = (byte)Math.Clamp(scale, 0, 38), Len = 17 }; // 17 always: SqlBulkCopy writes 17 bytes whatever the length
    public static TdsType NVarChar(bool max) => new() { Id = 0xE7, Len = max ? 0xFFFF : 8000 };
    public static TdsType VarBinary(bool max) => new() { Id = 0xA5, Len = max ? 0xFFFF : 8000 };

    /// <summary>MariaDB column type for a column or temporary table holding values of this type.</summary>
    public string SqlType()
    {
        switch (Id)
        {
            case 0x30: return "TINYINT UNSIGNED";
            case 0x34: return "SMALLINT";
            case 0x38: return "INT";
            case 0x7F: return "BIGINT";
            case 0x26: return Len == 1 ? "TINYINT UNSIGNED" : Len == 2 ? "SMALLINT" : Len == 4 ? "INT" : "BIGINT";
            case 0x32: case 0x68: return "TINYINT(1)";
            case 0x3B: return "FLOAT";
            case 0x3E: return "DOUBLE";
            case 0x6D: return Len == 4 ? "FLOAT" : "DOUBLE";
            case 0x6A: case 0x6C: return $"DECIMAL({Prec},{Scale})";
            case 0x3C: case 0x7A: case 0x6E: return "DECIMAL(19,4)";
            case 0x28: return "DATE";
            case 0x29: return "TIME(6)";
            case 0x3A: case 0x3D: case 0x6F: case 0x2A: case 0x2B: return "DATETIME(3)";
            case 0x24: return "CHAR(36)";
        }
        if (IsText) return IsPlp || Len > 8000 || Len <= 0 ? "LONGTEXT" : $"VARCHAR({Math.Max(1, IsUnicode ? Len / 2 : Len)})";
        if (IsBinary) return IsPlp || Len > 8000 || Len <= 0 ? "LONGBLOB" : $"VARBINARY({Math.Max(1, Len)})";
        throw new NotSupportedException($"TDS type 0x{Id:X2}");
    }
}

sealed class TdsColumn
{
    public string Name;
    public TdsType Type;
    public ushort Flags;
}

/// <summary>Reads TYPE_INFO and values as the client sends them (RPC parameters, bulk-load rows, TVP rows).</summary>
sealed class TdsReader
{
    static readonly Encoding Ansi;
    static TdsReader()
    {
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        Ansi = Encoding.GetEncoding(1252);
    }

    readonly byte[] buf;
    public int Pos;
    public TdsReader(byte[] data, int pos = 0) { buf = data; Pos = pos; }

    public bool More => Pos < buf.Length;
    public byte Peek() => buf[Pos];
    public byte U8() => buf[Pos++];
    public ushort U16() { var v = BitConverter.ToUInt16(buf, Pos); Pos += 2; return v; }
    public int I32() { var v = BitConverter.ToInt32(buf, Pos); Pos += 4; return v; }
    public uint U32() => (uint)I32();
    public long I64() { var v = BitConverter.ToInt64(buf, Pos); Pos += 8; return v; }
    public byte[] Bytes(int n) { var b = new byte[n]; Array.Copy(buf, Pos, b, 0, n); Pos += n; return b; }
    public string Chars(int n) { var s = Encoding.Unicode.GetString(buf, Pos, n * 2); Pos += n * 2; return s; }
    public string BVarChar() => Chars(U8());
    public string UsVarChar() => Chars(U16());

    /// <summary>Skips ALL_HEADERS (TDS 7.2+ batch, RPC and transaction requests).</summary>
    public void SkipAllHeaders() { int start = Pos; Pos = start + I32(); }

    public TdsType TypeInfo(bool colMetadata)
    {
        var t = new TdsType { Id = U8() };
        switch (t.Id)
        {
            case 0x1F: break;
            case 0x30: case 0x32: t.Len = 1; break;
            case 0x34: t.Len = 2; break;
            case 0x38: case 0x3A: case 0x3B: case 0x7A: t.Len = 4; break;
            case 0x3C: case 0x3D: case 0x3E: case 0x7F: t.Len = 8; break;
            case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x25: case 0x2D: t.Len = U8(); break;
            case 0x27: case 0x2F: t.Len = U8(); Pos += 5; break;
            case 0x6A: case 0x6C: t.Len = U8(); t.Prec = U8(); t.Scale = U8(); break;
            case 0x28: break;
            case 0x29: case 0x2A: case 0x2B: t.Scale = U8(); break;
            case 0xA5: case 0xAD: t.Len = U16(); break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: t.Len = U16(); Pos += 5; break;
            case 0x22: case 0x23: case 0x63:
                t.Len = I32();
                if (t.Id != 0x22) Pos += 5;
                if (colMetadata) { int parts = U8(); for (int i = 0; i < parts; i++) UsVarChar(); }
                break;
            case 0xF1:
                if (U8() != 0) { BVarChar(); BVarChar(); UsVarChar(); }
                break;
            case 0xF3:
                BVarChar(); BVarChar(); BVarChar(); // database, schema, type name
                t.Columns = new List<TdsColumn>();
                int count = U16();
                if (count == 0xFFFF) count = 0;
                for (int i = 0; i < count; i++)
                {
                    U32();
                    var c = new TdsColumn { Flags = U16() };
                    c.Type = TypeInfo(false);
                    c.Name = BVarChar();
                    t.Columns.Add(c);
                }
                while (Peek() != 0) Pos += U8() == 0x10 ? 2 * U16() : 3 * U16(); // TVP_ORDER_UNIQUE / TVP_COLUMN_ORDERING
                Pos++;
                break;
            default: throw new NotSupportedException($"TDS type 0x{t.Id:X2}");
        }
        return t;
    }

    /// <summary>Reads one value. row: inside a bulk-load ROW (text/image carry a text pointer).</summary>
    public object Value(TdsType t, bool row)
    {
        int n;
        switch (t.Id)
        {
            case 0x1F: return DBNull.Value;
            case 0x30: return U8();
            case 0x32: return U8() != 0;
            case 0x34: return (short)U16();
            case 0x38: return I32();
            case 0x7F: return I64();
            case 0x3B: return BitConverter.Int32BitsToSingle(I32());
            case 0x3E: return BitConverter.Int64BitsToDouble(I64());
            case 0x3D: return DateTime8();
            case 0x3A: return DateTime4();
            case 0x3C: return Money8();
            case 0x7A: return I32() / 10000m;
            case 0x28: return U8() == 0 ? DBNull.Value : Date3();
            case 0xF3: return Table(t);
        }
        if (t.IsPlp) return Plp(t);
        if (t.Id == 0x22 || t.Id == 0x23 || t.Id == 0x63)
        {
            if (row) { n = U8(); if (n == 0) return DBNull.Value; Pos += n + 8; }
            n = I32();
            return n == -1 ? DBNull.Value : Decode(t, Bytes(n));
        }
        if (t.Id >= 0xA5) { n = U16(); return n == 0xFFFF ? DBNull.Value : Decode(t, Bytes(n)); }
        n = U8();
        if (n == 0) return DBNull.Value;
        int start = Pos;
        object v;
        switch (t.Id)
        {
            case 0x26: v = n == 1 ? U8() : n == 2 ? (short)U16() : n == 4 ? I32() : (object)I64(); break;
            case 0x68: v = U8() != 0; break;
            case 0x6D: v = n == 4 ? BitConverter.Int32BitsToSingle(I32()) : (object)BitConverter.Int64BitsToDouble(I64()); break;
            case 0x6E: v = n == 4 ? I32() / 10000m : Money8(); break;
            case 0x6F: v = n == 4 ? DateTime4() : DateTime8(); break;
            case 0x24: v = new Guid(Bytes(16)).ToString(); break;
            case 0x6A: case 0x6C:
                bool pos = U8() == 1;
                var b = new byte[16];
                Array.Copy(buf, Pos, b, 0, n - 1);
                v = new decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), !pos, t.Scale);
                break;
            case 0x29: v = new TimeSpan(Time(n, t.Scale)); break;
            case 0x2A: { long tk = Time(n - 3, t.Scale); Pos = start + n - 3; v = Date3().AddTicks(tk); break; }
            // The two-byte offset is skipped, so only the UTC date and time are kept, unlike SQL
            // Server, which keeps the offset with a datetimeoffset value.
            case 0x2B: { long tk = Time(n - 5, t.Scale); Pos = start + n - 5; var d = Date3().AddTicks(tk); Pos += 2; v = d; break; }
            default: v = Decode(t, Bytes(n)); break;
        }
        Pos = start + n;
        return v;
    }

    /// <summary>
    /// Non-Unicode text is always decoded as code page 1252, whatever collation came with the type,
    /// unlike SQL Server, which uses the code page of that collation.
    /// </summary>
    object Decode(TdsType t, byte[] b) => t.IsBinary ? b : t.IsUnicode ? Encoding.Unicode.GetString(b) : Ansi.GetString(b);

    object Plp(TdsType t)
    {
        long total = I64();
        if (total == -1) return DBNull.Value;
        var ms = new MemoryStream();
        for (int n; (n = I32()) != 0;) ms.Write(Bytes(n));
        return Decode(t, ms.ToArray());
    }

    /// <summary>A table-valued parameter's rows (TVP_ROW tokens until TVP_END).</summary>
    List<object[]> Table(TdsType t)
    {
        var rows = new List<object[]>();
        while (U8() == 0x01)
        {
            var r = new object[t.Columns.Count];
            for (int i = 0; i < r.Length; i++)
                r[i] = (t.Columns[i].Flags & 0x200) != 0 ? DBNull.Value : Value(t.Columns[i].Type, false);
            rows.Add(r);
        }
        return rows;
    }

    static readonly System.DateTime Base1900 = new(1900, 1, 1);
    System.DateTime DateTime8() { int days = I32(); uint ticks = U32(); return Base1900.AddDays(days).AddTicks((long)Math.Round(ticks * 10000000.0 / 300)); }
    System.DateTime DateTime4() { int days = U16(); int mins = U16(); return Base1900.AddDays(days).AddMinutes(mins); }
    decimal Money8() { long hi = I32(); long lo = U32(); return ((hi << 32) | lo) / 10000m; }
    System.DateTime Date3() { int d = buf[Pos] | buf[Pos + 1] << 8 | buf[Pos + 2] << 16; Pos += 3; return System.DateTime.MinValue.AddDays(d); }
    long Time(int n, int scale)
    {
        long v = 0;
        for (int i = n - 1; i >= 0; i--) v = (v << 8) | buf[Pos + i];
        Pos += n;
        for (int i = scale; i < 7; i++) v *= 10;
        return v;
    }
}

/// <summary>Builds the tokens of a response; Session splits it into packets.</summary>
sealed class TdsWriter
{
    // Latin1_General_CI_AS
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    public const ushort DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttn = 0x20;

    public readonly MemoryStream Ms = new();
    readonly BinaryWriter w;
    public TdsWriter() { w = new BinaryWriter(Ms); }

    public void U8(byte v) => w.Write(v);
    public void U16(ushort v) => w.Write(v);
    public void I32(int v) => w.Write(v);
    public void I64(long v) => w.Write(v);
    public void Bytes(byte[] b) => w.Write(b);
    public void BVarChar(string s) { s ??= ""; w.Write((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { s ??= ""; w.Write((ushort)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }

    /// <summary>Writes a token whose body is prefixed by its ushort length.</summary>
    public void Token(byte token, Action<TdsWriter> body)
    {
        var inner = new TdsWriter();
        body(inner);
        U8(token);
        U16((ushort)inner.Ms.Length);
        Bytes(inner.Ms.ToArray());
    }

    public void EnvChange(byte type, string now, string before) => Token(0xE3, t => { t.U8(type); t.BVarChar(now); t.BVarChar(before); });
    public void EnvChange(byte type, byte[] now, byte[] before) =>
        Token(0xE3, t => { t.U8(type); t.U8((byte)now.Length); t.Bytes(now); t.U8((byte)before.Length); t.Bytes(before); });

    public void Done(byte token, ushort status, ushort curCmd, long count) { U8(token); U16(status); U16(curCmd); I64(count); }

    public void Error(int number, string message, string proc = "")
    {
        Token(0xAA, t =>
        {
            t.I32(number); t.U8(1); t.U8(16);
            t.UsVarChar(message.Length > 4000 ? message[..4000] : message);
            // The server name, the line number and, at 275, state 1 and severity 16 are fixed
            // here, unlike SQL Server, which sends its own name, the failing line of the batch,
            // and a severity and state that depend on the error.
            t.BVarChar("SQLSTANDIN"); t.BVarChar(proc); t.I32(1);
        });
    }

    public void TypeInfo(TdsType t)
    {
        U8(t.Id);
        switch (t.Id)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6F: U8((byte)t.Len); break;
            case 0x6A: U8((byte)t.Len); U8(t.Prec); U8(t.Scale); break;
            // Every nvarchar column gets the one fixed collation, unlike SQL Server, which
            // describes each column with its own collation.
            case 0xE7: U16((ushort)t.Len); Bytes(Collation); break;
            case 0xA5: U16((ushort)t.Len); break;
        }
    }

    /// <summary>Writes a value in one of the types above; value is converted to that type.</summary>
    public void Value(TdsType t, object v)
    {
        bool nul = v == null || v is DBNull;
        switch (t.Id)
        {
            case 0x26:
                if (nul) { U8(0); return; }
                U8((byte)t.Len);
                long l = Convert.ToInt64(v is bool bv ? (bv ? 1 : 0) : v);
                if (t.Len == 1) U8((byte)l); else if (t.Len == 2) U16((ushort)l); else if (t.Len == 4) I32((int)l); else I64(l);
                return;
            case 0x68: if (nul) U8(0); else { U8(1); U8((byte)(Convert.ToBoolean(v) ? 1 : 0)); } return;
            case 0x6D:
                if (nul) { U8(0); return; }
                U8((byte)t.Len);
                if (t.Len == 4) w.Write(Convert.ToSingle(v)); else w.Write(Convert.ToDouble(v));
                return;
            case 0x6F:
                if (nul) { U8(0); return; }
                var d = v is TimeSpan ts ? new System.DateTime(1900, 1, 1) + ts : v is DateOnly dO ? dO.ToDateTime(TimeOnly.MinValue) : Convert.ToDateTime(v);
                var span = d - new System.DateTime(1900, 1, 1);
                int days = (int)Math.Floor(span.TotalDays);
                long ticks = (long)Math.Round((span - TimeSpan.FromDays(days)).Ticks * 300.0 / 10000000);
                if (ticks >= 300L * 86400) { days++; ticks = 0; }
                U8(8); I32(days); I32((int)ticks);
                return;
            case 0x6A:
                if (nul) { U8(0); return; }
                decimal m = Math.Round(Convert.ToDecimal(v), t.Scale);
                m = decimal.Parse(m.ToString("F" + t.Scale, System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.InvariantCulture);
                int[] bits = decimal.GetBits(m);
                U8((byte)t.Len);
                U8((byte)(m < 0 ? 0 : 1));
                for (int i = 0; i < (t.Len - 1) / 4; i++) I32(i < 3 ? bits[i] : 0);
                return;
        }
        byte[] b = nul ? null : t.Id == 0xA5 ? (v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)))
            : Encoding.Unicode.GetBytes(Str(v));
        if (t.Len == 0xFFFF)
        {
            if (b == null) { I64(-1); return; }
            I64(b.Length);
            if (b.Length > 0) { I32(b.Length); Bytes(b); }
            I32(0);
        }
        else if (b == null) U16(0xFFFF);
        else { U16((ushort)b.Length); Bytes(b); }
    }

    static string Str(object v) => v switch
    {
        System.DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff"),
        byte[] b => Encoding.UTF8.GetString(b),
        IFormattable f => f.ToString(null, System.Globalization.CultureInfo.InvariantCulture),
        _ => v.ToString()
    };
}
