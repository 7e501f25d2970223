// Stand-in for Microsoft SQL Server: a small TDS server over SQLite, for running and testing the program here.
// It speaks just enough TDS 7.4 (PRELOGIN without encryption, LOGIN7 with any user/password, SQL batches) for
// System.Data.SqlClient, and translates the few T-SQL forms the program sends into SQLite.
// Each schema is one SQLite file in the data folder (dbo.sqlite, CDN.sqlite, ...), attached under the schema's name.
// Usage: dotnet SqlServerStandIn.dll <port> <data folder>
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Microsoft.Data.Sqlite;

static class Program
{
    const int PacketSize = 4096;
    const RegexOptions IC = RegexOptions.IgnoreCase;
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    static readonly object Lock = new object();
    /// <summary>
    /// Every client shares this one in-memory connection and its attached files, so a transaction,
    /// temp table or setting started by one client is seen by all, unlike SQL Server's separate
    /// sessions.
    /// </summary>
    static SqliteConnection Db;

    static void Main(string[] args)
    {
        if (args.Length < 2) { Console.Error.WriteLine("usage: SqlServerStandIn <port> <data folder>"); Environment.Exit(2); }
        int port = int.Parse(args[0]);
        string dir = Path.GetFullPath(args[1]);
        Directory.CreateDirectory(dir);
        Db = new SqliteConnection("Data Source=:memory:");
        Db.Open();
        var schemas = new List<string> { "dbo", "CDN" };
        foreach (var f in Directory.GetFiles(dir, "*.sqlite"))
        {
            var s = Path.GetFileNameWithoutExtension(f);
            if (!schemas.Contains(s, StringComparer.OrdinalIgnoreCase)) schemas.Add(s);
        }
        foreach (var s in schemas)
            using (var c = Db.CreateCommand())
            {
                c.CommandText = "ATTACH DATABASE $f AS \"" + s.Replace("\"", "\"\"") + "\"";
                c.Parameters.AddWithValue("$f", Path.Combine(dir, s + ".sqlite"));
                c.ExecuteNonQuery();
            }
        using (var c = Db.CreateCommand())
        {
            c.CommandText = "CREATE TABLE IF NOT EXISTS CDN.Kontrahenci (Knt_KntID int, Knt_Nazwa1 nvarchar, Knt_Nazwa2 nvarchar, " +
                "Knt_Nazwa3 nvarchar, Knt_Telefon1 nvarchar, Knt_Telefon2 nvarchar);" +
                "CREATE TABLE IF NOT EXISTS CDN.DokDefinicje (DDf_DDfID int, DDf_Symbol nvarchar, DDf_Nazwa nvarchar, DDf_Klasa int);";
            c.ExecuteNonQuery();
        }
        // UPPER as VB's UCase does it (Polish letters too); SQLite's own upper() knows ASCII only.
        Db.CreateFunction("upper", (object o) => o is string s ? s.ToUpperInvariant() : o, true);

        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine("listening on 127.0.0.1:" + port);
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    // ---- connection loop -------------------------------------------------------------------------------------------

    static void Serve(TcpClient client)
    {
        using (client)
            try
            {
                var ns = client.GetStream();
                while (true)
                {
                    int type = ReadMessage(ns, out var data);
                    if (type < 0) return;
                    var w = new BinaryWriter(new MemoryStream());
                    switch (type)
                    {
                        case 0x12: PreLogin(w); break;
                        case 0x10: Login(w, data); break;
                        case 0x01: Batch(w, data); break;
                        // Nothing is cancelled here: each batch has already run to its end before
                        // the next message is read, whereas SQL Server stops the running request.
                        case 0x06: Done(w, 0x20, 0); break; // ATTENTION: acknowledge
                        default: Error(w, "Unsupported request (TDS packet type " + type + ")."); Done(w, 2, 0); break;
                    }
                    Send(ns, ((MemoryStream)w.BaseStream).ToArray());
                }
            }
            catch (Exception) { }
    }

    static byte[] ReadFull(Stream s, int n)
    {
        var b = new byte[n];
        for (int o = 0; o < n;)
        {
            int r = s.Read(b, o, n - o);
            if (r <= 0) return null;
            o += r;
        }
        return b;
    }

    // Reads one message, joining its packets up to the one with the EOM bit; returns the packet type or -1 at end.
    static int ReadMessage(Stream s, out byte[] data)
    {
        var ms = new MemoryStream();
        int type = -1;
        data = null;
        while (true)
        {
            var h = ReadFull(s, 8);
            if (h == null) return -1;
            if (type < 0) type = h[0];
            int len = h[2] << 8 | h[3];
            var body = len > 8 ? ReadFull(s, len - 8) : new byte[0];
            if (body == null) return -1;
            ms.Write(body, 0, body.Length);
            if ((h[1] & 1) != 0) break;
        }
        data = ms.ToArray();
        return type;
    }

    // Sends a tabular-result message split into packets of at most PacketSize bytes.
    static void Send(Stream s, byte[] p)
    {
        int o = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(PacketSize - 8, p.Length - o);
            var h = new byte[] { 0x04, (byte)(o + n >= p.Length ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0x33, id++, 0 };
            s.Write(h, 0, 8);
            s.Write(p, o, n);
            o += n;
        } while (o < p.Length);
        s.Flush();
    }

    // ---- tokens ----------------------------------------------------------------------------------------------------

    static void PreLogin(BinaryWriter w)
    {
        // VERSION at offset 11 (6 bytes), ENCRYPTION at 17 (1 byte: NOT_SUP), terminator
        w.Write(new byte[] { 0x00, 0, 11, 0, 6, 0x01, 0, 17, 0, 1, 0xFF, 15, 0, 0x07, 0xD0, 0, 0, 0x02 });
    }

    static void BVarChar(BinaryWriter w, string s)
    {
        if (s.Length > 255) s = s.Substring(0, 255);
        w.Write((byte)s.Length);
        w.Write(Encoding.Unicode.GetBytes(s));
    }

    static void EnvChange(BinaryWriter w, byte type, string now, string old)
    {
        w.Write((byte)0xE3);
        w.Write((ushort)(3 + 2 * (now.Length + old.Length)));
        w.Write(type);
        BVarChar(w, now);
        BVarChar(w, old);
    }

    static void Login(BinaryWriter w, byte[] d)
    {
        string db = "master";
        try
        {
            int ib = BitConverter.ToUInt16(d, 68), cch = BitConverter.ToUInt16(d, 70);
            if (cch > 0) db = Encoding.Unicode.GetString(d, ib, cch * 2);
        }
        catch (Exception) { }
        // The database named at login is reported as current without any check that it exists,
        // where SQL Server refuses a login to an unknown database.
        EnvChange(w, 1, db, "master");
        w.Write((byte)0xE3); w.Write((ushort)8); w.Write((byte)7); w.Write((byte)5); w.Write(Collation); w.Write((byte)0);
        EnvChange(w, 4, PacketSize.ToString(), PacketSize.ToString());
        const string prog = "Microsoft SQL Server";
        w.Write((byte)0xAD);
        w.Write((ushort)(1 + 4 + 1 + 2 * prog.Length + 4));
        w.Write((byte)1);
        w.Write(new byte[] { 0x74, 0x00, 0x00, 0x04 }); // TDS 7.4, big-endian here
        BVarChar(w, prog);
        w.Write(new byte[] { 15, 0, 0x07, 0xD0 });
        Done(w, 0, 0);
    }

    // status: 1 MORE, 2 ERROR, 0x10 COUNT, 0x20 ATTN
    static void Done(BinaryWriter w, int status, long count)
    {
        w.Write((byte)0xFD);
        w.Write((ushort)status);
        w.Write((ushort)0);
        w.Write(count);
    }

    static void Error(BinaryWriter w, string msg)
    {
        if (msg.Length > 2000) msg = msg.Substring(0, 2000);
        const string srv = "SqlServerStandIn";
        w.Write((byte)0xAA);
        w.Write((ushort)(4 + 1 + 1 + 2 + 2 * msg.Length + 1 + 2 * srv.Length + 1 + 4));
        // Every error goes out as number 50000, state 1, severity 16, whatever failed, where SQL
        // Server sends the number of the specific error.
        w.Write(50000);
        w.Write((byte)1);
        w.Write((byte)16);
        w.Write((ushort)msg.Length);
        w.Write(Encoding.Unicode.GetBytes(msg));
        BVarChar(w, srv);
        w.Write((byte)0);
        w.Write(1);
    }

    // ---- SQL batches -----------------------------------------------------------------------------------------------

    static void Batch(BinaryWriter w, byte[] d)
    {
        int skip = d.Length >= 4 ? BitConverter.ToInt32(d, 0) : 0; // ALL_HEADERS
        if (skip < 4 || skip > d.Length || skip % 2 != 0) skip = 0;
        string sql = Encoding.Unicode.GetString(d, skip, d.Length - skip);
        var ms = (MemoryStream)w.BaseStream;
        lock (Lock)
        {
            List<string> stmts;
            try { stmts = Translate(sql); }
            catch (Exception e) { Error(w, e.Message); Done(w, 2, 0); return; }
            for (int i = 0; i < stmts.Count; i++)
            {
                long pos = ms.Length;
                try { Run(w, stmts[i], i < stmts.Count - 1 ? 1 : 0); }
                catch (Exception e)
                {
                    // The first failing statement ends the batch and its partial output is
                    // discarded, while SQL Server by default goes on with later statements after
                    // most statement-level errors.
                    ms.SetLength(pos);
                    Error(w, e is SqliteException se ? Regex.Replace(se.Message, @"^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline) : e.Message);
                    Done(w, 2, 0);
                    return;
                }
            }
            if (stmts.Count == 0) Done(w, 0, 0);
        }
    }

    static void Run(BinaryWriter w, string sql, int more)
    {
        using (var cmd = Db.CreateCommand())
        {
            cmd.CommandText = sql;
            using (var r = cmd.ExecuteReader())
            {
                int n = r.FieldCount;
                if (n == 0)
                {
                    bool dml = Regex.IsMatch(sql, @"^\s*(INSERT|UPDATE|DELETE)\b", IC);
                    Done(w, more | (dml ? 0x10 : 0), dml ? Math.Max(0, r.RecordsAffected) : 0);
                    return;
                }
                bool has = r.Read();
                var types = new byte[n];
                w.Write((byte)0x81);
                w.Write((ushort)n);
                for (int i = 0; i < n; i++)
                {
                    string t = "";
                    try { t = (r.GetDataTypeName(i) ?? "").ToLowerInvariant(); } catch (Exception) { }
                    // Only bit, int and nvarchar(4000) columns exist here: a column declared
                    // bigint, datetime or decimal, for example, is sent as text, unlike SQL
                    // Server, which sends its own type.
                    types[i] = t.StartsWith("bit") ? (byte)0x68 : t == "int" || t == "integer" ? (byte)0x26 : (byte)0xE7;
                    w.Write(0); // UserType
                    w.Write((ushort)1); // nullable
                    w.Write(types[i]);
                    if (types[i] == 0xE7) { w.Write((ushort)8000); w.Write(Collation); }
                    else w.Write((byte)(types[i] == 0x26 ? 4 : 1));
                    BVarChar(w, r.GetName(i) ?? "");
                }
                long rows = 0;
                for (; has; has = r.Read(), rows++)
                {
                    w.Write((byte)0xD1);
                    for (int i = 0; i < n; i++)
                    {
                        object v = r.IsDBNull(i) ? null : r.GetValue(i);
                        if (types[i] == 0xE7)
                        {
                            if (v == null) { w.Write((ushort)0xFFFF); continue; }
                            string s = v is byte[] b ? Encoding.UTF8.GetString(b) : Convert.ToString(v, CultureInfo.InvariantCulture);
                            // Strings are cut at 4000 characters here, where SQL Server returns an
                            // nvarchar(max) value whole.
                            if (s.Length > 4000) s = s.Substring(0, 4000);
                            w.Write((ushort)(2 * s.Length));
                            w.Write(Encoding.Unicode.GetBytes(s));
                            continue;
                        }
                        long? x = ToLong(v);
                        if (x == null) w.Write((byte)0);
                        else if (types[i] == 0x26) { w.Write((byte)4); w.Write(unchecked((int)x.Value)); }
                        else { w.Write((byte)1); w.Write((byte)(x.Value != 0 ? 1 : 0)); }
                    }
                }
                Done(w, more, rows);
            }
        }
    }

    static long? ToLong(object v)
    {
        if (v == null) return null;
        if (v is string s && bool.TryParse(s, out var b)) return b ? 1 : 0;
        try { return Convert.ToInt64(v, CultureInfo.InvariantCulture); } catch (Exception) { return null; }
    }

    // ---- T-SQL -> SQLite -------------------------------------------------------------------------------------------

    static readonly Regex IfNotExists = new Regex(@"\bIF\s+NOT\s+EXISTS\s*\(\s*SELECT\s+\*\s+FROM\s+sys\.objects\b.*?\btype\s+in\s*\(\s*N?'U'\s*\)\s*\)\s*CREATE\s+TABLE\b", IC | RegexOptions.Singleline);
    static readonly Regex Identity = new Regex(@"\[?\bint\b\]?\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?", IC);
    static readonly Regex PrimaryKey = new Regex(@",?\s*\bCONSTRAINT\s+\S+\s+PRIMARY\s+KEY(?:\s+(?:NON)?CLUSTERED)?\s*\(([^)]*)\)(?:\s*WITH\s*\([^)]*\))?", IC);
    static readonly Regex Top = new Regex(@"^(\s*SELECT\s+)TOP\s*\(?\s*(\d+)\s*\)?", IC);

    // Splits a batch into SQLite statements. String literals (kept whole) are separate segments, so only code is rewritten.
    static List<string> Translate(string sql)
    {
        sql = IfNotExists.Replace(sql, ";CREATE TABLE IF NOT EXISTS");
        var stmts = new List<List<string>> { new List<string>() };
        for (int i = 0; i < sql.Length;)
        {
            if (sql[i] == '\'')
            {
                int j = i + 1;
                while (j < sql.Length && (sql[j] != '\'' || (j + 1 < sql.Length && sql[j + 1] == '\''))) j += sql[j] == '\'' ? 2 : 1;
                j = Math.Min(j + 1, sql.Length);
                stmts[stmts.Count - 1].Add(sql.Substring(i, j - i));
                i = j;
            }
            else
            {
                int j = sql.IndexOf('\'', i);
                if (j < 0) j = sql.Length;
                var parts = sql.Substring(i, j - i).Split(';');
                stmts[stmts.Count - 1].Add(parts[0]);
                for (int k = 1; k < parts.Length; k++) stmts.Add(new List<string> { parts[k] });
                i = j;
            }
        }
        var result = new List<string>();
        foreach (var g in stmts)
        {
            bool ident = g.Any(s => !IsLit(s) && Identity.IsMatch(s));
            string limit = "";
            for (int k = 0; k < g.Count; k++)
            {
                if (IsLit(g[k])) continue;
                string s = g[k];
                s = Regex.Replace(s, @"\bSET\s+\w+\s+(ON|OFF)\b", "", IC);
                s = Regex.Replace(s, @"\bTEXTIMAGE_ON\s+\[PRIMARY\]|\bON\s+\[PRIMARY\]", "", IC);
                s = Regex.Replace(s, @"(\]\s+)\[(\w+)\]", "$1$2"); // [col] [type] -> [col] type
                s = Identity.Replace(s, "INTEGER PRIMARY KEY AUTOINCREMENT");
                s = PrimaryKey.Replace(s, m => ident ? "" : ", PRIMARY KEY (" + m.Groups[1].Value + ")");
                // Only a TOP right after a statement's opening SELECT becomes LIMIT; TOP in a
                // subquery, UPDATE or DELETE reaches SQLite unchanged, though SQL Server accepts
                // it there.
                if (k == 0) s = Top.Replace(s, m => { limit = " LIMIT " + m.Groups[2].Value; return m.Groups[1].Value; });
                if (k + 1 < g.Count && IsLit(g[k + 1]))
                {
                    s = Regex.Replace(s, @"(?<![\w@#$])N$", "", IC); // N'...' -> '...'
                    s = Regex.Replace(s, @"\+\s*$", "|| ");        // + beside a literal concatenates
                }
                if (k > 0 && IsLit(g[k - 1])) s = Regex.Replace(s, @"^\s*\+", " ||");
                g[k] = s;
            }
            var st = string.Concat(g);
            if (st.Trim().Length > 0) result.Add(st + limit);
        }
        return result;
    }

    static bool IsLit(string s) => s.Length > 0 && s[0] == '\'';
}
