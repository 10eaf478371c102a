// Stands in for SQL Server: translates the T-SQL that the program sends into MariaDB's dialect
// (the session runs with sql_mode MSSQL, so [bracketed] names are read as they are). Only these forms:
//   dbo.X, [dbo].[X], db.dbo.X       -> X, [X], db.X          (schema prefix dropped)
//   N'text'                          -> 'text'
//   SELECT [DISTINCT] TOP n / TOP (n) -> SELECT ... LIMIT n    (at the end of that SELECT)
//   TOP (100) PERCENT                -> (dropped)
//   a + b where an operand is a string literal or a string function
//     (LTRIM, RTRIM, SUBSTRING, LEFT, RIGHT, REPLACE, UPPER, LOWER, CAST/CONVERT to char, ...) -> CONCAT(a, b)
//   CONVERT(varchar|char|nvarchar|nchar[(n)], x, style) -> DATE_FORMAT(x, fmt) for styles 101 103 104 105 108 112 120 23
//   CONVERT(varchar..., x)           -> CAST(x AS CHAR)
//   CONVERT(int|smallint|tinyint|bigint, x) -> CAST(x AS INT) / CAST(x AS SIGNED)
//   CONVERT(decimal(p,s)|numeric(p,s), x) -> CAST(x AS DECIMAL(p,s));  CONVERT(datetime|date, x[, 103]) -> CAST / STR_TO_DATE
//   ISNULL(a, b) -> IFNULL(a, b);  GETDATE() -> NOW();  LEN(x) -> CHAR_LENGTH(RTRIM(x))
//   @@IDENTITY, SCOPE_IDENTITY()     -> LAST_INSERT_ID();  @@ROWCOUNT -> ROW_COUNT();  @@TRANCOUNT -> the session's count
//   WITH (NOLOCK) and other table hints -> (dropped)
//   statements not separated by ';'  -> separated
//   SET NOCOUNT / FMTONLY / ANSI_* / QUOTED_IDENTIFIER / ARITHABORT / TEXTSIZE / ... -> kept by the session, not sent
//   SET FMTONLY ON  SELECT ...       -> SELECT ... LIMIT 0
//   BEGIN TRAN[SACTION], COMMIT [TRAN], ROLLBACK [TRAN] -> START TRANSACTION, COMMIT, ROLLBACK
//   EXEC[UTE] proc @a = v, ...       -> run as a stored-procedure call (as an RPC would)
//   exec ..sp_tablecollations_100 N'T' (SqlBulkCopy) -> the columns of T from information_schema
//   GRANT EXECUTE ON proc TO "DOM\user", ... -> GRANT EXECUTE ON PROCEDURE proc TO ... (user 'DOM\user'@'%')
//   GRANT EXECUTE ON TYPE::T TO ...  -> (not sent: table types are temporary tables here)
using System.Text;

namespace SqlServerStandIn;

enum StmtKind { Sql, Exec, Begin, Commit, Rollback }

sealed class Stmt
{
    public StmtKind Kind;
    public string Sql;
    public string Proc;
    public List<(string Name, string Value)> Args = new(); // Value: literal SQL text or @name
}

sealed class Tok
{
    public char Kind; // w=space/comment, s=string, i=identifier/word, v=@variable, n=number, o=operator, g=( group )
    public string Text;
    public List<Tok> Kids;
    public Tok(char kind, string text, List<Tok> kids = null) { Kind = kind; Text = text; Kids = kids; }
    public bool Is(string word) => Kind == 'i' && string.Equals(Bare, word, StringComparison.OrdinalIgnoreCase);
    public string Bare => Kind == 'i' && Text.Length > 1 && (Text[0] == '[' || Text[0] == '"') ? Text[1..^1] : Text;
    public override string ToString()
    {
        if (Kind != 'g') return Text;
        var sb = new StringBuilder("(");
        foreach (var k in Kids) sb.Append(k);
        return sb.Append(')').ToString();
    }
}

sealed class SessionFlags
{
    public bool NoCount, FmtOnly;
    public int TranCount;
}

static class Translator
{
    static readonly string[] StringFuncs = { "LTRIM", "RTRIM", "TRIM", "SUBSTRING", "LEFT", "RIGHT", "REPLACE", "UPPER", "LOWER", "CONCAT", "DATE_FORMAT", "CHAR", "NCHAR", "SPACE", "REPLICATE", "STR" };
    static readonly string[] Hints = { "NOLOCK", "ROWLOCK", "UPDLOCK", "READPAST", "HOLDLOCK", "READUNCOMMITTED", "TABLOCK", "PAGLOCK", "XLOCK" };
    static readonly string[] IgnoredSets = { "NOCOUNT", "FMTONLY", "ANSI_NULLS", "ANSI_WARNINGS", "ANSI_PADDING", "ANSI_NULL_DFLT_ON", "ANSI_DEFAULTS", "QUOTED_IDENTIFIER", "ARITHABORT", "TEXTSIZE", "CONCAT_NULL_YIELDS_NULL", "NUMERIC_ROUNDABORT", "IMPLICIT_TRANSACTIONS", "CURSOR_CLOSE_ON_COMMIT", "DATEFORMAT", "DATEFIRST", "LANGUAGE", "LOCK_TIMEOUT", "XACT_ABORT", "NO_BROWSETABLE", "DEADLOCK_PRIORITY", "ROWCOUNT", "STATISTICS" };
    static readonly Dictionary<string, string> Styles = new()
    {
        ["101"] = "%m/%d/%Y", ["103"] = "%d/%m/%Y", ["104"] = "%d.%m.%Y", ["105"] = "%d-%m-%Y",
        ["108"] = "%H:%i:%s", ["112"] = "%Y%m%d", ["120"] = "%Y-%m-%d %H:%i:%s", ["23"] = "%Y-%m-%d",
    };

    public static List<Stmt> Translate(string tsql, SessionFlags flags)
    {
        int p = 0;
        var toks = Lex(tsql, ref p);
        Rewrite(toks, flags);
        var result = new List<Stmt>();
        foreach (var st in Split(toks))
        {
            var s = Statement(st, flags);
            if (s != null) result.Add(s);
        }
        return result;
    }

    // ---- lexer: tokens, with ( ... ) nested as groups
    static List<Tok> Lex(string s, ref int p)
    {
        var list = new List<Tok>();
        while (p < s.Length)
        {
            char c = s[p];
            int st = p;
            if (c == ')') { p++; return list; }
            if (c == '(') { p++; list.Add(new Tok('g', "", Lex(s, ref p))); continue; }
            if (char.IsWhiteSpace(c)) { while (p < s.Length && char.IsWhiteSpace(s[p])) p++; }
            else if (c == '-' && At(s, p + 1) == '-') { while (p < s.Length && s[p] != '\n') p++; }
            else if (c == '/' && At(s, p + 1) == '*') { p = s.IndexOf("*/", p + 2) is var e && e < 0 ? s.Length : e + 2; }
            else if (c == '\'' || ((c == 'N' || c == 'n') && At(s, p + 1) == '\''))
            {
                if (c != '\'') { p++; st++; }
                p++;
                while (p < s.Length) { if (s[p] == '\'') { if (At(s, p + 1) == '\'') p += 2; else { p++; break; } } else p++; }
                list.Add(new Tok('s', s[st..p])); continue;
            }
            else if (c == '[' || c == '"')
            {
                char end = c == '[' ? ']' : '"';
                p++;
                while (p < s.Length) { if (s[p] == end) { if (At(s, p + 1) == end) p += 2; else { p++; break; } } else p++; }
                list.Add(new Tok('i', s[st..p])); continue;
            }
            else if (c == '@') { p++; while (p < s.Length && (Word(s[p]) || s[p] == '@')) p++; list.Add(new Tok('v', s[st..p])); continue; }
            else if (char.IsDigit(c)) { while (p < s.Length && (char.IsDigit(s[p]) || s[p] == '.')) p++; list.Add(new Tok('n', s[st..p])); continue; }
            else if (Word(c)) { while (p < s.Length && Word(s[p])) p++; list.Add(new Tok('i', s[st..p])); continue; }
            else { p++; list.Add(new Tok('o', c.ToString())); continue; }
            list.Add(new Tok('w', s[st..p]));
        }
        return list;
    }

    static char At(string s, int i) => i < s.Length ? s[i] : '\0';
    static bool Word(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '#' || c == '$';

    // ---- rewrites inside one token list (recursing into groups)
    static void Rewrite(List<Tok> t, SessionFlags flags)
    {
        foreach (var k in t) if (k.Kind == 'g') Rewrite(k.Kids, flags);
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            int nx = Next(t, i);
            Tok next = nx < t.Count ? t[nx] : null;
            if (k.Kind == 's' && k.Text[0] != '\'') k.Text = k.Text[1..];
            else if (k.Kind == 'i' && k.Is("dbo") && next != null && next.Text == "." && nx == i + 1)
            {
                t.RemoveRange(i, 2);
                i--;
            }
            else if (k.Kind == 'v')
            {
                var v = k.Text.ToUpperInvariant();
                if (v == "@@IDENTITY") k.Text = "LAST_INSERT_ID()";
                else if (v == "@@ROWCOUNT") k.Text = "ROW_COUNT()";
                else if (v == "@@TRANCOUNT") k.Text = flags.TranCount.ToString();
            }
            else if (k.Kind == 'i' && next?.Kind == 'g')
            {
                switch (k.Text.ToUpperInvariant())
                {
                    // IFNULL's result takes the type of both arguments, while SQL Server's ISNULL
                    // converts the replacement to the first argument's type, so a longer
                    // replacement is cut there but not here.
                    case "ISNULL": k.Text = "IFNULL"; break;
                    case "GETDATE": k.Text = "NOW"; break;
                    case "SCOPE_IDENTITY": k.Text = "LAST_INSERT_ID"; break;
                    case "LEN": k.Text = "CHAR_LENGTH"; next.Kids = new List<Tok> { new('i', "RTRIM"), new('g', "", next.Kids) }; break;
                    case "CONVERT": Convert(k, next); break;
                    case "WITH":
                        if (next.Kids.Exists(x => x.Kind == 'i' && Array.Exists(Hints, h => x.Is(h)))) { t.RemoveRange(i, nx - i + 1); i--; }
                        break;
                }
            }
        }
        Top(t);
        Concat(t);
    }

    static int Next(List<Tok> t, int i) { i++; while (i < t.Count && t[i].Kind == 'w') i++; return i; }

    static void Convert(Tok name, Tok args)
    {
        var parts = SplitCommas(args.Kids);
        if (parts.Count < 2) return;
        var type = string.Concat(parts[0]).Trim();
        var typeWord = type.Split('(')[0].Trim().ToUpperInvariant();
        var x = string.Concat(parts[1]).Trim();
        var style = parts.Count > 2 ? string.Concat(parts[2]).Trim() : null;
        string sql;
        // The (n) length is ignored, so CONVERT(varchar(5), x) is not cut to five characters as in
        // SQL Server. A style outside Styles, such as 121, falls back to CAST AS CHAR in MariaDB's
        // default text form; SQL Server formats by that style.
        if (typeWord is "VARCHAR" or "NVARCHAR" or "CHAR" or "NCHAR")
            sql = style != null && Styles.TryGetValue(style, out var f) ? $"DATE_FORMAT({x}, '{f}')" : $"CAST({x} AS CHAR)";
        else if (typeWord is "INT" or "SMALLINT" or "TINYINT") sql = $"CAST({x} AS INT)";
        else if (typeWord == "BIGINT") sql = $"CAST({x} AS SIGNED)";
        else if (typeWord is "DECIMAL" or "NUMERIC" or "MONEY") sql = $"CAST({x} AS {(typeWord == "MONEY" ? "DECIMAL(19,4)" : "DECIMAL" + type.Substring(typeWord.Length).Trim())})";
        else if (typeWord is "FLOAT" or "REAL") sql = $"CAST({x} AS DOUBLE)";
        else if (typeWord == "BIT") sql = $"({x} <> 0)";
        else if (typeWord is "DATETIME" or "SMALLDATETIME" or "DATE")
            sql = style != null && Styles.TryGetValue(style, out var f2) ? $"STR_TO_DATE({x}, '{f2}')" : $"CAST({x} AS {(typeWord == "DATE" ? "DATE" : "DATETIME")})";
        else return;
        name.Text = sql;
        name.Kind = 'i';
        args.Kind = 'w'; args.Text = ""; args.Kids = null;
    }

    static List<List<Tok>> SplitCommas(List<Tok> t)
    {
        var parts = new List<List<Tok>> { new() };
        foreach (var k in t) if (k.Kind == 'o' && k.Text == ",") parts.Add(new()); else parts[^1].Add(k);
        return parts;
    }

    // SELECT [DISTINCT] TOP n -> LIMIT n at the end of this list (statement or sub-query)
    static void Top(List<Tok> t)
    {
        for (int i = 0; i < t.Count; i++)
        {
            if (!t[i].Is("SELECT")) continue;
            int j = Next(t, i);
            if (j < t.Count && t[j].Is("DISTINCT")) j = Next(t, j);
            if (j >= t.Count || !t[j].Is("TOP")) continue;
            int n = Next(t, j);
            if (n >= t.Count) continue;
            string count = t[n].Kind == 'g' ? string.Concat(t[n].Kids).Trim() : t[n].Text;
            int end = n;
            int pc = Next(t, n);
            bool percent = pc < t.Count && t[pc].Is("PERCENT");
            if (percent) end = pc;
            t.RemoveRange(j, end - j + 1);
            // Any TOP n PERCENT is removed without a LIMIT, so all rows come back; SQL Server
            // returns only that share of the rows when n is below 100.
            if (percent) continue;
            // end of this SELECT: the next statement keyword at this level, or the end of the list
            int stop = t.Count;
            for (int k = j; k < t.Count; k++)
                if (t[k].Kind == 'o' && t[k].Text == ";" || k > j && IsStarter(t[k]) && !t[k].Is("SELECT")) { stop = k; break; }
            while (stop > j && t[stop - 1].Kind == 'w') stop--;
            t.Insert(stop, new Tok('i', " LIMIT " + count));
        }
    }

    // a + b + ... -> CONCAT(a, b, ...) when an operand is a string
    static void Concat(List<Tok> t)
    {
        for (int i = 0; i < t.Count; i++)
        {
            if (t[i].Kind == 'w') continue;
            var ops = new List<(int s, int e)>();
            int e0 = Primary(t, i);
            if (e0 < 0) continue;
            ops.Add((i, e0));
            int j = e0;
            while (true)
            {
                int plus = Next(t, j);
                if (plus >= t.Count || t[plus].Text != "+" || t[plus].Kind != 'o') break;
                int s = Next(t, plus);
                int e = s < t.Count ? Primary(t, s) : -1;
                if (e < 0) break;
                ops.Add((s, e));
                j = e;
            }
            if (ops.Count < 2 || !ops.Exists(o => Stringy(t, o.s, o.e))) { i = ops.Count > 1 ? j : i; continue; }
            var kids = new List<Tok>();
            foreach (var (s, e) in ops)
            {
                if (kids.Count > 0) kids.Add(new Tok('o', ", "));
                kids.AddRange(t.GetRange(s, e - s + 1));
            }
            t.RemoveRange(i, j - i + 1);
            t.Insert(i, new Tok('i', "CONCAT"));
            t.Insert(i + 1, new Tok('g', "", kids));
            i++;
        }
    }

    /// <summary>End index of the primary starting at i (literal, variable, name.name, function call, group); -1 if none.</summary>
    static int Primary(List<Tok> t, int i)
    {
        var k = t[i];
        if (k.Kind is 's' or 'n' or 'v' or 'g') return i;
        if (k.Kind != 'i' || IsKeyword(k)) return -1;
        int e = i;
        while (e + 2 < t.Count && t[e + 1].Text == "." && t[e + 2].Kind == 'i') e += 2;
        int g = Next(t, e);
        if (g < t.Count && t[g].Kind == 'g') e = g;
        return e;
    }

    static bool Stringy(List<Tok> t, int s, int e)
    {
        var k = t[s];
        if (k.Kind == 's') return true;
        if (k.Kind == 'i' && (k.Text.StartsWith("DATE_FORMAT(") || k.Text.StartsWith("CAST(") && k.Text.EndsWith("AS CHAR)"))) return true;
        if (k.Kind == 'i' && t[e].Kind == 'g') return Array.Exists(StringFuncs, f => k.Is(f));
        if (k.Kind == 'g' && s == e) { var inner = k.Kids; for (int i = 0; i < inner.Count; i++) if (inner[i].Kind != 'w') { int pe = Primary(inner, i); return pe >= 0 && Stringy(inner, i, pe); } }
        return false;
    }

    static readonly string[] Keywords = { "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "CASE", "WHEN", "THEN", "ELSE", "END", "IN", "IS", "NULL", "LIKE", "BETWEEN", "ORDER", "GROUP", "BY", "HAVING", "UNION", "ALL", "DISTINCT", "SET", "VALUES", "INTO", "UPDATE", "INSERT", "DELETE", "EXEC", "EXECUTE", "TOP", "LIMIT" };
    static bool IsKeyword(Tok k) => k.Text[0] != '[' && k.Text[0] != '"' && Array.Exists(Keywords, w => k.Is(w));

    static readonly string[] Starters = { "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "EXEC", "EXECUTE", "DECLARE", "BEGIN", "COMMIT", "ROLLBACK", "CALL", "CREATE", "DROP", "TRUNCATE", "ALTER", "GRANT" };
    static bool IsStarter(Tok k) => k.Kind == 'i' && k.Text[0] != '[' && k.Text[0] != '"' && Array.Exists(Starters, w => k.Is(w));

    // ---- statements: split at ';' and at a statement keyword that cannot continue the current one
    static List<List<Tok>> Split(List<Tok> t)
    {
        var stmts = new List<List<Tok>>();
        List<Tok> cur = null;
        string kind = null;
        bool seenSet = false, seenValues = false, seenSelect = false;
        Tok prev = null;
        foreach (var k in t)
        {
            if (k.Kind == 'o' && k.Text == ";") { cur = null; prev = k; continue; }
            if (k.Kind != 'w' && IsStarter(k))
            {
                string w = k.Bare.ToUpperInvariant();
                bool cont = cur != null && (
                    w == "SELECT" && (prev != null && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT")) || kind == "INSERT" && !seenValues && !seenSelect)
                    || w == "SET" && kind == "UPDATE" && !seenSet
                    || (w is "UPDATE" or "DELETE") && prev != null && (prev.Is("ON") || prev.Is("FOR"))
                    || (w is "EXEC" or "EXECUTE") && prev != null && prev.Is("GRANT")
                    || w == "BEGIN" && false);
                if (!cont) { cur = new List<Tok>(); stmts.Add(cur); kind = w; seenSet = seenValues = seenSelect = false; }
                else if (w == "SET") seenSet = true;
                else if (w == "SELECT") seenSelect = true;
            }
            if (k.Is("VALUES")) seenValues = true;
            if (cur == null) { if (k.Kind == 'w') continue; cur = new List<Tok>(); stmts.Add(cur); kind = ""; }
            cur.Add(k);
            if (k.Kind != 'w') prev = k;
        }
        return stmts;
    }

    static Stmt Statement(List<Tok> t, SessionFlags flags)
    {
        var words = t.FindAll(k => k.Kind != 'w');
        if (words.Count == 0) return null;
        var first = words[0];
        string W(int i) => i < words.Count ? words[i].Bare.ToUpperInvariant() : "";
        // Only NOCOUNT and FMTONLY are remembered. Options such as ROWCOUNT, LOCK_TIMEOUT,
        // XACT_ABORT or DATEFORMAT, which change rows, waits or errors in SQL Server, have no
        // effect here.
        if (first.Is("SET") && Array.IndexOf(IgnoredSets, W(1)) >= 0)
        {
            bool on = W(2) != "OFF";
            if (W(1) == "NOCOUNT") flags.NoCount = on;
            if (W(1) == "FMTONLY") flags.FmtOnly = on;
            return null;
        }
        // The session keeps MariaDB's isolation level rather than switching to snapshot isolation.
        if (first.Is("SET") && W(1) == "TRANSACTION" && W(4) == "SNAPSHOT") return null;
        if (first.Is("BEGIN") && (W(1) is "TRAN" or "TRANSACTION")) return new Stmt { Kind = StmtKind.Begin, Sql = "START TRANSACTION" };
        if (first.Is("GRANT") && W(1) is "EXEC" or "EXECUTE" && W(2) == "ON")
        {
            if (W(3) == "TYPE" && W(4) == ":") return null;
            if (W(3) is not ("PROCEDURE" or "FUNCTION")) words[3].Text = "PROCEDURE " + words[3].Text;
        }
        if (first.Is("COMMIT")) return new Stmt { Kind = StmtKind.Commit, Sql = "COMMIT" };
        if (first.Is("ROLLBACK")) return new Stmt { Kind = StmtKind.Rollback, Sql = "ROLLBACK" };
        if (first.Is("EXEC") || first.Is("EXECUTE"))
        {
            int i = 1;
            var name = new StringBuilder();
            while (i < words.Count && (words[i].Kind == 'i' || words[i].Text == ".")) name.Append(words[i++].Text);
            var proc = name.ToString();
            if (proc.EndsWith("sp_tablecollations_100") || proc.EndsWith("sp_tablecollations_90") || proc.EndsWith("sp_tablecollations"))
            {
                string table = i < words.Count ? words[i].Text.Trim('\'') : "";
                table = table.Split('.')[^1].Trim('[', ']', '"');
                // Both collation columns are always NULL here, while SQL Server reports the
                // collation of each character column.
                return new Stmt
                {
                    Sql = "SELECT ORDINAL_POSITION AS colid, COLUMN_NAME AS name, CAST(NULL AS BINARY(5)) AS tds_collation_100, CAST(NULL AS CHAR) AS collation_100 " +
                          "FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = '" + table.Replace("'", "''") + "' ORDER BY ORDINAL_POSITION"
                };
            }
            var st = new Stmt { Kind = StmtKind.Exec, Proc = proc };
            var rest = new List<Tok>();
            for (int k = i; k < words.Count; k++) rest.Add(words[k]);
            foreach (var part in SplitCommas(rest))
            {
                if (part.Count == 0) continue;
                if (part.Count >= 3 && part[0].Kind == 'v' && part[1].Text == "=")
                    st.Args.Add((part[0].Text, string.Concat(part.GetRange(2, part.Count - 2)).Trim()));
                else st.Args.Add((null, string.Concat(part).Trim()));
            }
            return st;
        }
        var sql = string.Concat(t).Trim();
        // Under FMTONLY only a SELECT without a LIMIT is emptied. Other statements, EXEC included,
        // still run, whereas SQL Server with FMTONLY ON returns metadata without running them.
        if (flags.FmtOnly && first.Is("SELECT") && !words.Exists(k => k.Is("LIMIT") || k.Text.StartsWith(" LIMIT"))) sql += " LIMIT 0";
        return new Stmt { Sql = sql };
    }
}
