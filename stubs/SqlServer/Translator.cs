// Part of the SQL Server stand-in (not the real product): turns the T-SQL that the program sends
// into PostgreSQL. One general rule (tokens are copied through, PostgreSQL folds the names) over a
// list of special cases: [names], N'..', TOP n, WITH (NOLOCK), CONVERT/CAST and the T-SQL types,
// date parts, functions PostgreSQL names otherwise, UPDATE/DELETE .. FROM, 'a. m.' date text.
// Functions and operators PostgreSQL lacks (ISNULL, LEN, + on text, ...) come from tsql.sql.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn;

enum K { Word, Quoted, Str, Num, Var, Op }

sealed class Tok
{
    public K Kind;
    public string Text;   // Word/Num/Var/Op: as written; Quoted: the name; Str: the content
    public bool Space;    // whitespace before it
    public string Up => Text.ToUpperInvariant();
    public bool Is(string word) => (Kind == K.Word && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase)) || (Kind == K.Op && Text == word);
    public override string ToString() => Text;
}

static class Lexer
{
    public static List<Tok> Tokenize(string s)
    {
        var r = new List<Tok>();
        int i = 0, n = s.Length;
        bool space = false;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { space = true; i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; space = true; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; space = true; continue; }
            var t = new Tok { Space = space };
            space = false;
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                t.Kind = K.Str; t.Text = sb.ToString();
            }
            else if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"';
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                t.Kind = K.Quoted; t.Text = sb.ToString();
            }
            else if (c == '@')
            {
                int st = i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                t.Kind = K.Var; t.Text = s.Substring(st, i - st);
            }
            else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i;
                if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
                {
                    i += 2; while (i < n && Uri.IsHexDigit(s[i])) i++;
                }
                else
                {
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2]))))
                    { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                }
                t.Kind = K.Num; t.Text = s.Substring(st, i - st);
            }
            else if (char.IsLetter(c) || c == '_' || c == '#')
            {
                int st = i;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
                t.Kind = K.Word; t.Text = s.Substring(st, i - st);
            }
            else
            {
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||" or "::" or "+=" or "-=" or "*=" or "/=") { t.Text = two; i += 2; }
                else { t.Text = c.ToString(); i++; }
                t.Kind = K.Op;
            }
            r.Add(t);
        }
        return r;
    }

    public static int Match(List<Tok> t, int open, int end)
    {
        int d = 0;
        for (int i = open; i < end; i++)
        {
            if (t[i].Is("(")) d++;
            else if (t[i].Is(")") && --d == 0) return i;
        }
        return end;
    }

    /// <summary>Top-level commas of t[s..e) split into ranges.</summary>
    public static List<(int s, int e)> Split(List<Tok> t, int s, int e, string sep = ",")
    {
        var r = new List<(int, int)>();
        int d = 0, st = s;
        for (int i = s; i < e; i++)
        {
            if (t[i].Is("(")) d++;
            else if (t[i].Is(")")) d--;
            else if (d == 0 && t[i].Is(sep)) { r.Add((st, i)); st = i + 1; }
        }
        r.Add((st, e));
        return r;
    }

    /// <summary>First index in [s,e) at depth 0 where pred holds, or -1.</summary>
    public static int Find(List<Tok> t, int s, int e, Func<Tok, bool> pred)
    {
        int d = 0;
        for (int i = s; i < e; i++)
        {
            if (d == 0 && pred(t[i])) return i;
            if (t[i].Is("(")) d++;
            else if (t[i].Is(")")) d--;
        }
        return -1;
    }

    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase)
    { "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "PRINT", "EXEC", "EXECUTE", "IF", "BEGIN", "END", "COMMIT", "ROLLBACK", "SAVE", "WHILE", "RETURN", "TRUNCATE", "CREATE", "DROP", "ALTER", "ELSE" };

    /// <summary>Splits a batch into statements (T-SQL needs no ';' between them).</summary>
    public static List<List<Tok>> Statements(List<Tok> t)
    {
        var r = new List<List<Tok>>();
        var cur = new List<Tok>();
        int d = 0;
        bool sawSet = false, sawBody = false;
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (d == 0 && k.Is(";")) { if (cur.Count > 0) r.Add(cur); cur = new(); continue; }
            if (d == 0 && k.Kind == K.Word && Starters.Contains(k.Text) && cur.Count > 0)
            {
                string first = cur[0].Up;
                var prev = cur[^1];
                bool split = true;
                if (k.Is("SELECT"))
                {
                    if (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || prev.Is("(")) split = false;
                    else if (first == "INSERT" && !sawBody) split = false;
                }
                else if (k.Is("SET") && first == "UPDATE" && !sawSet) split = false;
                else if ((k.Is("TRANSACTION") || k.Is("TRAN"))) split = false;
                else if (first == "BEGIN" && cur.Count == 1 && (k.Is("TRAN") || k.Is("TRANSACTION"))) split = false;
                else if ((k.Is("END") || k.Is("ELSE")) && OpenCase(cur)) split = false;
                else if ((k.Is("DELETE") || k.Is("UPDATE")) && (prev.Is("ON") || prev.Is("FOR"))) split = false;
                if (split) { r.Add(cur); cur = new(); sawSet = sawBody = false; }
            }
            if (d == 0 && k.Is("SET")) sawSet = true;
            if (d == 0 && (k.Is("SELECT") || k.Is("VALUES")) && cur.Count > 0) sawBody = true;
            if (k.Is("(")) d++;
            else if (k.Is(")")) d--;
            cur.Add(k);
        }
        if (cur.Count > 0) r.Add(cur);
        return r;
    }

    static bool OpenCase(List<Tok> cur)
    {
        int open = 0;
        foreach (var x in cur) { if (x.Is("CASE")) open++; else if (x.Is("END")) open--; }
        return open > 0;
    }
}

sealed class Translator
{
    readonly Func<Tok, string> varText;
    public Translator(Func<Tok, string> varText) { this.varText = varText; }

    static readonly HashSet<string> PgReserved = new(StringComparer.OrdinalIgnoreCase)
    { "all","analyse","analyze","and","any","array","as","asc","asymmetric","both","case","cast","check","collate","column","constraint","create","current_catalog","current_date","current_role","current_time","current_timestamp","current_user","default","deferrable","desc","distinct","do","else","end","except","false","fetch","for","foreign","from","grant","group","having","in","initially","intersect","into","lateral","leading","limit","localtime","localtimestamp","not","null","offset","on","only","or","order","placing","primary","references","returning","select","session_user","some","symmetric","table","then","to","trailing","true","union","unique","user","using","variadic","when","where","window","with" };

    static readonly HashSet<string> Hints = new(StringComparer.OrdinalIgnoreCase)
    { "NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READUNCOMMITTED", "READCOMMITTED", "NOWAIT", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "READPAST", "SERIALIZABLE", "REPEATABLEREAD", "INDEX", "FORCESEEK" };

    static readonly Dictionary<string, string> Renamed = new(StringComparer.OrdinalIgnoreCase)
    {
        ["LEN"] = "tsql_len", ["DATALENGTH"] = "octet_length", ["MONTH"] = "tsql_month", ["YEAR"] = "tsql_year", ["DAY"] = "tsql_day",
        ["CHARINDEX"] = "tsql_charindex", ["SPACE"] = "tsql_space", ["REPLICATE"] = "repeat", ["CHAR"] = "chr",
        ["NEWID"] = "gen_random_uuid", ["ISNUMERIC"] = "tsql_isnumeric", ["ISDATE"] = "tsql_isdate",
        ["GETDATE"] = "getdate", ["SYSDATETIME"] = "getdate", ["SUBSTRING"] = "tsql_substring", ["STR"] = "tsql_str",
        ["SQUARE"] = "tsql_square", ["ATN2"] = "atan2", ["CEILING"] = "ceil", ["LOG"] = "ln", ["POWER"] = "power",
    };

    public string Statement(List<Tok> t)
    {
        var first = t[0].Up;
        if (first == "UPDATE") return Update(t);
        if (first == "DELETE") return Delete(t);
        if (first == "INSERT")
        {
            int s = 1;
            var sb = new StringBuilder("INSERT INTO ");
            if (t.Count > 1 && t[1].Is("INTO")) s = 2;
            sb.Append(Tr(t, s, t.Count));
            return sb.ToString();
        }
        if ((first == "CREATE" || first == "ALTER") && t.Count > 1 && t[1].Is("TABLE")) return Ddl(t);
        return Tr(t, 0, t.Count);
    }

    static readonly HashSet<string> TypeNames = new(StringComparer.OrdinalIgnoreCase)
    { "bit", "datetime", "smalldatetime", "datetime2", "date", "time", "nvarchar", "varchar", "nchar", "char", "ntext", "text", "money", "smallmoney",
      "tinyint", "smallint", "int", "bigint", "uniqueidentifier", "image", "varbinary", "binary", "float", "real", "numeric", "decimal", "xml", "sysname" };

    // CREATE/ALTER TABLE: T-SQL column types as PostgreSQL names them; text columns are citext.
    string Ddl(List<Tok> t)
    {
        var copy = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            bool column = i > 0 && (t[i - 1].Kind == K.Word || t[i - 1].Kind == K.Quoted) && !t[i - 1].Is("TABLE") && !t[i - 1].Is("ALTER");
            if (k.Kind == K.Word && TypeNames.Contains(k.Text) && column)
            {
                int e = i + 1 < t.Count && t[i + 1].Is("(") ? Lexer.Match(t, i + 1, t.Count) + 1 : i + 1;
                string pg = Type(t, i, e);
                if (pg == "text" || pg.StartsWith("varchar")) pg = "citext";
                copy.Add(new Tok { Kind = K.Word, Text = pg, Space = true });
                i = e - 1;
                continue;
            }
            if (k.Is("IDENTITY"))
            {
                copy.Add(new Tok { Kind = K.Word, Text = "GENERATED BY DEFAULT AS IDENTITY", Space = true });
                if (i + 1 < t.Count && t[i + 1].Is("(")) i = Lexer.Match(t, i + 1, t.Count);
                continue;
            }
            copy.Add(k);
        }
        return Tr(copy, 0, copy.Count);
    }

    // ---- UPDATE target SET .. [FROM ..] [WHERE ..] ----
    string Update(List<Tok> t)
    {
        int set = Lexer.Find(t, 1, t.Count, x => x.Is("SET"));
        if (set < 0) return Tr(t, 0, t.Count);
        int from = Lexer.Find(t, set, t.Count, x => x.Is("FROM"));
        int where = Lexer.Find(t, from < 0 ? set : from, t.Count, x => x.Is("WHERE"));
        int setEnd = from >= 0 ? from : where >= 0 ? where : t.Count;
        int top = 1;
        if (t[1].Is("TOP")) top = t[2].Is("(") ? Lexer.Match(t, 2, t.Count) + 1 : 3;
        string target = Name(t, top, set);
        var assigns = new List<(string col, string expr, int s, int e)>();
        foreach (var (s, e) in Lexer.Split(t, set + 1, setEnd))
        {
            int eq = Lexer.Find(t, s, e, x => x.Is("="));
            if (eq < 0) continue;
            var lhs = t[eq - 1];
            assigns.Add((Ident(lhs), Tr(t, eq + 1, e), eq + 1, e));
        }
        string whereText = where >= 0 ? Tr(t, where + 1, t.Count) : null;
        if (from < 0)
            return $"UPDATE {Ident(t[top])}{AliasAfter(t, top, set)} SET {string.Join(", ", assigns.Select(a => a.col + " = " + a.expr))}" + (whereText != null ? " WHERE " + whereText : "");
        int fromEnd = where >= 0 ? where : t.Count;
        var refs = TableRefs(t, from + 1, fromEnd);
        var hit = refs.FirstOrDefault(r => r.alias != null && r.alias.Equals(target, StringComparison.OrdinalIgnoreCase));
        if (hit.table == null) hit = refs.FirstOrDefault(r => r.table.Equals(target, StringComparison.OrdinalIgnoreCase));
        string fromText = Tr(t, from + 1, fromEnd);
        if (hit.table == null)
            return $"UPDATE {Ident(t[top])} SET {string.Join(", ", assigns.Select(a => a.col + " = " + a.expr))} FROM {fromText}" + (whereText != null ? " WHERE " + whereText : "");
        // The target is one of the FROM tables (as SQL Server allows): update its rows by ctid.
        string key = hit.alias ?? hit.table;
        var others = refs.Where(r => !ReferenceEquals(r.table, hit.table) || r.alias != hit.alias).Select(r => r.alias ?? r.table).ToList();
        bool onlyTarget = assigns.All(a => !Enumerable.Range(a.s, a.e - a.s).Any(i => t[i].Is(".") && i > a.s && others.Any(o => o.Equals(t[i - 1].Text, StringComparison.OrdinalIgnoreCase))));
        if (onlyTarget)
        {
            var sets = assigns.Select(a => a.col + " = " + QualifierTo(t, a.s, a.e, key, hit.table));
            return $"UPDATE {Ident(hit.table)} SET {string.Join(", ", sets)} WHERE ctid IN (SELECT {Ident(key)}.ctid FROM {fromText}" + (whereText != null ? " WHERE " + whereText : "") + ")";
        }
        return $"UPDATE {Ident(hit.table)} AS tsql_upd SET {string.Join(", ", assigns.Select(a => a.col + " = " + a.expr))} FROM {fromText} WHERE tsql_upd.ctid = {Ident(key)}.ctid" + (whereText != null ? " AND (" + whereText + ")" : "");
    }

    string QualifierTo(List<Tok> t, int s, int e, string alias, string table)
    {
        var copy = t.GetRange(s, e - s).Select(x => x.Kind == K.Word && x.Text.Equals(alias, StringComparison.OrdinalIgnoreCase) ? new Tok { Kind = K.Word, Text = table, Space = x.Space } : x).ToList();
        return Tr(copy, 0, copy.Count);
    }

    string AliasAfter(List<Tok> t, int i, int end) => i + 1 < end ? " " + Tr(t, i + 1, end) : "";

    static string Name(List<Tok> t, int s, int e) => t[Math.Min(e - 1, s + (s + 2 < e && t[s + 1].Is(".") ? 2 : 0))].Text;

    static readonly HashSet<string> NotAlias = new(StringComparer.OrdinalIgnoreCase)
    { "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "JOIN", "ON", "WHERE", "WITH", "GROUP", "ORDER", "HAVING", "UNION" };

    /// <summary>Tables named in a FROM clause and their aliases.</summary>
    internal static List<(string table, string alias)> TableRefs(List<Tok> t, int s, int e)
    {
        var r = new List<(string, string)>();
        int d = 0;
        for (int i = s; i < e; i++)
        {
            if (t[i].Is("(")) { d++; continue; }
            if (t[i].Is(")")) { d--; continue; }
            if (d != 0) continue;
            bool starts = i == s || t[i - 1].Is(",") || t[i - 1].Is("JOIN");
            if (!starts || (t[i].Kind != K.Word && t[i].Kind != K.Quoted)) continue;
            int j = i;
            while (j + 2 < e && t[j + 1].Is(".")) j += 2;
            string table = t[j].Text, alias = null;
            int a = j + 1;
            if (a < e && t[a].Is("AS")) a++;
            if (a < e && (t[a].Kind == K.Word || t[a].Kind == K.Quoted) && !NotAlias.Contains(t[a].Text)) alias = t[a].Text;
            r.Add((table, alias));
        }
        return r;
    }

    // ---- DELETE [FROM] target [WHERE ..] | DELETE alias FROM table alias JOIN .. WHERE .. ----
    string Delete(List<Tok> t)
    {
        int i = 1;
        if (i < t.Count && t[i].Is("TOP")) i = t[i + 1].Is("(") ? Lexer.Match(t, i + 1, t.Count) + 1 : i + 2;
        if (i < t.Count && t[i].Is("FROM")) i++;
        int from2 = Lexer.Find(t, i, t.Count, x => x.Is("FROM"));
        if (from2 < 0) return "DELETE FROM " + Tr(t, i, t.Count);
        string target = Name(t, i, from2);
        int where = Lexer.Find(t, from2, t.Count, x => x.Is("WHERE"));
        int fromEnd = where >= 0 ? where : t.Count;
        var refs = TableRefs(t, from2 + 1, fromEnd);
        var hit = refs.FirstOrDefault(r => r.alias != null && r.alias.Equals(target, StringComparison.OrdinalIgnoreCase));
        if (hit.table == null) hit = refs.FirstOrDefault(r => r.table.Equals(target, StringComparison.OrdinalIgnoreCase));
        string table = hit.table ?? target, key = hit.alias ?? table;
        return $"DELETE FROM {Ident(table)} WHERE ctid IN (SELECT {Ident(key)}.ctid FROM {Tr(t, from2 + 1, t.Count)})";
    }

    // ---- names, literals, types ----
    public static string Ident(string name) => Ident(new Tok { Kind = K.Quoted, Text = name });

    public static string Ident(Tok k)
    {
        if (k.Kind == K.Quoted)
        {
            if (Regex.IsMatch(k.Text, "^[A-Za-z_][A-Za-z0-9_]*$"))
                return PgReserved.Contains(k.Text) ? "\"" + k.Text.ToLowerInvariant() + "\"" : k.Text;
            return "\"" + k.Text.Replace("\"", "\"\"") + "\"";
        }
        if (k.Kind == K.Str) return "\"" + k.Text.Replace("\"", "\"\"") + "\"";
        return k.Text;
    }

    static readonly Regex AmPmDate = new(@"^\s*(\d{1,2})/(\d{1,2})/(\d{4})\s+(\d{1,2}):(\d{2})(?::(\d{2}))?\s*([ap])\.?\s*m\.?\s*$", RegexOptions.IgnoreCase);

    public static string Literal(string s)
    {
        // Day-first date text as Mono writes it for es-PY ('15/3/2024 10:22:33 a. m.') becomes ISO.
        var m = AmPmDate.Match(s);
        if (m.Success)
        {
            int h = int.Parse(m.Groups[4].Value) % 12;
            if (char.ToLowerInvariant(m.Groups[7].Value[0]) == 'p') h += 12;
            s = $"{m.Groups[3].Value}-{int.Parse(m.Groups[2].Value):00}-{int.Parse(m.Groups[1].Value):00} {h:00}:{m.Groups[5].Value}:{(m.Groups[6].Success ? m.Groups[6].Value : "00")}";
        }
        return "'" + s.Replace("\0", "").Replace("'", "''") + "'";
    }

    /// <summary>A T-SQL type (tokens t[s..e)) as PostgreSQL names it.</summary>
    public static string Type(List<Tok> t, int s, int e)
    {
        if (s >= e) return "text";
        string name = t[s].Text.ToLowerInvariant();
        string args = e > s + 1 && t[s + 1].Is("(") ? string.Concat(t.GetRange(s + 1, e - s - 1).Select(x => x.Text)) : "";
        bool max = args.Contains("max", StringComparison.OrdinalIgnoreCase);
        switch (name)
        {
            case "varchar": case "nvarchar": case "char": case "nchar": case "sysname":
                return args.Length == 0 || max ? "text" : "varchar" + args;
            case "text": case "ntext": case "xml": return "text";
            case "int": case "integer": return "integer";
            case "smallint": case "tinyint": return "smallint";
            case "bigint": return "bigint";
            case "decimal": case "numeric": return "numeric" + args;
            case "money": case "smallmoney": return "numeric(19,4)";
            case "float": return "double precision";
            case "real": return "real";
            case "bit": return "boolean";
            case "datetime": case "smalldatetime": case "datetime2": return "timestamp(3)";
            case "date": return "date";
            case "time": return "time";
            case "datetimeoffset": return "timestamptz";
            case "uniqueidentifier": return "uuid";
            case "varbinary": case "binary": case "image": return "bytea";
            default: return name + args;
        }
    }

    static bool IsCharType(string pg) => pg == "text" || pg.StartsWith("varchar");

    static string PartName(Tok k)
    {
        string p = k.Text.ToLowerInvariant();
        return p switch
        {
            "yy" or "yyyy" or "year" => "year", "qq" or "q" or "quarter" => "quarter", "mm" or "m" or "month" => "month",
            "dy" or "y" or "dayofyear" => "doy", "dd" or "d" or "day" => "day", "wk" or "ww" or "week" => "week",
            "dw" or "w" or "weekday" => "weekday", "hh" or "hour" => "hour", "mi" or "n" or "minute" => "minute",
            "ss" or "s" or "second" => "second", "ms" or "millisecond" => "millisecond", _ => p
        };
    }

    // ---- the general rule ----
    public string Tr(List<Tok> t, int s, int e)
    {
        var sb = new StringBuilder();
        void Put(string x, bool space = true)
        {
            if (space && sb.Length > 0 && sb[^1] != ' ' && sb[^1] != '(') sb.Append(' ');
            sb.Append(x);
        }
        for (int i = s; i < e; i++)
        {
            var k = t[i];
            bool sp = k.Space;
            bool call = i + 1 < e && t[i + 1].Is("(") && k.Kind == K.Word;
            if (k.Is("("))
            {
                int j = Lexer.Match(t, i, e);
                // A table hint without WITH: FROM T (NOLOCK)
                if (j == i + 2 && t[i + 1].Kind == K.Word && Hints.Contains(t[i + 1].Text)) { i = j; continue; }
                Put("(" + Tr(t, i + 1, j) + ")", sp);
                i = j;
                continue;
            }
            if (k.Kind == K.Word && call)
            {
                int j = Lexer.Match(t, i + 1, e);
                var args = Lexer.Split(t, i + 2, j);
                string up = k.Up;
                string a(int n) => Tr(t, args[n].s, args[n].e);
                switch (up)
                {
                    case "CONVERT" when args.Count >= 2:
                    {
                        string type = Type(t, args[0].s, args[0].e);
                        string style = args.Count > 2 ? a(2) : "0";
                        Put(Convert(type, a(1), style), sp);
                        i = j; continue;
                    }
                    case "CAST":
                    {
                        int asAt = Lexer.Find(t, i + 2, j, x => x.Is("AS"));
                        if (asAt < 0) break;
                        Put(Convert(Type(t, asAt + 1, j), Tr(t, i + 2, asAt), "0"), sp);
                        i = j; continue;
                    }
                    case "DATEADD" or "DATEDIFF" or "DATEPART" or "DATENAME" when args.Count >= 2:
                    {
                        var rest = string.Join(", ", args.Skip(1).Select(x => Tr(t, x.s, x.e)));
                        Put($"tsql_{up.ToLowerInvariant()}('{PartName(t[args[0].s])}', {rest})", sp);
                        i = j; continue;
                    }
                    case "IIF" when args.Count == 3:
                        Put($"CASE WHEN {a(0)} THEN {a(1)} ELSE {a(2)} END", sp);
                        i = j; continue;
                    case "WITH":
                        if (args.All(x => x.e > x.s && Hints.Contains(t[x.s].Text))) { i = j; continue; }
                        break;
                }
                if (Renamed.TryGetValue(up, out var pgName))
                {
                    Put(pgName + "(" + Tr(t, i + 2, j) + ")", sp);
                    i = j; continue;
                }
                Put(k.Text + "(" + Tr(t, i + 2, j) + ")", sp);
                i = j; continue;
            }
            switch (k.Kind)
            {
                case K.Word:
                    if (k.Is("SELECT"))
                    {
                        int p = i + 1;
                        string distinct = "";
                        if (p < e && (t[p].Is("DISTINCT") || t[p].Is("ALL"))) { distinct = " " + t[p].Text; p++; }
                        if (p < e && t[p].Is("TOP"))
                        {
                            string n; int q;
                            if (t[p + 1].Is("(")) { q = Lexer.Match(t, p + 1, e); n = Tr(t, p + 2, q); q++; }
                            else { n = varText != null && t[p + 1].Kind == K.Var ? varText(t[p + 1]) : t[p + 1].Text; q = p + 2; }
                            bool percent = q < e && t[q].Is("PERCENT");
                            if (percent) q++;
                            if (q + 1 < e && t[q].Is("WITH") && t[q + 1].Is("TIES")) q += 2;
                            int end = Lexer.Find(t, q, e, x => x.Is("UNION") || x.Is("EXCEPT") || x.Is("INTERSECT"));
                            if (end < 0) end = e;
                            Put("SELECT" + distinct + " " + Tr(t, q, end) + (percent ? "" : " LIMIT " + n), sp);
                            i = end - 1;
                            continue;
                        }
                    }
                    if (k.Is("AS") && i + 1 < e && (t[i + 1].Kind == K.Str || t[i + 1].Kind == K.Quoted))
                    {
                        Put("AS " + Ident(t[i + 1] is { Kind: K.Str } st ? new Tok { Kind = K.Quoted, Text = st.Text } : t[i + 1]), sp);
                        i++; continue;
                    }
                    Put(k.Text, sp);
                    break;
                case K.Quoted: Put(Ident(k), sp); break;
                case K.Str: Put(Literal(k.Text), sp); break;
                case K.Num:
                    Put(k.Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) ? $"'\\x{k.Text.Substring(2)}'::bytea" : k.Text, sp);
                    break;
                case K.Var:
                    Put(varText(k), sp);
                    break;
                case K.Op:
                    string op = k.Text switch { "!<" => ">=", "!>" => "<=", _ => k.Text };
                    bool glue = op == "." || (sb.Length > 0 && sb[^1] == '.');
                    Put(op, sp && !glue);
                    break;
            }
        }
        return sb.ToString();
    }

    static string Convert(string type, string expr, string style)
    {
        if (IsCharType(type))
        {
            // Text made here compares as the columns do: without regard to case.
            string f = $"tsql_fmt({expr}, {style})";
            return type == "text" ? $"CAST({f} AS citext)" : $"CAST(CAST({f} AS {type}) AS citext)";
        }
        if (type.StartsWith("timestamp")) return $"tsql_datetime({expr}, {style})";
        if (type == "date") return $"CAST(tsql_datetime({expr}, {style}) AS date)";
        if (type is "integer" or "smallint" or "bigint") return $"CAST(tsql_trunc({expr}) AS {type})";
        if (type == "boolean") return $"tsql_bit({expr})";
        return $"CAST({expr} AS {type})";
    }
}
