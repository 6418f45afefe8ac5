// SQL Server stand-in: the TDS 7.4 protocol as Mono's System.Data.SqlClient speaks it (PRELOGIN without TLS, LOGIN7,
// SQL batch, RPC sp_executesql, transaction-manager requests, ATTENTION) and the tokens sent back.
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>
/// Serves one client connection. It answers PRELOGIN and LOGIN7 itself. It turns SQL batches,
/// sp_executesql calls, transaction requests and bulk loads into calls on an Engine opened at
/// login, and writes the results back as TDS tokens. Unlike SQL Server, it checks no credentials,
/// offers no encryption, and answers unsupported requests with error 50000.
/// </summary>
class TdsSession
{
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
    static readonly Encoding Cp1252 = Encoding.GetEncoding(1252);
    readonly TcpClient client;
    readonly NetworkStream ns;
    Engine engine;
    string loginDb;
    int packetSize = 4096;
    string bulkTarget;
    static readonly System.Text.RegularExpressions.Regex InsertBulk = new(@"^\s*insert\s+bulk\s+((?:\[[^\]]*\]|[^\s(\[.]+)(?:\.(?:\[[^\]]*\]|[^\s(\[.]*))*)", System.Text.RegularExpressions.RegexOptions.IgnoreCase);

    public TdsSession(TcpClient c) { client = c; ns = c.GetStream(); }

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, status, msg) = ReadMessage();
                if (msg == null) break;
                if (type == 0x12) { SendPreLogin(); continue; }
                if (type == 0x10) { if (!Login(msg)) break; continue; }
                if ((status & 0x08) != 0 && engine != null) engine.Reset(loginDb);
                var w = new BinaryWriter(new MemoryStream());
                try
                {
                    switch (type)
                    {
                        case 0x01: Batch(w, msg); break;
                        case 0x03: Rpc(w, msg); break;
                        case 0x0E: Tm(w, msg); break;
                        case 0x07: BulkLoad(w, msg); break;
                        case 0x06: Done(w, 0xFD, 0x20, 0, 0); break;
                        default: throw new InvalidDataException($"stand-in: TDS packet type {type} not supported");
                    }
                }
                catch (Exception e) when (e is not IOException)
                {
                    Console.Error.WriteLine(e);
                    w = new BinaryWriter(new MemoryStream());
                    Error(w, 50000, e.Message);
                    Done(w, 0xFD, 2, 0, 0);
                }
                Send(((MemoryStream)w.BaseStream).ToArray());
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { engine?.Dispose(); client.Close(); }
    }

    (byte, byte, byte[]) ReadMessage()
    {
        var ms = new MemoryStream();
        byte type = 0, status = 0;
        for (bool first = true; ; first = false)
        {
            var h = ReadExact(8);
            if (h == null) return (0, 0, null);
            if (first) { type = h[0]; status = h[1]; }
            var body = ReadExact(((h[2] << 8) | h[3]) - 8);
            if (body == null) return (0, 0, null);
            ms.Write(body);
            if ((h[1] & 1) != 0) return (type, status, ms.ToArray());
        }
    }

    byte[] ReadExact(int n)
    {
        var b = new byte[n];
        try { ns.ReadExactly(b); } catch (EndOfStreamException) { return null; }
        return b;
    }

    void Send(byte[] data)
    {
        var all = new MemoryStream();
        int max = packetSize - 8, off = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - off);
            bool last = off + n >= data.Length;
            // The SPID field is the same constant for every connection, while SQL Server puts each
            // session's own id there.
            all.Write(new byte[] { 0x04, (byte)(last ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0x33, id++, 0 });
            all.Write(data, off, n);
            off += n;
        } while (off < data.Length);
        ns.Write(all.GetBuffer(), 0, (int)all.Length);
    }

    /// <summary>
    /// Encryption is reported as not supported whatever the client asks for, whereas SQL Server can
    /// negotiate TLS here.
    /// </summary>
    void SendPreLogin()
    {
        // VERSION 15.0.2000, ENCRYPTION = NOT_SUP, INSTOPT ok, MARS off.
        byte[] data = { 0x0F, 0, 0x07, 0xD0, 0, 0, 2, 0, 0 };
        var opts = new (byte tok, int off, int len)[] { (0, 0, 6), (1, 6, 1), (2, 7, 1), (4, 8, 1) };
        int hdr = opts.Length * 5 + 1;
        var w = new BinaryWriter(new MemoryStream());
        foreach (var o in opts) { w.Write(o.tok); w.Write((byte)((hdr + o.off) >> 8)); w.Write((byte)(hdr + o.off)); w.Write((byte)0); w.Write((byte)o.len); }
        w.Write((byte)0xFF);
        w.Write(data);
        Send(((MemoryStream)w.BaseStream).ToArray());
    }

    /// <summary>
    /// No user name or password is read. SQL Server rejects a login that fails authentication; here
    /// only a missing database fails it.
    /// </summary>
    bool Login(byte[] m)
    {
        packetSize = Math.Clamp(BitConverter.ToInt32(m, 8), 512, 32767);
        string Field(int at) => Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, at), BitConverter.ToUInt16(m, at + 2) * 2);
        loginDb = Field(68);
        if (loginDb == "") loginDb = "master";
        var w = new BinaryWriter(new MemoryStream());
        if (!Engine.Exists(loginDb))
        {
            Error(w, 4060, $"Cannot open database \"{loginDb}\" requested by the login. The login failed.", 11);
            Done(w, 0xFD, 2, 0, 0);
            Send(((MemoryStream)w.BaseStream).ToArray());
            return false;
        }
        engine = new Engine(loginDb);
        EnvChange(w, 1, loginDb, "master");
        EnvChangeBytes(w, 7, Collation, Array.Empty<byte>());
        // The language is fixed, not taken from the login as SQL Server does.
        EnvChange(w, 2, "Italiano", "");
        Token(w, 0xAD, x => { x.Write((byte)1); x.Write(new byte[] { 0x74, 0, 0, 4 }); BVarChar(x, "Microsoft SQL Server"); x.Write(new byte[] { 15, 0, 0x07, 0xD0 }); });
        EnvChange(w, 4, packetSize.ToString(), "4096");
        Done(w, 0xFD, 0, 0, 0);
        Send(((MemoryStream)w.BaseStream).ToArray());
        return true;
    }

    static int SkipHeaders(byte[] m) => BitConverter.ToInt32(m, 0);

    void Batch(BinaryWriter w, byte[] m)
    {
        int p = SkipHeaders(m);
        string sql = Encoding.Unicode.GetString(m, p, m.Length - p);
        var ib = InsertBulk.Match(sql);
        if (ib.Success) { bulkTarget = ib.Groups[1].Value; Done(w, 0xFD, 0, 0, 0); return; }
        WriteOutcomes(w, engine.Execute(sql, new Dictionary<string, object>()), false);
    }

    void Rpc(BinaryWriter w, byte[] m)
    {
        var r = new Rd(m, SkipHeaders(m));
        int nameLen = r.U16();
        string proc = nameLen == 0xFFFF ? "#" + r.U16() : Encoding.Unicode.GetString(r.Bytes(nameLen * 2));
        r.U16();
        var prms = new List<(string name, object value)>();
        while (r.P < m.Length)
        {
            // SQL Server accepts several RPCs in one message; here a batch separator ends the
            // request with an error.
            if (m[r.P] == 0x80 || m[r.P] == 0xFF) throw new InvalidDataException("stand-in: batched RPC not supported");
            string name = Encoding.Unicode.GetString(r.Bytes(r.U8() * 2));
            r.U8();
            prms.Add((name, ReadValue(r)));
        }
        // Only sp_executesql is run. Other procedures that SQL Server serves, such as sp_prepare
        // or sp_execute, give error 2812 here.
        if (proc != "#10" || prms.Count == 0 || prms[0].value is not string stmt)
        {
            Error(w, 2812, $"Could not find stored procedure '{(proc == "#10" ? "sp_executesql" : proc.TrimStart('#'))}'.");
            Done(w, 0xFE, 2, 0, 0);
            return;
        }
        var args = new Dictionary<string, object>();
        // The declarations string, the second parameter, is skipped, so arguments are not checked
        // against it as SQL Server does.
        foreach (var (name, value) in prms.Skip(2)) args[name.TrimStart('@').ToLowerInvariant()] = value;
        WriteOutcomes(w, engine.Execute(stmt, args), true);
    }

    void Tm(BinaryWriter w, byte[] m)
    {
        int req = BitConverter.ToUInt16(m, SkipHeaders(m));
        // Only begin, commit and rollback are handled; SQL Server also serves other requests, such
        // as savepoints.
        string sql = req switch { 5 => "BEGIN TRANSACTION", 7 => "COMMIT TRANSACTION", 8 => "ROLLBACK TRANSACTION", _ => throw new InvalidDataException($"stand-in: transaction request {req} not supported") };
        WriteOutcomes(w, engine.Execute(sql, new Dictionary<string, object>()), false);
    }

    void WriteOutcomes(BinaryWriter w, List<Outcome> outs, bool rpc)
    {
        byte done = rpc ? (byte)0xFF : (byte)0xFD;
        foreach (var o in outs)
        {
            if (o.ErrNo != 0)
            {
                Error(w, o.ErrNo, o.ErrMsg);
                Done(w, done, 2, 0, 0);
                continue;
            }
            if (o.NewDb != null) EnvChange(w, 1, o.NewDb, o.OldDb);
            if (o.Tran != 0)
            {
                // Every transaction gets the same descriptor, whereas SQL Server gives each its
                // own.
                var d = BitConverter.GetBytes(1L);
                if (o.Tran == 8) EnvChangeBytes(w, 8, d, Array.Empty<byte>()); else EnvChangeBytes(w, (byte)o.Tran, Array.Empty<byte>(), d);
            }
            if (o.Cols != null) WriteRowset(w, o);
            ushort status = (ushort)(0x01 | (o.Count >= 0 ? 0x10 : 0));
            Done(w, done, status, o.Cols != null ? (ushort)0xC1 : o.Cmd, Math.Max(0, o.Count));
        }
        if (rpc)
        {
            w.Write((byte)0x79); w.Write(0);
            Done(w, 0xFE, 0, 0xE0, 0);
        }
        else if (outs.Count == 0) Done(w, 0xFD, 0, 0, 0);
        else
        {
            // clear DONE_MORE on the last DONE token
            var ms = (MemoryStream)w.BaseStream;
            var buf = ms.GetBuffer();
            buf[ms.Length - 12] &= 0xFE;
        }
    }

    static void WriteRowset(BinaryWriter w, Outcome o)
    {
        w.Write((byte)0x81);
        w.Write((ushort)o.Cols.Count);
        foreach (var c in o.Cols)
        {
            w.Write(0); w.Write((ushort)(c.Identity ? 0x0011 : 0x0009));
            switch (c.Type)
            {
                case TdsType.Int1: case TdsType.Int2: case TdsType.Int4: case TdsType.Int8:
                    w.Write((byte)0x26); w.Write((byte)c.Size); break;
                case TdsType.Bit: w.Write((byte)0x68); w.Write((byte)1); break;
                case TdsType.Float: w.Write((byte)0x6D); w.Write((byte)8); break;
                case TdsType.Real: w.Write((byte)0x6D); w.Write((byte)4); break;
                // Precision is always sent as 38, not the column's declared precision as in SQL
                // Server.
                case TdsType.Decimal: w.Write((byte)0x6C); w.Write((byte)17); w.Write((byte)38); w.Write((byte)c.Scale); break;
                case TdsType.DateTime: w.Write((byte)0x6F); w.Write((byte)8); break;
                case TdsType.Guid: w.Write((byte)0x24); w.Write((byte)16); break;
                // Every string column carries one fixed collation instead of its own.
                case TdsType.NVarChar: w.Write((byte)0xE7); w.Write((ushort)(c.Max ? 0xFFFF : c.Size)); w.Write(Collation); break;
                case TdsType.VarBinary: w.Write((byte)0xA5); w.Write((ushort)(c.Max ? 0xFFFF : c.Size)); break;
            }
            BVarChar(w, c.Name);
        }
        if (o.Tables != null)
        {
            Token(w, 0xA4, x => o.Tables.ForEach(tn => { x.Write((byte)1); x.Write((ushort)tn.Length); x.Write(Encoding.Unicode.GetBytes(tn)); }));
            Token(w, 0xA5, x =>
            {
                for (int i = 0; i < o.Cols.Count; i++)
                {
                    var c = o.Cols[i];
                    bool diff = c.BaseName != null && c.BaseName != c.Name;
                    x.Write((byte)(i + 1)); x.Write(c.Table); x.Write((byte)((c.Table == 0 ? 0x04 : 0) | (c.Key ? 0x08 : 0) | (diff ? 0x20 : 0)));
                    if (diff) BVarChar(x, c.BaseName);
                }
            });
        }
        foreach (var row in o.Rows)
        {
            w.Write((byte)0xD1);
            for (int i = 0; i < row.Length; i++) WriteValue(w, o.Cols[i], row[i]);
        }
    }

    static void WriteValue(BinaryWriter w, Col c, object v)
    {
        bool isNull = v == null || v is DBNull;
        switch (c.Type)
        {
            case TdsType.NVarChar:
            case TdsType.VarBinary:
                byte[] b = isNull ? null : v as byte[] ?? Encoding.Unicode.GetBytes((string)v);
                if (!c.Max) { w.Write((ushort)(b == null ? 0xFFFF : b.Length)); if (b != null) w.Write(b); return; }
                if (b == null) { w.Write(ulong.MaxValue); return; }
                w.Write((ulong)b.Length);
                if (b.Length > 0) { w.Write(b.Length); w.Write(b); }
                w.Write(0);
                return;
        }
        if (isNull) { w.Write((byte)0); return; }
        switch (c.Type)
        {
            case TdsType.Int1: w.Write((byte)1); w.Write((byte)v); break;
            case TdsType.Int2: w.Write((byte)2); w.Write((short)v); break;
            case TdsType.Int4: w.Write((byte)4); w.Write((int)v); break;
            case TdsType.Int8: w.Write((byte)8); w.Write((long)v); break;
            case TdsType.Bit: w.Write((byte)1); w.Write((bool)v ? (byte)1 : (byte)0); break;
            case TdsType.Float: w.Write((byte)8); w.Write((double)v); break;
            case TdsType.Real: w.Write((byte)4); w.Write((float)v); break;
            case TdsType.Guid: w.Write((byte)16); w.Write(((Guid)v).ToByteArray()); break;
            case TdsType.DateTime:
                var d = (DateTime)v;
                w.Write((byte)8); w.Write((d.Date - new DateTime(1900, 1, 1)).Days); w.Write((uint)Math.Round(d.TimeOfDay.Ticks / (TimeSpan.TicksPerSecond / 300.0)));
                break;
            case TdsType.Decimal:
                var dec = Math.Round((decimal)v, c.Scale, MidpointRounding.AwayFromZero);
                var bits = decimal.GetBits(dec);
                var mag = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
                mag *= BigInteger.Pow(10, c.Scale - ((bits[3] >> 16) & 0xFF));
                var mb = new byte[16];
                mag.ToByteArray(true).CopyTo(mb, 0);
                w.Write((byte)17); w.Write(dec < 0 ? (byte)0 : (byte)1); w.Write(mb);
                break;
        }
    }

    record struct TypeInfo(byte T, int Max, int Scale);

    static readonly Dictionary<byte, (byte t, int len)> Fixed = new()
    {
        [0x30] = (0x26, 1), [0x34] = (0x26, 2), [0x38] = (0x26, 4), [0x7F] = (0x26, 8), [0x32] = (0x68, 1), [0x3E] = (0x6D, 8),
        [0x3B] = (0x6D, 4), [0x3D] = (0x6F, 8), [0x3A] = (0x6F, 4), [0x3C] = (0x6E, 8), [0x7A] = (0x6E, 4),
    };

    static object ReadValue(Rd r) => ReadData(r, ReadTypeInfo(r));

    static TypeInfo ReadTypeInfo(Rd r)
    {
        byte t = r.U8();
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24: return new(t, r.U8(), 0);
            case 0x6A: case 0x6C: { int max = r.U8(); r.U8(); return new(t, max, r.U8()); }
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: { int max = r.U16(); r.Bytes(5); return new(t, max, 0); }
            case 0xA5: case 0xAD: return new(t, r.U16(), 0);
            case 0x23: case 0x63: { int max = r.I32(); r.Bytes(5); return new(t, max, 0); }
            case 0x22: case 0x62: return new(t, r.I32(), 0);
            case 0x28: return new(t, 3, 0);
            case 0x29: case 0x2A: case 0x2B: return new(t, 0, r.U8());
            default:
                if (Fixed.ContainsKey(t)) return new(t, Fixed[t].len, 0);
                throw new InvalidDataException($"stand-in: data type 0x{t:X2} not supported");
        }
    }

    static object ReadData(Rd r, TypeInfo ti)
    {
        byte t = ti.T;
        int len;
        if (t == 0x62)
        {
            // sql_variant: base type, its properties, then the bare value
            int total = r.I32();
            if (total == 0) return null;
            byte bt = r.U8();
            var props = r.Bytes(r.U8());
            var data = r.Bytes(total - 2 - props.Length);
            bool chars = bt is 0xA7 or 0xAF or 0xE7 or 0xEF or 0xA5 or 0xAD;
            var buf = chars ? BitConverter.GetBytes((ushort)data.Length).Concat(data) : Fixed.ContainsKey(bt) ? data : data.Prepend((byte)data.Length);
            return ReadData(new Rd(buf.ToArray(), 0), new(bt, chars ? data.Length : 0, bt is 0x6A or 0x6C ? props[1] : props.Length > 0 ? props[0] : 0));
        }
        if (Fixed.TryGetValue(t, out var fx)) { t = fx.t; len = fx.len; }
        else if (t is 0x26 or 0x68 or 0x6D or 0x6E or 0x6F or 0x24 or 0x6A or 0x6C or 0x28 or 0x29 or 0x2A or 0x2B) len = r.U8();
        else len = -1;
        if (len == 0) return null;
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
            {
                var b = r.Bytes(len);
                switch (t)
                {
                    case 0x26: return len switch { 1 => (long)b[0], 2 => (long)BitConverter.ToInt16(b), 4 => (long)BitConverter.ToInt32(b), _ => BitConverter.ToInt64(b) };
                    case 0x68: return b[0] != 0;
                    case 0x6D: return len == 4 ? (double)BitConverter.ToSingle(b) : BitConverter.ToDouble(b);
                    case 0x6E: return (len == 4 ? BitConverter.ToInt32(b) : ((long)BitConverter.ToInt32(b) << 32) | BitConverter.ToUInt32(b, 4)) / 10000m;
                    case 0x6F:
                        return len == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2))
                            : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0));
                    default: return new Guid(b);
                }
            }
            case 0x6A: case 0x6C:
            {
                bool pos = r.U8() == 1;
                var d = (decimal)new BigInteger(r.Bytes(len - 1), true) / (decimal)BigInteger.Pow(10, ti.Scale);
                return pos ? d : -d;
            }
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
            {
                bool bin = t == 0xA5 || t == 0xAD;
                byte[] b;
                if (ti.Max == 0xFFFF) b = r.Plp();
                else { int n = r.U16(); b = n == 0xFFFF ? null : r.Bytes(n); }
                if (b == null || bin) return b;
                return t == 0xE7 || t == 0xEF ? Encoding.Unicode.GetString(b) : Cp1252.GetString(b);
            }
            case 0x23: case 0x63: case 0x22:
            {
                int n = r.I32();
                if (n < 0) return null;
                var b = r.Bytes(n);
                return t == 0x22 ? b : t == 0x63 ? Encoding.Unicode.GetString(b) : Cp1252.GetString(b);
            }
            case 0x28: return DateTime.MinValue.AddDays(r.U24());
            default:
            {
                int tl = ti.Scale <= 2 ? 3 : ti.Scale <= 4 ? 4 : 5;
                var tb = new byte[8];
                r.Bytes(tl).CopyTo(tb, 0);
                var time = new TimeSpan((long)(BitConverter.ToUInt64(tb) * Math.Pow(10, 7 - ti.Scale)));
                if (t == 0x29) return time;
                var dt = DateTime.MinValue.AddDays(r.U24()) + time;
                if (t == 0x2B) dt = dt.AddMinutes(BitConverter.ToInt16(r.Bytes(2)));
                return dt;
            }
        }
    }

    // BULK LOAD (SqlBulkCopy): COLMETADATA, ROW tokens, DONE; the target comes from the preceding INSERT BULK batch
    void BulkLoad(BinaryWriter w, byte[] m)
    {
        var r = new Rd(m, 0);
        if (r.U8() != 0x81 || bulkTarget == null) throw new InvalidDataException("stand-in: bulk load without INSERT BULK");
        var cols = new List<(string name, TypeInfo ti)>();
        for (int i = 0, n = r.U16(); i < n && n != 0xFFFF; i++)
        {
            r.I32(); r.U16();
            var ti = ReadTypeInfo(r);
            if (ti.T is 0x23 or 0x63 or 0x22) for (int k = r.U8(); k > 0; k--) r.Bytes(r.U16() * 2);
            cols.Add((Encoding.Unicode.GetString(r.Bytes(r.U8() * 2)), ti));
        }
        var rows = new List<object[]>();
        while (r.P < m.Length && m[r.P] == 0xD1)
        {
            r.U8();
            rows.Add(cols.Select(c => ReadData(r, c.ti)).ToArray());
        }
        string target = bulkTarget;
        bulkTarget = null;
        WriteOutcomes(w, engine.BulkInsert(target, cols.Select(c => c.name).ToList(), rows), false);
    }

    static void BVarChar(BinaryWriter w, string s) { w.Write((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }

    static void Token(BinaryWriter w, byte token, Action<BinaryWriter> body)
    {
        var x = new BinaryWriter(new MemoryStream());
        body(x);
        var b = ((MemoryStream)x.BaseStream).ToArray();
        w.Write(token); w.Write((ushort)b.Length); w.Write(b);
    }

    static void EnvChange(BinaryWriter w, byte type, string nv, string ov) => Token(w, 0xE3, x => { x.Write(type); BVarChar(x, nv); BVarChar(x, ov); });

    static void EnvChangeBytes(BinaryWriter w, byte type, byte[] nv, byte[] ov) =>
        Token(w, 0xE3, x => { x.Write(type); x.Write((byte)nv.Length); x.Write(nv); x.Write((byte)ov.Length); x.Write(ov); });

    static void Done(BinaryWriter w, byte token, ushort status, ushort cmd, long count) { w.Write(token); w.Write(status); w.Write(cmd); w.Write(count); }

    static void Error(BinaryWriter w, int number, string msg, byte cls = 16) => Token(w, 0xAA, x =>
    {
        x.Write(number); x.Write((byte)1); x.Write(cls); x.Write((ushort)msg.Length); x.Write(Encoding.Unicode.GetBytes(msg));
        // The server name is a fixed text and the line number is always 1.
        BVarChar(x, "STANDIN"); BVarChar(x, ""); x.Write(1);
    });

    class Rd
    {
        readonly byte[] m;
        public int P;
        public Rd(byte[] m, int p) { this.m = m; P = p; }
        public byte U8() => m[P++];
        public int U16() { P += 2; return BitConverter.ToUInt16(m, P - 2); }
        public int U24() { P += 3; return m[P - 3] | (m[P - 2] << 8) | (m[P - 1] << 16); }
        public int I32() { P += 4; return BitConverter.ToInt32(m, P - 4); }
        public byte[] Bytes(int n) { var b = m.AsSpan(P, n).ToArray(); P += n; return b; }
        public byte[] Plp()
        {
            P += 8;
            if (BitConverter.ToUInt64(m, P - 8) == ulong.MaxValue) return null;
            var ms = new MemoryStream();
            for (int n; (n = I32()) != 0;) ms.Write(Bytes(n));
            return ms.ToArray();
        }
    }
}
