// Stands in for SQL Server: listens on 127.0.0.1 and speaks TDS (prelogin, login, batches, RPC, transactions) to each client.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SqlServer;

static class Program
{
    static int Main(string[] args)
    {
        int port = 1433; string data = Path.Combine(Path.GetTempPath(), "sqlstandin"), schema = null;
        for (int i = 0; i + 1 < args.Length; i += 2)
            switch (args[i])
            {
                case "--port": port = int.Parse(args[i + 1]); break;
                case "--data": data = args[i + 1]; break;
                case "--schema": schema = args[i + 1]; break;
            }
        Db.DataDir = Path.GetFullPath(data); Directory.CreateDirectory(Db.DataDir);
        Db.SchemaDir = schema == null ? null : Path.GetFullPath(schema);
        // Binds only the loopback address, so clients on other machines cannot connect, unlike SQL
        // Server, which can accept TCP connections on every interface.
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in on 127.0.0.1:{port}, data in {Db.DataDir}");
        while (true)
        {
            var client = listener.AcceptTcpClient(); client.NoDelay = true;
            new Thread(() =>
            {
                try { using var s = new Session(); s.Serve(client.GetStream()); }
                catch (Exception e) when (e is IOException or ObjectDisposedException) { }
                catch (Exception e) { Console.Error.WriteLine(e); }
                finally { client.Close(); }
            }) { IsBackground = true }.Start();
        }
    }
}

partial class Session
{
    int packetSize = 4096;
    static readonly Dictionary<string, string> Passwords = new(StringComparer.OrdinalIgnoreCase) { ["sa"] = "EasyWork1" };

    public void Serve(Stream net)
    {
        while (Tds.Read(net) is var (type, status, data))
        {
            w = new TdsWriter();
            if ((status & 0x18) != 0 && Conn != null)
            {
                fmtOnly = browse = nocount = false;
                if (trancount > 0 && (status & 0x10) == 0) Rollback();
            }
            bool close = false;
            switch (type)
            {
                case 0x12: Prelogin(); break;
                case 0x10: close = !Login(data); break;
                case 0x01: var r = new TdsReader(data); r.SkipAllHeaders(); Batch(Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos)); break;
                case 0x03: Rpc(new TdsReader(data)); break;
                case 0x0E: Tm(new TdsReader(data)); break;
                case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                default: w.Message(true, 4002, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect."); w.Done(0xFD, 2, 0, 0); break;
            }
            Tds.Write(net, 0x04, w.Ms.ToArray(), packetSize);
            if (close) return;
        }
    }

    void Prelogin()
    {
        byte[][] opts = [[15, 0, 0x07, 0xD0, 0, 0], [2], [0], [0]];
        int off = opts.Length * 5 + 1;
        for (int i = 0; i < opts.Length; i++) { w.U8(i == 3 ? 4 : i); w.U8(off >> 8); w.U8(off); w.U8(0); w.U8(opts[i].Length); off += opts[i].Length; }
        w.U8(0xFF);
        foreach (var o in opts) w.Bytes(o);
    }

    bool Login(byte[] d)
    {
        uint ver = BitConverter.ToUInt32(d, 4);
        int size = BitConverter.ToInt32(d, 8);
        string Str(int at) => Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2) * 2);
        user = Str(40);
        var pw = d.AsSpan(BitConverter.ToUInt16(d, 44), BitConverter.ToUInt16(d, 46) * 2).ToArray();
        for (int i = 0; i < pw.Length; i++) { int b = pw[i] ^ 0xA5; pw[i] = (byte)((b >> 4) | ((b & 0x0F) << 4)); }
        string password = Encoding.Unicode.GetString(pw), db = Str(68);
        // Only sa has a fixed password. Any other non-empty user name logs in with any non-empty
        // password, unlike SQL Server, which rejects unknown logins with error 18456.
        if (user.Length == 0 || (Passwords.TryGetValue(user, out var expected) ? password != expected : password.Length == 0))
        {
            w.Message(true, 18456, 14, $"Login failed for user '{user}'."); w.Done(0xFD, 2, 0, 0);
            return false;
        }
        if (size >= 512 && size <= 32767) packetSize = size;
        // A database name that has no file yet is created at login, unlike SQL Server, which
        // refuses a login to a missing database.
        Open(Db.Get(db.Length == 0 ? "master" : db));
        w.EnvChange(1, Db.Name, "master");
        w.EnvChange(7, TdsWriter.Collation, []);
        w.EnvChange(2, "us_english", "");
        w.EnvChange(4, packetSize.ToString(), packetSize.ToString());
        var prog = "Microsoft SQL Server";
        w.U8(0xAD); w.U16(1 + 4 + 1 + prog.Length * 2 + 4); w.U8(1);
        w.U8((int)(ver >> 24)); w.U8((int)(ver >> 16)); w.U8((int)(ver >> 8)); w.U8((int)ver);
        w.BStr(prog); w.Bytes([15, 0, 0x07, 0xD0]);
        w.Done(0xFD, 0, 0, 0);
        return true;
    }

    /// <summary>Transaction manager requests of SqlTransaction: begin (5), commit (7), rollback (8), save (9).</summary>
    void Tm(TdsReader r)
    {
        r.SkipAllHeaders();
        int req = r.U16();
        int status = Guard(() =>
        {
            if (req == 5) { r.U8(); Begin(); return; }
            if (req is 7 or 8)
            {
                r.BStr(); bool again = !r.End && r.U8() == 1;
                if (req == 7) Commit(); else Rollback();
                if (again) Begin();
                return;
            }
            // A save request (9) is accepted but keeps no savepoint, so a later rollback undoes
            // the whole transaction, unlike SQL Server.
            if (req != 9) throw new SqlError(8509, "Distributed transactions are not supported by this server.");
        });
        w.Done(0xFD, status, 0, 0);
    }

    /// <summary>RPC requests: sp_executesql (id 10) with typed parameters, or a stored procedure by name.</summary>
    void Rpc(TdsReader r)
    {
        r.SkipAllHeaders();
        while (!r.End)
        {
            int len = r.U16(); string proc;
            if (len == 0xFFFF) { int id = r.U16(); proc = id == 10 ? "sp_executesql" : "sp_procid" + id; } else proc = r.Chars(len);
            r.U16();
            var ps = new List<Param>();
            while (!r.End && r.Buf[r.Pos] is not (0x80 or 0xFF or 0xFE)) { var name = r.BStr(); byte st = r.U8(); var t = r.TypeInfo(); ps.Add(new Param(name, st, t, r.Value(t))); }
            bool more = !r.End; if (more) r.U8();
            rpc = true; long ret = 0; Dictionary<string, object> outs = null; bool fmt = fmtOnly, brw = browse, nc = nocount;
            int status = Guard(() =>
            {
                if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) { (ret, outs) = Call(proc, ps); return; }
                sc = new Scope();
                if (ps.Count > 1 && ps[1].Value is string decl)
                    foreach (var dd in Translator.Split(Translator.Lex(decl)))
                        if (dd.Count > 1) sc.Vars[dd[0].Text] = (SqlType.Parse(string.Concat(dd.Skip(1).TakeWhile(z => !z.Is("OUT", "OUTPUT")).Select(z => z.Text))), null);
                foreach (var p in ps.Skip(2)) sc.Vars[p.Name] = (Var(p.Name) ?? p.Type, Coerce(Var(p.Name) ?? p.Type, p.Value));
                foreach (var n in Translator.Parse(ps[0].Value as string ?? "")) { Exec(n); if (sc.Returned) break; }
                ret = sc.Ret == null ? 0 : Tds.ToLong(sc.Ret);
                outs = ps.Skip(2).Where(p => (p.Status & 1) != 0).ToDictionary(p => p.Name, p => sc.Vars[p.Name].v, StringComparer.OrdinalIgnoreCase);
            });
            fmtOnly = fmt; browse = brw; nocount = nc;
            w.U8(0x79); w.I32((int)ret);
            if (status == 0 && outs != null)
                for (int i = 0; i < ps.Count; i++)
                {
                    var p = ps[i];
                    if ((p.Status & 1) == 0 || !outs.TryGetValue(p.Name, out var v)) continue;
                    w.U8(0xAC); w.U16(i); w.BStr(p.Name); w.U8(1); w.I32(0); w.U16(0);
                    var t = p.Type.Len == 0 ? SqlType.Int : p.Type;
                    if (t.Tds >= 0xA0 && t.Tds != 0xF1 && !t.Plp && v != null) { var bytes = Tds.Encode(t, v).Length; if (bytes > t.Len) t = SqlType.Parse(t.Name + "(max)"); }
                    w.TypeInfo(t); w.Value(t, v);
                }
            w.Done(0xFE, (more ? 1 : 0) | status, 0xE0, 0);
        }
    }
}
