// Part of the stand-in for SQL Server: catalog, SQLite connections and the T-SQL batch interpreter (variables, control flow, cursors, DML, DDL).
using System.Collections.Concurrent;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

/// <summary>
/// Keeps table, view, inline-function and trigger definitions in an in-memory catalog, creates the
/// matching tables in a SQLite file, and stores each DDL text so that Engine can rebuild the
/// catalog when it starts. Session parses each T-SQL batch with ScriptDom, runs control flow,
/// variables, cursors and transactions itself, and sends queries and DML to SQLite through
/// Translator. It imitates only part of SQL Server; the comments below note where its behaviour
/// differs.
/// </summary>
public sealed class ColumnDef { public string Name; public SqlType Type; public bool Identity, NotNull; public ScalarExpression Default; }
public sealed class KeyDef { public string Name, Kind; public List<string> Cols; }
public sealed class TriggerDef { public string Name; public bool Insert, Update, Delete; public StatementList Body; }
public sealed class TableDef
{
    public string Name; public List<ColumnDef> Cols = new(); public List<KeyDef> Keys = new(); public List<TriggerDef> Triggers = new();
    public ColumnDef Col(string n) => Cols.FirstOrDefault(c => string.Equals(c.Name, n, StringComparison.OrdinalIgnoreCase));
    public bool HasIdentity => Cols.Any(c => c.Identity);
}
public sealed class FuncDef { public string Name; public List<(string Name, SqlType Type)> Params = new(); public QueryExpression Body; public List<string> ColNames; }

public sealed class Catalog
{
    /// <summary>
    /// Keys are the last part of the name only, so dbo.T and T in any other schema are the same
    /// object here, unlike SQL Server, where each schema has its own names.
    /// </summary>
    readonly ConcurrentDictionary<string, TableDef> tables = new(StringComparer.OrdinalIgnoreCase);
    readonly ConcurrentDictionary<string, FuncDef> funcs = new(StringComparer.OrdinalIgnoreCase);
    public TableDef Table(string n) => tables.TryGetValue(n, out var t) ? t : null;
    public FuncDef Func(string n) => funcs.TryGetValue(n, out var f) ? f : null;
    public bool Exists(string n) => tables.ContainsKey(n) || funcs.ContainsKey(n) || tables.Values.Any(t => t.Triggers.Any(g => string.Equals(g.Name, n, StringComparison.OrdinalIgnoreCase)));

    static string Q(string s) => Translator.Q(s);
    static string Base(SchemaObjectName n) => n.BaseIdentifier.Value;

    /// <summary>Applies a DDL statement to the catalog; with conn, also to SQLite and records its text for restarts.
    /// Returns false when it is not DDL.</summary>
    public bool Apply(TSqlStatement st, string text, SqliteConnection conn)
    {
        switch (st)
        {
            case CreateTableStatement ct:
                {
                    var td = new TableDef { Name = Base(ct.SchemaObjectName) };
                    foreach (var cd in ct.Definition.ColumnDefinitions)
                    {
                        var col = new ColumnDef { Name = cd.ColumnIdentifier.Value, Type = cd.DataType != null ? SqlType.From(cd.DataType) : SqlType.NVarMax, Identity = cd.IdentityOptions != null, Default = cd.DefaultConstraint?.Expression };
                        foreach (var con in cd.Constraints)
                            if (con is NullableConstraintDefinition n) col.NotNull = !n.Nullable;
                            else if (con is UniqueConstraintDefinition u) td.Keys.Add(new KeyDef { Name = u.ConstraintIdentifier?.Value ?? (u.IsPrimaryKey ? "PK__" : "UQ__") + td.Name, Kind = u.IsPrimaryKey ? "PRIMARY KEY" : "UNIQUE KEY", Cols = new() { col.Name } });
                        if (col.Identity) col.NotNull = true;
                        td.Cols.Add(col);
                    }
                    foreach (var tc in ct.Definition.TableConstraints)
                        if (tc is UniqueConstraintDefinition u)
                            td.Keys.Add(new KeyDef { Name = u.ConstraintIdentifier?.Value ?? (u.IsPrimaryKey ? "PK__" : "UQ__") + td.Name, Kind = u.IsPrimaryKey ? "PRIMARY KEY" : "UNIQUE KEY", Cols = u.Columns.Select(c => c.Column.MultiPartIdentifier.Identifiers[^1].Value).ToList() });
                        else if (tc is DefaultConstraintDefinition d && td.Col(d.Column.Value) is { } dc) dc.Default = d.Expression;
                    foreach (var k in td.Keys.Where(k => k.Kind == "PRIMARY KEY")) foreach (var c in k.Cols) if (td.Col(c) is { } pc) pc.NotNull = true;
                    if (conn != null)
                    {
                        var idc = td.Cols.FirstOrDefault(c => c.Identity);
                        var parts = td.Cols.Select(c => Q(c.Name) + " " + (c.Identity && c == idc ? "INTEGER PRIMARY KEY AUTOINCREMENT" : c.Type.SqliteDecl)
                            + (c.NotNull && !c.Identity ? " NOT NULL" : "") + (c.Type.IsString ? " COLLATE TSQL" : "")).ToList();
                        foreach (var k in td.Keys)
                        {
                            if (idc != null && k.Cols.Count == 1 && string.Equals(k.Cols[0], idc.Name, StringComparison.OrdinalIgnoreCase)) continue;
                            parts.Add((k.Kind == "PRIMARY KEY" && idc == null ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(",", k.Cols.Select(Q)) + ")");
                        }
                        Exec(conn, $"CREATE TABLE {Q(td.Name)} ({string.Join(", ", parts)})");
                        var seed = ct.Definition.ColumnDefinitions.FirstOrDefault(c => c.IdentityOptions?.IdentitySeed != null)?.IdentityOptions.IdentitySeed;
                        // Only the seed is applied and the increment in IDENTITY(seed, increment)
                        // is ignored. For IDENTITY(100, 5), seq is set to 99, so rows get 100,
                        // 101, and so on, where SQL Server would give 100, 105.
                        if (seed is IntegerLiteral il && long.Parse(il.Value) != 1) Exec(conn, $"INSERT INTO sqlite_sequence(name, seq) VALUES ({Translator.Lit(td.Name)}, {long.Parse(il.Value) - 1})");
                        Record(conn, td.Name, text);
                    }
                    tables[td.Name] = td; return true;
                }
            case CreateFunctionStatement cf: return Function(cf.Name, cf.Parameters, cf.ReturnType, text, conn);
            case CreateOrAlterFunctionStatement cf: return Function(cf.Name, cf.Parameters, cf.ReturnType, text, conn);
            case AlterFunctionStatement cf: return Function(cf.Name, cf.Parameters, cf.ReturnType, text, conn);
            case ViewStatementBody vs:
                {
                    var fd = new FuncDef { Name = Base(vs.SchemaObjectName), Body = vs.SelectStatement.QueryExpression, ColNames = vs.Columns.Count > 0 ? vs.Columns.Select(c => c.Value).ToList() : null };
                    funcs[fd.Name] = fd; if (conn != null) Record(conn, fd.Name, text); return true;
                }
            case CreateIndexStatement ci:
                {
                    var td = Table(Base(ci.OnName)) ?? throw new SqlError(1088, $"Cannot find the object \"{Base(ci.OnName)}\" because it does not exist or you do not have permissions.");
                    var cols = ci.Columns.Select(c => c.Column.MultiPartIdentifier.Identifiers[^1].Value).ToList();
                    if (conn != null) Exec(conn, $"CREATE {(ci.Unique ? "UNIQUE " : "")}INDEX {Q(td.Name + "__" + ci.Name.Value)} ON {Q(td.Name)} ({string.Join(",", cols.Select(Q))})");
                    if (ci.Unique) td.Keys.Add(new KeyDef { Name = ci.Name.Value, Kind = "INDEX", Cols = cols });
                    if (conn != null) Record(conn, td.Name, text); return true;
                }
            case AlterTableAddTableElementStatement at:
                {
                    var td = Table(Base(at.SchemaObjectName)) ?? throw new SqlError(4902, $"Cannot find the object \"{Base(at.SchemaObjectName)}\" because it does not exist or you do not have permissions.");
                    foreach (var cd in at.Definition.ColumnDefinitions)
                    {
                        var col = new ColumnDef { Name = cd.ColumnIdentifier.Value, Type = SqlType.From(cd.DataType), Default = cd.DefaultConstraint?.Expression, NotNull = cd.Constraints.OfType<NullableConstraintDefinition>().Any(n => !n.Nullable) };
                        if (conn != null) Exec(conn, $"ALTER TABLE {Q(td.Name)} ADD COLUMN {Q(col.Name)} {col.Type.SqliteDecl}{(col.Type.IsString ? " COLLATE TSQL" : "")}");
                        td.Cols.Add(col);
                    }
                    foreach (var tc in at.Definition.TableConstraints)
                        if (tc is UniqueConstraintDefinition u)
                        {
                            var k = new KeyDef { Name = u.ConstraintIdentifier?.Value ?? "UQ__" + td.Name, Kind = u.IsPrimaryKey ? "PRIMARY KEY" : "UNIQUE KEY", Cols = u.Columns.Select(c => c.Column.MultiPartIdentifier.Identifiers[^1].Value).ToList() };
                            if (conn != null) Exec(conn, $"CREATE UNIQUE INDEX {Q(td.Name + "__" + k.Name)} ON {Q(td.Name)} ({string.Join(",", k.Cols.Select(Q))})");
                            td.Keys.Add(k);
                        }
                        else if (tc is DefaultConstraintDefinition d && td.Col(d.Column.Value) is { } dc) dc.Default = d.Expression;
                    if (conn != null) Record(conn, td.Name, text); return true;
                }
            case CreateTriggerStatement tr:
                {
                    var td = Table(Base(tr.TriggerObject.Name)) ?? throw new SqlError(8197, $"The object '{Base(tr.TriggerObject.Name)}' does not exist or is invalid for this operation.");
                    if (tr.TriggerType == TriggerType.InsteadOf) throw new SqlError(102, "INSTEAD OF triggers are not supported by the stand-in.");
                    var acts = tr.TriggerActions.Select(a => a.TriggerActionType).ToList();
                    td.Triggers.Add(new TriggerDef { Name = Base(tr.Name), Body = tr.StatementList, Insert = acts.Contains(TriggerActionType.Insert), Update = acts.Contains(TriggerActionType.Update), Delete = acts.Contains(TriggerActionType.Delete) });
                    if (conn != null) Record(conn, td.Name, text); return true;
                }
            case DropTableStatement dt:
                foreach (var o in dt.Objects)
                {
                    var td = Table(Base(o));
                    if (td == null) { if (dt.IsIfExists) continue; throw new SqlError(3701, $"Cannot drop the table '{Base(o)}', because it does not exist or you do not have permission."); }
                    Exec(conn, $"DROP TABLE {Q(td.Name)}"); Exec(conn, "DELETE FROM __tsql_ddl WHERE name = $n COLLATE NOCASE", td.Name); tables.TryRemove(td.Name, out _);
                }
                return true;
            case DropObjectsStatement dobj when dobj is DropFunctionStatement or DropViewStatement:
                foreach (var o in dobj.Objects)
                {
                    if (!funcs.TryRemove(Base(o), out _) && !dobj.IsIfExists) throw new SqlError(3701, $"Cannot drop '{Base(o)}', because it does not exist or you do not have permission.");
                    Exec(conn, "DELETE FROM __tsql_ddl WHERE name = $n COLLATE NOCASE", Base(o));
                }
                return true;
            default: return false;
        }
    }

    bool Function(SchemaObjectName name, IList<ProcedureParameter> ps, FunctionReturnType rt, string text, SqliteConnection conn)
    {
        if (rt is not SelectFunctionReturnType sel) throw new SqlError(102, "Only inline table-valued functions (RETURNS TABLE) are supported by the stand-in.");
        var fd = new FuncDef { Name = Base(name), Body = sel.SelectStatement.QueryExpression, Params = ps.Select(p => (p.VariableName.Value, SqlType.From(p.DataType))).ToList() };
        funcs[fd.Name] = fd; if (conn != null) Record(conn, fd.Name, text); return true;
    }

    public static void Exec(SqliteConnection c, string sql, object p = null)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql; if (p != null) cmd.Parameters.AddWithValue("$n", p); cmd.ExecuteNonQuery();
    }
    static void Record(SqliteConnection c, string name, string text)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = "INSERT INTO __tsql_ddl(name, ddl) VALUES ($n, $d)";
        cmd.Parameters.AddWithValue("$n", name); cmd.Parameters.AddWithValue("$d", text); cmd.ExecuteNonQuery();
    }
}

public sealed class Engine
{
    public readonly string DbPath; public readonly Catalog Cat = new(); int sessions = 50;

    public Engine(string dbPath)
    {
        DbPath = Path.GetFullPath(dbPath);
        using var c = Open();
        Catalog.Exec(c, "PRAGMA journal_mode=WAL");
        Catalog.Exec(c, "CREATE TABLE IF NOT EXISTS __tsql_ddl (seq INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, ddl TEXT)");
        Catalog.Exec(c, "CREATE TABLE IF NOT EXISTS __tsql_scripts (hash TEXT PRIMARY KEY, path TEXT, run_at TEXT)");
        using var cmd = c.CreateCommand(); cmd.CommandText = "SELECT ddl FROM __tsql_ddl ORDER BY seq";
        using var r = cmd.ExecuteReader();
        var parser = new TSql160Parser(true);
        while (r.Read())
        {
            var text = r.GetString(0);
            var script = (TSqlScript)parser.Parse(new StringReader(text), out _);
            foreach (var b in script.Batches) foreach (var st in b.Statements) Cat.Apply(st, text, null);
        }
    }

    public SqliteConnection Open()
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = DbPath, Pooling = false, DefaultTimeout = 30 }.ToString());
        c.Open();
        Functions.Register(c);
        Catalog.Exec(c, "PRAGMA busy_timeout=20000");
        return c;
    }

    public Session NewSession() => new(this, Open(), Interlocked.Increment(ref sessions));

    public static Dictionary<string, SqlType> ParseParamDecl(string decl)
    {
        var d = new Dictionary<string, SqlType>(StringComparer.OrdinalIgnoreCase);
        if (string.IsNullOrWhiteSpace(decl)) return d;
        var frag = new TSql160Parser(true).Parse(new StringReader("DECLARE " + decl), out var errs) as TSqlScript;
        if (errs.Count > 0 || frag.Batches.Count == 0) return d;
        foreach (var v in ((DeclareVariableStatement)frag.Batches[0].Statements[0]).Declarations) d[v.VariableName.Value] = SqlType.From(v.DataType);
        return d;
    }

    /// <summary>Runs a start-up script, GO batch by GO batch. A script whose exact text already ran on this database file is skipped;
    /// CREATE of an object that exists is skipped; other errors are printed and the script goes on.</summary>
    public void RunScript(string path)
    {
        var text = File.ReadAllText(path);
        var hash = Convert.ToHexString(SHA256.HashData(Encoding.UTF8.GetBytes(text)));
        using var s = NewSession(); s.Startup = true;
        if (s.Scalar("SELECT count(*) FROM __tsql_scripts WHERE hash = $n", hash) is long n && n > 0) { Console.Error.WriteLine($"{path}: already run on this database, skipped"); return; }
        var sink = new ConsoleSink { File = path };
        int line = 0;
        foreach (var chunk in Regex.Split(text, @"^[ \t]*GO[ \t]*(?:--[^\n]*)?\r?$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
        {
            sink.LineOffset = line; line += chunk.Count(ch => ch == '\n');
            if (chunk.Trim().Length > 0) s.ExecuteBatch(chunk, null, sink);
        }
        if (s.TranCount > 0) s.Commit();
        s.Scalar("INSERT INTO __tsql_scripts VALUES ($n, '" + path.Replace("'", "''") + "', datetime('now'))", hash);
        Console.Error.WriteLine($"{path}: {sink.Errors} error(s)");
    }

    sealed class ConsoleSink : IResultSink
    {
        public string File; public int LineOffset, Errors;
        public void Columns(IList<(string Name, SqlType Type)> cols) { }
        public void Row(object[] values) { }
        public void Done(int curCmd, long count, bool hasCount) { }
        public void Error(SqlError e, int line) { Errors++; Console.Error.WriteLine($"{File}:{line + LineOffset}: Msg {e.Number}: {e.Message}"); }
        public void Info(string msg) => Console.Error.WriteLine($"{File}: {msg}");
    }
}

public sealed class Var { public SqlType Type; public object Value; public object Decl; }
public sealed class Cursor { public SelectStatement Def; public List<object[]> Rows; public List<Col> Cols; public int Pos; }
public sealed class Ctx
{
    public Dictionary<string, Var> Vars = new(StringComparer.OrdinalIgnoreCase);
    public Dictionary<string, (TableDef Def, string SqlName)> Pseudo = new(StringComparer.OrdinalIgnoreCase);
    public long RowCount; public object ScopeIdentity; public int LastError, TryDepth; public bool NoCount; public IResultSink Sink; public string Text; public SqlError Caught;
}
sealed class BreakSignal : Exception { }
sealed class ContinueSignal : Exception { }
sealed class ReturnSignal : Exception { }
sealed class TryFail : Exception { public SqlError E; public TryFail(SqlError e) { E = e; } }

public sealed class Session : IDisposable
{
    public readonly Engine E; readonly SqliteConnection C; public readonly int Id;
    public object LastIdentity; public int FetchStatus = -1, TranCount; public bool Startup;
    readonly Dictionary<string, Cursor> cursors = new(StringComparer.OrdinalIgnoreCase);
    long txSeq; int tempSeq;

    public Session(Engine e, SqliteConnection c, int id) { E = e; C = c; Id = id; }
    public void Dispose() => Close();
    public void Close() { try { if (TranCount > 0) Catalog.Exec(C, "ROLLBACK"); } catch { } C.Dispose(); }
    public void Reset(bool endTran) { if (endTran && TranCount > 0) Rollback(); cursors.Clear(); LastIdentity = null; }

    byte[] Desc() => BitConverter.GetBytes(((long)Id << 32) | txSeq);
    /// <summary>
    /// BEGIN IMMEDIATE takes SQLite's single write lock on the whole file. A second session's BEGIN
    /// TRANSACTION or write therefore waits out busy_timeout and then surfaces as error 1222
    /// through Map. SQL Server locks only the rows and pages it touches.
    /// </summary>
    public byte[] Begin() { if (TranCount++ == 0) { txSeq++; Catalog.Exec(C, "BEGIN IMMEDIATE"); } return Desc(); }
    public byte[] Commit()
    {
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--TranCount == 0) Catalog.Exec(C, "COMMIT"); return Desc();
    }
    public byte[] Rollback()
    {
        if (TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        TranCount = 0; Catalog.Exec(C, "ROLLBACK"); return Desc();
    }

    public object Scalar(string sql, object p = null)
    {
        using var cmd = C.CreateCommand(); cmd.CommandText = sql; if (p != null) cmd.Parameters.AddWithValue("$n", p); return cmd.ExecuteScalar();
    }

    public void ExecuteBatch(string sql, Dictionary<string, (SqlType, object)> prm, IResultSink sink)
    {
        var script = new TSql160Parser(true).Parse(new StringReader(sql), out var errs) as TSqlScript;
        if (errs.Count > 0)
        {
            var pe = errs[0]; var m = Regex.Match(pe.Message, @"near (.*)\.$");
            sink.Error(new SqlError(102, m.Success ? $"Incorrect syntax near '{m.Groups[1].Value.Trim('\'')}'." : pe.Message, 15), pe.Line);
            sink.Done(0, 0, false); return;
        }
        var x = new Ctx { Sink = sink, Text = sql };
        if (prm != null) foreach (var (k, (t, v)) in prm) x.Vars[k] = new Var { Type = t, Value = v };
        foreach (var b in script.Batches)
            try { foreach (var st in b.Statements) Exec(st, x); }
            catch (SqlError e) { sink.Error(e, e.Data["line"] as int? ?? 1); sink.Done(0, 0, false); return; }
            catch (TryFail f) { sink.Error(f.E, 1); sink.Done(0, 0, false); return; }
            catch (ReturnSignal) { return; }
            catch (BreakSignal) { } catch (ContinueSignal) { }
    }

    void Exec(TSqlStatement st, Ctx x)
    {
        try { Run(st, x); }
        catch (SqlError e) { Fail(e, st, x); }
        catch (SqliteException e) { Fail(Map(e, st), st, x); }
    }

    void Fail(SqlError e, TSqlStatement st, Ctx x)
    {
        x.LastError = e.Number;
        if (x.TryDepth > 0) throw new TryFail(e);
        if (e.Abort) { e.Data["line"] = st.StartLine; throw e; }
        x.Sink.Error(e, st.StartLine); x.Sink.Done(0, 0, false);
    }

    SqlError Map(SqliteException e, TSqlStatement st)
    {
        var enc = SqlError.Decode(e.Message); if (enc != null) return enc;
        var m = Regex.Match(e.Message, @"constraint failed: ([^']+)");
        string verb = st is UpdateStatement ? "UPDATE" : st is DeleteStatement ? "DELETE" : "INSERT";
        if (e.SqliteErrorCode == 19 && m.Success)
        {
            var cols = m.Groups[1].Value.Split(',').Select(p => p.Trim()).ToList();
            var table = cols[0].Split('.')[0]; var colNames = cols.Select(c => c.Substring(c.IndexOf('.') + 1)).ToList();
            var td = E.Cat.Table(table);
            switch (e.SqliteExtendedErrorCode)
            {
                case 1299: return new SqlError(515, $"Cannot insert the value NULL into column '{colNames[0]}', table 'VELTAFEN21DB.dbo.{table}'; column does not allow nulls. {verb} fails.");
                case 2067: case 1555:
                    var key = td?.Keys.FirstOrDefault(k => k.Cols.Count == colNames.Count && k.Cols.All(c => colNames.Contains(c, StringComparer.OrdinalIgnoreCase)))
                        ?? new KeyDef { Name = "PK__" + table, Kind = "PRIMARY KEY" };
                    return key.Kind == "INDEX"
                        ? new SqlError(2601, $"Cannot insert duplicate key row in object 'dbo.{table}' with unique index '{key.Name}'.", 14)
                        : new SqlError(2627, $"Violation of {key.Kind} constraint '{key.Name}'. Cannot insert duplicate key in object 'dbo.{table}'.", 14);
                default: return new SqlError(547, $"The {verb} statement conflicted with a constraint on table 'dbo.{table}'.");
            }
        }
        if (e.SqliteErrorCode is 5 or 6) return new SqlError(1222, "Lock request time out period exceeded.");
        return new SqlError(50000, "Stand-in SQLite error: " + e.Message, 16, true);
    }

    // ---------- helpers ----------
    List<object[]> Rows(string sql, Translator tr)
    {
        using var cmd = C.CreateCommand(); cmd.CommandText = sql; cmd.Parameters.AddRange(tr.Ps);
        using var r = cmd.ExecuteReader(); var rows = new List<object[]>();
        while (r.Read()) { var v = new object[r.FieldCount]; r.GetValues(v); for (int i = 0; i < v.Length; i++) if (v[i] is DBNull) v[i] = null; rows.Add(v); }
        return rows;
    }
    int NonQuery(string sql, Translator tr)
    {
        using var cmd = C.CreateCommand(); cmd.CommandText = sql; cmd.Parameters.AddRange(tr.Ps); return cmd.ExecuteNonQuery();
    }
    public (object, SqlType) Eval(ScalarExpression e, Ctx x)
    {
        if (e is StringLiteral sl) return (sl.Value, new SqlType(sl.IsNational ? TK.NVarChar : TK.VarChar, Math.Max(1, sl.Value.Length)));
        var tr = new Translator(this, x); var (sql, t) = tr.E(e, new Scope());
        return (Rows("SELECT " + sql, tr)[0][0], t);
    }
    bool Cond(BooleanExpression b, Ctx x)
    {
        var tr = new Translator(this, x); var sql = tr.B(b, new Scope());
        return Rows($"SELECT CASE WHEN {sql} THEN 1 ELSE 0 END", tr)[0][0] is long l && l == 1;
    }
    static Var GetVar(Ctx x, string name) => x.Vars.TryGetValue(name, out var v) ? v : throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15, true);
    static void SetVar(Ctx x, string name, object v, SqlType from) { var var = GetVar(x, name); var.Value = Conv.Convert(v, from, var.Type, false); }
    void Done(Ctx x, int cmd, long n) { x.RowCount = n; x.Sink.Done(cmd, n, !x.NoCount); }
    static string Cv(string sql, SqlType from, SqlType to) => $"tcv({sql},{Translator.Lit(from.ToString())},{Translator.Lit(to.ToString())},1)";
    static string Q(string s) => Translator.Q(s);

    TableDef Target(TableReference t, Ctx x, out string alias)
    {
        if (t is not NamedTableReference nt) throw new SqlError(102, "Unsupported DML target.", 15, true);
        var name = nt.SchemaObject.BaseIdentifier.Value; alias = nt.Alias?.Value ?? name;
        return E.Cat.Table(name) ?? throw new SqlError(208, $"Invalid object name '{string.Join(".", nt.SchemaObject.Identifiers.Select(i => i.Value))}'.", 16, true);
    }

    void SendResult(List<Col> cols, List<object[]> rows, Ctx x)
    {
        var types = cols.Select((c, i) => c.Type.Kind == TK.Null ? SqlType.Int : c.Type.Kind != TK.Unknown ? c.Type
            : rows.Select(r => r[i]).FirstOrDefault(v => v != null) switch { long => SqlType.BigInt, double => SqlType.Float, byte[] => new SqlType(TK.Binary), _ => SqlType.NVarMax }).ToList();
        var outRows = rows.Select(r => r.Select((v, i) => Conv.ToClr(v, types[i])).ToArray()).ToList();
        x.Sink.Columns(cols.Select((c, i) => (c.Name, types[i])).ToList());
        foreach (var r in outRows) x.Sink.Row(r);
        Done(x, 0xC1, rows.Count);
    }

    // ---------- statements ----------
    void Run(TSqlStatement st, Ctx x)
    {
        switch (st)
        {
            case SelectStatement ss:
                {
                    if (ss.Into != null) throw new SqlError(102, "SELECT INTO is not supported by the stand-in.", 15);
                    var assign = new List<(string Var, SqlType T)>(); var tr = new Translator(this, x);
                    var (sql, cols) = tr.Query(ss.QueryExpression, null, -1, assign);
                    var rows = Rows(sql, tr);
                    if (assign.Count > 0)
                    {
                        if (rows.Count > 0) for (int i = 0; i < assign.Count; i++) SetVar(x, assign[i].Var, rows[^1][i], assign[i].T);
                        Done(x, 0xC1, rows.Count);
                    }
                    else SendResult(cols, rows, x);
                    break;
                }
            case InsertStatement ins: Insert(ins, x); break;
            case UpdateStatement upd: Update(upd, x); break;
            case DeleteStatement del: Delete(del, x); break;
            case DeclareVariableStatement dv:
                foreach (var d in dv.Declarations)
                {
                    var name = d.VariableName.Value;
                    if (x.Vars.TryGetValue(name, out var old) && old.Decl != d) throw new SqlError(134, $"The variable name '{name}' has already been declared. Variable names must be unique within a query batch or stored procedure.", 15, true);
                    var v = old ?? new Var { Type = SqlType.From(d.DataType), Decl = d }; x.Vars[name] = v;
                    if (d.Value != null) { var (val, t) = Eval(d.Value, x); v.Value = Conv.Convert(val, t, v.Type, false); }
                }
                break;
            case SetVariableStatement sv:
                {
                    var e = sv.Expression;
                    if (sv.AssignmentKind != AssignmentKind.Equals)
                        e = new BinaryExpression { FirstExpression = sv.Variable, SecondExpression = e, BinaryExpressionType = sv.AssignmentKind switch
                        {
                            AssignmentKind.AddEquals => BinaryExpressionType.Add, AssignmentKind.SubtractEquals => BinaryExpressionType.Subtract,
                            AssignmentKind.MultiplyEquals => BinaryExpressionType.Multiply, AssignmentKind.DivideEquals => BinaryExpressionType.Divide, _ => BinaryExpressionType.Modulo
                        } };
                    GetVar(x, sv.Variable.Name); var (val, t) = Eval(e, x); SetVar(x, sv.Variable.Name, val, t); break;
                }
            case IfStatement ifs:
                if (Cond(ifs.Predicate, x)) Exec(ifs.ThenStatement, x); else if (ifs.ElseStatement != null) Exec(ifs.ElseStatement, x);
                break;
            case WhileStatement ws:
                while (Cond(ws.Predicate, x))
                    try { Exec(ws.Statement, x); } catch (BreakSignal) { break; } catch (ContinueSignal) { }
                break;
            case BeginEndBlockStatement be: foreach (var s in be.StatementList.Statements) Exec(s, x); break;
            case BreakStatement: throw new BreakSignal();
            case ContinueStatement: throw new ContinueSignal();
            case ReturnStatement: throw new ReturnSignal();
            case TryCatchStatement tc:
                x.TryDepth++;
                try { foreach (var s in tc.TryStatements.Statements) Exec(s, x); x.TryDepth--; }
                catch (TryFail f) { x.TryDepth--; x.Caught = f.E; foreach (var s in tc.CatchStatements.Statements) Exec(s, x); }
                break;
            case PrintStatement ps: { var (v, t) = Eval(ps.Expression, x); x.Sink.Info((string)Conv.Convert(v, t, SqlType.NVarMax, false) ?? ""); break; }
            case RaiseErrorStatement re:
                {
                    var msg = Eval(re.FirstParameter, x).Item1?.ToString() ?? ""; var sev = Convert.ToInt32(Eval(re.SecondParameter, x).Item1 ?? 16L);
                    // The message is used as written, so placeholders such as %d or %s are not
                    // filled in from the extra arguments and the state is ignored. Severities
                    // above 16 are reported as 16. A numeric first argument becomes its own text,
                    // whereas SQL Server would look up that message number.
                    if (sev <= 10) x.Sink.Info(msg); else throw new SqlError(50000, msg, (byte)Math.Min(sev, 16));
                    break;
                }
            case ThrowStatement th:
                if (th.ErrorNumber == null) throw x.Caught ?? new SqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.");
                throw new SqlError(Convert.ToInt32(Eval(th.ErrorNumber, x).Item1), Eval(th.Message, x).Item1?.ToString(), 16);
            case DeclareCursorStatement dc: cursors[dc.Name.Value] = new Cursor { Def = dc.CursorDefinition.Select }; break;
            case OpenCursorStatement oc:
                {
                    var cur = Cur(oc.Cursor); var tr = new Translator(this, x);
                    // All rows are read at OPEN whatever options DECLARE CURSOR gave, so the
                    // cursor acts as STATIC. Changes made to the tables after OPEN are not seen,
                    // unlike SQL Server's default dynamic cursor.
                    var (sql, cols) = tr.Query(cur.Def.QueryExpression, null); cur.Rows = Rows(sql, tr); cur.Cols = cols; cur.Pos = -1; break;
                }
            case FetchCursorStatement fc:
                {
                    var cur = Cur(fc.Cursor);
                    if (cur.Rows == null) throw new SqlError(16917, "Cursor is not open.");
                    var o = fc.FetchType?.Orientation ?? FetchOrientation.Next;
                    // FETCH ABSOLUTE and RELATIVE fall to the default arm and move one row forward
                    // with their offset ignored, where SQL Server moves to the requested row.
                    cur.Pos = o switch { FetchOrientation.First => 0, FetchOrientation.Last => cur.Rows.Count - 1, FetchOrientation.Prior => cur.Pos - 1, _ => cur.Pos + 1 };
                    if (cur.Pos < 0 || cur.Pos >= cur.Rows.Count) { FetchStatus = -1; cur.Pos = Math.Clamp(cur.Pos, -1, cur.Rows.Count); break; }
                    FetchStatus = 0;
                    var row = cur.Rows[cur.Pos];
                    if (fc.IntoVariables.Count == 0) SendResult(cur.Cols, new List<object[]> { row }, x);
                    else for (int i = 0; i < fc.IntoVariables.Count; i++) SetVar(x, fc.IntoVariables[i].Name, row[i], cur.Cols[i].Type);
                    break;
                }
            case CloseCursorStatement cc: Cur(cc.Cursor).Rows = null; break;
            case DeallocateCursorStatement dc: cursors.Remove(dc.Cursor.Name.Value); break;
            case PredicateSetStatement pss:
                // Only NOCOUNT is acted on; ANSI_NULLS, QUOTED_IDENTIFIER and the other predicate
                // options are accepted and ignored, while SQL Server changes session behaviour for
                // them.
                if ((pss.Options & SetOptions.NoCount) != 0) x.NoCount = pss.IsOn;
                break;
            // These are accepted with no effect. IDENTITY_INSERT is never checked, USE does not
            // switch databases, the isolation level stays as SQLite gives it, constraints are not
            // enabled or disabled, and no database or schema is created, all of which SQL Server
            // does.
            case SetIdentityInsertStatement: case SetTransactionIsolationLevelStatement: case UseStatement: case SetCommandStatement:
            case AlterTableConstraintModificationStatement: case SetOnOffStatement: case CreateDatabaseStatement: case CreateSchemaStatement:
                break;
            case BeginTransactionStatement: Begin(); break;
            case CommitTransactionStatement: Commit(); break;
            case RollbackTransactionStatement: Rollback(); break;
            // No savepoint is made. A later ROLLBACK TRANSACTION with a savepoint name goes to
            // Rollback, which undoes the whole transaction and sets TranCount to 0. SQL Server
            // would roll back only to the savepoint and keep the transaction open.
            case SaveTransactionStatement: break;
            case TruncateTableStatement tt:
                {
                    var td = E.Cat.Table(tt.TableName.BaseIdentifier.Value) ?? throw new SqlError(4701, $"Cannot find the object \"{tt.TableName.BaseIdentifier.Value}\" because it does not exist or you do not have permissions.");
                    Catalog.Exec(C, $"DELETE FROM {Q(td.Name)}");
                    if (td.HasIdentity) Catalog.Exec(C, "DELETE FROM sqlite_sequence WHERE name = $n", td.Name);
                    break;
                }
            case ExecuteStatement: throw new SqlError(2812, "Stored procedures are not supported by the stand-in.");
            default:
                {
                    var name = st switch
                    {
                        CreateTableStatement ct => ct.SchemaObjectName.BaseIdentifier.Value,
                        CreateFunctionStatement cf => cf.Name.BaseIdentifier.Value, CreateViewStatement cv => cv.SchemaObjectName.BaseIdentifier.Value,
                        CreateTriggerStatement ctr => ctr.Name.BaseIdentifier.Value, _ => null
                    };
                    if (name != null && E.Cat.Exists(name))
                    {
                        if (Startup) break;
                        throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
                    }
                    if (st is CreateIndexStatement ci && Startup && E.Cat.Table(ci.OnName.BaseIdentifier.Value) is { } itd && IndexExists(itd.Name + "__" + ci.Name.Value)) break;
                    if (!E.Cat.Apply(st, x.Text.Substring(st.StartOffset, st.FragmentLength), C))
                        throw new SqlError(102, $"The statement {st.GetType().Name} is not supported by the stand-in.", 15);
                    break;
                }
        }
    }

    bool IndexExists(string name) => Scalar("SELECT count(*) FROM sqlite_master WHERE type='index' AND name = $n", name) is long n && n > 0;
    Cursor Cur(CursorId id) => cursors.TryGetValue(id.Name.Value, out var c) ? c : throw new SqlError(16916, $"A cursor with the name '{id.Name.Value}' does not exist.");

    // ---------- DML ----------
    void Insert(InsertStatement ins, Ctx x)
    {
        var spec = ins.InsertSpecification; var td = Target(spec.Target, x, out _);
        var tr = new Translator(this, x); var empty = new Scope();
        var cols = spec.Columns.Count > 0
            ? spec.Columns.Select(c => td.Col(c.MultiPartIdentifier.Identifiers[^1].Value) ?? throw new SqlError(207, $"Invalid column name '{c.MultiPartIdentifier.Identifiers[^1].Value}'.", 16, true)).ToList()
            : td.Cols.Where(c => !c.Identity).ToList();
        var defs = td.Cols.Where(c => !cols.Contains(c) && !c.Identity && c.Default != null).ToList();
        string Def(ColumnDef c) { if (c.Default == null) return "NULL"; var (s, t) = tr.E(c.Default, empty); return Cv(s, t, c.Type); }
        var colList = string.Join(", ", cols.Concat(defs).Select(c => Q(c.Name)));
        string sql;
        switch (spec.InsertSource)
        {
            case ValuesInsertSource vs when vs.IsDefaultValues:
                sql = defs.Count == 0 ? $"INSERT INTO {Q(td.Name)} DEFAULT VALUES" : $"INSERT INTO {Q(td.Name)} ({colList}) VALUES ({string.Join(", ", defs.Select(Def))})"; break;
            case ValuesInsertSource vs:
                sql = $"INSERT INTO {Q(td.Name)} ({colList}) VALUES " + string.Join(", ", vs.RowValues.Select(rv =>
                {
                    if (rv.ColumnValues.Count != cols.Count) throw new SqlError(rv.ColumnValues.Count > cols.Count ? 110 : 109, $"There are {(rv.ColumnValues.Count > cols.Count ? "fewer" : "more")} columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15, true);
                    return "(" + string.Join(", ", rv.ColumnValues.Select((v, i) => { if (v is DefaultLiteral) return Def(cols[i]); var (vs, vt) = tr.E(v, empty); return Cv(vs, vt, cols[i].Type); }).Concat(defs.Select(Def))) + ")";
                }));
                break;
            case SelectInsertSource ss:
                {
                    var (q, qc) = tr.Query(ss.Select, null);
                    if (qc.Count != cols.Count) throw new SqlError(121, "The select list for the INSERT statement contains a different number of items than the insert list. The number of SELECT values must match the number of INSERT columns.", 15, true);
                    sql = $"INSERT INTO {Q(td.Name)} ({colList}) SELECT {string.Join(", ", qc.Select((c, i) => Cv("\"_s\"." + c.Sql, c.Type, cols[i].Type)).Concat(defs.Select(Def)))} FROM ({q}) AS \"_s\"";
                    break;
                }
            default: throw new SqlError(102, "INSERT ... EXEC is not supported by the stand-in.", 15);
        }
        // Triggers fire only when n > 0, here and in Update and Delete. SQL Server fires an AFTER
        // trigger once per statement even when the statement affects no rows.
        var trig = td.Triggers.Where(t => t.Insert).ToList();
        long before = trig.Count > 0 ? (long)(Scalar($"SELECT ifnull(max(rowid),0) FROM {Q(td.Name)}") ?? 0L) : 0;
        int n = NonQuery(sql, tr);
        if (td.HasIdentity && n > 0) x.ScopeIdentity = LastIdentity = Scalar("SELECT last_insert_rowid()");
        Done(x, 0xC3, n);
        if (trig.Count > 0 && n > 0) Fire(td, trig, x, null, $"SELECT * FROM {Q(td.Name)} WHERE rowid > {before}");
    }

    void Update(UpdateStatement upd, Ctx x)
    {
        var spec = upd.UpdateSpecification;
        if (spec.FromClause != null) throw new SqlError(102, "UPDATE ... FROM is not supported by the stand-in.", 15);
        var td = Target(spec.Target, x, out var alias); var tr = new Translator(this, x);
        var s = new Scope(); s.Srcs.Add(tr.TableSrc(td, alias));
        var sets = spec.SetClauses.Select(sc =>
        {
            if (sc is not AssignmentSetClause a || a.Column == null) throw new SqlError(102, "Unsupported SET clause.", 15);
            var col = td.Col(a.Column.MultiPartIdentifier.Identifiers[^1].Value) ?? throw new SqlError(207, $"Invalid column name '{a.Column.MultiPartIdentifier.Identifiers[^1].Value}'.", 16, true);
            var (v, t) = tr.E(a.NewValue is DefaultLiteral && col.Default != null ? col.Default : a.NewValue, s);
            if (a.AssignmentKind != AssignmentKind.Equals)
            {
                var op = a.AssignmentKind switch { AssignmentKind.AddEquals => "+", AssignmentKind.SubtractEquals => "-", AssignmentKind.MultiplyEquals => "*", _ => "/" };
                v = op == "+" && col.Type.IsString ? $"({Q(col.Name)} || {v})" : $"({Q(col.Name)} {op} {v})"; t = col.Type;
            }
            return $"{Q(col.Name)} = {Cv(v, t, col.Type)}";
        }).ToList();
        var where = spec.WhereClause?.SearchCondition != null ? " WHERE " + tr.B(spec.WhereClause.SearchCondition, s) : "";
        if (spec.TopRowFilter != null)
            where = $" WHERE rowid IN (SELECT rowid FROM {Q(td.Name)} AS {Q(alias)}{where} LIMIT {tr.E(spec.TopRowFilter.Expression, s).Sql})";
        var trig = td.Triggers.Where(t => t.Update).ToList();
        string keep = null;
        if (trig.Count > 0) keep = Temp(x, $"SELECT rowid AS __rid, * FROM {Q(td.Name)} AS {Q(alias)}{where}", tr);
        int n = NonQuery($"UPDATE {Q(td.Name)} AS {Q(alias)} SET {string.Join(", ", sets)}{where}", tr);
        Done(x, 0xC5, n);
        if (keep != null && n > 0) Fire(td, trig, x, keep, $"SELECT * FROM {Q(td.Name)} WHERE rowid IN (SELECT __rid FROM {keep})");
    }

    void Delete(DeleteStatement del, Ctx x)
    {
        var spec = del.DeleteSpecification;
        if (spec.FromClause != null) throw new SqlError(102, "DELETE ... FROM is not supported by the stand-in.", 15);
        var td = Target(spec.Target, x, out var alias); var tr = new Translator(this, x);
        var s = new Scope(); s.Srcs.Add(tr.TableSrc(td, alias));
        var where = spec.WhereClause?.SearchCondition != null ? " WHERE " + tr.B(spec.WhereClause.SearchCondition, s) : "";
        var trig = td.Triggers.Where(t => t.Delete).ToList();
        string keep = trig.Count > 0 ? Temp(x, $"SELECT * FROM {Q(td.Name)} AS {Q(alias)}{where}", tr) : null;
        int n = NonQuery($"DELETE FROM {Q(td.Name)} AS {Q(alias)}{where}", tr);
        Done(x, 0xC4, n);
        if (keep != null && n > 0) Fire(td, trig, x, keep, null);
    }

    string Temp(Ctx x, string select, Translator tr)
    {
        var name = "temp.\"__t" + (++tempSeq) + "\"";
        Catalog.Exec(C, $"DROP TABLE IF EXISTS {name}");
        NonQuery($"CREATE TEMP TABLE \"__t{tempSeq}\" AS {select}", tr);
        return name;
    }

    void Fire(TableDef td, List<TriggerDef> trig, Ctx outer, string deleted, string insertedSelect)
    {
        var inserted = insertedSelect != null ? Temp(outer, insertedSelect, new Translator(this, outer)) : null;
        foreach (var t in trig)
        {
            var x = new Ctx { Sink = outer.Sink, Text = outer.Text };
            if (deleted != null) x.Pseudo["deleted"] = (td, deleted);
            if (inserted != null) x.Pseudo["inserted"] = (td, inserted);
            try { foreach (var st in t.Body.Statements) Exec(st, x); } catch (ReturnSignal) { }
        }
    }
}
