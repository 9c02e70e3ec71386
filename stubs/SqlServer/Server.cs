// Stands in for SQL Server: databases, sessions, batches, RPC calls, transactions and stored procedures on SQLite.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServer;

record ColMeta(SqlType Type, bool Ident, bool NotNull);
record Param(string Name, byte Status, SqlType Type, object Value);
class ProcDef { public List<(string name, SqlType type, List<Tok> dflt, bool output)> Params = []; public List<Node> Body; }

/// <summary>One database: a SQLite file in the data folder; a new one gets the schema of database/*.sql.</summary>
class Db
{
    public static string DataDir, SchemaDir;
    static readonly Dictionary<string, Db> All = new(StringComparer.OrdinalIgnoreCase);
    public string Name, File;
    public int Version;
    public Dictionary<string, Dictionary<string, ColMeta>> Meta; public int MetaVersion = -1;
    public readonly Dictionary<string, (string text, ProcDef def)> Procs = new(StringComparer.OrdinalIgnoreCase);

    public static Db Get(string name, bool mustBeNew = false)
    {
        if (name.Length == 0) throw new SqlError(1038, "An object or column name is missing or empty. For SELECT INTO statements, verify each column has a name. For other statements, look for empty alias names. Aliases defined as \"\" or [] are not allowed. Change the alias to a valid name.", 15);
        lock (All)
        {
            var file = Path.Combine(DataDir, name + ".sqlite");
            if (mustBeNew && (All.ContainsKey(name) || System.IO.File.Exists(file)))
                throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
            if (All.TryGetValue(name, out var d)) return d;
            d = new Db { Name = name, File = file };
            if (!System.IO.File.Exists(file)) d.Init();
            return All[name] = d;
        }
    }
    public static IEnumerable<string> Names() => Directory.GetFiles(DataDir, "*.sqlite").Select(Path.GetFileNameWithoutExtension).Append("master").Distinct(StringComparer.OrdinalIgnoreCase);

    void Init()
    {
        using var s = new Session(this);
        s.Sql("PRAGMA journal_mode=WAL; CREATE TABLE __cols(tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, type TEXT, ident INT, nn INT, dflt TEXT, PRIMARY KEY(tbl, col));"
            + "CREATE TABLE __ident(tbl TEXT PRIMARY KEY COLLATE NOCASE, col TEXT, seed INT, incr INT, cur INT); CREATE TABLE __procs(name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT);");
        if (Name.Equals("master", StringComparison.OrdinalIgnoreCase) || SchemaDir == null) return;
        foreach (var f in Directory.GetFiles(SchemaDir, "*.sql").OrderBy(x => Path.GetFileName(x), StringComparer.Ordinal))
            foreach (var batch in Regex.Split(System.IO.File.ReadAllText(f), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
            {
                s.LastError = null; s.Batch(batch);
                if (s.LastError != null) Console.Error.WriteLine($"{Path.GetFileName(f)}: {s.LastError}");
            }
    }

    public static readonly Dictionary<string, string> BuiltIn = new(StringComparer.OrdinalIgnoreCase)
    {
        ["sp_tables"] = "CREATE PROCEDURE sp_tables @table_name nvarchar(384) = NULL, @table_owner nvarchar(384) = NULL, @table_qualifier sysname = NULL, @table_type varchar(100) = NULL AS "
            + "SELECT CAST(DB_NAME() AS sysname) AS TABLE_QUALIFIER, CAST(TABLE_SCHEMA AS sysname) AS TABLE_OWNER, CAST(TABLE_NAME AS sysname) AS TABLE_NAME, "
            + "CAST(CASE TABLE_TYPE WHEN 'VIEW' THEN 'VIEW' ELSE 'TABLE' END AS varchar(32)) AS TABLE_TYPE, CAST(NULL AS varchar(254)) AS REMARKS "
            + "FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME LIKE ISNULL(@table_name, '%') ORDER BY TABLE_TYPE, TABLE_NAME",
    };
}

/// <summary>One client connection: login, batches, RPC calls and transactions on its own SQLite connection.</summary>
partial class Session : ITypes, IDisposable
{
    class Scope { public Dictionary<string, (SqlType t, object v)> Vars = new(StringComparer.OrdinalIgnoreCase); public object Ident, Ret; public bool Returned; }

    public Db Db; public SqliteConnection Conn; public string LastError;
    TdsWriter w = new(); bool rpc, fmtOnly, browse, nocount; int trancount; long tranId, rowcount; object identity; string user = "sa";
    Scope sc = new();

    public Session(Db db = null) { if (db != null) Open(db); }
    public void Dispose() => Conn?.Dispose();

    void Open(Db db)
    {
        Conn?.Dispose(); Db = db; trancount = 0;
        Conn = new SqliteConnection($"Data Source={db.File};Default Timeout=30;Pooling=False");
        Conn.Open();
        Functions();
        Sql(Views);
    }
    public void Sql(string sql) { using var c = new SqliteCommand(sql, Conn); c.ExecuteNonQuery(); }
    object Scalar(string sql, params object[] a)
    {
        using var c = new SqliteCommand(sql, Conn);
        for (int i = 0; i < a.Length; i++) c.Parameters.AddWithValue("@a" + i, a[i] ?? DBNull.Value);
        var r = c.ExecuteScalar(); return r is DBNull ? null : r;
    }

    const string Objs = "FROM sys_objects o JOIN pragma_table_info(o.name) p LEFT JOIN main.__cols c ON c.tbl = o.name AND c.col = p.name WHERE o.type IN ('U', 'V')";
    /// <summary>
    /// Every object is reported under schema dbo. The key column view lists only primary key
    /// columns, under the name PK_ plus the table. SQL Server also lists unique and foreign key
    /// columns, with their real constraint names.
    /// </summary>
    static readonly string Views =
        "CREATE TEMP VIEW sys_objects AS SELECT rowid AS object_id, name COLLATE NOCASE AS name, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type FROM main.sqlite_master "
        + "WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite^_%' ESCAPE '^' AND name NOT LIKE '^_^_%' ESCAPE '^' UNION ALL SELECT 1000000 + rowid, name, 'P' FROM main.__procs;"
        + "CREATE TEMP VIEW sys_tables AS SELECT object_id, name FROM sys_objects WHERE type = 'U';"
        + "CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT tsql_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM sys_objects WHERE type IN ('U', 'V');"
        + "CREATE TEMP VIEW INFORMATION_SCHEMA_COLUMNS AS SELECT tsql_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, "
        + "c.dflt AS COLUMN_DEFAULT, CASE WHEN ifnull(c.nn, p.\"notnull\") THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, tsql_typeinfo(ifnull(c.type, p.type), 0) AS DATA_TYPE, "
        + "tsql_typeinfo(ifnull(c.type, p.type), 1) AS CHARACTER_MAXIMUM_LENGTH, tsql_typeinfo(ifnull(c.type, p.type), 2) AS CHARACTER_OCTET_LENGTH, tsql_typeinfo(ifnull(c.type, p.type), 3) AS NUMERIC_PRECISION, "
        + "tsql_typeinfo(ifnull(c.type, p.type), 4) AS NUMERIC_PRECISION_RADIX, tsql_typeinfo(ifnull(c.type, p.type), 5) AS NUMERIC_SCALE " + Objs + ";"
        + "CREATE TEMP VIEW INFORMATION_SCHEMA_KEY_COLUMN_USAGE AS SELECT tsql_db_name() AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA, 'PK_' || o.name AS CONSTRAINT_NAME, tsql_db_name() AS TABLE_CATALOG, "
        + "'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.pk AS ORDINAL_POSITION FROM sys_objects o JOIN pragma_table_info(o.name) p WHERE o.type = 'U' AND p.pk > 0;"
        + "CREATE TEMP VIEW sys_columns AS SELECT o.object_id, p.name COLLATE NOCASE AS name, p.cid + 1 AS column_id, c.dflt AS default_object_id, ifnull(c.ident, 0) AS is_identity, "
        + "CASE WHEN ifnull(c.nn, p.\"notnull\") THEN 0 ELSE 1 END AS is_nullable " + Objs + ";"
        + "CREATE TEMP VIEW sys_foreign_key_columns AS SELECT f.id + 1 AS constraint_object_id, f.seq + 1 AS constraint_column_id, o.object_id AS parent_object_id, r.object_id AS referenced_object_id "
        + "FROM sys_objects o JOIN pragma_foreign_key_list(o.name) f JOIN sys_objects r ON r.name = f.\"table\" WHERE o.type = 'U';"
        + "CREATE TEMP TABLE sys_databases(name TEXT COLLATE NOCASE, dbid INTEGER);";

    // ---------- types the translator asks for ----------

    Dictionary<string, Dictionary<string, ColMeta>> Meta()
    {
        lock (Db)
        {
            if (Db.MetaVersion == Db.Version) return Db.Meta;
            var m = new Dictionary<string, Dictionary<string, ColMeta>>(StringComparer.OrdinalIgnoreCase);
            using var c = new SqliteCommand("SELECT tbl, col, type, ident, nn FROM __cols", Conn);
            using var r = c.ExecuteReader();
            while (r.Read())
            {
                if (!m.TryGetValue(r.GetString(0), out var t)) m[r.GetString(0)] = t = new(StringComparer.OrdinalIgnoreCase);
                t[r.GetString(1)] = new ColMeta(SqlType.Parse(r.GetString(2)), r.GetInt64(3) != 0, r.GetInt64(4) != 0);
            }
            Db.Meta = m; Db.MetaVersion = Db.Version; return m;
        }
    }
    ColMeta ColInfo(string table, string col)
    {
        var m = Meta();
        if (table != null) return m.TryGetValue(table, out var t) && t.TryGetValue(col, out var c) ? c : null;
        foreach (var t2 in m.Values) if (t2.TryGetValue(col, out var c2)) return c2;
        return null;
    }
    public SqlType Col(string table, string col) => ColInfo(table, col)?.Type;
    public SqlType Var(string name) => sc.Vars.TryGetValue(name, out var v) ? v.t : null;

    // ---------- batches ----------

    /// <summary>Runs one SQL batch: statements in order until the first error.</summary>
    public void Batch(string sql)
    {
        rpc = false; sc = new Scope();
        // The first failing statement ends the batch. SQL Server, by default, goes on with the
        // next statement after many statement-level errors, such as a constraint violation.
        int status = Guard(() => { foreach (var n in Translator.Parse(sql)) { Exec(n); if (sc.Returned) break; } });
        w.Done(0xFD, status, 0, 0);
    }
    int Guard(Action a)
    {
        try { a(); return 0; }
        catch (SqlError e) { Error(e); }
        catch (SqliteException e) { Error(Map(e)); }
        catch (Exception e) when (e is not IOException) { Error(new SqlError(50000, e.Message)); }
        return 2;
    }
    void Error(SqlError e) { LastError = e.Message; w.Message(true, e.Number, e.Class, e.Message); }

    static readonly (Regex re, int num, string msg)[] Errors =
    [
        (new(@"^no such table: (?:main\.)?(.+)"), 208, "Invalid object name '{1}'."),
        (new(@"^no such column: (.+)"), 207, "Invalid column name '{1}'."),
        (new(@"^UNIQUE constraint failed: (\w+)\."), 2627, "Violation of PRIMARY KEY constraint 'PK_{1}'. Cannot insert duplicate key in object 'dbo.{1}'."),
        (new(@"^NOT NULL constraint failed: (\w+)\.(\w+)"), 515, "Cannot insert the value NULL into column '{2}', table 'dbo.{1}'; column does not allow nulls. INSERT fails."),
        (new(@"^near ""(.*)"": syntax error"), 102, "Incorrect syntax near '{1}'."),
        (new(@"^(?:table|view) ""?(\w+)""? already exists"), 2714, "There is already an object named '{1}' in the database."),
        (new(@"^FOREIGN KEY constraint failed"), 547, "The statement conflicted with a FOREIGN KEY constraint."),
    ];
    static SqlError Map(SqliteException e)
    {
        var m = Regex.Match(e.Message, @"SQLite Error \d+: '(.*)'\.?$", RegexOptions.Singleline);
        var msg = m.Success ? m.Groups[1].Value : e.Message;
        foreach (var (re, num, text) in Errors)
        {
            var x = re.Match(msg);
            if (x.Success) return new SqlError(num, Regex.Replace(text, @"\{(\d)\}", g => x.Groups[int.Parse(g.Groups[1].Value)].Value));
        }
        // SQLite errors that match no pattern keep SQLite's own text under number 50000, rather
        // than a SQL Server error number.
        return new SqlError(50000, msg);
    }

    void Exec(Node n)
    {
        switch (n)
        {
            case Block b: foreach (var x in b.Body) { Exec(x); if (sc.Returned) break; } break;
            // A WHILE loop stops silently after 1,000,000 passes, unlike SQL Server, which sets no
            // such limit.
            case IfNode f when f.Loop: for (int k = 0; k < 1_000_000 && !sc.Returned && Bool(f.Cond); k++) Exec(f.Then); break;
            case IfNode f: if (Bool(f.Cond)) Exec(f.Then); else if (f.Else != null) Exec(f.Else); break;
            case Stmt s when s.T.Count > 0: Statement(s.T); break;
        }
    }

    void Statement(List<Tok> t)
    {
        string u = t[0].U, u1 = t.Count > 1 ? t[1].U : "";
        switch (u)
        {
            case "SELECT" when t.Count > 2 && t[1].Kind == K.Var && t[2].Text == "=": SelectAssign(t); break;
            case "SELECT" or "INSERT" or "UPDATE" or "DELETE" or "WITH": Query(t); break;
            case "TRUNCATE": Query([new Tok(K.Word, "DELETE"), new Tok(K.Word, "FROM"), .. t.Skip(2)]); break;
            case "SET" when t.Count > 1 && t[1].Kind == K.Var:
                int eq = t.FindIndex(z => z.Text == "=");
                var e = t.Skip(eq + 1).ToList();
                if (eq == 3) e = [t[1], t[2], new Tok(K.Raw, "(" + Translator.Emit(Translator.Xlate(e, this)) + ")")];
                Assign(t[1].Text, Eval(e)); rowcount = 1; break;
            case "SET":
                // Only FMTONLY, NO_BROWSETABLE and NOCOUNT take effect. Any other SET option, such
                // as XACT_ABORT or DATEFIRST, is ignored without error, unlike SQL Server, which
                // applies it.
                if (u1 == "FMTONLY") fmtOnly = t[2].Is("ON");
                else if (u1 == "NO_BROWSETABLE") browse = t[2].Is("ON");
                else if (u1 == "NOCOUNT") nocount = t[2].Is("ON");
                break;
            case "DECLARE": Declare(t); break;
            case "BEGIN": if (!fmtOnly) Begin(); break;
            case "COMMIT": if (!fmtOnly) Commit(); break;
            // ROLLBACK ignores any savepoint name and undoes the whole transaction, unlike SQL
            // Server, where ROLLBACK with a savepoint name returns only to that point.
            case "ROLLBACK": if (!fmtOnly) Rollback(); break;
            // SAVE and PRINT do nothing. PRINT sends no informational message, and SAVE keeps no
            // savepoint, unlike SQL Server.
            case "SAVE" or "GO" or "PRINT": break;
            case "USE" when Db.Name.Equals(t[1].Text, StringComparison.OrdinalIgnoreCase): break;
            // A database name with no file yet is created rather than refused, unlike SQL Server,
            // which fails USE on a missing database with error 911.
            case "USE": if (trancount > 0) throw new SqlError(226, "USE is not allowed in a transaction."); var old = Db.Name; Open(Db.Get(t[1].Text)); w.EnvChange(1, Db.Name, old); break;
            case "RETURN": sc.Ret = t.Count > 1 ? Eval(t.Skip(1).ToList()) : 0L; sc.Returned = true; break;
            case "RAISERROR":
                var a = Translator.Split(t[1].Text == "(" ? t.GetRange(2, t.Count - 3) : t.Skip(1).ToList());
                // The error number is always 50000, and format arguments and state are ignored.
                // Any severity, even 10 or below, ends the batch as an error, unlike SQL Server,
                // where severity 10 or below only sends an informational message.
                throw new SqlError(50000, Tds.ToStr(Eval(a[0])), a.Count > 1 ? (int)Tds.ToLong(Eval(a[1])) : 16);
            case "EXEC" or "EXECUTE": ExecStmt(t); break;
            case "CREATE" or "ALTER" or "DROP": if (!fmtOnly) { Ddl(t); lock (Db) Db.Version++; } break;
            default: throw new SqlError(102, $"Incorrect syntax near '{t[0].Text}'.");
        }
    }

    SqliteCommand Cmd(string sql, List<Tok> t)
    {
        var c = new SqliteCommand(sql, Conn);
        foreach (var v in t.Where(z => z.Kind == K.Var).Select(z => z.Text.ToLowerInvariant()).Distinct())
        {
            if (!sc.Vars.TryGetValue(v, out var x)) { c.Dispose(); throw new SqlError(137, $"Must declare the scalar variable \"{v}\"."); }
            c.Parameters.AddWithValue(v, x.v ?? DBNull.Value);
        }
        if (sql.Contains("sys_databases"))
        {
            Sql("DELETE FROM temp.sys_databases");
            int id = 1; foreach (var n in Db.Names()) Scalar("INSERT INTO temp.sys_databases VALUES (@a0, @a1)", n, (long)id++);
        }
        return c;
    }
    object Eval(List<Tok> e)
    {
        var x = Translator.Xlate(e, this);
        using var c = Cmd("SELECT " + Translator.Emit(x), e);
        var r = c.ExecuteScalar(); return r is DBNull ? null : r;
    }
    bool Bool(List<Tok> cond) => Tds.ToLong(Eval([new Tok(K.Word, "CASE"), new Tok(K.Word, "WHEN"), .. cond, new Tok(K.Word, "THEN"), new Tok(K.Num, "1"), new Tok(K.Word, "ELSE"), new Tok(K.Num, "0"), new Tok(K.Word, "END")]) ?? 0L) != 0;

    /// <summary>A value in the form SQLite keeps for the type.</summary>
    static object Coerce(SqlType t, object v)
    {
        v = Tds.ToSqlite(v);
        if (v is DBNull) return null;
        return t.Tds switch
        {
            0x26 => Tds.ToLong(v),
            0x68 => v is string s ? (s.Trim() is "1" or "true" or "True" ? 1L : 0L) : Tds.ToLong(v) != 0 ? 1L : 0L,
            0x6A or 0x6C or 0x6E => (double)Math.Round(Tds.ToDec(v), t.Tds == 0x6E ? 4 : t.Scale, MidpointRounding.AwayFromZero),
            0x6D => v is string s2 ? double.Parse(s2, Tds.Inv) : Convert.ToDouble(v, Tds.Inv),
            0x6F or 0x2A or 0x2B => Tds.Fmt(Tds.ToDate(v)),
            0x28 => Tds.Fmt(Tds.ToDate(v).Date),
            0x24 => (v is byte[] b ? new Guid(b) : Guid.Parse(Tds.ToStr(v))).ToString("D").ToUpperInvariant(),
            0xA5 or 0xAD => v is byte[] ? v : Encoding.UTF8.GetBytes(Tds.ToStr(v)),
            _ when t.IsString => Tds.ToStr(v),
            _ => v,
        };
    }
    void Assign(string name, object v)
    {
        if (!sc.Vars.TryGetValue(name, out var x)) throw new SqlError(137, $"Must declare the scalar variable \"{name}\".");
        sc.Vars[name] = (x.t, Coerce(x.t, v));
    }
    void Declare(List<Tok> t)
    {
        foreach (var d in Translator.Split(t.Skip(1).ToList()))
        {
            int i = 1; if (d[i].Is("AS")) i++;
            int eq = d.FindIndex(z => z.Text == "="); int end = eq < 0 ? d.Count : eq;
            if (d[i].Is("TABLE", "CURSOR")) throw new SqlError(50000, "Table variables and cursors are not supported by this server.");
            var type = SqlType.Parse(string.Concat(d.GetRange(i, end - i).Select(z => z.Text)));
            sc.Vars[d[0].Text] = (type, null);
            if (eq > 0) Assign(d[0].Text, Eval(d.Skip(eq + 1).ToList()));
        }
    }
    void SelectAssign(List<Tok> t)
    {
        int from = t.FindIndex(z => z.Is("FROM")); var list = Translator.Split(t.GetRange(1, (from < 0 ? t.Count : from) - 1));
        var q = new List<Tok> { t[0] };
        foreach (var it in list) { if (q.Count > 1) q.Add(new Tok(K.Op, ",")); q.AddRange(it.Skip(2)); }
        if (from >= 0) q.AddRange(t.Skip(from));
        var (sql, _, _) = Translator.Dml(q, this);
        using var c = Cmd(sql, t); using var r = c.ExecuteReader(); long n = 0;
        while (r.Read()) { n++; for (int i = 0; i < list.Count; i++) Assign(list[i][0].Text, r.GetValue(i)); }
        rowcount = n;
    }

    // ---------- queries ----------

    class Column { public string Name, Table, Base; public SqlType Type; public bool Key, Ident, NotNull; }

    void Query(List<Tok> t)
    {
        bool select = t[0].Is("SELECT", "WITH");
        if (fmtOnly && !select) return;
        var (sql, items, ins) = Translator.Dml(t, this);
        using var c = Cmd(sql, t);
        int cmd = t[0].U switch { "SELECT" => 0xC1, "INSERT" => 0xC3, "DELETE" => 0xC4, _ => 0xC5 };
        if (items == null) rowcount = c.ExecuteNonQuery();
        else { using var r = c.ExecuteReader(); rowcount = Send(r, items); if (!select) rowcount = Math.Max(rowcount, r.RecordsAffected); }
        if (ins != null && rowcount > 0)
        {
            var idc = Meta().GetValueOrDefault(ins)?.FirstOrDefault(x => x.Value.Ident).Key;
            if (idc != null) sc.Ident = identity = Scalar($"SELECT \"{idc}\" FROM \"{ins}\" WHERE rowid = last_insert_rowid()");
        }
        w.Done(rpc ? 0xFF : 0xFD, nocount ? 0x01 : 0x11, cmd, rowcount);
    }

    /// <summary>Writes one result set (COLMETADATA, browse info, rows); returns the row count.</summary>
    long Send(SqliteDataReader r, List<Item> items)
    {
        int n = r.FieldCount; var cols = new Column[n];
        var schema = r.GetSchemaTable();
        int star = items.FindIndex(x => x.Star), last = items.FindLastIndex(x => x.Star);
        for (int i = 0; i < n; i++)
        {
            Item it = star < 0 ? (items.Count == n ? items[i] : null) : i < star ? items[i] : n - i <= items.Count - 1 - last ? items[items.Count - (n - i)] : null;
            var row = schema.Rows[i];
            var col = new Column { Name = it?.Name ?? r.GetName(i), Table = row["BaseTableName"] as string, Base = row["BaseColumnName"] as string };
            var meta = col.Table != null && col.Base != null ? ColInfo(col.Table, col.Base) : null;
            if (meta == null) col.Table = null;
            col.Type = it?.Hint ?? meta?.Type; col.Ident = meta?.Ident == true; col.NotNull = meta?.NotNull == true;
            col.Key = meta != null && row["IsKey"] is true;
            cols[i] = col;
        }
        var rows = new List<object[]>();
        if (!fmtOnly) while (r.Read()) { var v = new object[n]; r.GetValues(v); rows.Add(v); }
        for (int i = 0; i < n; i++) { cols[i].Type ??= Infer(rows.Select(v => v[i])); if (rows.Any(v => v[i] is DBNull)) cols[i].NotNull = false; }
        var types = cols.Select(x => x.NotNull ? x.Type.NotNull() : x.Type).ToArray();
        w.U8(0x81); w.U16(n);
        foreach (var col in cols)
        {
            w.I32(0);
            w.U16((col.NotNull ? 0 : 1) | (col.Table != null && !col.Ident ? 0x08 : 0) | (col.Ident ? 0x10 : 0));
            w.TypeInfo(types[Array.IndexOf(cols, col)]); w.BStr(col.Name);
        }
        if (browse)
        {
            var tables = cols.Where(x => x.Table != null).Select(x => x.Table).Distinct(StringComparer.OrdinalIgnoreCase).ToList();
            var tw = new TdsWriter(); foreach (var tb in tables) { tw.U8(1); tw.UsStr(tb); }
            w.U8(0xA4); w.U16((int)tw.Ms.Length); w.Bytes(tw.Ms.ToArray());
            var cw = new TdsWriter();
            for (int i = 0; i < n; i++)
            {
                var col = cols[i]; bool diff = col.Table != null && !col.Name.Equals(col.Base, StringComparison.Ordinal);
                cw.U8(i + 1); cw.U8(col.Table == null ? 0 : tables.FindIndex(x => x.Equals(col.Table, StringComparison.OrdinalIgnoreCase)) + 1);
                cw.U8((col.Table == null ? 0x04 : 0) | (col.Key ? 0x08 : 0) | (diff ? 0x20 : 0));
                if (diff) cw.BStr(col.Base);
            }
            w.U8(0xA5); w.U16((int)cw.Ms.Length); w.Bytes(cw.Ms.ToArray());
        }
        foreach (var v in rows) { w.U8(0xD1); for (int i = 0; i < n; i++) w.Value(types[i], v[i]); }
        return rows.Count;
    }
    static readonly Regex DateRe = new(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$"), GuidRe = new(@"^[0-9A-Fa-f]{8}-([0-9A-Fa-f]{4}-){3}[0-9A-Fa-f]{12}$");
    /// <summary>
    /// Columns with no declared type are typed from their values, so a column that is all NULL, or
    /// has no rows under FMTONLY, is reported as int. SQL Server reports the declared type of the
    /// expression instead.
    /// </summary>
    static SqlType Infer(IEnumerable<object> values)
    {
        var v = values.Where(x => x is not (null or DBNull)).ToList();
        if (v.Count == 0) return SqlType.Int;
        if (v.All(x => x is long)) return v.All(x => (long)x is >= int.MinValue and <= int.MaxValue) ? SqlType.Int : SqlType.BigInt;
        if (v.All(x => x is long or double)) return SqlType.Float;
        if (v.All(x => x is byte[])) return SqlType.VarBinMax;
        if (v.All(x => x is string s && DateRe.IsMatch(s))) return SqlType.DateTime;
        if (v.All(x => x is string s && GuidRe.IsMatch(s))) return SqlType.Guid;
        return v.Any(x => x is string s && s.Length > 4000) ? SqlType.NVarMax : SqlType.NVarChar;
    }

    // ---------- transactions ----------

    byte[] Desc() => BitConverter.GetBytes(tranId);
    void Begin()
    {
        if (trancount++ > 0) return;
        // BEGIN IMMEDIATE takes SQLite's write lock on the whole database file, so another
        // session's write or transaction waits for it, up to the connection's default timeout. SQL
        // Server locks only the rows and pages a transaction touches.
        Sql("BEGIN IMMEDIATE"); tranId++; w.EnvChange(8, Desc(), []);
    }
    void Commit()
    {
        if (trancount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--trancount > 0) return;
        Sql("COMMIT"); w.EnvChange(9, [], Desc());
        lock (Db) Db.Version++;
    }
    void Rollback()
    {
        if (trancount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        trancount = 0; Sql("ROLLBACK"); w.EnvChange(10, [], Desc());
    }
}

partial class Session
{
    // ---------- DDL ----------

    void Ddl(List<Tok> t)
    {
        string u = t[0].U; int i = 1;
        while (i < t.Count && t[i].Is("UNIQUE", "CLUSTERED", "NONCLUSTERED", "OR")) i++;
        string what = t[i].U; bool alter = u == "ALTER";
        if (what == "ALTER") { what = t[++i].U; alter = true; }
        i++;
        if (u == "DROP")
        {
            if (i + 1 < t.Count && t[i].Is("IF") && t[i + 1].Is("EXISTS")) i += 2;
            // Dropping a procedure that does not exist succeeds silently, unlike SQL Server, which
            // raises error 3701. DROP DATABASE is accepted but removes nothing, so the SQLite file
            // stays in place.
            foreach (var part in Translator.Split(t.Skip(i).ToList()))
            {
                int k = 0; var name = Translator.Name(part, ref k);
                if (what is "PROC" or "PROCEDURE") { Scalar("DELETE FROM __procs WHERE name = @a0", name); lock (Db.Procs) Db.Procs.Remove(name); }
                else if (what == "INDEX") Sql($"DROP INDEX IF EXISTS \"{(k < part.Count && part[k].Is("ON") ? part[k + 1].Text + "_" + name : part[0].Text + "_" + name)}\"");
                else if (what is "TABLE" or "VIEW")
                {
                    Sql($"DROP {what} \"{name}\"");
                    Scalar("DELETE FROM __cols WHERE tbl = @a0", name); Scalar("DELETE FROM __ident WHERE tbl = @a0", name);
                }
                else if (what != "DATABASE") throw new SqlError(343, $"DROP {what} is not supported by this server.");
            }
            return;
        }
        switch (what)
        {
            case "TABLE" when !alter:
                var (sql, table, cols) = Translator.CreateTable(t, this);
                Sql(sql);
                foreach (var c in cols)
                {
                    Scalar("INSERT OR REPLACE INTO __cols VALUES (@a0, @a1, @a2, @a3, @a4, @a5)", table, c.Name, c.Type, c.Identity ? 1L : 0L, c.NotNull ? 1L : 0L, c.Default);
                    if (c.Identity) Identity(table, c);
                }
                break;
            case "TABLE":
                int j = i; var tbl = Translator.Name(t, ref j);
                var op = t[j].U; j++;
                if (op == "ADD" && !t[j].Is("CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK", "DEFAULT"))
                    foreach (var e in Translator.Split(t.Skip(j).ToList()))
                    {
                        var c = Translator.Column(e, this);
                        Sql($"ALTER TABLE \"{tbl}\" ADD COLUMN {c.Sql}");
                        Scalar("INSERT OR REPLACE INTO __cols VALUES (@a0, @a1, @a2, @a3, @a4, @a5)", tbl, c.Name, c.Type, 0L, c.NotNull ? 1L : 0L, c.Default);
                    }
                else if (op == "ADD" && t.FindIndex(j, z => z.Is("DEFAULT")) is int d and > 0 && t.FindIndex(d, z => z.Is("FOR")) is int f and > 0)
                    Scalar("UPDATE __cols SET dflt = @a0 WHERE tbl = @a1 AND col = @a2", "(" + string.Concat(t.GetRange(d + 1, f - d - 1).Select(z => z.ToString())) + ")", tbl, t[f + 1].Text);
                else if (op == "DROP" && t[j].Is("COLUMN"))
                    foreach (var e in Translator.Split(t.Skip(j + 1).ToList())) { Sql($"ALTER TABLE \"{tbl}\" DROP COLUMN \"{e[0].Text}\""); Scalar("DELETE FROM __cols WHERE tbl = @a0 AND col = @a1", tbl, e[0].Text); }
                else if (op == "ALTER" && t[j].Is("COLUMN"))
                {
                    var c = Translator.Column(t.Skip(j + 1).ToList(), this);
                    Scalar("UPDATE __cols SET type = @a0, nn = @a1 WHERE tbl = @a2 AND col = @a3", c.Type, c.NotNull ? 1L : 0L, tbl, c.Name);
                }
                break;
            case "VIEW":
                int v = i; var view = Translator.Name(t, ref v);
                int asAt = t.FindIndex(v, z => z.Is("AS"));
                if (alter) Sql($"DROP VIEW IF EXISTS \"{view}\"");
                Sql($"CREATE VIEW \"{view}\" AS " + Translator.Emit(Translator.Xlate(t.Skip(asAt + 1).ToList(), this)));
                break;
            case "INDEX":
                int x = i; var ix = Translator.Name(t, ref x); x++;
                var on = Translator.Name(t, ref x);
                int close = t.FindIndex(x, z => z.Text == ")");
                Sql($"CREATE {(t[1].Is("UNIQUE") ? "UNIQUE " : "")}INDEX \"{on}_{ix}\" ON \"{on}\" {Translator.Emit(t.GetRange(x, close - x + 1))}");
                break;
            case "PROC" or "PROCEDURE":
                int pn = i; var proc = Translator.Name(t, ref pn);
                if (!alter && Scalar("SELECT 1 FROM __procs WHERE name = @a0", proc) != null) throw new SqlError(2714, $"There is already an object named '{proc}' in the database.");
                Scalar("INSERT OR REPLACE INTO __procs VALUES (@a0, @a1)", proc, Translator.Emit(t));
                lock (Db.Procs) Db.Procs.Remove(proc);
                break;
            case "DATABASE": Db.Get(t[i].Text, true); break;
            // CREATE SCHEMA, TYPE and STATISTICS are accepted and do nothing, unlike SQL Server,
            // which creates the object.
            case "SCHEMA" or "TYPE" or "STATISTICS": break;
            default: throw new SqlError(343, $"CREATE {what} is not supported by this server.");
        }
    }

    /// <summary>An IDENTITY column: INTEGER PRIMARY KEY columns number themselves; others get the next value from a trigger.</summary>
    void Identity(string table, Translator.ColDef c)
    {
        Scalar("INSERT OR REPLACE INTO __ident VALUES (@a0, @a1, @a2, @a3, NULL)", table, c.Name, c.Seed, c.Incr);
        string q = $"\"{c.Name}\"", tn = table.Replace("'", "''");
        bool rowid = c.Sql.Contains(" AUTOINCREMENT");
        Sql($"CREATE TRIGGER \"__ident_{table}\" AFTER INSERT ON \"{table}\" BEGIN "
            + $"UPDATE __ident SET cur = CASE WHEN NEW.{q} IS NULL THEN ifnull(cur + incr, seed) WHEN cur IS NULL OR NEW.{q} > cur THEN NEW.{q} ELSE cur END WHERE tbl = '{tn}'; "
            + (rowid ? "" : $"UPDATE \"{table}\" SET {q} = (SELECT cur FROM __ident WHERE tbl = '{tn}') WHERE rowid = NEW.rowid AND NEW.{q} IS NULL; ") + "END");
    }

    // ---------- stored procedures ----------

    ProcDef Proc(string name)
    {
        name = Translator.ObjName(name);
        var text = Scalar("SELECT body FROM __procs WHERE name = @a0", name) as string ?? Db.BuiltIn.GetValueOrDefault(name);
        if (text == null) throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
        lock (Db.Procs) if (Db.Procs.TryGetValue(name, out var c) && c.text == text) return c.def;
        var t = Translator.Lex(text); int i = 2; Translator.Name(t, ref i);
        var p = new ProcDef();
        if (i < t.Count && t[i].Text == ";") i += 2;
        if (i < t.Count && t[i].Text == "(") i++;
        while (i < t.Count && t[i].Kind == K.Var)
        {
            var name2 = t[i++].Text; if (t[i].Is("AS")) i++;
            var type = new StringBuilder(t[i++].Text);
            if (t[i].Text == "(") while (true) { type.Append(t[i].Text); if (t[i++].Text == ")") break; }
            List<Tok> dflt = null; bool output = false;
            if (t[i].Is("VARYING")) i++;
            if (t[i].Text == "=") { i++; dflt = [t[i++]]; if (dflt[0].Text == "-") dflt.Add(t[i++]); }
            while (t[i].Is("OUT", "OUTPUT", "READONLY")) { output |= !t[i].Is("READONLY"); i++; }
            p.Params.Add((name2, SqlType.Parse(type.ToString()), dflt, output));
            if (t[i].Text == ",") i++;
        }
        while (i < t.Count && !t[i].Is("AS")) i++;
        p.Body = Translator.Parse(t.Skip(i + 1).ToList());
        lock (Db.Procs) Db.Procs[name] = (text, p);
        return p;
    }

    /// <summary>Runs a procedure in its own scope; returns the return status and the final values of its output parameters.</summary>
    (long status, Dictionary<string, object> outs) Call(string name, List<Param> args)
    {
        var p = Proc(name); var outer = sc; sc = new Scope(); bool nc = nocount;
        try
        {
            int pos = 0;
            foreach (var (pname, type, dflt, _) in p.Params)
            {
                var a = args.FirstOrDefault(x => string.Equals(x.Name, pname, StringComparison.OrdinalIgnoreCase))
                    ?? (pos < args.Count && string.IsNullOrEmpty(args[pos].Name) ? args[pos++] : null);
                sc.Vars[pname] = (type, null);
                if (a != null && (a.Status & 2) == 0) Assign(pname, a.Value);
                else if (dflt != null) Assign(pname, Eval(dflt));
                else if (a == null) throw new SqlError(201, $"Procedure or function '{name}' expects parameter '{pname}', which was not supplied.");
            }
            foreach (var n in p.Body) { Exec(n); if (sc.Returned) break; }
            var outs = p.Params.Where(x => x.output).ToDictionary(x => x.name, x => sc.Vars[x.name].v, StringComparer.OrdinalIgnoreCase);
            return (sc.Ret == null ? 0 : Tds.ToLong(sc.Ret), outs);
        }
        finally { sc = outer; nocount = nc; }
    }

    /// <summary>EXEC [@rc =] name [@p =] value [OUTPUT], ...</summary>
    void ExecStmt(List<Tok> t)
    {
        int i = 1; string rc = null;
        if (t[i].Kind == K.Var && t[i + 1].Text == "=") { rc = t[i].Text; i += 2; }
        var name = Translator.Name(t, ref i);
        var args = new List<Param>(); var outVars = new Dictionary<string, string>();
        if (i < t.Count)
            foreach (var a0 in Translator.Split(t.Skip(i).ToList()))
            {
                var a = a0; string pn = null;
                if (a.Count > 2 && a[0].Kind == K.Var && a[1].Text == "=") { pn = a[0].Text; a = a.Skip(2).ToList(); }
                bool output = a[^1].Is("OUT", "OUTPUT"); if (output) a = a.Take(a.Count - 1).ToList();
                var val = a.Count == 1 && a[0].Is("DEFAULT") ? null : Eval(a);
                args.Add(new Param(pn ?? "", (byte)(a.Count == 1 && a[0].Is("DEFAULT") ? 2 : 0), null, val));
                if (output) outVars[pn ?? "#" + (args.Count - 1)] = a[0].Text;
            }
        var (status, outs) = Call(name, args);
        var p = Proc(name);
        foreach (var (key, v) in outVars)
        {
            var pname = key.StartsWith('#') ? p.Params[int.Parse(key[1..])].name : key;
            if (outs.TryGetValue(pname, out var val)) Assign(v, val);
        }
        if (rc != null) Assign(rc, status);
    }
}

partial class Session
{
    // ---------- T-SQL functions that SQLite lacks ----------

    static bool Null(object v) => v is null or DBNull;
    void Functions()
    {
        var c = Conn;
        c.CreateFunction("tsql_getdate", () => Tds.Fmt(DateTime.Now));
        c.CreateFunction("tsql_getutcdate", () => Tds.Fmt(DateTime.UtcNow));
        c.CreateFunction("tsql_newid", () => Guid.NewGuid().ToString("D").ToUpperInvariant());
        c.CreateFunction("tsql_scope_identity", () => sc.Ident);
        c.CreateFunction("tsql_identity", () => identity);
        c.CreateFunction("tsql_rowcount", () => rowcount);
        c.CreateFunction("tsql_trancount", () => (long)trancount);
        c.CreateFunction("tsql_db_name", () => Db.Name);
        c.CreateFunction("tsql_user", () => user);
        c.CreateFunction("tsql_objname", (string s) => Translator.ObjName(s));
        c.CreateFunction("tsql_right", (string s, long n) => s == null ? null : n >= s.Length ? s : s[^(int)Math.Max(0, n)..]);
        c.CreateFunction("tsql_charindex", (string a, string b) => CharIndex(a, b, 1));
        c.CreateFunction("tsql_charindex", (string a, string b, long start) => CharIndex(a, b, start));
        c.CreateFunction("tsql_replicate", (string s, long n) => s == null ? null : string.Concat(Enumerable.Repeat(s, (int)Math.Max(0, n))));
        c.CreateFunction("tsql_ceiling", (double x) => Math.Ceiling(x));
        c.CreateFunction("tsql_floor", (double x) => Math.Floor(x));
        c.CreateFunction("tsql_str", (object x) => Str(x, 10, 0));
        c.CreateFunction("tsql_str", (object x, long len) => Str(x, len, 0));
        c.CreateFunction("tsql_str", (object x, long len, long dec) => Str(x, len, dec));
        c.CreateFunction("tsql_isnumeric", (object x) => !Null(x) && decimal.TryParse(Tds.ToStr(x), NumberStyles.Float, Tds.Inv, out _) ? 1L : 0L);
        c.CreateFunction("tsql_dateadd", (string part, object n, object d) => Null(n) || Null(d) ? null : Tds.Fmt(DateAdd(part, (int)Tds.ToLong(n), Tds.ToDate(d))));
        c.CreateFunction("tsql_datediff", (string part, object a, object b) => Null(a) || Null(b) ? null : (object)DateDiff(part, Tds.ToDate(a), Tds.ToDate(b)));
        c.CreateFunction("tsql_datepart", (string part, object d) => Null(d) ? null : (object)DatePart(part, Tds.ToDate(d)));
        c.CreateFunction("tsql_convert", (string type, object v, object style) => Null(v) ? null : ConvertTo(type, v, style));
        c.CreateFunction("tsql_typeinfo", (string type, long k) => TypeInfo(type, k));
    }
    /// <summary>
    /// Matching always ignores case, whatever the collation, whereas SQL Server follows the
    /// collation of its arguments.
    /// </summary>
    static object CharIndex(string a, string b, long start) => a == null || b == null ? null : (object)(long)(b.IndexOf(a, (int)Math.Clamp(start - 1, 0, b.Length), StringComparison.OrdinalIgnoreCase) + 1);
    static string Str(object x, long len, long dec) => Null(x) ? null : Math.Round(Tds.ToDec(x), (int)dec).ToString("F" + dec, Tds.Inv).PadLeft((int)len);

    static string Part(string p) => p.ToLowerInvariant() switch
    {
        "yy" or "yyyy" or "year" => "year", "qq" or "q" or "quarter" => "quarter", "mm" or "m" or "month" => "month", "dy" or "y" or "dayofyear" => "dayofyear",
        "dd" or "d" or "day" => "day", "wk" or "ww" or "week" => "week", "dw" or "w" or "weekday" => "weekday", "hh" or "hour" => "hour",
        "mi" or "n" or "minute" => "minute", "ss" or "s" or "second" => "second", "ms" or "millisecond" => "millisecond",
        var x => throw new SqlError(155, $"'{x}' is not a recognized datepart option."),
    };
    static DateTime DateAdd(string part, int n, DateTime d) => Part(part) switch
    {
        "year" => d.AddYears(n), "quarter" => d.AddMonths(3 * n), "month" => d.AddMonths(n), "week" => d.AddDays(7 * n), "hour" => d.AddHours(n),
        "minute" => d.AddMinutes(n), "second" => d.AddSeconds(n), "millisecond" => d.AddMilliseconds(n), _ => d.AddDays(n),
    };
    static long DateDiff(string part, DateTime a, DateTime b) => Part(part) switch
    {
        "year" => b.Year - a.Year, "quarter" => (b.Year - a.Year) * 4 + (b.Month - 1) / 3 - (a.Month - 1) / 3, "month" => (b.Year - a.Year) * 12 + b.Month - a.Month,
        "week" => (b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).Days / 7,
        "hour" => (long)(Trunc(b, TimeSpan.TicksPerHour) - Trunc(a, TimeSpan.TicksPerHour)).TotalHours,
        "minute" => (long)(Trunc(b, TimeSpan.TicksPerMinute) - Trunc(a, TimeSpan.TicksPerMinute)).TotalMinutes,
        "second" => (long)(Trunc(b, TimeSpan.TicksPerSecond) - Trunc(a, TimeSpan.TicksPerSecond)).TotalSeconds,
        "millisecond" => (long)(b - a).TotalMilliseconds, _ => (b.Date - a.Date).Days,
    };
    static DateTime Trunc(DateTime d, long unit) => new(d.Ticks - d.Ticks % unit);
    /// <summary>
    /// Week and weekday always count Sunday as the first day, since SET DATEFIRST is ignored,
    /// whereas SQL Server follows the session's DATEFIRST setting.
    /// </summary>
    static long DatePart(string part, DateTime d) => Part(part) switch
    {
        "year" => d.Year, "quarter" => (d.Month - 1) / 3 + 1, "month" => d.Month, "dayofyear" => d.DayOfYear, "day" => d.Day,
        "week" => (d.DayOfYear + (int)new DateTime(d.Year, 1, 1).DayOfWeek - 1) / 7 + 1, "weekday" => (int)d.DayOfWeek + 1, "hour" => d.Hour,
        "minute" => d.Minute, "second" => d.Second, _ => d.Millisecond,
    };

    static object ConvertTo(string type, object v, object style)
    {
        var t = SqlType.Parse(type);
        try
        {
            // Only the date styles listed below are applied, and only to strings that parse as
            // dates and contain a hyphen. Any other style leaves the value as it is, unlike SQL
            // Server, which rejects an unknown style with error 281.
            if (t.IsString && v is string s && !Null(style) && Tds.TryDate(s, out var d) && s.Contains('-'))
                v = Tds.ToLong(style) switch
                {
                    101 => d.ToString("MM/dd/yyyy", Tds.Inv), 103 => d.ToString("dd/MM/yyyy", Tds.Inv), 104 => d.ToString("dd.MM.yyyy", Tds.Inv),
                    105 => d.ToString("dd-MM-yyyy", Tds.Inv), 108 => d.ToString("HH:mm:ss", Tds.Inv), 112 => d.ToString("yyyyMMdd", Tds.Inv),
                    23 => d.ToString("yyyy-MM-dd", Tds.Inv), 120 => d.ToString("yyyy-MM-dd HH:mm:ss", Tds.Inv), _ => s,
                };
            if (t.Tds == 0x26 && v is string s2 && !s2.Contains('-') && !decimal.TryParse(s2, NumberStyles.Float, Tds.Inv, out _)) throw new FormatException();
            var r = Coerce(t, v is double x && t.Tds == 0x26 ? Math.Truncate(x) : v);
            return r is string rs && t.IsString && t.Len != 0xFFFF && rs.Length > (t.Unicode ? t.Len / 2 : t.Len) ? rs[..(t.Unicode ? t.Len / 2 : t.Len)] : r;
        }
        catch (Exception e) when (e is FormatException or OverflowException or InvalidCastException)
        {
            throw new SqlError(245, $"Conversion failed when converting the value '{Tds.ToStr(v)}' to data type {t.Name}.");
        }
    }

    /// <summary>INFORMATION_SCHEMA.COLUMNS facts of a declared type: 0 name, 1 char length, 2 octet length, 3 precision, 4 radix, 5 scale.</summary>
    static object TypeInfo(string decl, long k)
    {
        var t = SqlType.Parse(decl); bool chars = t.Tds >= 0xA0 || t.Tds == 0xF1;
        object len = t.Len == 0xFFFF ? -1L : chars ? (long)(t.Unicode ? t.Len / 2 : t.Len) : null;
        (long p, long r, long s)? num = t.Name switch
        {
            "tinyint" => (3, 10, 0), "smallint" => (5, 10, 0), "int" or "integer" => (10, 10, 0), "bigint" => (19, 10, 0), "decimal" or "numeric" => (t.Prec, 10, t.Scale),
            "money" => (19, 10, 4), "smallmoney" => (10, 10, 4), "float" => (53, 2, -1), "real" => (24, 2, -1), _ => null,
        };
        return k switch
        {
            0 => t.Name, 1 => len, 2 => len is long l && l > 0 && t.Unicode ? l * 2 : len,
            3 => num?.p, 4 => num?.r, 5 => num is { s: >= 0 } n ? n.s : null, _ => null,
        };
    }
}
