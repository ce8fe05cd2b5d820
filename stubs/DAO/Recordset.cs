// Stand-in for Microsoft DAO 3.6 (Jet) – only the members Dochádzkomer calls, over SQLite.
// This file: Recordset (rows are read at open; edits go straight to the table by rowid, as a Jet dynaset's do).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace DAO
{
    public class Recordset
    {
        readonly Database db;
        readonly string jetSql;
        readonly int type;
        readonly Dictionary<string, object> pars;
        string table;             // the one table the rows come from (updatable), or null
        bool hasRid;
        Dictionary<string, Field> tableCols;
        List<object[]> rows;
        List<long> rids;
        List<bool> deleted;
        int deletedCount, added, maxVisited, pos;
        internal List<Field> FieldObjects;
        int edit;                 // 0 none, 1 Edit, 2 AddNew
        object[] buf;
        bool[] dirty;
        bool closed;
        string appliedFilter;
        string findKey; int findStamp; Func<int, bool> findMatch;

        internal Recordset(Database db, string sql, int type, Dictionary<string, object> pars)
        {
            this.db = db; jetSql = sql; this.type = type; this.pars = pars;
            Load();
        }

        void Load()
        {
            rows = new List<object[]>(); rids = new List<long>(); deleted = new List<bool>();
            FieldObjects = new List<Field>();
            deletedCount = added = 0; edit = 0;
            if (db.IsDbf) LoadDbf(); else LoadSql();
            pos = 0;
            maxVisited = rows.Count > 0 ? 0 : -1;
        }

        void LoadDbf()
        {
            var m = Regex.Match(jetSql, @"\bfrom\s+(?:\[([^\]]+)\]|([^\s;]+))", RegexOptions.IgnoreCase);
            if (!m.Success) throw new DAOException("Syntax error in FROM clause.");
            table = m.Groups[1].Success ? m.Groups[1].Value : m.Groups[2].Value;   // a bracketed name is taken whole, spaces too
            string path = Dbf.PathOf(db.DbfFolder, table);
            if (!System.IO.File.Exists(path)) throw new DAOException("The Microsoft Jet database engine could not find the object '" + table + "'.");
            var d = Dbf.ReadHeader(path);
            for (int i = 0; i < d.Fields.Count; i++) FieldObjects.Add(new Field(d.Fields[i].name, d.Fields[i].type, d.Fields[i].size) { rs = this, ordinal = i });
            foreach (var r in Dbf.ReadRows(path, d)) { rows.Add(r); rids.Add(rids.Count); deleted.Add(false); }
        }

        void LoadSql()
        {
            var values = new List<object>();
            Func<string, string> param = null;
            if (pars != null)
                param = n =>
                {
                    object v;
                    if (!pars.TryGetValue(n, out v)) return null;
                    values.Add(v);
                    return "@q" + (values.Count - 1);
                };
            string sql = Jet.Translate(jetSql, null, param);
            table = SingleTable(sql);
            hasRid = false;
            if (table != null)
            {
                int s = Jet.FindTop(sql, "select");
                sql = sql.Substring(0, s + 6) + " " + Jet.Quote(table) + ".rowid AS __rid," + sql.Substring(s + 6);
                hasRid = true;
                tableCols = new Dictionary<string, Field>(StringComparer.OrdinalIgnoreCase);
                foreach (var f in db.Columns(table)) if (!tableCols.ContainsKey(f.name)) tableCols[f.name] = f;
            }
            using (var c = db.Cmd(sql))
            {
                for (int i = 0; i < values.Count; i++) c.Parameters.Add(new SqliteParameter("@q" + i, Jet.ToStore(values[i])));
                SqliteDataReader r;
                try { r = c.ExecuteReader(); }
                catch (SqliteException e) { throw new DAOException(e.Message); }
                using (r)
                {
                    int first = hasRid ? 1 : 0, n = r.FieldCount - first;
                    var types = new short[n];
                    for (int i = 0; i < n; i++)
                    {
                        short t; int size; bool counter;
                        Jet.ParseDecl(r.GetDataTypeName(i + first), out t, out size, out counter);
                        types[i] = t;
                        FieldObjects.Add(new Field(r.GetName(i + first), t, size) { rs = this, ordinal = i, counter = counter, attributes = counter ? 17 : 0 });
                    }
                    while (r.Read())
                    {
                        var row = new object[n];
                        for (int i = 0; i < n; i++) row[i] = Jet.FromStore(r.GetValue(i + first), types[i]);
                        rows.Add(row);
                        rids.Add(hasRid ? r.GetInt64(0) : rows.Count - 1);
                        deleted.Add(false);
                    }
                }
            }
        }

        /// <summary>The table of a plain one-table SELECT, whose rows can be edited.</summary>
        static string SingleTable(string sql)
        {
            if (!Regex.IsMatch(sql, @"^\s*select\s", RegexOptions.IgnoreCase)) return null;
            if (Regex.IsMatch(sql, @"^\s*select\s+distinct\b", RegexOptions.IgnoreCase)) return null;
            int f = Jet.FindTop(sql, "from");
            if (f < 0) return null;
            // aggregates of the select list itself (not of a subquery in it) make a read-only set
            string list = sql.Substring(0, f), prev;
            do { prev = list; list = Regex.Replace(list, @"\([^()]*\)", m0 => Regex.IsMatch(m0.Value, @"^\(\s*select\b", RegexOptions.IgnoreCase) ? "0" : m0.Value.Replace("(", "\u0001").Replace(")", "\u0002")); } while (list != prev);
            list = list.Replace("\u0001", "(").Replace("\u0002", ")");
            if (Regex.IsMatch(list, @"\b(sum|min|max|count|avg|first|last)\s*\(", RegexOptions.IgnoreCase)) return null;
            if (Jet.FindTop(sql, "group", f) >= 0 || Jet.FindTop(sql, "union", f) >= 0) return null;
            var m = Regex.Match(sql.Substring(f + 4), @"^\s*(""(?:[^""]|"""")+""|[\w$]+)\s*(?:$|;|\b(where|order|having)\b)", RegexOptions.IgnoreCase);
            if (!m.Success) return null;
            string t = m.Groups[1].Value;
            return t.StartsWith("\"") ? t.Substring(1, t.Length - 2).Replace("\"\"", "\"") : t;
        }

        void Check() { if (closed) throw new DAOException("Object invalid or no longer set."); }

        bool Current { get { return pos >= 0 && pos < rows.Count && !deleted[pos]; } }

        internal object GetValue(int i)
        {
            Check();
            if (edit != 0) return buf[i];
            if (pos >= 0 && pos < rows.Count && deleted[pos]) throw new DAOException("Record is deleted.");
            if (!Current) throw new DAOException("No current record.");
            return rows[pos][i];
        }

        internal void SetValue(int i, object v)
        {
            Check();
            if (edit == 0) throw new DAOException("Update or CancelUpdate without AddNew or Edit.");
            var f = FieldObjects[i];
            buf[i] = f.type == 0 ? (v is Field ? ((Field)v).Value : v) : Jet.Coerce(v, f.type);
            dirty[i] = true;
        }

        // ---------- DAO members ----------
        public Fields Fields { get { Check(); return new Fields(this); } }

        /// <summary>Default member: rs(i), rs("name"), rs!name give the field; assigning sets its value.</summary>
        public object this[object Item]
        {
            get { return Fields[Item]; }
            set { Fields[Item].Value = value is Field ? ((Field)value).Value : value; }
        }

        public string Name { get { return jetSql.Length > 256 ? jetSql.Substring(0, 256) : jetSql; } }

        public bool EOF { get { Check(); return pos >= rows.Count || rows.Count == 0; } }

        public bool BOF { get { Check(); return pos < 0 || rows.Count == 0; } }

        public bool NoMatch { get; private set; }

        public string Filter { get; set; }

        public int RecordCount
        {
            get
            {
                Check();
                int total = rows.Count - deletedCount;
                if (type == (int)RecordsetTypeEnum.dbOpenTable) return total;
                return Math.Max(0, Math.Min(total, maxVisited + 1 - deletedCount + added));
            }
        }

        public int AbsolutePosition
        {
            get
            {
                Check();
                if (!Current) return -1;
                int k = pos;
                for (int i = 0; i < pos; i++) if (deleted[i]) k--;
                return k;
            }
            set
            {
                Check();
                int k = value;
                for (int i = 0; i < rows.Count; i++)
                {
                    if (deleted[i]) continue;
                    if (k-- == 0) { Go(i); return; }
                }
                throw new DAOException("Invalid argument.");
            }
        }

        void Go(int i) { pos = i; edit = 0; if (pos > maxVisited && pos < rows.Count) maxVisited = pos; }

        int NextLive(int i, int dir) { while (i >= 0 && i < rows.Count && deleted[i]) i += dir; return i; }

        public void MoveFirst()
        {
            Check();
            int i = NextLive(0, 1);
            if (i >= rows.Count) throw new DAOException("No current record.");
            Go(i);
        }

        public void MoveLast(object Options = null)
        {
            Check();
            int i = NextLive(rows.Count - 1, -1);
            if (i < 0) throw new DAOException("No current record.");
            Go(i);
            maxVisited = rows.Count - 1;
        }

        public void MoveNext()
        {
            Check();
            if (EOF) throw new DAOException("No current record.");
            Go(NextLive(pos + 1, 1));
        }

        public void MovePrevious()
        {
            Check();
            if (BOF) throw new DAOException("No current record.");
            Go(NextLive(pos - 1, -1));
        }

        public void FindFirst(string Criteria) { Find(Criteria, 0, 1); }
        public void FindNext(string Criteria) { Find(Criteria, pos < 0 ? 0 : pos + 1, 1); }
        public void FindLast(string Criteria) { Find(Criteria, rows.Count - 1, -1); }

        void Find(string crit, int start, int dir)
        {
            Check();
            var m = Matcher(crit);
            for (int i = start; i >= 0 && i < rows.Count; i += dir)
                if (!deleted[i] && m(i)) { Go(i); NoMatch = false; return; }
            NoMatch = true;
        }

        /// <summary>Which rows a Jet criterion holds for.</summary>
        Func<int, bool> Matcher(string crit)
        {
            if (findMatch != null && findKey == crit && findStamp == db.Stamp) return findMatch;
            Func<int, bool> result = null;
            if (!db.IsDbf && hasRid)
            {
                // ask the table itself: one query for the whole set
                try
                {
                    var set = new HashSet<long>();
                    using (var c = db.Cmd("SELECT rowid FROM " + Jet.Quote(table) + " WHERE " + Jet.Translate(crit)))
                    using (var r = c.ExecuteReader()) while (r.Read()) set.Add(r.GetInt64(0));
                    result = i => set.Contains(rids[i]);
                }
                catch (SqliteException) { }
            }
            if (result == null) result = RowMatcher(crit);
            findKey = crit; findStamp = db.Stamp; findMatch = result;
            return result;
        }

        static SqliteConnection scratch;

        /// <summary>Evaluates the criterion on each row's values in SQLite.</summary>
        Func<int, bool> RowMatcher(string crit)
        {
            var used = new List<int>();
            string expr = Jet.Translate(crit, (qual, name) =>
            {
                int idx = FieldObjects.FindIndex(f => string.Equals(f.name, name, StringComparison.OrdinalIgnoreCase));
                if (idx < 0) return null;
                if (!used.Contains(idx)) used.Add(idx);
                var t = FieldObjects[idx].type;
                return t == (int)DataTypeEnum.dbText || t == (int)DataTypeEnum.dbMemo ? "(@c" + idx + " COLLATE JETTEXT)" : "@c" + idx;
            });
            SqliteConnection cn = db.Cn;
            if (cn == null)
            {
                if (scratch == null) { scratch = new SqliteConnection("Data Source=:memory:"); scratch.Open(); }
                cn = scratch;
            }
            var cmd = cn.CreateCommand();
            cmd.CommandText = "SELECT CASE WHEN (" + expr + ") THEN 1 ELSE 0 END";
            var ps = new Dictionary<int, SqliteParameter>();
            foreach (int u in used) { var p = new SqliteParameter("@c" + u); cmd.Parameters.Add(p); ps[u] = p; }
            return i =>
            {
                foreach (var kv in ps) kv.Value.Value = Jet.ToStore(rows[i][kv.Key]);
                try { return Convert.ToInt64(cmd.ExecuteScalar()) == 1; }
                catch (SqliteException e) { throw new DAOException(e.Message); }
            };
        }

        public Recordset OpenRecordset(object Type = null, object Options = null)
        {
            Check();
            var r = new Recordset(db, jetSql, Type == null ? type : Convert.ToInt32(Type), pars);
            string f = !string.IsNullOrEmpty(Filter) ? Filter : appliedFilter;
            if (!string.IsNullOrEmpty(f)) r.ApplyFilter(f);
            return r;
        }

        void ApplyFilter(string f)
        {
            appliedFilter = f;
            var m = Matcher(f);
            var nr = new List<object[]>(); var nid = new List<long>();
            for (int i = 0; i < rows.Count; i++) if (m(i)) { nr.Add(rows[i]); nid.Add(rids[i]); }
            rows = nr; rids = nid;
            deleted = new List<bool>(new bool[rows.Count]);
            findMatch = null;
            pos = 0; maxVisited = rows.Count > 0 ? 0 : -1;
        }

        /// <summary>
        /// NewQueryDef is ignored, so the same SQL and parameters run again; in DAO it names a
        /// QueryDef whose definition the requery uses instead.
        /// </summary>
        public void Requery(object NewQueryDef = null)
        {
            Check();
            Load();
            if (appliedFilter != null) ApplyFilter(appliedFilter);
        }

        /// <summary>
        /// The recordset type is never consulted before an edit, so a snapshot opened on a single
        /// table can take AddNew, Edit and Delete here as well; a DAO snapshot is read-only and
        /// refuses them.
        /// </summary>
        public void AddNew()
        {
            Check();
            if (table == null) throw new DAOException("Cannot update. Database or object is read-only.");
            buf = new object[FieldObjects.Count];
            dirty = new bool[buf.Length];
            for (int i = 0; i < buf.Length; i++)
            {
                Field tf = null;
                buf[i] = tableCols != null && tableCols.TryGetValue(FieldObjects[i].name, out tf) ? tf.DefaultFor() : DBNull.Value;
                // Jet numbers a counter column at AddNew already, so its value can be read before Update.
                if ((object)tf != null && tf.attributes == 17) buf[i] = Convert.ToInt32(db.Scalar("SELECT IFNULL(MAX(" + Jet.Quote(tf.name) + "), 0) + 1 FROM " + Jet.Quote(table)));
            }
            edit = 2;
        }

        public void Edit()
        {
            Check();
            if (table == null) throw new DAOException("Cannot update. Database or object is read-only.");
            if (!Current) throw new DAOException("No current record.");
            buf = (object[])rows[pos].Clone();
            dirty = new bool[buf.Length];
            edit = 1;
        }

        public void CancelUpdate(object UpdateType = null) { Check(); edit = 0; }

        public void Update(object UpdateType = null, object Force = null)
        {
            Check();
            if (edit == 0) throw new DAOException("Update or CancelUpdate without AddNew or Edit.");
            if (db.IsDbf)
            {
                if (edit != 2) throw new DAOException("Operation is not supported for this type of object.");
                Dbf.Append(Dbf.PathOf(db.DbfFolder, table), buf);
                Added(rows.Count);
            }
            else if (edit == 2) Insert();
            else
            {
                var sets = new StringBuilder(); var args = new List<object>();
                var seen = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                for (int i = 0; i < buf.Length; i++)
                {
                    string n = FieldObjects[i].name;
                    if (!dirty[i] || !tableCols.ContainsKey(n) || !seen.Add(n)) continue;
                    args.Add(buf[i]);
                    sets.Append(sets.Length > 0 ? ", " : "").Append(Jet.Quote(n)).Append("=@a").Append(args.Count - 1);
                }
                if (sets.Length > 0)
                {
                    args.Add(rids[pos]);
                    Run("UPDATE " + Jet.Quote(table) + " SET " + sets + " WHERE rowid=@a" + (args.Count - 1), args);
                }
                rows[pos] = buf;
            }
            edit = 0;
            db.Changed(false);
        }

        void Insert()
        {
            var cols = new StringBuilder(); var vals = new StringBuilder(); var args = new List<object>();
            var seen = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (var tf in tableCols.Values)
            {
                if (tf.attributes != 17) continue;     // a counter column: numbered here when not given
                int i = FieldObjects.FindIndex(f => string.Equals(f.name, tf.name, StringComparison.OrdinalIgnoreCase));
                object next = db.Scalar("SELECT IFNULL(MAX(" + Jet.Quote(tf.name) + "), 0) + 1 FROM " + Jet.Quote(table));
                if (i >= 0) { if (Jet.IsNull(buf[i])) buf[i] = Convert.ToInt32(next); continue; }
                args.Add(next); seen.Add(tf.name);
                cols.Append(cols.Length > 0 ? ", " : "").Append(Jet.Quote(tf.name));
                vals.Append(vals.Length > 0 ? ", " : "").Append("@a").Append(args.Count - 1);
            }
            for (int i = 0; i < buf.Length; i++)
            {
                string n = FieldObjects[i].name;
                if (Jet.IsNull(buf[i]) || !tableCols.ContainsKey(n) || !seen.Add(n)) continue;
                args.Add(buf[i]);
                cols.Append(cols.Length > 0 ? ", " : "").Append(Jet.Quote(n));
                vals.Append(vals.Length > 0 ? ", " : "").Append("@a").Append(args.Count - 1);
            }
            string sql = cols.Length == 0 ? "INSERT INTO " + Jet.Quote(table) + " DEFAULT VALUES"
                : "INSERT INTO " + Jet.Quote(table) + " (" + cols + ") VALUES (" + vals + ")";
            Run(sql, args);
            Added(Convert.ToInt64(db.Scalar("SELECT last_insert_rowid()")));
        }

        void Added(long rid)
        {
            int before = rows.Count;
            rows.Add(buf); rids.Add(rid); deleted.Add(false);
            added++;
            if (pos >= before) pos = rows.Count;   // was at EOF: stays there
        }

        void Run(string sql, List<object> args)
        {
            try { db.Exec(sql, args.ToArray()); }
            catch (SqliteException e) { throw new DAOException(e.Message); }
        }

        public void Delete(object Options = null)
        {
            Check();
            if (table == null || db.IsDbf) throw new DAOException("Cannot update. Database or object is read-only.");
            if (!Current) throw new DAOException("No current record.");
            Run("DELETE FROM " + Jet.Quote(table) + " WHERE rowid=@a0", new List<object> { rids[pos] });
            deleted[pos] = true;
            deletedCount++;
            edit = 0;
            db.Changed(false);
        }

        public void Close() { closed = true; edit = 0; }
    }
}
