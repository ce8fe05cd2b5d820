// Stand-in for Microsoft DAO 3.6 (Jet) – only the members Dochádzkomer calls, over SQLite.
// This file: Jet's installable ISAMs the code opens: "dBASE III"/"dBASE IV" (a folder of real .dbf files)
// and "Excel 5.0" (a workbook, read with ExcelDataReader into an in-memory SQLite database; a sheet is table "name$").
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using ExcelDataReader;
using Microsoft.VisualBasic.CompilerServices;
using Mono.Data.Sqlite;

namespace DAO
{
    internal static class Dbf
    {
        internal class Header
        {
            internal List<Field> Fields = new List<Field>();
            internal List<char> Kinds = new List<char>();
            internal List<int> Decimals = new List<int>();
            internal int Count, HeaderLength, RecordLength;
        }

        static Encoding enc;
        static Encoding Enc
        {
            get
            {
                if (enc == null)
                {
                    try { enc = Encoding.GetEncoding(1250); } catch (Exception) { enc = Encoding.GetEncoding(28591); }
                }
                return enc;
            }
        }

        internal static List<string> TableNames(string folder)
        {
            var l = new List<string>();
            foreach (var f in Directory.GetFiles(folder))
                if (string.Equals(Path.GetExtension(f), ".dbf", StringComparison.OrdinalIgnoreCase)) l.Add(Path.GetFileNameWithoutExtension(f));
            l.Sort(StringComparer.OrdinalIgnoreCase);
            return l;
        }

        internal static string PathOf(string folder, string table)
        {
            table = table.TrimEnd(); // trailing blanks of a table name are not part of it (names cut with Left(…, 8) keep them)
            string n = table.EndsWith(".dbf", StringComparison.OrdinalIgnoreCase) ? table : table + ".dbf";
            foreach (var f in Directory.GetFiles(folder))
                if (string.Equals(Path.GetFileName(f), n, StringComparison.OrdinalIgnoreCase)) return f;
            return Path.Combine(folder, n);
        }

        internal static Header ReadHeader(string path)
        {
            var h = new Header();
            byte[] b = File.ReadAllBytes(path);
            h.Count = BitConverter.ToInt32(b, 4);
            h.HeaderLength = BitConverter.ToUInt16(b, 8);
            h.RecordLength = BitConverter.ToUInt16(b, 10);
            for (int o = 32; o + 32 <= b.Length && b[o] != 0x0D; o += 32)
            {
                int len = 0; while (len < 11 && b[o + len] != 0) len++;
                string name = Enc.GetString(b, o, len);
                char kind = (char)b[o + 11];
                int size = b[o + 16], dec = b[o + 17];
                short type = kind == 'C' ? (short)DataTypeEnum.dbText : kind == 'N' || kind == 'F' ? (short)DataTypeEnum.dbDouble : kind == 'D' ? (short)DataTypeEnum.dbDate : kind == 'L' ? (short)DataTypeEnum.dbBoolean : (short)DataTypeEnum.dbMemo;
                h.Fields.Add(new Field(name, type, size));
                h.Kinds.Add(kind); h.Decimals.Add(dec);
            }
            return h;
        }

        internal static IEnumerable<object[]> ReadRows(string path, Header h)
        {
            byte[] b = File.ReadAllBytes(path);
            for (int r = 0; r < h.Count; r++)
            {
                int o = h.HeaderLength + r * h.RecordLength;
                if (o + h.RecordLength > b.Length) yield break;
                if (b[o] == '*') continue;
                var row = new object[h.Fields.Count];
                int p = o + 1;
                for (int i = 0; i < row.Length; i++)
                {
                    int len = h.Fields[i].size;
                    string s = Enc.GetString(b, p, len);
                    p += len;
                    switch (h.Kinds[i])
                    {
                        case 'C': row[i] = s.TrimEnd(' ', '\0'); break;
                        case 'N': case 'F':
                            double d;
                            row[i] = double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out d) ? (object)d : DBNull.Value; break;
                        case 'D':
                            DateTime dt;
                            row[i] = DateTime.TryParseExact(s.Trim(), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, out dt) ? (object)dt : DBNull.Value; break;
                        case 'L':
                            row[i] = "TtYy".IndexOf(s[0]) >= 0 ? (object)true : "FfNn".IndexOf(s[0]) >= 0 ? (object)false : DBNull.Value; break;
                        // Memo ('M') fields fall here and give their raw field text, which is the
                        // memo's block number in the .dbt file, whereas Jet's dBASE driver returns
                        // the memo's contents.
                        default: row[i] = s.TrimEnd(); break;
                    }
                }
                yield return row;
            }
        }

        internal static void Create(string path, List<Field> fields)
        {
            if (File.Exists(path)) throw new DAOException("Table '" + Path.GetFileNameWithoutExtension(path) + "' already exists.");
            var ms = new MemoryStream();
            int recLen = 1;
            var desc = new MemoryStream();
            foreach (var f in fields)
            {
                char kind; int len, dec = 0;
                switch ((DataTypeEnum)f.type)
                {
                    case DataTypeEnum.dbText: kind = 'C'; len = f.size > 0 ? Math.Min(f.size, 254) : 254; break;
                    case DataTypeEnum.dbDate: kind = 'D'; len = 8; break;
                    case DataTypeEnum.dbBoolean: kind = 'L'; len = 1; break;
                    case DataTypeEnum.dbByte: case DataTypeEnum.dbInteger: case DataTypeEnum.dbLong: kind = 'N'; len = 11; break;
                    case DataTypeEnum.dbCurrency: case DataTypeEnum.dbSingle: case DataTypeEnum.dbDouble: kind = 'N'; len = 20; dec = 4; break;
                    // Memo and the remaining types become 254-character text fields in this stub,
                    // whereas Jet's dBASE driver creates a memo field stored in a .dbt file.
                    default: kind = 'C'; len = 254; break;
                }
                var d = new byte[32];
                byte[] nb = Enc.GetBytes(f.name);
                Array.Copy(nb, d, Math.Min(nb.Length, 10));
                d[11] = (byte)kind; d[16] = (byte)len; d[17] = (byte)dec;
                desc.Write(d, 0, 32);
                recLen += len;
            }
            var now = DateTime.Now;
            var hdr = new byte[32];
            hdr[0] = 0x03; hdr[1] = (byte)(now.Year - 1900); hdr[2] = (byte)now.Month; hdr[3] = (byte)now.Day;
            BitConverter.GetBytes((ushort)(32 + desc.Length + 1)).CopyTo(hdr, 8);
            BitConverter.GetBytes((ushort)recLen).CopyTo(hdr, 10);
            ms.Write(hdr, 0, 32);
            desc.WriteTo(ms);
            ms.WriteByte(0x0D);
            ms.WriteByte(0x1A);
            File.WriteAllBytes(path, ms.ToArray());
        }

        internal static void Append(string path, object[] values)
        {
            var h = ReadHeader(path);
            var rec = new byte[h.RecordLength];
            for (int i = 0; i < rec.Length; i++) rec[i] = (byte)' ';
            int p = 1;
            for (int i = 0; i < h.Fields.Count; i++)
            {
                int len = h.Fields[i].size;
                object v = i < values.Length ? values[i] : DBNull.Value;
                string s = "";
                if (!Jet.IsNull(v))
                    switch (h.Kinds[i])
                    {
                        case 'N': case 'F':
                            double d = v is string ? Conversions.ToDouble(v) : Convert.ToDouble(v, CultureInfo.InvariantCulture);
                            s = d.ToString("F" + h.Decimals[i], CultureInfo.InvariantCulture);
                            s = s.Length > len ? s.Substring(0, len) : s.PadLeft(len);
                            break;
                        case 'D': s = Jet.ToDate(v).ToString("yyyyMMdd", CultureInfo.InvariantCulture); break;
                        case 'L': s = Conversions.ToBoolean(v) ? "T" : "F"; break;
                        default: s = Conversions.ToString(v); break;
                    }
                byte[] sb = Enc.GetBytes(s);
                Array.Copy(sb, 0, rec, p, Math.Min(sb.Length, len));
                p += len;
            }
            using (var fs = new FileStream(path, FileMode.Open, FileAccess.ReadWrite))
            {
                fs.Position = h.HeaderLength + (long)h.Count * h.RecordLength;
                fs.Write(rec, 0, rec.Length);
                fs.WriteByte(0x1A);
                fs.SetLength(fs.Position);
                var now = DateTime.Now;
                fs.Position = 1;
                fs.Write(new[] { (byte)(now.Year - 1900), (byte)now.Month, (byte)now.Day }, 0, 3);
                fs.Write(BitConverter.GetBytes(h.Count + 1), 0, 4);
            }
        }
    }

    internal static class Workbook
    {
        /// <summary>Each sheet becomes table "sheet$": the first row names the columns.</summary>
        internal static void Load(string path, SqliteConnection cn)
        {
            using (var st = File.Open(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (var r = ExcelReaderFactory.CreateReader(st))
            {
                do
                {
                    var data = new List<object[]>();
                    while (r.Read())
                    {
                        var row = new object[r.FieldCount];
                        bool any = false;
                        for (int i = 0; i < row.Length; i++) { row[i] = r.GetValue(i); if (!Jet.IsNull(row[i]) && Convert.ToString(row[i]) != "") any = true; }
                        if (any) data.Add(row);
                    }
                    Sheet(cn, r.Name + "$", data);
                } while (r.NextResult());
            }
        }

        static void Sheet(SqliteConnection cn, string name, List<object[]> data)
        {
            int n = 0;
            foreach (var row in data) n = Math.Max(n, row.Length);
            if (n == 0) n = 1;
            var names = new List<string>(); var types = new int[n];
            for (int i = 0; i < n; i++)
            {
                string h = data.Count > 0 && i < data[0].Length ? Convert.ToString(data[0][i]).Trim() : "";
                if (h == "" || names.Exists(x => string.Equals(x, h, StringComparison.OrdinalIgnoreCase))) h = "F" + (i + 1);
                names.Add(h);
                bool dates = true, numbers = true, some = false;
                for (int k = 1; k < data.Count; k++)
                {
                    object v = i < data[k].Length ? data[k][i] : null;
                    if (Jet.IsNull(v)) continue;
                    some = true;
                    if (!(v is DateTime)) dates = false;
                    if (!(v is double || v is int || v is long || v is decimal)) numbers = false;
                }
                // Every non-empty row below the header decides the type here, and a column that
                // mixes numbers and text becomes text. Jet's Excel driver instead guesses the type
                // from the first rows (eight by default) and gives Null for cells that don't fit
                // the guess.
                types[i] = !some ? (int)DataTypeEnum.dbText : dates ? (int)DataTypeEnum.dbDate : numbers ? (int)DataTypeEnum.dbDouble : (int)DataTypeEnum.dbText;
            }
            var sb = new StringBuilder("CREATE TABLE " + Jet.Quote(name) + " (");
            for (int i = 0; i < n; i++) sb.Append(i > 0 ? ", " : "").Append(Jet.Quote(names[i])).Append(' ').Append(Jet.Decl(types[i], 255, 0));
            Exec(cn, sb.Append(')').ToString(), null);
            var ins = new StringBuilder("INSERT INTO " + Jet.Quote(name) + " VALUES (");
            for (int i = 0; i < n; i++) ins.Append(i > 0 ? ", " : "").Append("@v" + i);
            ins.Append(')');
            for (int k = 1; k < data.Count; k++)
            {
                var vals = new object[n];
                for (int i = 0; i < n; i++)
                {
                    object v = i < data[k].Length ? data[k][i] : null;
                    vals[i] = Jet.IsNull(v) ? DBNull.Value : Jet.ToStore(Jet.Coerce(v, types[i]));
                }
                Exec(cn, ins.ToString(), vals);
            }
        }

        static void Exec(SqliteConnection cn, string sql, object[] vals)
        {
            using (var c = cn.CreateCommand())
            {
                c.CommandText = sql;
                if (vals != null) for (int i = 0; i < vals.Length; i++) c.Parameters.Add(new SqliteParameter("@v" + i, vals[i]));
                c.ExecuteNonQuery();
            }
        }
    }
}
