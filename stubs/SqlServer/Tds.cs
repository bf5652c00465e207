// Stand-in for Microsoft SQL Server: the TDS 7.x wire format (packets, login, tokens, RPC values).
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>A column of a result set as it goes out in COLMETADATA.</summary>
public sealed class Col
{
    public string Name;
    public byte Type;          // TDS type code: 0x26 INTN, 0x68 BITN, 0x6D FLTN, 0x6A DECIMALN, 0x6F DATETIMN, 0xE7 NVARCHAR, 0xA5 VARBINARY
    public int Len;            // INTN/FLTN size, or max bytes (0xFFFF = PLP, i.e. (max))
    public byte Prec, Scale;
}

public sealed class TdsConn
{
    readonly NetworkStream _s;
    public int PacketSize = 4096;
    public TdsConn(NetworkStream s) { _s = s; }

    /// <summary>Reads one message (all packets up to EOM); returns its type, or -1 at end of stream.</summary>
    public int ReadMessage(out byte[] data) => ReadMessage(out data, out _);

    /// <summary>As above; status: the first packet's status (0x08/0x10 = reset connection).</summary>
    public int ReadMessage(out byte[] data, out int status)
    {
        status = -1;
        var ms = new MemoryStream();
        int type = -1;
        var hdr = new byte[8];
        while (true)
        {
            if (!ReadExact(hdr, 8)) { data = null; return -1; }
            type = hdr[0];
            if (status < 0) status = hdr[1];
            int len = BinaryPrimitives.ReadUInt16BigEndian(hdr.AsSpan(2));
            var body = new byte[len - 8];
            if (!ReadExact(body, body.Length)) { data = null; return -1; }
            ms.Write(body);
            if ((hdr[1] & 1) != 0) break;
        }
        data = ms.ToArray();
        return type;
    }

    bool ReadExact(byte[] b, int n)
    {
        int o = 0;
        while (o < n) { int r = _s.Read(b, o, n - o); if (r <= 0) return false; o += r; }
        return true;
    }

    public void Send(byte type, byte[] payload)
    {
        // Bytes 4 and 5 of each packet header stay zero here, whereas SQL Server puts the
        // session's SPID there in every packet it sends.
        int max = PacketSize - 8, off = 0; byte id = 1;
        do
        {
            int n = Math.Min(max, payload.Length - off);
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(off + n >= payload.Length ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(p.AsSpan(2), (ushort)(n + 8));
            p[6] = id++;
            Buffer.BlockCopy(payload, off, p, 8, n);
            _s.Write(p, 0, p.Length);
            off += n;
        } while (off < payload.Length);
        _s.Flush();
    }

    /// <summary>
    /// This stub always answers that encryption is not supported, so no TLS handshake follows; SQL
    /// Server offers encryption at least for the login exchange.
    /// </summary>
    public static byte[] PreLoginReply()
    {
        // VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS, terminator
        var opts = new (byte tok, byte[] val)[] {
            (0, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }),
            (3, new byte[0]), (4, new byte[] { 0 }) };
        var ms = new MemoryStream();
        int off = opts.Length * 5 + 1;
        foreach (var o in opts)
        {
            ms.WriteByte(o.tok); ms.WriteByte((byte)(off >> 8)); ms.WriteByte((byte)off);
            ms.WriteByte((byte)(o.val.Length >> 8)); ms.WriteByte((byte)o.val.Length); off += o.val.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var o in opts) ms.Write(o.val);
        return ms.ToArray();
    }

    /// <summary>LOGIN7: user, password, database, requested packet size.</summary>
    public static (string user, string pwd, string db, int packet) ParseLogin(byte[] d)
    {
        int po = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(44)), pn = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(46));
        var pw = new byte[pn * 2];
        for (int i = 0; i < pw.Length; i++) { int b = d[po + i] ^ 0xA5; pw[i] = (byte)((b << 4 | b >> 4) & 0xFF); }
        int packet = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(8));
        string Str(int at)
        {
            int o = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(at)), n = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(at + 2));
            return Encoding.Unicode.GetString(d, o, n * 2);
        }
        return (Str(40), Encoding.Unicode.GetString(pw), Str(68), packet);
    }
}

/// <summary>Builds a token stream (the payload of a tabular-result message).</summary>
public sealed class TokenWriter
{
    public readonly MemoryStream Ms = new();
    /// <summary>
    /// Every NVARCHAR column and return value goes out with this one fixed collation, while SQL
    /// Server sends the collation of the column or value itself.
    /// </summary>
    public static readonly byte[] Collation = { 0x04, 0x04, 0xD0, 0x00, 0x00 }; // Chinese_Taiwan_Stroke_CI_AS (code page 950)
    static readonly DateTime Base1900 = new(1900, 1, 1);

    public void B(byte b) => Ms.WriteByte(b);
    public void U16(int v) { Span<byte> s = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(s, (ushort)v); Ms.Write(s); }
    public void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); Ms.Write(s); }
    public void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); Ms.Write(s); }
    public void BStr(string s) { B((byte)s.Length); Ms.Write(Encoding.Unicode.GetBytes(s)); }
    public void UsStr(string s) { U16(s.Length); Ms.Write(Encoding.Unicode.GetBytes(s)); }

    byte[] Sub(Action<TokenWriter> f) { var t = new TokenWriter(); f(t); return t.Ms.ToArray(); }
    void Sized(byte token, Action<TokenWriter> f) { var b = Sub(f); B(token); U16(b.Length); Ms.Write(b); }

    public void EnvChange(byte type, string nv, string ov) => Sized(0xE3, t => { t.B(type); t.BStr(nv); t.BStr(ov); });
    public void EnvChangeBytes(byte type, byte[] nv, byte[] ov) => Sized(0xE3, t => { t.B(type); t.B((byte)nv.Length); t.Ms.Write(nv); t.B((byte)ov.Length); t.Ms.Write(ov); });

    /// <summary>
    /// The server-name field is a fixed string and the state byte is always 1, whereas SQL Server
    /// reports its own instance name and the message's actual state.
    /// </summary>
    public void Message(bool error, int number, byte cls, string text, string proc = "", int line = 1) =>
        Sized(error ? (byte)0xAA : (byte)0xAB, t => { t.I32(number); t.B(1); t.B(cls); t.UsStr(text); t.BStr("DORNEVEX"); t.BStr(proc); t.I32(line); });

    /// <summary>
    /// Always acknowledges TDS 7.4 with a fixed server version, whatever TDS version the client
    /// requested in LOGIN7; SQL Server answers with the version it agrees on with the client.
    /// </summary>
    public void LoginAck() => Sized(0xAD, t =>
    {
        t.B(1); t.Ms.Write(new byte[] { 0x74, 0, 0, 4 }); t.BStr("Microsoft SQL Server"); t.Ms.Write(new byte[] { 15, 0, 0x07, 0xD0 });
    });

    /// <summary>DONE (0xFD), DONEPROC (0xFE), DONEINPROC (0xFF). status: 1 more, 2 error, 0x10 count, 0x20 attention.</summary>
    public void Done(byte token, int status, int curCmd, long count) { B(token); U16(status); U16(curCmd); I64(count); }
    public void ReturnStatus(int v) { B(0x79); I32(v); }

    public void ColMetadata(IList<Col> cols)
    {
        B(0x81); U16(cols.Count);
        // Every column goes out with user type 0 and the same flags, which mark it nullable; SQL
        // Server sets these from each column's definition.
        foreach (var c in cols) { I32(0); U16(0x09); TypeInfo(c); BStr(c.Name ?? ""); }
    }

    public void TypeInfo(Col c)
    {
        B(c.Type);
        switch (c.Type)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6F: B((byte)c.Len); break;
            // DECIMALN always declares 17 bytes here, and Value writes 17 bytes too; SQL Server
            // sends 5, 9, 13 or 17 bytes depending on the precision.
            case 0x6A: B(17); B(c.Prec); B(c.Scale); break;
            case 0xE7: U16(c.Len); Ms.Write(Collation); break;
            case 0xA5: U16(c.Len); break;
        }
    }

    public void Row(IList<Col> cols, object[] vals)
    {
        B(0xD1);
        for (int i = 0; i < cols.Count; i++) Value(cols[i], vals[i]);
    }

    public void Value(Col c, object v)
    {
        bool nul = v == null || v is DBNull;
        switch (c.Type)
        {
            case 0x26:
                if (nul) { B(0); break; }
                long l = Convert.ToInt64(v);
                B((byte)c.Len);
                if (c.Len == 1) B((byte)l); else if (c.Len == 2) U16((int)l); else if (c.Len == 4) I32((int)l); else I64(l);
                break;
            case 0x68: if (nul) B(0); else { B(1); B((byte)(Convert.ToBoolean(v) ? 1 : 0)); } break;
            case 0x6D:
                if (nul) { B(0); break; }
                B((byte)c.Len);
                if (c.Len == 4) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteSingleLittleEndian(s, Convert.ToSingle(v)); Ms.Write(s); }
                else { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteDoubleLittleEndian(s, Convert.ToDouble(v)); Ms.Write(s); }
                break;
            case 0x6A:
                if (nul) { B(0); break; }
                B(17);
                decimal dv = Math.Round(Convert.ToDecimal(v), Math.Min((int)c.Scale, 28), MidpointRounding.AwayFromZero);
                int[] bits = decimal.GetBits(dv);
                var bi = ((new BigInteger((uint)bits[2]) << 64) | (new BigInteger((uint)bits[1]) << 32) | (uint)bits[0]) * BigInteger.Pow(10, c.Scale - ((bits[3] >> 16) & 0xFF));
                if (bits[3] < 0) bi = -bi;
                B((byte)(bi.Sign < 0 ? 0 : 1));
                var mag = BigInteger.Abs(bi).ToByteArray(true, false);
                var m16 = new byte[16]; Array.Copy(mag, m16, Math.Min(16, mag.Length)); Ms.Write(m16);
                break;
            case 0x6F:
                if (nul) { B(0); break; }
                var dt = v is DateTime d ? d : Convert.ToDateTime(v);
                B(8); I32((dt.Date - Base1900).Days);
                I32((int)Math.Round((dt - dt.Date).Ticks / (TimeSpan.TicksPerSecond / 300.0)));
                break;
            case 0xE7: case 0xA5:
                byte[] bytes = nul ? null : c.Type == 0xE7 ? Encoding.Unicode.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)) : (byte[])v;
                if (c.Len == 0xFFFF)
                {
                    if (bytes == null) { I64(-1); break; }
                    I64(bytes.Length);
                    if (bytes.Length > 0) { I32(bytes.Length); Ms.Write(bytes); }
                    I32(0);
                }
                else if (bytes == null) U16(0xFFFF);
                else { U16(bytes.Length); Ms.Write(bytes); }
                break;
        }
    }

    public void ReturnValue(int ordinal, string name, Col c, object v)
    {
        B(0xAC); U16(ordinal); BStr(name); B(1); I32(0); U16(0x09); TypeInfo(c); Value(c, v);
    }

    public byte[] ToArray() => Ms.ToArray();
}

/// <summary>An RPC parameter as the client sent it.</summary>
public sealed class RpcParam
{
    public string Name; public bool Output; public object Value; public byte Type; public int MaxLen; public byte Prec, Scale;
}

/// <summary>Reads an RPC request (procedure name or id, parameters) and values of TDS types.</summary>
public sealed class RpcReader
{
    readonly byte[] _d; int _p;
    static Encoding _ansi;
    public static Encoding Ansi => _ansi ??= MakeAnsi();
    static Encoding MakeAnsi() { Encoding.RegisterProvider(CodePagesEncodingProvider.Instance); return Encoding.GetEncoding(950); }

    public RpcReader(byte[] d) { _d = d; _p = SkipHeaders(d); }
    public static int SkipHeaders(byte[] d) => d.Length >= 4 && BinaryPrimitives.ReadInt32LittleEndian(d) <= d.Length && BinaryPrimitives.ReadInt32LittleEndian(d) >= 4 ? BinaryPrimitives.ReadInt32LittleEndian(d) : 0;
    public bool More => _p < _d.Length;

    byte B() => _d[_p++];
    int U16() { int v = BinaryPrimitives.ReadUInt16LittleEndian(_d.AsSpan(_p)); _p += 2; return v; }
    int I32() { int v = BinaryPrimitives.ReadInt32LittleEndian(_d.AsSpan(_p)); _p += 4; return v; }
    long I64() { long v = BinaryPrimitives.ReadInt64LittleEndian(_d.AsSpan(_p)); _p += 8; return v; }
    byte[] Bytes(int n) { var b = _d.AsSpan(_p, n).ToArray(); _p += n; return b; }
    string UStr(int chars) { var s = Encoding.Unicode.GetString(_d, _p, chars * 2); _p += chars * 2; return s; }

    // Callers bound ranges with "ID & Chr(255)". Through a varchar parameter (code page 950) that
    // byte arrives as U+F8F8, which sorts above every ID character; nvarchar parameters get the same.
    /// <summary>Reads the procedure name (or well-known id as "#n") and flags.</summary>
    public string ReadProcName()
    {
        int n = U16();
        string name = n == 0xFFFF ? "#" + U16() : UStr(n);
        U16();
        return name;
    }

    public RpcParam ReadParam()
    {
        if (_d[_p] == 0x80 || _d[_p] == 0xFF) return null; // batch separator
        var p = new RpcParam { Name = UStr(B()) };
        p.Output = (B() & 1) != 0;
        p.Type = B();
        switch (p.Type)
        {
            case 0x30: p.Value = B(); break;
            case 0x34: p.Value = (short)U16(); break;
            case 0x38: p.Value = I32(); break;
            case 0x7F: p.Value = I64(); break;
            case 0x32: p.Value = B() != 0; break;
            case 0x3B: p.Value = (double)BitConverter.ToSingle(Bytes(4)); break;
            case 0x3E: p.Value = BitConverter.ToDouble(Bytes(8)); break;
            case 0x3D: p.Value = DateTimeValue(8); break;
            case 0x3A: p.Value = DateTimeValue(4); break;
            case 0x3C: p.Value = MoneyValue(8); break;
            case 0x7A: p.Value = MoneyValue(4); break;
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                {
                    p.MaxLen = B(); int n = B();
                    if (n == 0) break;
                    p.Value = p.Type switch
                    {
                        0x26 => n == 1 ? B() : n == 2 ? (short)U16() : n == 4 ? I32() : I64(),
                        0x68 => B() != 0,
                        0x6D => n == 4 ? (double)BitConverter.ToSingle(Bytes(4)) : BitConverter.ToDouble(Bytes(8)),
                        0x6E => MoneyValue(n),
                        0x6F => DateTimeValue(n),
                        _ => new Guid(Bytes(16)).ToString(),
                    };
                    break;
                }
            case 0x6A: case 0x6C:
                {
                    p.MaxLen = B(); p.Prec = B(); p.Scale = B(); int n = B();
                    if (n == 0) break;
                    bool pos = B() == 1;
                    var mag = new BigInteger(Bytes(n - 1), true, false);
                    decimal v = (decimal)mag; for (int i = 0; i < p.Scale; i++) v /= 10;
                    p.Value = pos ? v : -v;
                    break;
                }
            case 0x28: { int n = B(); if (n > 0) p.Value = new DateTime(1, 1, 1).AddDays(Int24()); break; }
            case 0x29: case 0x2A: case 0x2B:
                {
                    p.Scale = B(); int n = B();
                    if (n == 0) break;
                    int tl = p.Scale <= 2 ? 3 : p.Scale <= 4 ? 4 : 5;
                    var tb = new byte[8]; Array.Copy(_d, _p, tb, 0, tl); _p += tl;
                    long t = BitConverter.ToInt64(tb); for (int i = p.Scale; i < 7; i++) t *= 10;
                    if (p.Type == 0x29) { p.Value = new DateTime(1900, 1, 1).AddTicks(t); break; }
                    var dt = new DateTime(1, 1, 1).AddDays(Int24()).AddTicks(t);
                    if (p.Type == 0x2B) { int off = (short)U16(); dt = dt.AddMinutes(off); }
                    p.Value = dt;
                    break;
                }
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
                {
                    p.MaxLen = U16();
                    bool text = p.Type != 0xA5 && p.Type != 0xAD;
                    if (text) _p += 5;
                    byte[] b;
                    if (p.MaxLen == 0xFFFF) b = Plp();
                    else { int n = U16(); b = n == 0xFFFF ? null : Bytes(n); }
                    p.Value = b == null ? null : !text ? b : (p.Type == 0xE7 || p.Type == 0xEF) ? Encoding.Unicode.GetString(b).Replace('\u00FF', '\uF8F8') : Ansi.GetString(b);
                    break;
                }
            case 0x23: case 0x63: case 0x22:
                {
                    p.MaxLen = I32();
                    if (p.Type != 0x22) _p += 5;
                    int n = I32();
                    byte[] b = n < 0 ? null : Bytes(n);
                    p.Value = b == null ? null : p.Type == 0x22 ? b : p.Type == 0x63 ? Encoding.Unicode.GetString(b) : Ansi.GetString(b);
                    break;
                }
            // Parameters of types not listed above, such as xml, sql_variant, user-defined types
            // and table-valued parameters, throw here, while SQL Server accepts them.
            default: throw new NotSupportedException("TDS type 0x" + p.Type.ToString("X2"));
        }
        return p;
    }

    int Int24() { int v = _d[_p] | _d[_p + 1] << 8 | _d[_p + 2] << 16; _p += 3; return v; }

    byte[] Plp()
    {
        long total = I64();
        if (total == -1) return null;
        var ms = new MemoryStream();
        while (true) { int n = I32(); if (n == 0) break; ms.Write(_d, _p, n); _p += n; }
        return ms.ToArray();
    }

    decimal MoneyValue(int n)
    {
        long v = n == 4 ? I32() : ((long)I32() << 32) | (uint)I32();
        return v / 10000m;
    }

    DateTime DateTimeValue(int n)
    {
        if (n == 4) { int days = U16(), mins = U16(); return new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins); }
        int d = I32(); uint t = (uint)I32();
        return new DateTime(1900, 1, 1).AddDays(d).AddTicks((long)Math.Round(t * (TimeSpan.TicksPerSecond / 300.0)));
    }
}
