// Stand-in for Microsoft SQL Server (see Program.cs): the T-SQL functions, the Latin1_General_CI_AS
// comparison and the value conversions that SQLite lacks, registered on every SQLite connection.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStub;

/// <summary>
/// Registers a CI collation and ms_-prefixed scalar functions on a SQLite connection, handing each
/// one the Session so that date parsing follows its DateFormat. String-to-date conversion goes
/// through DateRx and ParseDate, which accept compact, year-first and day-month forms. Conversion
/// and date-part failures are thrown as SqliteException messages that begin with MSERR and an error
/// number. ToClr maps a stored value back to a CLR value for a parsed SqlType.
/// </summary>
public static class SqlFunctions
{
    public const string Canonical = "yyyy-MM-dd HH:mm:ss.fff";
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly CultureInfo It = new("it-IT");

    /// <summary>Case-insensitive comparison that ignores trailing spaces, like Latin1_General_CI_AS.</summary>
    public static int CompareCI(string a, string b) =>
        string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), Inv, CompareOptions.IgnoreCase);

    public static void Register(SqliteConnection cn, Session s)
    {
        cn.CreateCollation("CI", CompareCI);
        cn.CreateFunction("ms_now", () => DateTime.Now.ToString(Canonical, Inv), isDeterministic: false);
        cn.CreateFunction("ms_dt", (object v) => ToDateText(v, s.DateFormat));
        cn.CreateFunction("ms_dtl", (object v) => ToDateText(v, s.DateFormat, legacy: true));
        cn.CreateFunction("ms_bit", (object v) => v == null ? null : (object)(ToBit(v) ? 1L : 0L));
        cn.CreateFunction("ms_num", (object v) => v is string t ? ToNumber(t) : v);
        cn.CreateFunction("ms_like", (object v, object pat) => v == null || pat == null ? null : (object)(Like(ToText(v), ToText(pat), null) ? 1L : 0L));
        cn.CreateFunction("ms_like", (object v, object pat, string esc) => v == null || pat == null ? null : (object)(Like(ToText(v), ToText(pat), esc) ? 1L : 0L));
        cn.CreateFunction("ms_len", (object v) => v == null ? null : (object)(long)ToText(v).TrimEnd(' ').Length);
        cn.CreateFunction("ms_year", (object v) => v == null ? null : (object)(long)ParseDate(v, s.DateFormat).Year);
        cn.CreateFunction("ms_month", (object v) => v == null ? null : (object)(long)ParseDate(v, s.DateFormat).Month);
        cn.CreateFunction("ms_day", (object v) => v == null ? null : (object)(long)ParseDate(v, s.DateFormat).Day);
        cn.CreateFunction("ms_left", (object v, long n) => v == null ? null : ToText(v).Substring(0, (int)Math.Min(Math.Max(n, 0), ToText(v).Length)));
        cn.CreateFunction("ms_right", (object v, long n) => { if (v == null) return null; var t = ToText(v); int k = (int)Math.Min(Math.Max(n, 0), t.Length); return t.Substring(t.Length - k); });
        cn.CreateFunction("ms_charindex", (object n, object h) => n == null || h == null ? null : (object)(long)(ToText(h).IndexOf(ToText(n), StringComparison.OrdinalIgnoreCase) + 1));
        cn.CreateFunction("ms_objname", (string v) => v == null ? null : v.Split('.').Last().Trim('[', ']', '"'));
        // In this stub the full-text predicate gives 0 for every value, so nothing ever matches,
        // unlike SQL Server, which searches a full-text index.
        cn.CreateFunction("ms_fulltext", (object v) => 0L);
        cn.CreateFunction("ms_format", (object v, string f) => Format(v, f, null, s));
        cn.CreateFunction("ms_format", (object v, string f, string c) => Format(v, f, c, s));
        cn.CreateFunction("ms_convert", (string t, object v) => Convert(t, v, -1, s));
        cn.CreateFunction("ms_convert", (string t, object v, long style) => Convert(t, v, (int)style, s));
        cn.CreateFunction("ms_dateadd", (string part, long n, object d) => d == null ? null : DateAdd(part, n, ParseDate(d, s.DateFormat)).ToString(Canonical, Inv));
        cn.CreateFunction("ms_datediff", (string part, object a, object b) => a == null || b == null ? null : (object)DateDiff(part, ParseDate(a, s.DateFormat), ParseDate(b, s.DateFormat)));
        cn.CreateFunction("ms_datepart", (string part, object d) => d == null ? null : (object)DatePart(part, ParseDate(d, s.DateFormat)));
        cn.CreateFunction("ms_concat", (object[] args) => string.Concat(args.Select(a => a == null ? "" : ToText(a))));
        cn.CreateFunction("ms_newid", () => Guid.NewGuid().ToString().ToUpperInvariant(), isDeterministic: false);
    }

    static readonly System.Collections.Concurrent.ConcurrentDictionary<string, Regex> likeCache = new();

    static bool Like(string v, string pattern, string esc)
    {
        var rx = likeCache.GetOrAdd(pattern + "\0" + esc, _ =>
        {
            var sb = new System.Text.StringBuilder("^");
            for (int i = 0; i < pattern.Length; i++)
            {
                char c = pattern[i];
                if (esc != null && esc.Length == 1 && c == esc[0] && i + 1 < pattern.Length) sb.Append(Regex.Escape(pattern[++i].ToString()));
                else if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (c == '[' && pattern.IndexOf(']', i + 1) > i + 1)
                {
                    int j = pattern.IndexOf(']', i + 1);
                    string set = pattern.Substring(i + 1, j - i - 1);
                    sb.Append('[').Append(set.StartsWith("^") ? "^" + Regex.Escape(set.Substring(1)).Replace("\\-", "-") : Regex.Escape(set).Replace("\\-", "-")).Append(']');
                    i = j;
                }
                else sb.Append(Regex.Escape(c.ToString()));
            }
            return new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
        });
        return rx.IsMatch(v);
    }

    /// <summary>Implicit conversion of a string to a number column ('' is 0, '12.5' is 12.5).</summary>
    static object ToNumber(string t)
    {
        t = t.Trim();
        if (t.Length == 0) return 0L;
        if (long.TryParse(t, NumberStyles.AllowLeadingSign, Inv, out var l)) return l;
        if (double.TryParse(t, NumberStyles.Float, Inv, out var d)) return d;
        throw new SqliteException($"MSERR:8114:Error converting data type varchar to numeric.", 1);
    }

    public static string ToText(object v) => v switch
    {
        null => null,
        string s => s,
        double d => d.ToString("0.################", Inv),
        byte[] b => System.Text.Encoding.Unicode.GetString(b),
        _ => System.Convert.ToString(v, Inv)
    };

    static bool ToBit(object v) => v switch
    {
        string s when s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) => true,
        string s when s.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) => false,
        string s => double.Parse(s, Inv) != 0,
        _ => System.Convert.ToDouble(v, Inv) != 0
    };

    static readonly Regex DateRx = new(
        @"^\s*(?:(?<y>\d{4})(?<m>\d{2})(?<d>\d{2})|(?<y>\d{4})[-/.](?<m>\d{1,2})[-/.](?<d>\d{1,2})|(?<a>\d{1,2})[-/.](?<b>\d{1,2})[-/.](?<c>\d{2,4}))" +
        @"(?:[ T]+(?<H>\d{1,2}):(?<M>\d{1,2})(?::(?<S>\d{1,2})(?:[.,](?<F>\d{1,7}))?)?\s*(?<ampm>[AaPp][Mm])?)?\s*$");

    /// <summary>Reads a date the way SQL Server converts a string to datetime, with the session DATEFORMAT.</summary>
    public static DateTime ParseDate(object v, string dateFormat, bool legacy = false)
    {
        if (v is DateTime dt) return dt;
        if (v is long l) return new DateTime(1900, 1, 1).AddDays(l);
        if (v is double dd) return new DateTime(1900, 1, 1).AddDays(dd);
        string s = ToText(v);
        if (s.Trim().Length == 0) return new DateTime(1900, 1, 1);
        var m = DateRx.Match(s);
        if (m.Success)
        {
            int y, mo, d;
            if (m.Groups["y"].Success) { y = int.Parse(m.Groups["y"].Value); mo = int.Parse(m.Groups["m"].Value); d = int.Parse(m.Groups["d"].Value); }
            else
            {
                int a = int.Parse(m.Groups["a"].Value), b = int.Parse(m.Groups["b"].Value), c = int.Parse(m.Groups["c"].Value);
                if (m.Groups["c"].Value.Length == 2) c += c < 50 ? 2000 : 1900;
                if (dateFormat == "mdy") { mo = a; d = b; } else { d = a; mo = b; }
                y = c;
            }
            if (legacy && m.Groups["y"].Success && !char.IsDigit(s.TrimStart()[4]) && !s.Contains('T') && dateFormat == "dmy") (mo, d) = (d, mo);
            int H = m.Groups["H"].Success ? int.Parse(m.Groups["H"].Value) : 0;
            int M = m.Groups["M"].Success ? int.Parse(m.Groups["M"].Value) : 0;
            int S = m.Groups["S"].Success ? int.Parse(m.Groups["S"].Value) : 0;
            long ticks = m.Groups["F"].Success ? long.Parse(m.Groups["F"].Value.PadRight(7, '0')) : 0;
            if (m.Groups["ampm"].Success) { bool pm = char.ToUpperInvariant(m.Groups["ampm"].Value[0]) == 'P'; if (pm && H < 12) H += 12; if (!pm && H == 12) H = 0; }
            if (mo >= 1 && mo <= 12 && d >= 1 && d <= DateTime.DaysInMonth(y, mo) && H < 24 && M < 60 && S < 60)
                return new DateTime(y, mo, d, H, M, S).AddTicks(ticks);
            throw new SqliteException("MSERR:242:The conversion of a varchar data type to a datetime data type resulted in an out-of-range value.", 1);
        }
        if (DateTime.TryParse(s, Inv, DateTimeStyles.None, out var any)) return any;
        throw new SqliteException("MSERR:241:Conversion failed when converting date and/or time from character string.", 1);
    }

    public static object ToDateText(object v, string dateFormat, bool legacy = false) =>
        v == null ? null : ParseDate(v, dateFormat, legacy).ToString(Canonical, Inv);

    static object Format(object v, string f, string culture, Session s)
    {
        if (v == null || f == null) return null;
        // Without a culture argument this stub formats with it-IT, unlike SQL Server, whose FORMAT
        // uses the language of the current session.
        var ci = culture != null ? new CultureInfo(culture) : It;
        if (v is string str && DateRx.IsMatch(str)) return ParseDate(str, s.DateFormat).ToString(f, ci);
        if (v is string str2 && !decimal.TryParse(str2, NumberStyles.Float, Inv, out _)) return null;
        return System.Convert.ToDecimal(v, Inv).ToString(f, ci);
    }

    /// <summary>CONVERT(type, value[, style]) and CAST(value AS type).</summary>
    static object Convert(string type, object v, int style, Session s)
    {
        if (v == null) return null;
        var t = SqlType.Parse(type) ?? throw new SqliteException($"MSERR:243:Type {type} is not a defined system type.", 1);
        switch (t.Name)
        {
            case "int": case "bigint": case "smallint": case "tinyint":
                if (v is long) return v;
                if (v is double d) return (long)Math.Truncate(d);
                if (v is string str && long.TryParse(str.Trim(), NumberStyles.AllowLeadingSign, Inv, out var l)) return l;
                throw new SqliteException($"MSERR:245:Conversion failed when converting the varchar value '{ToText(v)}' to data type {type}.", 1);
            case "bit": return ToBit(v) ? 1L : 0L;
            case "decimal": case "money": case "float":
                if (v is long || v is double) return System.Convert.ToDouble(v, Inv);
                if (double.TryParse(ToText(v).Trim(), NumberStyles.Float, Inv, out var dv)) return t.Name == "decimal" ? Math.Round(dv, t.Scale) : dv;
                throw new SqliteException($"MSERR:8114:Error converting data type varchar to {type}.", 1);
            case "datetime": case "datetime2": case "date":
                {
                    string df = style is 103 or 104 or 105 or 3 or 4 or 5 ? "dmy" : style is 101 or 110 or 1 ? "mdy" : s.DateFormat;
                    var dt = ParseDate(v, df);
                    return (t.Name == "date" ? dt.Date : dt).ToString(Canonical, Inv);
                }
            case "varbinary": return v is byte[] ? v : System.Text.Encoding.Unicode.GetBytes(ToText(v));
            default:
                {
                    string text;
                    if (v is string vs && style >= 0 && DateRx.IsMatch(vs))
                    {
                        var dt = ParseDate(vs, s.DateFormat);
                        text = style switch
                        {
                            112 => dt.ToString("yyyyMMdd", Inv), 12 => dt.ToString("yyMMdd", Inv),
                            103 => dt.ToString("dd/MM/yyyy", Inv), 3 => dt.ToString("dd/MM/yy", Inv),
                            104 => dt.ToString("dd.MM.yyyy", Inv), 105 => dt.ToString("dd-MM-yyyy", Inv),
                            101 => dt.ToString("MM/dd/yyyy", Inv), 108 or 8 or 24 => dt.ToString("HH:mm:ss", Inv),
                            23 => dt.ToString("yyyy-MM-dd", Inv), 120 or 20 => dt.ToString("yyyy-MM-dd HH:mm:ss", Inv),
                            121 or 21 => dt.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv), 126 => dt.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv),
                            _ => dt.ToString("MMM dd yyyy h:mmtt", Inv)
                        };
                    }
                    else text = ToText(v);
                    if (t.Length > 0 && text.Length > t.Length) text = text.Substring(0, t.Length);
                    return text;
                }
        }
    }

    /// <summary>
    /// In this stub the quarter part (quarter, qq, q) is not accepted and raises error 155, unlike
    /// SQL Server, where DATEADD supports it.
    /// </summary>
    static DateTime DateAdd(string part, long n, DateTime d) => part.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => d.AddYears((int)n),
        "month" or "mm" or "m" => d.AddMonths((int)n),
        "day" or "dd" or "d" or "dayofyear" or "dy" or "y" or "weekday" or "dw" => d.AddDays(n),
        "week" or "wk" or "ww" => d.AddDays(7 * n),
        "hour" or "hh" => d.AddHours(n),
        "minute" or "mi" or "n" => d.AddMinutes(n),
        "second" or "ss" or "s" => d.AddSeconds(n),
        "millisecond" or "ms" => d.AddMilliseconds(n),
        _ => throw new SqliteException($"MSERR:155:'{part}' is not a recognized dateadd option.", 1)
    };

    /// <summary>
    /// In this stub quarter, millisecond, dayofyear and weekday raise error 155, unlike SQL Server,
    /// where DATEDIFF accepts them.
    /// </summary>
    static long DateDiff(string part, DateTime a, DateTime b) => part.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => b.Year - a.Year,
        "month" or "mm" or "m" => (b.Year - a.Year) * 12 + b.Month - a.Month,
        "day" or "dd" or "d" => (long)(b.Date - a.Date).TotalDays,
        "week" or "wk" or "ww" => (long)Math.Floor((b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).TotalDays / 7),
        "hour" or "hh" => (long)(new DateTime(b.Year, b.Month, b.Day, b.Hour, 0, 0) - new DateTime(a.Year, a.Month, a.Day, a.Hour, 0, 0)).TotalHours,
        "minute" or "mi" or "n" => (long)(b.AddSeconds(-b.Second).AddMilliseconds(-b.Millisecond) - a.AddSeconds(-a.Second).AddMilliseconds(-a.Millisecond)).TotalMinutes,
        "second" or "ss" or "s" => (long)(b.AddMilliseconds(-b.Millisecond) - a.AddMilliseconds(-a.Millisecond)).TotalSeconds,
        _ => throw new SqliteException($"MSERR:155:'{part}' is not a recognized datediff option.", 1)
    };

    /// <summary>
    /// In this stub quarter, week and millisecond raise error 155, unlike SQL Server, where
    /// DATEPART returns a value for each of them.
    /// </summary>
    static long DatePart(string part, DateTime d) => part.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => d.Year,
        "month" or "mm" or "m" => d.Month,
        "day" or "dd" or "d" => d.Day,
        "hour" or "hh" => d.Hour,
        "minute" or "mi" or "n" => d.Minute,
        "second" or "ss" or "s" => d.Second,
        "weekday" or "dw" => (int)d.DayOfWeek + 1,
        "dayofyear" or "dy" or "y" => d.DayOfYear,
        _ => throw new SqliteException($"MSERR:155:'{part}' is not a recognized datepart option.", 1)
    };

    /// <summary>Converts a stored SQLite value to the CLR value that the TDS writer sends for the type.</summary>
    public static object ToClr(object v, SqlType t, string dateFormat)
    {
        if (v == null || v is DBNull) return null;
        switch (t.Name)
        {
            case "int": case "bigint": case "smallint": case "tinyint":
                return v switch
                {
                    long l => l, double d => (long)d, byte[] => 0L, string e when e.Trim().Length == 0 => 0L,
                    _ => long.TryParse(ToText(v).Trim(), NumberStyles.AllowLeadingSign, Inv, out var p) ? p
                        : throw new StubException(245, $"Conversion failed when converting the nvarchar value '{v}' to data type {t.Name}.")
                };
            case "bit": return ToBit(v);
            case "float": return System.Convert.ToDouble(v is string s1 ? double.Parse(s1, Inv) : v, Inv);
            case "decimal": case "money":
                return v is string s2 ? decimal.Parse(s2, NumberStyles.Float, Inv) : v is double dd ? (decimal)dd : System.Convert.ToDecimal(v, Inv);
            case "datetime": case "datetime2": case "date":
                return ParseDate(v, dateFormat);
            case "varbinary": return v is byte[] ? v : System.Text.Encoding.Unicode.GetBytes(ToText(v));
            default: return ToText(v);
        }
    }
}
