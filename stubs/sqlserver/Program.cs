// Stand-in for Microsoft SQL Server, which can't be had on this machine.
// A small TDS 7.4 listener (no encryption) for Mono's System.Data.SqlClient: it takes any login,
// runs SQL batches and sp_executesql calls with their parameters in SQLite (one database file),
// and answers with result sets, row counts and errors. The few T-SQL forms the program sends that
// SQLite lacks are turned into SQLite's: "select top N" and format(date, '.NET pattern').
// Options: --port N (1433), --db FILE (sqlserver.db), --schema FILE (T-SQL run on an empty database).
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

static class Program
{
    static string dbFile = "sqlserver.db";

    static int Main(string[] args)
    {
        int port = 1433;
        string schema = null;
        for (int i = 0; i + 1 < args.Length; i += 2)
        {
            if (args[i] == "--port") port = int.Parse(args[i + 1]);
            else if (args[i] == "--db") dbFile = args[i + 1];
            else if (args[i] == "--schema") schema = args[i + 1];
        }
        using (var conn = Open())
        {
            var cmd = conn.CreateCommand();
            cmd.CommandText = "select count(*) from sqlite_master where type = 'table'";
            if (Convert.ToInt64(cmd.ExecuteScalar()) == 0 && schema != null)
            {
                cmd.CommandText = SchemaToSqlite(File.ReadAllText(schema));
                cmd.ExecuteNonQuery();
                AddDateTriggers(conn);
            }
        }
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"sqlserver stand-in listening on 127.0.0.1:{port}, database {dbFile}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    // ---- SQLite side -------------------------------------------------------------------------

    static SqliteConnection Open()
    {
        var conn = new SqliteConnection("Data Source=" + dbFile + ";Default Timeout=30");
        conn.Open();
        conn.CreateFunction("format", (object value, string pattern) =>
        {
            var d = ToDate(value);
            // Only dates are formatted here, and any value that parses as no date gives null,
            // whereas SQL Server's FORMAT also formats numbers.
            return d.HasValue ? d.Value.ToString(pattern, CultureInfo.InvariantCulture) : null;
        });
        conn.CreateFunction("_todate", (object value) =>
        {
            var d = ToDate(value);
            // Text that parses as no date is stored as given, while SQL Server rejects such a
            // value for a datetime column with a conversion error.
            return d.HasValue ? (object)d.Value.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) : value;
        });
        return conn;
    }

    static readonly CultureInfo[] cultures = { CultureInfo.InvariantCulture, CultureInfo.CurrentCulture, new CultureInfo("zh-CN") };

    static DateTime? ToDate(object value)
    {
        if (value == null || value is DBNull) return null;
        if (value is DateTime dt) return dt;
        foreach (var c in cultures)
            if (DateTime.TryParse(value.ToString(), c, DateTimeStyles.None, out var d)) return d;
        return null;
    }

    // T-SQL table definitions into SQLite's: IDENTITY keys become autoincrement, (max) lengths go.
    static string SchemaToSqlite(string sql)
    {
        sql = Regex.Replace(sql, @"\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase);
        return Regex.Replace(sql, @"\(\s*max\s*\)", "", RegexOptions.IgnoreCase);
    }

    // SQL Server keeps datetime columns as dates whatever text they were given; these triggers
    // store every such value in one sortable form.
    static void AddDateTriggers(SqliteConnection conn)
    {
        var cols = new List<(string table, string col)>();
        var cmd = conn.CreateCommand();
        cmd.CommandText = "select m.name, p.name, p.type from sqlite_master m join pragma_table_info(m.name) p where m.type = 'table'";
        using (var r = cmd.ExecuteReader())
            while (r.Read())
                if (r.GetString(2).ToLowerInvariant().Contains("date")) cols.Add((r.GetString(0), r.GetString(1)));
        foreach (var (t, c) in cols)
        {
            cmd.CommandText =
                $"create trigger [{t}_{c}_i] after insert on [{t}] begin update [{t}] set [{c}] = _todate([{c}]) where rowid = new.rowid; end;" +
                $"create trigger [{t}_{c}_u] after update of [{c}] on [{t}] begin update [{t}] set [{c}] = _todate([{c}]) where rowid = new.rowid; end;";
            cmd.ExecuteNonQuery();
        }
    }

    static string ToSqlite(string sql)
    {
        var m = Regex.Match(sql, @"^\s*select\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase);
        if (m.Success)
            sql = "select " + m.Groups[1].Value + sql.Substring(m.Length).TrimEnd().TrimEnd(';') + " limit " + m.Groups[2].Value;
        return sql;
    }

    // ---- TDS side ----------------------------------------------------------------------------

    static void Serve(TcpClient client)
    {
        using (client)
        using (var conn = Open())
        {
            var stream = client.GetStream();
            try
            {
                while (true)
                {
                    var (type, msg) = ReadMessage(stream);
                    if (msg == null) return;
                    var w = new Tds();
                    switch (type)
                    {
                        case 0x12: Send(stream, 0x04, PreLogin()); continue;
                        case 0x10: Login(w, msg); break;
                        case 0x01:
                            int h = BitConverter.ToInt32(msg, 0);
                            Execute(w, conn, Encoding.Unicode.GetString(msg, h, msg.Length - h), null, 0xFD);
                            break;
                        case 0x03: Rpc(w, conn, msg); break;
                        case 0x06: w.Done(0xFD, 0x20, 0); break;
                        default: w.Done(0xFD, 0, 0); break;
                    }
                    Send(stream, 0x04, w.ToArray());
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
        }
    }

    static (int, byte[]) ReadMessage(NetworkStream s)
    {
        var body = new MemoryStream();
        int type = 0;
        while (true)
        {
            var head = ReadExact(s, 8);
            if (head == null) return (0, null);
            type = head[0];
            int len = (head[2] << 8) | head[3];
            var data = ReadExact(s, len - 8);
            if (data == null) return (0, null);
            body.Write(data);
            if ((head[1] & 1) != 0) return (type, body.ToArray());
        }
    }

    static byte[] ReadExact(NetworkStream s, int n)
    {
        var buf = new byte[n];
        int got = 0;
        while (got < n)
        {
            int k = s.Read(buf, got, n - got);
            if (k <= 0) return null;
            got += k;
        }
        return buf;
    }

    static void Send(NetworkStream s, byte type, byte[] data)
    {
        const int size = 4096;
        int pos = 0, id = 1;
        do
        {
            int n = Math.Min(size - 8, data.Length - pos);
            var p = new byte[n + 8];
            p[0] = type;
            p[1] = (byte)(pos + n >= data.Length ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8);
            p[3] = (byte)(n + 8);
            // Bytes 4 and 5, the SPID, stay zero in every packet, where SQL Server puts the
            // session's id.
            p[6] = (byte)id++;
            Array.Copy(data, pos, p, 8, n);
            s.Write(p);
            pos += n;
        } while (pos < data.Length);
    }

    static byte[] PreLogin()
    {
        // VERSION, ENCRYPTION = not supported, INSTOPT, THREADID (empty), MARS off.
        byte[][] values = { new byte[] { 16, 0, 0, 0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[0], new byte[] { 0 } };
        var ms = new MemoryStream();
        int offset = values.Length * 5 + 1;
        for (int i = 0; i < values.Length; i++)
        {
            ms.Write(new[] { (byte)i, (byte)(offset >> 8), (byte)offset, (byte)0, (byte)values[i].Length });
            offset += values[i].Length;
        }
        ms.WriteByte(0xFF);
        foreach (var v in values) ms.Write(v);
        return ms.ToArray();
    }

    static void Login(Tds w, byte[] msg)
    {
        // Only the database name is read from the login; the user name and password are never
        // checked, while SQL Server refuses a bad login.
        int off = BitConverter.ToUInt16(msg, 68), len = BitConverter.ToUInt16(msg, 70);
        // Whatever database is named, every query runs against the one SQLite file, whereas SQL
        // Server switches to that database or refuses one that does not exist.
        string db = len > 0 ? Encoding.Unicode.GetString(msg, off, len * 2) : "master";
        w.EnvChange(1, Tds.BVarchar(db), Tds.BVarchar("master"));
        w.EnvChange(7, new byte[] { 5, 0x09, 0x04, 0xD0, 0x00, 0x34 }, new byte[] { 0 });
        // The packet size is fixed here whatever the client asked for, where SQL Server reports
        // the size it settled on from the client's request.
        w.EnvChange(4, Tds.BVarchar("4096"), Tds.BVarchar("4096"));
        var ack = new MemoryStream();
        ack.WriteByte(1);
        ack.Write(new byte[] { 0x74, 0, 0, 4 });
        ack.Write(Tds.BVarchar("Microsoft SQL Server"));
        ack.Write(new byte[] { 10, 0, 0, 0 });
        w.Token(0xAD, ack.ToArray());
        w.Done(0xFD, 0, 0);
    }

    // sp_executesql: @stmt, @params, then one value a declared parameter.
    static void Rpc(Tds w, SqliteConnection conn, byte[] msg)
    {
        var r = new Reader(msg) { Pos = BitConverter.ToInt32(msg, 0) };
        int nameLen = r.U16();
        // The procedure's name or number is skipped unread, so every RPC runs as sp_executesql,
        // while SQL Server runs whichever procedure is named.
        if (nameLen == 0xFFFF) r.U16(); else r.Pos += nameLen * 2;
        r.U16();
        string stmt = null;
        var pars = new List<SqliteParameter>();
        for (int index = 0; r.Pos < msg.Length; index++)
        {
            string name = r.Str(r.U8());
            r.U8();
            object value = r.Value();
            if (index == 0) stmt = (string)value;
            else if (index > 1) pars.Add(new SqliteParameter(name, value ?? DBNull.Value));
        }
        Execute(w, conn, stmt, pars, 0xFE);
    }

    static void Execute(Tds w, SqliteConnection conn, string sql, List<SqliteParameter> pars, byte doneToken)
    {
        try
        {
            var cmd = conn.CreateCommand();
            cmd.CommandText = ToSqlite(sql);
            if (pars != null) cmd.Parameters.AddRange(pars.Where(p => Regex.IsMatch(sql, Regex.Escape(p.ParameterName) + @"\b", RegexOptions.IgnoreCase)));
            bool sent = false;
            var reader = cmd.ExecuteReader();
            do
            {
                if (reader.FieldCount == 0) continue;
                SendResult(w, reader, doneToken == 0xFE ? (byte)0xFF : (byte)0xFD);
                sent = true;
            } while (reader.NextResult());
            reader.Dispose();
            if (!sent)
            {
                // One DONE carries the reader's single RecordsAffected figure, where SQL Server
                // sends a DONE for each statement of a batch; a batch that also returned rows gets
                // no count for its changes at all.
                int n = reader.RecordsAffected;
                w.Done(doneToken == 0xFE ? (byte)0xFF : doneToken, (ushort)(n >= 0 ? 0x10 : 0), Math.Max(n, 0));
            }
            if (doneToken == 0xFE) { w.Token(0x79, BitConverter.GetBytes(0)); w.Done(0xFE, 0, 0); }
            else if (sent) w.Done(0xFD, 0, 0);
        }
        catch (SqliteException ex)
        {
            var e = new MemoryStream();
            // Every SQLite error goes out with the same number, state and severity and with
            // SQLite's own text, whereas SQL Server gives each kind of error its own number and
            // wording.
            e.Write(BitConverter.GetBytes(50000));
            e.WriteByte(1);
            e.WriteByte(16);
            e.Write(Tds.UsVarchar(ex.Message));
            e.Write(Tds.BVarchar("sqlserver"));
            e.Write(Tds.BVarchar(""));
            e.Write(BitConverter.GetBytes(1));
            w.Token(0xAA, e.ToArray());
            w.Done(doneToken, 0x02, 0);
        }
    }

    enum Col { Int, BigInt, Bit, Float, Date, Text, LongText }

    static void SendResult(Tds w, SqliteDataReader reader, byte doneToken)
    {
        int n = reader.FieldCount;
        var rows = new List<object[]>();
        var decl = new string[n];
        while (reader.Read())
        {
            var row = new object[n];
            for (int i = 0; i < n; i++)
            {
                row[i] = reader.GetValue(i);
                if (decl[i] == null && !(row[i] is DBNull)) decl[i] = reader.GetDataTypeName(i);
            }
            rows.Add(row);
        }
        var types = new Col[n];
        for (int i = 0; i < n; i++)
        {
            if (decl[i] == null) try { decl[i] = reader.GetDataTypeName(i); } catch (Exception) { decl[i] = "text"; }
            string d = (decl[i] ?? "text").ToLowerInvariant();
            // The type is chosen per result from the declared type and, for integers and text,
            // from the values in this result. The same column can therefore come back as int or
            // bigint, or as a length-limited or unlimited text type, from one query to the next,
            // unlike SQL Server's fixed column types.
            types[i] = d.Contains("bit") || d.Contains("bool") ? Col.Bit
                : d.Contains("int") ? (d == "bigint" || rows.Any(r => Int(r[i]) is long v && (v > int.MaxValue || v < int.MinValue)) ? Col.BigInt : Col.Int)
                : d.Contains("date") || d.Contains("time") ? Col.Date
                : d.Contains("dec") || d.Contains("num") || d.Contains("float") || d.Contains("real") || d.Contains("double") || d.Contains("money") ? Col.Float
                : rows.Any(r => !(r[i] is DBNull) && Convert.ToString(r[i], CultureInfo.InvariantCulture).Length > 4000) ? Col.LongText : Col.Text;
        }
        var meta = new MemoryStream();
        meta.Write(BitConverter.GetBytes((ushort)n));
        for (int i = 0; i < n; i++)
        {
            meta.Write(BitConverter.GetBytes(0));
            meta.Write(BitConverter.GetBytes((ushort)0x0009));
            switch (types[i])
            {
                case Col.Int: meta.Write(new byte[] { 0x26, 4 }); break;
                case Col.BigInt: meta.Write(new byte[] { 0x26, 8 }); break;
                case Col.Bit: meta.Write(new byte[] { 0x68, 1 }); break;
                case Col.Float: meta.Write(new byte[] { 0x6D, 8 }); break;
                case Col.Date: meta.Write(new byte[] { 0x6F, 8 }); break;
                case Col.Text: meta.Write(new byte[] { 0xE7, 0x40, 0x1F, 0x09, 0x04, 0xD0, 0x00, 0x34 }); break;
                default: meta.Write(new byte[] { 0xE7, 0xFF, 0xFF, 0x09, 0x04, 0xD0, 0x00, 0x34 }); break;
            }
            meta.Write(Tds.BVarchar(reader.GetName(i)));
        }
        w.Token(0x81, meta.ToArray());
        foreach (var row in rows)
        {
            var o = new MemoryStream();
            o.WriteByte(0xD1);
            for (int i = 0; i < n; i++) WriteValue(o, types[i], row[i]);
            w.Raw(o.ToArray());
        }
        w.Done(doneToken, 0x10 | 0x01, rows.Count, 0xC1);
    }

    static object Int(object v)
    {
        if (v is DBNull) return null;
        if (v is long l) return l;
        if (v is double f) return (long)f;
        return long.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), out var x) ? x : (object)null;
    }

    static void WriteValue(MemoryStream o, Col type, object v)
    {
        switch (type)
        {
            case Col.Int:
            case Col.BigInt:
                var l = Int(v) as long?;
                if (l == null) { o.WriteByte(0); break; }
                o.WriteByte(type == Col.Int ? (byte)4 : (byte)8);
                o.Write(type == Col.Int ? BitConverter.GetBytes((int)l.Value) : BitConverter.GetBytes(l.Value));
                break;
            case Col.Bit:
                var b = Int(v) as long?;
                if (b == null && v is string s) b = s.Equals("true", StringComparison.OrdinalIgnoreCase) ? 1 : s.Equals("false", StringComparison.OrdinalIgnoreCase) ? 0 : null;
                if (b == null) { o.WriteByte(0); break; }
                o.Write(new byte[] { 1, (byte)(b.Value != 0 ? 1 : 0) });
                break;
            case Col.Float:
                if (v is DBNull || !double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out var f)) { o.WriteByte(0); break; }
                o.WriteByte(8);
                o.Write(BitConverter.GetBytes(f));
                break;
            case Col.Date:
                var d = ToDate(v is DBNull ? null : v);
                if (d == null) { o.WriteByte(0); break; }
                var span = d.Value - new DateTime(1900, 1, 1);
                o.WriteByte(8);
                o.Write(BitConverter.GetBytes(span.Days));
                o.Write(BitConverter.GetBytes((uint)Math.Round((span - TimeSpan.FromDays(span.Days)).TotalMilliseconds * 0.3)));
                break;
            case Col.Text:
                if (v is DBNull) { o.Write(new byte[] { 0xFF, 0xFF }); break; }
                var t = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
                o.Write(BitConverter.GetBytes((ushort)t.Length));
                o.Write(t);
                break;
            default:
                if (v is DBNull) { o.Write(BitConverter.GetBytes(ulong.MaxValue)); break; }
                var x = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
                o.Write(BitConverter.GetBytes((ulong)x.Length));
                o.Write(BitConverter.GetBytes(x.Length));
                o.Write(x);
                o.Write(BitConverter.GetBytes(0));
                break;
        }
    }

    sealed class Tds
    {
        readonly MemoryStream ms = new MemoryStream();
        public void Raw(byte[] b) => ms.Write(b);
        public void Token(byte token, byte[] body)
        {
            ms.WriteByte(token);
            if (token == 0xAD || token == 0xAA || token == 0xE3) ms.Write(BitConverter.GetBytes((ushort)body.Length));
            ms.Write(body);
        }
        public void EnvChange(byte type, byte[] now, byte[] old) => Token(0xE3, new[] { type }.Concat(now).Concat(old).ToArray());
        // curcmd 0xC1 (SELECT) only after a result set: the client counts changed rows otherwise.
        public void Done(byte token, ushort status, long count, ushort curcmd = 0)
        {
            ms.WriteByte(token);
            ms.Write(BitConverter.GetBytes(status));
            ms.Write(BitConverter.GetBytes(curcmd));
            ms.Write(BitConverter.GetBytes(count));
        }
        public byte[] ToArray() => ms.ToArray();
        public static byte[] BVarchar(string s) => new[] { (byte)s.Length }.Concat(Encoding.Unicode.GetBytes(s)).ToArray();
        public static byte[] UsVarchar(string s) => BitConverter.GetBytes((ushort)s.Length).Concat(Encoding.Unicode.GetBytes(s)).ToArray();
    }

    // Reads RPC parameter values by their TYPE_INFO.
    sealed class Reader
    {
        readonly byte[] b;
        public int Pos;
        public Reader(byte[] data) { b = data; }
        public int U8() => b[Pos++];
        public int U16() { int v = BitConverter.ToUInt16(b, Pos); Pos += 2; return v; }
        public int I32() { int v = BitConverter.ToInt32(b, Pos); Pos += 4; return v; }
        public string Str(int chars) { var s = Encoding.Unicode.GetString(b, Pos, chars * 2); Pos += chars * 2; return s; }
        byte[] Bytes(int n) { var a = new byte[n]; Array.Copy(b, Pos, a, 0, n); Pos += n; return a; }

        public object Value()
        {
            int type = U8();
            switch (type)
            {
                case 0x26: case 0x68: case 0x6D: case 0x6F: // INTN, BITN, FLTN, DATETIMN
                    U8();
                    int n = U8();
                    if (n == 0) return null;
                    var v = Bytes(n);
                    if (type == 0x68) return (long)v[0];
                    if (type == 0x6D) return n == 4 ? BitConverter.ToSingle(v, 0) : BitConverter.ToDouble(v, 0);
                    if (type == 0x6F)
                    {
                        var d = n == 4
                            ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2))
                            : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(v, 4) / 0.3));
                        return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
                    }
                    return n == 1 ? v[0] : n == 2 ? BitConverter.ToInt16(v, 0) : n == 4 ? BitConverter.ToInt32(v, 0) : BitConverter.ToInt64(v, 0);
                case 0x6A: case 0x6C: // DECIMALN, NUMERICN
                    U8(); U8();
                    int scale = U8(), len = U8();
                    if (len == 0) return null;
                    bool positive = U8() == 1;
                    var mag = Bytes(len - 1);
                    var big = new System.Numerics.BigInteger(mag.Concat(new byte[] { 0 }).ToArray());
                    // Decimal and numeric parameters become double, so digits beyond double
                    // precision are lost, where SQL Server keeps the exact value.
                    var dec = (double)big / Math.Pow(10, scale);
                    return positive ? dec : -dec;
                case 0xE7: case 0xA7: case 0xAF: case 0xEF: case 0xA5: case 0xAD: // character and binary kinds
                    int max = U16();
                    if (type != 0xA5 && type != 0xAD) Pos += 5;
                    byte[] data;
                    if (max == 0xFFFF)
                    {
                        long total = BitConverter.ToInt64(b, Pos);
                        Pos += 8;
                        if (total == -1) return null;
                        var ms = new MemoryStream();
                        for (int c = I32(); c > 0; c = I32()) ms.Write(Bytes(c));
                        data = ms.ToArray();
                    }
                    else
                    {
                        int l = U16();
                        if (l == 0xFFFF) return null;
                        data = Bytes(l);
                    }
                    if (type == 0xA5 || type == 0xAD) return data;
                    // Non-Unicode text is decoded with one fixed code page, and the collation
                    // bytes skipped above are ignored; SQL Server uses the collation's code page.
                    return type == 0xE7 || type == 0xEF ? Encoding.Unicode.GetString(data) : Encoding.GetEncoding(28591).GetString(data);
                case 0x63: case 0x23: // NTEXT, TEXT
                    I32();
                    Pos += 5;
                    int tl = I32();
                    if (tl == -1) return null;
                    var txt = Bytes(tl);
                    return type == 0x63 ? Encoding.Unicode.GetString(txt) : Encoding.GetEncoding(28591).GetString(txt);
                default:
                    throw new InvalidDataException("parameter type 0x" + type.ToString("X2") + " is not known to the stand-in");
            }
        }
    }
}
