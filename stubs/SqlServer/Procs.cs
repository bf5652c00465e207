// Stand-in for Microsoft SQL Server: stored procedures (kept as T-SQL text in each database's _procs
// table) and BACKUP/RESTORE DATABASE to real files (a header + mariadb-dump of the database).
using System.Diagnostics;
using System.Security.Cryptography;
using System.Text;
using MySqlConnector;

namespace SqlServerStandIn;

public sealed partial class Session
{
    static string ProcName(IEnumerable<Tok> toks) => toks.Where(t => t.Kind is K.Word or K.Ident).Select(t => t.Text).LastOrDefault() ?? "";

    /// <summary>
    /// Procedures live as text in the current database's _procs table and are looked up by bare
    /// name. MySQL error 1146 means the table does not exist yet, and is treated as "no such
    /// procedure".
    /// </summary>
    string ProcBody(string name)
    {
        using var c = new MySqlCommand("SELECT body FROM _procs WHERE name = @n", _my);
        c.Parameters.AddWithValue("@n", name);
        try { return c.ExecuteScalar() as string; }
        catch (MySqlException e) when (e.Number == 1146) { return null; }
    }

    void CreateProc(Stmt s)
    {
        var def = Parser.ParseProc(s.Text);
        string existing = ProcBody(def.Name);
        if (s.Name == "CREATE" && existing != null) throw new TsqlError(2714, 16, $"There is already an object named '{def.Name}' in the database.");
        if (s.Name == "ALTER" && existing == null) throw new TsqlError(208, 16, $"Invalid object name '{def.Name}'.");
        InitDb(_my, Db);
        using var c = new MySqlCommand("REPLACE INTO _procs (name, body) VALUES (@n, @b)", _my);
        c.Parameters.AddWithValue("@n", def.Name); c.Parameters.AddWithValue("@b", s.Text);
        c.ExecuteNonQuery();
    }

    void DropProc(Stmt s)
    {
        foreach (var part in Split(s.Toks))
        {
            string name = ProcName(part);
            if (part.Count > 0 && part[0].Is("IF")) continue;
            using var c = new MySqlCommand("DELETE FROM _procs WHERE name = @n", _my);
            c.Parameters.AddWithValue("@n", name);
            int n = 0;
            try { n = c.ExecuteNonQuery(); } catch (MySqlException e) when (e.Number == 1146) { }
            if (n == 0 && !s.Toks[0].Is("IF")) throw new TsqlError(3701, 11, $"Cannot drop the procedure '{name}', because it does not exist or you do not have permission.");
        }
    }

    static List<List<Tok>> Split(List<Tok> toks)
    {
        var r = new List<List<Tok>> { new() }; int depth = 0;
        foreach (var t in toks)
        {
            if (t.IsSym("(")) depth++; if (t.IsSym(")")) depth--;
            if (depth == 0 && t.IsSym(",")) r.Add(new()); else r[^1].Add(t);
        }
        return r;
    }

    /// <summary>Runs a procedure. args: (name or "", value, output). outs: final values of the output args, in order.</summary>
    object CallProc(string name, List<(string name, object value, bool output)> args, Frame caller, out List<object> outs)
    {
        // Only the part after the last dot is used, with brackets removed, so database and schema
        // qualifiers are ignored, unlike SQL Server.
        name = name.Trim().Split('.').Last().Trim('[', ']');
        string body = ProcBody(name) ?? throw new TsqlError(2812, 16, $"Could not find stored procedure '{name}'.");
        ProcDef def;
        lock (ProcCache)
        {
            if (!ProcCache.TryGetValue(Db + "." + name, out def) || def.Text != body) ProcCache[Db + "." + name] = def = Parser.ParseProc(body);
        }
        var f = new Frame { InProc = true, Proc = def.Name };
        var bound = new Dictionary<string, object>(); var outNames = new List<string>();
        int pos = 0;
        foreach (var a in args)
        {
            var p = a.name == "" ? (pos < def.Params.Count ? def.Params[pos++] : null) : def.Params.FirstOrDefault(x => x.Name == a.name);
            if (p == null)
            {
                if (a.name == "@return_value") continue;
                throw a.name == "" ? new TsqlError(8144, 16, $"Procedure or function {def.Name} has too many arguments specified.")
                                   : new TsqlError(8145, 16, $"{a.name} is not a parameter for procedure {def.Name}.");
            }
            bound[p.Name] = a.value;
            if (a.output) outNames.Add(p.Name);
        }
        foreach (var p in def.Params)
        {
            var v = new Var { Type = p.Type, IsString = IsStringType(p.Type) };
            if (bound.TryGetValue(p.Name, out var val)) v.Value = Coerce(val is DBNull ? null : val, v);
            else if (p.Default != null) v.Value = Coerce(Eval(p.Default, f), v);
            else if (!p.Output) throw new TsqlError(201, 16, $"Procedure or function '{def.Name}' expects parameter '{p.Name}', which was not supplied.");
            f.Vars[p.Name] = v;
        }
        bool noCount = _noCount;
        var tmp = Tmp.ToList();
        object ret = 0;
        try { ExecList(def.Body, f); }
        catch (ReturnEx r) { ret = r.Value ?? 0; }
        finally
        {   // temporary tables made inside a procedure end with it
            _noCount = noCount;
            foreach (var t in Tmp.Except(tmp).ToList()) { Exec($"DROP TEMPORARY TABLE IF EXISTS `{t}`"); Tmp.Remove(t); }
        }
        outs = outNames.Select(n => f.Vars[n].Value).ToList();
        return ret;
    }

    /// <summary>EXEC [@ret =] proc [@p =] value [OUTPUT], ...</summary>
    void ExecProcStmt(List<Tok> toks, Frame f)
    {
        string retVar = null; int i = 0;
        if (toks.Count > 2 && toks[0].Kind == K.Var && toks[1].IsSym("=")) { retVar = toks[0].Text.ToLowerInvariant(); i = 2; }
        var nameToks = new List<Tok>();
        while (i < toks.Count && (toks[i].Kind is K.Word or K.Ident || toks[i].IsSym(".")) && (nameToks.Count == 0 || toks[i].IsSym(".") || nameToks[^1].IsSym("."))) nameToks.Add(toks[i++]);
        var args = new List<(string, object, bool)>(); var backTo = new List<string>();
        if (i < toks.Count)
            foreach (var part in Split(toks.GetRange(i, toks.Count - i)))
            {
                if (part.Count == 0) continue;
                string pn = "";
                var val = part;
                if (part.Count > 2 && part[0].Kind == K.Var && part[1].IsSym("=")) { pn = part[0].Text.ToLowerInvariant(); val = part.GetRange(2, part.Count - 2); }
                bool output = val.Count > 1 && val[^1].U is "OUTPUT" or "OUT";
                if (output) val = val.GetRange(0, val.Count - 1);
                if (val.Count == 1 && val[0].Is("DEFAULT")) continue;
                args.Add((pn, Eval(val, f), output));
                if (output) backTo.Add(val[0].Text.ToLowerInvariant());
            }
        if (ProcName(nameToks).ToLowerInvariant() is "sp_dbcmptlevel" or "sp_addlogin" or "sp_grantdbaccess" or "sp_addrolemember" or "sp_defaultdb" or "sp_changedbowner" or "sp_dboption")
            return; // server administration with no counterpart here
        var ret = CallProc(ProcName(nameToks), args, f, out var outs);
        for (int k = 0; k < backTo.Count; k++) if (f.Vars.TryGetValue(backTo[k], out var v)) v.Value = Coerce(outs[k], v);
        if (retVar != null) { if (!f.Vars.TryGetValue(retVar, out var rv)) throw Undeclared(retVar); rv.Value = Convert.ToInt32(ret); }
        if (!f.InProc) { W.ReturnStatus(Convert.ToInt32(ret)); W.Done(0xFE, 1, 0xE0, 0); }
    }

    // ---- BACKUP / RESTORE --------------------------------------------------------------------------

    const string Magic = "DORNEVEX-SQLSTANDIN-BACKUP 1";

    /// <summary>DATABASE name TO|FROM DISK = 'path' [WITH opt [= v], ...] → (db, path, options).</summary>
    (string db, string path, Dictionary<string, object> opts) BackupArgs(List<Tok> toks, Frame f)
    {
        string db = toks.Count > 1 ? (toks[1].Kind == K.Var ? Convert.ToString(Eval(new() { toks[1] }, f)) : toks[1].Text) : "";
        string path = null; var opts = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        for (int i = 2; i < toks.Count; i++)
        {
            if (toks[i].Is("DISK") && i + 2 < toks.Count && toks[i + 1].IsSym("=")) { path = Convert.ToString(Eval(new() { toks[i + 2] }, f)); i += 2; }
            else if (toks[i].Kind == K.Word && i + 2 < toks.Count && toks[i + 1].IsSym("=")) { opts[toks[i].Text] = Eval(new() { toks[i + 2] }, f); i += 2; }
            else if (toks[i].Kind == K.Word) opts[toks[i].Text] = true;
        }
        if (path == null) throw new TsqlError(102, 15, "Incorrect syntax near 'DATABASE'.");
        path = path.Replace('\\', '/');
        // A Windows path is mapped onto this host: backslashes become slashes and a leading drive
        // such as "D:" is dropped.
        if (path.Length > 1 && path[1] == ':') path = path.Substring(2);
        return (db, path, opts);
    }

    /// <summary>
    /// The PASSWORD option is kept only as this hash in the backup header and is compared on
    /// restore.
    /// </summary>
    static string Hash(object pwd) => pwd is string s && s != "" ? Convert.ToHexString(SHA256.HashData(Encoding.UTF8.GetBytes("dornevex:" + s))) : "";

    static (string host, string port, string user, string pwd) MyArgs()
    {
        var b = new MySqlConnectionStringBuilder(Server.MySqlConnectionString);
        return (b.Server, b.Port.ToString(), b.UserID, b.Password);
    }

    static Process Tool(string file, string args)
    {
        var (host, port, user, pwd) = MyArgs();
        var psi = new ProcessStartInfo(file, $"--protocol=tcp -h{host} -P{port} -u{user} {args}")
        { RedirectStandardInput = true, RedirectStandardOutput = true, RedirectStandardError = true, UseShellExecute = false };
        psi.Environment["MYSQL_PWD"] = pwd;
        return Process.Start(psi);
    }

    void Backup(List<Tok> toks, Frame f)
    {
        var (db, path, opts) = BackupArgs(toks, f);
        if (!DbExists(db)) throw new TsqlError(911, 16, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        string dir = Path.GetDirectoryName(Path.GetFullPath(path));
        if (!Directory.Exists(dir))
            throw new TsqlError(3201, 16, $"Cannot open backup device '{path}'. Operating system error 3(The system cannot find the path specified.).");
        // The backup file is a text header followed by mariadb-dump output, not a SQL Server media
        // set. Triggers and the sysobjects and sysdatabases tables are left out.
        var p = Tool("mariadb-dump", $"--single-transaction --skip-triggers --ignore-table={db}.sysobjects --ignore-table={db}.sysdatabases {db}");
        p.StandardInput.Close();
        var err = p.StandardError.ReadToEndAsync();
        using (var fs = File.Create(path))
        {
            var head = Encoding.UTF8.GetBytes($"{Magic}\ndatabase={db}\npassword={Hash(opts.GetValueOrDefault("PASSWORD"))}\ndate={DateTime.Now:yyyy-MM-dd HH:mm:ss}\n\n");
            fs.Write(head);
            p.StandardOutput.BaseStream.CopyTo(fs);
        }
        p.WaitForExit();
        if (p.ExitCode != 0) throw new TsqlError(3013, 16, "BACKUP DATABASE is terminating abnormally. " + err.Result);
        // The page count in the message is just the file length divided by 8192.
        W.Message(false, 3014, 0, $"BACKUP DATABASE successfully processed ({new FileInfo(path).Length / 8192} pages).", f.Proc);
        Done(0, 0, false, f);
    }

    void Restore(List<Tok> toks, Frame f)
    {
        var (db, path, opts) = BackupArgs(toks, f);
        if (!File.Exists(path))
            throw new TsqlError(3201, 16, $"Cannot open backup device '{path}'. Operating system error 2(The system cannot find the file specified.).");
        string dump;
        var head = new Dictionary<string, string>();
        using (var r = new StreamReader(path, Encoding.UTF8))
        {
            if (r.ReadLine() != Magic) throw new TsqlError(3241, 16, "The media family on device '" + path + "' is incorrectly formed. SQL Server cannot process this media family.");
            string line;
            while (!string.IsNullOrEmpty(line = r.ReadLine())) { var kv = line.Split('=', 2); head[kv[0]] = kv.Length > 1 ? kv[1] : ""; }
            dump = r.ReadToEnd();
        }
        if (head.GetValueOrDefault("password", "") != Hash(opts.GetValueOrDefault("PASSWORD")))
            throw new TsqlError(3279, 16, "Access is denied due to a password failure");
        if (string.Equals(Db, db, StringComparison.OrdinalIgnoreCase))
            throw new TsqlError(3102, 16, $"RESTORE cannot process database '{db}' because it is in use by this session. It is recommended that the master database be used when performing this operation.");
        lock (Server.Sessions)
            if (Server.Sessions.Any(s => s != this && string.Equals(s.Db, db, StringComparison.OrdinalIgnoreCase)))
                throw new TsqlError(3101, 16, "Exclusive access could not be obtained because the database is in use.");
        // Restore drops and recreates the database, then replays the dump through the mariadb
        // client. WITH options other than PASSWORD are read but not acted on here.
        Exec($"DROP DATABASE IF EXISTS `{db}`");
        Exec($"CREATE DATABASE `{db}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci");
        var p = Tool("mariadb", db);
        var err = p.StandardError.ReadToEndAsync();
        p.StandardInput.Write(dump); p.StandardInput.Close();
        p.StandardOutput.ReadToEnd(); p.WaitForExit();
        if (p.ExitCode != 0) throw new TsqlError(3013, 16, "RESTORE DATABASE is terminating abnormally. " + err.Result);
        InitDb(_my, db);
        lock (ProcCache) foreach (var k in ProcCache.Keys.Where(k => k.StartsWith(db + ".", StringComparison.OrdinalIgnoreCase)).ToList()) ProcCache.Remove(k);
        W.Message(false, 3014, 0, "RESTORE DATABASE successfully processed.", f.Proc);
        Done(0, 0, false, f);
    }
}
