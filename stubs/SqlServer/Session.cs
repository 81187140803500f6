// Stand-in for Microsoft SQL Server (see Program.cs): one client connection. It answers PRELOGIN,
// LOGIN7, SQL batches, sp_executesql RPCs and transaction-manager requests, and runs each statement:
// the database-level ones (USE, CREATE/ALTER DATABASE, BACKUP, RESTORE, transactions, SET) itself,
// DDL through the catalog, queries and DML through the translator on SQLite.
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStub;

public sealed class Session
{
    readonly TcpClient client;
    readonly NetworkStream net;
    readonly int spid;
    int packetSize = 4096;
    string loginDb;
    readonly Dictionary<string, (SqliteConnection cn, int gen)> conns = new(StringComparer.OrdinalIgnoreCase);
    Dictionary<string, object> pars = new(StringComparer.OrdinalIgnoreCase);
    TdsWriter w;
    bool inRpc, noCount;
    SqliteConnection tranConn;
    static long tranIds;
    byte[] tranId = new byte[8];

    public string Database;
    public string DateFormat = "dmy";
    public long? Identity, ScopeIdentity;   // @@IDENTITY lasts for the session, SCOPE_IDENTITY() for the batch
    public long RowCount;
    public int TranCount;
    public readonly Catalog Catalog;

    public Session(TcpClient c, int id)
    {
        client = c; net = c.GetStream(); spid = id; Catalog = new Catalog(this);
    }

    public object Param(string name) => pars.TryGetValue(name, out var v) ? v : null;

    public SqliteConnection Connection
    {
        get
        {
            if (conns.TryGetValue(Database, out var e) && e.gen == Db.Generation(Database)) return e.cn;
            if (e.cn != null) e.cn.Dispose();
            if (Db.Find(Database) == null) throw new StubException(911, $"Database '{Database}' does not exist. Make sure that the name is entered correctly.");
            var cn = Db.Open(Database, this);
            conns[Database] = (cn, Db.Generation(Database));
            return cn;
        }
    }

    void CloseConnections(string db)
    {
        foreach (var k in conns.Keys.Where(k => db == null || k.Equals(db, StringComparison.OrdinalIgnoreCase)).ToList())
        { conns[k].cn.Dispose(); conns.Remove(k); }
    }

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, status, body) = TdsReader.ReadMessage(net);
                if (body == null) break;
                w = new TdsWriter();
                // Only the database, DATEFORMAT, NOCOUNT, @@IDENTITY and @@ROWCOUNT are reset, and
                // an open transaction is rolled back only for status bit 0x08; SQL Server's
                // connection reset also clears other SET options and temporary objects.
                if ((status & 0x18) != 0) Reset((status & 0x08) != 0);
                switch (type)
                {
                    case 0x12: Prelogin(); break;
                    case 0x10: if (!Login(body)) { w.Flush(net, packetSize); return; } break;
                    case 0x01:
                        {
                            int h = TdsReader.SkipAllHeaders(body);
                            Batch(Encoding.Unicode.GetString(body, h, body.Length - h), null, false);
                            break;
                        }
                    case 0x03: Rpc(body); break;
                    case 0x0E: TransactionManager(body); break;
                    case 0x06: w.Done(0xFD, TdsWriter.DoneAttn, 0, 0); break;
                    // Other packet types, bulk load (0x07) among them, are refused with error
                    // 40000, where SQL Server accepts bulk load.
                    default: w.Message(true, 40000, 16, $"SqlServerStub: TDS packet type 0x{type:X2} is not supported."); w.Done(0xFD, TdsWriter.DoneError, 0, 0); break;
                }
                w.Flush(net, packetSize);
            }
        }
        catch (IOException) { }
        catch (Exception ex) { Program.Trace(spid, "session failed: " + ex); }
        finally
        {
            try { if (TranCount > 0) Db.Exec(tranConn, "ROLLBACK"); } catch { }
            CloseConnections(null);
            client.Dispose();
        }
    }

    void Reset(bool rollback)
    {
        if (rollback && TranCount > 0) { try { Db.Exec(tranConn, "ROLLBACK"); } catch { } TranCount = 0; }
        Database = loginDb; DateFormat = "dmy"; noCount = false; Identity = null; RowCount = 0;
    }

    void Prelogin()
    {
        w.Bytes(new byte[] { 0x00, 0x00, 0x1A, 0x00, 0x06, 0x01, 0x00, 0x20, 0x00, 0x01, 0x02, 0x00, 0x21, 0x00, 0x01,
            0x03, 0x00, 0x22, 0x00, 0x00, 0x04, 0x00, 0x22, 0x00, 0x01, 0xFF, 0x0F, 0x00, 0x07, 0xD0, 0x00, 0x00, 0x02, 0x00, 0x00 });
    }

    bool Login(byte[] body)
    {
        // The password is never read and any user logs in; SQL Server authenticates the login.
        var (user, database) = TdsReader.ParseLogin7(body);
        int requested = BitConverter.ToInt32(body, 8);
        string db = Db.Find(string.IsNullOrEmpty(database) ? "master" : database);
        Program.Trace(spid, $"login {user} database {database}");
        if (db == null)
        {
            w.Message(true, 4060, 11, $"Cannot open database \"{database}\" requested by the login. The login failed.");
            w.Message(true, 18456, 14, $"Login failed for user '{user}'.");
            w.Done(0xFD, TdsWriter.DoneError, 0, 0);
            return false;
        }
        loginDb = Database = db;
        w.EnvChange(1, db, "master");
        w.Message(false, 5701, 0, $"Changed database context to '{db}'.", 2);
        // The language is always reported as Italiano, whatever language the login asked for.
        w.EnvChange(2, "Italiano", "");
        w.Message(false, 5703, 0, "Changed language setting to Italiano.");
        w.EnvChangeBytes(7, TdsWriter.Collation, Array.Empty<byte>());
        w.LoginAck();
        if (requested >= 512 && requested <= 32767) packetSize = requested;
        w.EnvChange(4, packetSize.ToString(), "4096");
        w.Done(0xFD, 0, 0, 0);
        return true;
    }

    void Rpc(byte[] body)
    {
        string text = null;
        try
        {
            var (proc, list) = TdsReader.ParseRpc(body);
            // Only sp_executesql is run; any other procedure, system procedures included, gives
            // error 2812.
            if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
                throw new StubException(2812, $"Could not find stored procedure '{proc}'.");
            text = list.Count > 0 ? list[0].value as string : "";
            var p = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            // The second argument, the parameter declaration string, is skipped, so declared types
            // and OUTPUT directions are not applied and no output values are sent back.
            foreach (var (name, value) in list.Skip(2)) p[name.StartsWith("@") ? name : "@" + name] = value;
            Batch(text, p, true);
        }
        catch (Exception e)
        {
            var ex = AsStub(e);
            Program.Trace(spid, "rpc error " + ex.Message);
            w.Message(true, ex.Number, ex.Class, ex.Message);
            w.Done(0xFE, TdsWriter.DoneError, 0, 0);
        }
    }

    void TransactionManager(byte[] body)
    {
        var c = new TdsReader.Cursor(body, TdsReader.SkipAllHeaders(body));
        int req = c.U16();
        Program.Trace(spid, "transaction manager request " + req);
        try
        {
            // Requests other than begin, commit and rollback, such as save points, get a plain
            // success DONE and change nothing.
            switch (req)
            {
                case 5: BeginTran(); break;
                case 7: CommitTran(); break;
                case 8: RollbackTran(); break;
            }
            w.Done(0xFD, 0, 0, 0);
        }
        catch (StubException ex) { w.Message(true, ex.Number, ex.Class, ex.Message); w.Done(0xFD, TdsWriter.DoneError, 0, 0); }
        catch (SqliteException ex) { var e = MapError(ex, ""); w.Message(true, e.Number, e.Class, e.Message); w.Done(0xFD, TdsWriter.DoneError, 0, 0); }
    }

    void BeginTran()
    {
        if (TranCount++ > 0) return;
        // The transaction lives on the current database's SQLite connection and write-locks that
        // whole file; statements run after USE of another database fall outside it, unlike SQL
        // Server, where one transaction spans databases.
        tranConn = Connection;
        Db.Exec(tranConn, "BEGIN IMMEDIATE");
        tranId = BitConverter.GetBytes(Interlocked.Increment(ref tranIds));
        w.EnvChangeBytes(8, tranId, Array.Empty<byte>());
    }

    void CommitTran()
    {
        if (TranCount == 0) throw new StubException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--TranCount > 0) return;
        Db.Exec(tranConn, "COMMIT");
        w.EnvChangeBytes(9, Array.Empty<byte>(), tranId);
    }

    void RollbackTran()
    {
        if (TranCount == 0) throw new StubException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        TranCount = 0;
        Db.Exec(tranConn, "ROLLBACK");
        w.EnvChangeBytes(10, Array.Empty<byte>(), tranId);
    }

    // ------------------------------------------------------------------ batches
    void Batch(string text, Dictionary<string, object> p, bool rpc)
    {
        pars = p ?? new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        inRpc = rpc;
        ScopeIdentity = null;
        Program.Trace(spid, (rpc ? "rpc " : "batch ") + "[" + Database + "] " + text +
            (pars.Count > 0 ? "  -- " + string.Join(", ", pars.Select(kv => kv.Key + "=" + Show(kv.Value))) : ""));
        failed = false;
        try
        {
            var parser = new TSql160Parser(true);
            var script = parser.Parse(new StringReader(text), out var errors);
            if (errors.Count > 0)
                throw new StubException(102, errors[0].Message + " (line " + errors[0].Line + ")", 15);
            // GO separators split the text into batches that all run within this one request; SQL
            // Server itself would reject GO.
            foreach (var b in ((TSqlScript)script).Batches)
                foreach (var st in b.Statements)
                    Guarded(st);
        }
        catch (Exception e)
        {
            var ex = AsStub(e);
            failed = true;
            Program.Trace(spid, $"  -> error {ex.Number}: {ex.Message}");
            w.Message(true, ex.Number, ex.Class, ex.Message);
        }
        if (rpc) { w.ReturnStatus(failed ? -6 : 0); w.Done(0xFE, failed ? TdsWriter.DoneError : 0, 0xE0, 0); }
        else w.Done(0xFD, failed ? TdsWriter.DoneError : 0, 0, 0);
    }

    bool failed;

    // errors that end only their statement on SQL Server; the others (syntax, names, conversions) end the batch
    static readonly HashSet<int> StatementErrors = new() { 515, 547, 2601, 2627, 8152, 2705, 2714, 1913, 3701, 4902, 4901, 4924, 1752, 1781, 1801, 1088, 2812, 3902, 3903, 3201, 3241, 3102, 5011 };

    StubException AsStub(Exception e) => e switch
    {
        StubException se => se,
        SqliteException qe => MapError(qe, ""),
        _ => Internal(e)
    };

    StubException Internal(Exception e)
    {
        Program.Trace(spid, "  internal error: " + e);
        return new StubException(40000, "SqlServerStub internal error: " + e.GetType().Name + ": " + e.Message);
    }

    void Guarded(TSqlStatement st)
    {
        StubException ex;
        try { Statement(st); return; }
        catch (Exception e) { ex = AsStub(e); }
        if (!StatementErrors.Contains(ex.Number)) throw ex;
        {
            failed = true;
            Program.Trace(spid, $"  -> error {ex.Number}: {ex.Message}");
            w.Message(true, ex.Number, ex.Class, ex.Message);
            w.Done(inRpc ? 0xFF : 0xFD, TdsWriter.DoneMore | TdsWriter.DoneError, 0, 0);
        }
    }

    static string Show(object v) => v switch { null => "NULL", byte[] b => $"<{b.Length} bytes>", string s => "'" + (s.Length > 80 ? s.Substring(0, 80) + "..." : s) + "'", _ => v.ToString() };

    void Done(int curCmd, long? count)
    {
        int status = TdsWriter.DoneMore | (count.HasValue && !noCount ? TdsWriter.DoneCount : 0);
        w.Done(inRpc ? 0xFF : 0xFD, status, curCmd, count ?? 0);
    }

    static StubException NotSupported(string what) =>
        new(40000, $"SqlServerStub: {what} is not supported by the SQL Server stand-in.");

    void Statement(TSqlStatement st)
    {
        switch (st)
        {
            case UseStatement u:
                {
                    string db = Db.Find(u.DatabaseName.Value) ?? throw new StubException(911, $"Database '{u.DatabaseName.Value}' does not exist. Make sure that the name is entered correctly.");
                    if (!db.Equals(Database, StringComparison.OrdinalIgnoreCase))
                    {
                        w.EnvChange(1, db, Database);
                        w.Message(false, 5701, 0, $"Changed database context to '{db}'.", 1);
                    }
                    Database = db;
                    return;
                }
            case PredicateSetStatement ps:
                if ((ps.Options & SetOptions.NoCount) != 0) noCount = ps.IsOn;
                return;
            // Other SET ON/OFF options, such as ANSI_NULLS or XACT_ABORT, and the isolation level
            // are accepted and have no effect.
            case SetOnOffStatement: case SetTransactionIsolationLevelStatement:
                return;
            case SetCommandStatement gs:
                // Of the general SET commands only DATEFORMAT is kept; others, such as LANGUAGE or
                // DATEFIRST, are ignored.
                foreach (var c in gs.Commands)
                    if (c is GeneralSetCommand g && g.CommandType == GeneralSetCommandType.DateFormat)
                        DateFormat = (g.Parameter is StringLiteral sl ? sl.Value : ((Literal)g.Parameter).Value).ToLowerInvariant();
                return;
            case CreateDatabaseStatement cd:
                {
                    string name = cd.DatabaseName.Value;
                    lock (Db.Lock)
                    {
                        if (Db.Find(name) != null) throw new StubException(1801, $"Database '{name}' already exists. Choose a different database name.");
                        Db.Create(name);
                    }
                    Done(0, null);
                    return;
                }
            case AlterDatabaseStatement ad:
                // ALTER DATABASE only checks that the database exists; its options are not
                // applied.
                if (ad.DatabaseName != null && Db.Find(ad.DatabaseName.Value) == null && !ad.UseCurrent)
                    throw new StubException(5011, $"User does not have permission to alter database '{ad.DatabaseName.Value}', the database does not exist, or the database is not in a state that allows access checks.", 14);
                return;
            case IfStatement ifs:
                if (Predicate(ifs.Predicate)) Guarded(ifs.ThenStatement);
                else if (ifs.ElseStatement != null) Guarded(ifs.ElseStatement);
                return;
            case BeginEndBlockStatement be:
                foreach (var s in be.StatementList.Statements) Guarded(s);
                return;
            case BeginTransactionStatement: BeginTran(); Done(0, null); return;
            case CommitTransactionStatement: CommitTran(); Done(0, null); return;
            case RollbackTransactionStatement: RollbackTran(); Done(0, null); return;
            case ExecuteStatement ex:
                {
                    var name = (ex.ExecuteSpecification.ExecutableEntity as ExecutableProcedureReference)?.ProcedureReference?.ProcedureReference?.Name?.BaseIdentifier?.Value ?? "?";
                    throw new StubException(2812, $"Could not find stored procedure '{name}'.");
                }
            case BackupDatabaseStatement bk: Backup(bk); return;
            case RestoreStatement rs: Restore(rs); return;
            case DbccStatement: Done(0, null); return;
            case TruncateTableStatement tt:
                {
                    string t = Table(tt.TableName).Name;
                    // TRUNCATE is a DELETE plus clearing the AUTOINCREMENT counter, so the next
                    // identity is 1 rather than the table's declared seed.
                    Exec($"DELETE FROM {Db.Q(t)}");
                    Exec($"DELETE FROM sqlite_sequence WHERE name = '{t.Replace("'", "''")}'", ignoreErrors: true);
                    Done(0, null);
                    return;
                }
            case CreateTableStatement ct: CreateTable(ct); Done(0, null); return;
            case AlterTableAddTableElementStatement at: AlterAdd(at); Done(0, null); return;
            case AlterTableAlterColumnStatement ac: AlterColumn(ac); Done(0, null); return;
            case AlterTableDropTableElementStatement dt: AlterDrop(dt); Done(0, null); return;
            case CreateIndexStatement ci: CreateIndex(ci); Done(0, null); return;
            case CreateViewStatement cv: View(cv.SchemaObjectName, cv.Columns, cv.SelectStatement, false); Done(0, null); return;
            case AlterViewStatement av: View(av.SchemaObjectName, av.Columns, av.SelectStatement, true); Done(0, null); return;
            case DropTableStatement dtb: Drop(dtb.Objects, dtb.IsIfExists, "table", "TABLE"); Done(0, null); return;
            case DropViewStatement dv: Drop(dv.Objects, dv.IsIfExists, "view", "VIEW"); Done(0, null); return;
            case DropIndexStatement di: DropIndex(di); Done(0, null); return;
            case SelectStatement or InsertStatement or UpdateStatement or DeleteStatement: Dml(st); return;
            // Only a string literal is printed; PRINT of a variable or another expression sends an
            // empty message.
            case PrintStatement pr: w.Message(false, 0, 0, pr.Expression is StringLiteral psl ? psl.Value : ""); return;
        }
        throw NotSupported("statement " + st.GetType().Name.Replace("Statement", "").ToUpperInvariant());
    }

    bool Predicate(BooleanExpression e)
    {
        var tr = new Translator(e, this);
        string sql = "SELECT CASE WHEN " + tr.Translate() + " THEN 1 ELSE 0 END";
        using var cmd = Command(sql, tr.Variables);
        return Convert.ToInt64(Run(() => cmd.ExecuteScalar(), sql)) == 1;
    }

    SqliteCommand Command(string sql, IEnumerable<string> variables)
    {
        var cmd = Connection.CreateCommand();
        cmd.CommandText = sql;
        foreach (var v in variables)
        {
            if (!pars.TryGetValue(v, out var value)) throw new StubException(137, $"Must declare the scalar variable \"{v}\".", 15);
            cmd.Parameters.AddWithValue(v, Bind(value));
        }
        return cmd;
    }

    static object Bind(object v) => v switch
    {
        null => DBNull.Value,
        DateTime d => d.ToString(SqlFunctions.Canonical, System.Globalization.CultureInfo.InvariantCulture),
        decimal m => (double)m,
        bool b => b ? 1L : 0L,
        int i => (long)i,
        _ => v
    };

    T Run<T>(Func<T> f, string sql)
    {
        try { return f(); }
        catch (SqliteException ex) { throw MapError(ex, sql); }
    }

    void Exec(string sql, bool ignoreErrors = false)
    {
        try { Db.Exec(Connection, sql); }
        catch (SqliteException ex) { if (!ignoreErrors) throw MapError(ex, sql); }
    }

    StubException MapError(SqliteException ex, string sql)
    {
        string m = ex.Message;
        Program.Trace(spid, "  sqlite: " + sql + "\n  sqlite said: " + m);
        Match x;
        if ((x = Regex.Match(m, @"MSERR:(\d+):(.*?)'?\.?$")).Success) return new StubException(int.Parse(x.Groups[1].Value), x.Groups[2].Value.TrimEnd('\'') );
        if ((x = Regex.Match(m, @"no such table: (?:main\.)?([^'\s]+)")).Success) return new StubException(208, $"Invalid object name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"no such column: ([^'\s]+)")).Success) return new StubException(207, $"Invalid column name '{x.Groups[1].Value.Split('.').Last().Trim('"')}'.");
        if ((x = Regex.Match(m, @"(?:table|view) ""?([^""\s]+)""? already exists")).Success) return new StubException(2714, $"There is already an object named '{x.Groups[1].Value}' in the database.");
        if ((x = Regex.Match(m, @"index ""?([^""\s]+)""? already exists")).Success)
        {
            var parts = x.Groups[1].Value.Split('$');
            return new StubException(1913, $"The operation failed because an index or statistics with name '{parts.Last()}' already exists on table 'dbo.{parts[0]}'.");
        }
        if ((x = Regex.Match(m, @"duplicate column name: (\S+)")).Success) return new StubException(2705, $"Column names in each table must be unique. Column name '{x.Groups[1].Value.TrimEnd('\'')}' is specified more than once.");
        // Every CHECK failure becomes 8152, since the only CHECKs written are length limits; a SQL
        // Server CHECK constraint violation gives 547.
        if (m.Contains("CHECK constraint failed")) return new StubException(8152, "String or binary data would be truncated.");
        if ((x = Regex.Match(m, @"NOT NULL constraint failed: (\w+)\.(\w+)")).Success)
            return new StubException(515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table '{Database}.dbo.{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        // Every UNIQUE failure, PRIMARY KEY included, gives 2601, where SQL Server gives 2627 for
        // a PRIMARY KEY or UNIQUE constraint.
        if (m.Contains("UNIQUE constraint failed")) return new StubException(2601, "Cannot insert duplicate key row with unique index. " + m);
        // A lock wait ends with 1222 after the 10-second busy timeout, where SQL Server's default
        // LOCK_TIMEOUT waits without limit.
        if (m.Contains("database is locked") || m.Contains("busy")) return new StubException(1222, "Lock request time out period exceeded.");
        if (m.Contains("syntax error")) return new StubException(102, "Incorrect syntax (SqlServerStub could not translate the statement: " + m + ")", 15);
        return new StubException(40000, "SqlServerStub: " + m);
    }

    /// <summary>
    /// Only the last name part is used, so schema prefixes are ignored and all objects share one
    /// namespace.
    /// </summary>
    TableInfo Table(SchemaObjectName n) =>
        Catalog.Table(n.BaseIdentifier.Value) ?? throw new StubException(4902, $"Cannot find the object \"{n.BaseIdentifier.Value}\" because it does not exist or you do not have permissions.");

    // ------------------------------------------------------------------ queries and DML
    void Dml(TSqlStatement st)
    {
        var tr = new Translator(st, this);
        string sql = tr.Translate();
        using var cmd = Command(sql, tr.Variables);
        if (st is SelectStatement)
        {
            Run(() => { Select(cmd, tr.ResultHints, tr.ResultTail); return 0; }, sql);
            return;
        }
        int n = Run(() => cmd.ExecuteNonQuery(), sql);
        RowCount = n;
        int curCmd = st is InsertStatement ? 0xC3 : st is UpdateStatement ? 0xC5 : 0xC4;
        if (st is InsertStatement ins)
            ScopeIdentity = Identity = n > 0 && ins.InsertSpecification.Target is NamedTableReference nt
                && (Catalog.Table(nt.SchemaObject.BaseIdentifier.Value)?.HasIdentity ?? false)
                ? (long)Db.Scalar(Connection, "SELECT last_insert_rowid()") : null;
        Done(curCmd, n);
    }

    void Select(SqliteCommand cmd, List<SqlType> hints, List<SqlType> tail)
    {
        using var r = cmd.ExecuteReader();
        int n = r.FieldCount;
        var names = new string[n]; var decl = new string[n];
        for (int i = 0; i < n; i++)
        {
            names[i] = r.GetName(i);
            if (names[i].StartsWith("__noname")) names[i] = "";
            try { decl[i] = r.GetDataTypeName(i); } catch { decl[i] = null; }
        }
        // the declared SQL Server type of a column that comes straight from a table or view
        var origin = new SqlType[n];
        var schema = r.GetSchemaTable();
        for (int i = 0; i < n && i < schema.Rows.Count; i++)
        {
            string bt = schema.Rows[i]["BaseTableName"] as string, bc = schema.Rows[i]["BaseColumnName"] as string;
            if (!string.IsNullOrEmpty(bt) && !string.IsNullOrEmpty(bc)) origin[i] = Catalog.Table(bt)?.Column(bc)?.Type;
        }
        var rows = new List<object[]>();
        while (r.Read())
        {
            var row = new object[n];
            for (int i = 0; i < n; i++) row[i] = r.IsDBNull(i) ? null : r.GetValue(i);
            rows.Add(row);
        }
        var types = new SqlType[n];
        for (int i = 0; i < n; i++)
        {
            SqlType t = hints != null && i < hints.Count ? hints[i] : tail != null && i >= n - tail.Count ? tail[i - n + tail.Count] : null;
            t ??= origin[i];
            if (t == null && decl[i] != null && decl[i] != "BLOB" && decl[i] != "TEXT" && decl[i] != "REAL" && decl[i] != "INTEGER" && decl[i] != "NUMERIC") t = SqlType.Parse(decl[i]);
            // Types of computed columns are inferred from the values returned, so the same query
            // can report int for one result and bigint for another, and an all-null or empty
            // column reports int; SQL Server fixes result types when the query is compiled.
            if (t == null && decl[i] == "INTEGER") t = rows.Any(row => row[i] is long l && (l > int.MaxValue || l < int.MinValue)) ? SqlType.BigInt : rows.All(row => row[i] == null || row[i] is long) ? SqlType.Int : null;
            if (t == null)
            {
                var v = rows.Select(row => row[i]).FirstOrDefault(x => x != null);
                t = v switch
                {
                    long => rows.Any(row => row[i] is long l && (l > int.MaxValue || l < int.MinValue)) ? SqlType.BigInt : SqlType.Int,
                    double => SqlType.Float,
                    byte[] => SqlType.VarBinaryMax,
                    string => rows.Any(row => row[i] is string s && s.Length > 4000) ? SqlType.NVarCharMax : SqlType.Text(4000),
                    _ => SqlType.Int
                };
            }
            if ((t.IsText || t.Name == "varbinary") && t.Length > 0)
            {   // a computed column whose values are longer than the inferred length
                int longest = rows.Select(row => row[i] is string s ? s.Length : row[i] is byte[] b ? b.Length : 0).DefaultIfEmpty(0).Max();
                // A computed nvarchar(10) column holding a 25-character value is sent as
                // nvarchar(4000), and one holding more than 4000 characters as nvarchar(max).
                if (longest > t.Length) t = t.IsText ? (longest > 4000 ? SqlType.NVarCharMax : SqlType.Text(4000)) : SqlType.VarBinaryMax;
            }
            types[i] = t;
        }
        foreach (var row in rows)
            for (int i = 0; i < n; i++) row[i] = SqlFunctions.ToClr(row[i], types[i], DateFormat);
        w.ColMetadata(names, types);
        foreach (var row in rows) w.Row(row, types);
        RowCount = rows.Count;
        Done(0xC1, rows.Count);
    }

    // ------------------------------------------------------------------ DDL
    ColumnInfo Column(ColumnDefinition cd)
    {
        if (cd.DataType == null) throw NotSupported("computed column " + cd.ColumnIdentifier.Value);
        // IDENTITY seed and increment are not read; every identity counts 1, 2, 3 through
        // AUTOINCREMENT.
        var c = new ColumnInfo { Name = cd.ColumnIdentifier.Value, Decl = Translator.TypeText(cd.DataType), Identity = cd.IdentityOptions != null };
        // Only NULL or NOT NULL is taken from the column constraints; CHECK and FOREIGN KEY
        // constraints are dropped.
        foreach (var k in cd.Constraints)
            if (k is NullableConstraintDefinition nc) c.NotNull = !nc.Nullable;
        if (cd.DefaultConstraint != null) c.Default = DefaultText(cd.DefaultConstraint.Expression);
        if (SqlType.Parse(c.Decl) == null) throw NotSupported("data type " + c.Decl);
        return c;
    }

    string DefaultText(ScalarExpression e) => "(" + new Translator(e, this).Translate() + ")";

    void CreateTable(CreateTableStatement ct)
    {
        string name = ct.SchemaObjectName.BaseIdentifier.Value;
        if (name.StartsWith("#")) throw NotSupported("temporary table " + name);
        if (Catalog.Table(name) != null) throw new StubException(2714, $"There is already an object named '{name}' in the database.");
        var t = new TableInfo { Name = name };
        foreach (var cd in ct.Definition.ColumnDefinitions)
        {
            var c = Column(cd);
            t.Columns.Add(c);
            foreach (var k in cd.Constraints)
                if (k is UniqueConstraintDefinition u && !c.Identity) t.Extra.Add((u.IsPrimaryKey ? "PRIMARY KEY (" : "UNIQUE (") + Db.Q(c.Name) + ")");
        }
        foreach (var k in ct.Definition.TableConstraints)
        {
            if (k is UniqueConstraintDefinition u)
            {
                var cols = u.Columns.Select(x => x.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList();
                // A key on the identity column alone is left out, because that column already is
                // the rowid primary key.
                if (cols.Count == 1 && (t.Column(cols[0])?.Identity ?? false)) continue;
                t.Extra.Add((u.IsPrimaryKey ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(", ", cols.Select(Db.Q)) + ")");
            }
            else if (k is DefaultConstraintDefinition dc && dc.Column != null && t.Column(dc.Column.Value) is ColumnInfo col)
                col.Default = DefaultText(dc.Expression);
        }
        Exec(t.CreateSql());
        Db.Touch();
    }

    bool HasRows(string table) => Convert.ToInt64(Db.Scalar(Connection, $"SELECT EXISTS (SELECT 1 FROM {Db.Q(table)})")) == 1;

    void AlterAdd(AlterTableAddTableElementStatement at)
    {
        var t = Table(at.SchemaObjectName);
        string tq = Db.Q(t.Name);
        foreach (var cd in at.Definition.ColumnDefinitions)
        {
            var c = Column(cd);
            if (t.Column(c.Name) != null)
                throw new StubException(2705, $"Column names in each table must be unique. Column name '{c.Name}' in table '{t.Name}' is specified more than once.");
            if (c.Identity) throw NotSupported("ALTER TABLE ADD of an IDENTITY column");
            var plain = new ColumnInfo { Name = c.Name, Decl = c.Decl };
            bool rows = HasRows(t.Name);
            if (c.NotNull && c.Default == null && rows)
                throw new StubException(4901, $"ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified, or the column being added is an identity or timestamp column, or alternatively if none of the previous conditions are satisfied the table must be empty to allow addition of this column. Column '{c.Name}' cannot be added to non-empty table '{t.Name}' because it does not satisfy these conditions.");
            Exec($"ALTER TABLE {tq} ADD COLUMN {plain.Definition()}");
            if (c.NotNull || c.Default != null)
            {
                if (rows) Exec($"UPDATE {tq} SET {Db.Q(c.Name)} = {(c.NotNull ? c.Default : "NULL")}");
                t = Catalog.Load(Connection, t.Name);
                var nc = t.Column(c.Name); nc.NotNull = c.NotNull; nc.Default = c.Default;
                Catalog.Rewrite(Connection, t);
            }
            Db.Touch();
            t = Table(at.SchemaObjectName);
        }
        foreach (var k in at.Definition.TableConstraints)
        {
            if (k is not DefaultConstraintDefinition dc || dc.Column == null) continue;   // keys and checks are not kept
            t = Catalog.Load(Connection, t.Name);
            var col = t.Column(dc.Column.Value) ?? throw new StubException(1752, $"Column '{dc.Column.Value}' in table '{t.Name}' is invalid for creating a default constraint.");
            if (col.Default != null) throw new StubException(1781, "Column already has a DEFAULT bound to it.");
            if (HasRows(t.Name)) Exec($"UPDATE {tq} SET {Db.Q(col.Name)} = {Db.Q(col.Name)}");
            col.Default = DefaultText(dc.Expression);
            Catalog.Rewrite(Connection, t);
        }
    }

    void AlterColumn(AlterTableAlterColumnStatement ac)
    {
        var t = Catalog.Load(Connection, Table(ac.SchemaObjectName).Name);
        var col = t.Column(ac.ColumnIdentifier.Value)
            ?? throw new StubException(4924, $"ALTER TABLE ALTER COLUMN failed because column '{ac.ColumnIdentifier.Value}' does not exist in table '{t.Name}'.");
        if (ac.DataType == null) throw NotSupported("ALTER COLUMN without a data type");
        if (!col.Identity)
        {
            // Only the declared type is rewritten; stored values are not converted, where SQL
            // Server converts them or fails the ALTER.
            col.Decl = Translator.TypeText(ac.DataType);
            var nt = SqlType.Parse(col.Decl) ?? throw NotSupported("data type " + col.Decl);
            if ((nt.IsText || nt.Name == "varbinary") && nt.Length > 0 &&
                Convert.ToInt64(Db.Scalar(Connection, $"SELECT COUNT(*) FROM {Db.Q(t.Name)} WHERE length({Db.Q(col.Name)}) > {nt.Length}")) > 0)
                throw new StubException(8152, "String or binary data would be truncated.");
        }
        col.NotNull = ac.AlterTableAlterColumnOption == AlterTableAlterColumnOption.NotNull;
        if (col.NotNull && Convert.ToInt64(Db.Scalar(Connection, $"SELECT COUNT(*) FROM {Db.Q(t.Name)} WHERE {Db.Q(col.Name)} IS NULL")) > 0)
            throw new StubException(515, $"Cannot insert the value NULL into column '{col.Name}', table '{Database}.dbo.{t.Name}'; column does not allow nulls. UPDATE fails.");
        Catalog.Rewrite(Connection, t);
    }

    void AlterDrop(AlterTableDropTableElementStatement dt)
    {
        var t = Table(dt.SchemaObjectName);
        foreach (var e in dt.AlterTableDropTableElements)
        {
            if (e.TableElementType != TableElementType.Column) continue;   // unnamed constraints are not kept
            if (t.Column(e.Name.Value) == null)
                throw new StubException(4924, $"ALTER TABLE DROP COLUMN failed because column '{e.Name.Value}' does not exist in table '{t.Name}'.");
            Exec($"ALTER TABLE {Db.Q(t.Name)} DROP COLUMN {Db.Q(e.Name.Value)}");
        }
        Db.Touch();
    }

    void CreateIndex(CreateIndexStatement ci)
    {
        string table = ci.OnName.BaseIdentifier.Value;
        var t = Catalog.Table(table) ?? throw new StubException(1088, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        string cols = string.Join(", ", ci.Columns.Select(c => Db.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value) + (c.SortOrder == SortOrder.Descending ? " DESC" : "")));
        Exec($"CREATE {(ci.Unique ? "UNIQUE " : "")}INDEX {Db.Q(t.Name + "$" + ci.Name.Value)} ON {Db.Q(t.Name)} ({cols})");
        Db.Touch();
    }

    void View(SchemaObjectName name, IList<Identifier> columns, SelectStatement select, bool alter)
    {
        string n = name.BaseIdentifier.Value;
        var existing = Catalog.Table(n);
        if (alter)
        {
            if (existing == null) throw new StubException(208, $"Invalid object name '{n}'.");
            Exec($"DROP VIEW {Db.Q(existing.Name)}");
        }
        else if (existing != null) throw new StubException(2714, $"There is already an object named '{n}' in the database.");
        var tr = new Translator(select, this);
        string body = tr.Translate();
        string cols = columns.Count > 0 ? " (" + string.Join(", ", columns.Select(c => Db.Q(c.Value))) + ")" : "";
        Exec($"CREATE VIEW {Db.Q(n)}{cols} AS {body}");
        Db.Touch();
    }

    void Drop(IList<SchemaObjectName> objects, bool ifExists, string what, string kw)
    {
        foreach (var o in objects)
        {
            string n = o.BaseIdentifier.Value;
            string type = Db.Scalar(Connection, $"SELECT type FROM main.sqlite_master WHERE name = '{n.Replace("'", "''")}' COLLATE NOCASE") as string;
            if (type != what)
            {
                if (ifExists) continue;
                throw new StubException(3701, $"Cannot drop the {what} '{n}', because it does not exist or you do not have permission.", 11);
            }
            Exec($"DROP {kw} {Db.Q(n)}");
        }
        Db.Touch();
    }

    void DropIndex(DropIndexStatement di)
    {
        foreach (var c in di.DropIndexClauses)
        {
            string table, index;
            if (c is DropIndexClause d) { table = d.Object.BaseIdentifier.Value; index = d.Index.Value; }
            else if (c is BackwardsCompatibleDropIndexClause b) { table = b.Index.BaseIdentifier.Value; index = b.Index.ChildIdentifier.Value; }
            else throw NotSupported("this DROP INDEX form");
            string real = Catalog.Table(table)?.Name ?? table;
            string found = Db.Scalar(Connection, $"SELECT name FROM main.sqlite_master WHERE type = 'index' AND name = '{(real + "$" + index).Replace("'", "''")}' COLLATE NOCASE") as string;
            if (found == null)
            {
                if (di.IsIfExists) continue;
                throw new StubException(3701, $"Cannot drop the index '{table}.{index}', because it does not exist or you do not have permission.", 11);
            }
            Exec($"DROP INDEX {Db.Q(found)}");
        }
        Db.Touch();
    }

    // ------------------------------------------------------------------ BACKUP / RESTORE
    string DevicePath(IList<DeviceInfo> devices)
    {
        if (devices.Count != 1 || devices[0].DeviceType != DeviceType.Disk && devices[0].DeviceType != DeviceType.None) throw NotSupported("backup device");
        var e = devices[0].PhysicalDevice;
        string p = e switch
        {
            StringLiteral sl => sl.Value,
            VariableReference v => Param(v.Name) as string ?? throw new StubException(137, $"Must declare the scalar variable \"{v.Name}\".", 15),
            _ => throw NotSupported("backup device expression")
        };
        p = p.Replace('\\', '/');
        var m = Regex.Match(p, "^([A-Za-z]):/(.*)$");
        // A drive-letter path is mapped into the data folder: C:\Backup\x.bak becomes
        // <data>/drive_c/Backup/x.bak.
        if (m.Success) p = Path.Combine(Db.DataDir, "drive_" + m.Groups[1].Value.ToLowerInvariant(), m.Groups[2].Value);
        return p;
    }

    void Backup(BackupDatabaseStatement bk)
    {
        string db = Db.Find(bk.DatabaseName.Value is string s ? s : bk.DatabaseName.Identifier?.Value)
            ?? throw new StubException(911, $"Database '{bk.DatabaseName.Identifier?.Value}' does not exist. Make sure that the name is entered correctly.");
        string path = DevicePath(bk.Devices);
        string dir = Path.GetDirectoryName(Path.GetFullPath(path));
        if (!Directory.Exists(dir))
            throw new StubException(3201, $"Cannot open backup device '{path}'. Operating system error 3(The system cannot find the path specified.).");
        // An existing file is replaced, while SQL Server by default appends a new backup set to it
        // (NOINIT).
        if (File.Exists(path)) File.Delete(path);
        string saved = Database; Database = db;
        // The backup is a SQLite copy of the database, not a SQL Server backup file, and the page
        // count reported below is the file size in 8 KB units plus one.
        try { Exec($"VACUUM INTO '{path.Replace("'", "''")}'"); }
        finally { Database = saved; }
        long pages = new FileInfo(path).Length / 8192 + 1;
        w.Message(false, 4035, 0, $"Processed {pages} pages for database '{db}', file '{db}' on file 1.");
        w.Message(false, 3014, 0, $"BACKUP DATABASE successfully processed {pages} pages in 0.010 seconds.");
        Done(0, null);
    }

    void Restore(RestoreStatement rs)
    {
        if (rs.Kind != RestoreStatementKind.Database) throw NotSupported("RESTORE " + rs.Kind);
        string name = rs.DatabaseName.Value is string s ? s : rs.DatabaseName.Identifier?.Value;
        string path = DevicePath(rs.Devices);
        if (!File.Exists(path)) throw new StubException(3201, $"Cannot open backup device '{path}'. Operating system error 2(The system cannot find the file specified.).");
        var head = new byte[16];
        using (var f = File.OpenRead(path)) f.ReadExactly(head, 0, Math.Min(16, (int)f.Length));
        if (Encoding.ASCII.GetString(head) != "SQLite format 3\0")
            throw new StubException(3241, $"The media family on device '{path}' is incorrectly formed. SQL Server cannot process this media family.");
        // Options such as MOVE and REPLACE are not read; an existing database of that name is
        // overwritten.
        string db = Db.Find(name) ?? name;
        if (db.Equals(Database, StringComparison.OrdinalIgnoreCase))
            throw new StubException(3102, $"RESTORE cannot process database '{db}' because it is in use by this session. It is recommended that the master database be used when performing this operation.");
        lock (Db.Lock)
        {
            CloseConnections(db);
            string tmp = Db.PathOf(db) + ".restore";
            File.Copy(path, tmp, true);
            File.Move(tmp, Db.PathOf(db), true);
            File.Delete(Db.PathOf(db) + "-journal");
        }
        Db.Bump(db);
        w.Message(false, 3014, 0, "RESTORE DATABASE successfully processed pages in 0.010 seconds.");
        Done(0, null);
    }
}
