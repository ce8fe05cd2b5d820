// Stand-in for Microsoft DAO 3.6 (Jet) – only the members Dochádzkomer calls, over SQLite.
// This file: DBEngine, Workspace, Database, QueryDef, Properties.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace DAO
{
    public class DBEngine
    {
        internal readonly List<Database> Open = new List<Database>();
        readonly Workspaces workspaces;

        public DBEngine() { Jet.Register(); workspaces = new Workspaces(new Workspace(this)); }

        public Workspaces Workspaces { get { return workspaces; } }

        /// <param name="Options">True opens exclusively (not enforced)</param>
        /// <param name="Connect">";PWD=…" (accepted), "dBASE III"/"dBASE IV" (a folder of .dbf files), "Excel 5.0" (a workbook)</param>
        public Database OpenDatabase(string Name, object Options = null, object ReadOnly = null, object Connect = null)
        {
            // ReadOnly is ignored in this stub, so writes still succeed, whereas DAO refuses
            // writes to a database opened read-only.
            string connect = Connect == null ? "" : Convert.ToString(Connect);
            string path = Jet.ResolvePath(Name);
            string kind = connect.Split(';')[0].Trim();
            Database db;
            if (kind.StartsWith("dBASE", StringComparison.OrdinalIgnoreCase))
            {
                if (!Directory.Exists(path)) throw new DAOException("'" + Name + "' isn't a valid path.");
                db = new Database(this, Name, path, null) { DbfFolder = path };
            }
            else if (kind.StartsWith("Excel", StringComparison.OrdinalIgnoreCase))
            {
                if (!File.Exists(path)) throw new DAOException("Could not find file '" + Name + "'.");
                // The workbook is copied into an in-memory database, so changes made through this
                // Database never reach the file, whereas Jet's Excel driver writes inserts and
                // updates back into the workbook.
                var cn = new SqliteConnection("Data Source=:memory:");
                cn.Open();
                Workbook.Load(path, cn);
                db = new Database(this, Name, path, cn);
            }
            else
            {
                if (!File.Exists(path)) throw new DAOException("Could not find file '" + Name + "'.");
                db = new Database(this, Name, path, Connection(path));
            }
            Open.Add(db);
            return db;
        }

        internal static SqliteConnection Connection(string path)
        {
            var cn = new SqliteConnection("Data Source=" + path + ";Version=3");
            cn.Open();
            using (var c = cn.CreateCommand()) { c.CommandText = "PRAGMA busy_timeout=5000"; c.ExecuteNonQuery(); }
            return cn;
        }

        /// <summary>Creates an empty database file (fails if it exists, as DAO does).</summary>
        public Database CreateDatabase(string Name, object Locale = null, object Options = null)
        {
            // Locale and Options are ignored in this stub, whereas in DAO they set the new
            // database's collating order and its file version or encryption.
            string path = Name.Replace('\\', Path.DirectorySeparatorChar);
            string dir = Path.GetDirectoryName(path);
            if (!string.IsNullOrEmpty(dir)) path = Path.Combine(Jet.ResolvePath(dir), Path.GetFileName(path));
            if (File.Exists(Jet.ResolvePath(path))) throw new DAOException("Database already exists.");
            var db = new Database(this, Name, path, Connection(path));
            db.EnsureMeta();
            Open.Add(db);
            return db;
        }

        /// <summary>Copies the database to a new file (which must not exist), compacted.</summary>
        public void CompactDatabase(string SrcName, string DstName, object DstLocale = null, object Options = null, object SrcLocale = null)
        {
            // DstLocale, Options and SrcLocale are ignored here, whereas DAO uses them to set the
            // compacted copy's collating order, version and encryption.
            string src = Jet.ResolvePath(SrcName);
            string dst = DstName.Replace('\\', Path.DirectorySeparatorChar);
            string dir = Path.GetDirectoryName(dst);
            if (!string.IsNullOrEmpty(dir)) dst = Path.Combine(Jet.ResolvePath(dir), Path.GetFileName(dst));
            if (!File.Exists(src)) throw new DAOException("Could not find file '" + SrcName + "'.");
            if (File.Exists(Jet.ResolvePath(dst))) throw new DAOException("Database already exists.");
            File.Copy(src, dst);
            using (var cn = Connection(dst))
            using (var c = cn.CreateCommand()) { c.CommandText = "VACUUM"; c.ExecuteNonQuery(); }
        }
    }

    public class Workspaces : IEnumerable
    {
        readonly Workspace ws;
        internal Workspaces(Workspace w) { ws = w; }
        public Workspace this[object Item]
        {
            get
            {
                // This stub has only the default workspace, so Count stays 1 and any index but 0
                // fails, whereas DAO's Workspaces collection also holds the workspaces added with
                // CreateWorkspace.
                if (Convert.ToInt32(Item) != 0) throw new DAOException("Item not found in this collection.");
                return ws;
            }
        }
        public int Count { get { return 1; } }
        public IEnumerator GetEnumerator() { return new[] { ws }.GetEnumerator(); }
    }

    /// <summary>Transactions span every database open at BeginTrans, as in a DAO workspace.
    /// A database joins at its first write, so reading connections to the same file hold no lock.</summary>
    public class Workspace
    {
        readonly DBEngine engine;
        readonly List<List<Database>> levels = new List<List<Database>>();
        internal Workspace(DBEngine e) { engine = e; }

        public void BeginTrans()
        {
            var dbs = new List<Database>();
            foreach (var db in engine.Open)
            {
                if (db.Cn == null || db.Closed) continue;
                db.TransDepth++;
                dbs.Add(db);
            }
            levels.Add(dbs);
        }

        public void CommitTrans(object Options = null) { End(true); }

        public void Rollback() { End(false); }

        void End(bool commit)
        {
            if (levels.Count == 0) throw new DAOException("You tried to commit or rollback a transaction without first beginning a transaction.");
            var dbs = levels[levels.Count - 1];
            levels.RemoveAt(levels.Count - 1);
            foreach (var db in dbs)
            {
                if (db.Closed) continue;
                db.TransDepth--;
                // Here an inner Rollback only lowers the depth, and its changes stay until the
                // outermost level ends, whereas DAO discards the changes made since the matching
                // BeginTrans.
                if (db.TransDepth > 0 || !db.Begun) continue;   // nested levels end with the outermost
                db.Begun = false;
                using (var c = db.Cn.CreateCommand()) { c.CommandText = commit ? "COMMIT" : "ROLLBACK"; c.ExecuteNonQuery(); }
                db.Changed(true);
            }
        }
    }

    public class Database
    {
        internal readonly DBEngine Engine;
        internal SqliteConnection Cn;
        internal string DbfFolder;
        internal bool Closed;
        internal int TransDepth;
        internal bool Begun;
        internal int Stamp, SchemaStamp;
        readonly string name;
        HashSet<string> allColumns; int allColumnsStamp = -1;

        internal Database(DBEngine e, string name, string path, SqliteConnection cn) { Engine = e; this.name = name; Cn = cn; }

        public string Name { get { return name; } }
        internal bool IsDbf { get { return DbfFolder != null; } }

        internal void Changed(bool schema) { Stamp++; if (schema) SchemaStamp++; }

        // ---------- low level ----------
        internal SqliteCommand Cmd(string sql, params object[] args)
        {
            Check();
            var c = Cn.CreateCommand();
            c.CommandText = sql;
            for (int i = 0; i < args.Length; i++) c.Parameters.Add(new SqliteParameter("@a" + i, Jet.ToStore(args[i])));
            return c;
        }

        internal int Exec(string sql, params object[] args)
        {
            if (TransDepth > 0 && !Begun) { using (var b = Cmd("BEGIN")) b.ExecuteNonQuery(); Begun = true; }
            using (var c = Cmd(sql, args)) return c.ExecuteNonQuery();
        }

        internal object Scalar(string sql, params object[] args) { using (var c = Cmd(sql, args)) return c.ExecuteScalar(); }

        internal void Check() { if (Closed) throw new DAOException("Object invalid or no longer set."); }

        internal void EnsureMeta()
        {
            if (IsDbf) return;
            Exec("CREATE TABLE IF NOT EXISTS MSysDaoFields(tbl TEXT COLLATE NOCASE, fld TEXT COLLATE NOCASE, azl INTEGER, dflt, PRIMARY KEY(tbl, fld))");
            Exec("CREATE TABLE IF NOT EXISTS MSysDaoProps(idx INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT COLLATE NOCASE UNIQUE, type INTEGER, value)");
        }

        internal bool HasTable(string t)
        {
            return Scalar("SELECT count(*) FROM sqlite_master WHERE type='table' AND name=@a0 COLLATE NOCASE", t) is long l && l > 0;
        }

        internal List<string> TableNames()
        {
            Check();
            if (IsDbf) return Dbf.TableNames(DbfFolder);
            var l = new List<string>();
            using (var c = Cmd("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'MSysDao%' ORDER BY rowid"))
            using (var r = c.ExecuteReader()) while (r.Read()) l.Add(r.GetString(0));
            return l;
        }

        /// <summary>The stored columns of a table, in definition order.</summary>
        internal List<Field> Columns(string table)
        {
            var list = new List<Field>();
            if (IsDbf) { foreach (var f in Dbf.ReadHeader(Dbf.PathOf(DbfFolder, table)).Fields) list.Add(f); return list; }
            using (var c = Cmd("PRAGMA table_info(" + Jet.Quote(table) + ")"))
            using (var r = c.ExecuteReader())
                while (r.Read())
                {
                    short t; int size; bool counter;
                    Jet.ParseDecl(r.IsDBNull(2) ? "" : r.GetString(2), out t, out size, out counter);
                    list.Add(new Field(r.GetString(1), t, size) { attributes = counter ? 17 : (t == (int)DataTypeEnum.dbText || t == (int)DataTypeEnum.dbMemo ? 2 : 1) });
                }
            if (list.Count > 0 && HasTable("MSysDaoFields"))
                using (var c = Cmd("SELECT fld, azl, dflt FROM MSysDaoFields WHERE tbl=@a0", table))
                using (var r = c.ExecuteReader())
                    while (r.Read())
                    {
                        var f = list.Find(x => string.Equals(x.name, r.GetString(0), StringComparison.OrdinalIgnoreCase));
                        if (f is null) continue;
                        f.allowZeroLength = !r.IsDBNull(1) && r.GetInt64(1) != 0;
                        f.defaultValue = r.IsDBNull(2) ? null : r.GetValue(2);
                    }
            return list;
        }

        internal void SetMeta(string table, string field, bool azl, object dflt)
        {
            EnsureMeta();
            Exec("INSERT OR REPLACE INTO MSysDaoFields(tbl, fld, azl, dflt) VALUES(@a0, @a1, @a2, @a3)", table, field, azl ? 1 : 0, dflt == null ? DBNull.Value : (object)Convert.ToString(dflt, CultureInfo.InvariantCulture));
        }

        internal bool IsColumnAnywhere(string col)
        {
            if (allColumns == null || allColumnsStamp != SchemaStamp)
            {
                allColumns = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                foreach (var t in TableNames()) foreach (var f in Columns(t)) allColumns.Add(f.name);
                allColumnsStamp = SchemaStamp;
            }
            return allColumns.Contains(col);
        }

        // ---------- DAO members ----------
        public TableDefs TableDefs { get { Check(); return new TableDefs(this); } }

        public Properties Properties { get { Check(); return new Properties(this); } }

        /// <summary>
        /// This stub always gives 1033, whatever the file holds, whereas DAO reports the collating
        /// order the database was created with.
        /// </summary>
        public short CollatingOrder { get { return 1033; } }

        public TableDef CreateTableDef(object Name = null, object Attributes = null, object SourceTableName = null, object Connect = null)
        {
            // Attributes, SourceTableName and Connect are ignored in this stub, whereas DAO uses
            // them to define an attached (linked) table.
            return new TableDef(Name == null ? "" : Convert.ToString(Name));
        }

        public QueryDef CreateQueryDef(object Name = null, object SQLText = null)
        {
            Check();
            // The name is ignored, so the query is never saved in the database, whereas DAO
            // appends a QueryDef created with a name to the database's QueryDefs collection.
            return new QueryDef(this, Convert.ToString(SQLText));
        }

        public Property CreateProperty(object Name = null, object Type = null, object Value = null, object DDL = null)
        {
            int t = Type == null ? (int)DataTypeEnum.dbText : Convert.ToInt32(Type);
            return new Property(null, Convert.ToString(Name), t, Jet.Coerce(Value, t));
        }

        public Recordset OpenRecordset(string Name, object Type = null, object Options = null, object LockEdit = null)
        {
            Check();
            int type = Type == null ? 0 : Convert.ToInt32(Type);
            string s = Name.Trim();
            if (!Regex.IsMatch(s, @"^(select|parameters)\b", RegexOptions.IgnoreCase))
            {
                if (type == 0) type = (int)RecordsetTypeEnum.dbOpenTable;   // a bare table name opens a table-type recordset
                s = "SELECT * FROM [" + s.Trim('[', ']') + "]";
            }
            else if (type == 0) type = (int)RecordsetTypeEnum.dbOpenDynaset;
            // Options and LockEdit are ignored in this stub, whereas in DAO they make the
            // recordset read-only or append-only, or choose its locking.
            return new Recordset(this, s, type, null);
        }

        public void Execute(string Query, object Options = null)
        {
            Check();
            if (IsDbf) throw new DAOException("Operation is not supported for this type of object.");
            string sql = Jet.Translate(Query);
            var m = Regex.Match(sql, @"^\s*alter\s+table\s+(""[^""]+""|\S+)\s+drop\s+column\s+(""[^""]+""|\S+)\s*;?\s*$", RegexOptions.IgnoreCase);
            if (m.Success) { DropColumn(m.Groups[1].Value.Trim('"'), m.Groups[2].Value.Trim('"')); return; }
            m = Regex.Match(sql, @"^\s*drop\s+table\s+(""[^""]+""|\S+)\s*;?\s*$", RegexOptions.IgnoreCase);
            if (m.Success) { DropTable(m.Groups[1].Value.Trim('"')); return; }
            Exec(sql);
            Changed(Regex.IsMatch(sql, @"^\s*(create|alter|drop)\b", RegexOptions.IgnoreCase));
        }

        internal void DropTable(string table)
        {
            if (IsDbf) { File.Delete(Dbf.PathOf(DbfFolder, table)); Changed(true); return; }
            if (!HasTable(table)) throw new DAOException("Item not found in this collection.");
            Exec("DROP TABLE " + Jet.Quote(table));
            if (HasTable("MSysDaoFields")) Exec("DELETE FROM MSysDaoFields WHERE tbl=@a0", table);
            Changed(true);
        }

        internal void DropColumn(string table, string col)
        {
            // indexes holding the column go with it, as in Jet
            var idx = new List<string>();
            using (var c = Cmd("SELECT il.name FROM pragma_index_list(@a0) il WHERE EXISTS (SELECT 1 FROM pragma_index_info(il.name) ii WHERE ii.name=@a1 COLLATE NOCASE)", table, col))
            using (var r = c.ExecuteReader()) while (r.Read()) idx.Add(r.GetString(0));
            foreach (var i in idx) Exec("DROP INDEX " + Jet.Quote(i));
            Exec("ALTER TABLE " + Jet.Quote(table) + " DROP COLUMN " + Jet.Quote(col));
            if (HasTable("MSysDaoFields")) Exec("DELETE FROM MSysDaoFields WHERE tbl=@a0 AND fld=@a1", table, col);
            Changed(true);
        }

        /// <summary>
        /// This stub only checks that the database is open and keeps no password, whereas DAO
        /// changes the database password.
        /// </summary>
        public void NewPassword(string bstrOld, string bstrNew) { Check(); }

        public void Close()
        {
            if (Closed) return;
            Closed = true;
            Engine.Open.Remove(this);
            if (Cn != null) { Cn.Close(); Cn.Dispose(); Cn = null; }
        }
    }

    public class QueryDef
    {
        readonly Database db;
        readonly string body;
        readonly Parameters parameters = new Parameters();

        internal QueryDef(Database db, string sql)
        {
            this.db = db;
            body = sql;
            var m = Regex.Match(sql, @"^\s*PARAMETERS\s+(.*?);", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            if (m.Success)
            {
                body = sql.Substring(m.Length);
                foreach (var decl in m.Groups[1].Value.Split(','))
                {
                    var d = decl.Trim();
                    string pname, ptype;
                    if (d.StartsWith("[")) { int j = d.IndexOf(']'); pname = d.Substring(1, j - 1); ptype = d.Substring(j + 1).Trim(); }
                    else { int j = d.IndexOfAny(new[] { ' ', '\t' }); pname = j < 0 ? d : d.Substring(0, j); ptype = j < 0 ? "" : d.Substring(j + 1).Trim(); }
                    parameters.Add(new Parameter(pname, TypeOf(ptype)));
                }
            }
            // Jet takes a bracketed name that is no column for a parameter too
            foreach (Match b in Regex.Matches(body, @"\[([^\]]+)\]"))
            {
                string n = b.Groups[1].Value;
                if (parameters.Find(n) == null && !db.IsColumnAnywhere(n) && !db.HasTable(n)) parameters.Add(new Parameter(n, 0));
            }
        }

        static int TypeOf(string t)
        {
            t = t.ToLowerInvariant();
            if (t.StartsWith("short") || t.StartsWith("integer") || t.StartsWith("smallint")) return (int)DataTypeEnum.dbInteger;
            if (t.StartsWith("long") || t.StartsWith("int")) return (int)DataTypeEnum.dbLong;
            if (t.StartsWith("date") || t.StartsWith("time")) return (int)DataTypeEnum.dbDate;
            if (t.StartsWith("text") || t.StartsWith("char") || t.StartsWith("varchar") || t.StartsWith("string")) return (int)DataTypeEnum.dbText;
            if (t.StartsWith("currency") || t.StartsWith("money")) return (int)DataTypeEnum.dbCurrency;
            if (t.StartsWith("double") || t.StartsWith("float") || t.StartsWith("ieeedouble")) return (int)DataTypeEnum.dbDouble;
            if (t.StartsWith("single") || t.StartsWith("real") || t.StartsWith("ieeesingle")) return (int)DataTypeEnum.dbSingle;
            if (t.StartsWith("bit") || t.StartsWith("yesno") || t.StartsWith("logical") || t.StartsWith("bool")) return (int)DataTypeEnum.dbBoolean;
            if (t.StartsWith("byte")) return (int)DataTypeEnum.dbByte;
            return 0;
        }

        public Parameters Parameters { get { return parameters; } }

        public string SQL { get { return body; } }

        public Recordset OpenRecordset(object Type = null, object Options = null, object LockEdit = null)
        {
            db.Check();
            int type = Type == null ? (int)RecordsetTypeEnum.dbOpenDynaset : Convert.ToInt32(Type);
            var values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            foreach (Parameter p in parameters) values[p.Name] = p.Value;
            return new Recordset(db, body, type, values);
        }

        public void Close() { }
    }

    public class Parameters : IEnumerable
    {
        readonly List<Parameter> list = new List<Parameter>();
        internal void Add(Parameter p) { list.Add(p); }
        internal Parameter Find(string n) { return list.Find(p => string.Equals(p.Name, n, StringComparison.OrdinalIgnoreCase)); }
        public Parameter this[object Item]
        {
            get
            {
                if (Item is string) return Find((string)Item) ?? throw new DAOException("Item not found in this collection.");
                int i = Convert.ToInt32(Item);
                if (i < 0 || i >= list.Count) throw new DAOException("Item not found in this collection.");
                return list[i];
            }
        }
        public int Count { get { return list.Count; } }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class Parameter
    {
        readonly string name; readonly int type; object value = DBNull.Value;
        internal Parameter(string n, int t) { name = n; type = t; }
        public string Name { get { return name; } }
        public object Value { get { return value; } set { this.value = type == 0 ? (value is Field ? ((Field)value).Value : value) : Jet.Coerce(value, type); } }
    }

    public class Properties : IEnumerable
    {
        readonly Database db;
        internal Properties(Database d) { db = d; }

        List<Property> Load()
        {
            var l = new List<Property>();
            if (db.IsDbf || !db.HasTable("MSysDaoProps")) return l;
            using (var c = db.Cmd("SELECT name, type, value FROM MSysDaoProps ORDER BY idx"))
            using (var r = c.ExecuteReader())
                while (r.Read())
                {
                    int t = (int)r.GetInt64(1);
                    l.Add(new Property(db, r.GetString(0), t, Jet.FromStore(r.GetValue(2), t)));
                }
            return l;
        }

        public Property this[object Item]
        {
            get
            {
                var l = Load();
                if (Item is string)
                {
                    var p = l.Find(x => string.Equals(x.Name, (string)Item, StringComparison.OrdinalIgnoreCase));
                    if (p == null) throw new DAOException("Property not found.");
                    return p;
                }
                int i = Convert.ToInt32(Item);
                if (i < 0 || i >= l.Count) throw new DAOException("Item not found in this collection.");
                return l[i];
            }
        }

        public int Count { get { return Load().Count; } }

        public void Append(object Object)
        {
            var p = (Property)Object;
            db.EnsureMeta();
            if (db.Scalar("SELECT count(*) FROM MSysDaoProps WHERE name=@a0", p.Name) is long n && n > 0)
                throw new DAOException("Can't append.  An object with that name already exists in the collection.");
            db.Exec("INSERT INTO MSysDaoProps(name, type, value) VALUES(@a0, @a1, @a2)", p.Name, p.Type, p.Value);
            p.Bind(db);
        }

        public void Refresh() { }

        public IEnumerator GetEnumerator() { return Load().GetEnumerator(); }
    }

    public class Property
    {
        Database db; readonly string name; readonly int type; object value;
        internal Property(Database d, string n, int t, object v) { db = d; name = n; type = t; value = v; }
        internal void Bind(Database d) { db = d; }
        public string Name { get { return name; } }
        public short Type { get { return (short)type; } }
        public object Value
        {
            get { return value; }
            set
            {
                var v = Jet.Coerce(value, type);
                if (db != null) db.Exec("UPDATE MSysDaoProps SET value=@a1 WHERE name=@a0", name, v);
                this.value = v;
            }
        }
    }
}
