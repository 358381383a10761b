// Part of the stand-in for SQL Server: the TDS 7.4 wire protocol (PRELOGIN, TLS, LOGIN7, SQLBatch, RPC sp_executesql, TM requests).
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Authentication;
using System.Security.Cryptography.X509Certificates;
using System.Text;

namespace SqlServerStandIn;

public interface IResultSink
{
    void Columns(IList<(string Name, SqlType Type)> cols);
    void Row(object[] values);
    void Done(int curCmd, long count, bool hasCount);
    void Error(SqlError e, int line);
    void Info(string msg);
}

public sealed class Tds : IResultSink
{
    public static string ServerName = "STANDIN";
    readonly TcpClient client; readonly X509Certificate2 cert; readonly Engine engine;
    Stream stream; int packetSize = 4096; Session session;
    MemoryStream tok = new(); BinaryWriter w; bool inRpc; IList<(string Name, SqlType Type)> cols;
    int errorFlag; bool pendingErr;

    public Tds(TcpClient c, X509Certificate2 cert, Engine engine) { client = c; this.cert = cert; this.engine = engine; w = new BinaryWriter(tok, Encoding.Unicode); }

    public static void ReadExactly(Stream s, byte[] b, int n)
    {
        int o = 0;
        while (o < n) { int r = s.Read(b, o, n - o); if (r <= 0) throw new EndOfStreamException(); o += r; }
    }

    (byte type, byte status, byte[] data) ReadMessage()
    {
        var ms = new MemoryStream(); byte type = 0, status0 = 0; bool first = true;
        while (true)
        {
            var h = new byte[8]; ReadExactly(stream, h, 8);
            int len = h[2] << 8 | h[3];
            var b = new byte[len - 8]; ReadExactly(stream, b, b.Length); ms.Write(b);
            if (first) { type = h[0]; status0 = h[1]; first = false; }
            if ((h[1] & 1) != 0) return (type, status0, ms.ToArray());
        }
    }

    void Send(byte type, byte[] data)
    {
        int max = packetSize - 8, o = 0; byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - o); bool last = o + n >= data.Length;
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = id++;
            Buffer.BlockCopy(data, o, p, 8, n); stream.Write(p); o += n;
        } while (o < data.Length);
        stream.Flush();
    }
    void Flush() { Send(4, tok.ToArray()); tok.SetLength(0); }

    public void Run()
    {
        using var _ = client;
        stream = client.GetStream();
        try
        {
            var (t, _, pre) = ReadMessage();
            if (t != 0x12) return;
            byte enc = PreloginOption(pre, 1);
            // Encryption is negotiated only when a certificate is loaded and the client asks for
            // ON or REQ; otherwise NOT_SUP is answered and even the login travels in plain text,
            // whereas SQL Server, which always has a certificate, encrypts at least the login
            // packet.
            bool tls = cert != null && (enc == 1 || enc == 3);
            SendPrelogin(tls ? (byte)1 : (byte)2);
            if (tls)
            {
                var framer = new PreloginTlsStream(stream);
                var ssl = new SslStream(framer, false);
                ssl.AuthenticateAsServer(cert, false, SslProtocols.Tls12 | SslProtocols.Tls13, false);
                framer.Handshaking = false; stream = ssl;
            }
            var (lt, _, login) = ReadMessage();
            if (lt != 0x10) return;
            // Any user name and password in the LOGIN7 data are accepted without a check; SQL
            // Server authenticates them before sending LOGINACK.
            session = engine.NewSession();
            SendLoginAck(login);
            while (true)
            {
                var (type, status, data) = ReadMessage();
                if ((status & 0x18) != 0) session.Reset((status & 0x08) != 0);
                try
                {
                    switch (type)
                    {
                        case 0x01: Batch(data); break;
                        case 0x03: Rpc(data); break;
                        case 0x0E: Tm(data); break;
                        // Requests run to completion before the next message is read, so an
                        // attention is only acknowledged with a DONE carrying the attention bit
                        // and nothing is cancelled, unlike SQL Server, which stops the running
                        // request.
                        case 0x06: WriteDone(0xFD, 0x20, 0, 0); break;
                        default: return;
                    }
                }
                catch (SqlError e) { Error(e, 1); WriteDone(0xFD, 0x02, 0, 0); }
                catch (Exception e) when (e is not (IOException or EndOfStreamException or ObjectDisposedException))
                {
                    Console.Error.WriteLine("request failed: " + e);
                    Error(new SqlError(50000, "Stand-in internal error: " + e.Message), 1); WriteDone(0xFD, 0x02, 0, 0);
                }
                Flush();
            }
        }
        catch (Exception e) when (e is EndOfStreamException or IOException or AuthenticationException or ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine("session error: " + e); }
        finally { session?.Close(); }
    }

    static byte PreloginOption(byte[] d, byte token)
    {
        for (int i = 0; i < d.Length && d[i] != 0xFF; i += 5)
            if (d[i] == token) return d[d[i + 1] << 8 | d[i + 2]];
        return 0;
    }

    void SendPrelogin(byte enc)
    {
        // VERSION, ENCRYPTION, INSTOPT, THREADID, MARS, terminator
        byte[][] vals = { new byte[] { 16, 0, 0x07, 0xD0, 0, 0 }, new[] { enc }, new byte[] { 0 }, Array.Empty<byte>(), new byte[] { 0 } };
        var ms = new MemoryStream(); int off = vals.Length * 5 + 1;
        for (int i = 0; i < vals.Length; i++) { ms.WriteByte((byte)i); ms.WriteByte((byte)(off >> 8)); ms.WriteByte((byte)off); ms.WriteByte(0); ms.WriteByte((byte)vals[i].Length); off += vals[i].Length; }
        ms.WriteByte(0xFF);
        foreach (var v in vals) ms.Write(v);
        Send(4, ms.ToArray());
    }

    void BVarChar(string s) { w.Write((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
    void USVarChar(string s) { w.Write((ushort)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // Latin1_General_CI_AS

    void EnvChange(byte type, Action body)
    {
        var start = tok.Position; w.Write((byte)0xE3); w.Write((ushort)0); w.Write(type); body();
        var end = tok.Position; tok.Position = start + 1; w.Write((ushort)(end - start - 3)); tok.Position = end;
    }

    void SendLoginAck(byte[] login)
    {
        // Without a database name in LOGIN7 a fixed name is reported, where SQL Server would use
        // the login's default database.
        string db = "VELTAFEN21DB";
        int dbOff = BitConverter.ToUInt16(login, 68), dbLen = BitConverter.ToUInt16(login, 70);
        if (dbLen > 0) db = Encoding.Unicode.GetString(login, dbOff, dbLen * 2);
        EnvChange(1, () => { BVarChar(db); BVarChar("master"); });
        Info(5701, $"Changed database context to '{db}'.");
        EnvChange(7, () => { w.Write((byte)5); w.Write(Collation); w.Write((byte)0); });
        EnvChange(2, () => { BVarChar("us_english"); BVarChar(""); });
        // LOGINACK
        var prog = "Microsoft SQL Server";
        w.Write((byte)0xAD); w.Write((ushort)(1 + 4 + 1 + prog.Length * 2 + 4));
        w.Write((byte)1); w.Write(new byte[] { 0x74, 0, 0, 4 }); BVarChar(prog); w.Write(new byte[] { 16, 0, 0x07, 0xD0 });
        int size = Math.Clamp((int)BitConverter.ToUInt32(login, 8), 512, 32767);
        EnvChange(4, () => { BVarChar(size.ToString()); BVarChar("4096"); });
        WriteDone(0xFD, 0, 0, 0);
        Flush(); packetSize = size;
    }

    void WriteDone(byte token, ushort status, ushort cmd, long count) { w.Write(token); w.Write(status); w.Write(cmd); w.Write(count); }

    void Info(int number, string msg) => Message(0xAB, number, 0, msg, 1);
    void Message(byte token, int number, byte cls, string msg, int line)
    {
        var start = tok.Position; w.Write(token); w.Write((ushort)0);
        w.Write(number); w.Write((byte)1); w.Write(cls); USVarChar(msg); BVarChar(ServerName); BVarChar(""); w.Write(line);
        var end = tok.Position; tok.Position = start + 1; w.Write((ushort)(end - start - 3)); tok.Position = end;
    }

    static int SkipAllHeaders(byte[] d) => d.Length >= 4 ? BitConverter.ToInt32(d, 0) : 0;

    void Batch(byte[] d)
    {
        int o = SkipAllHeaders(d);
        var sql = Encoding.Unicode.GetString(d, o, d.Length - o);
        inRpc = false; errorFlag = 0;
        session.ExecuteBatch(sql, null, this);
        WriteDone(0xFD, (ushort)errorFlag, 0, 0);
    }

    void Tm(byte[] d)
    {
        int o = SkipAllHeaders(d);
        ushort req = BitConverter.ToUInt16(d, o);
        byte[] desc;
        // Only begin, commit and rollback are handled, and their isolation level, name and
        // begin-new fields are ignored; SQL Server also serves save points, promotion and DTC
        // requests, which get error 3902 here.
        switch (req)
        {
            case 5: desc = session.Begin(); EnvChange(8, () => { w.Write((byte)8); w.Write(desc); w.Write((byte)0); }); break;
            case 7: desc = session.Commit(); EnvChange(9, () => { w.Write((byte)0); w.Write((byte)8); w.Write(desc); }); break;
            case 8: desc = session.Rollback(); EnvChange(10, () => { w.Write((byte)0); w.Write((byte)8); w.Write(desc); }); break;
            default: throw new SqlError(3902, "The transaction request is not supported.");
        }
        WriteDone(0xFD, 0, 0, 0);
    }

    // ---- RPC ----
    void Rpc(byte[] d)
    {
        int o = SkipAllHeaders(d);
        var r = new BinaryReader(new MemoryStream(d, o, d.Length - o), Encoding.Unicode);
        ushort nl = r.ReadUInt16(); string proc;
        if (nl == 0xFFFF) proc = r.ReadUInt16() == 10 ? "sp_executesql" : "?";
        else proc = Encoding.Unicode.GetString(r.ReadBytes(nl * 2));
        r.ReadUInt16(); // option flags
        var ps = new List<(string Name, SqlType Type, object Value)>();
        while (r.BaseStream.Position < r.BaseStream.Length)
        {
            int n = r.ReadByte(); var name = Encoding.Unicode.GetString(r.ReadBytes(n * 2)); r.ReadByte();
            ps.Add(ReadParam(r, name));
        }
        inRpc = true; errorFlag = 0;
        // Only sp_executesql, by name or by procedure id 10, can be called; output parameters get
        // no RETURNVALUE tokens back, only a return status of 0.
        if (!proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) || ps.Count == 0)
            throw new SqlError(2812, $"Could not find stored procedure '{proc}'.");
        var prm = new Dictionary<string, (SqlType, object)>(StringComparer.OrdinalIgnoreCase);
        Dictionary<string, SqlType> declared = ps.Count > 1 && ps[1].Value is string decl ? Engine.ParseParamDecl(decl) : new();
        for (int i = 2; i < ps.Count; i++)
        {
            var t = declared.TryGetValue(ps[i].Name, out var dt) ? dt : ps[i].Type;
            prm[ps[i].Name] = (t, Conv.Convert(ps[i].Value, ps[i].Type, t, false));
        }
        session.ExecuteBatch((string)ps[0].Value ?? "", prm, this);
        w.Write((byte)0x79); w.Write(0);
        WriteDone(0xFE, (ushort)errorFlag, 0, 0);
    }

    static (string, SqlType, object) ReadParam(BinaryReader r, string name)
    {
        byte t = r.ReadByte();
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                {
                    int max = r.ReadByte(); int len = r.ReadByte(); if (len == 0) return (name, Fixed(t, max), null);
                    var b = r.ReadBytes(len);
                    return t switch
                    {
                        0x26 => (name, Fixed(t, max), len switch { 1 => (long)b[0], 2 => (long)BitConverter.ToInt16(b), 4 => (long)BitConverter.ToInt32(b), _ => BitConverter.ToInt64(b) }),
                        0x68 => (name, SqlType.Bit, (long)(b[0] != 0 ? 1 : 0)),
                        0x6D => (name, SqlType.Float, len == 4 ? BitConverter.ToSingle(b) : BitConverter.ToDouble(b)),
                        0x6E => (name, SqlType.Money, (len == 4 ? BitConverter.ToInt32(b) : ((long)BitConverter.ToInt32(b, 0) << 32 | BitConverter.ToUInt32(b, 4))) / 10000.0),
                        0x6F => (name, SqlType.DateTime, (len == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2))
                            : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b)).AddTicks((long)Math.Round(BitConverter.ToUInt32(b, 4) * 100000.0 / 3))).ToString(Conv.DtFmt)),
                        _ => (name, new SqlType(TK.NVarChar, 36), new Guid(b).ToString())
                    };
                }
            case 0x6A: case 0x6C:
                {
                    r.ReadByte(); byte p = r.ReadByte(), s = r.ReadByte(); int len = r.ReadByte();
                    var ty = new SqlType(TK.Decimal, -1, p, s); if (len == 0) return (name, ty, null);
                    byte sign = r.ReadByte(); var mag = r.ReadBytes(len - 1);
                    var v = new System.Numerics.BigInteger(mag, true, false);
                    decimal m = (decimal)v / (decimal)Math.Pow(10, s); if (sign == 0) m = -m;
                    // Decimal and numeric values are carried as double, so digits beyond its
                    // precision are lost, unlike SQL Server's exact decimal.
                    return (name, ty, (double)m);
                }
            case 0x28: { int len = r.ReadByte(); if (len == 0) return (name, SqlType.Date, null); var b = r.ReadBytes(3); return (name, SqlType.Date, DateTime.MinValue.AddDays(b[0] | b[1] << 8 | b[2] << 16).ToString(Conv.DFmt)); }
            // DATETIMEOFFSET (0x2B) is read as datetime2: its two offset bytes are ignored and the
            // UTC date and time on the wire are returned.
            case 0x29: case 0x2A: case 0x2B:
                {
                    byte scale = r.ReadByte(); int len = r.ReadByte(); var ty = t == 0x29 ? new SqlType(TK.Time, -1, 0, scale) : new SqlType(TK.DateTime2, -1, 0, scale);
                    if (len == 0) return (name, ty, null);
                    var b = r.ReadBytes(len); int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                    long ticks = 0; for (int i = tl - 1; i >= 0; i--) ticks = ticks << 8 | b[i];
                    for (int i = scale; i < 7; i++) ticks *= 10;
                    if (t == 0x29) return (name, ty, new TimeSpan(ticks).ToString(Conv.TFmt));
                    int days = b[tl] | b[tl + 1] << 8 | b[tl + 2] << 16;
                    return (name, ty, DateTime.MinValue.AddDays(days).AddTicks(ticks).ToString(Conv.DtFmt));
                }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD:
                {
                    int max = r.ReadUInt16(); bool bin = t is 0xA5 or 0xAD; if (!bin) r.ReadBytes(5);
                    bool uni = t is 0xE7 or 0xEF;
                    var ty = bin ? new SqlType(TK.Binary, max == 0xFFFF ? -1 : max) : new SqlType(uni ? TK.NVarChar : TK.VarChar, max == 0xFFFF ? -1 : uni ? max / 2 : max);
                    byte[] b;
                    if (max == 0xFFFF)
                    {
                        ulong total = r.ReadUInt64(); if (total == ulong.MaxValue) return (name, ty, null);
                        var ms = new MemoryStream(); uint cl; while ((cl = r.ReadUInt32()) != 0) ms.Write(r.ReadBytes((int)cl)); b = ms.ToArray();
                    }
                    else { int len = r.ReadUInt16(); if (len == 0xFFFF) return (name, ty, null); b = r.ReadBytes(len); }
                    if (bin) return (name, ty, b);
                    // Non-Unicode text is decoded as Latin-1 whatever the collation bytes say, so
                    // bytes 0x80 to 0x9F differ from SQL Server's usual code page 1252.
                    return (name, ty, uni ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b));
                }
            case 0x63: case 0x23:
                {
                    r.ReadInt32(); r.ReadBytes(5); int len = r.ReadInt32();
                    var ty = new SqlType(t == 0x63 ? TK.NVarChar : TK.VarChar, -1);
                    if (len < 0) return (name, ty, null);
                    var b = r.ReadBytes(len);
                    return (name, ty, t == 0x63 ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b));
                }
            case 0x38: return (name, SqlType.Int, (long)r.ReadInt32());
            case 0x7F: return (name, SqlType.BigInt, r.ReadInt64());
            case 0x32: return (name, SqlType.Bit, (long)r.ReadByte());
            default: throw new SqlError(8009, $"The incoming RPC parameter type 0x{t:X2} is not supported.");
        }
    }
    static SqlType Fixed(byte t, int len) => t switch
    {
        0x26 => len switch { 1 => new SqlType(TK.TinyInt), 2 => new SqlType(TK.SmallInt), 4 => SqlType.Int, _ => SqlType.BigInt },
        0x68 => SqlType.Bit, 0x6D => SqlType.Float, 0x6E => SqlType.Money, 0x6F => SqlType.DateTime, _ => new SqlType(TK.NVarChar, 36)
    };

    // ---- result sink ----
    public void Columns(IList<(string Name, SqlType Type)> c)
    {
        cols = c;
        // Every column is described as nullable; real and smallmoney go out as 8-byte float and
        // money, smalldatetime as 8-byte datetime, time and datetime2 with scale 7, binary as
        // varbinary(max) and other types as nvarchar, whatever SQL Server would report.
        w.Write((byte)0x81); w.Write((ushort)c.Count);
        foreach (var (name, t) in c)
        {
            w.Write(0u); w.Write((ushort)0x0009); // nullable | updateable-unknown
            switch (t.Kind)
            {
                case TK.Bit: w.Write((byte)0x68); w.Write((byte)1); break;
                case TK.TinyInt: w.Write((byte)0x26); w.Write((byte)1); break;
                case TK.SmallInt: w.Write((byte)0x26); w.Write((byte)2); break;
                case TK.Int: w.Write((byte)0x26); w.Write((byte)4); break;
                case TK.BigInt: w.Write((byte)0x26); w.Write((byte)8); break;
                case TK.Decimal: w.Write((byte)0x6A); w.Write((byte)17); w.Write(Math.Max(t.Precision, (byte)1)); w.Write(t.Scale); break;
                case TK.Money: case TK.SmallMoney: w.Write((byte)0x6E); w.Write((byte)8); break;
                case TK.Float: case TK.Real: w.Write((byte)0x6D); w.Write((byte)8); break;
                case TK.Date: w.Write((byte)0x28); break;
                case TK.Time: w.Write((byte)0x29); w.Write((byte)7); break;
                case TK.DateTime: case TK.SmallDateTime: w.Write((byte)0x6F); w.Write((byte)8); break;
                case TK.DateTime2: w.Write((byte)0x2A); w.Write((byte)7); break;
                case TK.Binary: w.Write((byte)0xA5); w.Write((ushort)0xFFFF); break;
                default:
                    w.Write((byte)0xE7); w.Write((ushort)(t.IsString && t.Length >= 0 && t.Length <= 4000 ? Math.Max(t.Length, 1) * 2 : 0xFFFF)); w.Write(Collation); break;
            }
            BVarChar(name ?? "");
        }
    }

    public void Row(object[] vals)
    {
        w.Write((byte)0xD1);
        for (int i = 0; i < vals.Length; i++)
        {
            var t = cols[i].Type; var v = vals[i]; bool nul = v is DBNull || v == null;
            switch (t.Kind)
            {
                case TK.Bit: if (nul) w.Write((byte)0); else { w.Write((byte)1); w.Write((byte)((bool)v ? 1 : 0)); } break;
                case TK.TinyInt: if (nul) w.Write((byte)0); else { w.Write((byte)1); w.Write((byte)(long)v); } break;
                case TK.SmallInt: if (nul) w.Write((byte)0); else { w.Write((byte)2); w.Write((short)(long)v); } break;
                case TK.Int: if (nul) w.Write((byte)0); else { w.Write((byte)4); w.Write(unchecked((int)(long)v)); } break;
                case TK.BigInt: if (nul) w.Write((byte)0); else { w.Write((byte)8); w.Write((long)v); } break;
                case TK.Decimal:
                    if (nul) { w.Write((byte)0); break; }
                    {
                        var m = (decimal)v; var u = new System.Numerics.BigInteger(Math.Abs(m) * (decimal)Math.Pow(10, t.Scale));
                        w.Write((byte)17); w.Write((byte)(m < 0 ? 0 : 1)); var b = new byte[16]; u.TryWriteBytes(b, out _, true, false); w.Write(b);
                    }
                    break;
                case TK.Money: case TK.SmallMoney:
                    if (nul) { w.Write((byte)0); break; }
                    { long m = (long)Math.Round((decimal)v * 10000); w.Write((byte)8); w.Write((int)(m >> 32)); w.Write((uint)m); }
                    break;
                case TK.Float: case TK.Real: if (nul) w.Write((byte)0); else { w.Write((byte)8); w.Write((double)v); } break;
                case TK.Date:
                    if (nul) { w.Write((byte)0); break; }
                    { int days = (int)(((DateTime)v).Date - DateTime.MinValue).TotalDays; w.Write((byte)3); w.Write((byte)days); w.Write((byte)(days >> 8)); w.Write((byte)(days >> 16)); }
                    break;
                case TK.Time:
                    if (nul) { w.Write((byte)0); break; }
                    { long ticks = ((TimeSpan)v).Ticks; w.Write((byte)5); for (int k = 0; k < 5; k++) w.Write((byte)(ticks >> (8 * k))); }
                    break;
                case TK.DateTime: case TK.SmallDateTime:
                    if (nul) { w.Write((byte)0); break; }
                    {
                        var dt = (DateTime)v; var basis = new DateTime(1900, 1, 1);
                        w.Write((byte)8); w.Write((int)(dt.Date - basis).TotalDays); w.Write((uint)Math.Round(dt.TimeOfDay.Ticks * 3 / 100000.0));
                    }
                    break;
                case TK.DateTime2:
                    if (nul) { w.Write((byte)0); break; }
                    {
                        var dt = (DateTime)v; long ticks = dt.TimeOfDay.Ticks; int days = (int)(dt.Date - DateTime.MinValue).TotalDays;
                        w.Write((byte)8); for (int k = 0; k < 5; k++) w.Write((byte)(ticks >> (8 * k)));
                        w.Write((byte)days); w.Write((byte)(days >> 8)); w.Write((byte)(days >> 16));
                    }
                    break;
                case TK.Binary:
                    if (nul) { w.Write(ulong.MaxValue); break; }
                    { var b = (byte[])v; w.Write((ulong)b.Length); if (b.Length > 0) { w.Write(b.Length); w.Write(b); } w.Write(0); }
                    break;
                default:
                    bool plp = !(t.IsString && t.Length >= 0 && t.Length <= 4000);
                    if (nul) { if (plp) w.Write(ulong.MaxValue); else w.Write((ushort)0xFFFF); break; }
                    {
                        var b = Encoding.Unicode.GetBytes((string)v);
                        if (plp) { w.Write((ulong)b.Length); if (b.Length > 0) { w.Write(b.Length); w.Write(b); } w.Write(0); }
                        else { w.Write((ushort)b.Length); w.Write(b); }
                    }
                    break;
            }
        }
    }

    public void Done(int curCmd, long count, bool hasCount)
    {
        WriteDone(inRpc ? (byte)0xFF : (byte)0xFD, (ushort)(0x01 | (hasCount ? 0x10 : 0) | (pendingErr ? 0x02 : 0)), (ushort)curCmd, count);
        pendingErr = false;
    }

    public void Error(SqlError e, int line) { errorFlag = 0x02; pendingErr = true; Message(0xAA, e.Number, e.Class, e.Message, line); }
    public void Info(string msg) => Message(0xAB, 0, 0, msg, 1);
}
