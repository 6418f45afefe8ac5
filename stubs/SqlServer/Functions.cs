// SQL Server stand-in: T-SQL built-in functions, LIKE and the case-insensitive collation, registered on each SQLite
// connection; also the value conversions (CAST/CONVERT with styles, dates) shared with the result typing.
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

static class Functions
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly Regex Canon = new(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$");
    static readonly Regex IsoRx = new(@"^(\d{4})-?(\d{1,2})-?(\d{1,2})(?:(?:\s+|T)(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:[.:](\d{1,7}))?)?\s*(AM|PM)?)?Z?$", RegexOptions.IgnoreCase);
    static readonly Regex NumRx = new(@"^(\d{1,2})[/.-](\d{1,2})[/.-](\d{2,4})(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:[.:](\d{1,3}))?)?\s*(AM|PM)?)?$", RegexOptions.IgnoreCase);
    static readonly ConcurrentDictionary<string, Regex> LikeCache = new();

    public static object N(object o) => o is DBNull ? null : o;
    // datetime keeps 1/300 s, as on SQL Server (so values read and sent back compare equal)
    public static string Fmt(DateTime d) =>
        new DateTime(d.Ticks - d.Ticks % TimeSpan.TicksPerSecond).AddMilliseconds(Math.Round(Math.Round(d.Ticks % TimeSpan.TicksPerSecond / (TimeSpan.TicksPerSecond / 300.0)) * 10 / 3.0)).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
    static Exception Fail(int n, string m) => new SqlError(n, m);

    public static long ToLong(object v) => v switch
    {
        long l => l,
        double d => (long)Math.Truncate(d),
        bool b => b ? 1 : 0,
        decimal m => (long)Math.Truncate(m),
        string s => s.Trim() == "" ? 0 : long.Parse(s.Trim(), NumberStyles.AllowLeadingSign, Inv),
        _ => throw new FormatException(),
    };

    public static double ToDouble(object v) => v switch
    {
        long l => l,
        double d => d,
        bool b => b ? 1 : 0,
        decimal m => (double)m,
        string s => double.Parse(s.Trim(), NumberStyles.Float, Inv),
        _ => throw new FormatException(),
    };

    public static string ToStr(object v) => v switch
    {
        null => null,
        string s => s,
        double d => d.ToString("G15", Inv),
        byte[] b => "0x" + Convert.ToHexString(b),
        DateTime t => Fmt(t),
        IFormattable f => f.ToString(null, Inv),
        _ => v.ToString(),
    };

    public static DateTime? ToDate(object v, string dateFormat, int? style)
    {
        switch (N(v))
        {
            case null: return null;
            case DateTime d: return d;
            case long or double: return new DateTime(1900, 1, 1).AddDays(ToDouble(v));
            case string s:
                s = s.Trim();
                if (s == "") return new DateTime(1900, 1, 1);
                Match m;
                int a, b, c;
                if ((m = IsoRx.Match(s)).Success) { a = I(m, 1); b = I(m, 2); c = I(m, 3); }
                else if ((m = NumRx.Match(s)).Success)
                {
                    int x = I(m, 1), y = I(m, 2);
                    c = I(m, 3);
                    if (c < 100) c += c < 50 ? 2000 : 1900;
                    string order = style is 1 or 101 or 10 or 110 ? "mdy" : style is 3 or 103 or 4 or 104 or 5 or 105 ? "dmy" : dateFormat;
                    if (order.StartsWith("d")) { b = y; (a, c) = (c, x); } else { b = x; (a, c) = (c, y); }
                }
                else return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces | DateTimeStyles.NoCurrentDateDefault, out var t)
                        ? (t.Year == 1 ? new DateTime(1900, 1, 1) + t.TimeOfDay : t) : null;
                try
                {
                    int h = I(m, 4);
                    if (m.Groups[8].Success) h = h % 12 + (m.Groups[8].Value.ToUpperInvariant() == "PM" ? 12 : 0);
                    var frac = m.Groups[7].Success ? m.Groups[7].Value : "";
                    long ticks = frac == "" ? 0 : (long)(double.Parse("0." + frac, Inv) * TimeSpan.TicksPerSecond);
                    return new DateTime(a, b, c, h, I(m, 5), I(m, 6)).AddTicks(ticks);
                }
                catch (ArgumentException) { return null; }
        }
        return null;
    }

    static int I(Match m, int g) => m.Groups[g].Success ? int.Parse(m.Groups[g].Value, Inv) : 0;

    static DateTime Date(Engine e, object v) => ToDate(v, e.DateFormat, null) ?? throw Fail(241, "Conversion failed when converting date and/or time from character string.");

    static string Style(DateTime d, int style) => style switch
    {
        1 => d.ToString("MM/dd/yy", Inv), 101 => d.ToString("MM/dd/yyyy", Inv),
        2 => d.ToString("yy.MM.dd", Inv), 102 => d.ToString("yyyy.MM.dd", Inv),
        3 => d.ToString("dd/MM/yy", Inv), 103 => d.ToString("dd/MM/yyyy", Inv),
        4 => d.ToString("dd.MM.yy", Inv), 104 => d.ToString("dd.MM.yyyy", Inv),
        5 => d.ToString("dd-MM-yy", Inv), 105 => d.ToString("dd-MM-yyyy", Inv),
        6 => d.ToString("dd MMM yy", Inv), 106 => d.ToString("dd MMM yyyy", Inv),
        7 => d.ToString("MMM dd, yy", Inv), 107 => d.ToString("MMM dd, yyyy", Inv),
        8 or 108 => d.ToString("HH:mm:ss", Inv),
        10 => d.ToString("MM-dd-yy", Inv), 110 => d.ToString("MM-dd-yyyy", Inv),
        11 => d.ToString("yy/MM/dd", Inv), 111 => d.ToString("yyyy/MM/dd", Inv),
        12 => d.ToString("yyMMdd", Inv), 112 => d.ToString("yyyyMMdd", Inv),
        13 or 113 => d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv),
        14 or 114 => d.ToString("HH:mm:ss:fff", Inv),
        20 or 120 => d.ToString("yyyy-MM-dd HH:mm:ss", Inv),
        21 or 121 or 25 => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv),
        23 => d.ToString("yyyy-MM-dd", Inv),
        126 => d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv),
        0 or 100 => d.ToString("MMM ", Inv) + d.Day.ToString().PadLeft(2) + d.ToString(" yyyy ", Inv) + d.ToString("h:mmtt", Inv).PadLeft(7),
        _ => throw Fail(281, $"{style} is not a valid style number when converting from datetime to a character string."),
    };

    public static object ConvertTo(Engine e, string type, object v, int? style)
    {
        v = N(v);
        if (v == null) return null;
        var p = type.Split('_');
        string b = p[0];
        int Arg(int i, int def) => p.Length > i && int.TryParse(p[i], out var x) ? x : def;
        try
        {
            switch (b)
            {
                case "char": case "nchar": case "varchar": case "nvarchar": case "text": case "ntext": case "sysname":
                    string s = v is string sv && Canon.IsMatch(sv) ? Style(DateTime.Parse(sv, Inv), style ?? 0) : ToStr(v);
                    int n = p.Length > 1 && p[1] == "max" ? int.MaxValue : Arg(1, b.Contains("text") ? int.MaxValue : 30);
                    if (s.Length > n) s = s.Substring(0, n);
                    return b is "char" or "nchar" ? s.PadRight(n) : s;
                case "int": case "bigint": case "smallint": case "tinyint":
                    long l = v is string si && si.Trim() == "" ? 0 : ToLong(v);
                    if (b == "int" && (l < int.MinValue || l > int.MaxValue) || b == "smallint" && (l < short.MinValue || l > short.MaxValue) || b == "tinyint" && (l < 0 || l > 255))
                        throw Fail(8115, $"Arithmetic overflow error converting expression to data type {b}.");
                    return l;
                case "bit": return v is string sb ? (sb.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || ToDouble(sb) != 0 ? 1L : 0L) : ToDouble(v) != 0 ? 1L : 0L;
                // decimal and numeric results are doubles rounded to the scale, with no precision
                // check and no overflow error as SQL Server raises, so values with many digits can
                // lose exactness.
                case "decimal": case "numeric": return Math.Round(ToDouble(v), Arg(2, 0), MidpointRounding.AwayFromZero);
                case "money": case "smallmoney": return Math.Round(ToDouble(v), 4, MidpointRounding.AwayFromZero);
                // real is not narrowed to single precision here, unlike SQL Server.
                case "float": case "real": return ToDouble(v);
                case "datetime": case "smalldatetime": case "date": case "datetime2": case "datetimeoffset":
                    var d = ToDate(v, e.DateFormat, style) ?? throw Fail(241, "Conversion failed when converting date and/or time from character string.");
                    if (b == "date") d = d.Date;
                    if (b == "smalldatetime") d = d.AddSeconds(30).AddTicks(-(d.AddSeconds(30).Ticks % TimeSpan.TicksPerMinute));
                    return Fmt(d);
                case "time": return (ToDate(v, e.DateFormat, style) ?? throw Fail(241, "Conversion failed when converting date and/or time from character string.")).ToString("HH:mm:ss.fffffff", Inv);
                case "uniqueidentifier": return v is byte[] g ? new Guid(g).ToString().ToUpperInvariant() : Guid.Parse(ToStr(v)).ToString().ToUpperInvariant();
                case "varbinary": case "binary": case "image": return v as byte[] ?? Encoding.UTF8.GetBytes(ToStr(v));
            }
        }
        catch (SqlError) { throw; }
        catch (Exception) { throw Fail(245, $"Conversion failed when converting the value '{ToStr(v)}' to data type {b}."); }
        throw Fail(50000, $"stand-in: conversion to {type} not supported");
    }

    static object Add(object a, object b, int sign)
    {
        a = N(a); b = N(b);
        if (a == null || b == null) return null;
        if (sign > 0 && a is string sa && b is string sb) return sa + sb;
        if (sign > 0 && a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
        if (a is string da && Canon.IsMatch(da) && b is long or double) return Fmt(DateTime.Parse(da, Inv).AddDays(sign * ToDouble(b)));
        if (sign > 0 && b is string db && Canon.IsMatch(db) && a is long or double) return Fmt(DateTime.Parse(db, Inv).AddDays(ToDouble(a)));
        if (a is string x && b is string y && Canon.IsMatch(x) && Canon.IsMatch(y)) return Fmt(new DateTime(1900, 1, 1) + (DateTime.Parse(x, Inv) - DateTime.Parse(y, Inv)));
        object Num(object v)
        {
            if (v is not string s) return v;
            if (long.TryParse(s.Trim(), NumberStyles.AllowLeadingSign, Inv, out var l)) return l;
            if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var d)) return d;
            throw Fail(245, $"Conversion failed when converting the varchar value '{s}' to data type int.");
        }
        a = Num(a); b = Num(b);
        if (a is long la && b is long lb) return la + sign * lb;
        return ToDouble(a) + sign * ToDouble(b);
    }

    static string Part(object p) => (ToStr(N(p)) ?? "").Trim('\'').ToLowerInvariant() switch
    {
        "yy" or "yyyy" or "year" => "year", "qq" or "q" or "quarter" => "quarter", "mm" or "m" or "month" => "month",
        "dy" or "y" or "dayofyear" => "dayofyear", "dd" or "d" or "day" => "day", "wk" or "ww" or "week" => "week",
        "dw" or "w" or "weekday" => "weekday", "hh" or "hour" => "hour", "mi" or "n" or "minute" => "minute",
        "ss" or "s" or "second" => "second", "ms" or "millisecond" => "millisecond",
        var x => throw Fail(155, $"'{x}' is not a recognized datepart option."),
    };

    static long DateDiff(string part, DateTime a, DateTime b)
    {
        static DateTime Tr(DateTime d, long unit) => new(d.Ticks - d.Ticks % unit);
        return part switch
        {
            "year" => b.Year - a.Year,
            "quarter" => b.Year * 4 + (b.Month - 1) / 3 - (a.Year * 4 + (a.Month - 1) / 3),
            "month" => b.Year * 12 + b.Month - (a.Year * 12 + a.Month),
            "week" => (b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).Days / 7,
            "hour" => (long)(Tr(b, TimeSpan.TicksPerHour) - Tr(a, TimeSpan.TicksPerHour)).TotalHours,
            "minute" => (long)(Tr(b, TimeSpan.TicksPerMinute) - Tr(a, TimeSpan.TicksPerMinute)).TotalMinutes,
            "second" => (long)(Tr(b, TimeSpan.TicksPerSecond) - Tr(a, TimeSpan.TicksPerSecond)).TotalSeconds,
            "millisecond" => (long)(b - a).TotalMilliseconds,
            _ => (b.Date - a.Date).Days,
        };
    }

    static DateTime DateAdd(string part, long n, DateTime d) => part switch
    {
        "year" => d.AddYears((int)n), "quarter" => d.AddMonths((int)n * 3), "month" => d.AddMonths((int)n),
        "week" => d.AddDays(7 * n), "hour" => d.AddHours(n), "minute" => d.AddMinutes(n), "second" => d.AddSeconds(n),
        "millisecond" => d.AddMilliseconds(n), _ => d.AddDays(n),
    };

    static long DatePart(string part, DateTime d) => part switch
    {
        "year" => d.Year, "quarter" => (d.Month - 1) / 3 + 1, "month" => d.Month, "dayofyear" => d.DayOfYear, "day" => d.Day,
        "week" => (d.DayOfYear + (int)new DateTime(d.Year, 1, 1).DayOfWeek - 1) / 7 + 1, "weekday" => (int)d.DayOfWeek + 1,
        "hour" => d.Hour, "minute" => d.Minute, "second" => d.Second, _ => d.Millisecond,
    };

    static object Like(object pat, object val, object esc)
    {
        string p = ToStr(N(pat)), s = ToStr(N(val)), e = ToStr(N(esc));
        if (p == null || s == null) return null;
        var rx = LikeCache.GetOrAdd(p + "\0" + e, _ =>
        {
            var sb = new StringBuilder("^");
            for (int i = 0; i < p.Length; i++)
            {
                char c = p[i];
                int j;
                if (e != null && e.Length > 0 && c == e[0] && i + 1 < p.Length) sb.Append(Regex.Escape(p[++i].ToString()));
                else if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (c == '[' && (j = p.IndexOf(']', i + 2)) > 0)
                {
                    string cls = p.Substring(i + 1, j - i - 1).Replace("\\", "\\\\").Replace("[", "\\[");
                    sb.Append('[').Append(cls).Append(']');
                    i = j;
                }
                else sb.Append(Regex.Escape(c.ToString()));
            }
            return new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
        });
        return rx.IsMatch(s) ? 1L : 0L;
    }

    static string XmlEsc(string s) => s?.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("\r", "&#x0D;");

    static int CompareNoCase(string x, string y) => string.Compare(x.TrimEnd(' '), y.TrimEnd(' '), StringComparison.OrdinalIgnoreCase);

    public static void Register(Engine e)
    {
        var db = e.Db;
        // F: functions returning NULL when an argument is NULL (most of T-SQL's); G: functions that look at NULLs themselves
        void G(string name, Func<object[], object> f, params int[] arities) => Reg(name, f, false, arities);
        void F(string name, Func<object[], object> f, params int[] arities) => Reg(name, f, true, arities);
        void Reg(string name, Func<object[], object> f, bool strict, int[] arities)
        {
            object Safe(object[] a)
            {
                a = a.Select(N).ToArray();
                if (strict && a.Any(x => x == null)) return null;
                try { return f(a); }
                catch (SqlError x) { throw new InvalidOperationException($"#E{x.Number}#{x.Message}#"); }
            }
            foreach (int n in arities)
                switch (n)
                {
                    case 0: db.CreateFunction(name, () => Safe(Array.Empty<object>())); break;
                    case 1: db.CreateFunction(name, (object a) => Safe(new[] { a })); break;
                    case 2: db.CreateFunction(name, (object a, object b) => Safe(new[] { a, b })); break;
                    case 3: db.CreateFunction(name, (object a, object b, object c) => Safe(new[] { a, b, c })); break;
                    case 4: db.CreateFunction(name, (object a, object b, object c, object d) => Safe(new[] { a, b, c, d })); break;
                }
        }
        db.CreateCollation("NOCASE", CompareNoCase);
        db.CreateCollation("TSQLDT", (x, y) =>
        {
            if (x.Length == 23 && y.Length == 23) return string.CompareOrdinal(x, y);
            var a = ToDate(x, e.DateFormat, null);
            var b = ToDate(y, e.DateFormat, null);
            return a.HasValue && b.HasValue ? a.Value.CompareTo(b.Value) : string.CompareOrdinal(x, y);
        });
        F("getdate", a => Fmt(DateTime.Now), 0);
        F("getutcdate", a => Fmt(DateTime.UtcNow), 0);
        F("tsql_add", a => Add(a[0], a[1], 1), 2);
        F("tsql_sub", a => Add(a[0], a[1], -1), 2);
        G("tsql_convert", a => ConvertTo(e, (string)a[0], a[1], a.Length > 2 && a[2] != null ? (int)ToLong(a[2]) : null), 2, 3);
        F("tsql_left", a => ToStr(a[0]) is var s && ToLong(a[1]) is var n && n < s.Length ? s.Substring(0, (int)n) : s, 2);
        F("tsql_right", a => ToStr(a[0]) is var s && ToLong(a[1]) is var n && n < s.Length ? s.Substring(s.Length - (int)n) : s, 2);
        F("substring", a =>
        {
            string s = ToStr(a[0]);
            long st = Math.Clamp(ToLong(a[1]) - 1, 0, s.Length), en = Math.Clamp(ToLong(a[1]) - 1 + ToLong(a[2]), 0, s.Length);
            return en <= st ? "" : s.Substring((int)st, (int)(en - st));
        }, 3);
        F("len", a => (long)ToStr(a[0]).TrimEnd(' ').Length, 1);
        F("datalength", a => a[0] is byte[] b ? b.Length : (long)Encoding.Unicode.GetByteCount(ToStr(a[0])), 1);
        G("charindex", a => a[0] == null || a[1] == null ? null : ToStr(a[0]) == "" ? 0L
            : (long)ToStr(a[1]).IndexOf(ToStr(a[0]), Math.Clamp((int)(a.Length > 2 && a[2] != null ? ToLong(a[2]) - 1 : 0), 0, ToStr(a[1]).Length), StringComparison.OrdinalIgnoreCase) + 1, 2, 3);
        F("replace", a => ToStr(a[1]) == "" ? ToStr(a[0]) : ToStr(a[0]).Replace(ToStr(a[1]), ToStr(a[2]), StringComparison.OrdinalIgnoreCase), 3);
        F("upper", a => ToStr(a[0]).ToUpperInvariant(), 1);
        F("lower", a => ToStr(a[0]).ToLowerInvariant(), 1);
        G("stuff", a =>
        {
            if (a[0] == null || a[1] == null || a[2] == null) return null;
            string s = ToStr(a[0]);
            long st = ToLong(a[1]), n = ToLong(a[2]);
            return st < 1 || st > s.Length || n < 0 ? null : s.Remove((int)st - 1, (int)Math.Min(n, s.Length - st + 1)).Insert((int)st - 1, ToStr(a[3]) ?? "");
        }, 4);
        F("str", a =>
        {
            int len = a.Length > 1 ? (int)ToLong(a[1]) : 10, dec = a.Length > 2 ? (int)ToLong(a[2]) : 0;
            string s = Math.Round(ToDouble(a[0]), dec, MidpointRounding.AwayFromZero).ToString("F" + dec, Inv);
            return s.Length > len ? new string('*', len) : s.PadLeft(len);
        }, 1, 2, 3);
        F("newid", a => Guid.NewGuid().ToString().ToUpperInvariant(), 0);
        F("year", a => (long)Date(e, a[0]).Year, 1);
        F("month", a => (long)Date(e, a[0]).Month, 1);
        F("day", a => (long)Date(e, a[0]).Day, 1);
        F("datediff", a => DateDiff(Part(a[0]), Date(e, a[1]), Date(e, a[2])), 3);
        F("dateadd", a => Fmt(DateAdd(Part(a[0]), ToLong(a[1]), Date(e, a[2]))), 3);
        F("datepart", a => DatePart(Part(a[0]), Date(e, a[1])), 2);
        F("datename", a => Part(a[0]) switch
        {
            "month" => Date(e, a[1]).ToString("MMMM", Inv), "weekday" => Date(e, a[1]).DayOfWeek.ToString(), var p => DatePart(p, Date(e, a[1])).ToString(),
        }, 2);
        G("like", a => Like(a[0], a[1], a.Length > 2 ? a[2] : null), 2, 3);
        F("tsql_xmlesc", a => XmlEsc(ToStr(a[0])), 1);
        F("tsql_xmltag", a => $"<{a[0]}>{XmlEsc(ToStr(a[1]))}</{a[0]}>", 2);
        F("tsql_trancount", a => (long)e.TranCount, 0);
        F("db_name", a => e.Catalog, 0);
        // The id comes from the string hash code, which .NET randomizes per process, so it differs
        // between runs and can collide; SQL Server returns the stored database id.
        F("db_id", a => Engine.Exists(ToStr(a[0])) ? (long)(Math.Abs(ToStr(a[0]).ToLowerInvariant().GetHashCode()) % 30000 + 5) : null, 1);
        F("object_id", a =>
        {
            string n = ToStr(a[0]).Split('.')[^1].Trim('[', ']');
            using var c = db.CreateCommand();
            // The lookup uses only the last part of the name and returns the SQLite rowid, and the
            // second argument is ignored; SQL Server resolves schema and database and filters by
            // the object type given.
            c.CommandText = $"SELECT rowid FROM {(n.StartsWith('#') ? "temp" : "main")}.sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')";
            c.Parameters.AddWithValue("@n", n);
            return N(c.ExecuteScalar());
        }, 1, 2);
    }
}
