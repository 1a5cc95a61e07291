// Stands in for SQL Server's engine: runs T-SQL batches on one SQLite file per database, with SQL Server's built-ins.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

class SqlError : Exception
{
    public readonly int Number;
    public SqlError(int number, string message) : base(message) { Number = number; }
}

enum Kind { Int, Bit, Decimal, Float, Date, Text, Binary }

class Column
{
    public string Name;
    public Kind Kind;
    public int Size;
    public byte Precision, Scale;
    public bool Max;
}

class Result
{
    public List<Column> Columns;
    public List<object[]> Rows;
    public long Count = -1;
    public int CurCmd, Number;
    public string Message, NewDatabase, OldDatabase;
}

class Server
{
    public readonly string DataDir, SchemaFile;
    public readonly Dictionary<string, string> Logins = new(StringComparer.OrdinalIgnoreCase);
    public const string DefaultDatabase = "JalvofenBD";
    static readonly string[] SystemDatabases = { "master", "tempdb", "model", "msdb" };

    public Server(string dataDir, string schemaFile)
    {
        DataDir = dataDir;
        SchemaFile = schemaFile;
        Directory.CreateDirectory(dataDir);
    }

    public List<string> UserDatabases() => Directory.GetFiles(DataDir, "*.db").Select(Path.GetFileNameWithoutExtension)
        .Where(n => !SystemDatabases.Contains(n, StringComparer.OrdinalIgnoreCase)).OrderBy(n => n, StringComparer.OrdinalIgnoreCase).ToList();

    public List<string> AllDatabases() => SystemDatabases.Concat(UserDatabases()).ToList();

    public string DatabasesQuery() => string.Join(" UNION ALL ",
        AllDatabases().Select((n, i) => $"SELECT '{n.Replace("'", "''")}' AS name, {i + 1} AS database_id, 'ONLINE' AS state_desc"));

    public string Find(string name) =>
        Directory.GetFiles(DataDir, "*.db").Select(Path.GetFileNameWithoutExtension).FirstOrDefault(n => n.Equals(name, StringComparison.OrdinalIgnoreCase));

    public string FilePath(string name) => Path.Combine(DataDir, name + ".db");

    public SqliteConnection Open(string name)
    {
        var conn = new SqliteConnection($"Data Source={FilePath(name)};Pooling=False;Default Timeout=30");
        conn.Open();
        using (var cmd = conn.CreateCommand())
        {
            cmd.CommandText = "PRAGMA synchronous=NORMAL";
            cmd.ExecuteNonQuery();
        }
        Functions.Register(conn, this);
        return conn;
    }

    // CREATE DATABASE, or the first request for JalvofenBD: a new file, filled from the schema script for JalvofenBD.
    public string Create(string name)
    {
        lock (this)
        {
            if (Find(name) is string existing) return existing;
            using (var conn = Open(name))
            {
                using var cmd = conn.CreateCommand();
                cmd.CommandText = "PRAGMA journal_mode=WAL";
                cmd.ExecuteNonQuery();
            }
            if (name.Equals(DefaultDatabase, StringComparison.OrdinalIgnoreCase) && File.Exists(SchemaFile))
            {
                using var s = new Session(this) { Schema = true };
                s.Use(name);
                s.Run(File.ReadAllText(SchemaFile), null);
                Console.WriteLine($"created {name} from {SchemaFile}");
            }
            return name;
        }
    }

    // Windows paths as the program writes them (C:\dir\file) are taken as /dir/file, as Mono's MONO_IOMAP does.
    public static string MapPath(string p) => Regex.Replace(p, "^[A-Za-z]:", "").Replace('\\', '/');
}

class Session : IDisposable
{
    readonly Server server;
    SqliteConnection conn;
    Dictionary<string, object> vars = new(StringComparer.OrdinalIgnoreCase);
    readonly Dictionary<string, Dictionary<string, string>> tableTypes = new(StringComparer.OrdinalIgnoreCase);
    bool nocount, returned;
    public bool Schema;
    public string Database;
    public readonly List<Result> Results = new();

    public Session(Server server) { this.server = server; }
    public void Dispose() => conn?.Dispose();

    // SET options last for the connection until SqlClient resets it when it takes the connection from its pool.
    public void Reset() => nocount = false;

    public void Use(string name)
    {
        string found = server.Find(name);
        if (found == null)
        {
            if (name.Equals(Server.DefaultDatabase, StringComparison.OrdinalIgnoreCase) || name.Equals("master", StringComparison.OrdinalIgnoreCase))
                found = server.Create(name);
            else throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        }
        conn?.Dispose();
        conn = server.Open(found);
        Database = found;
    }

    public void Run(string sql, Dictionary<string, object> parameters)
    {
        vars = new Dictionary<string, object>(parameters ?? new(), StringComparer.OrdinalIgnoreCase);
        returned = false;
        tableTypes.Clear();
        RunText(sql);
    }

    public void RunProcedure(string name)
    {
        vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        returned = false;
        object body = null;
        try { body = Scalar("SELECT body FROM __procs WHERE name = @name COLLATE NOCASE", ("@name", name)); }
        catch (SqlError) { }
        if (body is not string text) throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
        RunText(text);
    }

    void RunText(string sql)
    {
        if (Schema && Regex.IsMatch(sql, @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
        {
            // The schema script batch by batch, so that one faulty batch is reported and the rest still runs.
            foreach (var batch in Regex.Split(sql, @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                try { RunText(batch); }
                catch (SqlError e) { Console.WriteLine($"schema: {e.Message} in: {batch.Trim()}"); }
            return;
        }
        var script = (TSqlScript)new TSql160Parser(true).Parse(new StringReader(sql), out var errors);
        if (errors.Count > 0) throw new SqlError(102, errors[0].Message);
        foreach (var batch in script.Batches)
            foreach (var statement in batch.Statements)
            {
                if (returned) return;
                if (!Schema) { Exec(statement); continue; }
                try { Exec(statement); }
                catch (Exception e) { Console.WriteLine($"schema: {e.Message} in: {Text(statement)}"); }
            }
    }

    static string Text(TSqlFragment f) =>
        string.Concat(Enumerable.Range(f.FirstTokenIndex, f.LastTokenIndex - f.FirstTokenIndex + 1).Select(i => f.ScriptTokenStream[i].Text));

    string Sql(TSqlFragment f) => Translator.Translate(f, server);

    void Exec(TSqlStatement s)
    {
        switch (s)
        {
            case SelectStatement sel when sel.QueryExpression is QuerySpecification q && q.SelectElements.Any(e => e is SelectSetVariable):
                AssignSelect(sel, q);
                break;
            case SelectStatement sel:
                Query(Translator.Translate(sel, server, out var hints), hints, 0xC1);
                break;
            case InsertStatement ins:
                string insert = Translator.Translate(ins, server, out _, t => ImplicitColumns(t, ins.InsertSpecification));
                if (ins.InsertSpecification.OutputClause != null) Query(insert, new(), 0xC3);
                else NonQuery(insert, 0xC3);
                break;
            case UpdateStatement up: NonQuery(Sql(up), 0xC5); break;
            case DeleteStatement del: NonQuery(Sql(del), 0xC4); break;
            case IfStatement iff:
                if (Convert.ToInt64(Scalar($"SELECT CASE WHEN {Sql(iff.Predicate)} THEN 1 ELSE 0 END")) == 1) Exec(iff.ThenStatement);
                else if (iff.ElseStatement != null) Exec(iff.ElseStatement);
                break;
            case BeginEndBlockStatement block:
                foreach (var inner in block.StatementList.Statements) { if (returned) break; Exec(inner); }
                break;
            case DeclareVariableStatement decl:
                foreach (var d in decl.Declarations) vars[d.VariableName.Value] = d.Value == null ? null : Scalar("SELECT " + Sql(d.Value));
                break;
            case SetVariableStatement set:
                vars[set.Variable.Name] = Scalar("SELECT " + Sql(set.Expression));
                break;
            case PredicateSetStatement p:
                if (p.Options.HasFlag(SetOptions.NoCount)) nocount = p.IsOn;
                break;
            case SetOnOffStatement or SetCommandStatement or SetTransactionIsolationLevelStatement:
                break;
            case UseStatement use:
                if (Schema) break;
                string old = Database;
                Use(use.DatabaseName.Value);
                Results.Add(new Result { NewDatabase = Database, OldDatabase = old });
                break;
            case PrintStatement print:
                Results.Add(new Result { Number = 0, Message = Convert.ToString(Scalar("SELECT " + Sql(print.Expression)), CultureInfo.InvariantCulture) });
                break;
            case ReturnStatement:
                returned = true;
                break;
            case ExecuteStatement ex:
                Execute(ex.ExecuteSpecification.ExecutableEntity);
                break;
            case CreateDatabaseStatement cd:
                if (Schema) break;
                if (server.Find(cd.DatabaseName.Value) != null)
                    throw new SqlError(1801, $"Database '{cd.DatabaseName.Value}' already exists. Choose a different database name.");
                server.Create(cd.DatabaseName.Value);
                break;
            case BackupDatabaseStatement b:
                Backup(Name(b.DatabaseName), Name(b.Devices[0].PhysicalDevice));
                break;
            case RestoreStatement r:
                Restore(Name(r.DatabaseName), Name(r.Devices[0].PhysicalDevice));
                break;
            case CreateTableStatement ct:
                CreateTable(ct);
                break;
            case AlterTableAddTableElementStatement alter:
                string table = alter.SchemaObjectName.BaseIdentifier.Value;
                foreach (var col in alter.Definition.ColumnDefinitions)
                    NonQuery($"ALTER TABLE {Translator.Quote(table)} ADD COLUMN {ColumnSql(col, false, true)}", 0);
                foreach (var d in alter.Definition.TableConstraints.OfType<DefaultConstraintDefinition>())
                    SetDefault(table, d.Column.Value, Sql(d.Expression));
                NormTriggers(table);
                break;
            case ProcedureStatementBody proc:
                NonQuery("CREATE TABLE IF NOT EXISTS __procs (name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT)", 0);
                var sl = proc.StatementList;
                NonQuery("INSERT OR REPLACE INTO __procs VALUES (@name, @body)", 0,
                    ("@name", proc.ProcedureReference.Name.BaseIdentifier.Value), ("@body", sl == null ? "" : Text(sl)));
                break;
            case CreateViewStatement view:
                NonQuery($"CREATE VIEW {Translator.Quote(view.SchemaObjectName.BaseIdentifier.Value)} AS {Sql(view.SelectStatement)}", 0);
                break;
            case AlterTableConstraintModificationStatement or AlterTableAddTableElementStatement or CreateIndexStatement or AlterTableStatement:
                break; // constraints and indexes of the schema script: SQLite keeps no foreign keys here
            default:
                NonQuery(Sql(s), 0);
                break;
        }
    }

    // EXEC('...'), EXEC(@s) and EXEC proc.
    void Execute(ExecutableEntity entity)
    {
        if (entity is ExecutableStringList list)
            RunText(string.Concat(list.Strings.Select(v => v is StringLiteral l ? l.Value : Convert.ToString(vars.GetValueOrDefault(((VariableReference)v).Name)))));
        else if (entity is ExecutableProcedureReference p)
        {
            string name = p.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value;
            var saved = vars;
            RunProcedure(name);
            vars = saved;
            returned = false;
        }
    }

    string Name(IdentifierOrValueExpression n) => n.Identifier?.Value ?? Name(n.ValueExpression);
    string Name(ValueExpression v) => v is VariableReference r ? Convert.ToString(vars.GetValueOrDefault(r.Name)) : ((Literal)v).Value;

    // INSERT INTO t VALUES (...) without a column list leaves out the IDENTITY column, as SQL Server does.
    void ImplicitColumns(Translator t, InsertSpecification spec)
    {
        if (spec.Columns.Count > 0 || spec.InsertSource is not ValuesInsertSource v || spec.Target is not NamedTableReference n) return;
        var cols = TableTypes(n.SchemaObject.BaseIdentifier.Value);
        var kept = cols.Where(c => c.Value != "INTEGER").Select(c => c.Key).ToList();
        if (kept.Count < cols.Count && kept.Count == v.RowValues[0].ColumnValues.Count)
            t.Append(spec.Target.LastTokenIndex, " (" + string.Join(", ", kept.Select(Translator.Quote)) + ")");
    }

    // SELECT @a = x, @b = y FROM ...: the variables take the last row's values.
    void AssignSelect(SelectStatement sel, QuerySpecification q)
    {
        var targets = q.SelectElements.Cast<SelectSetVariable>().ToList();
        string sql = Translator.Translate(sel, server, out _, t =>
        {
            foreach (var v in targets) t.Replace(v.FirstTokenIndex, v.Expression.FirstTokenIndex - 1, "");
        });
        var rows = Rows(sql, out _);
        if (rows.Count > 0)
            for (int i = 0; i < targets.Count; i++) vars[targets[i].Variable.Name] = rows[^1][i];
        if (!nocount) Results.Add(new Result { CurCmd = 0xC1, Count = rows.Count });
    }

    SqliteCommand Command(string sql, (string, object)[] extra)
    {
        var cmd = conn.CreateCommand();
        cmd.CommandText = sql;
        foreach (var (name, value) in extra) cmd.Parameters.AddWithValue(name, value ?? DBNull.Value);
        foreach (Match m in Regex.Matches(sql, @"@\w+"))
            if (!cmd.Parameters.Contains(m.Value) && vars.TryGetValue(m.Value, out var v))
                cmd.Parameters.AddWithValue(m.Value, v switch { null => DBNull.Value, DateTime d => Types.FormatDate(d), decimal x => (double)x, _ => v });
        return cmd;
    }

    T Sqlite<T>(string sql, Func<T> f)
    {
        try { return f(); }
        catch (SqliteException e) { Console.WriteLine("failed: " + sql); throw Errors.From(e); }
        catch (InvalidOperationException e) when (e.Message.StartsWith("Must add values"))
        {
            throw new SqlError(137, $"Must declare the scalar variable \"{Regex.Match(e.Message, @"@\w+").Value}\".");
        }
    }

    object Scalar(string sql, params (string, object)[] extra) => Sqlite(sql, () =>
    {
        using var cmd = Command(sql, extra);
        var v = cmd.ExecuteScalar();
        return v is DBNull ? null : v;
    });

    void NonQuery(string sql, int curCmd, params (string, object)[] extra)
    {
        int n = Sqlite(sql, () => { using var cmd = Command(sql, extra); return cmd.ExecuteNonQuery(); });
        if (curCmd != 0) Results.Add(new Result { CurCmd = curCmd, Count = nocount ? -1 : n });
        if (curCmd == 0) tableTypes.Clear();
    }

    List<object[]> Rows(string sql, out List<Column> cols, Dictionary<string, string> hints = null)
    {
        List<Column> described = null;
        var rows = Sqlite(sql, () =>
        {
            using var cmd = Command(sql, Array.Empty<(string, object)>());
            using var reader = cmd.ExecuteReader();
            var rows = new List<object[]>();
            var decl = new List<string>();
            var schema = reader.GetSchemaTable();
            for (int i = 0; i < reader.FieldCount; i++)
            {
                var row = schema.Rows[i];
                decl.Add(hints != null && hints.TryGetValue(reader.GetName(i), out var h) ? h
                    : row["BaseTableName"] is string t && row["BaseColumnName"] is string c ? TableTypes(t).GetValueOrDefault(c) : null);
            }
            while (reader.Read())
            {
                var values = new object[reader.FieldCount];
                reader.GetValues(values);
                for (int i = 0; i < values.Length; i++) if (values[i] is DBNull) values[i] = null;
                rows.Add(values);
            }
            described = decl.Select((d, i) => Types.Describe(reader.GetName(i), d, rows, i)).ToList();
            return rows;
        });
        cols = described;
        return rows;
    }

    void Query(string sql, Dictionary<string, string> hints, int curCmd)
    {
        var rows = Rows(sql, out var cols, hints);
        Results.Add(new Result { Columns = cols, Rows = rows, CurCmd = curCmd, Count = nocount ? -1 : rows.Count });
    }

    Dictionary<string, string> TableTypes(string table)
    {
        if (tableTypes.TryGetValue(table, out var types)) return types;
        types = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        using var cmd = conn.CreateCommand();
        cmd.CommandText = "SELECT name, type FROM pragma_table_info(@t)";
        cmd.Parameters.AddWithValue("@t", table);
        using var r = cmd.ExecuteReader();
        while (r.Read()) types[r.GetString(0)] = r.GetString(1);
        return tableTypes[table] = types;
    }

    string ColumnSql(ColumnDefinition col, bool primaryKey, bool adding)
    {
        string type = col.DataType == null ? "" : Translator.TypeOf(col.DataType);
        if (col.IdentityOptions != null) return Translator.Quote(col.ColumnIdentifier.Value) + " INTEGER PRIMARY KEY AUTOINCREMENT";
        var sql = Translator.Quote(col.ColumnIdentifier.Value) + " " + type;
        if (col.Constraints.OfType<NullableConstraintDefinition>().Any(n => !n.Nullable) && !(adding && col.DefaultConstraint == null)) sql += " NOT NULL";
        foreach (var u in col.Constraints.OfType<UniqueConstraintDefinition>())
            sql += u.IsPrimaryKey && primaryKey ? " PRIMARY KEY" : " UNIQUE";
        if (col.DefaultConstraint != null) sql += $" DEFAULT ({Sql(col.DefaultConstraint.Expression)})";
        if (Types.KindOf(type) == Kind.Text) sql += " COLLATE NOCASE";
        return sql;
    }

    // CREATE TABLE keeps the declared T-SQL types (results map them back); IDENTITY becomes SQLite's autoincrement key.
    void CreateTable(CreateTableStatement ct)
    {
        string table = ct.SchemaObjectName.BaseIdentifier.Value;
        var cols = ct.Definition.ColumnDefinitions;
        var identity = cols.FirstOrDefault(c => c.IdentityOptions != null);
        var defs = cols.Select(c => ColumnSql(c, identity == null, false)).ToList();
        foreach (var u in ct.Definition.TableConstraints.OfType<UniqueConstraintDefinition>())
        {
            var names = u.Columns.Select(c => c.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList();
            if (identity != null && names.Count == 1 && names[0].Equals(identity.ColumnIdentifier.Value, StringComparison.OrdinalIgnoreCase)) continue;
            defs.Add((u.IsPrimaryKey && identity == null ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(", ", names.Select(Translator.Quote)) + ")");
        }
        NonQuery($"CREATE TABLE {Translator.Quote(table)} ({string.Join(", ", defs)})", 0);
        NormTriggers(table);
    }

    // ALTER TABLE t ADD CONSTRAINT df DEFAULT (x) FOR c: SQLite can't alter a column, so its stored CREATE TABLE is edited.
    void SetDefault(string table, string column, string expr)
    {
        if (Scalar("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @t COLLATE NOCASE", ("@t", table)) is not string create)
            throw new SqlError(4902, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        string changed = Regex.Replace(create, Regex.Escape(Translator.Quote(column)) + @" \w+( max|\([\d,]+\))?", m => m.Value + $" DEFAULT ({expr})", RegexOptions.IgnoreCase);
        NonQuery("PRAGMA writable_schema=ON", 0);
        NonQuery("UPDATE sqlite_master SET sql = @sql WHERE type = 'table' AND name = @t COLLATE NOCASE", 0, ("@sql", changed), ("@t", table));
        NonQuery("PRAGMA writable_schema=RESET", 0);
    }

    // Values written to bit and date columns ('False', '20240305 14:07:09', '') are stored as SQL Server would convert them.
    void NormTriggers(string table)
    {
        var cols = TableTypes(table).Where(p => Types.KindOf(p.Value) is Kind.Bit or Kind.Date).ToList();
        string q = Translator.Quote(table);
        foreach (var kind in new[] { "i", "u" })
        {
            string name = Translator.Quote($"__norm_{kind}_{table}");
            NonQuery($"DROP TRIGGER IF EXISTS {name}", 0);
            if (cols.Count == 0) continue;
            string sets = string.Join(", ", cols.Select(c => $"{Translator.Quote(c.Key)} = tnorm('{c.Value}', {Translator.Quote(c.Key)})"));
            string when = string.Join(" OR ", cols.Select(c => $"typeof(NEW.{Translator.Quote(c.Key)}) <> 'null'"));
            NonQuery($"CREATE TRIGGER {name} AFTER {(kind == "i" ? "INSERT" : "UPDATE")} ON {q} WHEN {when} BEGIN UPDATE {q} SET {sets} WHERE rowid = NEW.rowid; END", 0);
        }
    }

    void Backup(string db, string device)
    {
        string name = server.Find(db) ?? throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        string path = Server.MapPath(device);
        if (!Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(path))))
            throw new SqlError(3201, $"Cannot open backup device '{device}'. Operating system error 3(The system cannot find the path specified.).");
        using (var src = server.Open(name))
        using (var dst = new SqliteConnection($"Data Source={path};Pooling=False"))
        {
            dst.Open();
            src.BackupDatabase(dst);
        }
        long pages = new FileInfo(path).Length / 8192 + 1;
        Results.Add(new Result { Number = 4035, Message = $"Processed {pages} pages for database '{name}', file '{name}' on file 1." });
        Results.Add(new Result { Number = 3014, Message = $"BACKUP DATABASE successfully processed {pages} pages in 0.010 seconds (1.000 MB/sec)." });
    }

    void Restore(string db, string device)
    {
        string path = Server.MapPath(device);
        if (!File.Exists(path))
            throw new SqlError(3201, $"Cannot open backup device '{device}'. Operating system error 2(The system cannot find the file specified.).");
        string name = server.Find(db) ?? db;
        using var src = new SqliteConnection($"Data Source={path};Mode=ReadOnly;Pooling=False");
        try
        {
            src.Open();
            using var check = src.CreateCommand();
            check.CommandText = "SELECT count(*) FROM sqlite_master";
            check.ExecuteScalar();
        }
        catch (SqliteException)
        {
            throw new SqlError(3241, $"The media family on device '{device}' is incorrectly formed. SQL Server cannot process this media family.");
        }
        using (var dst = server.Open(name)) src.BackupDatabase(dst);
        Results.Add(new Result { Number = 3014, Message = $"RESTORE DATABASE successfully processed {new FileInfo(path).Length / 8192 + 1} pages in 0.010 seconds (1.000 MB/sec)." });
    }
}

static class Errors
{
    public static SqlError From(SqliteException e)
    {
        string m = e.Message;
        Match x;
        if ((x = Regex.Match(m, "no such table: ([\\w.]+)")).Success) return new SqlError(208, $"Invalid object name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, "no such column: ([\\w.]+)")).Success) return new SqlError(207, $"Invalid column name '{x.Groups[1].Value.Split('.').Last()}'.");
        if ((x = Regex.Match(m, "table \"?(\\w+)\"? already exists")).Success) return new SqlError(2714, $"There is already an object named '{x.Groups[1].Value}' in the database.");
        if ((x = Regex.Match(m, "duplicate column name: (\\w+)")).Success) return new SqlError(2705, $"Column names in each table must be unique. Column name '{x.Groups[1].Value}' is specified more than once.");
        if ((x = Regex.Match(m, "UNIQUE constraint failed: (\\w+)")).Success) return new SqlError(2627, $"Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo.{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, "NOT NULL constraint failed: (\\w+)\\.(\\w+)")).Success)
            return new SqlError(515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table 'dbo.{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        if ((x = Regex.Match(m, "near \"([^\"]*)\": syntax error")).Success) return new SqlError(102, $"Incorrect syntax near '{x.Groups[1].Value}'.");
        return new SqlError(50000, Regex.Replace(m, "^SQLite Error \\d+: '(.*)'\\.$", "$1"));
    }
}
