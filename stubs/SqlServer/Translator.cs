// Part of the stand-in for SQL Server: translates T-SQL expressions and queries (ScriptDom trees) to SQLite SQL, typing each expression as T-SQL does.
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

public sealed class Col { public string Name; public SqlType Type; public string Sql; }
public sealed class Src { public string Alias; public List<Col> Cols = new(); }
public sealed class Scope
{
    public Scope Parent; public List<Src> Srcs = new(); public List<string> ExtraWhere = new();
    public List<Col> OutputAliases; // for ORDER BY
}

public sealed class Translator
{
    readonly Session S; readonly Ctx X;
    public readonly List<SqliteParameter> Ps = new();
    readonly Stack<Dictionary<string, (string Sql, SqlType T)>> subst = new();
    public Translator(Session s, Ctx x) { S = s; X = x; }

    public static string Q(string id) => "\"" + id.Replace("\"", "\"\"") + "\"";
    public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";
    string Param(object v) { var n = "$p" + Ps.Count; Ps.Add(new SqliteParameter(n, v ?? DBNull.Value)); return n; }
    static SqlError Err(int n, string m) => new(n, m, 16, true);

    /// <summary>Wraps sql so that a value of type 'from' reads as type 'to' (T-SQL implicit conversion).</summary>
    public static string Conform(string sql, SqlType from, SqlType to)
    {
        if (to.Kind is TK.Unknown or TK.Null || from.Kind == TK.Null) return sql;
        if (from.IsNumeric && to.IsNumeric && !(to.IsInteger && !from.IsInteger)) return sql;
        if (from.IsString && to.IsString && (to.Length < 0 || (from.Length >= 0 && from.Length <= to.Length))) return sql;
        if (from.Kind == to.Kind && from.Kind is not TK.Decimal) return sql;
        return $"tcv({sql},{Lit(from.ToString())},{Lit(to.ToString())},0)";
    }

    // ---------------- expressions ----------------
    public (string Sql, SqlType T) E(ScalarExpression e, Scope s)
    {
        switch (e)
        {
            case IntegerLiteral i:
                return (i.Value, long.TryParse(i.Value, out var lv) && (lv > int.MaxValue || lv < int.MinValue) ? new SqlType(TK.Decimal, -1, (byte)i.Value.Length, 0) : SqlType.Int);
            case NumericLiteral n:
                {
                    var v = n.Value.TrimStart('+'); int dot = v.IndexOf('.'); int sc = dot < 0 ? 0 : v.Length - dot - 1;
                    return (v.StartsWith('.') ? "0" + v : v.EndsWith('.') ? v + "0" : v, new SqlType(TK.Decimal, -1, (byte)Math.Max(v.Replace(".", "").Length, 1), (byte)sc));
                }
            case RealLiteral r: return (r.Value, SqlType.Float);
            case MoneyLiteral m: return (m.Value.TrimStart('$'), SqlType.Money);
            case StringLiteral sl: return (Lit(sl.Value), new SqlType(sl.IsNational ? TK.NVarChar : TK.VarChar, Math.Max(sl.Value.Length, 1)));
            case NullLiteral: return ("NULL", SqlType.NullT);
            // DEFAULT becomes NULL in every expression here. SQL Server instead substitutes the
            // declared default of the column or parameter wherever DEFAULT is allowed.
            case DefaultLiteral: return ("NULL", SqlType.NullT);
            case BinaryLiteral b: return ("x'" + b.Value.Substring(2) + "'", new SqlType(TK.Binary));
            case IdentifierLiteral il: return (Lit(il.Value), SqlType.NVarMax);
            case VariableReference vr: return Var(vr.Name);
            case GlobalVariableExpression g: return Global(g.Name);
            case ColumnReferenceExpression cr: return Column(cr, s);
            case ParenthesisExpression p: { var (x, t) = E(p.Expression, s); return ("(" + x + ")", t); }
            case UnaryExpression u:
                {
                    var (x, t) = E(u.Expression, s);
                    return (u.UnaryExpressionType switch { UnaryExpressionType.Negative => "(-" + x + ")", UnaryExpressionType.BitwiseNot => "(~" + x + ")", _ => x }, t);
                }
            case BinaryExpression be: return Binary(be, s);
            // SQLite silently takes the first row of a scalar subquery that returns several rows.
            // SQL Server raises error 512 in that case.
            case ScalarSubquery sq: { var (sql, cols) = Query(sq.QueryExpression, s); return ("(" + sql + ")", cols[0].Type); }
            case CastCall c: return Cast(E(c.Parameter, s), CastType(c.DataType), 0, null);
            case ConvertCall c: return Cast(E(c.Parameter, s), CastType(c.DataType), 0, c.Style == null ? null : E(c.Style, s).Sql);
            case TryCastCall c: return Cast(E(c.Parameter, s), CastType(c.DataType), 2, null);
            case TryConvertCall c: return Cast(E(c.Parameter, s), CastType(c.DataType), 2, c.Style == null ? null : E(c.Style, s).Sql);
            case CoalesceExpression ce:
                {
                    var items = ce.Expressions.Select(x => E(x, s)).ToList(); var t = items.Select(x => x.T).Aggregate(SqlType.Higher);
                    return ("coalesce(" + string.Join(",", items.Select(x => Conform(x.Sql, x.T, t))) + ")", t);
                }
            case NullIfExpression ni: { var a = E(ni.FirstExpression, s); var b = E(ni.SecondExpression, s); return ($"nullif({a.Sql},{b.Sql})", a.T); }
            case IIfCall ii:
                {
                    var a = E(ii.ThenExpression, s); var b = E(ii.ElseExpression, s); var t = SqlType.Higher(a.T, b.T);
                    return ($"(CASE WHEN {B(ii.Predicate, s)} THEN {Conform(a.Sql, a.T, t)} ELSE {Conform(b.Sql, b.T, t)} END)", t);
                }
            case SearchedCaseExpression sc:
                {
                    var th = sc.WhenClauses.Select(w => E(w.ThenExpression, s)).ToList();
                    var el = sc.ElseExpression == null ? ("NULL", SqlType.NullT) : E(sc.ElseExpression, s);
                    var t = th.Select(x => x.T).Append(el.Item2).Aggregate(SqlType.Higher);
                    var parts = sc.WhenClauses.Select((w, i) => $" WHEN {B(w.WhenExpression, s)} THEN {Conform(th[i].Sql, th[i].T, t)}");
                    return ("(CASE" + string.Concat(parts) + $" ELSE {Conform(el.Item1, el.Item2, t)} END)", t);
                }
            case SimpleCaseExpression sc:
                {
                    var inp = E(sc.InputExpression, s);
                    var th = sc.WhenClauses.Select(w => E(w.ThenExpression, s)).ToList();
                    var el = sc.ElseExpression == null ? ("NULL", SqlType.NullT) : E(sc.ElseExpression, s);
                    var t = th.Select(x => x.T).Append(el.Item2).Aggregate(SqlType.Higher);
                    var parts = sc.WhenClauses.Select((w, i) => $" WHEN {Cmp(inp, "=", E(w.WhenExpression, s))} THEN {Conform(th[i].Sql, th[i].T, t)}");
                    return ("(CASE" + string.Concat(parts) + $" ELSE {Conform(el.Item1, el.Item2, t)} END)", t);
                }
            case LeftFunctionCall lf: { var a = Str(E(lf.Parameters[0], s)); return ($"tleft({a.Sql},{E(lf.Parameters[1], s).Sql})", a.T); }
            case RightFunctionCall rf: { var a = Str(E(rf.Parameters[0], s)); return ($"tright({a.Sql},{E(rf.Parameters[1], s).Sql})", a.T); }
            case ParameterlessCall pc:
                // CURRENT_TIMESTAMP maps to the current time. Every other parameterless call, such
                // as CURRENT_USER or SYSTEM_USER, gives the fixed 'dbo' here, whereas SQL Server
                // returns the actual user or login name.
                return pc.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? ("tnow(0)", SqlType.DateTime) : (Lit("dbo"), new SqlType(TK.NVarChar, 128));
            case FunctionCall fc: return Func(fc, s);
            default: throw Err(102, $"Incorrect syntax near '{e.GetType().Name}' (not supported by the stand-in).");
        }
    }

    // CAST/CONVERT to a string type without a length means length 30.
    static SqlType CastType(DataTypeReference d)
    {
        var t = SqlType.From(d);
        if (t.IsString && d is SqlDataTypeReference { Parameters.Count: 0 }) t = new SqlType(t.Kind, 30);
        return t;
    }

    (string Sql, SqlType T) Str((string Sql, SqlType T) a) => a.T.IsString ? a : (Conform(a.Sql, a.T, SqlType.NVarMax), new SqlType(TK.NVarChar, 30));

    (string, SqlType) Cast((string Sql, SqlType T) a, SqlType to, int mode, string style)
        => ($"tcv({a.Sql},{Lit(a.T.ToString())},{Lit(to.ToString())},{mode}{(style != null ? "," + style : "")})", to);

    (string, SqlType) Var(string name)
    {
        foreach (var d in subst) if (d.TryGetValue(name, out var v)) return v;
        if (!X.Vars.TryGetValue(name, out var var)) throw Err(137, $"Must declare the scalar variable \"{name}\".");
        return (Param(var.Value), var.Type);
    }

    (string, SqlType) Global(string name) => name.ToUpperInvariant() switch
    {
        "@@IDENTITY" => (Param(S.LastIdentity), new SqlType(TK.Decimal, -1, 38, 0)),
        "@@ROWCOUNT" => (Param(X.RowCount), SqlType.Int),
        "@@FETCH_STATUS" => (Param(S.FetchStatus), SqlType.Int),
        "@@TRANCOUNT" => (Param(S.TranCount), SqlType.Int),
        "@@ERROR" => (Param(X.LastError), SqlType.Int),
        "@@SERVERNAME" => (Lit(Tds.ServerName), new SqlType(TK.NVarChar, 128)),
        "@@VERSION" => (Lit("Microsoft SQL Server stand-in"), new SqlType(TK.NVarChar, 300)),
        "@@SPID" => (Param(S.Id), SqlType.Int),
        _ => throw Err(137, $"Must declare the scalar variable \"{name}\".")
    };

    (string, SqlType) Column(ColumnReferenceExpression cr, Scope s)
    {
        if (cr.ColumnType != ColumnType.Regular || cr.MultiPartIdentifier == null) throw Err(102, "Incorrect syntax near '*'.");
        var ids = cr.MultiPartIdentifier.Identifiers;
        string name = ids[^1].Value, qual = ids.Count >= 2 ? ids[^2].Value : null;
        for (var sc = s; sc != null; sc = sc.Parent)
        {
            if (qual == null && sc.OutputAliases != null)
                foreach (var c in sc.OutputAliases) if (string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)) return (c.Sql, c.Type);
            foreach (var src in sc.Srcs)
                if (qual == null || string.Equals(src.Alias, qual, StringComparison.OrdinalIgnoreCase))
                    foreach (var c in src.Cols) if (string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)) return (c.Sql, c.Type);
        }
        if (qual != null && !HasAlias(s, qual)) throw Err(4104, $"The multi-part identifier \"{string.Join(".", ids.Select(i => i.Value))}\" could not be bound.");
        throw Err(207, $"Invalid column name '{name}'.");
    }
    static bool HasAlias(Scope s, string a) { for (; s != null; s = s.Parent) if (s.Srcs.Any(x => string.Equals(x.Alias, a, StringComparison.OrdinalIgnoreCase))) return true; return false; }

    (string, SqlType) Binary(BinaryExpression be, Scope s)
    {
        var l = E(be.FirstExpression, s); var r = E(be.SecondExpression, s);
        var op = be.BinaryExpressionType;
        bool ls = l.T.IsString || l.T.Kind == TK.Null, rs = r.T.IsString || r.T.Kind == TK.Null;
        if (op == BinaryExpressionType.Add && ls && rs && !(l.T.Kind == TK.Null && r.T.Kind == TK.Null))
        {
            bool n = l.T.Kind is TK.NVarChar or TK.NChar || r.T.Kind is TK.NVarChar or TK.NChar;
            int len = l.T.Length < 0 || r.T.Length < 0 ? -1 : Math.Min(l.T.Length + r.T.Length, n ? 4000 : 8000);
            return ($"({l.Sql} || {r.Sql})", new SqlType(n ? TK.NVarChar : TK.VarChar, len));
        }
        var t = SqlType.Higher(l.T, r.T);
        if (t.IsString || t.Kind == TK.Null) t = SqlType.Int;
        if (t.IsDateLike && (op == BinaryExpressionType.Add || op == BinaryExpressionType.Subtract))
        {
            var (d, n) = l.T.IsDateLike ? (l, r) : (r, l);
            // Days are added here for whatever SqlType.IsDateLike accepts. SQL Server allows
            // adding or subtracting numbers only for datetime and smalldatetime, and raises an
            // operand type clash for date, time or datetime2.
            return ($"tdateadd('day',{(op == BinaryExpressionType.Subtract ? "-" : "")}({n.Sql}),{d.Sql},{Lit(d.T.ToString())})", d.T);
        }
        if (t.Kind == TK.Decimal)
        {
            SqlType D(SqlType x) => x.Kind == TK.Decimal ? x : x.IsInteger ? new SqlType(TK.Decimal, -1, 19, 0) : new SqlType(TK.Decimal, -1, 19, 4);
            var (a, b) = (D(l.T), D(r.T));
            int sc = op switch
            {
                BinaryExpressionType.Multiply => a.Scale + b.Scale,
                BinaryExpressionType.Divide => Math.Max(6, a.Scale + b.Precision + 1),
                _ => Math.Max(a.Scale, b.Scale)
            };
            // Precision is always 38 here and scale is capped at 20, whereas SQL Server derives
            // precision from the operands. For example, decimal(5,2) * decimal(5,2) is
            // decimal(11,4) there but decimal(38,4) here. decimal(5,2) / decimal(5,2) gets scale
            // max(6, 2+5+1) = 8 in both.
            t = new SqlType(TK.Decimal, -1, 38, (byte)Math.Min(sc, 20));
        }
        string L = Conform(l.Sql, l.T, t), R = Conform(r.Sql, r.T, t);
        string o = op switch
        {
            BinaryExpressionType.Add => "+", BinaryExpressionType.Subtract => "-", BinaryExpressionType.Multiply => "*",
            BinaryExpressionType.Divide => "/", BinaryExpressionType.Modulo => "%", BinaryExpressionType.BitwiseAnd => "&",
            BinaryExpressionType.BitwiseOr => "|", _ => "^"
        };
        if (o == "^") return ($"(({L}) | ({R})) - (({L}) & ({R}))", t);
        if (o == "/" || o == "%") return ($"tdiv({L},{R},{(o == "/" ? 0 : 1)},{(t.IsInteger ? 1 : 0)})", t);
        return ($"({L} {o} {R})", t);
    }

    static string PartName(ScalarExpression e) => e switch
    {
        ColumnReferenceExpression c => c.MultiPartIdentifier.Identifiers[^1].Value,
        IdentifierLiteral i => i.Value,
        StringLiteral sl => sl.Value,
        _ => "day"
    };

    (string, SqlType) Func(FunctionCall fc, Scope s)
    {
        var name = fc.FunctionName.Value.ToUpperInvariant();
        var ps = fc.Parameters;
        (string Sql, SqlType T) A(int i) => E(ps[i], s);
        string distinct = fc.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "";
        switch (name)
        {
            case "COUNT": case "COUNT_BIG":
                {
                    var t = name == "COUNT" ? SqlType.Int : SqlType.BigInt;
                    if (ps.Count == 1 && ps[0] is ColumnReferenceExpression { ColumnType: ColumnType.Wildcard }) return ("count(*)", t);
                    return ($"count({distinct}{A(0).Sql})", t);
                }
            case "SUM": case "AVG":
                {
                    var a = A(0); var t = a.T.Kind switch
                    {
                        TK.TinyInt or TK.SmallInt or TK.Int or TK.Bit => SqlType.Int, TK.BigInt => SqlType.BigInt,
                        TK.Decimal => new SqlType(TK.Decimal, -1, 38, name == "AVG" ? Math.Max(a.T.Scale, (byte)6) : a.T.Scale),
                        TK.Money or TK.SmallMoney => SqlType.Money, _ => SqlType.Float
                    };
                    var sql = $"{name.ToLowerInvariant()}({distinct}{Conform(a.Sql, a.T, t)})";
                    return (t.IsInteger && name == "AVG" ? $"CAST({sql} AS INTEGER)" : sql, t);
                }
            case "MIN": case "MAX": { var a = A(0); return ($"{name.ToLowerInvariant()}({distinct}{(a.T.IsDateLike ? $"tdk({a.Sql})" : a.Sql)})", a.T); }
            case "ISNULL": { var a = A(0); var b = A(1); var t = a.T.Kind == TK.Null ? b.T : a.T; return ($"ifnull({a.Sql},{Conform(b.Sql, b.T, t)})", t); }
            case "GETDATE": return ("tnow(0)", SqlType.DateTime);
            case "GETUTCDATE": return ("tnow(1)", SqlType.DateTime);
            case "SYSDATETIME": return ("tnow(0)", SqlType.DateTime2);
            case "SYSUTCDATETIME": return ("tnow(1)", SqlType.DateTime2);
            // This is typed datetime2 with no offset. SQL Server's SYSDATETIMEOFFSET returns
            // datetimeoffset, which carries the server's time zone offset.
            case "SYSDATETIMEOFFSET": return ("tnow(0)", SqlType.DateTime2);
            case "YEAR": case "MONTH": case "DAY": return ($"tpart('{name.ToLowerInvariant()}',{A(0).Sql})", SqlType.Int);
            case "DATEPART": return ($"tpart({Lit(PartName(ps[0]))},{A(1).Sql})", SqlType.Int);
            case "DATEADD":
                {
                    var d = A(2); var t = d.T.IsDateLike ? d.T : SqlType.DateTime;
                    return ($"tdateadd({Lit(PartName(ps[0]))},{A(1).Sql},{d.Sql},{Lit(t.ToString())})", t);
                }
            case "DATEDIFF": return ($"tdatediff({Lit(PartName(ps[0]))},{A(1).Sql},{A(2).Sql})", SqlType.Int);
            case "DATEFROMPARTS": return ($"tdfp({A(0).Sql},{A(1).Sql},{A(2).Sql})", SqlType.Date);
            // Any second argument is ignored here. SQL Server's EOMONTH adds that many months
            // before taking the end of the month.
            case "EOMONTH": return ($"tcv(tdateadd('day',-1,tdateadd('month',1,tdfp(tpart('year',{A(0).Sql}),tpart('month',{A(0).Sql}),1),'date'),'date'),'date','date',0)", SqlType.Date);
            case "LEN": return ($"tlen({Str(A(0)).Sql})", SqlType.Int);
            // For non-strings, SQLite's length() counts the characters of the value's text form.
            // So DATALENGTH(12345) gives 5 here, where SQL Server gives 4, the storage size of an
            // int.
            case "DATALENGTH": { var a = A(0); return (a.T.IsString ? $"(length({a.Sql})*{(a.T.Kind is TK.NVarChar or TK.NChar ? 2 : 1)})" : $"length({a.Sql})", SqlType.Int); }
            case "LTRIM": { var a = Str(A(0)); return ($"ltrim({a.Sql},' ')", a.T); }
            case "RTRIM": { var a = Str(A(0)); return ($"rtrim({a.Sql},' ')", a.T); }
            case "TRIM": { var a = Str(A(0)); return ($"trim({a.Sql},' ')", a.T); }
            case "LOWER": case "UPPER": { var a = Str(A(0)); return ($"t{name.ToLowerInvariant()}({a.Sql})", a.T); }
            case "SUBSTRING": { var a = Str(A(0)); return ($"tsubstring({a.Sql},{A(1).Sql},{A(2).Sql})", a.T); }
            case "REPLACE": { var a = Str(A(0)); return ($"treplace({a.Sql},{Str(A(1)).Sql},{Str(A(2)).Sql})", new SqlType(a.T.Kind, -1)); }
            case "CHARINDEX": return ($"tcharindex({Str(A(0)).Sql},{Str(A(1)).Sql}{(ps.Count > 2 ? "," + A(2).Sql : ",1")})", SqlType.Int);
            case "REPLICATE": { var a = Str(A(0)); return ($"treplicate({a.Sql},{A(1).Sql})", new SqlType(a.T.Kind, -1)); }
            case "SPACE": return ($"treplicate(' ',{A(0).Sql})", new SqlType(TK.VarChar, -1));
            case "CONCAT": return ("(" + string.Join(" || ", ps.Select((_, i) => $"ifnull({Str(A(i)).Sql},'')")) + ")", SqlType.NVarMax);
            case "ABS": { var a = A(0); return ($"abs({a.Sql})", a.T); }
            // Any third argument is ignored, so ROUND(x, n, 1) rounds here, whereas SQL Server
            // truncates.
            case "ROUND": { var a = A(0); return ($"tround({a.Sql},{A(1).Sql})", a.T); }
            case "FLOOR": case "CEILING": { var a = A(0); return ($"t{name.ToLowerInvariant()}({a.Sql})", a.T.IsInteger ? a.T : a.T.Kind == TK.Decimal ? new SqlType(TK.Decimal, -1, a.T.Precision, 0) : a.T); }
            case "POWER": { var a = A(0); return ($"tpower({a.Sql},{A(1).Sql})", a.T); }
            case "SIGN": { var a = A(0); return ($"(CASE WHEN {a.Sql} > 0 THEN 1 WHEN {a.Sql} < 0 THEN -1 WHEN {a.Sql} = 0 THEN 0 END)", a.T); }
            case "SCOPE_IDENTITY": return (Param(X.ScopeIdentity), new SqlType(TK.Decimal, -1, 38, 0));
            // This is typed nvarchar(36) here, while SQL Server's NEWID returns uniqueidentifier.
            case "NEWID": return ("tnewid()", new SqlType(TK.NVarChar, 36));
            case "ISNUMERIC": return ($"tisnumeric({A(0).Sql})", SqlType.Int);
            // This is a fixed name and any argument is ignored. SQL Server's DB_NAME returns the
            // name of the current database, or of the database with the given id.
            case "DB_NAME": return (Lit("VELTAFEN21DB"), new SqlType(TK.NVarChar, 128));
            case "OBJECT_ID":
                {
                    var (v, _) = S.Eval(ps[0], X); var n = v?.ToString() ?? "";
                    var bare = n.Split('.').Last().Trim('[', ']');
                    // The result is 1 or NULL, decided from the bare name alone, with the schema
                    // and any object-type argument dropped. SQL Server returns the object's actual
                    // id.
                    return (S.E.Cat.Exists(bare) ? "1" : "NULL", SqlType.Int);
                }
            // These give a fixed 'dbo' and ignore their arguments, whereas SQL Server returns the
            // actual database user or login name.
            case "USER_NAME": case "SUSER_SNAME": case "SUSER_NAME": return (Lit("dbo"), new SqlType(TK.NVarChar, 128));
            default: throw Err(195, $"'{fc.FunctionName.Value}' is not a recognized built-in function name.");
        }
    }

    // ---------------- predicates ----------------
    public string Cmp((string Sql, SqlType T) l, string op, (string Sql, SqlType T) r)
    {
        if (l.T.IsDateLike || r.T.IsDateLike) return $"tdk({l.Sql}) {op} tdk({r.Sql})";
        bool ls = l.T.IsString || l.T.Kind is TK.Null or TK.Unknown, rs = r.T.IsString || r.T.Kind is TK.Null or TK.Unknown;
        if (ls && rs) return $"{l.Sql} {op} ({r.Sql}) COLLATE TSQL";
        // A string compared with an integer is converted to float here, while SQL Server converts
        // it to the integer type. So '1.5' = 1 is false here but fails with a conversion error
        // there; IN lists below do the same.
        if (l.T.IsString && r.T.IsNumeric) return $"{Conform(l.Sql, l.T, r.T.IsInteger ? SqlType.Float : r.T)} {op} {r.Sql}";
        if (r.T.IsString && l.T.IsNumeric) return $"{l.Sql} {op} {Conform(r.Sql, r.T, l.T.IsInteger ? SqlType.Float : l.T)}";
        // exact numerics are held as REAL: compare them rounded to their scale, as T-SQL's exact values would compare
        int Sc(SqlType t) => t.Kind == TK.Decimal ? t.Scale : t.Kind is TK.Money or TK.SmallMoney ? 4 : 0;
        if (l.T.IsNumeric && r.T.IsNumeric && (Sc(l.T) > 0 || Sc(r.T) > 0) && l.T.Kind is not (TK.Float or TK.Real) && r.T.Kind is not (TK.Float or TK.Real))
        {
            int sc = Math.Max(Sc(l.T), Sc(r.T));
            return $"round({l.Sql},{sc}) {op} round({r.Sql},{sc})";
        }
        return $"{l.Sql} {op} {r.Sql}";
    }

    public string B(BooleanExpression b, Scope s)
    {
        switch (b)
        {
            case BooleanComparisonExpression c:
                {
                    string op = c.ComparisonType switch
                    {
                        BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<",
                        BooleanComparisonType.GreaterThanOrEqualTo or BooleanComparisonType.NotLessThan => ">=",
                        BooleanComparisonType.LessThanOrEqualTo or BooleanComparisonType.NotGreaterThan => "<=", _ => "<>"
                    };
                    return "(" + Cmp(E(c.FirstExpression, s), op, E(c.SecondExpression, s)) + ")";
                }
            case BooleanBinaryExpression bb: return $"({B(bb.FirstExpression, s)} {(bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? "AND" : "OR")} {B(bb.SecondExpression, s)})";
            case BooleanNotExpression n: return $"(NOT {B(n.Expression, s)})";
            case BooleanParenthesisExpression p: return "(" + B(p.Expression, s) + ")";
            case BooleanIsNullExpression n: return $"({E(n.Expression, s).Sql} IS {(n.IsNot ? "NOT " : "")}NULL)";
            case ExistsPredicate ex: return $"EXISTS ({Query(ex.Subquery.QueryExpression, s).Sql})";
            case LikePredicate lp:
                {
                    var v = Str(E(lp.FirstExpression, s)); var p = Str(E(lp.SecondExpression, s));
                    var f = lp.EscapeExpression == null ? $"tlike({v.Sql},{p.Sql})" : $"tlike({v.Sql},{p.Sql},{E(lp.EscapeExpression, s).Sql})";
                    return lp.NotDefined ? $"(NOT {f})" : $"({f})";
                }
            case InPredicate ip:
                {
                    var v = E(ip.Expression, s); string lhs, list;
                    if (ip.Subquery != null)
                    {
                        var (sql, cols) = Query(ip.Subquery.QueryExpression, s);
                        lhs = v.T.IsDateLike ? $"tdk({v.Sql})" : v.T.IsString ? $"{v.Sql} COLLATE TSQL" : v.Sql;
                        list = v.T.IsDateLike ? $"SELECT tdk(\"_in\".{cols[0].Sql}) FROM ({sql}) AS \"_in\"" : sql;
                    }
                    else
                    {
                        var items = ip.Values.Select(x => E(x, s)).ToList();
                        if (v.T.IsDateLike) { lhs = $"tdk({v.Sql})"; list = string.Join(",", items.Select(x => $"tdk({x.Sql})")); }
                        else if (v.T.IsString) { lhs = $"{v.Sql} COLLATE TSQL"; list = string.Join(",", items.Select(x => Conform(x.Sql, x.T, SqlType.NVarMax))); }
                        else { lhs = v.Sql; list = string.Join(",", items.Select(x => x.T.IsString ? Conform(x.Sql, x.T, v.T.IsInteger ? SqlType.Float : v.T) : x.Sql)); }
                    }
                    return $"({lhs} {(ip.NotDefined ? "NOT " : "")}IN ({list}))";
                }
            case BooleanTernaryExpression t:
                {
                    var a = E(t.FirstExpression, s);
                    var r = $"({Cmp(a, ">=", E(t.SecondExpression, s))} AND {Cmp(a, "<=", E(t.ThirdExpression, s))})";
                    return t.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? "(NOT " + r + ")" : r;
                }
            default: throw Err(102, $"Incorrect syntax near '{b.GetType().Name}' (not supported by the stand-in).");
        }
    }

    // ---------------- queries ----------------
    public (string Sql, List<Col> Cols) Query(QueryExpression q, Scope parent, int onlyCol = -1, List<(string Var, SqlType T)> assign = null)
    {
        switch (q)
        {
            case QueryParenthesisExpression p: { var (sql, cols) = Query(p.QueryExpression, parent, onlyCol); return ("SELECT * FROM (" + sql + ")" + OrderTail(q, parent, cols), cols); }
            case BinaryQueryExpression bq:
                {
                    var (l, lc) = Query(bq.FirstQueryExpression, parent); var (r, rc) = Query(bq.SecondQueryExpression, parent);
                    var op = bq.BinaryQueryExpressionType switch
                    {
                        BinaryQueryExpressionType.Union => bq.All ? "UNION ALL" : "UNION",
                        BinaryQueryExpressionType.Except => "EXCEPT", _ => "INTERSECT"
                    };
                    var cols = lc.Select((c, i) => new Col { Name = c.Name, Type = i < rc.Count ? SqlType.Higher(c.Type, rc[i].Type) : c.Type, Sql = c.Sql }).ToList();
                    return ($"SELECT * FROM ({l}) {op} SELECT * FROM ({r})" + OrderTail(q, parent, cols), cols);
                }
            case QuerySpecification qs: return Spec(qs, parent, onlyCol, assign);
            default: throw Err(102, "Unsupported query form.");
        }
    }

    string OrderTail(QueryExpression q, Scope parent, List<Col> cols)
    {
        if (q.OrderByClause == null) return "";
        var s = new Scope { Parent = parent, OutputAliases = cols.Where(c => c.Name != null).ToList() };
        return " ORDER BY " + string.Join(", ", q.OrderByClause.OrderByElements.Select(o => OrderItem(o, s)));
    }

    string OrderItem(ExpressionWithSortOrder o, Scope s)
    {
        var (sql, t) = E(o.Expression, s);
        if (o.Expression is not IntegerLiteral) // an integer is a select-list position
            sql = t.IsString ? sql + " COLLATE TSQL" : t.IsDateLike ? $"tdk({sql})" : sql;
        return sql + (o.SortOrder == SortOrder.Descending ? " DESC" : "");
    }

    (string, List<Col>) Spec(QuerySpecification qs, Scope parent, int onlyCol, List<(string Var, SqlType T)> assign)
    {
        var s = new Scope { Parent = parent };
        var from = qs.FromClause == null ? new List<string>() : qs.FromClause.TableReferences.Select(t => Table(t, s)).Where(x => x != null).ToList();
        var items = new List<string>(); var cols = new List<Col>(); var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        int idx = 0;
        foreach (var el in qs.SelectElements)
        {
            switch (el)
            {
                case SelectStarExpression star:
                    {
                        var qual = star.Qualifier?.Identifiers[^1].Value;
                        foreach (var src in s.Srcs.Where(x => qual == null || string.Equals(x.Alias, qual, StringComparison.OrdinalIgnoreCase)))
                            foreach (var c in src.Cols) Add(c.Name, c.Sql, c.Type);
                        break;
                    }
                case SelectScalarExpression se:
                    {
                        if (onlyCol >= 0 && idx != onlyCol) { idx++; continue; }
                        var (sql, t) = E(se.Expression, s);
                        string name = se.ColumnName?.Value ?? (se.Expression is ColumnReferenceExpression cr && cr.MultiPartIdentifier != null ? cr.MultiPartIdentifier.Identifiers[^1].Value : null);
                        Add(name, sql, t); break;
                    }
                case SelectSetVariable sv:
                    {
                        var (sql, t) = E(sv.Expression, s);
                        if (sv.AssignmentKind != AssignmentKind.Equals) throw Err(102, "Compound assignment in SELECT is not supported by the stand-in.");
                        assign?.Add((sv.Variable.Name, t)); Add(null, sql, t); break;
                    }
            }
        }
        void Add(string name, string sql, SqlType t)
        {
            var inner = name != null && used.Add(name) ? name : "_c" + idx;
            items.Add(sql + " AS " + Q(inner)); cols.Add(new Col { Name = name, Type = t, Sql = Q(inner) }); idx++;
        }
        var sb = new System.Text.StringBuilder("SELECT ");
        if (qs.UniqueRowFilter == UniqueRowFilter.Distinct) sb.Append("DISTINCT ");
        sb.Append(string.Join(", ", items));
        if (from.Count > 0) sb.Append(" FROM ").Append(string.Join(", ", from));
        var wh = new List<string>(s.ExtraWhere);
        if (qs.WhereClause?.SearchCondition != null) wh.Insert(0, B(qs.WhereClause.SearchCondition, s));
        if (wh.Count > 0) sb.Append(" WHERE ").Append(string.Join(" AND ", wh));
        if (qs.GroupByClause != null)
            sb.Append(" GROUP BY ").Append(string.Join(", ", qs.GroupByClause.GroupingSpecifications.Select(g =>
                g is ExpressionGroupingSpecification eg ? GroupItem(E(eg.Expression, s)) : throw Err(102, "Unsupported GROUP BY."))));
        if (qs.HavingClause != null) sb.Append(" HAVING ").Append(B(qs.HavingClause.SearchCondition, s));
        if (qs.OrderByClause != null)
        {
            var os = new Scope { Parent = s, OutputAliases = cols.Where(c => c.Name != null).ToList() };
            // ORDER BY sees select-list aliases first, then the FROM sources
            sb.Append(" ORDER BY ").Append(string.Join(", ", qs.OrderByClause.OrderByElements.Select(o => OrderItem(o, os))));
        }
        if (qs.TopRowFilter != null)
        {
            if (qs.TopRowFilter.Percent || qs.TopRowFilter.WithTies) throw Err(102, "TOP PERCENT/WITH TIES is not supported by the stand-in.");
            sb.Append(" LIMIT ").Append(E(qs.TopRowFilter.Expression, s).Sql);
        }
        else if (qs.OffsetClause != null)
            sb.Append(" LIMIT ").Append(E(qs.OffsetClause.FetchExpression, s).Sql).Append(" OFFSET ").Append(E(qs.OffsetClause.OffsetExpression, s).Sql);
        return (sb.ToString(), cols);
    }
    static string GroupItem((string Sql, SqlType T) g) => g.T.IsDateLike ? $"tdk({g.Sql})" : g.Sql;

    public Src TableSrc(TableDef td, string alias) => new()
    {
        Alias = alias, Cols = td.Cols.Select(c => new Col { Name = c.Name, Type = c.Type, Sql = Q(alias) + "." + Q(c.Name) }).ToList()
    };

    string Table(TableReference t, Scope s)
    {
        switch (t)
        {
            case NamedTableReference nt:
                {
                    var name = nt.SchemaObject.BaseIdentifier.Value; var alias = nt.Alias?.Value ?? name;
                    if (X.Pseudo.TryGetValue(name, out var pseudo)) { s.Srcs.Add(TableSrc(pseudo.Def, alias)); return pseudo.SqlName + " AS " + Q(alias); }
                    var td = S.E.Cat.Table(name);
                    if (td != null) { s.Srcs.Add(TableSrc(td, alias)); return Q(td.Name) + " AS " + Q(alias); }
                    var fd = S.E.Cat.Func(name);
                    if (fd != null && fd.Params.Count == 0) return Inline(fd, new List<(string, SqlType)>(), alias, s);
                    throw Err(208, $"Invalid object name '{string.Join(".", nt.SchemaObject.Identifiers.Select(i => i.Value))}'.");
                }
            case QueryDerivedTable dt:
                {
                    var (sql, cols) = Query(dt.QueryExpression, s.Parent);
                    var alias = dt.Alias.Value; var src = new Src { Alias = alias };
                    for (int i = 0; i < cols.Count; i++)
                    {
                        var name = dt.Columns.Count > i ? dt.Columns[i].Value : cols[i].Name;
                        src.Cols.Add(new Col { Name = name, Type = cols[i].Type, Sql = Q(alias) + "." + cols[i].Sql });
                    }
                    s.Srcs.Add(src);
                    return "(" + sql + ") AS " + Q(alias);
                }
            case SchemaObjectFunctionTableReference ft:
                {
                    var name = ft.SchemaObject.BaseIdentifier.Value;
                    var fd = S.E.Cat.Func(name) ?? throw Err(208, $"Invalid object name '{name}'.");
                    var args = ft.Parameters.Select(p => E(p, s)).ToList();
                    return Inline(fd, args, ft.Alias?.Value ?? name, s);
                }
            case QualifiedJoin qj:
                {
                    var l = Table(qj.FirstTableReference, s); var r = Table(qj.SecondTableReference, s);
                    var kind = qj.QualifiedJoinType switch
                    {
                        QualifiedJoinType.LeftOuter => "LEFT JOIN", QualifiedJoinType.RightOuter => "RIGHT JOIN",
                        QualifiedJoinType.FullOuter => "FULL JOIN", _ => "JOIN"
                    };
                    return $"{l} {kind} {r} ON {B(qj.SearchCondition, s)}";
                }
            case JoinParenthesisTableReference jp: return "(" + Table(jp.Join, s) + ")";
            case UnqualifiedJoin uj:
                {
                    var l = Table(uj.FirstTableReference, s);
                    if (uj.UnqualifiedJoinType == UnqualifiedJoinType.CrossJoin) return $"{l} CROSS JOIN {Table(uj.SecondTableReference, s)}";
                    // OUTER/CROSS APPLY: each column of the applied query becomes a correlated scalar subquery.
                    if (uj.SecondTableReference is not QueryDerivedTable dt || dt.QueryExpression is not QuerySpecification qs)
                        throw Err(102, "APPLY is supported with a derived query only.");
                    var src = new Src { Alias = dt.Alias.Value };
                    int n = qs.SelectElements.Count;
                    for (int i = 0; i < n; i++)
                    {
                        // Each applied column is a scalar subquery, so SQLite keeps only the first
                        // row for each outer row. SQL Server's APPLY repeats the outer row once
                        // for every row the applied query returns.
                        var (sql, cols) = Query(qs, s, i);
                        src.Cols.Add(new Col { Name = cols[0].Name, Type = cols[0].Type, Sql = "(" + sql + ")" });
                    }
                    if (uj.UnqualifiedJoinType == UnqualifiedJoinType.CrossApply) s.ExtraWhere.Add($"EXISTS ({Query(qs, s, 0).Sql})");
                    s.Srcs.Add(src);
                    return l;
                }
            default: throw Err(102, $"Table source '{t.GetType().Name}' is not supported by the stand-in.");
        }
    }

    string Inline(FuncDef fd, List<(string Sql, SqlType T)> args, string alias, Scope s)
    {
        var map = new Dictionary<string, (string, SqlType)>(StringComparer.OrdinalIgnoreCase);
        for (int i = 0; i < fd.Params.Count; i++)
            map[fd.Params[i].Name] = i < args.Count ? ($"tcv({args[i].Sql},{Lit(args[i].T.ToString())},{Lit(fd.Params[i].Type.ToString())},0)", fd.Params[i].Type) : ("NULL", fd.Params[i].Type);
        subst.Push(map);
        try
        {
            var (sql, cols) = Query(fd.Body, null);
            var src = new Src { Alias = alias };
            for (int i = 0; i < cols.Count; i++)
                src.Cols.Add(new Col { Name = fd.ColNames != null && i < fd.ColNames.Count ? fd.ColNames[i] : cols[i].Name, Type = cols[i].Type, Sql = Q(alias) + "." + cols[i].Sql });
            s.Srcs.Add(src);
            return "(" + sql + ") AS " + Q(alias);
        }
        finally { subst.Pop(); }
    }
}
