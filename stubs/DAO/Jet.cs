// Stand-in for Microsoft DAO 3.6 (Jet) – only the members Dochádzkomer calls, over SQLite.
// This file: the enums, value coercion like Jet fields, the Jet SQL to SQLite translation and the Jet functions as SQLite functions.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic.CompilerServices;
using Mono.Data.Sqlite;

namespace DAO
{
    public enum RecordsetTypeEnum { dbOpenTable = 1, dbOpenDynaset = 2, dbOpenSnapshot = 4, dbOpenForwardOnly = 8 }
    /// <summary>
    /// This stub's DataTypeEnum has only these ten types. DAO also defines others, such as dbBinary
    /// (9), dbLongBinary (11) and dbGUID (15). Here Decl gives any type it does not list a memo
    /// column.
    /// </summary>
    public enum DataTypeEnum { dbBoolean = 1, dbByte = 2, dbInteger = 3, dbLong = 4, dbCurrency = 5, dbSingle = 6, dbDouble = 7, dbDate = 8, dbText = 10, dbMemo = 12 }
    /// <summary>
    /// Only dbUpdateRegular exists here. DAO's UpdateTypeEnum also has dbUpdateCurrentRecord (2)
    /// and dbUpdateBatch (4).
    /// </summary>
    public enum UpdateTypeEnum { dbUpdateRegular = 1 }
    /// <summary>
    /// Only the auto-increment flag exists here. DAO defines further field attributes, such as
    /// dbFixedField (1), dbVariableField (2) and dbUpdatableField (32).
    /// </summary>
    public enum FieldAttributeEnum { dbAutoIncrField = 16 }

    /// <summary>An error where DAO raises one (the callers catch it with On Error).</summary>
    public class DAOException : Exception
    {
        /// <summary>
        /// This exception carries only a message. DAO's own errors reach Visual Basic with a DAO
        /// error number in Err.Number, and this exception sets no such number.
        /// </summary>
        public DAOException(string message) : base(message) { }
    }

    internal static class Jet
    {
        internal const string IsoFormat = "yyyy-MM-dd HH:mm:ss";
        static readonly DateTime OleZero = new DateTime(1899, 12, 30);
        static readonly Regex IsoRx = new Regex(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$", RegexOptions.Compiled);
        static readonly Regex DateLitRx = new Regex(@"^\s*\d{1,4}\s*[./-]\s*\d{1,2}\s*[./-]\s*\d{1,4}\.?(\s+\d{1,2}:\d{2}(:\d{2})?(\s*[AaPp][Mm])?)?\s*$|^\s*\d{1,2}:\d{2}(:\d{2})?(\s*[AaPp][Mm])?\s*$", RegexOptions.Compiled);

        static bool registered;
        internal static void Register()
        {
            if (registered) return;
            registered = true;
            foreach (var t in new[] { typeof(JetCollation), typeof(FnIIf), typeof(FnIsNull), typeof(FnDateValue), typeof(FnTimeValue),
                typeof(FnDatePart2), typeof(FnDatePart3), typeof(FnYear), typeof(FnMonth), typeof(FnDay) })
                SqliteFunction.RegisterFunction(t);
        }

        // ---------- paths (the code writes Windows paths) ----------
        internal static string ResolvePath(string p)
        {
            if (p == null) return p;
            if (Path.DirectorySeparatorChar == '\\') return p;
            p = p.Replace('\\', '/');
            if (File.Exists(p) || Directory.Exists(p)) return p;
            // find each part case-insensitively, as Windows would
            string[] parts = p.Split('/');
            string cur = p.StartsWith("/") ? "/" : ".";
            for (int i = 0; i < parts.Length; i++)
            {
                if (parts[i] == "") continue;
                string next = Path.Combine(cur, parts[i]);
                if (!File.Exists(next) && !Directory.Exists(next) && Directory.Exists(cur))
                {
                    foreach (var e in Directory.GetFileSystemEntries(cur))
                        if (string.Equals(Path.GetFileName(e), parts[i], StringComparison.OrdinalIgnoreCase)) { next = e; break; }
                }
                cur = next;
            }
            return (File.Exists(cur) || Directory.Exists(cur)) ? cur : p;
        }

        // ---------- types ----------
        internal static string Decl(int type, int size, int attributes)
        {
            switch ((DataTypeEnum)type)
            {
                case DataTypeEnum.dbBoolean: return "JET_BOOL";
                case DataTypeEnum.dbByte: return "JET_BYTE";
                case DataTypeEnum.dbInteger: return "JET_SHORT";
                case DataTypeEnum.dbLong: return (attributes & (int)FieldAttributeEnum.dbAutoIncrField) != 0 ? "JET_COUNTER" : "JET_LONG";
                case DataTypeEnum.dbCurrency: return "JET_CURRENCY";
                case DataTypeEnum.dbSingle: return "JET_SINGLE";
                case DataTypeEnum.dbDouble: return "JET_DOUBLE";
                case DataTypeEnum.dbDate: return "JET_DATE";
                case DataTypeEnum.dbText: return "JET_TEXT(" + (size > 0 ? size : 255) + ") COLLATE JETTEXT";
                default: return "JET_MEMOTEXT COLLATE JETTEXT";
            }
        }

        /// <summary>DAO type, size and counter flag from a declared SQLite column type (0 = an expression).</summary>
        internal static void ParseDecl(string decl, out short type, out int size, out bool counter)
        {
            counter = false; size = 0; type = 0;
            if (string.IsNullOrEmpty(decl)) return;
            string d = decl.ToUpperInvariant();
            if (d.StartsWith("JET_TEXT"))
            {
                type = (short)DataTypeEnum.dbText; size = 255;
                var m = Regex.Match(d, @"\((\d+)\)");
                if (m.Success) size = int.Parse(m.Groups[1].Value, CultureInfo.InvariantCulture);
                return;
            }
            switch (d.Split(' ')[0])
            {
                case "JET_BOOL": type = (short)DataTypeEnum.dbBoolean; size = 1; return;
                case "JET_BYTE": type = (short)DataTypeEnum.dbByte; size = 1; return;
                case "JET_SHORT": type = (short)DataTypeEnum.dbInteger; size = 2; return;
                case "JET_LONG": type = (short)DataTypeEnum.dbLong; size = 4; return;
                case "JET_COUNTER": type = (short)DataTypeEnum.dbLong; size = 4; counter = true; return;
                case "JET_CURRENCY": type = (short)DataTypeEnum.dbCurrency; size = 8; return;
                case "JET_SINGLE": type = (short)DataTypeEnum.dbSingle; size = 4; return;
                case "JET_DOUBLE": type = (short)DataTypeEnum.dbDouble; size = 8; return;
                case "JET_DATE": type = (short)DataTypeEnum.dbDate; size = 8; return;
                case "JET_MEMOTEXT": type = (short)DataTypeEnum.dbMemo; return;
            }
            if (d.Contains("CHAR") || d.Contains("TEXT") || d.Contains("CLOB")) { type = (short)DataTypeEnum.dbText; size = 255; }
            else if (d.Contains("BOOL") || d == "BIT") { type = (short)DataTypeEnum.dbBoolean; size = 1; }
            else if (d.Contains("INT")) { type = (short)DataTypeEnum.dbLong; size = 4; }
            else if (d.Contains("REAL") || d.Contains("DOUB") || d.Contains("FLOA")) { type = (short)DataTypeEnum.dbDouble; size = 8; }
            else if (d.Contains("DATE") || d.Contains("TIME")) { type = (short)DataTypeEnum.dbDate; size = 8; }
            else if (d.Contains("MONEY") || d.Contains("CURR") || d.Contains("DEC") || d.Contains("NUM")) { type = (short)DataTypeEnum.dbCurrency; size = 8; }
        }

        // ---------- values ----------
        internal static bool IsNull(object v) { return v == null || v is DBNull; }

        internal static DateTime ToDate(object v)
        {
            if (v is DateTime) return Norm((DateTime)v);
            if (v is IConvertible && !(v is string))
            {
                var tc = ((IConvertible)v).GetTypeCode();
                if (tc == TypeCode.DateTime) return Norm(((IConvertible)v).ToDateTime(null));
                if (tc >= TypeCode.SByte && tc <= TypeCode.Decimal) return DateTime.FromOADate(Convert.ToDouble(v, CultureInfo.InvariantCulture));
            }
            string s = Convert.ToString(v, CultureInfo.CurrentCulture).Trim();
            if (IsoRx.IsMatch(s)) return DateTime.ParseExact(s, IsoFormat, CultureInfo.InvariantCulture);
            try { return Norm(Conversions.ToDate(s)); }
            catch (InvalidCastException)
            {
                DateTime d;
                string t = Regex.Replace(s, @"\.\s+", ".");
                if (DateTime.TryParseExact(t, new[] { "d.M.yyyy", "d.M.yyyy H:mm", "d.M.yyyy H:mm:ss", "d.M.yyyy.", "H:mm", "H:mm:ss" },
                    CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return Norm(d);
                throw new DAOException("Data type conversion error.");
            }
        }

        // A time without a date is day 0 of Jet's calendar.
        static DateTime Norm(DateTime d) { return d.Date == DateTime.MinValue.Date ? OleZero + d.TimeOfDay : new DateTime(d.Ticks - d.Ticks % TimeSpan.TicksPerSecond); }

        internal static string Iso(DateTime d) { return Norm(d).ToString(IsoFormat, CultureInfo.InvariantCulture); }

        /// <summary>A value as a field of this DAO type takes it (VB conversion rules, current culture).</summary>
        internal static object Coerce(object v, int type)
        {
            if (v is Field) v = ((Field)v).Value;
            if (IsNull(v)) return DBNull.Value;
            switch ((DataTypeEnum)type)
            {
                case DataTypeEnum.dbBoolean: return Conversions.ToBoolean(v);
                case DataTypeEnum.dbByte: return Conversions.ToByte(v);
                case DataTypeEnum.dbInteger: return Conversions.ToShort(v);
                case DataTypeEnum.dbLong: return Conversions.ToInteger(v);
                case DataTypeEnum.dbCurrency: return Math.Round(Conversions.ToDecimal(v), 4);
                case DataTypeEnum.dbSingle: return Conversions.ToSingle(v);
                case DataTypeEnum.dbDouble: return Conversions.ToDouble(v);
                case DataTypeEnum.dbDate: return ToDate(v);
                case DataTypeEnum.dbText: case DataTypeEnum.dbMemo: return Conversions.ToString(v);
                default: return v;
            }
        }

        /// <summary>A coerced value as SQLite stores it.</summary>
        internal static object ToStore(object v)
        {
            if (v is Field) v = ((Field)v).Value;
            if (IsNull(v)) return DBNull.Value;
            if (v is bool) return (bool)v ? -1L : 0L;
            if (v is DateTime) return Iso((DateTime)v);
            if (v is decimal) return (double)(decimal)v;
            if (v is float) return (double)(float)v;
            if (v is byte || v is short || v is int || v is long || v is sbyte || v is ushort || v is uint) return Convert.ToInt64(v);
            if (v is Enum) return Convert.ToInt64(v);
            return v;
        }

        /// <summary>A value read from SQLite as a DAO field of this type returns it.</summary>
        internal static object FromStore(object raw, int type)
        {
            // A Jet Yes/No field holds no Null: one never set reads as No.
            if (IsNull(raw)) return type == (int)DataTypeEnum.dbBoolean ? (object)false : DBNull.Value;
            switch ((DataTypeEnum)type)
            {
                case DataTypeEnum.dbBoolean: return raw is string ? Conversions.ToBoolean(raw) : Convert.ToDouble(raw) != 0;
                case DataTypeEnum.dbByte: return Convert.ToByte(raw, CultureInfo.InvariantCulture);
                case DataTypeEnum.dbInteger: return Convert.ToInt16(raw, CultureInfo.InvariantCulture);
                case DataTypeEnum.dbLong: return Convert.ToInt32(raw, CultureInfo.InvariantCulture);
                case DataTypeEnum.dbCurrency: return Math.Round(Convert.ToDecimal(raw, CultureInfo.InvariantCulture), 4);
                case DataTypeEnum.dbSingle: return Convert.ToSingle(raw, CultureInfo.InvariantCulture);
                case DataTypeEnum.dbDouble: return Convert.ToDouble(raw, CultureInfo.InvariantCulture);
                case DataTypeEnum.dbDate: return raw is string ? ToDate(raw) : DateTime.FromOADate(Convert.ToDouble(raw, CultureInfo.InvariantCulture));
                case DataTypeEnum.dbText: case DataTypeEnum.dbMemo: return Convert.ToString(raw, CultureInfo.InvariantCulture);
            }
            // an expression column: Jet gives Long for whole numbers and Date for dates
            if (raw is long) { long l = (long)raw; return (l >= int.MinValue && l <= int.MaxValue) ? (object)(int)l : l; }
            if (raw is string && IsoRx.IsMatch((string)raw)) return DateTime.ParseExact((string)raw, IsoFormat, CultureInfo.InvariantCulture);
            return raw;
        }

        /// <summary>A Jet date argument of a SQL function (stored text, a literal in the user's format, or a number).</summary>
        internal static object ArgDate(object a)
        {
            if (IsNull(a)) return null;
            if (a is long || a is double) return DateTime.FromOADate(Convert.ToDouble(a));
            try { return ToDate(a); } catch (Exception) { return null; }
        }

        internal static bool Truthy(object c)
        {
            if (IsNull(c)) return false;
            if (c is long) return (long)c != 0;
            if (c is double) return (double)c != 0;
            double d;
            if (double.TryParse(Convert.ToString(c, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out d)) return d != 0;
            return false;
        }

        // ---------- SQL ----------
        static readonly Dictionary<string, string> FnMap = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "isnull", "jet_isnull" }, { "iif", "jet_iif" }, { "datevalue", "jet_datevalue" }, { "timevalue", "jet_timevalue" },
            { "datepart", "jet_datepart" }, { "year", "jet_year" }, { "month", "jet_month" }, { "day", "jet_day" },
            { "ucase", "upper" }, { "lcase", "lower" }, { "len", "length" },
        };
        static readonly HashSet<string> Keywords = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "and", "or", "not", "null", "is", "in", "like", "between", "escape", "collate", "case", "when", "then", "else", "end", "xor", "mod", "select", "from", "where" };

        /// <summary>Jet SQL (or a Find/Filter criterion) as SQLite reads it.</summary>
        /// <param name="ident">maps a (possibly table-qualified) column reference; null keeps it</param>
        /// <param name="param">maps a parameter name to its placeholder</param>
        internal static string Translate(string sql, Func<string, string, string> ident = null, Func<string, string> param = null)
        {
            var sb = new StringBuilder(sql.Length + 16);
            int i = 0, n = sql.Length;
            while (i < n)
            {
                char c = sql[i];
                if (c == '\'' || c == '"')
                {
                    var lit = new StringBuilder();
                    int j = i + 1;
                    while (j < n)
                    {
                        if (sql[j] == c) { if (j + 1 < n && sql[j + 1] == c) { lit.Append(c); j += 2; continue; } break; }
                        lit.Append(sql[j]); j++;
                    }
                    sb.Append(StringLiteral(lit.ToString()));
                    i = j + 1;
                }
                else if (c == '#')
                {
                    int j = sql.IndexOf('#', i + 1);
                    if (j < 0) { sb.Append(c); i++; continue; }
                    string s = sql.Substring(i + 1, j - i - 1).Trim();
                    DateTime d;
                    if (!DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) d = ToDate(s);
                    sb.Append('\'').Append(Iso(d)).Append('\'');
                    i = j + 1;
                }
                else if (c == '[')
                {
                    int j = sql.IndexOf(']', i + 1);
                    if (j < 0) j = n;
                    string name = sql.Substring(i + 1, j - i - 1);
                    i = j + 1;
                    string qual = null;
                    // [Table].[Column] or [Table].Column
                    if (i < n && sql[i] == '.' && i + 1 < n && (sql[i + 1] == '[' || char.IsLetter(sql[i + 1]) || sql[i + 1] == '_'))
                    {
                        qual = name; i++;
                        if (sql[i] == '[') { int k = sql.IndexOf(']', i + 1); if (k < 0) k = n; name = sql.Substring(i + 1, k - i - 1); i = k + 1; }
                        else { int k = i; while (k < n && IsWordChar(sql[k])) k++; name = sql.Substring(i, k - i); i = k; }
                    }
                    string p = (qual == null && param != null) ? param(name) : null;
                    if (p != null) { sb.Append(p); continue; }
                    string m = ident != null ? ident(qual, name) : null;
                    sb.Append(m ?? ((qual != null ? Quote(qual) + "." : "") + Quote(name)));
                }
                else if (char.IsLetter(c) || c == '_')
                {
                    int j = i;
                    while (j < n && IsWordChar(sql[j])) j++;
                    string word = sql.Substring(i, j - i);
                    string qual = null;
                    if (j + 1 < n && sql[j] == '.' && (char.IsLetter(sql[j + 1]) || sql[j + 1] == '_' || sql[j + 1] == '['))
                    {
                        qual = word; j++;
                        if (sql[j] == '[') { int k = sql.IndexOf(']', j + 1); if (k < 0) k = n; word = sql.Substring(j + 1, k - j - 1); j = k + 1; }
                        else { int k = j; while (k < n && IsWordChar(sql[k])) k++; word = sql.Substring(j, k - j); j = k; }
                    }
                    i = j;
                    int q = j; while (q < n && char.IsWhiteSpace(sql[q])) q++;
                    bool call = q < n && sql[q] == '(';
                    if (qual == null && call) { string f; sb.Append(FnMap.TryGetValue(word, out f) ? f : word); continue; }
                    if (qual == null && param != null) { string p = param(word); if (p != null) { sb.Append(p); continue; } }
                    if (qual == null && string.Equals(word, "true", StringComparison.OrdinalIgnoreCase)) { sb.Append("-1"); continue; }
                    if (qual == null && string.Equals(word, "false", StringComparison.OrdinalIgnoreCase)) { sb.Append("0"); continue; }
                    if (ident != null && (qual != null || !Keywords.Contains(word)))
                    {
                        string m = ident(qual, word);
                        if (m != null) { sb.Append(m); continue; }
                    }
                    sb.Append(qual != null ? qual + "." + word : word);
                }
                else if (char.IsDigit(c))
                {
                    int j = i;
                    while (j < n && (char.IsLetterOrDigit(sql[j]) || sql[j] == '.')) j++;
                    sb.Append(sql, i, j - i);
                    i = j;
                }
                else { sb.Append(c); i++; }
            }
            return sb.ToString();
        }

        static bool IsWordChar(char c) { return char.IsLetterOrDigit(c) || c == '_' || c == '$'; }

        internal static string Quote(string name) { return "\"" + name.Replace("\"", "\"\"") + "\""; }

        static string StringLiteral(string s)
        {
            if (DateLitRx.IsMatch(s))
            {
                try { return "'" + Iso(ToDate(s)) + "'"; } catch (DAOException) { }
            }
            return "'" + s.Replace("'", "''") + "'";
        }

        /// <summary>Index of a keyword at parenthesis depth 0 outside quotes, or -1.</summary>
        internal static int FindTop(string sql, string keyword, int start = 0)
        {
            int depth = 0;
            for (int i = start; i < sql.Length; i++)
            {
                char c = sql[i];
                if (c == '\'' || c == '"') { int j = sql.IndexOf(c, i + 1); if (j < 0) return -1; i = j; continue; }
                if (c == '[') { int j = sql.IndexOf(']', i + 1); if (j < 0) return -1; i = j; continue; }
                if (c == '(') depth++;
                else if (c == ')') depth--;
                else if (depth == 0 && (i == 0 || !IsWordChar(sql[i - 1])) && string.Compare(sql, i, keyword, 0, keyword.Length, StringComparison.OrdinalIgnoreCase) == 0
                    && (i + keyword.Length >= sql.Length || !IsWordChar(sql[i + keyword.Length])))
                    return i;
            }
            return -1;
        }
    }

    // ---------- Jet functions and text comparison registered with SQLite ----------
    [SqliteFunction(Name = "JETTEXT", FuncType = FunctionType.Collation)]
    internal class JetCollation : SqliteFunction
    {
        public override int Compare(string a, string b) { return string.Compare(a, b, CultureInfo.CurrentCulture, CompareOptions.IgnoreCase); }
    }

    [SqliteFunction(Name = "jet_iif", Arguments = 3, FuncType = FunctionType.Scalar)]
    internal class FnIIf : SqliteFunction
    {
        public override object Invoke(object[] a) { return Jet.Truthy(a[0]) ? a[1] : a[2]; }
    }

    [SqliteFunction(Name = "jet_isnull", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnIsNull : SqliteFunction
    {
        public override object Invoke(object[] a) { return Jet.IsNull(a[0]) ? -1L : 0L; }
    }

    [SqliteFunction(Name = "jet_datevalue", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnDateValue : SqliteFunction
    {
        public override object Invoke(object[] a) { var d = Jet.ArgDate(a[0]); return d == null ? (object)DBNull.Value : Jet.Iso(((DateTime)d).Date); }
    }

    [SqliteFunction(Name = "jet_timevalue", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnTimeValue : SqliteFunction
    {
        public override object Invoke(object[] a) { var d = Jet.ArgDate(a[0]); return d == null ? (object)DBNull.Value : Jet.Iso(DateTime.MinValue + ((DateTime)d).TimeOfDay); }
    }

    internal abstract class DatePartBase : SqliteFunction
    {
        internal static object Part(object interval, object date, object firstDay = null)
        {
            var o = Jet.ArgDate(date);
            // firstdayofweek: 1 (or 0, none) Sunday, 2 Monday, ... 7 Saturday.
            var n = Jet.IsNull(firstDay) ? 1 : Convert.ToInt32(firstDay);
            // This stub counts 0 as Sunday, unlike VBA's DatePart, where 0 (vbUseSystem) takes the
            // first day of the week from the system settings.
            var first = (DayOfWeek)((n < 1 ? 1 : n) - 1);
            if (o == null || Jet.IsNull(interval)) return DBNull.Value;
            var d = (DateTime)o;
            switch (Convert.ToString(interval).ToLowerInvariant())
            {
                case "yyyy": return (long)d.Year;
                case "q": return (long)((d.Month - 1) / 3 + 1);
                case "m": return (long)d.Month;
                case "y": return (long)d.DayOfYear;
                case "d": return (long)d.Day;
                case "w": return (long)(((int)d.DayOfWeek - (int)first + 7) % 7) + 1;
                case "ww": return (long)CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, first);
                case "h": return (long)d.Hour;
                case "n": return (long)d.Minute;
                case "s": return (long)d.Second;
            }
            throw new DAOException("Invalid procedure call");
        }
    }

    /// <summary>
    /// jet_datepart is registered only with two and three arguments. Jet's DatePart also takes a
    /// fourth, firstweekofyear, so a four-argument call has no match here. "ww" always counts week
    /// one as the week that holds 1 January.
    /// </summary>
    [SqliteFunction(Name = "jet_datepart", Arguments = 2, FuncType = FunctionType.Scalar)]
    internal class FnDatePart2 : DatePartBase { public override object Invoke(object[] a) { return Part(a[0], a[1]); } }

    [SqliteFunction(Name = "jet_datepart", Arguments = 3, FuncType = FunctionType.Scalar)]
    internal class FnDatePart3 : DatePartBase { public override object Invoke(object[] a) { return Part(a[0], a[1], a[2]); } }

    [SqliteFunction(Name = "jet_year", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnYear : SqliteFunction { public override object Invoke(object[] a) { return DatePartBase.Part("yyyy", a[0]); } }

    [SqliteFunction(Name = "jet_month", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnMonth : SqliteFunction { public override object Invoke(object[] a) { return DatePartBase.Part("m", a[0]); } }

    [SqliteFunction(Name = "jet_day", Arguments = 1, FuncType = FunctionType.Scalar)]
    internal class FnDay : SqliteFunction { public override object Invoke(object[] a) { return DatePartBase.Part("d", a[0]); } }
}
