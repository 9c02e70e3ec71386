// Stands in for SQL Server: TDS packets, tokens and the SQL Server data types on the wire.
using System.Globalization;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServer;

/// <summary>A SQL Server column or parameter type as declared ("nvarchar(50)", "decimal(18,2)").</summary>
class SqlType
{
    public string Name; public byte Tds, FixedTds; public int Len; public byte Prec, Scale;
    /// <summary>The fixed-length form SQL Server sends for NOT NULL columns of these types (clients read it without a length byte).</summary>
    public SqlType NotNull()
    {
        byte f = (Tds, Len) switch
        {
            (0x26, 1) => 0x30, (0x26, 2) => 0x34, (0x26, 4) => 0x38, (0x26, 8) => 0x7F, (0x68, _) => 0x32, (0x6D, 4) => 0x3B, (0x6D, _) => 0x3E,
            (0x6E, 4) => 0x7A, (0x6E, _) => 0x3C, (0x6F, 4) => 0x3A, (0x6F, _) => 0x3D, _ => 0,
        };
        if (f == 0) return this;
        var t = (SqlType)MemberwiseClone(); t.FixedTds = f; return t;
    }
    static readonly Dictionary<string, (byte tds, int len)> Map = new()
    {
        ["int"] = (0x26, 4), ["integer"] = (0x26, 4), ["bigint"] = (0x26, 8), ["smallint"] = (0x26, 2), ["tinyint"] = (0x26, 1),
        ["bit"] = (0x68, 1), ["decimal"] = (0x6A, 17), ["numeric"] = (0x6C, 17), ["money"] = (0x6E, 8), ["smallmoney"] = (0x6E, 4),
        ["float"] = (0x6D, 8), ["real"] = (0x6D, 4), ["datetime"] = (0x6F, 8), ["smalldatetime"] = (0x6F, 4), ["date"] = (0x28, 3),
        ["datetime2"] = (0x2A, 8), ["time"] = (0x29, 5), ["datetimeoffset"] = (0x2B, 10), ["uniqueidentifier"] = (0x24, 16),
        ["varchar"] = (0xA7, 30), ["char"] = (0xAF, 1), ["nvarchar"] = (0xE7, 30), ["nchar"] = (0xEF, 1), ["sysname"] = (0xE7, 128),
        ["text"] = (0xA7, -1), ["ntext"] = (0xE7, -1), ["varbinary"] = (0xA5, 30), ["binary"] = (0xAD, 1), ["image"] = (0xA5, -1),
        ["timestamp"] = (0xAD, 8), ["rowversion"] = (0xAD, 8), ["xml"] = (0xF1, -1),
    };
    public static readonly SqlType Int = Parse("int"), BigInt = Parse("bigint"), Float = Parse("float"), NVarChar = Parse("nvarchar(4000)"),
        NVarMax = Parse("nvarchar(max)"), VarBinMax = Parse("varbinary(max)"), DateTime = Parse("datetime"), Guid = Parse("uniqueidentifier"),
        Numeric = Parse("numeric(38,0)"), Bit = Parse("bit");

    public static bool Known(string decl) => decl != null && Map.ContainsKey(Split(decl).name);
    static (string name, string[] args) Split(string decl)
    {
        var s = decl.ToLowerInvariant().Replace("[", "").Replace("]", "").Replace(" ", "");
        int p = s.IndexOf('(');
        return p < 0 ? (s, new string[0]) : (s[..p], s[(p + 1)..].TrimEnd(')').Split(','));
    }
    /// <summary>Unknown names fall back to nvarchar(4000).</summary>
    public static SqlType Parse(string decl)
    {
        var (name, a) = Split(decl ?? "");
        // SQL Server rejects a type name it cannot find with an error, whereas here an
        // unrecognised name never fails and is treated as nvarchar.
        if (!Map.TryGetValue(name, out var m)) return NVarChar ?? new SqlType { Name = "nvarchar", Tds = 0xE7, Len = 8000 };
        var t = new SqlType { Name = name, Tds = m.tds, Len = m.len };
        int n = a.Length > 0 && int.TryParse(a[0], out var x) ? x : -2;
        if (a.Length > 0 && a[0] == "max") t.Len = -1;
        if (name is "decimal" or "numeric") { t.Prec = (byte)(n > 0 ? n : 18); t.Scale = (byte)(a.Length > 1 ? int.Parse(a[1]) : 0); t.Len = t.Prec <= 9 ? 5 : t.Prec <= 19 ? 9 : t.Prec <= 28 ? 13 : 17; }
        else if (name is "float" && n > 0 && n <= 24) t.Len = 4;
        else if (name is "datetime2" or "time" or "datetimeoffset") t.Scale = (byte)(n >= 0 ? n : 7);
        else if (n > 0 && t.Len != -1 && m.len != 16 && t.Tds >= 0xA0) t.Len = n;
        if (t.Len == -1) t.Len = 0xFFFF; else if (t.Tds is 0xE7 or 0xEF && name != "sysname") t.Len *= 2; else if (name == "sysname") t.Len = 256;
        if (t.Tds is 0xA7 or 0xAF or 0xA5 or 0xAD && t.Len > 8000) t.Len = 0xFFFF;
        if (t.Tds is 0xE7 or 0xEF && t.Len > 8000 && t.Len != 0xFFFF) t.Len = 0xFFFF;
        if (t.Tds == 0xF1) t.Len = 0xFFFF;
        if (t.Tds == 0x2A) t.Len = TimeLen(t.Scale) + 3; else if (t.Tds == 0x29) t.Len = TimeLen(t.Scale); else if (t.Tds == 0x2B) t.Len = TimeLen(t.Scale) + 5;
        return t;
    }
    public static int TimeLen(int scale) => scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
    public bool Plp => Len == 0xFFFF && Tds is 0xA7 or 0xE7 or 0xA5 or 0xF1;
    public bool IsString => Tds is 0xA7 or 0xAF or 0xE7 or 0xEF or 0xF1;
    public bool Unicode => Tds is 0xE7 or 0xEF or 0xF1;
    public override string ToString() => Tds >= 0xA0 && Tds != 0xF1 ? $"{Name}({(Len == 0xFFFF ? "max" : (Unicode ? Len / 2 : Len).ToString())})"
        : Name is "decimal" or "numeric" ? $"{Name}({Prec},{Scale})" : Name;
}

/// <summary>Reads a TDS message body.</summary>
class TdsReader(byte[] b, int p = 0)
{
    public byte[] Buf = b; public int Pos = p;
    public bool End => Pos >= Buf.Length;
    public byte U8() => Buf[Pos++];
    public int U16() { Pos += 2; return BitConverter.ToUInt16(Buf, Pos - 2); }
    public int I32() { Pos += 4; return BitConverter.ToInt32(Buf, Pos - 4); }
    public long I64() { Pos += 8; return BitConverter.ToInt64(Buf, Pos - 8); }
    public byte[] Bytes(int n) { var r = Buf.AsSpan(Pos, n).ToArray(); Pos += n; return r; }
    public string Chars(int n) { var s = Encoding.Unicode.GetString(Buf, Pos, n * 2); Pos += n * 2; return s; }
    public string BStr() => Chars(U8());
    public string UsStr() => Chars(U16());
    public void SkipAllHeaders() { int n = BitConverter.ToInt32(Buf, Pos); Pos += n; }

    /// <summary>TYPE_INFO of an RPC parameter.</summary>
    public SqlType TypeInfo()
    {
        byte tds = U8();
        var t = new SqlType { Tds = tds };
        switch (tds)
        {
            case 0x30: t.Name = "tinyint"; t.Tds = 0x26; t.Len = 1; break;
            case 0x34: t.Name = "smallint"; t.Tds = 0x26; t.Len = 2; break;
            case 0x38: t.Name = "int"; t.Tds = 0x26; t.Len = 4; break;
            case 0x7F: t.Name = "bigint"; t.Tds = 0x26; t.Len = 8; break;
            case 0x32: t.Name = "bit"; t.Tds = 0x68; t.Len = 1; break;
            case 0x3B: t.Name = "real"; t.Tds = 0x6D; t.Len = 4; break;
            case 0x3E: t.Name = "float"; t.Tds = 0x6D; t.Len = 8; break;
            case 0x3C: t.Name = "money"; t.Tds = 0x6E; t.Len = 8; break;
            case 0x7A: t.Name = "smallmoney"; t.Tds = 0x6E; t.Len = 4; break;
            case 0x3D: t.Name = "datetime"; t.Tds = 0x6F; t.Len = 8; break;
            case 0x3A: t.Name = "smalldatetime"; t.Tds = 0x6F; t.Len = 4; break;
            case 0x1F: t.Name = "int"; t.Tds = 0x26; t.Len = 0; break;
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                t.Len = U8();
                t.Name = tds switch
                {
                    0x26 => t.Len switch { 1 => "tinyint", 2 => "smallint", 8 => "bigint", _ => "int" },
                    0x68 => "bit", 0x6D => t.Len == 4 ? "real" : "float", 0x6E => t.Len == 4 ? "smallmoney" : "money",
                    0x6F => t.Len == 4 ? "smalldatetime" : "datetime", _ => "uniqueidentifier"
                };
                break;
            case 0x6A: case 0x6C: t.Len = U8(); t.Prec = U8(); t.Scale = U8(); t.Name = tds == 0x6A ? "decimal" : "numeric"; break;
            case 0x28: t.Name = "date"; t.Len = 3; break;
            case 0x29: case 0x2A: case 0x2B:
                t.Scale = U8(); t.Name = tds == 0x29 ? "time" : tds == 0x2A ? "datetime2" : "datetimeoffset";
                t.Len = SqlType.TimeLen(t.Scale) + (tds == 0x29 ? 0 : tds == 0x2A ? 3 : 5); break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: t.Len = U16(); Pos += 5; t.Name = tds switch { 0xA7 => "varchar", 0xAF => "char", 0xE7 => "nvarchar", _ => "nchar" }; break;
            case 0xA5: case 0xAD: t.Len = U16(); t.Name = tds == 0xA5 ? "varbinary" : "binary"; break;
            case 0x23: case 0x63: I32(); Pos += 5; t.Tds = (byte)(tds == 0x23 ? 0xA7 : 0xE7); t.Len = -2; t.Name = tds == 0x23 ? "text" : "ntext"; break;
            case 0x22: I32(); t.Tds = 0xA5; t.Len = -2; t.Name = "image"; break;
            case 0xF1: if (U8() == 1) { BStr(); BStr(); UsStr(); } t.Len = 0xFFFF; t.Name = "xml"; break;
            // Any type not handled above, such as sql_variant, user-defined or table-valued
            // parameters, ends in this error, while SQL Server accepts those parameter types.
            default: throw new SqlError(8000, $"The parameter type 0x{tds:X2} is not supported by this server.");
        }
        return t;
    }

    /// <summary>A value of the given type; returns CLR values (long, decimal, double, DateTime, Guid, string, byte[]) or null.</summary>
    public object Value(SqlType t)
    {
        byte[] data;
        if (t.Len == -2) { int n = I32(); if (n < 0) return null; data = Bytes(n); t.Len = 0xFFFF; }
        else if (t.Plp)
        {
            long total = I64(); if (total == -1) return null;
            var ms = new MemoryStream();
            for (int n; (n = I32()) != 0;) ms.Write(Bytes(n));
            data = ms.ToArray();
        }
        else if (t.Tds >= 0xA0 && t.Tds != 0xF1) { int n = U16(); if (n == 0xFFFF) return null; data = Bytes(n); }
        else if (t.Tds == 0x26 && t.Len == 0) return null;
        else { int n = U8(); if (n == 0) return null; data = Bytes(n); }
        return Tds.Decode(t, data);
    }
}

/// <summary>Builds the token stream of one reply.</summary>
class TdsWriter
{
    public MemoryStream Ms = new();
    public void U8(int v) => Ms.WriteByte((byte)v);
    public void U16(int v) { U8(v); U8(v >> 8); }
    public void I32(int v) { U16(v); U16(v >> 16); }
    public void I64(long v) { I32((int)v); I32((int)(v >> 32)); }
    public void Bytes(byte[] b) => Ms.Write(b);
    public void BStr(string s) { U8(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsStr(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    /// <summary>
    /// Every character column and parameter is described with this one collation, unlike SQL
    /// Server, which sends each column's own collation.
    /// </summary>
    public static readonly byte[] Collation = [0x09, 0x04, 0xD0, 0x00, 0x34];

    public void EnvChange(int type, byte[] nv, byte[] ov)
    {
        U8(0xE3); U16(3 + nv.Length + ov.Length); U8(type); U8(nv.Length); Bytes(nv); U8(ov.Length); Bytes(ov);
    }
    public void EnvChange(int type, string nv, string ov)
    {
        U8(0xE3); U16(3 + 2 * (nv.Length + ov.Length)); U8(type); BStr(nv); BStr(ov);
    }
    public void Done(int token, int status, int curCmd, long count) { U8(token); U16(status); U16(curCmd); I64(count); }
    public void Message(bool error, int number, int cls, string msg, string proc = "", int line = 1)
    {
        U8(error ? 0xAA : 0xAB);
        U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + 18 + 1 + proc.Length * 2 + 4);
        // The state byte is always 1 and the server name is a fixed string here, while SQL Server
        // sends the error's own state and its instance name.
        I32(number); U8(1); U8(cls); UsStr(msg); BStr("SQLSTANDIN"); BStr(proc); I32(line);
    }

    public void TypeInfo(SqlType t)
    {
        if (t.FixedTds != 0) { U8(t.FixedTds); return; }
        U8(t.Tds);
        switch (t.Tds)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24: U8(t.Len); break;
            case 0x6A: case 0x6C: U8(t.Len); U8(t.Prec); U8(t.Scale); break;
            case 0x29: case 0x2A: case 0x2B: U8(t.Scale); break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: U16(t.Len); Bytes(Collation); break;
            case 0xA5: case 0xAD: U16(t.Len); break;
            case 0xF1: U8(0); break;
        }
    }

    public void Value(SqlType t, object v)
    {
        if (v is DBNull) v = null;
        byte[] d = v == null ? null : Tds.Encode(t, v);
        if (t.FixedTds != 0) Bytes(d ?? new byte[t.Len]);
        else if (t.Plp)
        {
            if (d == null) { I64(-1); return; }
            I64(d.Length); if (d.Length > 0) { I32(d.Length); Bytes(d); }
            I32(0);
        }
        else if (t.Tds >= 0xA0 && t.Tds != 0xF1) { if (d == null) U16(0xFFFF); else { U16(d.Length); Bytes(d); } }
        else if (d == null) U8(0);
        else { U8(d.Length); Bytes(d); }
    }
}

static class Tds
{
    static readonly DateTime Base1900 = new(1900, 1, 1);
    public static readonly Encoding Ansi;
    static Tds() { Encoding.RegisterProvider(CodePagesEncodingProvider.Instance); Ansi = Encoding.GetEncoding(1252); }
    public static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public static string Fmt(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
    static readonly string[] DateFormats = ["yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd", "M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "yyyy-MM-dd HH:mm", "d-M-yyyy", "yyyyMMdd HH:mm:ss", "HH:mm:ss.FFFFFFF"];
    public static bool TryDate(string s, out DateTime d) => DateTime.TryParseExact(s.Trim(), DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces | DateTimeStyles.NoCurrentDateDefault, out d);

    /// <summary>Values as SQLite stores them: dates as sortable text, GUIDs as upper-case text, decimals as REAL.</summary>
    public static object ToSqlite(object v) => v switch
    {
        null or DBNull => DBNull.Value,
        bool b => b ? 1L : 0L,
        byte or sbyte or short or ushort or int or uint or long => Convert.ToInt64(v),
        decimal m => (double)m,
        float f => (double)f,
        DateTime d => Fmt(d),
        DateTimeOffset o => Fmt(o.DateTime),
        TimeSpan ts => ts.ToString("hh\\:mm\\:ss\\.fffffff", Inv),
        Guid g => g.ToString("D").ToUpperInvariant(),
        _ => v,
    };

    public static long ToLong(object v) => v switch
    {
        long l => l, double d => (long)d, string s when TryDate(s, out var dt) && s.Contains('-') => (long)Math.Round((dt - Base1900).TotalDays),
        string s => (long)decimal.Parse(s.Trim(), NumberStyles.Float, Inv), byte[] b => b.Length == 0 ? 0 : b[0], _ => Convert.ToInt64(v, Inv)
    };
    public static decimal ToDec(object v) => v switch
    {
        long l => l, double d => (decimal)d, string s => decimal.Parse(s.Trim(), NumberStyles.Float, Inv), _ => Convert.ToDecimal(v, Inv)
    };
    public static DateTime ToDate(object v) => v switch
    {
        DateTime d => d, long l => Base1900.AddDays(l), double x => Base1900.AddDays(x),
        string s => TryDate(s, out var d) ? d : DateTime.Parse(s, Inv), _ => Convert.ToDateTime(v, Inv)
    };
    public static string ToStr(object v) => v switch
    {
        string s => s, double d => d.ToString("R", Inv), byte[] b => Encoding.UTF8.GetString(b), _ => Convert.ToString(v, Inv)
    };

    public static byte[] Encode(SqlType t, object v)
    {
        var w = new TdsWriter();
        switch (t.Tds)
        {
            case 0x26: long l = ToLong(v); if (t.Len == 1) w.U8((int)l); else if (t.Len == 2) w.U16((int)l); else if (t.Len == 4) w.I32((int)l); else w.I64(l); break;
            case 0x68: w.U8(v is string s0 ? (s0.Trim() is "1" or "true" or "True" ? 1 : 0) : ToLong(v) != 0 ? 1 : 0); break;
            case 0x6D: if (t.Len == 4) w.Bytes(BitConverter.GetBytes((float)Convert.ToDouble(v is string s1 ? double.Parse(s1, Inv) : v, Inv))); else w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v is string s2 ? double.Parse(s2, Inv) : v, Inv))); break;
            case 0x6E: long m = (long)Math.Round(ToDec(v) * 10000m); if (t.Len == 4) w.I32((int)m); else { w.I32((int)(m >> 32)); w.I32((int)m); } break;
            case 0x6A: case 0x6C:
                var dec = Math.Round(ToDec(v), t.Scale, MidpointRounding.AwayFromZero);
                var bi = new BigInteger(decimal.Truncate(dec * (decimal)Math.Pow(10, t.Scale)));
                w.U8(bi.Sign >= 0 ? 1 : 0);
                var mag = BigInteger.Abs(bi).ToByteArray(); var buf = new byte[t.Len - 1];
                Array.Copy(mag, buf, Math.Min(mag.Length, buf.Length)); w.Bytes(buf); break;
            case 0x6F:
                var dt = ToDate(v);
                if (t.Len == 4) { w.U16((dt.Date - Base1900).Days); w.U16((int)dt.TimeOfDay.TotalMinutes); }
                else { w.I32((dt.Date - Base1900).Days); w.I32((int)Math.Round(dt.TimeOfDay.Ticks / 10000m * 0.3m)); }
                break;
            case 0x28: Days3(w, ToDate(v)); break;
            case 0x29: case 0x2A: case 0x2B:
                var d2 = v is string ts && t.Tds == 0x29 && TimeSpan.TryParse(ts, Inv, out var span) ? DateTime.MinValue + span : ToDate(v);
                var units = d2.TimeOfDay.Ticks / (long)Math.Pow(10, 7 - t.Scale); int tl = SqlType.TimeLen(t.Scale);
                w.Bytes(BitConverter.GetBytes(units)[..tl]);
                if (t.Tds != 0x29) Days3(w, d2);
                // The time-zone offset is always written as zero minutes, whereas SQL Server sends
                // the value's own offset.
                if (t.Tds == 0x2B) w.U16(0);
                break;
            case 0x24: w.Bytes((v is byte[] gb && gb.Length == 16 ? new Guid(gb) : v is Guid g ? g : Guid.Parse(ToStr(v))).ToByteArray()); break;
            case 0xA7: case 0xAF: w.Bytes(Ansi.GetBytes(ToStr(v))); break;
            case 0xE7: case 0xEF: case 0xF1: w.Bytes(Encoding.Unicode.GetBytes(ToStr(v))); break;
            case 0xA5: case 0xAD: w.Bytes(v is byte[] bb ? bb : v is string bs ? Encoding.UTF8.GetBytes(bs) : BitConverter.GetBytes(ToLong(v))); break;
        }
        return w.Ms.ToArray();
    }
    static void Days3(TdsWriter w, DateTime d) { int days = (int)(d.Date - DateTime.MinValue).TotalDays; w.U16(days); w.U8(days >> 16); }

    public static object Decode(SqlType t, byte[] d)
    {
        switch (t.Tds)
        {
            case 0x26: return d.Length switch { 1 => (long)d[0], 2 => (long)BitConverter.ToInt16(d), 4 => (long)BitConverter.ToInt32(d), _ => BitConverter.ToInt64(d) };
            case 0x68: return d[0] != 0;
            case 0x6D: return d.Length == 4 ? (double)BitConverter.ToSingle(d) : BitConverter.ToDouble(d);
            case 0x6E: return (d.Length == 4 ? BitConverter.ToInt32(d) : ((long)BitConverter.ToInt32(d) << 32) | BitConverter.ToUInt32(d, 4)) / 10000m;
            case 0x6A: case 0x6C:
                var bi = new BigInteger(d.AsSpan(1), isUnsigned: true);
                var r = (decimal)bi / (decimal)Math.Pow(10, t.Scale); return d[0] == 1 ? r : -r;
            case 0x6F:
                if (d.Length == 4) return Base1900.AddDays(BitConverter.ToUInt16(d)).AddMinutes(BitConverter.ToUInt16(d, 2));
                return Base1900.AddDays(BitConverter.ToInt32(d)).AddTicks((long)Math.Round(BitConverter.ToUInt32(d, 4) / 0.3m) * 10000);
            case 0x28: return DateTime.MinValue.AddDays(d[0] | d[1] << 8 | d[2] << 16);
            case 0x29: case 0x2A: case 0x2B:
                int tl = SqlType.TimeLen(t.Scale); var tb = new byte[8]; Array.Copy(d, tb, tl);
                long ticks = BitConverter.ToInt64(tb) * (long)Math.Pow(10, 7 - t.Scale);
                if (t.Tds == 0x29) return new TimeSpan(ticks);
                var dt = DateTime.MinValue.AddDays(d[tl] | d[tl + 1] << 8 | d[tl + 2] << 16).AddTicks(ticks);
                return t.Tds == 0x2B ? dt.AddMinutes(BitConverter.ToInt16(d, tl + 3)) : dt;
            case 0x24: return new Guid(d);
            case 0xA7: case 0xAF: return Ansi.GetString(d);
            case 0xE7: case 0xEF: case 0xF1: return Encoding.Unicode.GetString(d).TrimStart('\uFEFF');
            default: return d;
        }
    }

    /// <summary>Reads one message (all packets up to end-of-message); null at end of stream.</summary>
    public static (byte type, byte status, byte[] data)? Read(Stream s)
    {
        var ms = new MemoryStream(); byte type = 0, status = 0; var h = new byte[8];
        do
        {
            if (!Fill(s, h)) return null;
            type = h[0]; status |= h[1];
            var body = new byte[(h[2] << 8 | h[3]) - 8];
            if (!Fill(s, body)) return null;
            ms.Write(body);
        } while ((h[1] & 1) == 0);
        return (type, status, ms.ToArray());
    }
    static bool Fill(Stream s, byte[] b)
    {
        for (int n = 0, r; n < b.Length; n += r) if ((r = s.Read(b, n, b.Length - n)) <= 0) return false;
        return true;
    }
    public static void Write(Stream s, byte type, byte[] data, int packetSize)
    {
        int max = packetSize - 8, id = 1;
        for (int off = 0; ; off += max)
        {
            int n = Math.Min(max, data.Length - off); bool last = off + n >= data.Length;
            // The SPID bytes of each packet header are always zero here, while SQL Server puts the
            // session's process id there.
            var h = new byte[] { type, (byte)(last ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0, (byte)id++, 0 };
            s.Write(h); s.Write(data, off, n);
            if (last) break;
        }
        s.Flush();
    }
}

/// <summary>An error reported to the client as an ERROR token.</summary>
class SqlError(int number, string message, int cls = 16) : Exception(message)
{
    public int Number = number, Class = cls;
}
