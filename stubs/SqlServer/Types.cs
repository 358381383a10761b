// Part of the stand-in for SQL Server: T-SQL data types, their storage form in SQLite and conversions.
using System.Globalization;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

/// <summary>
/// Models a T-SQL type as a kind plus length, precision and scale. ScriptDom declarations are
/// parsed into these types, and values are moved between SQLite storage forms, other types and the
/// CLR values returned in results.
/// </summary>
public enum TK { Null, Bit, TinyInt, SmallInt, Int, BigInt, Decimal, Money, SmallMoney, Float, Real, Date, Time, SmallDateTime, DateTime, DateTime2, Char, VarChar, NChar, NVarChar, Binary, Unknown }

/// <summary>A T-SQL type. Storage in SQLite: integers/bit as INTEGER, decimal/money/float as REAL,
/// dates as text 'yyyy-MM-dd', datetimes as 'yyyy-MM-dd HH:mm:ss.fffffff', time as 'HH:mm:ss.fffffff', strings as TEXT.</summary>
public sealed class SqlType
{
    public TK Kind; public int Length = -1; public byte Precision = 18, Scale;
    public SqlType(TK k, int len = -1, byte p = 18, byte s = 0) { Kind = k; Length = len; Precision = p; Scale = s; }
    public static readonly SqlType Int = new(TK.Int), BigInt = new(TK.BigInt), Bit = new(TK.Bit), Float = new(TK.Float),
        DateTime = new(TK.DateTime), DateTime2 = new(TK.DateTime2, -1, 0, 7), Date = new(TK.Date), NullT = new(TK.Null),
        NVarMax = new(TK.NVarChar, -1), Unknown = new(TK.Unknown), Money = new(TK.Money, -1, 19, 4);
    public bool IsString => Kind is TK.Char or TK.VarChar or TK.NChar or TK.NVarChar;
    public bool IsInteger => Kind is TK.Bit or TK.TinyInt or TK.SmallInt or TK.Int or TK.BigInt;
    public bool IsNumeric => IsInteger || Kind is TK.Decimal or TK.Money or TK.SmallMoney or TK.Float or TK.Real;
    public bool IsDateLike => Kind is TK.Date or TK.Time or TK.SmallDateTime or TK.DateTime or TK.DateTime2;
    public bool IsDateTimeFamily => Kind is TK.SmallDateTime or TK.DateTime or TK.DateTime2;
    // T-SQL data type precedence (higher wins).
    public int Precedence => Kind switch
    {
        TK.DateTime2 => 30, TK.DateTime => 29, TK.SmallDateTime => 28, TK.Date => 27, TK.Time => 26, TK.Float => 25, TK.Real => 24,
        TK.Decimal => 23, TK.Money => 22, TK.SmallMoney => 21, TK.BigInt => 20, TK.Int => 19, TK.SmallInt => 18, TK.TinyInt => 17,
        TK.Bit => 16, TK.NVarChar => 15, TK.NChar => 14, TK.VarChar => 13, TK.Char => 12, TK.Binary => 11, TK.Unknown => 1, _ => 0
    };
    public static SqlType Higher(SqlType a, SqlType b)
    {
        if (a.IsString && b.IsString) return new SqlType(a.Kind is TK.NVarChar or TK.NChar || b.Kind is TK.NVarChar or TK.NChar ? TK.NVarChar : TK.VarChar,
            a.Length < 0 || b.Length < 0 ? -1 : Math.Max(a.Length, b.Length));
        if (a.Kind == TK.Decimal && b.Kind == TK.Decimal) return new SqlType(TK.Decimal, -1, Math.Max(a.Precision, b.Precision), Math.Max(a.Scale, b.Scale));
        return a.Precedence >= b.Precedence ? a : b;
    }
    public override string ToString() => Kind switch
    {
        TK.Decimal => $"decimal({Precision},{Scale})",
        TK.Char or TK.VarChar or TK.NChar or TK.NVarChar or TK.Binary => Kind.ToString().ToLowerInvariant() + (Length < 0 ? "(max)" : $"({Length})"),
        _ => Kind.ToString().ToLowerInvariant()
    };
    public static SqlType Parse(string s)
    {
        var p = new TSql160Parser(true);
        var frag = p.Parse(new StringReader("DECLARE @x " + s), out _) as TSqlScript;
        var d = (DeclareVariableStatement)frag.Batches[0].Statements[0];
        return From(d.Declarations[0].DataType);
    }
    public static SqlType From(DataTypeReference dt)
    {
        if (dt is not SqlDataTypeReference r) return NVarMax; // user types: treat as text
        int P(int i, int def) => r.Parameters.Count > i ? (r.Parameters[i] is MaxLiteral ? -1 : int.Parse(r.Parameters[i].Value)) : def;
        switch (r.SqlDataTypeOption)
        {
            case SqlDataTypeOption.Bit: return Bit;
            case SqlDataTypeOption.TinyInt: return new(TK.TinyInt);
            case SqlDataTypeOption.SmallInt: return new(TK.SmallInt);
            case SqlDataTypeOption.Int: return Int;
            case SqlDataTypeOption.BigInt: return BigInt;
            case SqlDataTypeOption.Decimal: case SqlDataTypeOption.Numeric: return new(TK.Decimal, -1, (byte)P(0, 18), (byte)P(1, 0));
            case SqlDataTypeOption.Money: return Money;
            case SqlDataTypeOption.SmallMoney: return new(TK.SmallMoney, -1, 10, 4);
            // float(n) is always mapped to float here, unlike SQL Server, where n of 24 or less
            // gives real.
            case SqlDataTypeOption.Float: return Float;
            case SqlDataTypeOption.Real: return new(TK.Real);
            case SqlDataTypeOption.Date: return Date;
            case SqlDataTypeOption.Time: return new(TK.Time, -1, 0, (byte)P(0, 7));
            case SqlDataTypeOption.SmallDateTime: return new(TK.SmallDateTime);
            case SqlDataTypeOption.DateTime: return DateTime;
            case SqlDataTypeOption.DateTime2: return new(TK.DateTime2, -1, 0, (byte)P(0, 7));
            // datetimeoffset becomes datetime2(7) here and drops its offset, unlike SQL Server,
            // which keeps the offset.
            case SqlDataTypeOption.DateTimeOffset: return new(TK.DateTime2, -1, 0, 7);
            case SqlDataTypeOption.Char: return new(TK.Char, P(0, 1));
            case SqlDataTypeOption.VarChar: return new(TK.VarChar, P(0, 1));
            case SqlDataTypeOption.NChar: return new(TK.NChar, P(0, 1));
            case SqlDataTypeOption.NVarChar: return new(TK.NVarChar, P(0, 1));
            case SqlDataTypeOption.Text: return new(TK.VarChar, -1);
            case SqlDataTypeOption.NText: return new(TK.NVarChar, -1);
            // uniqueidentifier is held here as 36-character text, unlike SQL Server's 16-byte
            // type.
            case SqlDataTypeOption.UniqueIdentifier: return new(TK.NVarChar, 36);
            case SqlDataTypeOption.Binary: case SqlDataTypeOption.VarBinary: case SqlDataTypeOption.Image: return new(TK.Binary, P(0, -1));
            default: return NVarMax;
        }
    }
    /// <summary>SQLite column type (affinity) for a T-SQL type.</summary>
    public string SqliteDecl => IsInteger ? "INTEGER" : IsNumeric ? "REAL" : Kind == TK.Binary ? "BLOB" : "TEXT";
}

/// <summary>A T-SQL error with SQL Server's number; Abort says the rest of the batch is not run.</summary>
public sealed class SqlError : Exception
{
    public int Number; public byte Class; public bool Abort;
    public SqlError(int number, string msg, byte cls = 16, bool abort = false) : base(msg) { Number = number; Class = cls; Abort = abort; }
    // Errors raised inside SQLite functions travel through SQLite's message text.
    public string Encode() => $"TSQLERR#{Number}#{Message}";
    public static SqlError Decode(string msg)
    {
        int i = msg.IndexOf("TSQLERR#", StringComparison.Ordinal);
        if (i < 0) return null;
        var parts = msg.Substring(i + 8).Split('#', 2); var text = parts[1];
        if (text.EndsWith("'.")) text = text[..^2]; else if (text.EndsWith('\'')) text = text[..^1];
        return new SqlError(int.Parse(parts[0]), text);
    }
}

public static class Conv
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly string[] DateFormats = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy/MM/dd HH:mm:ss.FFFFFFF", "yyyy/MM/dd",
        "yyyy/MM/dd HH:mm", "yyyyMMdd", "yyyyMMdd HH:mm:ss.FFFFFFF", "M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm",
        "yyyy-MM-dd h:mm:ss tt", "yyyy. M. d.", "yyyy-M-d", "yyyy-M-d H:mm:ss", "MMM d yyyy h:mmtt", "MMM d yyyy", "HH:mm:ss.FFFFFFF", "HH:mm" };
    public const string DtFmt = "yyyy-MM-dd HH:mm:ss.fffffff", DFmt = "yyyy-MM-dd", TFmt = "hh\\:mm\\:ss\\.fffffff";

    public static bool TryParseDate(string s, out DateTime d)
    {
        s = s.Trim();
        var norm = System.Text.RegularExpressions.Regex.Replace(s, @"\s+", " ");
        if (System.DateTime.TryParseExact(norm, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces | DateTimeStyles.NoCurrentDateDefault, out d))
        { if (d.Year == 1 && d.Month == 1 && d.Day == 1 && norm.Contains(':') && !norm.Contains('-') && !norm.Contains('/')) d = new DateTime(1900, 1, 1) + d.TimeOfDay; return true; }
        return System.DateTime.TryParse(norm, Inv, DateTimeStyles.AllowWhiteSpaces, out d);
    }
    static SqlError ConvErr(object v, SqlType to) => to.IsDateLike
        ? new SqlError(241, "Conversion failed when converting date and/or time from character string.")
        : new SqlError(245, $"Conversion failed when converting the nvarchar value '{v}' to data type {to.Kind.ToString().ToLowerInvariant()}.");

    static DateTime ToDate(object v, SqlType to)
    {
        switch (v)
        {
            case string s:
                if (s.Trim().Length == 0) return new DateTime(1900, 1, 1);
                if (TryParseDate(s, out var d)) return d;
                if (TimeSpan.TryParse(s, Inv, out var ts)) return new DateTime(1900, 1, 1) + ts;
                throw ConvErr(v, to);
            case long l: return new DateTime(1900, 1, 1).AddDays(l);
            case double x: return new DateTime(1900, 1, 1).AddDays(x);
            case DateTime dt: return dt;
            default: throw ConvErr(v, to);
        }
    }
    static double ToDouble(object v, SqlType to) => v switch
    {
        long l => l, double d => d, decimal m => (double)m, bool b => b ? 1 : 0,
        string s => s.Trim().Length == 0 && !to.Kind.Equals(TK.Decimal) ? 0 :
            double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var d) ? d : throw ConvErr(s, to),
        _ => throw ConvErr(v, to)
    };
    static string Num(double d, SqlType from) => from.Kind switch
    {
        TK.Decimal => ((decimal)Math.Round(d, from.Scale)).ToString("F" + from.Scale, Inv),
        TK.Money or TK.SmallMoney => ((decimal)Math.Round(d, 2)).ToString("F2", Inv),
        _ => d.ToString("R", Inv)
    };

    /// <summary>Implicit/explicit conversion of a stored value of type 'from' to the storage form of 'to'.
    /// column=true: writing to a table column (too-long strings raise 8152); false: CAST/variable (truncate).</summary>
    public static object Convert(object v, SqlType from, SqlType to, bool column)
    {
        if (v == null || v is DBNull) return null;
        if (to.Kind is TK.Null or TK.Unknown) return v;
        if (to.IsString)
        {
            string s = v switch
            {
                string x => x,
                long l => l.ToString(Inv),
                double d => Num(d, from),
                byte[] b => Encoding.Unicode.GetString(b),
                _ => System.Convert.ToString(v, Inv)
            };
            if (v is string && from.IsDateTimeFamily && TryParseDate(s, out var dt))
                s = from.Kind == TK.DateTime2 ? dt.ToString(DtFmt, Inv) : Style0(dt);
            if (to.Length >= 0 && s.Length > to.Length)
            {
                if (column && s.TrimEnd(' ').Length > to.Length) throw new SqlError(8152, "String or binary data would be truncated.");
                s = s[..to.Length];
            }
            if (to.Kind is TK.Char or TK.NChar && to.Length > 0 && s.Length < to.Length) s = s.PadRight(to.Length);
            return s;
        }
        if (to.IsInteger)
        {
            if (v is string s0 && from.IsDateLike) v = ToDate(s0, from);
            // Whole days are taken here by truncation, unlike SQL Server, which rounds a datetime
            // of noon or later up to the next day and refuses date and datetime2 to int.
            if (v is DateTime dtx) return (long)(dtx - new DateTime(1900, 1, 1)).TotalDays;
            if (to.Kind == TK.Bit)
            {
                if (v is string sb) { var t = sb.Trim(); if (t.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L; if (t.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L; }
                return ToDouble(v, to) != 0 ? 1L : 0L;
            }
            if (v is long li) return li;
            if (v is string si && long.TryParse(si.Trim(), NumberStyles.AllowLeadingSign, Inv, out var lv)) return lv;
            if (v is string && !from.IsNumeric && !from.IsString) throw ConvErr(v, to);
            // A string such as '1.5' passes here and is truncated to 1 below, unlike SQL Server,
            // which raises error 245.
            if (v is string sx && !double.TryParse(sx.Trim(), NumberStyles.AllowLeadingSign | NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite, Inv, out _) && sx.Trim().Length > 0)
                throw ConvErr(v, to);
            return (long)Math.Truncate(ToDouble(v, to));
        }
        if (to.IsNumeric)
        {
            double d = v is DateTime dd ? (dd - new DateTime(1900, 1, 1)).TotalDays : ToDouble(v, to);
            // Decimal and money are kept as double here, so values with many digits lose the
            // exactness SQL Server's decimal keeps.
            return to.Kind switch { TK.Decimal => Math.Round(d, to.Scale), TK.Money or TK.SmallMoney => Math.Round(d, 4), _ => d };
        }
        if (to.IsDateLike)
        {
            // Other numbers become days after 1900-01-01 for every date-like target here, unlike
            // SQL Server, which allows this only for datetime and smalldatetime.
            if (v is double or long && from.IsString) throw ConvErr(v, to);
            var d = ToDate(v, to);
            return to.Kind switch
            {
                TK.Date => d.ToString(DFmt, Inv),
                TK.Time => d.TimeOfDay.ToString(TFmt, Inv),
                TK.SmallDateTime => new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).ToString(DtFmt, Inv),
                TK.DateTime => new DateTime(d.Ticks - d.Ticks % 10000).ToString(DtFmt, Inv),
                _ => d.ToString(DtFmt, Inv)
            };
        }
        if (to.Kind == TK.Binary) return v is string sb2 ? Encoding.Unicode.GetBytes(sb2) : v;
        return v;
    }

    /// <summary>CONVERT style 0 of a datetime, e.g. 'Mar  5 2024 10:00AM'.</summary>
    static string Style0(DateTime d) =>
        $"{d.ToString("MMM", Inv)} {d.Day,2} {d.Year} {(d.Hour % 12 == 0 ? 12 : d.Hour % 12),2}:{d.Minute:00}{(d.Hour < 12 ? "AM" : "PM")}";

    /// <summary>Normalizes anything date-like to the full datetime storage text (for comparing as dates).</summary>
    public static object DateKey(object v)
    {
        if (v == null || v is DBNull) return null;
        if (v is string s && s.Length == 16 && s[2] == ':' && s[8] == '.') return "1900-01-01 " + s;
        return Convert(v, SqlType.NVarMax, SqlType.DateTime2, false);
    }

    /// <summary>Stored value to the CLR value sent over TDS for a result column of type t.</summary>
    public static object ToClr(object v, SqlType t)
    {
        if (v == null || v is DBNull) return DBNull.Value;
        switch (t.Kind)
        {
            case TK.Bit: return (long)Convert(v, SqlType.Unknown, SqlType.Bit, false) != 0;
            case TK.TinyInt: case TK.SmallInt: case TK.Int: case TK.BigInt: return (long)Convert(v, SqlType.Unknown, SqlType.BigInt, false);
            case TK.Decimal: case TK.Money: case TK.SmallMoney:
                return Math.Round((decimal)(double)Convert(v, SqlType.Unknown, SqlType.Float, false), t.Kind == TK.Decimal ? t.Scale : 4);
            case TK.Float: case TK.Real: return (double)Convert(v, SqlType.Unknown, SqlType.Float, false);
            case TK.Date: case TK.SmallDateTime: case TK.DateTime: case TK.DateTime2:
                return System.DateTime.ParseExact((string)Convert(v, SqlType.NVarMax, SqlType.DateTime2, false), DtFmt, Inv);
            case TK.Time: return TimeSpan.ParseExact((string)Convert(v, SqlType.NVarMax, new SqlType(TK.Time), false), TFmt, Inv);
            case TK.Binary: return v is byte[] b ? b : Encoding.Unicode.GetBytes(v.ToString());
            default: return (string)Convert(v, SqlType.Unknown, SqlType.NVarMax, false);
        }
    }
}
