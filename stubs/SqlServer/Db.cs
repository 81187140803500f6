// Stand-in for Microsoft SQL Server (see Program.cs): the database files (one SQLite file per
// database in the data folder) and the connections to them, with the sys/INFORMATION_SCHEMA views.
using Microsoft.Data.Sqlite;

namespace SqlServerStub;

public static class Db
{
    public static string DataDir;
    static long schemaVersion;
    static readonly Dictionary<string, int> generation = new(StringComparer.OrdinalIgnoreCase);
    public static readonly object Lock = new();

    public static long SchemaVersion => Interlocked.Read(ref schemaVersion);
    public static void Touch() => Interlocked.Increment(ref schemaVersion);

    public static string Q(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";

    public static string PathOf(string db) => Path.Combine(DataDir, db + ".db");

    /// <summary>The name of an existing database as it was created, or null.</summary>
    public static string Find(string name)
    {
        if (string.IsNullOrWhiteSpace(name)) return null;
        name = name.Trim().Trim('[', ']');
        foreach (var f in Directory.GetFiles(DataDir, "*.db"))
        {
            string n = Path.GetFileNameWithoutExtension(f);
            if (n.Equals(name, StringComparison.OrdinalIgnoreCase)) return n;
        }
        return null;
    }

    public static int Generation(string db) { lock (Lock) return generation.TryGetValue(db, out var g) ? g : 0; }
    public static void Bump(string db) { lock (Lock) generation[db] = Generation(db) + 1; Touch(); }

    public static void Create(string name)
    {
        using var cn = new SqliteConnection($"Data Source={PathOf(name)};Pooling=False");
        cn.Open();
        Exec(cn, "PRAGMA user_version = 1");
    }

    public static SqliteConnection Open(string db, Session s)
    {
        var cn = new SqliteConnection($"Data Source={PathOf(db)};Mode=ReadWrite;Pooling=False;Default Timeout=10");
        cn.Open();
        Exec(cn, "PRAGMA synchronous = OFF");
        Exec(cn, "PRAGMA busy_timeout = 10000");
        SqlFunctions.Register(cn, s);
        string masterFile = Path.Combine(DataDir, "master.mdf").Replace("'", "''");
        // These views list only tables and views, all in schema dbo, with object_id taken from the
        // SQLite rowid, where SQL Server's sys.objects also lists constraints, procedures and
        // other objects; sys_master_files has one row, for master only, where SQL Server lists the
        // files of every database.
        Exec(cn, $@"
CREATE TEMP VIEW sys_objects AS SELECT rowid AS object_id, name COLLATE CI AS name, 1 AS schema_id, 0 AS parent_object_id,
  CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS type, CASE type WHEN 'table' THEN 'USER_TABLE' ELSE 'VIEW' END AS type_desc
  FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%';
CREATE TEMP VIEW sys_tables AS SELECT * FROM sys_objects WHERE type = 'U';
CREATE TEMP VIEW sys_views AS SELECT * FROM sys_objects WHERE type = 'V';
CREATE TEMP VIEW sys_columns AS SELECT o.rowid AS object_id, c.name COLLATE CI AS name, c.cid + 1 AS column_id, CASE WHEN c.""notnull"" OR (c.pk = 1 AND c.type = 'INTEGER') THEN 0 ELSE 1 END AS is_nullable
  FROM main.sqlite_master o JOIN pragma_table_info(o.name) c WHERE o.type IN ('table','view') AND o.name NOT LIKE 'sqlite%';
CREATE TEMP VIEW sys_indexes AS SELECT i.rowid AS index_id, substr(i.name, instr(i.name, '$') + 1) COLLATE CI AS name, t.rowid AS object_id
  FROM main.sqlite_master i JOIN main.sqlite_master t ON t.name = i.tbl_name AND t.type = 'table' WHERE i.type = 'index' AND i.name NOT LIKE 'sqlite%';
CREATE TEMP VIEW information_schema_tables AS SELECT '{db}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE CI AS TABLE_NAME,
  CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%';
CREATE TEMP VIEW information_schema_columns AS SELECT '{db}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name COLLATE CI AS TABLE_NAME,
  c.name COLLATE CI AS COLUMN_NAME, c.cid + 1 AS ORDINAL_POSITION, c.dflt_value AS COLUMN_DEFAULT,
  CASE WHEN c.""notnull"" OR (c.pk = 1 AND c.type = 'INTEGER') THEN 'NO' ELSE 'YES' END AS IS_NULLABLE,
  lower(CASE WHEN c.pk = 1 AND c.type = 'INTEGER' THEN 'int' WHEN instr(c.type, '(') > 0 THEN substr(c.type, 1, instr(c.type, '(') - 1) ELSE c.type END) AS DATA_TYPE,
  CASE WHEN c.type LIKE '%char(max)' THEN -1 WHEN c.type LIKE '%char(%' THEN CAST(substr(c.type, instr(c.type, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH
  FROM main.sqlite_master o JOIN pragma_table_info(o.name) c WHERE o.type IN ('table','view') AND o.name NOT LIKE 'sqlite%';
CREATE TEMP VIEW sys_master_files AS SELECT 1 AS database_id, 1 AS file_id, 'master' AS name, '{masterFile}' AS physical_name;
");
        return cn;
    }

    public static void Exec(SqliteConnection cn, string sql)
    {
        using var cmd = cn.CreateCommand();
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
    }

    public static object Scalar(SqliteConnection cn, string sql)
    {
        using var cmd = cn.CreateCommand();
        cmd.CommandText = sql;
        return cmd.ExecuteScalar();
    }
}
