// Stand-in for Microsoft DAO 3.6 (Jet) – only the members Dochádzkomer calls, over SQLite.
// This file: TableDefs, TableDef, Fields, Field, Indexes, Index.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Reflection;
using System.Text;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;

namespace DAO
{
    public class TableDefs : IEnumerable
    {
        readonly Database db;
        readonly List<string> names;
        internal TableDefs(Database d) { db = d; names = d.TableNames(); }

        public TableDef this[object Item]
        {
            get
            {
                string n;
                if (Item is string)
                {
                    n = names.Find(x => string.Equals(x, (string)Item, StringComparison.OrdinalIgnoreCase));
                    if (n == null && db.IsDbf && ((string)Item).EndsWith(".dbf", StringComparison.OrdinalIgnoreCase))
                        n = names.Find(x => string.Equals(x + ".dbf", (string)Item, StringComparison.OrdinalIgnoreCase));
                }
                else
                {
                    int i = Convert.ToInt32(Item);
                    n = i >= 0 && i < names.Count ? names[i] : null;
                }
                if (n == null) throw new DAOException("Item not found in this collection.");
                return new TableDef(db, n);
            }
        }

        public int Count { get { return names.Count; } }

        public void Append(object Object)
        {
            var td = (TableDef)Object;
            if (names.Exists(x => string.Equals(x, td.name, StringComparison.OrdinalIgnoreCase)))
                throw new DAOException("Table '" + td.name + "' already exists.");
            if (td.fields.Count == 0) throw new DAOException("No field defined--cannot append TableDef or Index.");
            if (db.IsDbf) Dbf.Create(Dbf.PathOf(db.DbfFolder, td.name), td.fields);
            else
            {
                db.EnsureMeta();
                var sb = new StringBuilder("CREATE TABLE " + Jet.Quote(td.name) + " (");
                for (int i = 0; i < td.fields.Count; i++)
                {
                    var f = td.fields[i];
                    sb.Append(i > 0 ? ", " : "").Append(Jet.Quote(f.name)).Append(' ').Append(Jet.Decl(f.type, f.size, f.attributes));
                }
                db.Exec(sb.Append(')').ToString());
                foreach (var f in td.fields) db.SetMeta(td.name, f.name, f.allowZeroLength, f.defaultValue);
                foreach (var ix in td.indexes) ix.Create(db, td.name);
            }
            db.Changed(true);
            td.Bind(db);
            names.Add(td.name);
        }

        public void Delete(string Name)
        {
            string n = names.Find(x => string.Equals(x, Name, StringComparison.OrdinalIgnoreCase));
            if (n == null && db.IsDbf) n = names.Find(x => string.Equals(x + ".dbf", Name, StringComparison.OrdinalIgnoreCase));
            if (n == null) throw new DAOException("Item not found in this collection.");
            db.DropTable(n);
            names.Remove(n);
        }

        /// <summary>
        /// The body is empty. DAO's Refresh re-reads the collection from the database, while this
        /// list is read once at construction and changes only through Append and Delete on this
        /// instance.
        /// </summary>
        public void Refresh() { }

        public IEnumerator GetEnumerator()
        {
            foreach (var n in names) yield return new TableDef(db, n);
        }
    }

    public class TableDef
    {
        internal Database db;
        internal string name;
        internal List<Field> fields;
        internal readonly List<Index> indexes = new List<Index>();

        internal TableDef(string name) { this.name = name; fields = new List<Field>(); }
        internal TableDef(Database d, string name) { db = d; this.name = name; }

        internal void Bind(Database d)
        {
            db = d;
            foreach (var f in fields) { f.db = d; f.table = name; }
        }

        internal List<Field> FieldList
        {
            get
            {
                if (fields == null)
                {
                    fields = db.Columns(name);
                    foreach (var f in fields) { f.db = db; f.table = name; }
                }
                return fields;
            }
        }

        public string Name
        {
            get { return name; }
            set
            {
                if (db != null && !db.IsDbf)
                {
                    db.Exec("ALTER TABLE " + Jet.Quote(name) + " RENAME TO " + Jet.Quote(value));
                    if (db.HasTable("MSysDaoFields")) db.Exec("UPDATE MSysDaoFields SET tbl=@a1 WHERE tbl=@a0", name, value);
                    db.Changed(true);
                    foreach (var f in FieldList) f.table = value;
                }
                name = value;
            }
        }

        public Fields Fields { get { return new Fields(this); } }

        public Indexes Indexes { get { return new Indexes(this); } }

        public Field CreateField(object Name = null, object Type = null, object Size = null)
        {
            int t = Type == null ? (int)DataTypeEnum.dbText : Convert.ToInt32(Type);
            int size = Size != null ? Convert.ToInt32(Size) : (t == (int)DataTypeEnum.dbText ? 255 : 0);
            return new Field(Name == null ? "" : Convert.ToString(Name), (short)t, size) { attributes = t == (int)DataTypeEnum.dbText || t == (int)DataTypeEnum.dbMemo ? 2 : 1 };
        }

        public Index CreateIndex(object Name = null) { return new Index(Name == null ? "" : Convert.ToString(Name)); }

        internal void AppendField(Field f)
        {
            if (FieldList.Exists(x => string.Equals(x.name, f.name, StringComparison.OrdinalIgnoreCase)))
                throw new DAOException("Field '" + f.name + "' already exists in table '" + name + "'.");
            if (db != null)
            {
                if (db.IsDbf) throw new DAOException("Operation is not supported for this type of object.");
                db.EnsureMeta();
                db.Exec("ALTER TABLE " + Jet.Quote(name) + " ADD COLUMN " + Jet.Quote(f.name) + " " + Jet.Decl(f.type, f.size, f.attributes));
                if ((f.attributes & (int)FieldAttributeEnum.dbAutoIncrField) != 0)   // a new counter numbers the rows already there
                    db.Exec("UPDATE " + Jet.Quote(name) + " SET " + Jet.Quote(f.name) + "=rowid");
                db.SetMeta(name, f.name, f.allowZeroLength, f.defaultValue);
                db.Changed(true);
                f.db = db; f.table = name;
            }
            FieldList.Add(f);
        }

        internal void DeleteField(string n)
        {
            var f = FieldList.Find(x => string.Equals(x.name, n, StringComparison.OrdinalIgnoreCase));
            if (f is null) throw new DAOException("Item not found in this collection.");
            if (db != null) db.DropColumn(name, f.name);
            FieldList.Remove(f);
        }
    }

    public class Fields : IEnumerable
    {
        readonly TableDef td;
        readonly Recordset rs;
        readonly Index ix;
        internal Fields(TableDef t) { td = t; }
        internal Fields(Recordset r) { rs = r; }
        internal Fields(Index i) { ix = i; }

        List<Field> List { get { return td != null ? td.FieldList : rs != null ? rs.FieldObjects : ix.fields; } }

        public Field this[object Item]
        {
            get
            {
                var l = List;
                if (Item is Field) Item = ((Field)Item).Value;
                if (Item is string)
                {
                    string s = (string)Item;
                    var f = l.Find(x => string.Equals(x.name, s, StringComparison.OrdinalIgnoreCase));
                    if (f is null && s.Contains(".")) { s = s.Substring(s.LastIndexOf('.') + 1); f = l.Find(x => string.Equals(x.name, s, StringComparison.OrdinalIgnoreCase)); }
                    if (f is null) throw new DAOException("Item not found in this collection.");
                    return f;
                }
                int i = Convert.ToInt32(Item, CultureInfo.CurrentCulture);
                if (i < 0 || i >= l.Count) throw new DAOException("Item not found in this collection.");
                return l[i];
            }
            set { var f = this[Item]; if (!ReferenceEquals(f, value)) f.Value = value is Field ? ((Field)value).Value : value; }
        }

        public int Count { get { return List.Count; } }

        public void Append(object Object)
        {
            var f = (Field)Object;
            if (td != null) td.AppendField(f);
            else if (ix != null) ix.fields.Add(f);
            else throw new DAOException("Operation is not supported for this type of object.");
        }

        public void Delete(string Name)
        {
            if (td == null) throw new DAOException("Operation is not supported for this type of object.");
            td.DeleteField(Name);
        }

        /// <summary>
        /// The body is empty. DAO's Refresh re-reads the collection, while a TableDef's list here
        /// is read once on first use and then changes only through Append and Delete.
        /// </summary>
        public void Refresh() { }

        public IEnumerator GetEnumerator() { return List.GetEnumerator(); }
    }

    /// <summary>The field interface type; the code casts to it with CType(x, DAO._Field).</summary>
    public class _Field : IConvertible
    {
        internal string name;
        internal short type;
        internal int size;
        internal int attributes;
        internal bool allowZeroLength;
        internal object defaultValue;
        internal Database db;       // set for a column of a stored table
        internal string table;
        internal Recordset rs;      // set for a field of a recordset
        internal int ordinal;
        internal bool counter;

        public string Name
        {
            get { return name; }
            set
            {
                if (db != null && table != null && !db.IsDbf)
                {
                    db.Exec("ALTER TABLE " + Jet.Quote(table) + " RENAME COLUMN " + Jet.Quote(name) + " TO " + Jet.Quote(value));
                    if (db.HasTable("MSysDaoFields")) db.Exec("UPDATE MSysDaoFields SET fld=@a2 WHERE tbl=@a0 AND fld=@a1", table, name, value);
                    db.Changed(true);
                }
                name = value;
            }
        }

        /// <summary>
        /// Type, Size and Attributes can be set at any time here and change only this object, never
        /// the stored column; DAO makes them read-only once the field is appended.
        /// </summary>
        public short Type { get { return type; } set { type = value; } }

        public int Size { get { return size; } set { size = value; } }

        public int Attributes
        {
            get { return attributes; }
            set { attributes = value; if ((value & (int)FieldAttributeEnum.dbAutoIncrField) != 0) counter = true; }
        }

        public bool AllowZeroLength
        {
            get { return allowZeroLength; }
            set { allowZeroLength = value; if (db != null && table != null) db.SetMeta(table, name, value, defaultValue); }
        }

        public object DefaultValue
        {
            get { return defaultValue == null ? "" : defaultValue; }
            set { defaultValue = value; if (db != null && table != null) db.SetMeta(table, name, allowZeroLength, value); }
        }

        public object Value
        {
            get
            {
                if (rs == null) throw new DAOException("Invalid operation.");
                return rs.GetValue(ordinal);
            }
            set
            {
                if (rs == null) throw new DAOException("Invalid operation.");
                rs.SetValue(ordinal, value);
            }
        }

        /// <summary>The default value of a new row, as Jet evaluates a DefaultValue text.</summary>
        internal object DefaultFor()
        {
            if (defaultValue == null) return DBNull.Value;
            string s = Convert.ToString(defaultValue, CultureInfo.InvariantCulture).Trim();
            if (s.StartsWith("=")) s = s.Substring(1).Trim();
            if (s == "") return DBNull.Value;
            if (s.Length >= 2 && (s[0] == '"' || s[0] == '\'') && s[s.Length - 1] == s[0]) return Jet.Coerce(s.Substring(1, s.Length - 2), type);
            if (string.Equals(s, "yes", StringComparison.OrdinalIgnoreCase) || string.Equals(s, "true", StringComparison.OrdinalIgnoreCase)) return Jet.Coerce(true, type);
            if (string.Equals(s, "no", StringComparison.OrdinalIgnoreCase) || string.Equals(s, "false", StringComparison.OrdinalIgnoreCase)) return Jet.Coerce(false, type);
            double d;
            if (double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d)) return Jet.Coerce(d, type);
            try { return Jet.Coerce(s, type); } catch (Exception) { return DBNull.Value; }
        }

        // A field in an expression stands for its value (VB's late binder calls these operators).
        static object Val(object o) { return o is _Field ? ((_Field)o).Value : o; }
        public static object operator ==(_Field a, object b) { return Operators.CompareObjectEqual(Val(a), Val(b), false); }
        public static object operator !=(_Field a, object b) { return Operators.CompareObjectNotEqual(Val(a), Val(b), false); }
        public static object operator <(_Field a, object b) { return Operators.CompareObjectLess(Val(a), Val(b), false); }
        public static object operator >(_Field a, object b) { return Operators.CompareObjectGreater(Val(a), Val(b), false); }
        public static object operator <=(_Field a, object b) { return Operators.CompareObjectLessEqual(Val(a), Val(b), false); }
        public static object operator >=(_Field a, object b) { return Operators.CompareObjectGreaterEqual(Val(a), Val(b), false); }
        public static object operator ==(object a, _Field b) { return Operators.CompareObjectEqual(Val(a), Val(b), false); }
        public static object operator !=(object a, _Field b) { return Operators.CompareObjectNotEqual(Val(a), Val(b), false); }
        public static object operator <(object a, _Field b) { return Operators.CompareObjectLess(Val(a), Val(b), false); }
        public static object operator >(object a, _Field b) { return Operators.CompareObjectGreater(Val(a), Val(b), false); }
        public static object operator <=(object a, _Field b) { return Operators.CompareObjectLessEqual(Val(a), Val(b), false); }
        public static object operator >=(object a, _Field b) { return Operators.CompareObjectGreaterEqual(Val(a), Val(b), false); }
        public static object operator +(_Field a, object b) { return Operators.AddObject(Val(a), Val(b)); }
        public static object operator +(object a, _Field b) { return Operators.AddObject(Val(a), Val(b)); }
        public static object operator -(_Field a, object b) { return Operators.SubtractObject(Val(a), Val(b)); }
        public static object operator -(object a, _Field b) { return Operators.SubtractObject(Val(a), Val(b)); }
        public static object operator *(_Field a, object b) { return Operators.MultiplyObject(Val(a), Val(b)); }
        public static object operator *(object a, _Field b) { return Operators.MultiplyObject(Val(a), Val(b)); }
        public static object operator /(_Field a, object b) { return Operators.DivideObject(Val(a), Val(b)); }
        public static object operator /(object a, _Field b) { return Operators.DivideObject(Val(a), Val(b)); }
        [SpecialName] public static object op_Concatenate(_Field a, object b) { return Operators.ConcatenateObject(Val(a), Val(b)); }
        [SpecialName] public static object op_Concatenate(object a, _Field b) { return Operators.ConcatenateObject(Val(a), Val(b)); }
        public override bool Equals(object obj) { return ReferenceEquals(this, obj); }
        public override int GetHashCode() { return base.GetHashCode(); }

        // A field passed where a value is wanted converts as its value.
        object V { get { return Value; } }
        public TypeCode GetTypeCode() { var v = V; return v is IConvertible ? ((IConvertible)v).GetTypeCode() : TypeCode.Object; }
        public bool ToBoolean(IFormatProvider p) { return Convert.ToBoolean(V, p); }
        public char ToChar(IFormatProvider p) { return Convert.ToChar(V, p); }
        public sbyte ToSByte(IFormatProvider p) { return Convert.ToSByte(V, p); }
        public byte ToByte(IFormatProvider p) { return Convert.ToByte(V, p); }
        public short ToInt16(IFormatProvider p) { return Convert.ToInt16(V, p); }
        public ushort ToUInt16(IFormatProvider p) { return Convert.ToUInt16(V, p); }
        public int ToInt32(IFormatProvider p) { return Convert.ToInt32(V, p); }
        public uint ToUInt32(IFormatProvider p) { return Convert.ToUInt32(V, p); }
        public long ToInt64(IFormatProvider p) { return Convert.ToInt64(V, p); }
        public ulong ToUInt64(IFormatProvider p) { return Convert.ToUInt64(V, p); }
        public float ToSingle(IFormatProvider p) { return Convert.ToSingle(V, p); }
        public double ToDouble(IFormatProvider p) { return Convert.ToDouble(V, p); }
        public decimal ToDecimal(IFormatProvider p) { return Convert.ToDecimal(V, p); }
        public DateTime ToDateTime(IFormatProvider p) { return Convert.ToDateTime(V, p); }
        public string ToString(IFormatProvider p) { return Convert.ToString(V, p); }
        public object ToType(System.Type t, IFormatProvider p) { return Convert.ChangeType(V, t, p); }
        public override string ToString() { return rs != null ? Convert.ToString(V) : base.ToString(); }
    }

    public class Field : _Field
    {
        internal Field(string n, short t, int s) { name = n; type = t; size = s; }
    }

    public class Indexes : IEnumerable
    {
        readonly TableDef td;
        internal Indexes(TableDef t) { td = t; }
        public int Count { get { return td.indexes.Count; } }
        public void Append(object Object)
        {
            var ix = (Index)Object;
            if (td.db != null && !td.db.IsDbf) ix.Create(td.db, td.name);
            td.indexes.Add(ix);
        }
        public IEnumerator GetEnumerator() { return td.indexes.GetEnumerator(); }
    }

    public class Index
    {
        internal readonly string name;
        internal readonly List<Field> fields = new List<Field>();
        internal Index(string n) { name = n; }
        public string Name { get { return name; } }
        public bool Primary { get; set; }
        public bool Unique { get; set; }
        public Fields Fields { get { return new Fields(this); } }
        public Field CreateField(object Name = null, object Type = null, object Size = null) { return new Field(Convert.ToString(Name), 0, 0); }

        /// <summary>
        /// Primary gives only a unique index here. In DAO it makes the table's primary key, whose
        /// fields then take no Null.
        /// </summary>
        internal void Create(Database db, string table)
        {
            var cols = new StringBuilder();
            foreach (var f in fields) cols.Append(cols.Length > 0 ? ", " : "").Append(Jet.Quote(f.name));
            // SQLite index names are per database, Jet's per table
            db.Exec("CREATE " + (Primary || Unique ? "UNIQUE " : "") + "INDEX " + Jet.Quote(table + "_" + name) + " ON " + Jet.Quote(table) + " (" + cols + ")");
            db.Changed(true);
        }
    }
}
