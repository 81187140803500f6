// Stand-in for Microsoft SQL Server (see Program.cs): the SQL Server declared types of each table.
// SQLite keeps them as the columns' declared types, so the SQLite schema is the catalog; identity
// columns are INTEGER PRIMARY KEY AUTOINCREMENT, text columns use the CI collation and a length check.
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlServerStub;

public sealed class ColumnInfo
{
    public string Name, Decl, Default;
    public bool NotNull, Identity;
    /// <summary>
    /// An identity column always reports int here, whatever integer type it was declared with,
    /// while SQL Server keeps a bigint or smallint identity as declared.
    /// </summary>
    public SqlType Type => SqlType.Parse(Identity ? "int" : Decl) ?? SqlType.NVarCharMax;

    public string Definition()
    {
        var sb = new StringBuilder(Db.Q(Name)).Append(' ');
        // An identity column becomes the table's INTEGER PRIMARY KEY, so it is always the key as
        // well, unlike SQL Server, where IDENTITY does not imply a primary key.
        if (Identity) return sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT").ToString();
        sb.Append(Decl);
        var t = Type;
        if (t.IsText) sb.Append(" COLLATE CI");
        if (NotNull) sb.Append(" NOT NULL");
        if (Default != null) sb.Append(" DEFAULT ").Append(Default);
        if (t.IsText && t.Length > 0) sb.Append($" CHECK (length({Db.Q(Name)}) <= {t.Length})");
        if (t.Name == "varbinary" && t.Length > 0) sb.Append($" CHECK (length({Db.Q(Name)}) <= {t.Length})");
        return sb.ToString();
    }
}

public sealed class TableInfo
{
    public string Name;
    public List<ColumnInfo> Columns = new();
    public List<string> Extra = new();   // table constraints (PRIMARY KEY/UNIQUE) as written at creation
    public ColumnInfo Column(string n) => Columns.FirstOrDefault(c => c.Name.Equals(n, StringComparison.OrdinalIgnoreCase));
    public bool HasIdentity => Columns.Any(c => c.Identity);

    public string CreateSql() =>
        "CREATE TABLE " + Db.Q(Name) + " (\n" + string.Join(",\n", Columns.Select(c => c.Definition()).Concat(Extra)) + "\n)";
}

/// <summary>Per-session cache of table definitions, dropped whenever any session changes a schema.</summary>
public sealed class Catalog
{
    readonly Session s;
    readonly Dictionary<string, TableInfo> cache = new(StringComparer.OrdinalIgnoreCase);
    string cacheDb; long cacheVersion = -1;
    public Catalog(Session session) { s = session; }

    public TableInfo Table(string name)
    {
        if (name == null) return null;
        if (cacheDb != s.Database || cacheVersion != Db.SchemaVersion) { cache.Clear(); cacheDb = s.Database; cacheVersion = Db.SchemaVersion; }
        if (cache.TryGetValue(name, out var t)) return t;
        t = Load(s.Connection, name);
        cache[name] = t;
        return t;
    }

    public static TableInfo Load(SqliteConnection cn, string name)
    {
        string real = null, sql = null;
        using (var cmd = cn.CreateCommand())
        {
            cmd.CommandText = "SELECT name, sql FROM main.sqlite_master WHERE type IN ('table','view') AND name = @n COLLATE NOCASE";
            cmd.Parameters.AddWithValue("@n", name);
            using var r = cmd.ExecuteReader();
            if (!r.Read()) return null;
            real = r.GetString(0); sql = r.IsDBNull(1) ? "" : r.GetString(1);
        }
        var t = new TableInfo { Name = real };
        using (var cmd = cn.CreateCommand())
        {
            cmd.CommandText = "SELECT name, type, \"notnull\", dflt_value, pk FROM pragma_table_info(@n)";
            cmd.Parameters.AddWithValue("@n", real);
            using var r = cmd.ExecuteReader();
            while (r.Read())
                t.Columns.Add(new ColumnInfo
                {
                    Name = r.GetString(0), Decl = r.IsDBNull(1) ? "" : r.GetString(1), NotNull = r.GetInt64(2) != 0,
                    Default = r.IsDBNull(3) ? null : r.GetString(3),
                    Identity = r.GetInt64(4) == 1 && string.Equals(r.GetString(1), "INTEGER", StringComparison.OrdinalIgnoreCase)
                });
        }
        foreach (var line in sql.Split('\n'))
        {
            string l = line.Trim().TrimEnd(',');
            // Only PRIMARY KEY and UNIQUE clauses are kept; SQL Server would also keep FOREIGN KEY
            // and CHECK constraints.
            if (l.StartsWith("PRIMARY KEY") || l.StartsWith("UNIQUE")) t.Extra.Add(l);
        }
        return t;
    }

    /// <summary>Replaces a table's definition without touching its rows (declared type, nullability, default).</summary>
    public static void Rewrite(SqliteConnection cn, TableInfo t)
    {
        Db.Exec(cn, "PRAGMA writable_schema = ON");
        try
        {
            using (var cmd = cn.CreateCommand())
            {
                cmd.CommandText = "UPDATE main.sqlite_master SET sql = @sql WHERE type = 'table' AND name = @n";
                cmd.Parameters.AddWithValue("@sql", t.CreateSql());
                cmd.Parameters.AddWithValue("@n", t.Name);
                cmd.ExecuteNonQuery();
            }
            long v = (long)Db.Scalar(cn, "PRAGMA schema_version");
            Db.Exec(cn, "PRAGMA schema_version = " + (v + 1));
        }
        finally { Db.Exec(cn, "PRAGMA writable_schema = OFF"); }
        Db.Touch();
    }
}
