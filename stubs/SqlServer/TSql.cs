// Stand-in for Microsoft SQL Server: T-SQL tokens and the rewriting of the T-SQL the project uses
// into MariaDB's dialect (only what the project's SQL needs; not a general translator).
using System.Text;

namespace SqlServerStandIn;

/// <summary>
/// Rewrites T-SQL text into MariaDB SQL. Lex turns the text into flat tokens, Tree nests each
/// parenthesised run into a Group token, and then either Translate (for statements) or Ddl, with
/// Columns and ColumnType (for CREATE and ALTER TABLE), rewrites the tree. Render prints the
/// result, quoting strings and identifiers for MariaDB. Translate maps functions through Func and
/// then adjusts select lists, ORDER BY after a UNION, and string + in that order. stringVars
/// decides which operands count as strings when + becomes CONCAT.
/// </summary>
public enum K { Word, Var, Str, Num, Ident, Sym, Group }

public sealed class Tok
{
    public K Kind; public string Text; public bool Sp = true; public int Pos; public List<Tok> Items; // Items: a (...) group
    public string U => Kind == K.Word ? Text.ToUpperInvariant() : null;
    public bool Is(string w) => Kind == K.Word && string.Equals(Text, w, StringComparison.OrdinalIgnoreCase);
    public bool IsSym(string s) => Kind == K.Sym && Text == s;
    public static Tok W(string t) => new() { Kind = K.Word, Text = t };
    public static Tok S(string t) => new() { Kind = K.Sym, Text = t };
    public static Tok Str(string t) => new() { Kind = K.Str, Text = t };
    public static Tok G(List<Tok> items) => new() { Kind = K.Group, Text = "(", Items = items };
    public override string ToString() => TSql.Render(new List<Tok> { this });
}

public static class TSql
{
    public static List<Tok> Lex(string s)
    {
        var r = new List<Tok>();
        int i = 0, n = s.Length; bool sp = true;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; sp = true; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; sp = true; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; sp = true; continue; }
            var t = new Tok { Sp = sp, Pos = i }; sp = false;
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'' || c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : c; var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                t.Kind = c == '\'' ? K.Str : K.Ident; t.Text = sb.ToString();
            }
            else if (c == '@' || c == '#' || char.IsLetter(c) || c == '_')
            {
                int st = i; i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                t.Text = s.Substring(st, i - st);
                t.Kind = c == '#' ? K.Ident : c == '@' && !t.Text.StartsWith("@@") ? K.Var : K.Word;
            }
            else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i;
                if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X')) { i += 2; while (i < n && Uri.IsHexDigit(s[i])) i++; }
                else
                {
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || s[i + 1] == '-' || s[i + 1] == '+')) { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                }
                t.Kind = K.Num; t.Text = s.Substring(st, i - st);
            }
            else
            {
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                t.Kind = K.Sym;
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>") { t.Text = two == "!<" ? ">=" : two == "!>" ? "<=" : two; i += 2; }
                else { t.Text = c.ToString(); i++; }
            }
            r.Add(t);
        }
        return r;
    }

    /// <summary>Nests (...) into Group tokens.</summary>
    public static List<Tok> Tree(List<Tok> flat, int from, int to)
    {
        var stack = new Stack<List<Tok>>(); var cur = new List<Tok>();
        for (int i = from; i < to; i++)
        {
            var t = flat[i];
            if (t.IsSym("(")) { stack.Push(cur); var g = new Tok { Kind = K.Group, Text = "(", Sp = t.Sp, Items = new() }; cur.Add(g); cur = g.Items; }
            else if (t.IsSym(")") && stack.Count > 0) cur = stack.Pop();
            else cur.Add(t);
        }
        while (stack.Count > 0) cur = stack.Pop();
        return cur;
    }

    public static string Render(List<Tok> toks)
    {
        var sb = new StringBuilder();
        foreach (var t in toks)
        {
            if (sb.Length > 0 && t.Sp) sb.Append(' ');
            switch (t.Kind)
            {
                case K.Str: sb.Append('\'').Append(t.Text.Replace("\\", "\\\\").Replace("'", "''")).Append('\''); break;
                case K.Ident: sb.Append('`').Append(t.Text.Replace("`", "``")).Append('`'); break;
                case K.Var: sb.Append(t.Text.ToLowerInvariant()); break;
                case K.Group: sb.Append('(').Append(Render(t.Items)).Append(')'); break;
                default: sb.Append(t.Text); break;
            }
        }
        return sb.ToString();
    }

    static readonly HashSet<string> ListEnd = new(StringComparer.OrdinalIgnoreCase) { "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT" };
    static readonly HashSet<string> ExprStop = new(StringComparer.OrdinalIgnoreCase) { "AS", "FROM", "WHERE", "AND", "OR", "NOT", "THEN", "ELSE", "WHEN", "END", "ON", "SET", "SELECT", "BY", "LIKE", "IN", "IS", "BETWEEN", "CASE", "VALUES", "INTO", "ORDER", "GROUP", "HAVING", "UNION" };
    static readonly HashSet<string> StrFuncs = new(StringComparer.OrdinalIgnoreCase) { "LEFT", "RIGHT", "SUBSTRING", "LTRIM", "RTRIM", "UPPER", "LOWER", "REPLACE", "DATE_FORMAT", "CHAR", "NCHAR", "SPACE", "CONCAT", "REPEAT", "TRIM" };

    /// <summary>Rewrites one statement (a token tree) into MariaDB SQL. stringVars: @names declared as character types
    /// and names of character columns.</summary>
    public static List<Tok> Translate(List<Tok> seq, ISet<string> stringVars)
    {
        var o = new List<Tok>();
        for (int i = 0; i < seq.Count; i++)
        {
            var t = seq[i];
            var next = i + 1 < seq.Count ? seq[i + 1] : null;
            if (t.Kind == K.Group) { o.Add(new Tok { Kind = K.Group, Text = "(", Sp = t.Sp, Items = Translate(t.Items, stringVars) }); continue; }
            if ((t.Is("dbo") || (t.Kind == K.Ident && t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase))) && next != null && next.IsSym(".")) { i++; if (i + 1 < seq.Count) seq[i + 1].Sp = t.Sp; continue; }
            if (t.IsSym(".") && next != null && next.IsSym(".")) { continue; }
            // Locking hints are dropped with nothing in their place, so NOLOCK gives no dirty
            // reads here, unlike SQL Server, which applies the hint.
            if (t.Is("WITH") && next?.Kind == K.Group && next.Items.Count > 0 && next.Items[0].U is "NOLOCK" or "ROWLOCK" or "UPDLOCK" or "HOLDLOCK" or "READUNCOMMITTED") { i++; continue; }
            // The COLLATE clause and its collation name are dropped, so comparisons use the
            // column's MariaDB collation rather than the one SQL Server would apply.
            if (t.Is("COLLATE") && next != null) { i++; continue; }
            if (t.Is("@@IDENTITY")) { o.Add(W2("LAST_INSERT_ID", t.Sp)); o.Add(Tok.G(new())); o[^1].Sp = false; continue; }
            if (t.Kind == K.Word && next?.Kind == K.Group)
            {
                var g = new Tok { Kind = K.Group, Text = "(", Sp = next.Sp, Items = Translate(next.Items, stringVars) };
                if (t.U is "SUM" or "COUNT" or "MAX" or "MIN" or "AVG") g.Sp = false; // T-SQL takes "Sum (x)"; MariaDB a built-in only right before its "("
                if ((t.Is("CHAR") || t.Is("NCHAR")) && i > 0 && (seq[i - 1].Kind == K.Sym || seq[i - 1].U is "SELECT" or "THEN" or "ELSE" or "WHEN" or "RETURN" or "PRINT"))
                {   // CHAR(n) the function (not the type): a character, not a binary string
                    g.Items.AddRange(Lex(" USING utf8mb4")); o.Add(Tok.W("CHAR")); o[^1].Sp = t.Sp; o.Add(g); i++; continue;
                }
                if (Func(t, g, o, stringVars)) { i++; continue; }
                o.Add(t); o.Add(g); i++; continue;
            }
            o.Add(t);
        }
        SelectLists(o);
        UnionOrder(o);
        Concat(o, stringVars);
        return o;
    }

    /// <summary>ORDER BY after a UNION: table.column naming a column of the first SELECT → that column's
    /// position, as SQL Server takes it (MariaDB takes only the result's column names there).</summary>
    static void UnionOrder(List<Tok> o)
    {
        int ob = o.FindLastIndex(t => t.Is("ORDER"));
        if (o.Count == 0 || !o[0].Is("SELECT") || ob < 0 || !o.Take(ob).Any(t => t.Is("UNION"))) return;
        var items = new List<List<Tok>> { new() };
        for (int k = o.Count > 1 && (o[1].Is("DISTINCT") || o[1].Is("ALL")) ? 2 : 1; k < o.Count && !(o[k].Kind == K.Word && ListEnd.Contains(o[k].Text)); k++) { if (o[k].IsSym(",")) items.Add(new()); else items[^1].Add(o[k]); }
        static bool Same(Tok a, Tok b) => a.Kind is K.Word or K.Ident && b.Kind is K.Word or K.Ident && a.Text.Equals(b.Text, StringComparison.OrdinalIgnoreCase);
        static bool Column(List<Tok> it) => it.Count == 3 || it.Count == 4 && it[3].Kind is K.Word or K.Ident || it.Count == 5 && it[3].Is("AS");
        for (int k = ob + 1; k + 2 < o.Count; k++)
        {
            int n = o[k + 1].IsSym(".") ? items.FindIndex(it => Column(it) && Same(it[0], o[k]) && it[1].IsSym(".") && Same(it[2], o[k + 2])) : -1;
            if (n >= 0) { var num = new Tok { Kind = K.Num, Text = (n + 1).ToString(), Sp = o[k].Sp }; o.RemoveRange(k, 3); o.Insert(k, num); }
        }
    }

    static Tok W2(string w, bool sp) { var t = Tok.W(w); t.Sp = sp; return t; }

    static List<List<Tok>> Args(Tok g)
    {
        var r = new List<List<Tok>> { new() };
        foreach (var t in g.Items) { if (t.IsSym(",")) r.Add(new()); else r[^1].Add(t); }
        return r;
    }

    static List<Tok> L(params Tok[] t) => t.ToList();
    static List<Tok> Words(string s) => Lex(s);

    /// <summary>
    /// Dateparts not listed, such as millisecond or dayofyear, fall back to DAY, whereas SQL Server
    /// honours them.
    /// </summary>
    static string Unit(string p) => p.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => "YEAR", "quarter" or "qq" or "q" => "QUARTER", "month" or "mm" or "m" => "MONTH",
        "week" or "wk" or "ww" => "WEEK", "hour" or "hh" => "HOUR", "minute" or "mi" or "n" => "MINUTE",
        "second" or "ss" or "s" => "SECOND", _ => "DAY",
    };

    /// <summary>Maps a T-SQL type (name + optional (args)) to a CAST target.</summary>
    static List<Tok> CastType(List<Tok> type)
    {
        string n = type.Count > 0 ? type[0].Text.ToLowerInvariant() : "";
        var args = type.Count > 1 && type[1].Kind == K.Group ? type[1] : null;
        // int, bigint, smallint, tinyint and bit all become 64-bit SIGNED with no range check, and
        // bit keeps the number as it is. SQL Server instead raises an overflow for out-of-range
        // values and turns any non-zero value into 1 for bit.
        string s = n switch
        {
            "int" or "bigint" or "smallint" or "tinyint" or "bit" => "SIGNED",
            "decimal" or "numeric" => args != null ? "DECIMAL" + Render(L(args)).Trim() : "DECIMAL(18,0)",
            "money" or "smallmoney" => "DECIMAL(19,4)",
            "float" or "real" => "DOUBLE",
            "datetime" or "smalldatetime" or "datetime2" => "DATETIME",
            "date" => "DATE",
            "varbinary" or "binary" or "image" => "BINARY",
            _ => args != null && !Render(args.Items).Equals("max", StringComparison.OrdinalIgnoreCase) ? "CHAR(" + Render(args.Items) + ")" : "CHAR",
        };
        return Words(s);
    }

    static bool IsCharType(List<Tok> type) => type.Count > 0 && type[0].Text.ToLowerInvariant() is "varchar" or "nvarchar" or "char" or "nchar" or "text" or "ntext";

    static bool Func(Tok f, Tok g, List<Tok> o, ISet<string> sv)
    {
        string u = f.U;
        var a = Args(g);
        Tok Fn(string name, List<Tok> items) { var t = Tok.W(name); t.Sp = f.Sp; o.Add(t); o.Add(new Tok { Kind = K.Group, Text = "(", Sp = false, Items = items }); return t; }
        List<Tok> Join(params List<Tok>[] args) { var r = new List<Tok>(); for (int i = 0; i < args.Length; i++) { if (i > 0) r.Add(Tok.S(",")); r.AddRange(args[i]); } return r; }
        switch (u)
        {
            case "ISNULL": Fn("IFNULL", g.Items); return true;
            case "LEN": Fn("CHAR_LENGTH", L(Tok.W("RTRIM"), new Tok { Kind = K.Group, Text = "(", Sp = false, Items = g.Items })); return true;
            case "GETDATE": Fn("NOW", new()); return true;
            case "SCOPE_IDENTITY": Fn("LAST_INSERT_ID", new()); return true;
            case "DATALENGTH": Fn("LENGTH", g.Items); return true;
            case "REPLICATE": Fn("REPEAT", g.Items); return true;
            case "NEWID": Fn("UUID", new()); return true;
            case "DB_NAME": Fn("DATABASE", new()); return true;
            case "CHARINDEX": Fn("LOCATE", g.Items); return true;
            case "DATEADD" when a.Count == 3:
                Fn("TIMESTAMPADD", Join(Words(Unit(a[0][0].Text)), a[1], Words("CAST").Append(Tok.G(a[2].Concat(Words("AS DATETIME")).ToList())).ToList())); FixSp(o[^1]); return true;
            case "DATEPART" when a.Count == 2:
                if (a[0][0].Text.ToLowerInvariant() is "dw" or "weekday") { Fn("DAYOFWEEK", a[1]); return true; }
                Fn("EXTRACT", Words(Unit(a[0][0].Text) + " FROM").Concat(a[1]).ToList()); return true;
            case "DATEDIFF" when a.Count == 3:
                {
                    string unit = Unit(a[0][0].Text);
                    if (unit == "DAY") { Fn("DATEDIFF", Join(a[2], a[1])); return true; }
                    if (unit == "YEAR") { o.Add(Tok.G(Words("YEAR").Append(Tok.G(a[2])).Concat(Words("- YEAR")).Append(Tok.G(a[1])).ToList())); o[^1].Sp = f.Sp; o[^1].Items[1].Sp = false; o[^1].Items[^1].Sp = false; return true; }
                    if (unit == "MONTH") { Fn("PERIOD_DIFF", Join(Words("DATE_FORMAT").Append(Tok.G(Join(a[2], Words("'%Y%m'")))).ToList(), Words("DATE_FORMAT").Append(Tok.G(Join(a[1], Words("'%Y%m'")))).ToList())); FixSp(o[^1]); return true; }
                    // TIMESTAMPDIFF counts whole elapsed units, while SQL Server's DATEDIFF counts
                    // boundaries crossed: from 10:59 to 11:00, SQL Server gives 1 hour and this
                    // gives 0.
                    Fn("TIMESTAMPDIFF", Join(Words(unit), a[1], a[2])); return true;
                }
            case "CONVERT" when a.Count >= 2:
                {
                    var type = a[0]; var expr = a[1];
                    if (IsCharType(type) && a.Count == 3 && a[2].Count == 1)
                    {
                        // Styles not listed, such as 100, fall back to the ISO form with seconds,
                        // unlike SQL Server, which uses each style's own layout.
                        string fmt = a[2][0].Text switch
                        {
                            "111" => "%Y/%m/%d", "112" => "%Y%m%d", "120" or "20" => "%Y-%m-%d %H:%i:%s", "121" or "21" => "%Y-%m-%d %H:%i:%s.%f",
                            "23" => "%Y-%m-%d", "102" => "%Y.%m.%d", "108" or "8" => "%H:%i:%s", "101" => "%m/%d/%Y", "103" => "%d/%m/%Y",
                            "11" => "%y/%m/%d", "12" => "%y%m%d", "1" => "%m/%d/%y", _ => "%Y-%m-%d %H:%i:%s",
                        };
                        var df = L(Tok.W("DATE_FORMAT"), Tok.G(Join(expr, L(Tok.Str(fmt))))); df[1].Sp = false;
                        if (type.Count > 1 && type[1].Kind == K.Group && type[1].Items.Count == 1 && type[1].Items[0].Kind == K.Num)
                            Fn("LEFT", Join(df, L(type[1].Items[0])));
                        else { df[0].Sp = f.Sp; o.AddRange(df); }
                        return true;
                    }
                    // A character target without a length becomes plain CHAR, so nothing is cut,
                    // while SQL Server's CONVERT to varchar without a length cuts the value at 30
                    // characters.
                    Fn("CAST", expr.Concat(Words("AS")).Concat(CastType(type)).ToList()); return true;
                }
            case "CAST":
                {
                    int ai = g.Items.FindLastIndex(t => t.Is("AS"));
                    if (ai < 0) return false;
                    Fn("CAST", g.Items.Take(ai + 1).Concat(CastType(g.Items.Skip(ai + 1).ToList())).ToList()); return true;
                }
            case "OBJECT_ID":
                {
                    List<Tok> nm = a[0].Count == 1 && a[0][0].Kind == K.Str
                        ? L(Tok.Str(a[0][0].Text.Replace("[", "").Replace("]", "").Replace("dbo.", "", StringComparison.OrdinalIgnoreCase)))
                        : a[0];
                    // The subquery yields the matching name or NULL, where SQL Server returns the
                    // object's integer id.
                    var q = Words("SELECT MIN(name) FROM sysobjects WHERE name =").Concat(nm).ToList();
                    o.Add(Tok.G(q)); o[^1].Sp = f.Sp; return true;
                }
            case "OBJECTPROPERTY" when a.Count == 2:
                {
                    string x = a[1].Count == 1 ? a[1][0].Text.ToLowerInvariant() switch { "isusertable" => "U", "isprocedure" => "P", "isview" => "V", _ => "?" } : "?";
                    var q = a[0].Count == 1 && a[0][0].Is("id") ? Words("xtype =").Append(Tok.Str(x)).ToList() // inside a sysobjects query
                        : Words("SELECT COUNT(*) FROM sysobjects o2 WHERE o2.id =").Concat(a[0]).Concat(Words("AND o2.xtype =")).Append(Tok.Str(x)).ToList();
                    o.Add(Tok.G(q)); o[^1].Sp = f.Sp; return true;
                }
        }
        return false;
    }

    static void FixSp(Tok g) { foreach (var t in g.Items) if (t.Kind == K.Group) t.Sp = false; }

    /// <summary>TOP n → LIMIT n; 'alias' = expr and alias = expr → expr AS alias; SELECT ... INTO t → CREATE TABLE t AS SELECT.</summary>
    static void SelectLists(List<Tok> o)
    {
        for (int i = 0; i < o.Count; i++)
        {
            if (!o[i].Is("SELECT")) continue;
            int j = i + 1;
            if (j < o.Count && (o[j].Is("DISTINCT") || o[j].Is("ALL"))) j++;
            if (j + 1 < o.Count && o[j].Is("TOP"))
            {
                var n = o[j + 1]; int cnt = 2;
                // TOP n PERCENT is removed with no LIMIT in its place, so all rows are returned,
                // unlike SQL Server, which returns only that share of them.
                if (j + 2 < o.Count && o[j + 2].Is("PERCENT")) { cnt = 3; n = null; }
                o.RemoveRange(j, cnt);
                if (n != null)
                {
                    int end = o.FindIndex(i + 1, t => t.Is("UNION"));
                    if (end < 0) end = o.Count;
                    if (end > 0 && o[end - 1].IsSym(";")) end--;
                    o.Insert(end, Tok.W("LIMIT")); o.Insert(end + 1, n.Kind == K.Group ? n.Items[0] : n); o[end + 1].Sp = true;
                }
            }
            // select-list items
            int itemStart = j;
            for (int k = j; k <= o.Count; k++)
            {
                bool end = k == o.Count || (o[k].Kind == K.Word && ListEnd.Contains(o[k].Text)) || o[k].IsSym(";");
                if (end || o[k].IsSym(","))
                {
                    if (k - itemStart >= 3 && (o[itemStart].Kind is K.Str or K.Word or K.Ident) && o[itemStart + 1].IsSym("="))
                    {
                        var alias = o[itemStart]; alias = new Tok { Kind = alias.Kind == K.Str ? K.Ident : alias.Kind, Text = alias.Text, Sp = true };
                        o.RemoveRange(itemStart, 2); k -= 2;
                        o[itemStart].Sp = true;
                        o.Insert(k, Tok.W("AS")); o.Insert(k + 1, alias); k += 2;
                    }
                    itemStart = k + 1;
                    if (end)
                    {
                        if (k < o.Count && o[k].Is("INTO") && k + 1 < o.Count && i == 0)
                        {
                            var target = o[k + 1]; o.RemoveRange(k, 2);
                            bool temp = target.Text.StartsWith("#");
                            o.InsertRange(0, Words(temp ? "CREATE TEMPORARY TABLE" : "CREATE TABLE").Append(target).Append(Tok.W("AS")));
                        }
                        break;
                    }
                }
            }
        }
    }

    /// <summary>a + b where either side is a string (literal, string function, character @variable or column) → CONCAT(a, b).</summary>
    static void Concat(List<Tok> o, ISet<string> sv)
    {
        int start = 0;
        for (int k = 0; k <= o.Count; k++)
        {
            bool stop = k == o.Count || o[k].IsSym(",") || o[k].IsSym(";") || o[k].IsSym("=") || o[k].IsSym("<") || o[k].IsSym(">") || o[k].IsSym("<>")
                        || o[k].IsSym("<=") || o[k].IsSym(">=") || o[k].IsSym("!=") || (o[k].Kind == K.Word && ExprStop.Contains(o[k].Text));
            if (!stop) continue;
            var run = o.GetRange(start, k - start);
            // A + whose operands are not recognised as strings stays +, which MariaDB evaluates as
            // numeric addition, while SQL Server concatenates character operands.
            if (run.Any(t => t.IsSym("+")))
            {
                var parts = new List<List<Tok>> { new() };
                foreach (var t in run) { if (t.IsSym("+")) parts.Add(new()); else parts[^1].Add(t); }
                bool stringy = parts.Any(p => p.Count > 0 && (p[0].Kind == K.Str && p.Count == 1 || p[0].Kind is K.Var or K.Word or K.Ident && (p.Count == 1 || p.Count == 3 && p[1].IsSym(".")) && sv.Contains(p[^1].Text.ToLowerInvariant())
                                   || p.Count == 2 && p[0].Kind == K.Word && StrFuncs.Contains(p[0].Text) && p[1].Kind == K.Group
                                   || p.Count == 2 && p[0].Is("CAST") && p[1].Items.Any(x => x.Is("CHAR") || x.Text.StartsWith("CHAR(", StringComparison.OrdinalIgnoreCase))));
                if (stringy && parts.All(p => p.Count > 0))
                {
                    var items = new List<Tok>();
                    for (int i = 0; i < parts.Count; i++) { if (i > 0) items.Add(Tok.S(",")); items.AddRange(parts[i]); }
                    var fn = Tok.W("CONCAT"); fn.Sp = run[0].Sp;
                    o.RemoveRange(start, run.Count);
                    o.Insert(start, fn); o.Insert(start + 1, new Tok { Kind = K.Group, Text = "(", Sp = false, Items = items });
                    k = start + 2;
                }
            }
            start = k + 1;
        }
    }

    /// <summary>A T-SQL column type in CREATE TABLE → MariaDB type.</summary>
    public static List<Tok> ColumnType(List<Tok> type)
    {
        if (type[0].Kind == K.Ident) type[0] = new Tok { Kind = K.Word, Text = type[0].Text, Sp = true };
        string n = type[0].Text.ToLowerInvariant();
        var args = type.Count > 1 && type[1].Kind == K.Group ? Render(type[1].Items) : null;
        bool max = args != null && args.Equals("max", StringComparison.OrdinalIgnoreCase);
        // datetime, smalldatetime and datetime2 all become DATETIME(3), so datetime2's seven
        // fractional digits are cut to three and smalldatetime is not rounded to the minute.
        // timestamp and rowversion become a plain BINARY(8) that gets no value on its own, whereas
        // SQL Server sets a new one on every insert and update.
        string s = n switch
        {
            "nvarchar" or "varchar" or "sysname" => max ? "LONGTEXT" : "VARCHAR(" + (args ?? (n == "sysname" ? "128" : "1")) + ")",
            "nchar" or "char" => "CHAR(" + (args ?? "1") + ")",
            "text" or "ntext" or "xml" => "LONGTEXT",
            "image" => "LONGBLOB",
            "varbinary" => max ? "LONGBLOB" : "VARBINARY(" + (args ?? "1") + ")",
            "binary" => "BINARY(" + (args ?? "1") + ")",
            "money" => "DECIMAL(19,4)", "smallmoney" => "DECIMAL(10,4)",
            "datetime" or "smalldatetime" or "datetime2" => "DATETIME(3)",
            "bit" => "TINYINT(1)",
            "tinyint" => "TINYINT UNSIGNED",
            "real" => "FLOAT", "float" => "DOUBLE",
            "numeric" or "decimal" => "DECIMAL" + (args != null ? "(" + args + ")" : "(18,0)"),
            "uniqueidentifier" => "CHAR(36)",
            "timestamp" or "rowversion" => "BINARY(8)",
            _ => null,
        };
        return s == null ? type : Words(s);
    }

    /// <summary>CREATE TABLE (...) / ALTER TABLE ... ADD: column types, IDENTITY, CLUSTERED, ON [PRIMARY], named DEFAULT constraints.</summary>
    public static List<Tok> Ddl(List<Tok> o)
    {
        bool create = o.Count > 2 && o[0].Is("CREATE") && o[1].Is("TABLE");
        bool alter = o.Count > 2 && o[0].Is("ALTER") && o[1].Is("TABLE");
        if (!create && !alter) return o;
        Strip(o);
        if (create && o[2].Kind == K.Ident && o[2].Text.StartsWith("#")) o.Insert(1, Tok.W("TEMPORARY"));
        var r = new List<Tok>();
        for (int i = 0; i < o.Count; i++)
        {
            var t = o[i];
            if (create && t.Kind == K.Group && r.Count >= 3) { r.Add(new Tok { Kind = K.Group, Sp = t.Sp, Text = "(", Items = Columns(t.Items) }); continue; }
            if (t.Is("ON") && i + 1 < o.Count && (o[i + 1].Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase))) { i++; continue; }
            if (t.Is("TEXTIMAGE_ON")) { i++; continue; }
            if (t.Is("WITH") && i + 1 < o.Count && (o[i + 1].Is("NOCHECK") || o[i + 1].Is("CHECK"))) { i++; continue; }
            if (alter && t.Is("ADD") && i + 4 < o.Count && o[i + 1].Is("CONSTRAINT") && o[i + 3].Is("DEFAULT"))
            {
                int f = o.FindIndex(i, x => x.Is("FOR"));
                if (f > 0 && f + 1 < o.Count)
                {
                    // The constraint name is dropped and the default is set on the column itself,
                    // so it cannot later be dropped by that name as it can in SQL Server.
                    r.AddRange(Words("ALTER COLUMN")); r.Add(o[f + 1]); r.AddRange(Words("SET DEFAULT"));
                    r.AddRange(o.GetRange(i + 4, f - i - 4)); i = f + 1; continue;
                }
            }
            if (alter && t.Is("ADD") && i + 2 < o.Count && !o[i + 1].Is("CONSTRAINT") && !o[i + 1].Is("PRIMARY") && o[i + 1].Kind != K.Group)
            {   // ALTER TABLE t ADD col type ...
                r.Add(t); var rest = Columns(o.GetRange(i + 1, o.Count - i - 1)); r.AddRange(rest); break;
            }
            if (t.Is("CLUSTERED") || t.Is("NONCLUSTERED")) continue;
            r.Add(t);
        }
        return r;
    }

    /// <summary>Drops storage clauses: ON [PRIMARY], TEXTIMAGE_ON [PRIMARY], WITH (PAD_INDEX ...), WITH FILLFACTOR = n.</summary>
    static void Strip(List<Tok> o)
    {
        for (int i = 0; i < o.Count; i++)
        {
            if (o[i].Items != null) Strip(o[i].Items);
            if ((o[i].Is("ON") || o[i].Is("TEXTIMAGE_ON")) && i + 1 < o.Count && o[i + 1].Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase)) { o.RemoveRange(i, 2); i--; }
            else if (o[i].Is("WITH") && i + 1 < o.Count && (o[i + 1].Kind == K.Group || o[i + 1].Is("FILLFACTOR")))
            { o.RemoveRange(i, o[i + 1].Kind == K.Group ? 2 : Math.Min(4, o.Count - i)); i--; }
        }
    }

    static List<Tok> Columns(List<Tok> items)
    {
        var r = new List<Tok>(); var defs = new List<List<Tok>> { new() };
        foreach (var t in items) { if (t.IsSym(",")) defs.Add(new()); else defs[^1].Add(t); }
        for (int d = 0; d < defs.Count; d++)
        {
            var def = defs[d];
            if (d > 0) r.Add(Tok.S(","));
            if (def.Count == 0) continue;
            bool constraint = def[0].Is("CONSTRAINT") || def[0].Is("PRIMARY") || def[0].Is("UNIQUE") || def[0].Is("FOREIGN") || def[0].Is("CHECK") || def[0].Is("INDEX") || def[0].Is("KEY");
            if (constraint) { r.AddRange(def.Where(t => !t.Is("CLUSTERED") && !t.Is("NONCLUSTERED"))); continue; }
            r.Add(def[0]);
            int ti = 1, te = 2;
            if (def.Count > 1 && def[1].IsSym(".")) { }
            if (def.Count > 2 && def[2].Kind == K.Group) te = 3;
            var typ = ColumnType(def.GetRange(ti, Math.Min(te, def.Count) - ti));
            typ[0].Sp = true; r.AddRange(typ);
            bool ident = false, pk = false;
            for (int i = Math.Min(te, def.Count); i < def.Count; i++)
            {
                var t = def[i];
                // IDENTITY's seed and increment group is skipped, so numbering follows MariaDB's
                // AUTO_INCREMENT defaults instead of the seed and increment SQL Server would use.
                if (t.Is("IDENTITY")) { ident = true; if (i + 1 < def.Count && def[i + 1].Kind == K.Group) i++; r.Add(Tok.W("AUTO_INCREMENT")); continue; }
                if (t.Is("CONSTRAINT") && i + 2 < def.Count) { i++; continue; }
                if (t.Is("CLUSTERED") || t.Is("NONCLUSTERED") || t.Is("ROWGUIDCOL")) continue;
                if (t.Is("PRIMARY")) pk = true;
                r.Add(t);
            }
            if (ident && !pk) r.Add(Tok.W("UNIQUE"));
        }
        return r;
    }
}
