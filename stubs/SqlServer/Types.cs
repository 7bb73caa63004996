// Part of the SQL Server stand-in (stubs/SqlServer): T-SQL column types, the conversion of stored
// SQLite values to the values a SQL Server column of that type holds, and the date handling that
// GETDATE, CONVERT, DATEADD and DATEDIFF need. Dates are stored as text 'yyyy-MM-dd HH:mm:ss.fff'.
using System;
using System.Globalization;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Describes T-SQL types and converts stored SQLite values to and from them. TType.Parse turns
    /// a declared name into a family, length, precision and scale, and Decl writes it back for the
    /// schema. Clr turns a stored long, double, string or byte[] into the value a column of that
    /// type holds, and Infer picks a type for an expression column from its values. Dates holds the
    /// stored text form, CONVERT parsing and formatting, and date-part arithmetic. Conv performs
    /// CONVERT and CAST, and TsqlError carries an error number back to the client, keeping the last
    /// one raised on each thread.
    /// </summary>
    enum Fam { Int, Bit, Float, Dec, Money, Date, Guid, Text, Bin, Stamp }

    /// <summary>A T-SQL type as declared: base name, length (-1 = max), precision and scale.</summary>
    sealed class TType
    {
        public string Name;
        public int Len;
        public int Prec;
        public int Scale;
        public Fam F;

        public static readonly TType Int = Parse("int");
        public static readonly TType BigInt = Parse("bigint");
        public static readonly TType SmallInt = Parse("smallint");
        public static readonly TType Float = Parse("float");
        public static readonly TType DateTime = Parse("datetime");
        public static readonly TType Ident = Parse("numeric(38,0)");
        public static readonly TType SysName = Parse("nvarchar(128)");

        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        /// <summary>Reads a declared type such as "nvarchar(50)", "NVARCHAR(-1)", "[decimal](18, 2)" or "nvarchar(max)".</summary>
        public static TType Parse(string decl)
        {
            if (string.IsNullOrWhiteSpace(decl)) return null;
            string s = decl.Replace("[", "").Replace("]", "").Replace("\"", "").Trim().ToLowerInvariant();
            string args = null;
            int p = s.IndexOf('(');
            if (p >= 0)
            {
                int q = s.LastIndexOf(')');
                args = q > p ? s.Substring(p + 1, q - p - 1) : s.Substring(p + 1);
                s = s.Substring(0, p).Trim();
            }
            s = string.Join(" ", s.Split(new[] { ' ', '\t', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries));
            var t = new TType { Name = s };
            int a1 = 0, a2 = 0;
            bool has1 = false;
            if (args != null)
            {
                var parts = args.Split(',');
                string x = parts[0].Trim();
                if (x == "max") { a1 = -1; has1 = true; }
                else has1 = int.TryParse(x, NumberStyles.Integer, Inv, out a1);
                if (parts.Length > 1) int.TryParse(parts[1].Trim(), NumberStyles.Integer, Inv, out a2);
            }
            // This stub also accepts boolean, double, clob, blob, varchar2 and nvarchar2, which
            // SQL Server rejects as undefined type names.
            switch (s)
            {
                case "integer": t.Name = "int"; goto case "int";
                case "tinyint": t.F = Fam.Int; t.Len = 1; break;
                case "smallint": t.F = Fam.Int; t.Len = 2; break;
                case "int": t.F = Fam.Int; t.Len = 4; break;
                case "bigint": t.F = Fam.Int; t.Len = 8; break;
                case "bit": case "boolean": t.Name = "bit"; t.F = Fam.Bit; break;
                case "double precision": case "double": t.Name = "float"; goto case "float";
                case "float":
                    t.F = Fam.Float; t.Len = has1 && a1 > 0 && a1 <= 24 ? 4 : 8;
                    if (t.Len == 4) t.Name = "real";
                    break;
                case "real": t.F = Fam.Float; t.Len = 4; break;
                case "decimal": case "numeric": case "dec":
                    if (s == "dec") t.Name = "decimal";
                    t.F = Fam.Dec; t.Prec = has1 && a1 > 0 ? Math.Min(a1, 38) : 18; t.Scale = Math.Max(0, Math.Min(a2, t.Prec));
                    break;
                case "money": t.F = Fam.Money; t.Len = 8; t.Prec = 19; t.Scale = 4; break;
                case "smallmoney": t.F = Fam.Money; t.Len = 4; t.Prec = 10; t.Scale = 4; break;
                case "datetime": case "smalldatetime": case "date": case "datetime2": case "time": case "datetimeoffset":
                    t.F = Fam.Date; break;
                case "uniqueidentifier": t.F = Fam.Guid; break;
                case "sysname": t.Name = "nvarchar"; t.F = Fam.Text; t.Len = 128; break;
                case "char": case "varchar": case "nchar": case "nvarchar": case "character": case "character varying":
                case "national character varying": case "national char varying": case "nvarchar2": case "varchar2":
                    if (s.StartsWith("character")) t.Name = s == "character" ? "char" : "varchar";
                    if (s.StartsWith("national")) t.Name = "nvarchar";
                    // A varchar or nvarchar given without a length gets 30 here in every place it
                    // appears. SQL Server uses 30 only in CAST and CONVERT and gives a declared
                    // column a length of 1.
                    t.F = Fam.Text; t.Len = has1 ? a1 : (args == null && (t.Name == "char" || t.Name == "nchar") ? 1 : (args == null ? 30 : 1));
                    if (t.Len == 0) t.Len = 1;
                    break;
                case "text": case "ntext": case "xml": case "clob":
                    t.F = Fam.Text; t.Len = -1; break;
                case "binary": case "varbinary":
                    t.F = Fam.Bin; t.Len = has1 ? a1 : (args == null ? (s == "binary" ? 1 : 30) : 1); break;
                case "image": case "blob": t.F = Fam.Bin; t.Len = -1; break;
                case "timestamp": case "rowversion": t.Name = "timestamp"; t.F = Fam.Stamp; t.Len = 8; break;
                // Any unknown name becomes max-length text here, so Parse returns null only for
                // blank input. SQL Server rejects a type name it does not know.
                default:
                    // Anything else (sql_variant, user types): kept as text.
                    t.F = Fam.Text; t.Len = -1; break;
            }
            return t;
        }

        /// <summary>The declared type as written into the SQLite schema (max is written as -1, which SQLite accepts).</summary>
        public string Decl
        {
            get
            {
                switch (F)
                {
                    case Fam.Dec: return Name + "(" + Prec + "," + Scale + ")";
                    case Fam.Text:
                    case Fam.Bin:
                        if (Name == "text" || Name == "ntext" || Name == "xml" || Name == "image") return Name;
                        return Name + "(" + Len + ")";
                    default: return Name;
                }
            }
        }

        public bool IsChar => F == Fam.Text && (Name == "char" || Name == "nchar");
        public bool IsMax => Len < 0 || (F == Fam.Text && Len > 4000) || (F == Fam.Bin && Len > 8000);

        /// <summary>The stored SQLite value as the value a column of this type holds (long, bool, double,
        /// decimal, DateTime, Guid, string or byte[]), or null.</summary>
        public object Clr(object v)
        {
            if (v == null || v is DBNull) return null;
            try
            {
                switch (F)
                {
                    case Fam.Int:
                        if (v is long l) return l;
                        if (v is double d) return (long)Math.Truncate(d);
                        if (v is string s)
                        {
                            s = s.Trim();
                            if (long.TryParse(s, NumberStyles.Integer, Inv, out l)) return l;
                            if (decimal.TryParse(s, NumberStyles.Float, Inv, out var m)) return (long)decimal.Truncate(m);
                        }
                        return null;
                    case Fam.Bit:
                        if (v is long lb) return lb != 0;
                        if (v is double db) return db != 0;
                        if (v is string sb)
                        {
                            sb = sb.Trim();
                            if (sb.Equals("true", StringComparison.OrdinalIgnoreCase)) return true;
                            if (sb.Equals("false", StringComparison.OrdinalIgnoreCase)) return false;
                            if (double.TryParse(sb, NumberStyles.Float, Inv, out var x)) return x != 0;
                        }
                        return null;
                    case Fam.Float:
                        if (v is double) return v;
                        if (v is long lf) return (double)lf;
                        if (v is string sf && double.TryParse(sf.Trim(), NumberStyles.Float, Inv, out var f)) return f;
                        return null;
                    case Fam.Dec:
                    case Fam.Money:
                        decimal dv;
                        if (v is long ld) dv = ld;
                        else if (v is double dd) dv = (decimal)dd;
                        else if (v is string sd && decimal.TryParse(sd.Trim(), NumberStyles.Float, Inv, out dv)) { }
                        else return null;
                        return Math.Round(dv, Math.Min(Scale, 28), MidpointRounding.AwayFromZero);
                    case Fam.Date:
                        if (v is string st && Dates.TryParse(st, null, out var dt)) return dt;
                        if (v is long || v is double) return Dates.Base.AddDays(Convert.ToDouble(v, Inv));
                        return null;
                    case Fam.Guid:
                        if (v is string sg && System.Guid.TryParse(sg.Trim(), out var g)) return g;
                        if (v is byte[] bg && bg.Length == 16) return new Guid(bg);
                        return null;
                    case Fam.Text:
                        string r;
                        if (v is string s2) r = s2;
                        else if (v is long l2) r = l2.ToString(Inv);
                        else if (v is double d2) r = d2.ToString("R", Inv);
                        else if (v is byte[] b2) r = Encoding.Unicode.GetString(b2);
                        else r = Convert.ToString(v, Inv);
                        if (IsChar && Len > 0 && r.Length < Len) r = r.PadRight(Len);
                        return r;
                    default: // Bin, Stamp
                        byte[] b;
                        if (v is byte[] bb) b = bb;
                        else if (v is string s3) b = Encoding.Unicode.GetBytes(s3);
                        else if (v is long l3) { b = BitConverter.GetBytes(l3); Array.Reverse(b); }
                        else return null;
                        if (F == Fam.Stamp && b.Length != 8)
                        {
                            var c = new byte[8];
                            Array.Copy(b, Math.Max(0, b.Length - 8), c, Math.Max(0, 8 - b.Length), Math.Min(8, b.Length));
                            b = c;
                        }
                        return b;
                }
            }
            catch (OverflowException) { return null; }
        }

        /// <summary>Guesses the type of an expression column from its values (SQLite gives no declared type).</summary>
        public static TType Infer(System.Collections.Generic.List<object[]> rows, int col)
        {
            bool anyLong = false, anyDouble = false, anyText = false, anyBlob = false, allDates = true, bigInt = false;
            int maxLen = 0;
            foreach (var r in rows)
            {
                var v = r[col];
                if (v == null) continue;
                if (v is long l) { anyLong = true; if (l > int.MaxValue || l < int.MinValue) bigInt = true; }
                else if (v is double) anyDouble = true;
                else if (v is string s)
                {
                    anyText = true; maxLen = Math.Max(maxLen, s.Length);
                    if (allDates && !Dates.LooksStored(s)) allDates = false;
                }
                else if (v is byte[] b) { anyBlob = true; maxLen = Math.Max(maxLen, b.Length); }
            }
            if (anyText)
            {
                if (allDates && !anyLong && !anyDouble && !anyBlob) return DateTime;
                return Parse(maxLen > 4000 ? "nvarchar(max)" : "nvarchar(4000)");
            }
            if (anyBlob) return Parse(maxLen > 8000 ? "varbinary(max)" : "varbinary(8000)");
            if (anyDouble) return Float;
            if (anyLong) return bigInt ? BigInt : Int;
            return Int;
        }
    }

    /// <summary>Dates as the stand-in stores and converts them.</summary>
    static class Dates
    {
        public static readonly DateTime Base = new DateTime(1900, 1, 1);
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly string[] Iso =
        {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
            "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm", "yyyy-MM-dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF",
            "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy.MM.dd", "HH:mm:ss", "HH:mm:ss.FFFFFFF",
        };

        public static string Text(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);

        /// <summary>True for text in the stored form ('yyyy-MM-dd HH:mm:ss' with optional fraction).</summary>
        public static bool LooksStored(string s)
        {
            if (s.Length < 19 || s.Length > 27) return false;
            for (int i = 0; i < 19; i++)
            {
                char c = s[i];
                bool digit = c >= '0' && c <= '9';
                switch (i)
                {
                    case 4: case 7: if (c != '-') return false; break;
                    case 10: if (c != ' ' && c != 'T') return false; break;
                    case 13: case 16: if (c != ':') return false; break;
                    default: if (!digit) return false; break;
                }
            }
            return s.Length == 19 || s[19] == '.';
        }

        /// <summary>Reads a date in the given CONVERT style, or in any usual form when style is null.</summary>
        public static bool TryParse(string s, int? style, out DateTime d)
        {
            s = (s ?? "").Trim();
            string[] fmts = null;
            switch (style ?? -1)
            {
                case 1: fmts = new[] { "MM/dd/yy" }; break;
                case 101: fmts = new[] { "MM/dd/yyyy", "M/d/yyyy" }; break;
                case 3: fmts = new[] { "dd/MM/yy" }; break;
                case 103: fmts = new[] { "dd/MM/yyyy", "d/M/yyyy" }; break;
                case 4: fmts = new[] { "dd.MM.yy" }; break;
                case 104: fmts = new[] { "dd.MM.yyyy" }; break;
                case 5: fmts = new[] { "dd-MM-yy" }; break;
                case 105: fmts = new[] { "dd-MM-yyyy" }; break;
                case 110: fmts = new[] { "MM-dd-yyyy" }; break;
                case 111: fmts = new[] { "yyyy/MM/dd" }; break;
                case 112: fmts = new[] { "yyyyMMdd" }; break;
            }
            if (fmts != null && DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
            if (DateTime.TryParseExact(s, Iso, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
            if (s.EndsWith("Z") && DateTime.TryParseExact(s.TrimEnd('Z'), Iso, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
            return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, out d);
        }

        /// <summary>A date as text in a CONVERT style.</summary>
        public static string Format(DateTime d, int style)
        {
            switch (style)
            {
                case 1: return d.ToString("MM/dd/yy", Inv);
                case 101: return d.ToString("MM/dd/yyyy", Inv);
                case 2: return d.ToString("yy.MM.dd", Inv);
                case 102: return d.ToString("yyyy.MM.dd", Inv);
                case 3: return d.ToString("dd/MM/yy", Inv);
                case 103: return d.ToString("dd/MM/yyyy", Inv);
                case 4: return d.ToString("dd.MM.yy", Inv);
                case 104: return d.ToString("dd.MM.yyyy", Inv);
                case 5: return d.ToString("dd-MM-yy", Inv);
                case 105: return d.ToString("dd-MM-yyyy", Inv);
                case 8: case 24: case 108: return d.ToString("HH:mm:ss", Inv);
                case 10: return d.ToString("MM-dd-yy", Inv);
                case 110: return d.ToString("MM-dd-yyyy", Inv);
                case 11: return d.ToString("yy/MM/dd", Inv);
                case 111: return d.ToString("yyyy/MM/dd", Inv);
                case 12: return d.ToString("yyMMdd", Inv);
                case 112: return d.ToString("yyyyMMdd", Inv);
                case 20: case 120: return d.ToString("yyyy-MM-dd HH:mm:ss", Inv);
                case 21: case 25: case 121: return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
                case 23: return d.ToString("yyyy-MM-dd", Inv);
                case 126: case 127:
                    return d.ToString(d.Millisecond == 0 ? "yyyy-MM-ddTHH:mm:ss" : "yyyy-MM-ddTHH:mm:ss.fff", Inv);
                default: // 0, 100 and the rest: "mon dd yyyy hh:miAM"
                    // Styles such as 9, 13, 14, 109, 113 and 114, and any undefined style, also
                    // produce this layout here. SQL Server gives those styles their own layouts
                    // and raises an error for a style number it does not define.
                    int h = d.Hour % 12 == 0 ? 12 : d.Hour % 12;
                    return d.ToString("MMM", Inv) + " " + d.Day.ToString(Inv).PadLeft(2) + " " + d.Year.ToString(Inv) + " "
                        + h.ToString(Inv).PadLeft(2) + ":" + d.Minute.ToString("00", Inv) + (d.Hour < 12 ? "AM" : "PM");
            }
        }

        static string Part(string p)
        {
            switch ((p ?? "").Trim().Trim('\'', '"', '[', ']').ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return "year";
                case "quarter": case "qq": case "q": return "quarter";
                case "month": case "mm": case "m": return "month";
                case "dayofyear": case "dy": case "y": return "dayofyear";
                case "day": case "dd": case "d": return "day";
                case "week": case "wk": case "ww": return "week";
                case "weekday": case "dw": case "w": return "weekday";
                case "hour": case "hh": return "hour";
                case "minute": case "mi": case "n": return "minute";
                case "second": case "ss": case "s": return "second";
                case "millisecond": case "ms": return "millisecond";
                // This stub refuses iso_week, microsecond, nanosecond and tzoffset with error 155,
                // while SQL Server accepts these date parts.
                default: throw new TsqlError(155, "'" + p + "' is not a recognized datepart option.");
            }
        }

        public static DateTime Add(string part, double n, DateTime d)
        {
            int k = (int)Math.Truncate(n);
            switch (Part(part))
            {
                case "year": return d.AddYears(k);
                case "quarter": return d.AddMonths(3 * k);
                case "month": return d.AddMonths(k);
                case "dayofyear": case "day": case "weekday": return d.AddDays(k);
                case "week": return d.AddDays(7 * k);
                case "hour": return d.AddHours(k);
                case "minute": return d.AddMinutes(k);
                case "second": return d.AddSeconds(k);
                default: return d.AddMilliseconds(k);
            }
        }

        /// <summary>DATEDIFF: the number of part boundaries crossed from a to b.</summary>
        public static long Diff(string part, DateTime a, DateTime b)
        {
            switch (Part(part))
            {
                case "year": return b.Year - a.Year;
                case "quarter": return (b.Year - a.Year) * 4 + (b.Month - 1) / 3 - (a.Month - 1) / 3;
                case "month": return (b.Year - a.Year) * 12 + b.Month - a.Month;
                case "dayofyear": case "day": case "weekday": return (long)(b.Date - a.Date).TotalDays;
                case "week": return (long)(b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).TotalDays / 7;
                case "hour": return (long)(Trunc(b, TimeSpan.TicksPerHour) - Trunc(a, TimeSpan.TicksPerHour)) / TimeSpan.TicksPerHour;
                case "minute": return (long)(Trunc(b, TimeSpan.TicksPerMinute) - Trunc(a, TimeSpan.TicksPerMinute)) / TimeSpan.TicksPerMinute;
                case "second": return (long)(Trunc(b, TimeSpan.TicksPerSecond) - Trunc(a, TimeSpan.TicksPerSecond)) / TimeSpan.TicksPerSecond;
                default: return (long)(Trunc(b, TimeSpan.TicksPerMillisecond) - Trunc(a, TimeSpan.TicksPerMillisecond)) / TimeSpan.TicksPerMillisecond;
            }
        }

        static long Trunc(DateTime d, long unit) => d.Ticks - d.Ticks % unit;

        public static long PartOf(string part, DateTime d)
        {
            switch (Part(part))
            {
                case "year": return d.Year;
                case "quarter": return (d.Month - 1) / 3 + 1;
                case "month": return d.Month;
                case "dayofyear": return d.DayOfYear;
                case "day": return d.Day;
                // Week and weekday always count from Sunday here, so Sunday gives weekday 1. SQL
                // Server gives these results only under SET DATEFIRST 7 and otherwise follows the
                // DATEFIRST setting.
                case "week": return (d.DayOfYear + (int)new DateTime(d.Year, 1, 1).DayOfWeek - 1) / 7 + 1;
                case "weekday": return (int)d.DayOfWeek + 1;
                case "hour": return d.Hour;
                case "minute": return d.Minute;
                case "second": return d.Second;
                default: return d.Millisecond;
            }
        }
    }

    /// <summary>An error that goes back to the client as an ERROR token (a SqlException there).</summary>
    sealed class TsqlError : Exception
    {
        public readonly int Number;
        public readonly int Class;
        public readonly int State;
        /// <summary>The last one raised on this thread, so that one raised inside a SQLite function keeps its number.</summary>
        [ThreadStatic] public static TsqlError Last;

        public TsqlError(int number, string message, int cls = 16, int state = 1) : base(message)
        {
            Number = number; Class = cls; State = state;
            Last = this;
        }
    }

    /// <summary>CONVERT and CAST on stored values, called from SQLite as __tds_convert(type, value, style).</summary>
    static class Conv
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static object Convert(string type, object v, object style)
        {
            if (v == null || v is DBNull) return null;
            var t = TType.Parse(type) ?? throw new TsqlError(243, "Type " + type + " is not a defined system type.");
            int? st = style == null || style is DBNull ? (int?)null : System.Convert.ToInt32(style, Inv);
            string fail = "Conversion failed when converting the value '" + System.Convert.ToString(v, Inv) + "' to data type " + t.Name + ".";
            switch (t.F)
            {
                case Fam.Int:
                    // A long is returned unchanged whatever the target's size, so CAST(3000000000
                    // AS int) gives 3000000000 here. SQL Server raises an arithmetic overflow
                    // error in that case.
                    if (v is long) return v;
                    if (v is double d) return (long)Math.Truncate(d);
                    if (v is string s)
                    {
                        s = s.Trim();
                        if (s.Length == 0) return 0L;
                        if (long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, out var l)) return l;
                        if (Dates.LooksStored(s) && Dates.TryParse(s, null, out var dt))
                            return (long)Math.Floor((dt - Dates.Base).TotalDays + 0.5);
                        throw new TsqlError(245, "Conversion failed when converting the varchar value '" + s + "' to data type " + t.Name + ".");
                    }
                    throw new TsqlError(529, fail);
                case Fam.Bit:
                    return (bool?)t.Clr(v) is bool b ? (b ? 1L : 0L) : throw new TsqlError(245, fail);
                case Fam.Float:
                    return t.Clr(v) ?? throw new TsqlError(8114, "Error converting data type to " + t.Name + ".");
                case Fam.Dec:
                case Fam.Money:
                    // The result here is a double and is only rounded to the scale, so CAST(12345
                    // AS decimal(4,0)) yields 12345. SQL Server keeps an exact decimal and raises
                    // an arithmetic overflow error when the value exceeds the precision.
                    var m = t.Clr(v) ?? throw new TsqlError(8114, "Error converting data type to " + t.Name + ".");
                    return (double)(decimal)m;
                case Fam.Date:
                    if (v is string ds)
                    {
                        if (ds.Trim().Length == 0) return Dates.Text(Dates.Base);
                        // For every date family, CAST to date or to time keeps both the date and
                        // the time of day here. SQL Server drops the time for date and the date
                        // for time.
                        if (Dates.TryParse(ds, st, out var dd))
                            return t.Name == "datetime" && dd.Year < 1753 ? throw new TsqlError(242, "The conversion of a varchar data type to a datetime data type resulted in an out-of-range value.") : Dates.Text(dd);
                        throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                    }
                    if (v is long || v is double) return Dates.Text(Dates.Base.AddDays(System.Convert.ToDouble(v, Inv)));
                    throw new TsqlError(529, fail);
                case Fam.Guid:
                    var g = t.Clr(v) ?? throw new TsqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.");
                    return ((Guid)g).ToString().ToUpperInvariant();
                // A double becomes its round-trip digits here, so 1234567.0 gives "1234567". SQL
                // Server's default CONVERT of a float to text keeps at most six significant
                // digits, giving 1.23457e+006.
                case Fam.Text:
                    string r;
                    if (v is string sv)
                    {
                        r = sv;
                        if (st.HasValue && Dates.LooksStored(sv) && Dates.TryParse(sv, null, out var sd)) r = Dates.Format(sd, st.Value);
                    }
                    else if (v is long lv) r = lv.ToString(Inv);
                    else if (v is double dv) r = dv.ToString("R", Inv);
                    else r = Encoding.Unicode.GetString((byte[])v);
                    if (t.Len > 0 && r.Length > t.Len) r = r.Substring(0, t.Len);
                    if (t.IsChar && t.Len > 0 && r.Length < t.Len) r = r.PadRight(t.Len);
                    return r;
                default:
                    var bytes = v is long li
                        ? (li >= int.MinValue && li <= int.MaxValue ? BitConverter.GetBytes((int)li) : BitConverter.GetBytes(li))
                        : (byte[])t.Clr(v);
                    if (v is long) Array.Reverse(bytes);
                    return bytes;
            }
        }
    }
}
