// Part of the stand-in for SQL Server: SQLite functions and the collation that give T-SQL's meaning (conversions, dates, LIKE, string functions).
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

public static class Functions
{
    static readonly ConcurrentDictionary<string, SqlType> types = new(StringComparer.OrdinalIgnoreCase);
    static readonly ConcurrentDictionary<string, Regex> likes = new();
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    static SqlType T(string s) => types.GetOrAdd(s, k => k switch { "null" => SqlType.NullT, "unknown" => SqlType.Unknown, _ => SqlType.Parse(k) });
    static object N(object v) => v is DBNull ? null : v;
    static Exception Wrap(SqlError e) => new(e.Encode());
    static DateTime? D(object v)
    {
        v = N(v); if (v == null) return null;
        try { return DateTime.ParseExact((string)Conv.DateKey(v), Conv.DtFmt, Inv); } catch (SqlError e) { throw Wrap(e); }
    }
    static string S(object v) => N(v) switch { null => null, string s => s, long l => l.ToString(Inv), double d => d.ToString("R", Inv), var o => o.ToString() };
    static long? L(object v) => N(v) switch { null => null, long l => l, double d => (long)d, string s => long.TryParse(s.Trim(), out var l) ? l : (long)double.Parse(s, Inv), _ => null };

    public static void Register(SqliteConnection c)
    {
        // Compares code points case-insensitively after trimming trailing spaces, whereas SQL
        // Server's Latin1_General_CI_AS compares linguistically, so non-ASCII letters and
        // punctuation can sort differently here.
        c.CreateCollation("TSQL", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        c.CreateFunction("tcv", (object v, string f, string t, long mode) => Tcv(v, f, t, mode, null), true);
        c.CreateFunction("tcv", (object v, string f, string t, long mode, object style) => Tcv(v, f, t, mode, N(style)), true);
        c.CreateFunction("tdk", (object v) => { try { return Conv.DateKey(N(v)); } catch (SqlError e) { throw Wrap(e); } }, true);
        c.CreateFunction("tnow", (long utc) => (utc != 0 ? DateTime.UtcNow : DateTime.Now).ToString(Conv.DtFmt, Inv), false);
        c.CreateFunction("tpart", (string part, object v) => D(v) is DateTime d ? Part(part, d) : (long?)null, true);
        c.CreateFunction("tdateadd", (string part, object n, object v, string type) =>
        {
            if (D(v) is not DateTime d || L(n) is not long k) return null;
            // An unrecognized datepart falls through to adding days, whereas SQL Server's DATEADD
            // raises error 155.
            var r = part.ToLowerInvariant() switch
            {
                "year" or "yy" or "yyyy" => d.AddYears((int)k), "quarter" or "qq" or "q" => d.AddMonths((int)k * 3),
                "month" or "mm" or "m" => d.AddMonths((int)k), "week" or "wk" or "ww" => d.AddDays(7 * k),
                "hour" or "hh" => d.AddHours(k), "minute" or "mi" or "n" => d.AddMinutes(k), "second" or "ss" or "s" => d.AddSeconds(k),
                "millisecond" or "ms" => d.AddMilliseconds(k), _ => d.AddDays(k)
            };
            return Conv.Convert(r.ToString(Conv.DtFmt, Inv), SqlType.DateTime2, T(type), false);
        }, true);
        c.CreateFunction("tdatediff", (string part, object a, object b) =>
        {
            if (D(a) is not DateTime x || D(b) is not DateTime y) return (long?)null;
            // An unrecognized datepart counts days here; SQL Server's DATEDIFF raises error 155
            // instead.
            return part.ToLowerInvariant() switch
            {
                "year" or "yy" or "yyyy" => y.Year - x.Year, "month" or "mm" or "m" => (y.Year - x.Year) * 12 + y.Month - x.Month,
                "quarter" or "qq" or "q" => (y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3,
                "week" or "wk" or "ww" => ((y.Date - x.Date).Days + (int)x.DayOfWeek - (int)y.DayOfWeek) / 7,
                "hour" or "hh" => (long)(y.Date.AddHours(y.Hour) - x.Date.AddHours(x.Hour)).TotalHours,
                "minute" or "mi" or "n" => (long)(Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes,
                "second" or "ss" or "s" => (long)(Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds,
                "millisecond" or "ms" => (long)(y - x).TotalMilliseconds,
                _ => (y.Date - x.Date).Days
            };
        }, true);
        c.CreateFunction("tdfp", (object y, object m, object d) =>
        {
            if (L(y) is not long yy || L(m) is not long mm || L(d) is not long dd) return null;
            try { return new DateTime((int)yy, (int)mm, (int)dd).ToString(Conv.DFmt, Inv); }
            catch { throw Wrap(new SqlError(289, "Cannot construct data type date, some of the arguments have values which are not valid.")); }
        }, true);
        // A negative length gives an empty string in LEFT, RIGHT and SUBSTRING here, where SQL
        // Server raises an invalid length error.
        c.CreateFunction("tleft", (object s, object n) => S(s) is string x && L(n) is long k ? x.Substring(0, (int)Math.Clamp(k, 0, x.Length)) : null, true);
        c.CreateFunction("tright", (object s, object n) => S(s) is string x && L(n) is long k ? x.Substring(x.Length - (int)Math.Clamp(k, 0, x.Length)) : null, true);
        c.CreateFunction("tsubstring", (object s, object a, object n) =>
        {
            if (S(s) is not string x || L(a) is not long st || L(n) is not long len) return null;
            long from = Math.Max(st, 1), to = Math.Min(st + len, x.Length + 1);
            return to <= from ? "" : x.Substring((int)from - 1, (int)(to - from));
        }, true);
        c.CreateFunction("tlen", (object s) => S(s) is string x ? x.TrimEnd(' ').Length : (long?)null, true);
        c.CreateFunction("tlower", (object s) => S(s)?.ToLowerInvariant(), true);
        c.CreateFunction("tupper", (object s) => S(s)?.ToUpperInvariant(), true);
        c.CreateFunction("treplace", (object s, object a, object b) =>
            S(s) is string x && S(a) is string f && S(b) is string r ? (f.Length == 0 ? x : x.Replace(f, r, StringComparison.OrdinalIgnoreCase)) : null, true);
        c.CreateFunction("tcharindex", (object f, object s, object st) =>
            S(f) is string x && S(s) is string y ? (long)y.IndexOf(x, (int)Math.Clamp((L(st) ?? 1) - 1, 0, y.Length), StringComparison.OrdinalIgnoreCase) + 1 : (long?)null, true);
        c.CreateFunction("treplicate", (object s, object n) => S(s) is string x && L(n) is long k ? (k < 0 ? null : new StringBuilder().Insert(0, x, (int)k).ToString()) : null, true);
        c.CreateFunction("tlike", (object v, object p) => Like(S(v), S(p), null), true);
        c.CreateFunction("tlike", (object v, object p, object e) => Like(S(v), S(p), S(e)), true);
        c.CreateFunction("tdiv", (object a, object b, long mod, long integer) =>
        {
            a = N(a); b = N(b); if (a == null || b == null) return null;
            if (integer == 1 && L(b) is long lb && L(a) is long la)
            {
                if (lb == 0) throw Wrap(new SqlError(8134, "Divide by zero error encountered."));
                return mod == 1 ? la % lb : la / lb;
            }
            double x = Convert.ToDouble(a, Inv), y = Convert.ToDouble(b, Inv);
            if (y == 0) throw Wrap(new SqlError(8134, "Divide by zero error encountered."));
            // Non-integer remainders use Math.IEEERemainder, which rounds the quotient to nearest:
            // 5.5 % 2 gives -0.5 here but 1.5 in SQL Server, whose % truncates.
            return (object)(mod == 1 ? Math.IEEERemainder(x, y) : x / y);
        }, true);
        c.CreateFunction("tround", (object v, object n) =>
        {
            v = N(v); if (v == null) return null; int k = (int)(L(n) ?? 0);
            if (v is long l) { if (k >= 0) return l; var p = (long)Math.Pow(10, -k); return (object)((long)Math.Round((double)l / p, MidpointRounding.AwayFromZero) * p); }
            var d = Convert.ToDecimal(v, Inv);
            if (k >= 0) return (double)Math.Round(d, Math.Min(k, 28), MidpointRounding.AwayFromZero);
            var q = (decimal)Math.Pow(10, -k); return (double)(Math.Round(d / q, MidpointRounding.AwayFromZero) * q);
        }, true);
        c.CreateFunction("tfloor", (object v) => N(v) switch { null => null, long l => l, var o => (object)Math.Floor(Convert.ToDouble(o, Inv)) }, true);
        c.CreateFunction("tceiling", (object v) => N(v) switch { null => null, long l => l, var o => (object)Math.Ceiling(Convert.ToDouble(o, Inv)) }, true);
        c.CreateFunction("tpower", (object v, object p) => N(v) == null || N(p) == null ? null : (object)Math.Pow(Convert.ToDouble(v, Inv), Convert.ToDouble(p, Inv)), true);
        c.CreateFunction("tnewid", () => Guid.NewGuid().ToString().ToUpperInvariant(), false);
        c.CreateFunction("tisnumeric", (object v) => N(v) switch { null => 0L, long or double => 1L, var o => double.TryParse(o.ToString(), NumberStyles.Any, Inv, out _) ? 1L : 0L }, true);
    }

    static DateTime Trunc(DateTime d, long unit) => new(d.Ticks - d.Ticks % unit);

    /// <summary>
    /// Weekday always counts Sunday as 1, as SQL Server does under the default us_english DATEFIRST
    /// of 7; a SET DATEFIRST is not applied here.
    /// </summary>
    static long Part(string part, DateTime d) => part.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => d.Year, "month" or "mm" or "m" => d.Month, "day" or "dd" or "d" => d.Day,
        "quarter" or "qq" or "q" => (d.Month - 1) / 3 + 1, "dayofyear" or "dy" or "y" => d.DayOfYear,
        "weekday" or "dw" or "w" => (int)d.DayOfWeek + 1, "hour" or "hh" => d.Hour, "minute" or "mi" or "n" => d.Minute,
        "second" or "ss" or "s" => d.Second, "millisecond" or "ms" => d.Millisecond,
        "week" or "wk" or "ww" => CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday),
        _ => throw Wrap(new SqlError(155, $"'{part}' is not a recognized datepart option."))
    };

    static object Tcv(object v, string from, string to, long mode, object style)
    {
        v = N(v);
        try
        {
            var ft = T(from); var tt = T(to);
            if (style != null && tt.IsString && v is string s && (ft.IsDateLike || ft.Kind == TK.Unknown) && Conv.TryParseDate(s, out var d))
            {
                // A style missing from this table keeps the original text, whereas SQL Server
                // rejects an unsupported style with an error.
                var fmt = Convert.ToInt32(style, Inv) switch
                {
                    23 => "yyyy-MM-dd", 120 or 20 => "yyyy-MM-dd HH:mm:ss", 121 or 21 => "yyyy-MM-dd HH:mm:ss.fff", 112 => "yyyyMMdd", 102 => "yyyy.MM.dd",
                    111 => "yyyy/MM/dd", 108 or 8 => "HH:mm:ss", 126 => "yyyy-MM-ddTHH:mm:ss.fff", 101 => "MM/dd/yyyy", 103 => "dd/MM/yyyy", _ => null
                };
                if (fmt != null) v = d.ToString(fmt, Inv);
                return Conv.Convert(v, SqlType.NVarMax, tt, false);
            }
            return Conv.Convert(v, ft, tt, mode == 1);
        }
        catch (SqlError e) { if (mode == 2) return null; throw Wrap(e); }
    }

    static object Like(string v, string p, string esc)
    {
        if (v == null || p == null) return null;
        var re = likes.GetOrAdd(p + "\u0001" + esc, _ =>
        {
            var sb = new StringBuilder("^");
            for (int i = 0; i < p.Length; i++)
            {
                char ch = p[i];
                if (esc != null && esc.Length > 0 && ch == esc[0] && i + 1 < p.Length) { sb.Append(Regex.Escape(p[++i].ToString())); continue; }
                if (ch == '%') sb.Append(".*");
                else if (ch == '_') sb.Append('.');
                else if (ch == '[')
                {
                    int j = p.IndexOf(']', i + 2 <= p.Length ? i + 2 : i + 1);
                    if (j < 0) { sb.Append("\\["); continue; }
                    var body = p.Substring(i + 1, j - i - 1); bool neg = body.StartsWith('^'); if (neg) body = body[1..];
                    var cls = new StringBuilder();
                    for (int k = 0; k < body.Length; k++)
                        if (body[k] == '-' && k > 0 && k < body.Length - 1) cls.Append('-'); else cls.Append(Regex.Escape(body[k].ToString()).Replace("]", "\\]").Replace("-", "\\-"));
                    sb.Append('[').Append(neg ? "^" : "").Append(cls).Append(']'); i = j;
                }
                else sb.Append(Regex.Escape(ch.ToString()));
            }
            return new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
        });
        return re.IsMatch(v) ? 1L : 0L;
    }
}
