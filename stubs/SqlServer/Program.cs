// Stand-in for Microsoft SQL Server (not the real product): a small TDS 7.4 listener on 127.0.0.1
// that accepts what System.Data.SqlClient sends (PRELOGIN without encryption, LOGIN7, SQL batches,
// RPC sp_executesql, transaction-manager requests) and hands the T-SQL, translated by Translator.cs,
// on to PostgreSQL through Npgsql. One PostgreSQL connection per client connection.
// Settings: ELRIVO_SQL_PORT (or --port N; default 1433), ELRIVO_PG (or --pg "Npgsql connection string").
using System.Net;
using System.Net.Sockets;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

static class Program
{
    public static string PgConnectionString = "Host=127.0.0.1;Port=54329;Username=postgres;Database=elrivo";
    public static bool Trace;

    static void Main(string[] args)
    {
        int port = int.TryParse(Environment.GetEnvironmentVariable("ELRIVO_SQL_PORT"), out var p) ? p : 1433;
        PgConnectionString = Environment.GetEnvironmentVariable("ELRIVO_PG") ?? PgConnectionString;
        Trace = Environment.GetEnvironmentVariable("ELRIVO_SQL_TRACE") == "1";
        for (int i = 0; i + 1 < args.Length; i++)
        {
            if (args[i] == "--port") port = int.Parse(args[++i]);
            else if (args[i] == "--pg") PgConnectionString = args[++i];
        }
        // The T-SQL functions and operators the translation relies on (ISNULL, LEN, + on text, ...).
        using (var c = new NpgsqlConnection(PgConnectionString))
        {
            c.Open();
            using var cmd = new NpgsqlCommand(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "tsql.sql")), c);
            cmd.ExecuteNonQuery();
        }
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client).Run()) { IsBackground = true }.Start();
        }
    }
}

/// <summary>One client connection: reads TDS messages and answers them.</summary>
sealed class Session
{
    readonly TcpClient client;
    readonly NetworkStream net;
    int packetSize = 4096;
    NpgsqlConnection pg;
    readonly Batch batch;
    // The open transaction: its descriptor, the name it began under, and its savepoints.
    long tranId;
    string tranName;
    readonly List<string> savepoints = new();
    static long nextTran;

    public Session(TcpClient c)
    {
        client = c;
        client.NoDelay = true;
        net = c.GetStream();
        batch = new Batch(this);
    }

    public NpgsqlConnection Pg => pg;
    public bool InTransaction => tranId != 0;

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, status, data) = ReadMessage();
                if (data == null) break;
                var w = new TdsWriter();
                if (Program.Trace) Console.Error.WriteLine($"msg {type:X2} {status:X2}: {Convert.ToHexString(data)}");
                if ((status & 0x08) != 0 || (status & 0x10) != 0)
                {
                    // The pool hands this connection to a new user: drop what the last one left open.
                    if ((status & 0x08) != 0 && InTransaction) RollbackAll();
                    w.EnvChange(18, Tds.BVarByte(Array.Empty<byte>()), Tds.BVarByte(Array.Empty<byte>()));
                }
                switch (type)
                {
                    case 0x12: PreLogin(w); break;
                    case 0x10: Login(data, w); break;
                    case 0x01: SqlBatch(data, w); break;
                    case 0x03: Rpc(data, w); break;
                    case 0x0E: TransactionManager(data, w); break;
                    case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                    default: w.Error(50000, $"Unsupported TDS message type {type}", 16); w.Done(0xFD, 0x02, 0, 0); break;
                }
                Send(w.ToArray());
            }
        }
        catch (IOException) { }
        catch (SocketException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally
        {
            try { pg?.Dispose(); } catch { }
            client.Close();
        }
    }

    (byte type, byte status, byte[] data) ReadMessage()
    {
        var ms = new MemoryStream();
        byte type = 0, status = 0, first = 0;
        var hdr = new byte[8];
        while (true)
        {
            if (!ReadExact(hdr, 8)) return (0, 0, null);
            type = hdr[0]; status = hdr[1];
            if (ms.Length == 0) first = status;
            int len = (hdr[2] << 8) | hdr[3];
            var body = new byte[len - 8];
            if (!ReadExact(body, body.Length)) return (0, 0, null);
            ms.Write(body);
            if ((status & 0x01) != 0) break;
        }
        return (type, first, ms.ToArray());
    }

    bool ReadExact(byte[] buf, int n)
    {
        int off = 0;
        while (off < n)
        {
            int r = net.Read(buf, off, n - off);
            if (r <= 0) return false;
            off += r;
        }
        return true;
    }

    void Send(byte[] payload)
    {
        int max = packetSize - 8, off = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(max, payload.Length - off);
            bool last = off + n >= payload.Length;
            var pkt = new byte[n + 8];
            pkt[0] = 0x04; pkt[1] = (byte)(last ? 1 : 0);
            pkt[2] = (byte)((n + 8) >> 8); pkt[3] = (byte)(n + 8);
            pkt[6] = id++;
            Buffer.BlockCopy(payload, off, pkt, 8, n);
            net.Write(pkt, 0, pkt.Length);
            off += n;
        } while (off < payload.Length);
    }

    void PreLogin(TdsWriter w)
    {
        // VERSION, ENCRYPTION = not supported, INSTOPT, THREADID, MARS = off.
        byte[] version = { 15, 0, 0x07, 0xD0, 0, 0 };
        var opts = new (byte tok, byte[] val)[] { (0, version), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, Array.Empty<byte>()), (4, new byte[] { 0 }) };
        int off = opts.Length * 5 + 1;
        foreach (var (tok, val) in opts)
        {
            w.Byte(tok); w.UShortBE(off); w.UShortBE(val.Length); off += val.Length;
        }
        w.Byte(0xFF);
        foreach (var (_, val) in opts) w.Bytes(val);
    }

    void Login(byte[] d, TdsWriter w)
    {
        int requested = BitConverter.ToInt32(d, 8);
        if (requested >= 512 && requested <= 32767) packetSize = requested;
        int dbOff = BitConverter.ToUInt16(d, 68), dbLen = BitConverter.ToUInt16(d, 70);
        string db = Encoding.Unicode.GetString(d, dbOff, dbLen * 2);
        try
        {
            pg = new NpgsqlConnection(Program.PgConnectionString);
            pg.Open();
            using var cmd = new NpgsqlCommand("SET DateStyle = 'ISO, DMY'; SET search_path = tsql, public", pg);
            cmd.ExecuteNonQuery();
        }
        catch (Exception e)
        {
            w.Error(4060, "Cannot open database: " + e.Message, 14);
            w.Done(0xFD, 0x02, 0, 0);
            return;
        }
        w.EnvChange(1, Tds.BVarChar(db.Length > 0 ? db : "elrivo"), Tds.BVarChar("master"));
        w.EnvChange(7, Tds.BVarByte(Tds.Collation), Tds.BVarByte(Array.Empty<byte>()));
        w.EnvChange(4, Tds.BVarChar(packetSize.ToString()), Tds.BVarChar("4096"));
        // LOGINACK: TDS 7.4.
        var ack = new TdsWriter();
        ack.Byte(1); ack.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
        ack.Bytes(Tds.BVarChar("Microsoft SQL Server"));
        ack.Bytes(new byte[] { 15, 0, 0x07, 0xD0 });
        var a = ack.ToArray();
        w.Byte(0xAD); w.UShort(a.Length); w.Bytes(a);
        w.Done(0xFD, 0, 0, 0);
    }

    static int SkipAllHeaders(byte[] d) => d.Length >= 4 ? BitConverter.ToInt32(d, 0) : 0;

    void SqlBatch(byte[] d, TdsWriter w)
    {
        int off = SkipAllHeaders(d);
        string sql = Encoding.Unicode.GetString(d, off, d.Length - off);
        batch.Execute(sql, new Dictionary<string, Batch.Var>(StringComparer.OrdinalIgnoreCase), w, false);
    }

    void Rpc(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d, SkipAllHeaders(d));
        int nameLen = r.UShort();
        string proc;
        if (nameLen == 0xFFFF) proc = r.UShort() == 10 ? "sp_executesql" : "proc";
        else proc = r.Unicode(nameLen);
        r.UShort(); // option flags
        var ps = new List<(string name, object value, byte type, bool output)>();
        while (!r.End)
        {
            if (r.Peek == 0x80 || r.Peek == 0xFF) break; // another RPC in the same message: not used
            string name = r.Unicode(r.Byte());
            bool output = (r.Byte() & 0x01) != 0;
            var (val, t) = r.TypedValue();
            ps.Add((name, val, t, output));
            if (Program.Trace) Console.Error.WriteLine($"param {name} {t:X2} {val} -> {r.Pos}");
        }
        var vars = new Dictionary<string, Batch.Var>(StringComparer.OrdinalIgnoreCase);
        string sql;
        if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || proc.EndsWith(".sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            sql = ps.Count > 0 ? ps[0].value as string ?? "" : "";
            for (int i = 2; i < ps.Count; i++) vars[ps[i].name] = new Batch.Var(null, ps[i].value);
        }
        else
        {
            // A stored procedure called by name: EXEC name @p = value, ...
            sql = "EXEC " + proc + " " + string.Join(", ", ps.Select(p => p.name));
            foreach (var p in ps) vars[p.name] = new Batch.Var(null, p.value);
        }
        bool ok = batch.Execute(sql, vars, w, true);
        w.Byte(0x79); w.Int(0);
        // Output parameters (SqlClient asks for @@TRANCOUNT this way): RETURNVALUE tokens.
        for (int i = 0; i < ps.Count; i++)
            if (ps[i].output && vars.TryGetValue(ps[i].name, out var v))
            {
                w.Byte(0xAC); w.UShort(i); w.Bytes(Tds.BVarChar(ps[i].name)); w.Byte(1);
                Batch.WriteColumn(w, v.Value);
            }
        w.Done(0xFE, ok ? 0 : 0x02, 0, 0);
    }

    // ---- transactions ----
    public void Exec(string sql)
    {
        using var cmd = new NpgsqlCommand(sql, pg);
        cmd.ExecuteNonQuery();
    }

    void RollbackAll()
    {
        try { Exec("ROLLBACK"); } catch { }
        tranId = 0; tranName = null; savepoints.Clear();
    }

    // Transaction-manager requests give the name's length in bytes, not characters.
    static string TmName(TdsReader r) => r.End ? "" : r.Unicode(r.Byte() / 2);

    void TransactionManager(byte[] d, TdsWriter w)
    {
        var r = new TdsReader(d, SkipAllHeaders(d));
        int req = r.UShort();
        try
        {
            switch (req)
            {
                case 5: // begin
                {
                    r.Byte(); // isolation level: every level runs as READ COMMITTED here
                    string name = TmName(r);
                    if (InTransaction) { Exec("SAVEPOINT \"" + Guid.NewGuid().ToString("N") + "\""); break; }
                    Exec("BEGIN ISOLATION LEVEL READ COMMITTED");
                    tranId = Interlocked.Increment(ref nextTran);
                    tranName = name; savepoints.Clear();
                    w.EnvChange(8, Tds.BVarByte(BitConverter.GetBytes(tranId)), Tds.BVarByte(Array.Empty<byte>()));
                    break;
                }
                case 7: // commit
                {
                    if (!InTransaction) { w.Error(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16); w.Done(0xFD, 2, 0, 0); return; }
                    long old = tranId;
                    try { Exec("COMMIT"); }
                    finally { tranId = 0; tranName = null; savepoints.Clear(); }
                    w.EnvChange(9, Tds.BVarByte(Array.Empty<byte>()), Tds.BVarByte(BitConverter.GetBytes(old)));
                    break;
                }
                case 8: // rollback [name]
                {
                    string name = TmName(r);
                    if (!InTransaction) { w.Error(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16); w.Done(0xFD, 2, 0, 0); return; }
                    int sp = savepoints.LastIndexOf(name);
                    if (name.Length > 0 && sp >= 0)
                    {
                        Exec("ROLLBACK TO SAVEPOINT \"" + name.Replace("\"", "\"\"") + "\"");
                        savepoints.RemoveRange(sp + 1, savepoints.Count - sp - 1);
                        break;
                    }
                    if (name.Length > 0 && name != tranName)
                    {
                        // As SQL Server: a name that is neither the transaction's nor a savepoint's is
                        // an error, and the transaction stays open.
                        w.Error(6401, $"Cannot roll back {name}. No transaction or savepoint of that name was found.", 16);
                        w.Done(0xFD, 2, 0, 0);
                        return;
                    }
                    long old = tranId;
                    RollbackAll();
                    w.EnvChange(10, Tds.BVarByte(Array.Empty<byte>()), Tds.BVarByte(BitConverter.GetBytes(old)));
                    break;
                }
                case 9: // save
                {
                    string name = TmName(r);
                    if (!InTransaction) { w.Error(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.", 16); w.Done(0xFD, 2, 0, 0); return; }
                    Exec("SAVEPOINT \"" + name.Replace("\"", "\"\"") + "\"");
                    savepoints.Add(name);
                    break;
                }
                default:
                    w.Error(50000, "Unsupported transaction request " + req, 16); w.Done(0xFD, 2, 0, 0); return;
            }
            w.Done(0xFD, 0, 0, 0);
        }
        catch (PostgresException e)
        {
            w.Error(50000, e.MessageText, 16); w.Done(0xFD, 2, 0, 0);
        }
    }
}

static class Tds
{
    // SQL_Latin1_General_CP1_CI_AS
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    public static byte[] BVarChar(string s)
    {
        var b = Encoding.Unicode.GetBytes(s);
        var r = new byte[b.Length + 1]; r[0] = (byte)s.Length; b.CopyTo(r, 1); return r;
    }
    public static byte[] BVarByte(byte[] v)
    {
        var r = new byte[v.Length + 1]; r[0] = (byte)v.Length; v.CopyTo(r, 1); return r;
    }
    public static readonly DateTime Base1900 = new(1900, 1, 1);
}

sealed class TdsWriter
{
    readonly MemoryStream ms = new();
    public byte[] ToArray() => ms.ToArray();
    public void Byte(int b) => ms.WriteByte((byte)b);
    public void Bytes(byte[] b) => ms.Write(b, 0, b.Length);
    public void UShort(int v) { Byte(v); Byte(v >> 8); }
    public void UShortBE(int v) { Byte(v >> 8); Byte(v); }
    public void Int(int v) => Bytes(BitConverter.GetBytes(v));
    public void Long(long v) => Bytes(BitConverter.GetBytes(v));
    public void UsVarChar(string s) { UShort(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    public void EnvChange(int type, byte[] newVal, byte[] oldVal)
    {
        Byte(0xE3); UShort(1 + newVal.Length + oldVal.Length); Byte(type); Bytes(newVal); Bytes(oldVal);
    }

    public void Done(int token, int status, int curCmd, long rows)
    {
        Byte(token); UShort(status); UShort(curCmd); Long(rows);
    }

    public void Error(int number, string msg, int cls, byte token = 0xAA)
    {
        if (msg.Length > 4000) msg = msg.Substring(0, 4000);
        var t = new TdsWriter();
        t.Int(number); t.Byte(1); t.Byte(cls); t.UsVarChar(msg);
        t.Bytes(Tds.BVarChar("ELRIVO")); t.Bytes(Tds.BVarChar("")); t.Int(1);
        var b = t.ToArray();
        Byte(token); UShort(b.Length); Bytes(b);
    }
}

sealed class TdsReader
{
    readonly byte[] d;
    int p;
    public TdsReader(byte[] data, int offset) { d = data; p = offset; }
    public bool End => p >= d.Length;
    public int Pos => p;
    public byte Peek => d[p];
    public byte Byte() => d[p++];
    public int UShort() { int v = BitConverter.ToUInt16(d, p); p += 2; return v; }
    public int Int() { int v = BitConverter.ToInt32(d, p); p += 4; return v; }
    public byte[] Take(int n) { var r = new byte[n]; Buffer.BlockCopy(d, p, r, 0, n); p += n; return r; }
    public string Unicode(int chars) { var s = Encoding.Unicode.GetString(d, p, chars * 2); p += chars * 2; return s; }

    byte[] Plp()
    {
        ulong total = BitConverter.ToUInt64(d, p); p += 8;
        if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true)
        {
            int n = Int();
            if (n == 0) break;
            ms.Write(d, p, n); p += n;
        }
        return ms.ToArray();
    }

    static readonly Encoding Latin1 = Encoding.Latin1;

    /// <summary>Reads a TYPE_INFO and the value after it (an RPC parameter).</summary>
    public (object value, byte type) TypedValue()
    {
        byte t = Byte();
        switch (t)
        {
            case 0x30: return (Byte(), t);
            case 0x32: return (Byte() != 0, t);
            case 0x34: return ((short)UShort(), t);
            case 0x38: return (Int(), t);
            case 0x7F: { long v = BitConverter.ToInt64(d, p); p += 8; return (v, t); }
            case 0x3B: { var v = BitConverter.ToSingle(d, p); p += 4; return ((double)v, t); }
            case 0x3E: { var v = BitConverter.ToDouble(d, p); p += 8; return (v, t); }
            case 0x3D: return (DateTimeFrom(Take(8)), t);
            case 0x1F: return (null, t);
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
            {
                Byte(); // max length
                int n = Byte();
                if (n == 0) return (null, t);
                var b = Take(n);
                switch (t)
                {
                    case 0x26: return (n switch { 1 => (object)b[0], 2 => BitConverter.ToInt16(b), 4 => BitConverter.ToInt32(b), _ => BitConverter.ToInt64(b) }, t);
                    case 0x68: return (b[0] != 0, t);
                    case 0x6D: return (n == 4 ? BitConverter.ToSingle(b) : BitConverter.ToDouble(b), t);
                    case 0x6E:
                        long m = n == 4 ? BitConverter.ToInt32(b) : ((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4);
                        return (m / 10000m, t);
                    case 0x6F:
                        if (n == 4) return (Tds.Base1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)), t);
                        return (DateTimeFrom(b), t);
                    default: return (new Guid(b), t);
                }
            }
            case 0x6A: case 0x6C: case 0x37: case 0x3F:
            {
                Byte(); Byte(); int scale = Byte();
                int n = Byte();
                if (n == 0) return (null, t);
                var b = Take(n);
                var mag = new System.Numerics.BigInteger(b.AsSpan(1), isUnsigned: true, isBigEndian: false);
                if (b[0] == 0) mag = -mag;
                return (decimal.Parse(ScaleText(mag, scale), System.Globalization.CultureInfo.InvariantCulture), t);
            }
            case 0x28:
            {
                int n = Byte(); if (n == 0) return (null, t);
                var b = Take(3);
                return (new DateTime(1, 1, 1).AddDays(b[0] | b[1] << 8 | b[2] << 16), t);
            }
            case 0x29: case 0x2A: case 0x2B:
            {
                int scale = Byte();
                int n = Byte(); if (n == 0) return (null, t);
                var b = Take(n);
                int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                ulong ticks = 0;
                for (int i = tl - 1; i >= 0; i--) ticks = ticks * 256 + b[i];
                for (int i = scale; i < 7; i++) ticks *= 10;
                if (t == 0x29) return (new TimeSpan((long)ticks), t);
                var date = new DateTime(1, 1, 1).AddDays(b[tl] | b[tl + 1] << 8 | b[tl + 2] << 16).AddTicks((long)ticks);
                if (t == 0x2B) date = date.AddMinutes(BitConverter.ToInt16(b, tl + 3));
                return (date, t);
            }
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
            {
                int max = UShort();
                bool text = t != 0xA5 && t != 0xAD;
                if (text) Take(5);
                byte[] b;
                if (max == 0xFFFF) b = Plp();
                else { int n = UShort(); b = n == 0xFFFF ? null : Take(n); }
                if (b == null) return (null, t);
                if (!text) return (b, t);
                return (t == 0xE7 || t == 0xEF ? Encoding.Unicode.GetString(b) : Latin1.GetString(b), t);
            }
            case 0x23: case 0x63: case 0x22:
            {
                Int();
                if (t != 0x22) Take(5);
                int n = Int();
                if (n == -1) return (null, t);
                var b = Take(n);
                return (t == 0x63 ? Encoding.Unicode.GetString(b) : t == 0x23 ? Latin1.GetString(b) : b, t);
            }
            case 0xF1:
            {
                if (Byte() != 0) { Unicode(Byte()); Unicode(Byte()); Unicode(UShort()); }
                var b = Plp();
                return (b == null ? null : Encoding.Unicode.GetString(b), t);
            }
            default:
                throw new NotSupportedException($"parameter type 0x{t:X2} at {p - 1}");
        }
    }

    static string ScaleText(System.Numerics.BigInteger v, int scale)
    {
        var s = System.Numerics.BigInteger.Abs(v).ToString().PadLeft(scale + 1, '0');
        if (scale > 0) s = s.Substring(0, s.Length - scale) + "." + s.Substring(s.Length - scale);
        return (v.Sign < 0 ? "-" : "") + s;
    }

    static DateTime DateTimeFrom(byte[] b)
    {
        int days = BitConverter.ToInt32(b, 0);
        uint ticks = BitConverter.ToUInt32(b, 4);
        return Tds.Base1900.AddDays(days).AddTicks((long)Math.Round(ticks * 10000000.0 / 300));
    }
}
