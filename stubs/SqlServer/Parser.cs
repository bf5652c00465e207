// Stand-in for Microsoft SQL Server: splits a T-SQL batch into statements (T-SQL needs no ';')
// and parses the control flow the project's procedures use.
namespace SqlServerStandIn;

public sealed class Stmt
{
    public string Kind;            // sql, block, if, while, declare, set, setopt, return, exec, execstr, proc, dropproc, tran, use, createdb, dropdb, backup, restore, print, raiserror, break, continue, noop
    public List<Tok> Toks = new(); // statement or expression tokens (flat)
    public List<Stmt> Body;        // block / while body
    public Stmt Then, Else;
    public string Name, Text;
    public List<(string name, List<Tok> type, List<Tok> init)> Decls;
}

public sealed class Parser
{
    static readonly HashSet<string> Starts = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT","INSERT","UPDATE","DELETE","DECLARE","SET","IF","ELSE","WHILE","BEGIN","END","RETURN","EXEC","EXECUTE","CREATE",
        "DROP","ALTER","TRUNCATE","PRINT","USE","BACKUP","RESTORE","COMMIT","ROLLBACK","GRANT","GO","RAISERROR","BREAK","CONTINUE","SAVE",
        "OPEN","CLOSE","DEALLOCATE","FETCH" };
    readonly List<Tok> T; readonly string _src; int p;

    public Parser(string src) { _src = src; T = TSql.Lex(src); }

    public List<Stmt> ParseAll() { var r = new List<Stmt>(); while (p < T.Count) r.Add(Parse()); return r; }

    Tok At(int i) => p + i < T.Count ? T[p + i] : null;
    bool StartHere(int i) { var t = At(i); return t == null || t.IsSym(";") || (t.Kind == K.Word && Starts.Contains(t.Text)); }

    Stmt Parse()
    {
        var t = T[p]; string u = t.U;
        if (t.IsSym(";")) { p++; return new Stmt { Kind = "noop" }; }
        switch (u)
        {
            case "BEGIN":
                if (At(1)?.U is "TRAN" or "TRANSACTION") { p += 2; SkipName(); return new Stmt { Kind = "tran", Name = "BEGIN" }; }
                if (At(1)?.U == "TRY")
                {   // BEGIN TRY ... END TRY BEGIN CATCH ... END CATCH
                    p += 2; var tr = new Stmt { Kind = "try", Body = new(), Then = new Stmt { Kind = "block", Body = new() } };
                    while (p < T.Count && !(T[p].Is("END") && At(1)?.U == "TRY")) tr.Body.Add(Parse());
                    p += 4;
                    while (p < T.Count && !(T[p].Is("END") && At(1)?.U == "CATCH")) tr.Then.Body.Add(Parse());
                    p += 2; return tr;
                }
                {
                    p++; var b = new Stmt { Kind = "block", Body = new() };
                    while (p < T.Count && !T[p].Is("END")) b.Body.Add(Parse());
                    if (p >= T.Count) throw new TsqlError(102, 15, "Incorrect syntax near 'BEGIN'.");
                    p++; return b;
                }
            case "IF":
                {
                    p++; var s = new Stmt { Kind = "if", Toks = Expr(false) };
                    s.Then = Parse();
                    while (At(0)?.IsSym(";") == true) p++;
                    if (At(0)?.Is("ELSE") == true) { p++; s.Else = Parse(); }
                    return s;
                }
            case "WHILE": { p++; var s = new Stmt { Kind = "while", Toks = Expr(false) }; s.Body = new() { Parse() }; return s; }
            case "DECLARE":
                {
                    if (At(1)?.Kind is K.Word or K.Ident && At(2)?.U is "CURSOR" or "INSENSITIVE" or "SCROLL")
                    {   // DECLARE c CURSOR [options] FOR SELECT ...
                        var c = new Stmt { Kind = "cursor", Name = At(1).Text.ToLowerInvariant() };
                        while (p < T.Count && !T[p].Is("FOR")) p++;
                        p++; c.Toks = Generic().Toks; return c;
                    }
                    if (At(1)?.Kind == K.Var && At(2)?.U == "TABLE")
                    {   // DECLARE @t TABLE (...): a temporary table
                        var tv = new Stmt { Kind = "tablevar", Name = At(1).Text.ToLowerInvariant() }; p += 3;
                        int depth = 0;
                        do { var x = T[p++]; if (x.IsSym("(")) depth++; if (x.IsSym(")")) depth--; tv.Toks.Add(x); } while (depth > 0 && p < T.Count);
                        return tv;
                    }
                    p++; var s = new Stmt { Kind = "declare", Decls = new() };
                    while (At(0)?.Kind == K.Var)
                    {
                        string name = T[p++].Text.ToLowerInvariant();
                        if (At(0)?.Is("AS") == true) p++;
                        var type = Type();
                        var init = At(0)?.IsSym("=") == true ? Skip1(Expr(true)) : null;
                        s.Decls.Add((name, type, init));
                        if (At(0)?.IsSym(",") == true) p++; else break;
                    }
                    return s;
                }
            case "SET":
                if (At(1)?.Kind == K.Var)
                {
                    var s = new Stmt { Kind = "set", Name = T[p + 1].Text.ToLowerInvariant() }; p += 2;
                    var op = T[p++]; // = or += -=
                    if (!op.IsSym("=")) { var op2 = T[p++]; s.Toks = new List<Tok> { new Tok { Kind = K.Var, Text = s.Name }, op }; }
                    s.Toks.AddRange(Expr(false));
                    return s;
                }
                { p++; var s = new Stmt { Kind = "setopt" }; while (!StartHere(0)) s.Toks.Add(T[p++]); return s; }
            case "RETURN":
                {
                    p++; var s = new Stmt { Kind = "return" };
                    if (!StartHere(0) && !(At(0)?.Is("ELSE") ?? true)) s.Toks = Expr(false);
                    return s;
                }
            case "EXEC": case "EXECUTE":
                {
                    p++;
                    if (At(0)?.IsSym("(") == true) return new Stmt { Kind = "execstr", Toks = Expr(false) };
                    var s = new Stmt { Kind = "exec" };
                    while (!StartHere(0) || (s.Toks.Count > 0 && s.Toks[^1].IsSym("=") && At(0)?.Is("DEFAULT") == true)) s.Toks.Add(T[p++]);
                    return s;
                }
            case "CREATE": case "ALTER":
                // The procedure's text runs from CREATE or ALTER to the end of the source, and
                // parsing of this source stops there.
                if (At(1)?.U is "PROC" or "PROCEDURE") { var s = new Stmt { Kind = "proc", Name = u, Text = _src.Substring(t.Pos) }; p = T.Count; return s; }
                if (At(1)?.U is "VIEW" or "TRIGGER" or "FUNCTION")
                {
                    // Views go on as one plain statement up to the next GO. Triggers and functions
                    // are only marked with the kind "unsupported", where SQL Server would create
                    // them.
                    var s = new Stmt { Kind = At(1).U == "VIEW" ? "sql" : "unsupported" };
                    while (p < T.Count && !T[p].Is("GO")) s.Toks.Add(T[p++]);
                    return s;
                }
                // ALTER DATABASE is skipped as a no-op, so none of its settings take effect,
                // unlike SQL Server.
                if (u == "ALTER" && At(1)?.U == "DATABASE") { p += 2; while (!StartHere(0)) p++; return new Stmt { Kind = "noop" }; }
                if (u == "CREATE" && At(1)?.U == "DATABASE") { p += 2; var s = new Stmt { Kind = "createdb", Name = T[p++].Text }; while (!StartHere(0)) p++; return s; }
                break;
            case "DROP":
                if (At(1)?.U is "PROC" or "PROCEDURE") { p += 2; var s = new Stmt { Kind = "dropproc" }; while (!StartHere(0)) s.Toks.Add(T[p++]); return s; }
                if (At(1)?.U == "DATABASE") { p += 2; return new Stmt { Kind = "dropdb", Name = T[p++].Text }; }
                break;
            case "USE": p += 2; return new Stmt { Kind = "use", Name = T[p - 1].Text };
            case "BACKUP": case "RESTORE":
                { var s = new Stmt { Kind = u.ToLowerInvariant() }; p++; while (!StartHere(0)) s.Toks.Add(T[p++]); return s; }
            case "PRINT": p++; return new Stmt { Kind = "print", Toks = Expr(false) };
            case "RAISERROR": p++; return new Stmt { Kind = "raiserror", Toks = Expr(false) };
            case "COMMIT": case "ROLLBACK":
                // A transaction or savepoint name after COMMIT or ROLLBACK is dropped, so the
                // statement records only which of the two it was.
                p++; if (At(0)?.U is "TRAN" or "TRANSACTION" or "WORK") { p++; SkipName(); }
                return new Stmt { Kind = "tran", Name = u };
            // SAVE TRANSACTION is a no-op here, so no savepoint is recorded, unlike SQL Server.
            case "SAVE": p += 2; SkipName(); return new Stmt { Kind = "noop" };
            case "OPEN": case "CLOSE": case "DEALLOCATE":
                p++; if (At(0)?.U == "GLOBAL") p++;
                return new Stmt { Kind = u.ToLowerInvariant(), Name = T[p++].Text.ToLowerInvariant() };
            case "FETCH":
                {   // FETCH [NEXT] [FROM] c INTO @a, @b
                    p++; while (At(0)?.U is "NEXT" or "FROM") p++;
                    var f = new Stmt { Kind = "fetch", Name = T[p++].Text.ToLowerInvariant() };
                    if (At(0)?.U == "INTO") { p++; while (At(0)?.Kind == K.Var) { f.Toks.Add(T[p++]); if (At(0)?.IsSym(",") == true) p++; else break; } }
                    return f;
                }
            case "BREAK": case "CONTINUE": p++; return new Stmt { Kind = u.ToLowerInvariant() };
            case "GO": p++; return new Stmt { Kind = "noop" };
            // GRANT is skipped as a no-op, so no permission is given. The loop steps over
            // permission words such as EXEC or SELECT, which would otherwise look like the start
            // of a new statement.
            case "GRANT": { p++; while (!StartHere(0) || At(0).U is "EXEC" or "EXECUTE" or "SELECT" or "INSERT" or "UPDATE" or "DELETE") p++; return new Stmt { Kind = "noop" }; }
            case "ELSE": case "END": throw new TsqlError(156, 15, $"Incorrect syntax near the keyword '{t.Text}'.");
        }
        return Generic();
    }

    void SkipName() { if (At(0) != null && (At(0).Kind is K.Ident || At(0).Kind == K.Var || (At(0).Kind == K.Word && !StartHere(0)))) p++; }
    static List<Tok> Skip1(List<Tok> l) { l.RemoveAt(0); return l; }

    List<Tok> Type()
    {
        var r = new List<Tok>();
        if (At(0) == null) return r;
        r.Add(T[p++]);
        if (At(0)?.IsSym("(") == true) { while (p < T.Count) { var x = T[p++]; r.Add(x); if (x.IsSym(")")) break; } }
        return r;
    }

    /// <summary>An expression: up to the next statement start at depth 0 (CASE ... END kept), or a comma if asked.</summary>
    List<Tok> Expr(bool stopComma)
    {
        var r = new List<Tok>(); int depth = 0, cases = 0;
        while (p < T.Count)
        {
            var t = T[p];
            if (depth == 0)
            {
                if (t.IsSym(";") || (stopComma && t.IsSym(","))) break;
                if (t.Is("CASE")) cases++;
                else if (cases > 0 && t.Is("END")) cases--;
                else if (cases > 0 && t.Is("ELSE")) { }
                else if (t.Kind == K.Word && Starts.Contains(t.Text) && !(r.Count == 0 && t.Is("SELECT"))) break;
            }
            if (t.IsSym("(")) depth++;
            if (t.IsSym(")")) depth--;
            r.Add(t); p++;
        }
        return r;
    }

    Stmt Generic()
    {
        var s = new Stmt { Kind = "sql" };
        string first = T[p].U ?? "";
        int depth = 0, cases = 0; bool seenSet = false, seenSelect = first == "SELECT", seenValues = false;
        s.Toks.Add(T[p++]);
        while (p < T.Count)
        {
            var t = T[p];
            if (t.IsSym("(")) depth++;
            else if (t.IsSym(")")) depth--;
            else if (depth == 0)
            {
                if (t.IsSym(";")) { p++; break; }
                if (t.Is("VALUES")) seenValues = true;
                if (t.Is("CASE")) cases++;
                else if (cases > 0 && t.Is("END")) cases--;
                else if (cases > 0 && t.Is("ELSE")) { }
                else if (t.Kind == K.Word && Starts.Contains(t.Text))
                {
                    string u = t.U, prev = T[p - 1].U ?? "";
                    bool cont = u == "SELECT" && (prev is "UNION" or "ALL" or "EXCEPT" or "INTERSECT" || (first is "INSERT" or "WITH" or "CREATE") && !seenSelect && !seenValues)
                        || u == "SET" && first == "UPDATE" && !seenSet
                        || (u is "DELETE" or "UPDATE") && prev == "ON"
                        || first is "ALTER" && u is "DROP" or "SET"
                        || u == "IF" && prev == "TABLE";
                    if (!cont) break;
                    if (u == "SELECT") seenSelect = true;
                    if (u == "SET") seenSet = true;
                }
            }
            s.Toks.Add(t); p++;
        }
        return s;
    }

    /// <summary>CREATE/ALTER PROCEDURE text → name, parameters, body.</summary>
    public static ProcDef ParseProc(string text)
    {
        var ps = new Parser(text);
        var T = ps.T; int p = 2;
        var name = new List<string>();
        while (p < T.Count && T[p].Kind is K.Word or K.Ident) { name.Add(T[p++].Text); if (p < T.Count && T[p].IsSym(".")) p++; else break; }
        var d = new ProcDef { Name = name[^1], Text = text };
        if (p < T.Count && T[p].IsSym(";")) p += 2;
        bool paren = p < T.Count && T[p].IsSym("(");
        if (paren) p++;
        ps.p = p;
        while (ps.At(0)?.Kind == K.Var)
        {
            var pn = T[ps.p++].Text.ToLowerInvariant();
            if (ps.At(0)?.Is("AS") == true) ps.p++;
            var type = ps.Type();
            if (ps.At(0)?.Is("VARYING") == true) ps.p++;
            List<Tok> def = null;
            if (ps.At(0)?.IsSym("=") == true)
            {
                ps.p++; def = new() { T[ps.p++] };
                if (def[0].IsSym("-")) def.Add(T[ps.p++]);
            }
            bool output = false;
            while (ps.At(0)?.U is "OUT" or "OUTPUT" or "READONLY") { output |= ps.At(0).U != "READONLY"; ps.p++; }
            d.Params.Add(new ProcParam { Name = pn, Type = type, Default = def, Output = output });
            if (ps.At(0)?.IsSym(",") == true) ps.p++; else break;
        }
        if (paren && ps.At(0)?.IsSym(")") == true) ps.p++;
        while (ps.p < T.Count && !T[ps.p].Is("AS")) ps.p++;
        ps.p++;
        d.Body = ps.ParseAll();
        return d;
    }
}

public sealed class ProcParam { public string Name; public List<Tok> Type; public List<Tok> Default; public bool Output; }
public sealed class ProcDef { public string Name, Text; public List<ProcParam> Params = new(); public List<Stmt> Body; }

public sealed class TsqlError : Exception
{
    public int Number; public byte Class;
    public TsqlError(int number, byte cls, string msg) : base(msg) { Number = number; Class = cls; }
}
