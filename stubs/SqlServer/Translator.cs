// Stands in for SQL Server: turns the T-SQL the suite sends into SQLite SQL (only the forms it uses).
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServer;

enum K { Word, Quoted, Str, Num, Var, SysVar, Op, Raw }

class Tok(K kind, string text, SqlType type = null)
{
    public K Kind = kind; public string Text = text; public SqlType Type = type;
    public string U => Kind is K.Word ? Text.ToUpperInvariant() : Kind == K.Op ? Text : "";
    public bool Is(params string[] words) => Kind == K.Word && words.Contains(U, StringComparer.OrdinalIgnoreCase);
    public bool Name => Kind is K.Word or K.Quoted;
    public override string ToString() => Kind switch
    {
        K.Quoted => "\"" + Text.Replace("\"", "\"\"") + "\"",
        K.Str => "'" + Text.Replace("'", "''") + "'",
        K.Var => Text.ToLowerInvariant(),
        K.Num when Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) => "X'" + (Text.Length % 2 == 1 ? "0" : "") + Text[2..] + "'",
        _ => Text,
    };
}

/// <summary>What the translator asks the session: declared column and variable types.</summary>
interface ITypes { SqlType Col(string table, string col); SqlType Var(string name); }

abstract class Node;
class Stmt(List<Tok> t) : Node { public List<Tok> T = t; }
class IfNode : Node { public List<Tok> Cond; public Node Then, Else; public bool Loop; }
class Block : Node { public List<Node> Body = []; }

/// <summary>One output column of a translated SELECT: a fixed name ("" for unnamed expressions) and a type hint.</summary>
record Item(bool Star, string Name, SqlType Hint);

static class Translator
{
    public static List<Tok> Lex(string s)
    {
        var r = new List<Tok>(); int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; continue; }
            int st = i;
            if (c == '\'' || (c is 'N' or 'n') && i + 1 < n && s[i + 1] == '\'')
            {
                if (c != '\'') i++;
                var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                r.Add(new Tok(K.Str, sb.ToString())); continue;
            }
            if (c is '[' or '"')
            {
                char close = c == '[' ? ']' : '"'; var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                r.Add(new Tok(K.Quoted, sb.ToString())); continue;
            }
            if (c == '@')
            {
                i++; bool sys = i < n && s[i] == '@'; if (sys) i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] is '_' or '#' or '$' or '@')) i++;
                r.Add(new Tok(sys ? K.SysVar : K.Var, s[st..i])); continue;
            }
            if (char.IsDigit(c) || c == '.' && i + 1 < n && char.IsDigit(s[i + 1]))
            {
                if (c == '0' && i + 1 < n && s[i + 1] is 'x' or 'X') { i += 2; while (i < n && Uri.IsHexDigit(s[i])) i++; }
                else
                {
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && s[i] is 'e' or 'E' && i + 1 < n && (char.IsDigit(s[i + 1]) || s[i + 1] is '+' or '-')) { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                }
                r.Add(new Tok(K.Num, s[st..i])); continue;
            }
            if (char.IsLetter(c) || c is '_' or '#')
            {
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] is '_' or '#' or '$' or '@')) i++;
                r.Add(new Tok(K.Word, s[st..i])); continue;
            }
            string two = i + 1 < n ? s.Substring(i, 2) : "";
            if (two is "<>" or "<=" or ">=" or "!=" or "!<" or "!>" or "||") { r.Add(new Tok(K.Op, two)); i += 2; continue; }
            r.Add(new Tok(K.Op, c.ToString())); i++;
        }
        return r;
    }

    public static string Emit(IEnumerable<Tok> t) => string.Join(" ", t);
    static bool Op(Tok t, string s) => t.Kind == K.Op && t.Text == s;
    static int Match(List<Tok> t, int open)
    {
        for (int d = 0, i = open; i < t.Count; i++)
        {
            if (Op(t[i], "(")) d++;
            else if (Op(t[i], ")") && --d == 0) return i;
        }
        throw new SqlError(102, "Incorrect syntax near '('.");
    }
    public static List<List<Tok>> Split(List<Tok> t, string sep = ",")
    {
        var r = new List<List<Tok>> { new() }; int d = 0;
        foreach (var x in t)
        {
            if (Op(x, "(")) d++; else if (Op(x, ")")) d--;
            if (d == 0 && (Op(x, sep) || x.Is(sep))) r.Add([]); else r[^1].Add(x);
        }
        return r;
    }

    // ---------- statements and control flow ----------

    static readonly HashSet<string> Starts = ["SELECT", "INSERT", "UPDATE", "DELETE", "SET", "DECLARE", "IF", "ELSE", "WHILE", "BEGIN", "END", "COMMIT",
        "ROLLBACK", "RETURN", "PRINT", "EXEC", "EXECUTE", "CREATE", "ALTER", "DROP", "TRUNCATE", "GO", "RAISERROR", "USE", "SAVE", "BREAK", "CONTINUE"];

    public static List<Node> Parse(string sql) => Parse(Lex(sql));
    public static List<Node> Parse(List<Tok> t)
    {
        int i = 0; var r = new List<Node>();
        while (i < t.Count) { if (Op(t[i], ";") || t[i].Is("GO")) { i++; continue; } r.Add(ParseNode(t, ref i)); }
        return r;
    }
    static Node ParseNode(List<Tok> t, ref int i)
    {
        while (i < t.Count && Op(t[i], ";")) i++;
        if (i >= t.Count) return new Block();
        var x = t[i];
        if (x.Is("IF", "WHILE"))
        {
            i++; var n = new IfNode { Loop = x.Is("WHILE"), Cond = ReadStmt(t, ref i, true) };
            n.Then = ParseNode(t, ref i);
            int j = i; while (j < t.Count && Op(t[j], ";")) j++;
            if (!n.Loop && j < t.Count && t[j].Is("ELSE")) { i = j + 1; n.Else = ParseNode(t, ref i); }
            return n;
        }
        if (x.Is("BEGIN") && !(i + 1 < t.Count && t[i + 1].Is("TRAN", "TRANSACTION", "DISTRIBUTED")))
        {
            var b = new Block(); i++;
            if (i < t.Count && t[i].Is("TRY")) i++;
            while (i < t.Count && !t[i].Is("END")) { if (Op(t[i], ";")) { i++; continue; } b.Body.Add(ParseNode(t, ref i)); }
            i++;
            // After END TRY, a following BEGIN CATCH ... END CATCH is skipped by counting
            // BEGIN/END pairs, and its statements are never parsed. In SQL Server, an error inside
            // the TRY block runs the CATCH block instead.
            if (i < t.Count && t[i].Is("TRY")) { i++; if (i + 1 < t.Count && t[i].Is("BEGIN") && t[i + 1].Is("CATCH")) { int d = 0; for (; i < t.Count; i++) { if (t[i].Is("BEGIN")) d++; if (t[i].Is("END") && --d == 0) { i += 2; break; } } } }
            return b;
        }
        return new Stmt(ReadStmt(t, ref i, false));
    }
    /// <summary>Tokens of one simple statement (or an IF/WHILE condition), up to the next statement start.</summary>
    static List<Tok> ReadStmt(List<Tok> t, ref int i, bool cond)
    {
        var st = new List<Tok>(); int d = 0, cases = 0; bool set = false, ins = false;
        string f = cond ? "IF" : t[i].U;
        if (!cond && f is "CREATE" or "ALTER" && i + 1 < t.Count && t[i + 1].Is("PROC", "PROCEDURE", "VIEW", "TRIGGER", "FUNCTION"))
        {
            while (i < t.Count && !t[i].Is("GO")) st.Add(t[i++]);
            return st;
        }
        if (!cond) st.Add(t[i++]);
        for (; i < t.Count; i++)
        {
            var x = t[i];
            if (Op(x, "(")) d++; else if (Op(x, ")")) d--;
            if (d == 0 && Op(x, ";")) break;
            if (d == 0 && x.Kind == K.Word)
            {
                var u = x.U; var p = st.Count > 0 ? st[^1] : null;
                if (u == "CASE") cases++;
                else if (u == "END" && cases > 0) cases--;
                else if (u == "ELSE" && cases > 0) { }
                else if (Starts.Contains(u) && (st.Count > 0 || cond))
                {
                    bool go = u switch
                    {
                        "SELECT" => !(p != null && (p.Is("UNION", "ALL", "EXCEPT", "INTERSECT", "AS") || f == "INSERT" && !ins || f == "WITH" && !ins)),
                        "SET" => !(f == "UPDATE" && !set),
                        "INSERT" or "UPDATE" or "DELETE" => !(p != null && (p.Is("ON", "FOR", "AFTER", "OF") || Op(p, ","))),
                        "DROP" => f != "ALTER",
                        _ => true,
                    };
                    if (u == "SET" && f == "UPDATE") set = true;
                    if (u == "SELECT" && f is "INSERT" or "WITH") ins = true;
                    if (go) break;
                }
                if (u == "VALUES") ins = true;
            }
            st.Add(x);
        }
        return st;
    }

    // ---------- expressions ----------

    /// <summary>Function rewrites: {0}.. are the translated arguments; a leading type gives the result type.</summary>
    static readonly Dictionary<string, (string sql, string type)> Funcs = new()
    {
        ["ISNULL"] = ("ifnull({0}, {1})", "=0"), ["COALESCE"] = ("coalesce({*})", "=0"), ["SUBSTRING"] = ("substr({0}, {1}, {2})", "nvarchar(4000)"),
        ["LEFT"] = ("substr({0}, 1, {1})", "nvarchar(4000)"), ["RIGHT"] = ("tsql_right({0}, {1})", "nvarchar(4000)"),
        ["LEN"] = ("length(rtrim({0}))", "int"), ["DATALENGTH"] = ("length(CAST({0} AS BLOB))", "int"), ["CHARINDEX"] = ("tsql_charindex({*})", "int"),
        ["GETDATE"] = ("tsql_getdate()", "datetime"), ["SYSDATETIME"] = ("tsql_getdate()", "datetime"), ["GETUTCDATE"] = ("tsql_getutcdate()", "datetime"),
        ["NEWID"] = ("tsql_newid()", "uniqueidentifier"), ["SCOPE_IDENTITY"] = ("tsql_scope_identity()", "numeric(38,0)"),
        ["IDENT_CURRENT"] = ("(SELECT ifnull(cur, seed) FROM main.__ident WHERE tbl = tsql_objname({0}))", "numeric(38,0)"),
        ["OBJECT_ID"] = ("(SELECT object_id FROM sys_objects WHERE name = tsql_objname({0}) AND ({1} IS NULL OR type = rtrim({1})))", "int"),
        ["OBJECT_NAME"] = ("(SELECT name FROM sys_objects WHERE object_id = {0})", "nvarchar(128)"),
        ["COLUMNPROPERTY"] = ("(SELECT CASE WHEN {2} = 'IsIdentity' THEN ifnull(max(c.ident), 0) END FROM main.__cols c JOIN sys_objects o ON o.name = c.tbl WHERE o.object_id = {0} AND c.col = {1})", "int"),
        ["OBJECT_DEFINITION"] = ("{0}", "nvarchar(max)"), ["DB_NAME"] = ("tsql_db_name()", "nvarchar(128)"), ["SUSER_SNAME"] = ("tsql_user()", "nvarchar(128)"),
        ["DATEADD"] = ("tsql_dateadd('{0}', {1}, {2})", "datetime"), ["DATEDIFF"] = ("tsql_datediff('{0}', {1}, {2})", "int"),
        ["DATEPART"] = ("tsql_datepart('{0}', {1})", "int"), ["YEAR"] = ("tsql_datepart('year', {0})", "int"), ["MONTH"] = ("tsql_datepart('month', {0})", "int"),
        ["DAY"] = ("tsql_datepart('day', {0})", "int"), ["CONVERT"] = ("tsql_convert('{0}', {1}, {2})", "{0}"), ["TRY_CONVERT"] = ("tsql_convert('{0}', {1}, {2})", "{0}"),
        ["CEILING"] = ("tsql_ceiling({0})", ""), ["FLOOR"] = ("tsql_floor({0})", ""), ["SPACE"] = ("tsql_replicate(' ', {0})", "varchar(8000)"),
        ["REPLICATE"] = ("tsql_replicate({0}, {1})", "varchar(8000)"), ["STR"] = ("tsql_str({*})", "varchar(10)"), ["ISNUMERIC"] = ("tsql_isnumeric({0})", "int"),
        ["COUNT"] = ("count({*})", "int"), ["COUNT_BIG"] = ("count({*})", "bigint"), ["SUM"] = ("sum({*})", "=0+"), ["MIN"] = ("min({*})", "=0"), ["MAX"] = ("max({*})", "=0"),
        ["AVG"] = ("avg({*})", "=0+"), ["UPPER"] = ("upper({0})", "=0"), ["LOWER"] = ("lower({0})", "=0"), ["LTRIM"] = ("ltrim({0})", "=0"), ["RTRIM"] = ("rtrim({0})", "=0"),
        ["REPLACE"] = ("replace({0}, {1}, {2})", "nvarchar(4000)"), ["ABS"] = ("abs({0})", "=0"), ["ROUND"] = ("round({0}, {1})", "=0"),
    };
    static readonly Dictionary<string, string> SysVars = new()
    {
        ["@@ROWCOUNT"] = "tsql_rowcount()", ["@@IDENTITY"] = "tsql_identity()", ["@@TRANCOUNT"] = "tsql_trancount()", ["@@ERROR"] = "0",
        ["@@SPID"] = "51", ["@@VERSION"] = "'Microsoft SQL Server stand-in on SQLite'", ["@@SERVERNAME"] = "'SQLSTANDIN'", ["@@FETCH_STATUS"] = "-1",
    };
    static readonly HashSet<string> Hints = ["NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "TABLOCKX", "PAGLOCK", "READUNCOMMITTED", "READCOMMITTED", "NOWAIT", "XLOCK", "SERIALIZABLE", "INDEX"];
    static readonly HashSet<string> NotCall = ["IN", "EXISTS", "VALUES", "AS", "ON", "AND", "OR", "NOT", "THEN", "ELSE", "WHEN", "WHERE", "FROM", "JOIN", "INTO",
        "SET", "OVER", "TABLE", "KEY", "TOP", "ALL", "ANY", "SOME", "IS", "LIKE", "BETWEEN", "UNION", "SELECT", "RETURNING", "CASE", "BY", "INDEX", "UNIQUE", "CHECK"];
    static readonly Regex DateLit = new(@"^(\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d\d(:\d\d)?)?|\d{4}-\d\d-\d\d([ T]\d\d:\d\d(:\d\d(\.\d+)?)?)?)$");

    /// <summary>Translates one level of an expression or statement; calls and parenthesised groups become single Raw tokens.</summary>
    public static List<Tok> Xlate(List<Tok> t, ITypes ty)
    {
        var o = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            // Table hints such as WITH (NOLOCK) or (ROWLOCK) are dropped together with their
            // parentheses, and COLLATE is dropped with the name after it. The query then runs
            // without the locking or collation SQL Server would apply.
            if (x.Is("WITH") && i + 2 < t.Count && Op(t[i + 1], "(") && Hints.Contains(t[i + 2].U)) { i = Match(t, i + 1); continue; }
            if (Op(x, "(") && i + 1 < t.Count && Hints.Contains(t[i + 1].U) && (i + 2 < t.Count && Op(t[i + 2], ")"))) { i += 2; continue; }
            if (x.Is("COLLATE") && i + 1 < t.Count) { i++; continue; }
            if (x.Is("CURRENT_TIMESTAMP")) { o.Add(new Tok(K.Raw, "tsql_getdate()", SqlType.DateTime)); continue; }
            if (x.Kind == K.Word && i + 1 < t.Count && Op(t[i + 1], "(") && !NotCall.Contains(x.U) && !(o.Count > 0 && o[^1].Is("INTO", "TABLE", "REFERENCES", "INSERT"))
                && (Funcs.ContainsKey(x.U) || i + 2 >= t.Count || !t[i + 2].Is("SELECT")))
            {
                int j = Match(t, i + 1);
                o.Add(Call(x, t.GetRange(i + 2, j - i - 2), ty)); i = j; continue;
            }
            if (Op(x, "("))
            {
                int j = Match(t, i); var inner = Xlate(t.GetRange(i + 1, j - i - 1), ty);
                o.Add(new Tok(K.Raw, "(" + Emit(inner) + ")", inner.Count == 1 ? inner[0].Type ?? TypeOf(inner[0], ty) : null)); i = j; continue;
            }
            // A system variable missing from SysVars becomes NULL in this stub, whereas SQL Server
            // rejects an undeclared @@ name as a variable that must be declared.
            if (x.Kind == K.SysVar) { o.Add(new Tok(K.Raw, SysVars.GetValueOrDefault(x.Text.ToUpperInvariant(), "NULL"), x.Text.ToUpperInvariant() is "@@IDENTITY" ? SqlType.Numeric : SqlType.Int)); continue; }
            if (x.Kind == K.Str && DateLit.IsMatch(x.Text) && Tds.TryDate(x.Text, out var dt)) { o.Add(new Tok(K.Str, Tds.Fmt(dt))); continue; }
            if (x.Kind == K.Quoted && x.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) || x.Is("dbo", "master"))
            {
                if (i + 1 < t.Count && Op(t[i + 1], ".")) { i++; if (o.Count > 1 && Op(o[^1], ".") && o[^2].Name) o.RemoveRange(o.Count - 2, 2); continue; }
            }
            if (x.Is("INFORMATION_SCHEMA", "sys") && i + 2 < t.Count && Op(t[i + 1], ".")) { o.Add(new Tok(K.Word, x.Text + "_" + t[i + 2].Text)); i += 2; continue; }
            if (x.Is("sysdatabases")) { o.Add(new Tok(K.Word, "sys_databases")); continue; }
            o.Add(x);
        }
        Top(o, ty);
        for (int i = 1; i + 1 < o.Count; i++)
            if (Op(o[i], "+") && (IsStr(o, i - 1, ty) || IsStr(o, i + 1, ty))) o[i] = new Tok(K.Op, "||");
        return o;
    }

    static Tok Call(Tok name, List<Tok> inner, ITypes ty)
    {
        string u = name.U;
        if (u is "CAST" or "TRY_CAST")
        {
            int a = inner.FindLastIndex(z => z.Is("AS"));
            var tn = Emit(inner.Skip(a + 1)).Replace(" ", "");
            return new Tok(K.Raw, $"tsql_convert('{tn}', {Emit(Xlate(inner.GetRange(0, a), ty))}, NULL)", SqlType.Parse(tn));
        }
        var args = inner.Count == 0 ? [] : Split(inner);
        if (!Funcs.TryGetValue(u, out var f))
            return new Tok(K.Raw, name.Text + "(" + string.Join(", ", args.Select(a => Emit(Xlate(a, ty)))) + ")");
        bool raw0 = u is "DATEADD" or "DATEDIFF" or "DATEPART" or "CONVERT" or "TRY_CONVERT";
        var xs = args.Select((a, k) => k == 0 && raw0 ? Emit(a).Replace(" ", "") : Emit(Xlate(a, ty))).ToList();
        // For OBJECT_DEFINITION, the rewrite "{0}" returns the translated argument itself, unlike
        // SQL Server, which returns the source text of the module whose object id is passed.
        var sql = Regex.Replace(f.sql, @"\{(\d|\*)\}", m => m.Value == "{*}" ? string.Join(", ", xs) : int.Parse(m.Groups[1].Value) < xs.Count ? xs[int.Parse(m.Groups[1].Value)] : "NULL");
        SqlType type = f.type switch
        {
            "" => null,
            "{0}" => SqlType.Parse(xs[0]),
            "=0" or "=0+" => args.Count > 0 ? Agg(Xlate(args[0], ty), ty, f.type == "=0+") : null,
            _ => SqlType.Parse(f.type),
        };
        return new Tok(K.Raw, sql, type);
    }
    static SqlType Agg(List<Tok> a, ITypes ty, bool widen)
    {
        var t = a.Count == 1 ? a[0].Type ?? TypeOf(a[0], ty) : a.Count == 3 && Op(a[1], ".") ? TypeOf(a[2], ty) : null;
        return widen && t != null && t.Name is "tinyint" or "smallint" or "bit" ? SqlType.Int : t;
    }
    static SqlType TypeOf(Tok t, ITypes ty) => t.Kind switch
    {
        K.Word or K.Quoted => ty?.Col(null, t.Text),
        K.Var => ty?.Var(t.Text),
        K.Str => SqlType.Parse($"varchar({Math.Max(1, t.Text.Length)})"),
        _ => t.Type,
    };
    static bool IsStr(List<Tok> o, int i, ITypes ty)
    {
        var x = o[i];
        if (x.Name && i + 2 < o.Count && Op(o[i + 1], ".") && o[i + 2].Name) x = o[i + 2];
        return x.Kind == K.Str || (x.Type ?? (x.Kind is K.Raw ? null : TypeOf(x, ty)))?.IsString == true || x.Kind == K.Raw && x.Text.Contains("||");
    }

    /// <summary>SELECT [DISTINCT] TOP n / TOP (n) [PERCENT] becomes LIMIT n at the end of this level.</summary>
    static void Top(List<Tok> o, ITypes ty)
    {
        for (int i = 0; i < o.Count; i++)
        {
            if (!o[i].Is("SELECT", "UPDATE", "DELETE")) continue;
            int k = i + 1; if (k < o.Count && o[k].Is("DISTINCT", "ALL")) k++;
            if (k + 1 >= o.Count || !o[k].Is("TOP")) continue;
            var n = o[k + 1]; int cut = 2;
            bool pct = k + 2 < o.Count && o[k + 2].Is("PERCENT"); if (pct) cut++;
            if (k + cut + 1 < o.Count && o[k + cut].Is("WITH") && o[k + cut + 1].Is("TIES")) cut += 2;
            // TOP, PERCENT and WITH TIES are removed from the token list. Only a plain SELECT TOP
            // gets a LIMIT, so this differs from SQL Server in three ways. TOP n PERCENT returns
            // every row instead of that share. WITH TIES adds no tied rows. UPDATE TOP and DELETE
            // TOP change every matching row instead of n.
            o.RemoveRange(k, cut);
            if (!pct && o[i].Is("SELECT"))
            {
                int end = o.Count; for (int j = k; j < o.Count; j++) if (o[j].Is("UNION", "EXCEPT", "INTERSECT")) { end = j; break; }
                o.Insert(end, new Tok(K.Raw, "LIMIT " + n.ToString()));
            }
        }
    }

    // ---------- statements ----------

    /// <summary>Translates SELECT/INSERT/UPDATE/DELETE; items describe the columns it returns (null: none).</summary>
    public static (string sql, List<Item> items, string insertTable) Dml(List<Tok> st, ITypes ty)
    {
        var o = Xlate(st, ty);
        string first = o[0].U, ins = null;
        List<Item> items = null;
        if (first == "INSERT" && !o[1].Is("INTO")) o.Insert(1, new Tok(K.Word, "INTO"));
        if (first == "INSERT") ins = o[2].Text;
        if (first == "DELETE" && !o[1].Is("FROM")) o.Insert(1, new Tok(K.Word, "FROM"));
        if (first == "UPDATE") UpdateFrom(o);
        int op = o.FindIndex(z => z.Is("OUTPUT"));
        if (op > 0 && first is "INSERT" or "UPDATE" or "DELETE")
        {
            int end = o.FindIndex(op, z => z.Is("WHERE", "VALUES", "SELECT", "FROM", "DEFAULT"));
            if (end < 0) end = o.Count;
            var outs = Split(o.GetRange(op + 1, end - op - 1));
            o.RemoveRange(op, end - op);
            string table = first == "INSERT" ? ins : o[1].Text;
            items = [];
            var ret = new List<string>();
            foreach (var it in outs)
            {
                // Only the last token of each OUTPUT item is kept, so an "inserted." or "deleted."
                // prefix is lost. SQLite's RETURNING reports values after the change. This means
                // deleted.x in an UPDATE yields the new value, whereas SQL Server gives the old
                // one.
                var col = it[^1];
                ret.Add(col.Text == "*" ? "*" : col.ToString());
                items.Add(new Item(col.Text == "*", col.Text == "*" ? null : col.Text, col.Text == "*" ? null : ty.Col(table, col.Text)));
            }
            o.Add(new Tok(K.Raw, "RETURNING " + string.Join(", ", ret)));
        }
        if (first is "SELECT" or "WITH") items = SelectList(o, ty);
        return (Emit(o), items, ins);
    }

    /// <summary>Names and type hints of the top-level select list; rewrites "alias = expr" into "expr AS alias".</summary>
    static List<Item> SelectList(List<Tok> o, ITypes ty)
    {
        int s = o.FindIndex(z => z.Is("SELECT")) + 1; if (s < o.Count && o[s].Is("DISTINCT", "ALL")) s++;
        int e = o.FindIndex(s, z => z.Is("FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "INTO") || z.Kind == K.Raw && z.Text.StartsWith("LIMIT "));
        if (e < 0) e = o.Count;
        var parts = Split(o.GetRange(s, e - s));
        var items = new List<Item>(); var rebuilt = new List<Tok>();
        foreach (var p0 in parts)
        {
            var p = p0;
            if (p.Count > 2 && p[0].Name && Op(p[1], "=")) p = [.. p.Skip(2), new Tok(K.Word, "AS"), p[0]];
            string alias = null; var expr = p;
            if (p.Count >= 2 && p[^1].Name && !p[^1].Is("END", "NULL") && (p[^2].Is("AS") || !Op(p[^2], ".") && p[^2].Kind != K.Op)) { alias = p[^1].Text; expr = p.Take(p.Count - (p[^2].Is("AS") ? 2 : 1)).ToList(); }
            bool star = expr.Count > 0 && Op(expr[^1], "*") && (expr.Count == 1 || Op(expr[^2], "."));
            bool col = expr.Count == 1 && expr[0].Name || expr.Count == 3 && Op(expr[1], ".") && expr[2].Name;
            SqlType hint = expr.Count == 1 && !col ? expr[0].Type ?? TypeOf(expr[0], ty) : null;
            items.Add(new Item(star, alias ?? (col || star ? null : ""), hint));
            if (rebuilt.Count > 0) rebuilt.Add(new Tok(K.Op, ","));
            rebuilt.AddRange(p);
        }
        o.RemoveRange(s, e - s); o.InsertRange(s, rebuilt);
        return items;
    }

    /// <summary>UPDATE a SET a.x = b.y FROM T a JOIN U b ON c WHERE w  →  UPDATE T AS a SET x = b.y FROM U b WHERE (c) AND (w).</summary>
    static void UpdateFrom(List<Tok> o)
    {
        int set = o.FindIndex(z => z.Is("SET")); if (set < 0) return;
        for (int i = set + 1; i + 3 < o.Count; i++)
            if ((i == set + 1 || Op(o[i - 1], ",")) && o[i].Name && Op(o[i + 1], ".") && o[i + 2].Name && Op(o[i + 3], "=")) o.RemoveRange(i, 2);
        int from = o.FindIndex(set, z => z.Is("FROM")); if (from < 0) return;
        int where = o.FindIndex(from, z => z.Is("WHERE")); if (where < 0) where = o.Count;
        var fl = o.GetRange(from + 1, where - from - 1);
        var target = o[1].Text;
        int k = 1; string alias = null;
        if (k < fl.Count && fl[k].Is("AS")) k++;
        if (k < fl.Count && fl[k].Name && !fl[k].Is("JOIN", "INNER", "LEFT", "CROSS", "WHERE")) alias = fl[k++].Text;
        if (!string.Equals(target, alias ?? fl[0].Text, StringComparison.OrdinalIgnoreCase) && !string.Equals(target, fl[0].Text, StringComparison.OrdinalIgnoreCase)) return;
        var rest = fl.Skip(k).ToList(); List<Tok> cond = null;
        if (rest.Count > 0 && Op(rest[0], ",")) rest.RemoveAt(0);
        else if (rest.Count > 0)
        {
            int j = rest.FindIndex(z => z.Is("JOIN")); int on = rest.FindIndex(z => z.Is("ON"));
            int next = rest.FindIndex(on + 1, z => z.Is("JOIN", "INNER", "LEFT", "CROSS")); if (next < 0) next = rest.Count;
            cond = rest.GetRange(on + 1, next - on - 1);
            rest = [.. rest.GetRange(j + 1, on - j - 1), .. rest.Skip(next)];
        }
        var w = o.Skip(where + 1).ToList();
        var n = new List<Tok> { o[0], fl[0] };
        if (alias != null) { n.Add(new Tok(K.Word, "AS")); n.Add(new Tok(K.Quoted, alias)); }
        n.AddRange(o.GetRange(set, from - set));
        if (rest.Count > 0) { n.Add(new Tok(K.Word, "FROM")); n.AddRange(rest); }
        if (cond != null || w.Count > 0)
        {
            n.Add(new Tok(K.Word, "WHERE"));
            if (cond != null) n.Add(new Tok(K.Raw, "(" + Emit(cond) + ")" + (w.Count > 0 ? " AND" : "")));
            if (w.Count > 0) n.Add(new Tok(K.Raw, "(" + Emit(w) + ")"));
        }
        o.Clear(); o.AddRange(n);
    }

    /// <summary>One column of a CREATE TABLE / ALTER TABLE ADD.</summary>
    public record ColDef(string Name, string Type, bool Identity, long Seed, long Incr, bool NotNull, string Default, bool Pk, string Sql);

    /// <summary>Parses a T-SQL column definition; Sql is its SQLite form.</summary>
    public static ColDef Column(List<Tok> c, ITypes ty)
    {
        string name = c[0].Text; int i = 1; var type = new StringBuilder();
        // A computed column ("name AS expr") becomes a plain nvarchar(4000) column with no
        // expression. Its value is then never derived, unlike SQL Server, which computes it from
        // the expression.
        if (i < c.Count && c[i].Is("AS") ) return new ColDef(name, "nvarchar(4000)", false, 0, 0, false, null, false, $"\"{name}\"");
        if (i < c.Count && c[i].Name) { type.Append(c[i++].Text); if (i + 1 < c.Count && Op(c[i], ".")) { type.Clear(); type.Append(c[i + 1].Text); i += 2; } }
        if (i < c.Count && Op(c[i], "(")) { int j = Match(c, i); type.Append(Emit(c.GetRange(i, j - i + 1)).Replace(" ", "")); i = j + 1; }
        bool ident = false, nn = false, pk = false, uniq = false; long seed = 1, incr = 1; string dflt = null, dfltSql = null; var extra = new List<string>();
        for (; i < c.Count; i++)
        {
            var x = c[i];
            if (x.Is("IDENTITY"))
            {
                ident = true;
                if (i + 1 < c.Count && Op(c[i + 1], "(")) { int j = Match(c, i + 1); var a = Split(c.GetRange(i + 2, j - i - 2)); seed = long.Parse(Emit(a[0]).Replace(" ", "")); if (a.Count > 1) incr = long.Parse(Emit(a[1]).Replace(" ", "")); i = j; }
            }
            else if (x.Is("NOT") && i + 1 < c.Count && c[i + 1].Is("NULL")) { nn = true; i++; }
            else if (x.Is("PRIMARY")) { pk = true; i++; }
            else if (x.Is("UNIQUE")) uniq = true;
            else if (x.Is("CONSTRAINT")) i++;
            else if (x.Is("DEFAULT"))
            {
                int j = i + 1; if (j < c.Count && Op(c[j], "(")) j = Match(c, j); else if (j + 1 < c.Count && Op(c[j], "-")) j++; else if (j + 1 < c.Count && c[j].Kind == K.Word && Op(c[j + 1], "(")) j = Match(c, j + 1);
                var d = c.GetRange(i + 1, j - i); dflt = SqlDefault(d);
                dfltSql = "(" + Emit(Xlate(d, ty)) + ")"; i = j;
            }
            else if (x.Is("REFERENCES"))
            {
                int j = i + 1; var rt = Name(c, ref j);
                extra.Add($"REFERENCES \"{rt}\"" + (j < c.Count && Op(c[j], "(") ? Emit(c.GetRange(j, Match(c, j) - j + 1)) : ""));
                i = j < c.Count && Op(c[j], "(") ? Match(c, j) : j - 1;
            }
            else if (x.Is("CHECK") && i + 1 < c.Count) i = Match(c, i + 1);
            else if (x.Is("COLLATE")) i++;
        }
        var st = SqlType.Parse(type.ToString());
        string decl = Regex.Replace(type.ToString(), @"\(max\)", "", RegexOptions.IgnoreCase);
        bool rowid = ident && pk && seed == 1 && incr == 1 && st.Tds == 0x26;
        var sql = $"\"{name}\" {(rowid ? "INTEGER" : decl)}" + (nn && !ident ? " NOT NULL" : "") + (pk ? " PRIMARY KEY" + (rowid ? " AUTOINCREMENT" : "") : "") + (uniq ? " UNIQUE" : "")
            + (dfltSql != null ? " DEFAULT " + dfltSql : "") + (st.IsString || st.Tds == 0x24 ? " COLLATE NOCASE" : "") + (extra.Count > 0 ? " " + string.Join(" ", extra) : "");
        return new ColDef(name, st.ToString(), ident, seed, incr, nn || pk || ident, dflt, pk, sql);
    }
    /// <summary>A default as SQL Server's object_definition shows it: "((0))", "('')", "(getdate())".</summary>
    static string SqlDefault(List<Tok> d)
    {
        var s = string.Concat(d.Select(z => z.Kind == K.Str ? z.ToString() : z.Text));
        if (d.Count == 1 && d[0].Kind == K.Num || d.Count == 2 && Op(d[0], "-")) return "((" + s + "))";
        return s.StartsWith('(') ? s : "(" + s + ")";
    }

    /// <summary>CREATE TABLE name (...): the SQLite statement and the columns.</summary>
    public static (string sql, string table, List<ColDef> cols) CreateTable(List<Tok> st, ITypes ty)
    {
        int i = 2; string table = Name(st, ref i);
        int open = st.FindIndex(i, z => Op(z, "(")); int close = Match(st, open);
        var cols = new List<ColDef>(); var parts = new List<string>();
        var els = Split(st.GetRange(open + 1, close - open - 1));
        var pk = els.FirstOrDefault(e => e.Count > 3 && e[e[0].Is("CONSTRAINT") ? 2 : 0].Is("PRIMARY"));
        if (pk != null)
        {
            int p = pk.FindIndex(z => Op(z, "(")); var pcols = Split(pk.GetRange(p + 1, Match(pk, p) - p - 1));
            var col = pcols.Count == 1 ? els.FirstOrDefault(e => e.Count > 1 && e != pk && e[0].Text.Equals(pcols[0][0].Text, StringComparison.OrdinalIgnoreCase)) : null;
            if (col != null) { els.Remove(pk); col.AddRange([new Tok(K.Word, "PRIMARY"), new Tok(K.Word, "KEY")]); }
            else foreach (var pc in pcols) els.FirstOrDefault(e => e.Count > 1 && e != pk && e[0].Text.Equals(pc[0].Text, StringComparison.OrdinalIgnoreCase))?.AddRange([new Tok(K.Word, "NOT"), new Tok(K.Word, "NULL")]);
        }
        foreach (var e in els)
        {
            if (e.Count == 0) continue;
            int k = 0; if (e[0].Is("CONSTRAINT")) k = 2;
            if (e[k].Is("PRIMARY", "UNIQUE", "FOREIGN", "CHECK"))
            {
                // Table-level CHECK constraints are dropped, as are column-level ones in Column,
                // so SQLite never enforces them. SQL Server rejects rows that fail a CHECK.
                if (e[k].Is("CHECK")) continue;
                int p = e.FindIndex(k, z => Op(z, "(")); int q = Match(e, p);
                var list = string.Join(", ", Split(e.GetRange(p + 1, q - p - 1)).Select(c => c[0].ToString()));
                if (e[k].Is("FOREIGN"))
                {
                    int r = e.FindIndex(q, z => z.Is("REFERENCES")); int rp = e.FindIndex(r, z => Op(z, "("));
                    int j = r + 1; string rt = Name(e, ref j);
                    parts.Add($"FOREIGN KEY ({list}) REFERENCES \"{rt}\"" + (rp > 0 ? " (" + string.Join(", ", Split(e.GetRange(rp + 1, Match(e, rp) - rp - 1)).Select(c => c[0].ToString())) + ")" : ""));
                }
                else parts.Add((e[k].Is("PRIMARY") ? "PRIMARY KEY" : "UNIQUE") + " (" + list + ")");
                continue;
            }
            var cd = Column(e, ty); cols.Add(cd); parts.Add(cd.Sql);
        }
        return ($"CREATE TABLE \"{table}\" ({string.Join(", ", parts)})", table, cols);
    }
    /// <summary>An object name at i, without server, database and schema parts.</summary>
    public static string Name(List<Tok> t, ref int i)
    {
        string n = t[i++].Text;
        while (i + 1 < t.Count && Op(t[i], ".")) { i++; if (Op(t[i], ".")) continue; n = t[i++].Text; }
        return n;
    }
    public static string ObjName(string s)
    {
        if (s == null) return null;
        var t = Lex(s); int i = 0;
        return t.Count == 0 ? s : Name(t, ref i);
    }
}
