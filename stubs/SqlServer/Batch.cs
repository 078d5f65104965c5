// Part of the SQL Server stand-in (not the real product): runs one T-SQL batch statement by
// statement on PostgreSQL, keeps the batch's @variables (DECLARE/SET/SELECT @v = ..) and the
// sp_executesql parameters as literals, and writes the results back as TDS tokens.
using System.Globalization;
using System.Numerics;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

sealed class Batch
{
    public sealed record Var(string PgType, object Value);

    readonly Session session;
    public Batch(Session s) { session = s; }

    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    /// <summary>Runs the batch, writing results and DONE tokens; false if it stopped on an error.</summary>
    public bool Execute(string sql, Dictionary<string, Var> vars, TdsWriter w, bool inProc)
    {
        var tokens = Lexer.Tokenize(sql);
        // dbo.X and db..X name PostgreSQL's one schema.
        for (int i = tokens.Count - 2; i >= 0; i--)
            if (tokens[i].Kind == K.Word && tokens[i + 1].Is(".") && (tokens[i].Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) || (i + 2 < tokens.Count && tokens[i + 2].Is("."))))
            {
                // The name keeps the space before the prefix: FROM dbo.T is FROM T, not FROMT.
                bool space = tokens[i].Space;
                tokens.RemoveRange(i, tokens[i].Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) ? 2 : 3);
                if (i < tokens.Count) tokens[i].Space = space;
            }
        NamesFirst(tokens);
        var names = ColumnNames(tokens);
        int doneToken = inProc ? 0xFF : 0xFD;
        var tr = new Translator(k => VarText(vars, k));
        var stmts = Lexer.Statements(tokens);
        for (int i = 0; i < stmts.Count;)
        {
            try
            {
                i = Step(stmts, i, true, vars, tr, w, names, doneToken);
            }
            catch (Exception e) when (e is not IOException)
            {
                int number = 50000, cls = 16;
                string msg = e.Message;
                if (e is PostgresException pe)
                {
                    msg = pe.MessageText;
                    number = pe.SqlState switch
                    {
                        "23505" => 2627, "23503" => 547, "23502" => 515, "42P01" => 208, "42703" => 207, "42601" => 102,
                        "22012" => 8134, "22P02" or "22007" or "22008" => 245, "22003" => 8115, "40001" or "40P01" => 1205, _ => 50000
                    };
                }
                else if (e is TsqlException te) number = te.Number;
                Console.Error.WriteLine($"error {number}: {msg}\n  T-SQL: {sql}\n  PG: {LastPg}");
                w.Error(number, msg, cls);
                w.Done(doneToken, 0x02 | 0x01, 0, 0);
                if (!inProc) w.Done(0xFD, 0x02, 0, 0);
                return false;
            }
        }
        if (!inProc) w.Done(0xFD, 0, 0, 0);
        return true;
    }

    string LastPg;
    long rowCount;

    sealed class TsqlException : Exception
    {
        public int Number;
        public TsqlException(int n, string m) : base(m) { Number = n; }
    }

    static bool Lone(List<Tok> st, string word) => st.Count == 1 && st[0].Is(word);

    /// <summary>Runs (or, when run is false, steps over) the statement or BEGIN..END block at i,
    /// with IF .. [ELSE ..]; gives the index after it.</summary>
    int Step(List<List<Tok>> stmts, int i, bool run, Dictionary<string, Var> vars, Translator tr, TdsWriter w, Dictionary<string, string> names, int doneToken)
    {
        var st = stmts[i];
        if (Lone(st, "BEGIN"))
        {
            int j = i + 1;
            while (j < stmts.Count && !Lone(stmts[j], "END")) j = Step(stmts, j, run, vars, tr, w, names, doneToken);
            return j + 1;
        }
        if (st[0].Is("IF"))
        {
            bool cond = run && Convert.ToInt32(Scalar("CASE WHEN " + tr.Tr(st, 1, st.Count) + " THEN 1 ELSE 0 END")) == 1;
            int j = i + 1 < stmts.Count ? Step(stmts, i + 1, run && cond, vars, tr, w, names, doneToken) : i + 1;
            if (j < stmts.Count && Lone(stmts[j], "ELSE")) j = j + 1 < stmts.Count ? Step(stmts, j + 1, run && !cond, vars, tr, w, names, doneToken) : j + 1;
            return j;
        }
        if (Lone(st, "END") || Lone(st, "ELSE")) return i + 1;
        if (run) Run(st, vars, tr, w, names, doneToken);
        return i + 1;
    }

    static readonly HashSet<string> Ignored = new(StringComparer.OrdinalIgnoreCase) { "PRINT", "GO" };

    string Run(List<Tok> st, Dictionary<string, Var> vars, Translator tr, TdsWriter w, Dictionary<string, string> names, int doneToken)
    {
        var first = st[0];
        if (Ignored.Contains(first.Text)) return null;
        if (first.Is("SELECT")) st = InKeyOrder(st);
        if (first.Is("DECLARE"))
        {
            foreach (var (s, e) in Lexer.Split(st, 1, st.Count))
            {
                if (s >= e || st[s].Kind != K.Var) continue;
                int ts = s + 1;
                if (ts < e && st[ts].Is("AS")) ts++;
                int eq = Lexer.Find(st, ts, e, x => x.Is("="));
                string type = Translator.Type(st, ts, eq < 0 ? e : eq);
                vars[st[s].Text] = new Var(type, null);
                if (eq >= 0) vars[st[s].Text] = new Var(type, Scalar(Cast(tr.Tr(st, eq + 1, e), type)));
            }
            return null;
        }
        if (first.Is("SET"))
        {
            if (st.Count > 2 && st[1].Kind == K.Var)
            {
                var name = st[1].Text;
                if (!vars.TryGetValue(name, out var v)) throw new TsqlException(137, $"Must declare the scalar variable \"{name}\".");
                string op = st[2].Text;
                string expr = tr.Tr(st, 3, st.Count);
                if (op.Length == 2) expr = VarText(vars, st[1]) + " " + op[0] + " (" + expr + ")";
                vars[name] = v with { Value = Scalar(Cast(expr, v.PgType)) };
                return null;
            }
            // SET NOCOUNT / DATEFORMAT / LANGUAGE / ANSI_* / TRANSACTION ISOLATION LEVEL ...: nothing to do here.
            return null;
        }
        if (first.Is("BEGIN") || first.Is("COMMIT") || first.Is("ROLLBACK") || first.Is("SAVE"))
            throw new TsqlException(50000, "Transaction statements inside a batch are not supported by this stand-in; use SqlTransaction.");
        if (first.Is("SELECT") && st.Count > 2 && st[1].Kind == K.Var && st[2].Is("="))
        {
            // SELECT @a = expr, @b = expr FROM ..: the last row's values are kept.
            var items = Lexer.Split(st, 1, Lexer.Find(st, 1, st.Count, x => x.Is("FROM")) is int f && f > 0 ? f : st.Count);
            var targets = new List<string>();
            var copy = new List<Tok> { st[0] };
            int pos = 1;
            foreach (var (s, e) in items)
            {
                if (!(st[s].Kind == K.Var && e > s + 1 && st[s + 1].Is("="))) throw new TsqlException(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.");
                targets.Add(st[s].Text);
                if (copy.Count > 1) copy.Add(new Tok { Kind = K.Op, Text = "," });
                copy.AddRange(st.GetRange(s + 2, e - s - 2));
                pos = e;
            }
            copy.AddRange(st.GetRange(pos, st.Count - pos));
            string q = tr.Statement(copy);
            LastPg = q;
            object[] last = null;
            using (var cmd = Command(q))
            using (var rd = cmd.ExecuteReader())
                while (rd.Read()) { last = new object[rd.FieldCount]; for (int i = 0; i < rd.FieldCount; i++) last[i] = Value(rd, i); }
            if (last != null)
                for (int i = 0; i < targets.Count; i++)
                {
                    if (!vars.TryGetValue(targets[i], out var v)) throw new TsqlException(137, $"Must declare the scalar variable \"{targets[i]}\".");
                    vars[targets[i]] = v with { Value = v.PgType == null ? last[i] : Scalar(Cast(Lit(last[i], null), v.PgType)) };
                }
            w.Done(doneToken, 0x11, 0xC1, last == null ? 0 : 1);
            return q;
        }
        if (first.Is("WHILE") || first.Is("EXEC") || first.Is("EXECUTE"))
            throw new TsqlException(50000, $"{first.Up} is not supported by this stand-in.");

        string pg = tr.Statement(st);
        LastPg = pg;
        if (Program.Trace) Console.Error.WriteLine("PG: " + pg);
        int curCmd = first.Up switch { "SELECT" => 0xC1, "INSERT" => 0xC3, "DELETE" => 0xC4, "UPDATE" => 0xC5, _ => 0 };
        bool guard = session.InTransaction;
        // In a transaction a failed statement must not spoil the rest (as in SQL Server): a savepoint each.
        if (guard) session.Exec("SAVEPOINT tsql_stmt");
        try
        {
            using var cmd = Command(pg);
            using var rd = cmd.ExecuteReader();
            if (rd.FieldCount > 0)
            {
                long n = WriteResult(rd, w, names);
                rd.Close();
                rowCount = n;
                w.Done(doneToken, 0x11, curCmd, n);
            }
            else
            {
                rd.Close();
                int n = rd.RecordsAffected;
                rowCount = Math.Max(n, 0);
                w.Done(doneToken, n >= 0 ? 0x11 : 0x01, curCmd, Math.Max(n, 0));
            }
        }
        catch
        {
            if (guard) session.Exec("ROLLBACK TO SAVEPOINT tsql_stmt");
            throw;
        }
        if (guard) session.Exec("RELEASE SAVEPOINT tsql_stmt");
        return pg;
    }

    // ---- row order ----
    static Dictionary<string, string[]> clustered;
    static readonly object clusteredLock = new();
    static readonly HashSet<string> Unordered = new(StringComparer.OrdinalIgnoreCase)
    { "ORDER", "GROUP", "HAVING", "UNION", "EXCEPT", "INTERSECT", "INTO", "DISTINCT", "JOIN", "APPLY", "FOR", "OPTION" };
    static readonly HashSet<string> Aggregates = new(StringComparer.OrdinalIgnoreCase)
    { "COUNT", "COUNT_BIG", "SUM", "MIN", "MAX", "AVG", "STDEV", "STDEVP", "VAR", "VARP", "STRING_AGG", "CHECKSUM_AGG" };

    static readonly HashSet<string> ListEnds = new(StringComparer.OrdinalIgnoreCase)
    { "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "OPTION",
      "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "EXEC", "EXECUTE" };

    /// <summary>T-SQL's select-list items "name = expression" become "expression AS name".</summary>
    static void NamesFirst(List<Tok> t)
    {
        for (int i = t.Count - 1; i >= 0; i--)
        {
            if (!t[i].Is("SELECT")) continue;
            int s = i + 1;
            if (s < t.Count && (t[s].Is("DISTINCT") || t[s].Is("ALL"))) s++;
            if (s < t.Count && t[s].Is("TOP"))
            {
                s = s + 1 < t.Count && t[s + 1].Is("(") ? Lexer.Match(t, s + 1, t.Count) + 1 : s + 2;
                if (s < t.Count && t[s].Is("PERCENT")) s++;
                if (s + 1 < t.Count && t[s].Is("WITH") && t[s + 1].Is("TIES")) s += 2;
            }
            int e = s, d = 0;
            for (; e < t.Count; e++)
            {
                if (t[e].Is("(")) d++;
                else if (t[e].Is(")") && --d < 0) break;
                else if (d == 0 && (t[e].Is(";") || ListEnds.Contains(t[e].Text) && t[e].Kind == K.Word)) break;
            }
            var items = Lexer.Split(t, s, e);
            for (int n = items.Count - 1; n >= 0; n--)
            {
                var (a, b) = items[n];
                if (b - a < 3 || !(t[a].Kind == K.Word || t[a].Kind == K.Quoted) || !t[a + 1].Is("=")) continue;
                var nombre = t[a];
                t[a + 2].Space = nombre.Space;
                t.RemoveRange(a, 2);
                t.InsertRange(b - 2, new[] { new Tok { Kind = K.Word, Text = "AS", Space = true }, new Tok { Kind = nombre.Kind, Text = nombre.Text, Space = true } });
            }
        }
    }

    /// <summary>A plain SELECT of one table, without ORDER BY, gets ORDER BY the table's clustered
    /// key (database/tables-orden.sql): SQL Server scans such a table in that order, PostgreSQL in
    /// storage order, where a changed row moves to the end. Joins, grouping, aggregates, DISTINCT,
    /// UNION and SELECT INTO stay as they are; TOP takes its rows in that order.</summary>
    List<Tok> InKeyOrder(List<Tok> st)
    {
        int from = Lexer.Find(st, 1, st.Count, x => x.Is("FROM"));
        if (from < 0 || Lexer.Find(st, 1, st.Count, x => x.Kind == K.Word && Unordered.Contains(x.Text)) >= 0) return st;
        for (int i = 1; i < from; i++)
            if (st[i].Kind == K.Word && st[i + 1].Is("(") && Aggregates.Contains(st[i].Text)) return st;
        int where = Lexer.Find(st, from, st.Count, x => x.Is("WHERE"));
        var refs = Translator.TableRefs(st, from + 1, where < 0 ? st.Count : where);
        if (refs.Count != 1 || !ClusteredKeys().TryGetValue(refs[0].table, out var key)) return st;
        var r = new List<Tok>(st) { new() { Kind = K.Word, Text = "ORDER", Space = true }, new() { Kind = K.Word, Text = "BY", Space = true } };
        for (int i = 0; i < key.Length; i++)
        {
            if (i > 0) r.Add(new Tok { Kind = K.Op, Text = "," });
            r.Add(new Tok { Kind = K.Quoted, Text = refs[0].alias ?? refs[0].table, Space = true });
            r.Add(new Tok { Kind = K.Op, Text = "." });
            r.Add(new Tok { Kind = K.Quoted, Text = key[i] });
        }
        return r;
    }

    /// <summary>Each table's clustered index columns, read once from PostgreSQL's catalog.</summary>
    Dictionary<string, string[]> ClusteredKeys()
    {
        lock (clusteredLock)
        {
            if (clustered != null) return clustered;
            var d = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);
            using (var cmd = Command("SELECT t.relname, array_agg(a.attname::text ORDER BY k.n) FROM pg_index i JOIN pg_class t ON t.oid = i.indrelid" +
                " CROSS JOIN LATERAL unnest(i.indkey::int2[]) WITH ORDINALITY k(attnum, n) JOIN pg_attribute a ON a.attrelid = t.oid AND a.attnum = k.attnum" +
                " WHERE i.indisclustered AND t.relnamespace = 'public'::regnamespace GROUP BY t.relname"))
            using (var rd = cmd.ExecuteReader())
                while (rd.Read()) d[rd.GetString(0)] = rd.GetFieldValue<string[]>(1);
            return clustered = d;
        }
    }

    NpgsqlCommand Command(string sql) => new(sql, session.Pg) { CommandTimeout = 0 };

    object Scalar(string expr)
    {
        string q = "SELECT " + expr;
        LastPg = q;
        using var cmd = Command(q);
        using var rd = cmd.ExecuteReader();
        return rd.Read() ? Value(rd, 0) : null;
    }

    static string Cast(string expr, string pgType)
    {
        if (pgType == null) return expr;
        if (pgType.StartsWith("timestamp")) return $"tsql_datetime({expr}, 0)";
        if (pgType == "text") return $"tsql_fmt({expr}, 0)";
        if (pgType.StartsWith("varchar")) return $"CAST(tsql_fmt({expr}, 0) AS {pgType})";
        return $"CAST({expr} AS {pgType})";
    }

    string VarText(Dictionary<string, Var> vars, Tok k)
    {
        if (k.Text.StartsWith("@@"))
            return k.Text.ToUpperInvariant() switch { "@@TRANCOUNT" => session.InTransaction ? "1" : "0", "@@ROWCOUNT" => rowCount.ToString(), _ => "NULL" };
        if (!vars.TryGetValue(k.Text, out var v)) throw new TsqlException(137, $"Must declare the scalar variable \"{k.Text}\".");
        return Lit(v.Value, v.PgType);
    }

    /// <summary>A value as a PostgreSQL literal; text stays untyped so it fits any column it meets.</summary>
    static string Lit(object v, string pgType)
    {
        string s = v switch
        {
            null or DBNull => "NULL",
            string x => Translator.Literal(x),
            bool b => b ? "'1'" : "'0'",
            DateTime d => $"CAST('{d:yyyy-MM-dd HH:mm:ss.fff}' AS timestamp(3))",
            DateTimeOffset d => $"CAST('{d:yyyy-MM-dd HH:mm:ss.fff}' AS timestamp(3))",
            TimeSpan t => $"'{t:hh\\:mm\\:ss}'",
            byte[] b => $"'\\x{Convert.ToHexString(b)}'::bytea",
            Guid g => $"'{g}'",
            double x => $"CAST({x.ToString("R", Inv)} AS double precision)",
            float x => x.ToString("R", Inv),
            IFormattable f => f.ToString(null, Inv),
            _ => Translator.Literal(v.ToString())
        };
        if (s.StartsWith("-")) s = "(" + s + ")";
        if (pgType != null && !(v is string) && pgType != "text" && !pgType.StartsWith("varchar"))
            return $"CAST({s} AS {pgType})";
        return s;
    }

    static object Value(NpgsqlDataReader rd, int i)
    {
        if (rd.IsDBNull(i)) return null;
        var t = rd.GetFieldType(i);
        if (t == typeof(decimal))
        {
            try { return rd.GetDecimal(i); }
            catch (OverflowException) { return decimal.Round(decimal.Parse(rd.GetFieldValue<string>(i), Inv), 10); }
        }
        if (t == typeof(DateTime)) return rd.GetDateTime(i);
        if (t == typeof(TimeSpan)) return rd.GetTimeSpan(i).ToString(@"hh\:mm\:ss");
        var v = rd.GetValue(i);
        if (v is Array && v is not byte[]) return string.Join(",", ((Array)v).Cast<object>());
        if (v is not (string or bool or short or int or long or double or float or decimal or byte[] or Guid or DateTime)) return Convert.ToString(v, Inv);
        return v;
    }

    // ---- results ----
    static readonly HashSet<string> PgMadeNames = new(StringComparer.OrdinalIgnoreCase)
    { "?column?", "coalesce", "isnull", "case", "getdate", "numeric", "int2", "int4", "int8", "float8", "text", "varchar", "citext", "timestamp", "date", "bool",
      "repeat", "chr", "strpos", "gen_random_uuid", "octet_length", "ceil", "ln", "atan2", "exists" };

    /// <summary>Names as the batch spells them (PostgreSQL folds them to lower case).</summary>
    static Dictionary<string, string> ColumnNames(List<Tok> t)
    {
        var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        var calls = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            bool afterAs = i > 0 && t[i - 1].Is("AS");
            if (k.Kind == K.Word && i + 1 < t.Count && t[i + 1].Is("(")) { calls.Add(k.Text); continue; }
            if (k.Kind == K.Word || k.Kind == K.Quoted || (k.Kind == K.Str && afterAs))
                if (afterAs || !d.ContainsKey(k.Text)) d[k.Text] = k.Text;
        }
        foreach (var c in calls) if (!d.ContainsKey(c)) d[c] = "";
        return d;
    }

    sealed class Col
    {
        public string Name; public Type Clr; public string PgType; public int Precision, Scale; public bool Long, Big;
    }

    /// <summary>UserType, flags, TYPE_INFO and value of a lone value (an output parameter).</summary>
    public static void WriteColumn(TdsWriter w, object v)
    {
        if (v is long l && l >= int.MinValue && l <= int.MaxValue) v = (int)l;
        var c = new Col { Clr = v?.GetType() ?? typeof(string), Precision = 38, Scale = v is decimal d ? d.Scale : 0 };
        if (c.Clr == typeof(long)) c.Big = true;
        if (!IsKnown(c.Clr)) { v = System.Convert.ToString(v, Inv); c.Clr = typeof(string); }
        c.Long = (v is string s && s.Length > 4000) || (v is byte[] b && b.Length > 8000);
        w.Int(0); w.UShort(0x0001);
        WriteTypeInfo(w, c);
        WriteValue(w, c, v);
    }

    long WriteResult(NpgsqlDataReader rd, TdsWriter w, Dictionary<string, string> names)
    {
        int n = rd.FieldCount;
        var schema = rd.GetColumnSchema();
        var cols = new Col[n];
        for (int i = 0; i < n; i++)
        {
            string pgName = rd.GetName(i);
            string name = names.TryGetValue(pgName, out var nm) ? nm : PgMadeNames.Contains(pgName) || pgName.StartsWith("tsql_") ? "" : pgName.ToUpperInvariant();
            cols[i] = new Col { Name = name, Clr = rd.GetFieldType(i), PgType = rd.GetDataTypeName(i), Precision = schema[i].NumericPrecision ?? 0, Scale = schema[i].NumericScale ?? -1 };
        }
        var rows = new List<object[]>();
        while (rd.Read())
        {
            var r = new object[n];
            for (int i = 0; i < n; i++) r[i] = Value(rd, i);
            rows.Add(r);
        }
        foreach (var (c, i) in cols.Select((c, i) => (c, i)))
        {
            if (c.Clr == typeof(decimal))
            {
                if (c.Scale < 0 || c.Precision <= 0)
                {
                    c.Scale = rows.Select(r => r[i] is decimal d ? (int)d.Scale : 0).DefaultIfEmpty(0).Max();
                    c.Precision = 38;
                }
                c.Precision = Math.Max(c.Precision, c.Scale + 1);
            }
            if (c.Clr == typeof(long)) c.Big = rows.Any(r => r[i] is long l && (l > int.MaxValue || l < int.MinValue));
            if (c.Clr == typeof(string) || c.Clr == typeof(byte[]) || !(IsKnown(c.Clr)))
                c.Long = rows.Any(r => (r[i] is string s && s.Length > 4000) || (r[i] is byte[] b && b.Length > 8000));
        }
        // COLMETADATA
        w.Byte(0x81); w.UShort(n);
        foreach (var c in cols)
        {
            w.Int(0); w.UShort(0x0001 | 0x0008);
            WriteTypeInfo(w, c);
            w.Bytes(Tds.BVarChar(c.Name.Length > 128 ? c.Name[..128] : c.Name));
        }
        foreach (var r in rows)
        {
            w.Byte(0xD1);
            for (int i = 0; i < n; i++) WriteValue(w, cols[i], r[i]);
        }
        return rows.Count;
    }

    static bool IsKnown(Type t) => t == typeof(short) || t == typeof(int) || t == typeof(long) || t == typeof(decimal) || t == typeof(double)
        || t == typeof(float) || t == typeof(bool) || t == typeof(DateTime) || t == typeof(Guid) || t == typeof(string) || t == typeof(byte[]);

    static void WriteTypeInfo(TdsWriter w, Col c)
    {
        var t = c.Clr;
        if (t == typeof(short)) { w.Byte(0x26); w.Byte(2); }
        else if (t == typeof(int)) { w.Byte(0x26); w.Byte(4); }
        else if (t == typeof(long)) { w.Byte(0x26); w.Byte(c.Big ? 8 : 4); }
        else if (t == typeof(decimal)) { w.Byte(0x6C); w.Byte(17); w.Byte(c.Precision); w.Byte(c.Scale); }
        else if (t == typeof(double)) { w.Byte(0x6D); w.Byte(8); }
        else if (t == typeof(float)) { w.Byte(0x6D); w.Byte(4); }
        else if (t == typeof(bool)) { w.Byte(0x68); w.Byte(1); }
        else if (t == typeof(DateTime)) { w.Byte(0x6F); w.Byte(8); }
        else if (t == typeof(Guid)) { w.Byte(0x24); w.Byte(16); }
        else if (t == typeof(byte[])) { w.Byte(0xA5); w.UShort(c.Long ? 0xFFFF : 8000); }
        else { w.Byte(0xE7); w.UShort(c.Long ? 0xFFFF : 8000); w.Bytes(Tds.Collation); }
    }

    static void WriteValue(TdsWriter w, Col c, object v)
    {
        var t = c.Clr;
        if (t == typeof(short) || t == typeof(int) || t == typeof(long))
        {
            if (v == null) { w.Byte(0); return; }
            long x = System.Convert.ToInt64(v);
            if (t == typeof(short)) { w.Byte(2); w.UShort((int)x); }
            else if (t == typeof(int) || !c.Big) { w.Byte(4); w.Int((int)x); }
            else { w.Byte(8); w.Long(x); }
        }
        else if (t == typeof(decimal))
        {
            if (v == null) { w.Byte(0); return; }
            decimal d = (decimal)v;
            string txt = decimal.Round(d, c.Scale).ToString("F" + c.Scale, Inv).Replace(".", "").Replace("-", "");
            var mag = BigInteger.Parse(txt, Inv);
            w.Byte(17); w.Byte(d < 0 ? 0 : 1);
            var bytes = mag.ToByteArray(isUnsigned: true, isBigEndian: false);
            var buf = new byte[16]; Array.Copy(bytes, buf, Math.Min(16, bytes.Length));
            w.Bytes(buf);
        }
        else if (t == typeof(double) || t == typeof(float))
        {
            if (v == null) { w.Byte(0); return; }
            if (t == typeof(float)) { w.Byte(4); w.Bytes(BitConverter.GetBytes((float)v)); }
            else { w.Byte(8); w.Bytes(BitConverter.GetBytes((double)v)); }
        }
        else if (t == typeof(bool))
        {
            if (v == null) { w.Byte(0); return; }
            w.Byte(1); w.Byte((bool)v ? 1 : 0);
        }
        else if (t == typeof(DateTime))
        {
            if (v == null) { w.Byte(0); return; }
            var d = (DateTime)v;
            if (d < new DateTime(1753, 1, 1)) d = new DateTime(1753, 1, 1);
            int days = (int)(d.Date - Tds.Base1900).TotalDays;
            uint ticks = (uint)Math.Round((d - d.Date).Ticks * 300.0 / TimeSpan.TicksPerSecond);
            if (ticks >= 25920000) { days++; ticks = 0; }
            w.Byte(8); w.Int(days); w.Int((int)ticks);
        }
        else if (t == typeof(Guid))
        {
            if (v == null) { w.Byte(0); return; }
            w.Byte(16); w.Bytes(((Guid)v).ToByteArray());
        }
        else
        {
            byte[] b = v == null ? null : v is byte[] bb ? bb : Encoding.Unicode.GetBytes(v as string ?? System.Convert.ToString(v, Inv));
            if (c.Long)
            {
                if (b == null) { w.Long(-1); return; }
                w.Long(b.Length);
                if (b.Length > 0) { w.Int(b.Length); w.Bytes(b); }
                w.Int(0);
            }
            else
            {
                if (b == null) { w.UShort(0xFFFF); return; }
                w.UShort(b.Length); w.Bytes(b);
            }
        }
    }
}
