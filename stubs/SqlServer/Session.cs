// Stand-in for Microsoft SQL Server: one client connection. Runs batches and RPC calls statement by
// statement: control flow and variables here, plain statements (rewritten) on MariaDB.
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Text;
using MySqlConnector;

namespace SqlServerStandIn;

public sealed class Var { public List<Tok> Type; public object Value; public bool IsString; }

sealed class Frame
{
    public Dictionary<string, Var> Vars = new();
    public bool InProc;
    public string Proc = "";
    public HashSet<string> TableVars = new();
    public HashSet<string> StringVars => Vars.Where(v => v.Value.IsString).Select(v => v.Key).ToHashSet();
}

sealed class ReturnEx : Exception { public object Value; }
sealed class LoopEx : Exception { public bool Break; }

public sealed partial class Session
{
    readonly TdsConn _tds;
    readonly TcpClient _client;
    MySqlConnection _my;
    TokenWriter W;
    public string Db = "master", LoginDb = "master";
    bool _noCount; int _tranCount; long _rowCount;
    readonly Dictionary<string, (List<Tok> select, Queue<object[]> rows)> _cursors = new();
    int _fetchStatus = -1; TsqlError _lastError;
    readonly HashSet<string> Tmp = new(StringComparer.OrdinalIgnoreCase); // temporary tables made by this connection
    static readonly Dictionary<string, ProcDef> ProcCache = new();

    public Session(TcpClient c) { _client = c; _tds = new TdsConn(c.GetStream()); }

    public void Run()
    {
        try
        {
            using (_client)
            {
                if (_tds.ReadMessage(out var pre) != 0x12) return;
                _tds.Send(0x04, TdsConn.PreLoginReply());
                if (_tds.ReadMessage(out var login) != 0x10) return;
                if (!Login(login)) return;
                while (true)
                {
                    int type = _tds.ReadMessage(out var data, out int status);
                    if (type < 0) break;
                    W = new TokenWriter();
                    if ((status & 0x18) != 0) Reset();
                    // An attention is answered at once with a DONE marked as acknowledged, and no
                    // statement is ever cancelled, unlike on SQL Server: each batch runs to its
                    // end before the next message is read.
                    if (type == 0x06) { W.Done(0xFD, 0x20, 0, 0); }
                    else if (type == 0x01) Batch(Encoding.Unicode.GetString(data, RpcReader.SkipHeaders(data), data.Length - RpcReader.SkipHeaders(data)));
                    else if (type == 0x03) Rpc(data);
                    else if (type == 0x0E) TranManager(data);
                    else W.Done(0xFD, 0, 0, 0);
                    _tds.Send(0x04, W.ToArray());
                }
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { _my?.Dispose(); }
    }

    /// <summary>A pooled connection handed out again: back to the login's database and settings.</summary>
    void Reset()
    {
        if (_tranCount > 0) { _tranCount = 0; Exec("ROLLBACK"); }
        _noCount = false;
        if (!string.Equals(Db, LoginDb, StringComparison.OrdinalIgnoreCase) && DbExists(LoginDb)) { _my.ChangeDatabase(LoginDb); Db = LoginDb; }
        foreach (var t in Tmp) Exec($"DROP TEMPORARY TABLE IF EXISTS `{t}`");
        Tmp.Clear();
    }

    bool Login(byte[] data)
    {
        var (user, pwd, db, packet) = TdsConn.ParseLogin(data);
        if (packet >= 512 && packet <= 32767) _tds.PacketSize = packet;
        W = new TokenWriter();
        try
        {
            if (Server.Logins != null && !(Server.Logins.TryGetValue(user, out var pw) && pw == pwd)) throw new TsqlError(18456, 14, $"Login failed for user '{user}'.");
            _my = new MySqlConnection(Server.MySqlConnectionString);
            _my.Open();
            Exec("SET SESSION sql_mode='STRICT_TRANS_TABLES,NO_ENGINE_SUBSTITUTION,NO_AUTO_VALUE_ON_ZERO'");
            if (string.IsNullOrEmpty(db)) db = "master";
            if (!DbExists(db)) throw new TsqlError(4060, 11, $"Cannot open database \"{db}\" requested by the login. The login failed.");
            _my.ChangeDatabase(db);
        }
        catch (Exception e)
        {
            // Any failure that is not a TsqlError becomes 18456 with the MariaDB message appended,
            // whereas SQL Server tells the client no more than that the login failed.
            var err = e as TsqlError ?? new TsqlError(18456, 14, $"Login failed for user '{user}'. {e.Message}");
            W.Message(true, err.Number, err.Class, err.Message);
            W.Done(0xFD, 2, 0, 0);
            _tds.Send(0x04, W.ToArray());
            return false;
        }
        Db = LoginDb = db;
        W.EnvChange(1, db, "master");
        W.Message(false, 5701, 0, $"Changed database context to '{db}'.");
        W.EnvChangeBytes(7, TokenWriter.Collation, Array.Empty<byte>());
        W.EnvChange(2, "us_english", "");
        W.LoginAck();
        W.EnvChange(4, _tds.PacketSize.ToString(), "4096");
        W.Done(0xFD, 0, 0, 0);
        _tds.Send(0x04, W.ToArray());
        return true;
    }

    public bool DbExists(string db)
    {
        using var c = new MySqlCommand("SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name = @n", _my);
        c.Parameters.AddWithValue("@n", db);
        return Convert.ToInt32(c.ExecuteScalar()) > 0;
    }

    void Exec(string sql) { using var c = new MySqlCommand(sql, _my); c.ExecuteNonQuery(); }

    // ---- batches, RPC, transactions --------------------------------------------------------------

    void Batch(string sql)
    {
        var f = new Frame();
        try
        {
            ExecList(new Parser(sql).ParseAll(), f);
            W.Done(0xFD, 0, 0, 0);
        }
        catch (Exception e) { Error(e, f); W.Done(0xFD, 2, 0, 0); }
    }

    void Error(Exception e, Frame f)
    {
        var err = Map(e);
        Console.WriteLine($"[{Db}] error {err.Number}: {err.Message}");
        W.Message(true, err.Number, err.Class, err.Message, f.Proc);
    }

    void Rpc(byte[] data)
    {
        var f = new Frame();
        try
        {
            var r = new RpcReader(data);
            string name = r.ReadProcName();
            var ps = new List<RpcParam>(); RpcParam p;
            while (r.More && (p = r.ReadParam()) != null) ps.Add(p);
            if (name is "#10" || name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                string stmt = ps[0].Value as string ?? "";
                var decl = ps.Count > 1 && ps[1].Name is "" or "@params" ? ParseDecls(ps[1].Value as string ?? "") : new();
                foreach (var q in ps.Skip(decl.Count > 0 || ps.Count > 1 && ps[1].Name == "@params" ? 2 : 1))
                {
                    string n = q.Name.ToLowerInvariant();
                    decl.TryGetValue(n, out var type);
                    f.Vars[n] = new Var { Type = type, Value = q.Value, IsString = q.Value is string };
                }
                ExecList(new Parser(stmt).ParseAll(), f);
                foreach (var q in ps.Where(q => q.Output))
                    W.ReturnValue(ps.IndexOf(q), q.Name, OutCol(q), f.Vars[q.Name.ToLowerInvariant()].Value);
                W.Done(0xFE, 0, 0xE0, 0);
                return;
            }
            var args = ps.Select(q => (name: q.Name.ToLowerInvariant(), value: q.Value, output: q.Output)).ToList();
            object ret = CallProc(name, args, f, out var outs);
            W.ReturnStatus(Convert.ToInt32(ret ?? 0));
            int k = 0;
            foreach (var q in ps) { if (q.Output) W.ReturnValue(ps.IndexOf(q), q.Name, OutCol(q), outs[k]); if (q.Output) k++; }
            W.Done(0xFE, 0, 0xE0, 0);
        }
        catch (Exception e) { Error(e, f); W.Done(0xFE, 2, 0xE0, 0); }
    }

    static Col OutCol(RpcParam q) => q.Type switch
    {
        0x26 or 0x30 or 0x34 or 0x38 or 0x7F => new Col { Type = 0x26, Len = q.MaxLen is 1 or 2 or 4 or 8 ? q.MaxLen : 4 },
        0x6A or 0x6C => new Col { Type = 0x6A, Prec = q.Prec == 0 ? (byte)38 : q.Prec, Scale = q.Scale },
        0x6E or 0x3C or 0x7A => new Col { Type = 0x6A, Prec = 19, Scale = 4 },
        0x6D or 0x3E or 0x3B => new Col { Type = 0x6D, Len = 8 },
        0x6F or 0x3D or 0x3A or 0x28 or 0x2A => new Col { Type = 0x6F, Len = 8 },
        0x68 or 0x32 => new Col { Type = 0x68, Len = 1 },
        0xA5 or 0xAD or 0x22 => new Col { Type = 0xA5, Len = 0xFFFF },
        _ => new Col { Type = 0xE7, Len = 0xFFFF },
    };

    static Dictionary<string, List<Tok>> ParseDecls(string s)
    {
        var r = new Dictionary<string, List<Tok>>();
        var t = TSql.Lex(s); string cur = null; int depth = 0;
        foreach (var x in t)
        {
            if (x.IsSym("(")) depth++; if (x.IsSym(")")) depth--;
            if (x.Kind == K.Var && depth == 0) { cur = x.Text.ToLowerInvariant(); r[cur] = new(); }
            else if (cur != null && !(x.IsSym(",") && depth == 0) && !x.Is("OUTPUT") && !x.Is("OUT")) r[cur].Add(x);
        }
        return r;
    }

    void TranManager(byte[] data)
    {
        int p = RpcReader.SkipHeaders(data);
        int req = BinaryPrimitives.ReadUInt16LittleEndian(data.AsSpan(p));
        var desc = new byte[8]; desc[0] = 1;
        try
        {
            if (req == 5) { Tran("BEGIN"); W.EnvChangeBytes(8, desc, Array.Empty<byte>()); }
            else if (req == 7) { Tran("COMMIT"); W.EnvChangeBytes(9, Array.Empty<byte>(), desc); }
            else if (req == 8) { Tran("ROLLBACK"); W.EnvChangeBytes(10, Array.Empty<byte>(), desc); }
            // Other transaction-manager requests, such as a save point, get a plain DONE and
            // nothing is done. The descriptor is always the fixed value 1, where SQL Server hands
            // out a new one for each transaction.
            W.Done(0xFD, 0, 0, 0);
        }
        catch (Exception e) { Error(e, new Frame()); W.Done(0xFD, 2, 0, 0); }
    }

    void Tran(string what)
    {
        if (what == "BEGIN") { if (_tranCount++ == 0) Exec("START TRANSACTION"); }
        else if (what == "COMMIT")
        {
            if (_tranCount == 0) throw new TsqlError(3902, 16, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            if (--_tranCount == 0) Exec("COMMIT");
        }
        else
        {
            if (_tranCount == 0) throw new TsqlError(3903, 16, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            _tranCount = 0; Exec("ROLLBACK");
        }
    }

    // ---- statements --------------------------------------------------------------------------------

    void ExecList(List<Stmt> list, Frame f) { foreach (var s in list) ExecStmt(s, f); }

    void ExecStmt(Stmt s, Frame f)
    {
        switch (s.Kind)
        {
            case "noop": break;
            case "block": ExecList(s.Body, f); break;
            case "if":
                if (Truth(s.Toks, f)) ExecStmt(s.Then, f); else if (s.Else != null) ExecStmt(s.Else, f);
                break;
            case "while":
                while (Truth(s.Toks, f))
                {
                    try { ExecList(s.Body, f); }
                    catch (LoopEx l) { if (l.Break) break; }
                }
                break;
            case "break": throw new LoopEx { Break = true };
            case "continue": throw new LoopEx();
            case "declare":
                foreach (var (name, type, init) in s.Decls)
                {
                    var v = new Var { Type = type, IsString = IsStringType(type) };
                    f.Vars[name] = v;
                    if (init != null) v.Value = Coerce(Eval(init, f), v);
                }
                break;
            case "set":
                if (!f.Vars.TryGetValue(s.Name, out var sv)) throw Undeclared(s.Name);
                sv.Value = Coerce(Eval(s.Toks, f), sv);
                break;
            case "setopt":
                // A setopt statement changes nothing here unless its first token is NOCOUNT, so
                // any other option it carries has no effect, unlike on SQL Server.
                if (s.Toks.Count >= 2 && s.Toks[0].Is("NOCOUNT")) _noCount = s.Toks[1].Is("ON");
                break;
            case "return": throw new ReturnEx { Value = s.Toks.Count > 0 ? Eval(s.Toks, f) : 0 };
            case "print": W.Message(false, 0, 0, Convert.ToString(Eval(s.Toks, f)) ?? "", f.Proc); break;
            case "raiserror":
                {
                    var g = s.Toks.Count > 0 && s.Toks[0].IsSym("(") ? TSql.Tree(s.Toks, 0, s.Toks.Count)[0].Items : s.Toks;
                    var first = g.TakeWhile(t => !t.IsSym(",")).ToList();
                    // The number is always 50000 and the severity 16, and only the first argument
                    // is used, with no %d or %s substitution. SQL Server takes the given severity
                    // and state, and at severity 10 or less it only prints a message.
                    throw new TsqlError(50000, 16, Convert.ToString(Eval(first, f)));
                }
            case "tran": Tran(s.Name); break;
            case "try":
                try { ExecList(s.Body, f); }
                catch (Exception e) when (e is not ReturnEx and not LoopEx) { _lastError = Map(e); ExecStmt(s.Then, f); }
                break;
            case "tablevar":
                {
                    f.TableVars.Add(s.Name);
                    // Each table variable is a MariaDB table named #tv_ plus its name, and a
                    // second DECLARE of the same name on this connection drops and replaces it,
                    // while in SQL Server each scope has its own.
                    string t = "#tv_" + s.Name.TrimStart('@');
                    Exec($"DROP TEMPORARY TABLE IF EXISTS `{t}`");
                    var toks = new List<Tok> { Tok.W("CREATE"), Tok.W("TABLE"), new Tok { Kind = K.Ident, Text = t } }; toks.AddRange(s.Toks);
                    using var c = Command(toks, f); c.ExecuteNonQuery();
                    break;
                }
            case "cursor": _cursors[s.Name] = (s.Toks, null); break;
            case "open":
                {
                    if (!_cursors.TryGetValue(s.Name, out var cur)) throw new TsqlError(16916, 16, $"A cursor with the name '{s.Name}' does not exist.");
                    var rows = new Queue<object[]>();
                    Query(cur.select, f, rd => { while (rd.Read()) { var v = new object[rd.FieldCount]; rd.GetValues(v); rows.Enqueue(v); } });
                    _cursors[s.Name] = (cur.select, rows);
                    break;
                }
            case "fetch":
                {
                    if (!_cursors.TryGetValue(s.Name, out var cur) || cur.rows == null) throw new TsqlError(16917, 16, "Cursor is not open.");
                    if (cur.rows.Count == 0) { _fetchStatus = -1; break; }
                    var row = cur.rows.Dequeue(); _fetchStatus = 0;
                    for (int i = 0; i < s.Toks.Count && i < row.Length; i++)
                    {
                        if (!f.Vars.TryGetValue(s.Toks[i].Text.ToLowerInvariant(), out var v)) throw Undeclared(s.Toks[i].Text);
                        v.Value = Coerce(row[i] is DBNull ? null : row[i], v);
                    }
                    break;
                }
            case "close": if (_cursors.TryGetValue(s.Name, out var cc)) _cursors[s.Name] = (cc.select, null); break;
            case "deallocate": _cursors.Remove(s.Name); break;
            case "exec": ExecProcStmt(s.Toks, f); break;
            case "execstr": new Parser(Convert.ToString(Eval(s.Toks, f))).ParseAll().ForEach(x => ExecStmt(x, new Frame { InProc = f.InProc, Proc = f.Proc })); break;
            case "proc": CreateProc(s); break;
            case "dropproc": DropProc(s); break;
            case "use": Use(s.Name); break;
            case "createdb": CreateDb(s.Name); Done(0, 0, false, f); break;
            case "dropdb": Exec($"DROP DATABASE `{s.Name}`"); Done(0, 0, false, f); break;
            case "backup": Backup(s.Toks, f); break;
            case "restore": Restore(s.Toks, f); break;
            case "unsupported": throw new TsqlError(50000, 16, "The SQL Server stand-in does not run CREATE " + s.Toks[1].Text + ".");
            default: Sql(s.Toks, f); break;
        }
    }

    static bool IsStringType(List<Tok> type) => type.Count > 0 && type[0].Text.ToLowerInvariant() is "varchar" or "nvarchar" or "char" or "nchar" or "text" or "ntext" or "sysname";
    /// <summary>The k-th number in a type's (...) (length, or precision and scale); 0 if none.</summary>
    static int Len(List<Tok> type, int k)
    {
        var nums = type.Where(t => t.Kind == K.Num).ToList();
        return nums.Count > k && int.TryParse(nums[k].Text, out var n) ? n : 0;
    }

    static Exception Undeclared(string n) => new TsqlError(137, 15, $"Must declare the scalar variable \"{n}\".");

    static object Coerce(object v, Var var)
    {
        if (v == null || v is DBNull || var.Type == null || var.Type.Count == 0) return v is DBNull ? null : v;
        try
        {
            switch (var.Type[0].Text.ToLowerInvariant())
            {
                // smallint and tinyint get no range check, where SQL Server raises an overflow. A
                // string such as '2.5' is parsed as decimal and Convert.ToInt32 rounds it to even,
                // giving 2, where SQL Server fails to convert it.
                case "int": case "smallint": case "tinyint": return Convert.ToInt32(v is string s0 ? decimal.Parse(s0) : v);
                case "bigint": return Convert.ToInt64(v);
                case "decimal": case "numeric": case "money": case "smallmoney":
                    {   // keep the declared scale, so the value goes on as decimal(p,s)
                        int sc = var.Type[0].Text.ToLowerInvariant() is "money" or "smallmoney" ? 4 : Len(var.Type, 1);
                        return Math.Round(Convert.ToDecimal(v), sc, MidpointRounding.AwayFromZero) + new decimal(0, 0, 0, false, (byte)sc);
                    }
                case "float": case "real": return Convert.ToDouble(v);
                case "bit": return v is string s1 ? (s1 == "1" || s1.Equals("true", StringComparison.OrdinalIgnoreCase)) : Convert.ToBoolean(v);
                case "datetime": case "smalldatetime": case "date": case "datetime2": return v is DateTime ? v : Convert.ToDateTime(v);
                default:
                    if (!var.IsString) return v;
                    var str = v is DateTime d ? d.ToString("MMM dd yyyy hh:mmtt") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture);
                    // A string type declared without a length is never cut here, whereas SQL
                    // Server gives varchar or char declared with no length a length of 1.
                    int n = Len(var.Type, 0);
                    return n > 0 && str.Length > n ? str.Substring(0, n) : str; // assignment truncates silently
            }
        }
        catch (FormatException) { throw new TsqlError(245, 16, $"Conversion failed when converting the value '{v}' to data type {var.Type[0].Text}."); }
    }

    // ---- expressions -----------------------------------------------------------------------------

    object Eval(List<Tok> e, Frame f)
    {
        if (e.Count == 1)
        {
            var t = e[0];
            if (t.Kind == K.Str) return t.Text;
            // A literal with an exponent, such as 1e3, becomes decimal here, while SQL Server
            // reads it as float.
            if (t.Kind == K.Num && !t.Text.StartsWith("0x")) return t.Text.Contains('.') || t.Text.Contains('e') || t.Text.Contains('E') ? decimal.Parse(t.Text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture) : long.Parse(t.Text) is var l && l is >= int.MinValue and <= int.MaxValue ? (int)l : l;
            if (t.Kind == K.Var) return f.Vars.TryGetValue(t.Text.ToLowerInvariant(), out var v) ? v.Value : throw Undeclared(t.Text);
            if (t.Is("NULL")) return null;
        }
        var q = new List<Tok> { Tok.W("SELECT") }; q.AddRange(e);
        object r = null;
        Query(q, f, rd => { if (rd.Read()) r = rd.IsDBNull(0) ? null : rd.GetValue(0); });
        return r;
    }

    bool Truth(List<Tok> cond, Frame f)
    {
        var q = new List<Tok> { Tok.W("CASE"), Tok.W("WHEN"), Tok.S("(") };
        q.AddRange(cond); q.Add(Tok.S(")")); q.AddRange(TSql.Lex("THEN 1 ELSE 0 END"));
        return Convert.ToInt32(Eval(q, f)) == 1;
    }

    // ---- plain statements on MariaDB ---------------------------------------------------------------

    /// <summary>Translates flat tokens and runs them, handing the reader to a callback.</summary>
    void Query(List<Tok> flat, Frame f, Action<MySqlDataReader> use)
    {
        using var cmd = Command(flat, f);
        using var rd = cmd.ExecuteReader();
        use(rd);
    }

    MySqlCommand Command(List<Tok> flat, Frame f)
    {
        if (f.TableVars.Count > 0)
            flat = flat.Select(t => t.Kind == K.Var && f.TableVars.Contains(t.Text.ToLowerInvariant()) ? new Tok { Kind = K.Ident, Text = "#tv_" + t.Text.Substring(1).ToLowerInvariant(), Sp = t.Sp } : t).ToList();
        var sv = f.StringVars;
        if (flat.Any(t => t.IsSym("+"))) sv.UnionWith(StringColumns());
        var tree = TSql.Translate(TSql.Tree(flat, 0, flat.Count), sv);
        if (flat.Count > 0 && flat[0].U is "CREATE" or "ALTER" or "DROP") lock (StringCols) StringCols.Remove(Db.ToLowerInvariant());
        tree = TSql.Ddl(Rewrite(tree));
        if (tree.Count > 3 && tree[0].Is("CREATE") && tree[1].Is("TEMPORARY")) Tmp.Add(tree[3].Text);
        var cmd = new MySqlCommand(TSql.Render(tree), _my) { CommandTimeout = 0 };
        var used = new HashSet<string>();
        void Walk(List<Tok> l) { foreach (var t in l) { if (t.Kind == K.Var) used.Add(t.Text.ToLowerInvariant()); if (t.Items != null) Walk(t.Items); } }
        Walk(tree);
        foreach (var n in used)
        {
            if (!f.Vars.TryGetValue(n, out var v)) throw Undeclared(n);
            cmd.Parameters.AddWithValue(n, v.Value ?? DBNull.Value);
        }
        if (Server.Trace) Console.WriteLine("[" + Db + "] " + cmd.CommandText);
        return cmd;
    }

    /// <summary>Statement-level rewrites: @@ROWCOUNT/@@TRANCOUNT, DELETE without FROM, UPDATE ... FROM, DROP TABLE #t.</summary>
    List<Tok> Rewrite(List<Tok> o)
    {
        Globals(o);
        if (o.Count > 1 && o[0].Is("DELETE") && !o[1].Is("FROM") && !o.Skip(2).Any(x => x.Is("FROM"))) o.Insert(1, Tok.W("FROM"));
        if (o.Count > 2 && o[0].Is("DROP") && o[1].Is("TABLE") && o[2].Kind == K.Ident && o[2].Text.StartsWith("#")) o.Insert(1, Tok.W("TEMPORARY"));
        if (o.Count > 3 && o[0].Is("UPDATE"))
        {
            int set = o.FindIndex(x => x.Is("SET")), from = o.FindIndex(x => x.Is("FROM"));
            if (set > 0 && from > set)
            {   // UPDATE a SET x = ... FROM a JOIN b ... WHERE → UPDATE a JOIN b ... SET a.x = ... WHERE
                int where = o.FindIndex(from, x => x.Is("WHERE")); if (where < 0) where = o.Count;
                var target = o[1];
                var sets = o.GetRange(set, from - set);
                for (int i = 1; i < sets.Count; i++)
                    if ((sets[i - 1].IsSym(",") || sets[i - 1].Is("SET")) && sets[i].Kind is K.Word or K.Ident && i + 1 < sets.Count && sets[i + 1].IsSym("="))
                    { sets.Insert(i, new Tok { Kind = target.Kind, Text = target.Text }); sets.Insert(i + 1, new Tok { Kind = K.Sym, Text = ".", Sp = false }); sets[i + 2].Sp = false; i += 2; }
                var r = new List<Tok> { o[0] };
                r.AddRange(o.GetRange(from + 1, where - from - 1));
                r.AddRange(sets); r.AddRange(o.GetRange(where, o.Count - where));
                return r;
            }
        }
        return o;
    }

    /// <summary>@@ROWCOUNT, @@TRANCOUNT, @@ERROR, @@VERSION, sys.databases / sys.objects.</summary>
    void Globals(List<Tok> o)
    {
        for (int i = 0; i < o.Count; i++)
        {
            var t = o[i];
            if (t.Items != null) Globals(t.Items);
            // @@ROWCOUNT is the count from the last statement run through Sql, and DECLARE, SET
            // and IF do not change it here. On SQL Server, SET @x = 1, for example, makes it 1.
            if (t.Is("@@ROWCOUNT")) o[i] = new Tok { Kind = K.Num, Text = _rowCount.ToString(), Sp = t.Sp };
            else if (t.Is("@@TRANCOUNT")) o[i] = new Tok { Kind = K.Num, Text = _tranCount.ToString(), Sp = t.Sp };
            else if (t.Is("@@FETCH_STATUS")) o[i] = new Tok { Kind = K.Num, Text = _fetchStatus.ToString(), Sp = t.Sp };
            else if ((t.Is("ERROR_MESSAGE") || t.Is("ERROR_NUMBER")) && i + 1 < o.Count && o[i + 1].Kind == K.Group)
            {
                o.RemoveAt(i + 1);
                // Outside a CATCH block these give the last caught error, or 0 and an empty string
                // if there is none, where SQL Server returns NULL.
                o[i] = t.Is("ERROR_NUMBER") ? new Tok { Kind = K.Num, Text = (_lastError?.Number ?? 0).ToString(), Sp = t.Sp } : new Tok { Kind = K.Str, Text = _lastError?.Message ?? "", Sp = t.Sp };
            }
            else if (t.Is("@@ERROR") || t.Is("@@SPID")) o[i] = new Tok { Kind = K.Num, Text = "0", Sp = t.Sp };
            else if (t.Is("@@VERSION")) o[i] = new Tok { Kind = K.Str, Text = "Microsoft SQL Server stand-in (MariaDB)", Sp = t.Sp };
            else if (t.Is("sys") && i + 2 < o.Count && o[i + 1].IsSym("."))
            {
                bool dbs = o[i + 2].Is("databases");
                // Every sys view other than sys.databases, for example sys.tables or sys.columns,
                // is read as sysobjects, which has only name, id, xtype and type. In sysdatabases,
                // dbid is the database name rather than a number.
                o.RemoveRange(i, 3); o.InsertRange(i, TSql.Lex(dbs ? "master.sysdatabases" : "sysobjects")); o[i].Sp = t.Sp;
            }
        }
    }

    static readonly Dictionary<string, HashSet<string>> StringCols = new();

    /// <summary>Columns of the current database that are character columns in every table that has them.</summary>
    HashSet<string> StringColumns()
    {
        lock (StringCols)
        {
            if (StringCols.TryGetValue(Db.ToLowerInvariant(), out var set)) return set;
            var kinds = new Dictionary<string, bool>();
            using (var c = new MySqlCommand("SELECT column_name, data_type FROM information_schema.columns WHERE table_schema = DATABASE()", _my))
            using (var rd = c.ExecuteReader())
                while (rd.Read())
                {
                    string n = rd.GetString(0).ToLowerInvariant(); bool str = rd.GetString(1).ToLowerInvariant() is "varchar" or "char" or "text" or "longtext" or "mediumtext" or "tinytext";
                    kinds[n] = kinds.TryGetValue(n, out var k) ? k && str : str;
                }
            return StringCols[Db.ToLowerInvariant()] = kinds.Where(k => k.Value).Select(k => k.Key).ToHashSet();
        }
    }

    void Sql(List<Tok> flat, Frame f)
    {
        // SELECT @v = expr, ... FROM ... : assignment from the last row
        if (flat.Count > 2 && flat[0].Is("SELECT") && flat[1].Kind == K.Var && flat[2].IsSym("="))
        {
            var targets = new List<string>(); var q = new List<Tok> { flat[0] }; int depth = 0;
            for (int i = 1; i < flat.Count; i++)
            {
                var t = flat[i];
                if (t.IsSym("(")) depth++; if (t.IsSym(")")) depth--;
                if (depth == 0 && t.Kind == K.Var && i + 1 < flat.Count && flat[i + 1].IsSym("=") && (flat[i - 1].IsSym(",") || flat[i - 1].Is("SELECT")))
                { targets.Add(t.Text.ToLowerInvariant()); i++; continue; }
                q.Add(t);
            }
            long rows = 0;
            Query(q, f, rd =>
            {
                while (rd.Read())
                {
                    rows++;
                    for (int i = 0; i < targets.Count; i++)
                    {
                        if (!f.Vars.TryGetValue(targets[i], out var v)) throw Undeclared(targets[i]);
                        v.Value = Coerce(rd.IsDBNull(i) ? null : rd.GetValue(i), v);
                    }
                }
            });
            _rowCount = rows;
            Done(rows, 0xC1, false, f);
            return;
        }
        using var cmd = Command(flat, f);
        using var rd = cmd.ExecuteReader();
        int curCmd = flat[0].U switch { "SELECT" => 0xC1, "INSERT" => 0xC3, "UPDATE" => 0xC5, "DELETE" => 0xC4, _ => 0 };
        do
        {
            if (rd.FieldCount > 0) { _rowCount = Results.Write(W, rd); Done(_rowCount, 0xC1, true, f); }
            else { _rowCount = Math.Max(0, rd.RecordsAffected); Done(_rowCount, curCmd, curCmd != 0, f); }
        } while (rd.NextResult());
    }

    void Done(long count, int curCmd, bool counted, Frame f) =>
        W.Done(f.InProc ? (byte)0xFF : (byte)0xFD, 1 | (counted && !_noCount ? 0x10 : 0), curCmd, count);

    void Use(string db)
    {
        if (!DbExists(db)) throw new TsqlError(911, 16, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        _my.ChangeDatabase(db);
        W.EnvChange(1, db, Db);
        W.Message(false, 5701, 0, $"Changed database context to '{db}'.");
        Db = db;
    }

    public static void InitDb(MySqlConnection my, string db)
    {
        foreach (var sql in new[] {
            $"CREATE TABLE IF NOT EXISTS `{db}`.`_procs` (name VARCHAR(128) PRIMARY KEY, body LONGTEXT)",
            $"CREATE OR REPLACE VIEW `{db}`.`sysobjects` AS SELECT table_name AS name, table_name AS id, IF(table_type='VIEW','V','U') AS xtype, IF(table_type='VIEW','V','U') AS type FROM information_schema.tables WHERE table_schema='{db}' AND table_name NOT IN ('_procs','sysobjects','sysdatabases') UNION ALL SELECT name, name, 'P', 'P' FROM `{db}`.`_procs`" })
            new MySqlCommand(sql, my).ExecuteNonQuery();
    }

    void CreateDb(string db)
    {
        if (DbExists(db)) throw new TsqlError(1801, 16, $"Database '{db}' already exists. Choose a different database name.");
        Exec($"CREATE DATABASE `{db}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci");
        InitDb(_my, db);
    }

    static TsqlError Map(Exception e)
    {
        if (e is TsqlError t) return t;
        if (e is MySqlException m)
        {
            string msg = m.Message;
            string Quoted(int k) { var parts = msg.Split('\''); return parts.Length > 2 * k + 1 ? parts[2 * k + 1] : ""; }
            switch (m.Number)
            {
                case 1062:
                    {
                        // Every duplicate key is reported as a PRIMARY KEY violation, 2627, even
                        // for a unique index, where SQL Server gives 2601. For Duplicate entry '5'
                        // for key 'PRIMARY', the value shown is 5 and the constraint PRIMARY.
                        return new TsqlError(2627, 14, $"Violation of PRIMARY KEY constraint '{Quoted(1)}'. Cannot insert duplicate key. The duplicate key value is ({Quoted(0)}).");
                    }
                case 1146: return new TsqlError(208, 16, $"Invalid object name '{Quoted(0).Split('.').Last()}'.");
                case 1064: return new TsqlError(102, 15, $"Incorrect syntax near '{Quoted(0).Split(' ')[0]}'. ({msg})");
                case 1054: return new TsqlError(207, 16, $"Invalid column name '{Quoted(0).Split('.').Last()}'.");
                case 1048: case 1364: return new TsqlError(515, 16, $"Cannot insert the value NULL into column '{Quoted(0)}'; column does not allow nulls. INSERT fails.");
                case 1451: case 1452: return new TsqlError(547, 16, "The statement conflicted with a FOREIGN KEY constraint. " + msg);
                case 1050: return new TsqlError(2714, 16, $"There is already an object named '{Quoted(0)}' in the database.");
                case 1049: return new TsqlError(911, 16, $"Database '{Quoted(0)}' does not exist.");
                case 1008: return new TsqlError(3701, 11, $"Cannot drop the database '{Quoted(0)}', because it does not exist or you do not have permission.");
                case 1007: return new TsqlError(1801, 16, $"Database '{Quoted(0)}' already exists.");
                case 1406: return new TsqlError(8152, 16, "String or binary data would be truncated.");
                case 1292: case 1366: return new TsqlError(241, 16, "Conversion failed when converting date and/or time from character string. " + msg);
                case 1051: return new TsqlError(3701, 11, $"Cannot drop the table '{Quoted(0)}', because it does not exist or you do not have permission.");
                case 1213: return new TsqlError(1205, 13, "Transaction was deadlocked. " + msg);
                case 1205: return new TsqlError(1222, 16, "Lock request time out period exceeded.");
            }
            // Any other MariaDB error keeps MariaDB's text under number 50000, severity 16, rather
            // than SQL Server's own number.
            return new TsqlError(50000, 16, msg);
        }
        if (e is FormatException or InvalidCastException or OverflowException) return new TsqlError(245, 16, "Conversion failed: " + e.Message);
        return new TsqlError(50000, 16, e.Message);
    }
}
