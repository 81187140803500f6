// Stand-in for Microsoft SQL Server (see Program.cs): TDS 7.4 packet framing, token writers,
// value encoders and the decoders of LOGIN7 and sp_executesql RPC requests, as the SqlClient
// of the programs uses them.
using System.Globalization;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStub;

/// <summary>A SQL Server type as declared in a table or computed for a result column.</summary>
public sealed class SqlType
{
    public string Name;      // int, bigint, smallint, tinyint, bit, decimal, money, float, datetime, datetime2, date, nvarchar, varbinary, uniqueidentifier
    public int Length;       // characters (nvarchar) or bytes (varbinary); -1 = max
    public int Precision = 18, Scale;
    public bool Ansi;        // char/varchar/text: sent as VARCHAR in code page 1252

    public static readonly SqlType Int = new() { Name = "int" };
    public static readonly SqlType BigInt = new() { Name = "bigint" };
    public static readonly SqlType Float = new() { Name = "float" };
    public static readonly SqlType DateTime = new() { Name = "datetime" };
    public static readonly SqlType NVarCharMax = new() { Name = "nvarchar", Length = -1 };
    public static readonly SqlType VarBinaryMax = new() { Name = "varbinary", Length = -1 };
    public static readonly SqlType Identity = new() { Name = "decimal", Precision = 38, Scale = 0 };

    public bool IsText => Name == "nvarchar";
    public bool IsDate => Name is "datetime" or "datetime2" or "date";
    public bool IsNumber => Name is "int" or "bigint" or "smallint" or "tinyint" or "bit" or "decimal" or "money" or "float";

    /// <summary>Parses a declared type such as "nvarchar(50)", "decimal(10, 2)", "varchar(max)", "INTEGER".</summary>
    public static SqlType Parse(string decl)
    {
        if (string.IsNullOrWhiteSpace(decl)) return null;
        string d = decl.Replace(" ", "").Replace("[", "").Replace("]", "").ToLowerInvariant();
        string name = d, args = "";
        int p = d.IndexOf('(');
        if (p >= 0) { name = d.Substring(0, p); args = d.Substring(p + 1).TrimEnd(')'); }
        string[] a = args.Length > 0 ? args.Split(',') : Array.Empty<string>();
        int Arg(int i, int def) => a.Length > i ? (a[i] == "max" ? -1 : int.TryParse(a[i], out var v) ? v : def) : def;
        // Some declared types are stored as other types here: time becomes nvarchar(16),
        // uniqueidentifier becomes nvarchar(36), datetimeoffset becomes datetime2 without its
        // offset, real becomes the 8-byte float, and smalldatetime and smallmoney become datetime
        // and money. SQL Server keeps each of these as its own type. A name not listed gives null
        // here, while SQL Server rejects an unknown type.
        switch (name)
        {
            case "int": case "integer": return Int;
            case "bigint": return BigInt;
            case "smallint": return new SqlType { Name = "smallint" };
            case "tinyint": return new SqlType { Name = "tinyint" };
            case "bit": case "boolean": return new SqlType { Name = "bit" };
            case "decimal": case "numeric": return new SqlType { Name = "decimal", Precision = Arg(0, 18), Scale = Arg(1, 0) };
            case "money": case "smallmoney": return new SqlType { Name = "money", Precision = 19, Scale = 4 };
            case "float": case "real": case "double": return Float;
            case "datetime": case "smalldatetime": return DateTime;
            case "datetime2": case "datetimeoffset": return new SqlType { Name = "datetime2", Scale = Arg(0, 7) };
            case "date": return new SqlType { Name = "date" };
            case "char": case "varchar": case "nchar": case "nvarchar": case "sysname": case "time":
                return new SqlType { Name = "nvarchar", Length = Arg(0, name == "sysname" ? 128 : name == "time" ? 16 : 1), Ansi = name is "char" or "varchar" };
            case "text": return new SqlType { Name = "nvarchar", Length = -1, Ansi = true };
            case "ntext": case "xml": case "clob": return NVarCharMax;
            case "binary": case "varbinary": return new SqlType { Name = "varbinary", Length = Arg(0, 1) };
            case "image": case "blob": case "timestamp": case "rowversion": return VarBinaryMax;
            case "uniqueidentifier": return new SqlType { Name = "nvarchar", Length = 36 };
            case "real_": return Float;
        }
        return null;
    }

    public static SqlType Text(int len) => new() { Name = "nvarchar", Length = len };
}

/// <summary>Builds the token stream of one response; Flush splits it into packets.</summary>
public sealed class TdsWriter
{
    readonly MemoryStream buf = new();
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public long Length => buf.Length;
    public void Byte(int b) => buf.WriteByte((byte)b);
    public void Bytes(byte[] b) => buf.Write(b, 0, b.Length);
    public void UShort(int v) { Byte(v & 0xFF); Byte((v >> 8) & 0xFF); }
    public void Int(int v) => Bytes(BitConverter.GetBytes(v));
    public void Long(long v) => Bytes(BitConverter.GetBytes(v));
    public void BVarChar(string s) { s ??= ""; Byte(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void USVarChar(string s) { s ??= ""; UShort(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    void WithLength(Action<TdsWriter> body)
    {
        var inner = new TdsWriter(); body(inner);
        UShort((int)inner.buf.Length); inner.buf.WriteTo(buf);
    }

    public void EnvChange(int type, string newValue, string oldValue) =>
        Token(0xE3, w => { w.Byte(type); w.BVarChar(newValue); w.BVarChar(oldValue); });

    public void EnvChangeBytes(int type, byte[] newValue, byte[] oldValue) =>
        Token(0xE3, w => { w.Byte(type); w.Byte(newValue.Length); w.Bytes(newValue); w.Byte(oldValue.Length); w.Bytes(oldValue); });

    void Token(int token, Action<TdsWriter> body) { Byte(token); WithLength(body); }

    public void Message(bool error, int number, int cls, string text, int state = 1) =>
        Token(error ? 0xAA : 0xAB, w =>
        {
            w.Int(number); w.Byte(state); w.Byte(cls); w.USVarChar(text);
            // The server name is always the local machine name, the procedure name is empty and
            // the line number is fixed at 1, whereas SQL Server reports the instance name and the
            // line of the batch where the message arose.
            w.BVarChar(Environment.MachineName); w.BVarChar(""); w.Int(1);
        });

    public void LoginAck() =>
        Token(0xAD, w =>
        {
            w.Byte(1); w.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
            w.BVarChar("Microsoft SQL Server"); w.Bytes(new byte[] { 0x0F, 0x00, 0x07, 0xD0 });
        });

    public const int DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttn = 0x20;
    public void Done(int token, int status, int curCmd, long count)
    {
        Byte(token); UShort(status); UShort(curCmd); Long(count);
    }

    public void ReturnStatus(int v) { Byte(0x79); Int(v); }

    public void ColMetadata(IList<string> names, IList<SqlType> types)
    {
        Byte(0x81); UShort(names.Count);
        for (int i = 0; i < names.Count; i++)
        {
            var t = types[i];
            Int(0); UShort(0x0001 | 0x0008);
            switch (t.Name)
            {
                case "int": Byte(0x26); Byte(4); break;
                case "bigint": Byte(0x26); Byte(8); break;
                case "smallint": Byte(0x26); Byte(2); break;
                case "tinyint": Byte(0x26); Byte(1); break;
                case "bit": Byte(0x68); Byte(1); break;
                case "float": Byte(0x6D); Byte(8); break;
                case "money": Byte(0x6E); Byte(8); break;
                case "decimal": Byte(0x6A); Byte(DecimalSize(t.Precision)); Byte(t.Precision); Byte(t.Scale); break;
                case "datetime": Byte(0x6F); Byte(8); break;
                case "datetime2": Byte(0x2A); Byte(7); break;
                case "date": Byte(0x28); break;
                case "varbinary":
                    Byte(0xA5); UShort(t.Length < 0 || t.Length > 8000 ? 0xFFFF : t.Length); break;
                default:
                    if (t.Ansi) { Byte(0xA7); UShort(t.Length < 0 || t.Length > 8000 ? 0xFFFF : t.Length); }
                    else { Byte(0xE7); UShort(t.Length < 0 || t.Length > 4000 ? 0xFFFF : t.Length * 2); }
                    Bytes(Collation); break;
            }
            BVarChar(names[i]);
        }
    }

    static int DecimalSize(int p) => p <= 9 ? 5 : p <= 19 ? 9 : p <= 28 ? 13 : 17;

    /// <summary>Writes one ROW token; values are already converted by Values.ToClr.</summary>
    public void Row(object[] values, IList<SqlType> types)
    {
        Byte(0xD1);
        for (int i = 0; i < values.Length; i++) Value(values[i], types[i]);
    }

    void Value(object v, SqlType t)
    {
        bool isNull = v == null || v is DBNull;
        switch (t.Name)
        {
            case "int": case "bigint": case "smallint": case "tinyint":
                {
                    int size = t.Name == "int" ? 4 : t.Name == "bigint" ? 8 : t.Name == "smallint" ? 2 : 1;
                    if (isNull) { Byte(0); return; }
                    long l = (long)v; Byte(size);
                    for (int k = 0; k < size; k++) Byte((int)(l >> (8 * k)) & 0xFF);
                    return;
                }
            case "bit": if (isNull) Byte(0); else { Byte(1); Byte((bool)v ? 1 : 0); } return;
            case "float": if (isNull) Byte(0); else { Byte(8); Bytes(BitConverter.GetBytes((double)v)); } return;
            case "money":
                if (isNull) { Byte(0); return; }
                {
                    long m = (long)Math.Round((decimal)v * 10000m);
                    Byte(8); Int((int)(m >> 32)); Int((int)(m & 0xFFFFFFFF));
                }
                return;
            case "decimal":
                if (isNull) { Byte(0); return; }
                {
                    decimal d = Math.Round((decimal)v, t.Scale, MidpointRounding.AwayFromZero);
                    var mag = System.Numerics.BigInteger.Abs(new System.Numerics.BigInteger(d * Pow10(t.Scale)));
                    int size = DecimalSize(t.Precision);
                    Byte(size); Byte(d < 0 ? 0 : 1);
                    byte[] b = mag.ToByteArray();
                    for (int k = 0; k < size - 1; k++) Byte(k < b.Length ? b[k] : 0);
                }
                return;
            case "datetime":
                if (isNull) { Byte(0); return; }
                {
                    var dt = (DateTime)v; var baseDate = new DateTime(1900, 1, 1);
                    int days = (int)(dt.Date - baseDate).TotalDays;
                    uint ticks = (uint)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3);
                    if (ticks >= 25920000) { days++; ticks = 0; }
                    Byte(8); Int(days); Int((int)ticks);
                }
                return;
            case "datetime2":
                if (isNull) { Byte(0); return; }
                {
                    var dt = (DateTime)v; long t100 = dt.TimeOfDay.Ticks; int days = (int)(dt.Date.Ticks / TimeSpan.TicksPerDay);
                    Byte(8); for (int k = 0; k < 5; k++) Byte((int)(t100 >> (8 * k)) & 0xFF);
                    for (int k = 0; k < 3; k++) Byte((days >> (8 * k)) & 0xFF);
                }
                return;
            case "date":
                if (isNull) { Byte(0); return; }
                {
                    int days = (int)(((DateTime)v).Date.Ticks / TimeSpan.TicksPerDay);
                    Byte(3); for (int k = 0; k < 3; k++) Byte((days >> (8 * k)) & 0xFF);
                }
                return;
            case "varbinary":
                {
                    byte[] b = isNull ? null : (byte[])v;
                    bool plp = t.Length < 0 || t.Length > 8000;
                    if (plp) Plp(b); else if (b == null) UShort(0xFFFF); else { UShort(b.Length); Bytes(b); }
                }
                return;
            default:
                {
                    byte[] b = isNull ? null : (t.Ansi ? Ansi : Encoding.Unicode).GetBytes((string)v);
                    bool plp = t.Length < 0 || t.Length > (t.Ansi ? 8000 : 4000);
                    if (plp) Plp(b); else if (b == null) UShort(0xFFFF); else { UShort(b.Length); Bytes(b); }
                }
                return;
        }
    }

    static readonly Encoding Ansi = CodePagesEncodingProvider.Instance.GetEncoding(1252);

    static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n; i++) r *= 10; return r; }

    void Plp(byte[] b)
    {
        if (b == null) { Long(-1); return; }
        Long(b.Length);
        if (b.Length > 0) { Int(b.Length); Bytes(b); }
        Int(0);
    }

    /// <summary>Sends the buffer as type-0x04 packets of at most packetSize bytes.</summary>
    public void Flush(NetworkStream s, int packetSize)
    {
        byte[] data = buf.ToArray(); buf.SetLength(0);
        int max = packetSize - 8, off = 0, id = 1;
        do
        {
            int n = Math.Min(max, data.Length - off);
            bool last = off + n >= data.Length;
            var pkt = new byte[n + 8];
            pkt[0] = 0x04; pkt[1] = (byte)(last ? 1 : 0);
            pkt[2] = (byte)((n + 8) >> 8); pkt[3] = (byte)((n + 8) & 0xFF);
            // The SPID bytes of the header stay zero here, while SQL Server puts the session's id
            // there.
            pkt[6] = (byte)(id++ & 0xFF);
            Array.Copy(data, off, pkt, 8, n);
            s.Write(pkt, 0, pkt.Length);
            off += n;
        } while (off < data.Length);
    }
}

/// <summary>Reads a whole client message (all packets up to EOM).</summary>
public static class TdsReader
{
    public static (int type, int status, byte[] body) ReadMessage(NetworkStream s)
    {
        var body = new MemoryStream(); int type = -1, firstStatus = 0;
        byte[] hdr = new byte[8];
        while (true)
        {
            if (!ReadExact(s, hdr, 8)) return (-1, 0, null);
            int len = (hdr[2] << 8) | hdr[3];
            if (type < 0) { type = hdr[0]; firstStatus = hdr[1]; }
            var payload = new byte[len - 8];
            if (!ReadExact(s, payload, payload.Length)) return (-1, 0, null);
            body.Write(payload, 0, payload.Length);
            if ((hdr[1] & 0x01) != 0) break;
        }
        return (type, firstStatus, body.ToArray());
    }

    static bool ReadExact(NetworkStream s, byte[] b, int n)
    {
        int off = 0;
        while (off < n) { int r = s.Read(b, off, n - off); if (r <= 0) return false; off += r; }
        return true;
    }

    public static (string user, string database) ParseLogin7(byte[] b)
    {
        string Field(int at)
        {
            int off = BitConverter.ToUInt16(b, at), len = BitConverter.ToUInt16(b, at + 2);
            return len == 0 ? "" : Encoding.Unicode.GetString(b, off, len * 2);
        }
        // Only the user name and the database are read, and no password is checked, whereas SQL
        // Server authenticates the login before it sends LOGINACK.
        return (Field(40), Field(68));
    }

    /// <summary>A cursor over a request body.</summary>
    public sealed class Cursor
    {
        public byte[] B; public int P;
        public Cursor(byte[] b, int p) { B = b; P = p; }
        public bool More => P < B.Length;
        public int U8() => B[P++];
        public int U16() { int v = BitConverter.ToUInt16(B, P); P += 2; return v; }
        public int I32() { int v = BitConverter.ToInt32(B, P); P += 4; return v; }
        public long I64() { long v = BitConverter.ToInt64(B, P); P += 8; return v; }
        public byte[] Take(int n) { var r = new byte[n]; Array.Copy(B, P, r, 0, n); P += n; return r; }
        public string Chars(int n) { string s = Encoding.Unicode.GetString(B, P, n * 2); P += n * 2; return s; }
    }

    public static int SkipAllHeaders(byte[] b) => b.Length >= 4 ? BitConverter.ToInt32(b, 0) : 0;

    /// <summary>Parses an RPC request: procedure name or id, then the parameters (name, value).</summary>
    public static (string proc, List<(string name, object value)> pars) ParseRpc(byte[] b)
    {
        var c = new Cursor(b, SkipAllHeaders(b));
        int nameLen = c.U16(); string proc;
        if (nameLen == 0xFFFF) { int id = c.U16(); proc = id == 10 ? "sp_executesql" : id == 13 ? "sp_prepexec" : "procid " + id; }
        else proc = c.Chars(nameLen);
        c.U16(); // option flags
        var pars = new List<(string, object)>();
        while (c.More)
        {
            int first = c.B[c.P];
            if (first == 0xFF || first == 0x80) break;   // batch separator: one RPC per request is all that is served
            string name = c.Chars(c.U8());
            // The status byte is dropped, so a parameter marked as output is read like an input
            // one and never returned, unlike SQL Server, which sends its value back after the
            // call.
            c.U8(); // status
            pars.Add((name, ReadTypedValue(c)));
        }
        return (proc, pars);
    }

    static object ReadTypedValue(Cursor c)
    {
        int type = c.U8();
        switch (type)
        {
            // fixed-length types
            case 0x30: return (long)c.U8();
            case 0x34: return (long)(short)c.U16();
            case 0x38: return (long)c.I32();
            case 0x7F: return c.I64();
            case 0x32: return c.U8() != 0;
            case 0x3E: return BitConverter.ToDouble(c.Take(8));
            case 0x3B: return (double)BitConverter.ToSingle(c.Take(4));
            case 0x3D: return DateTimeValue(c, 8);
            case 0x3A: return DateTimeValue(c, 4);
            case 0x3C: return MoneyValue(c, 8);
            case 0x7A: return MoneyValue(c, 4);
            case 0x1F: return null;
            // variable-length with a 1-byte length
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                {
                    c.U8(); int len = c.U8();
                    if (len == 0) return null;
                    switch (type)
                    {
                        case 0x26: return len == 1 ? c.U8() : len == 2 ? (long)(short)c.U16() : len == 4 ? c.I32() : c.I64();
                        case 0x68: return c.U8() != 0;
                        case 0x6D: return len == 4 ? BitConverter.ToSingle(c.Take(4)) : BitConverter.ToDouble(c.Take(8));
                        case 0x6E: return MoneyValue(c, len);
                        case 0x6F: return DateTimeValue(c, len);
                        default: return new Guid(c.Take(16)).ToString().ToUpperInvariant();
                    }
                }
            case 0x6A: case 0x6C: case 0x37: case 0x3F:
                {
                    c.U8(); c.U8(); int scale = c.U8(); int len = c.U8();
                    if (len == 0) return null;
                    int sign = c.U8(); var mag = new System.Numerics.BigInteger(c.Take(len - 1), isUnsigned: true);
                    decimal d = (decimal)mag; for (int i = 0; i < scale; i++) d /= 10;
                    return sign == 0 ? -d : d;
                }
            case 0x28: { int len = c.U8(); if (len == 0) return null; var bb = c.Take(3); int days = bb[0] | bb[1] << 8 | bb[2] << 16; return new DateTime(days * TimeSpan.TicksPerDay); }
            case 0x29: case 0x2A: case 0x2B:
                {
                    int scale = c.U8(); int len = c.U8(); if (len == 0) return null;
                    int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                    long t = 0; var tb = c.Take(tlen); for (int i = tlen - 1; i >= 0; i--) t = (t << 8) | tb[i];
                    for (int i = scale; i < 7; i++) t *= 10;
                    if (type == 0x29) return new DateTime(t).ToString("HH:mm:ss.fffffff");
                    var bb = c.Take(3); int days = bb[0] | bb[1] << 8 | bb[2] << 16;
                    // The two offset bytes of a datetimeoffset are skipped, so the value keeps
                    // only its stored date and time, while SQL Server keeps the offset.
                    if (type == 0x2B) c.Take(2);
                    return new DateTime(days * TimeSpan.TicksPerDay + t);
                }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD:
                {
                    int max = c.U16();
                    bool chars = type != 0xA5 && type != 0xAD, unicode = type == 0xE7 || type == 0xEF;
                    // The five collation bytes are skipped, and ANSI text is then read as Latin-1,
                    // whereas SQL Server decodes it by the collation the client sent.
                    if (chars) c.Take(5);
                    byte[] data;
                    if (max == 0xFFFF) data = ReadPlp(c);
                    else { int len = c.U16(); data = len == 0xFFFF ? null : c.Take(len); }
                    if (data == null) return null;
                    if (!chars) return data;
                    return unicode ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
                }
            case 0x63: case 0x23: case 0x22:
                {
                    c.I32(); if (type != 0x22) c.Take(5);
                    int len = c.I32(); if (len == -1) return null;
                    var data = c.Take(len);
                    return type == 0x22 ? data : type == 0x63 ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
                }
        }
        // Any type not listed above, such as xml or a table-valued parameter, ends in error 8016
        // here, while SQL Server accepts those parameter types.
        throw new StubException(8016, $"SqlServerStub: RPC parameter type 0x{type:X2} is not supported.");
    }

    static byte[] ReadPlp(Cursor c)
    {
        long total = c.I64();
        if (total == -1) return null;
        var ms = new MemoryStream();
        while (true) { int n = c.I32(); if (n == 0) break; ms.Write(c.Take(n)); }
        return ms.ToArray();
    }

    static DateTime DateTimeValue(Cursor c, int len)
    {
        if (len == 4) { int d = c.U16(), m = c.U16(); return new DateTime(1900, 1, 1).AddDays(d).AddMinutes(m); }
        int days = c.I32(); uint ticks = (uint)c.I32();
        return new DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3));
    }

    static decimal MoneyValue(Cursor c, int len)
    {
        long v = len == 4 ? c.I32() : ((long)c.I32() << 32) | (uint)c.I32();
        return v / 10000m;
    }
}

/// <summary>An error that goes back to the client as an ERROR token with a SQL Server number.</summary>
public sealed class StubException : Exception
{
    public int Number, Class;
    public StubException(int number, string message, int cls = 16) : base(message) { Number = number; Class = cls; }
}
