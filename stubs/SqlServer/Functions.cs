// Stands in for SQL Server's built-in functions, conversions and column types, over SQLite's values.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

static class Types
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public static string FormatDate(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
    public static bool IsStoredDate(object v) => v is string s && Regex.IsMatch(s, @"^\d{4}-\d\d-\d\d( \d\d:\d\d:\d\d\.\d{3})?$");

    static readonly string[] Formats = {
        "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff",
        "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.fff", "yyyyMMdd HH:mm", "yyyyMMdd", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss" };

    // Text to date as SQL Server reads it: ISO forms, yyyymmdd, and for styles 103/101 day-first/month-first.
    public static DateTime? ParseDate(object v, int style = 0)
    {
        switch (v)
        {
            case null: return null;
            case long l: return new DateTime(1900, 1, 1).AddDays(l);
            case double x: return new DateTime(1900, 1, 1).AddDays(x);
            case DateTime d: return d;
        }
        string s = Convert.ToString(v, Inv).Trim();
        if (s == "") return new DateTime(1900, 1, 1);
        if (DateTime.TryParseExact(s, Formats, Inv, DateTimeStyles.None, out var r)) return r;
        string[] dmy = { "dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss" }, mdy = { "MM/dd/yyyy", "M/d/yyyy", "MM/dd/yyyy HH:mm:ss", "M/d/yyyy H:mm:ss" };
        if (DateTime.TryParseExact(s, style == 103 ? dmy : mdy, Inv, DateTimeStyles.None, out r)) return r;
        if (DateTime.TryParseExact(s, style == 103 ? mdy : dmy, Inv, DateTimeStyles.None, out r)) return r;
        if (DateTime.TryParse(s, Inv, DateTimeStyles.None, out r)) return r;
        return null;
    }

    public static DateTime Date(object v) => ParseDate(v) ?? throw new Exception("Conversion failed when converting date and/or time from character string.");

    public static Kind? KindOf(string decl)
    {
        if (string.IsNullOrEmpty(decl)) return null;
        string b = Regex.Match(decl.ToLowerInvariant(), @"^\w+").Value;
        return b switch
        {
            "tinyint" or "smallint" or "int" or "integer" or "bigint" => Kind.Int,
            "bit" => Kind.Bit,
            "decimal" or "numeric" or "money" or "smallmoney" => Kind.Decimal,
            "float" or "real" or "double" => Kind.Float,
            "date" or "datetime" or "smalldatetime" or "datetime2" => Kind.Date,
            "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "sysname" or "uniqueidentifier" or "xml" => Kind.Text,
            "binary" or "varbinary" or "image" or "timestamp" or "rowversion" => Kind.Binary,
            _ => null,
        };
    }

    // The TDS column for a result column: from its declared T-SQL type, else from the values SQLite returned.
    public static Column Describe(string name, string decl, List<object[]> rows, int i)
    {
        var c = new Column { Name = name, Size = 4 };
        var values = rows.Select(r => r[i]).Where(v => v != null).ToList();
        Kind? kind = KindOf(decl);
        string lower = decl?.ToLowerInvariant() ?? "";
        var args = Regex.Matches(lower, @"\d+").Select(m => int.Parse(m.Value)).ToList();
        if (kind == null)
            kind = values.Count == 0 ? Kind.Int : values.All(v => v is long) ? Kind.Int : values.All(v => v is long or double) ? Kind.Float
                : values.All(v => v is byte[]) ? Kind.Binary : Kind.Text;
        if (kind == Kind.Text && decl == null && values.All(v => v is string t && t.Length == 23 && IsStoredDate(t))) kind = Kind.Date;
        if (kind == Kind.Date && values.Any(v => ParseDate(v) == null)) kind = Kind.Text;
        if (kind == Kind.Int && values.Any(v => v is not long && !long.TryParse(Convert.ToString(v, Inv), out _))) kind = Kind.Text;
        c.Kind = kind.Value;
        switch (c.Kind)
        {
            case Kind.Int:
                c.Size = lower.StartsWith("tinyint") ? 1 : lower.StartsWith("smallint") ? 2 : lower.StartsWith("bigint") ? 8 : 4;
                if (c.Size == 4 && values.Any(v => Convert.ToInt64(v, Inv) is > int.MaxValue or < int.MinValue)) c.Size = 8;
                break;
            case Kind.Decimal:
                c.Precision = (byte)(args.Count > 0 ? args[0] : lower.StartsWith("money") ? 19 : 18);
                c.Scale = (byte)(args.Count > 1 ? args[1] : lower.Contains("money") ? 4 : 0);
                break;
            case Kind.Text:
                c.Size = args.Count > 0 ? Math.Min(args[0], 4000) : 4000;
                c.Max = lower.Contains("max") || lower.Contains("text") || values.Any(v => Convert.ToString(v, Inv).Length > 4000);
                if (!c.Max && values.Any(v => Convert.ToString(v, Inv).Length > c.Size)) c.Size = 4000;
                break;
            case Kind.Binary:
                c.Max = true;
                break;
        }
        foreach (var r in rows)
            if (r[i] != null) r[i] = c.Kind switch
            {
                Kind.Int => r[i] is long ? r[i] : long.Parse(Convert.ToString(r[i], Inv), Inv),
                Kind.Bit => r[i] is string s ? (s.Equals("true", StringComparison.OrdinalIgnoreCase) || s == "1" ? 1L : 0L) : Convert.ToInt64(r[i], Inv),
                Kind.Decimal => Convert.ToDecimal(r[i], Inv),
                Kind.Float => Convert.ToDouble(r[i], Inv),
                Kind.Date => ParseDate(r[i]).Value,
                Kind.Text => r[i] is byte[] b ? Convert.ToBase64String(b) : r[i] is double d ? d.ToString("R", Inv) : Convert.ToString(r[i], Inv),
                _ => r[i] is string s2 ? System.Text.Encoding.Latin1.GetBytes(s2) : r[i] is byte[] ? r[i] : BitConverter.GetBytes(Convert.ToInt64(r[i], Inv)),
            };
        return c;
    }

    static object Number(object v, string type)
    {
        if (v is string s)
        {
            s = s.Trim();
            if (long.TryParse(s, NumberStyles.Integer, Inv, out var l)) return l;
            if (double.TryParse(s, NumberStyles.Float, Inv, out var d)) return d;
            throw new Exception($"Conversion failed when converting the varchar value '{s}' to data type {type}.");
        }
        return v;
    }

    // CONVERT(type, value[, style]) and CAST(value AS type).
    public static object Convert_(string type, object v, int style)
    {
        if (v == null) return null;
        var kind = KindOf(type);
        var n = Regex.Matches(type, @"\d+").Select(m => int.Parse(m.Value)).ToList();
        switch (kind)
        {
            case Kind.Date:
                var d = ParseDate(v, style) ?? throw new Exception("Conversion failed when converting date and/or time from character string.");
                return type.StartsWith("date") && !type.StartsWith("datetime") ? d.ToString("yyyy-MM-dd", Inv) : FormatDate(d);
            case Kind.Text:
                string s;
                if (IsStoredDate(v))
                {
                    var dt = ParseDate(v).Value;
                    s = style switch
                    {
                        101 => dt.ToString("MM/dd/yyyy", Inv),
                        103 => dt.ToString("dd/MM/yyyy", Inv),
                        111 => dt.ToString("yyyy/MM/dd", Inv),
                        112 => dt.ToString("yyyyMMdd", Inv),
                        23 => dt.ToString("yyyy-MM-dd", Inv),
                        20 or 120 => dt.ToString("yyyy-MM-dd HH:mm:ss", Inv),
                        21 or 121 => FormatDate(dt),
                        _ => ((string)v).Length == 10 ? (string)v
                            : $"{dt.ToString("MMM", Inv)} {dt.Day,2} {dt.Year} {(dt.Hour % 12 == 0 ? 12 : dt.Hour % 12),2}:{dt:mm}{(dt.Hour < 12 ? "AM" : "PM")}",
                    };
                }
                else s = v is byte[] b ? System.Text.Encoding.Latin1.GetString(b) : v is double x ? x.ToString("0.############", Inv) : Convert.ToString(v, Inv);
                int len = n.Count > 0 ? n[0] : type.Contains("max") ? int.MaxValue : 30;
                return s.Length > len ? s.Substring(0, len) : s;
            case Kind.Int:
                var num = Number(v, type);
                return num is double dd ? (long)Math.Truncate(dd) : num;
            case Kind.Bit:
                if (v is string bs && (bs.Equals("true", StringComparison.OrdinalIgnoreCase) || bs.Equals("false", StringComparison.OrdinalIgnoreCase)))
                    return bs.Equals("true", StringComparison.OrdinalIgnoreCase) ? 1L : 0L;
                return Convert.ToDouble(Number(v, type), Inv) != 0 ? 1L : 0L;
            case Kind.Decimal:
                var dec = Convert.ToDouble(Number(v, type), Inv);
                return Math.Round(dec, n.Count > 1 ? n[1] : type.Contains("money") ? 4 : 0, MidpointRounding.AwayFromZero);
            case Kind.Float:
                return Convert.ToDouble(Number(v, type), Inv);
            default:
                return v;
        }
    }
}

static class Functions
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public static void Register(SqliteConnection c, Server server)
    {
        c.CreateCollation("NOCASE", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        c.CreateFunction("like", (string pattern, object v) => Like(pattern, v, null));
        c.CreateFunction("like", (string pattern, object v, string escape) => Like(pattern, v, escape));
        c.CreateFunction("getdate", () => Types.FormatDate(DateTime.Now), false);
        c.CreateFunction("tadd", (object a, object b) => Add(a, b));
        c.CreateFunction("convert", (object[] a) => Types.Convert_(Convert.ToString(a[0], Inv), a[1], a.Length > 2 && a[2] != null ? Convert.ToInt32(a[2], Inv) : 0));
        c.CreateFunction("year", (object d) => d == null ? (object)null : (long)Types.Date(d).Year);
        c.CreateFunction("month", (object d) => d == null ? (object)null : (long)Types.Date(d).Month);
        c.CreateFunction("day", (object d) => d == null ? (object)null : (long)Types.Date(d).Day);
        c.CreateFunction("len", (object s) => s == null ? (object)null : (long)Convert.ToString(s, Inv).TrimEnd(' ').Length);
        c.CreateFunction("datediff", (string part, object a, object b) => a == null || b == null ? (object)null : DateDiff(part, Types.Date(a), Types.Date(b)));
        c.CreateFunction("datename", (string part, object d) => d == null ? null : DateName(part, Types.Date(d)));
        c.CreateFunction("concat", (object[] a) => string.Concat(a.Select(v => v is double x ? x.ToString("0.############", Inv) : Convert.ToString(v, Inv))));
        c.CreateFunction("db_id", (string name) =>
        {
            int i = server.AllDatabases().FindIndex(n => n.Equals(name, StringComparison.OrdinalIgnoreCase));
            return i < 0 ? (object)null : (long)(i + 1);
        });
        c.CreateFunction("tnorm", (string type, object v) => Types.Convert_(type, v, 0));
    }

    static readonly Dictionary<string, Regex> Patterns = new();

    // LIKE as under SQL Server's default collation: any case, % _ and [...] classes.
    static object Like(string pattern, object v, string escape)
    {
        if (pattern == null || v == null) return null;
        Regex re;
        lock (Patterns)
            if (!Patterns.TryGetValue(pattern + "\0" + escape, out re))
            {
                var sb = new System.Text.StringBuilder("^");
                for (int i = 0; i < pattern.Length; i++)
                {
                    char ch = pattern[i];
                    if (escape != null && ch == escape[0] && i + 1 < pattern.Length) sb.Append(Regex.Escape(pattern[++i].ToString()));
                    else if (ch == '%') sb.Append(".*");
                    else if (ch == '_') sb.Append('.');
                    else if (ch == '[' && pattern.IndexOf(']', i + 1) is int end and > 0)
                    {
                        string set = pattern.Substring(i + 1, end - i - 1);
                        sb.Append('[').Append(set.StartsWith('^') ? "^" + Regex.Escape(set[1..]).Replace("\\-", "-") : Regex.Escape(set).Replace("\\-", "-")).Append(']');
                        i = end;
                    }
                    else sb.Append(Regex.Escape(ch.ToString()));
                }
                Patterns[pattern + "\0" + escape] = re = new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
            }
        return re.IsMatch(Convert.ToString(v, Inv)) ? 1L : 0L;
    }

    static object Add(object a, object b)
    {
        if (a == null || b == null) return null;
        if (a is string sa && b is string sb)
            return Types.IsStoredDate(sa) && !Types.IsStoredDate(sb) && double.TryParse(sb, NumberStyles.Float, Inv, out var days)
                ? Types.FormatDate(Types.Date(sa).AddDays(days)) : sa + sb;
        if (a is byte[] || b is byte[]) return null;
        if (Types.IsStoredDate(a) || Types.IsStoredDate(b))
            return Types.FormatDate(Types.Date(Types.IsStoredDate(a) ? a : b).AddDays(Convert.ToDouble(Types.IsStoredDate(a) ? b : a, Inv)));
        object x = Numeric(a, b), y = Numeric(b, a);
        return x is long l1 && y is long l2 ? l1 + l2 : Convert.ToDouble(x, Inv) + Convert.ToDouble(y, Inv);
    }

    static object Numeric(object v, object other)
    {
        if (v is not string s) return v;
        if (long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out var l)) return l;
        if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var d)) return d;
        throw new Exception($"Conversion failed when converting the varchar value '{s}' to data type {(other is long ? "int" : "float")}.");
    }

    static long DateDiff(string part, DateTime a, DateTime b) => part switch
    {
        "year" or "yy" or "yyyy" => b.Year - a.Year,
        "month" or "mm" or "m" => (b.Year - a.Year) * 12 + b.Month - a.Month,
        "week" or "wk" or "ww" => ((b.Date - a.Date).Days + (int)a.DayOfWeek - (int)b.DayOfWeek) / 7,
        "hour" or "hh" => (long)(Trunc(b, TimeSpan.TicksPerHour) - Trunc(a, TimeSpan.TicksPerHour)).TotalHours,
        "minute" or "mi" or "n" => (long)(Trunc(b, TimeSpan.TicksPerMinute) - Trunc(a, TimeSpan.TicksPerMinute)).TotalMinutes,
        "second" or "ss" or "s" => (long)(Trunc(b, TimeSpan.TicksPerSecond) - Trunc(a, TimeSpan.TicksPerSecond)).TotalSeconds,
        _ => (b.Date - a.Date).Days,
    };

    static DateTime Trunc(DateTime d, long unit) => new(d.Ticks - d.Ticks % unit);

    static string DateName(string part, DateTime d) => part switch
    {
        "month" or "mm" or "m" => d.ToString("MMMM", Inv),
        "weekday" or "dw" or "w" => d.DayOfWeek.ToString(),
        "year" or "yy" or "yyyy" => d.Year.ToString(Inv),
        "hour" or "hh" => d.Hour.ToString(Inv),
        "minute" or "mi" or "n" => d.Minute.ToString(Inv),
        _ => d.Day.ToString(Inv),
    };
}
