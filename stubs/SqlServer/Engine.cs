// SQL Server stand-in: one session's SQLite side. Runs each translated T-SQL statement on the catalog's SQLite file,
// keeps session state (transaction count, NOCOUNT, FMTONLY, DATEFORMAT) and types the result columns.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

enum TdsType { Int1, Int2, Int4, Int8, Bit, Float, Real, Decimal, DateTime, Guid, NVarChar, VarBinary }

class Col
{
    public string Name; public TdsType Type; public int Size; public int Scale; public bool Max; public int Pad;
    public byte Table; public bool Key, Identity; public string BaseName;
}

class Outcome
{
    public List<Col> Cols; public List<object[]> Rows; public long Count = -1; public ushort Cmd;
    public int ErrNo; public string ErrMsg; public string NewDb, OldDb; public int Tran; public List<string> Tables;
}

class SqlError : Exception { public readonly int Number; public SqlError(int n, string m) : base(m) { Number = n; } }

partial class Engine : IDisposable
{
    public SqliteConnection Db;
    public string Catalog;
    public int TranCount;
    public bool NoCount, FmtOnly;
    bool browse;
    public string DateFormat = "dmy"; // the Italian default language of the original server
    readonly HashSet<string> attached = new(StringComparer.OrdinalIgnoreCase);
    Dictionary<string, object> prms;
    List<Outcome> outs;
    static readonly Regex NoBrowse = new(@"\bSET\s+NO_BROWSETABLE\s+(ON|OFF)\s*;?", RegexOptions.IgnoreCase);
    static readonly object CreateLock = new();
    static readonly bool Trace = Environment.GetEnvironmentVariable("STANDIN_TRACE") == "1";

    public Engine(string catalog) => Open(catalog);

    public static string FileFor(string cat) =>
        Directory.EnumerateFiles(Program.DataDir, "*.db").FirstOrDefault(f => Path.GetFileNameWithoutExtension(f).Equals(cat, StringComparison.OrdinalIgnoreCase))
        ?? Path.Combine(Program.DataDir, cat + ".db");

    /// <summary>
    /// Only master and tempdb exist without a file; other system databases such as model and msdb
    /// count as missing here, unlike SQL Server.
    /// </summary>
    public static bool Exists(string cat) => cat.Equals("master", StringComparison.OrdinalIgnoreCase) || cat.Equals("tempdb", StringComparison.OrdinalIgnoreCase) || File.Exists(FileFor(cat));

    void Open(string cat)
    {
        Db?.Dispose();
        attached.Clear();
        Catalog = cat;
        TranCount = 0;
        Db = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = FileFor(cat), Pooling = false, DefaultTimeout = 30 }.ToString());
        Db.Open();
        Functions.Register(this);
        Exec("PRAGMA busy_timeout=10000; PRAGMA journal_mode=WAL; PRAGMA foreign_keys=ON;");
        Exec(SysViews);
    }

    public void Reset(string cat) { Open(cat); NoCount = FmtOnly = false; DateFormat = "dmy"; }

    public void Dispose() => Db?.Dispose();

    public string Attach(string db)
    {
        if (attached.Contains(db)) return db;
        if (!Exists(db)) throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        Exec($"ATTACH DATABASE '{FileFor(db).Replace("'", "''")}' AS [{db}]");
        attached.Add(db);
        return db;
    }

    void Exec(string sql) { using var c = Command(sql); c.ExecuteNonQuery(); }

    SqliteCommand Command(string sql)
    {
        var c = Db.CreateCommand();
        c.CommandText = sql;
        if (Trace) Console.Error.WriteLine("SQLITE: " + sql + "  -- " + string.Join(", ", (prms ?? new()).Select(kv => kv.Key + "=" + kv.Value)));
        foreach (var (k, v) in prms ?? new()) c.Parameters.AddWithValue("@" + k, v ?? DBNull.Value);
        return c;
    }

    public static object Store(object v) => v switch
    {
        DateTime d => Functions.Fmt(d),
        Guid g => g.ToString().ToUpperInvariant(),
        bool b => b ? 1L : 0L,
        decimal m => (double)m,
        TimeSpan t => t.ToString(),
        _ => v,
    };

    public List<Outcome> Execute(string sql, Dictionary<string, object> args)
    {
        outs = new();
        prms = args.ToDictionary(kv => kv.Key, kv => Store(kv.Value));
        try
        {
            browse = NoBrowse.Matches(sql).Any(x => x.Groups[1].Value.Equals("ON", StringComparison.OrdinalIgnoreCase));
            sql = NoBrowse.Replace(sql, "");
            if (sql.Trim() == "") return outs;
            var tr = new Translator(this, sql);
            foreach (var st in tr.Statements) Run(tr, st);
        }
        catch (SqlError e) { outs.Add(new Outcome { ErrNo = e.Number, ErrMsg = e.Message }); }
        catch (SqliteException e) { if (Trace) Console.Error.WriteLine(e.Message); var (n, m) = MapError(e.Message); outs.Add(new Outcome { ErrNo = n, ErrMsg = m }); }
        catch (Exception e) { Console.Error.WriteLine(e); outs.Add(new Outcome { ErrNo = 50000, ErrMsg = "stand-in: " + e.Message }); }
        return outs;
    }

    static (int, string) MapError(string m)
    {
        Match x;
        if ((x = Regex.Match(m, @"#E(\d+)#(.*?)#")).Success) return (int.Parse(x.Groups[1].Value), x.Groups[2].Value);
        if ((x = Regex.Match(m, @"no such table: (?:\w+\.)?(\S+)")).Success) return (208, $"Invalid object name '{x.Groups[1].Value.Trim('\'', '.')}'.");
        if ((x = Regex.Match(m, @"no such column: (\S+)")).Success) return (207, $"Invalid column name '{x.Groups[1].Value.Trim('\'', '.').Split('.')[^1]}'.");
        if ((x = Regex.Match(m, @"UNIQUE constraint failed: (\S+)")).Success) return (2627, $"Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key ({x.Groups[1].Value.Trim('\'', '.')}).");
        if ((x = Regex.Match(m, @"NOT NULL constraint failed: (\w+)\.(\w+)")).Success) return (515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table '{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        if (m.Contains("FOREIGN KEY constraint failed")) return (547, "The statement conflicted with a FOREIGN KEY constraint.");
        if (m.Contains("CHECK constraint failed")) return (547, "The statement conflicted with a CHECK constraint.");
        if ((x = Regex.Match(m, @"(?:table|view|index) (.+?) already exists")).Success) return (2714, $"There is already an object named '{x.Groups[1].Value.Trim('\'', '.', '[', ']')}' in the database.");
        if ((x = Regex.Match(m, @"duplicate column name: (\S+)")).Success) return (2705, $"Column names in each table must be unique. Column name '{x.Groups[1].Value.Trim('\'', '.')}' is specified more than once.");
        if (Regex.IsMatch(m, @"has \d+ columns but \d+ values|\d+ values for \d+ columns")) return (213, "Column name or number of supplied values does not match table definition.");
        if ((x = Regex.Match(m, @"no such (view|table): (\S+)")).Success) return (3701, $"Cannot drop the {x.Groups[1].Value} '{x.Groups[2].Value.Trim('\'', '.')}', because it does not exist or you do not have permission.");
        if (m.Contains("syntax error")) return (102, "Incorrect syntax (stand-in/SQLite): " + m);
        return (50000, "stand-in: " + m);
    }

    // ---------------------------------------------------------------- statements
    void Run(Translator tr, TSqlStatement st)
    {
        switch (st)
        {
            // Assigning variables with SELECT @v = ... raises a not-supported error here, whereas
            // SQL Server accepts it.
            case SelectStatement s when s.QueryExpression is QuerySpecification q && q.SelectElements.Any(e => e is SelectSetVariable): throw Translator.NotSupported("SELECT @variable =");
            case SelectStatement s when s.Into != null: SelectInto(tr, s); break;
            case SelectStatement s: outs.Add(Query(tr.Emit(s), tr.Hints(s.QueryExpression), Translator.Tables(s), tr)); break;
            case InsertStatement: outs.Add(NonQuery(tr.Emit(st), 0xC3)); break;
            // UPDATE with a FROM clause raises a not-supported error here, while SQL Server allows
            // it.
            case UpdateStatement u: outs.Add(NonQuery(u.UpdateSpecification.FromClause != null ? throw Translator.NotSupported("UPDATE ... FROM") : tr.Emit(st), 0xC5)); break;
            case DeleteStatement d: outs.Add(NonQuery(d.DeleteSpecification.FromClause != null ? DeleteFrom(tr, d.DeleteSpecification) : tr.Emit(st), 0xC4)); break;
            case BeginTransactionStatement: Begin(); break;
            case CommitTransactionStatement: Commit(); break;
            case RollbackTransactionStatement r:
                // Rolling back to a named savepoint, and SAVE TRANSACTION below, raise
                // not-supported errors here; SQL Server supports both.
                if (r.Name != null) throw Translator.NotSupported("ROLLBACK to a savepoint");
                Rollback(); break;
            case SaveTransactionStatement: throw Translator.NotSupported("SAVE TRANSACTION");
            case UseStatement u: Use(u.DatabaseName.Value); break;
            case BeginEndBlockStatement b: foreach (var x in b.StatementList.Statements) Run(tr, x); break;
            case IfStatement i:
                if (Truth(tr.Emit(i.Predicate))) Run(tr, i.ThenStatement);
                else if (i.ElseStatement != null) Run(tr, i.ElseStatement);
                break;
            case PredicateSetStatement p:
                if (p.Options.HasFlag(SetOptions.NoCount)) NoCount = p.IsOn;
                if (p.Options.HasFlag(SetOptions.FmtOnly)) FmtOnly = p.IsOn;
                break;
            // SET options other than NOCOUNT and FMTONLY, and SET TRANSACTION ISOLATION LEVEL, are
            // accepted and ignored here, whereas SQL Server applies them to the session.
            case SetOnOffStatement: case SetTransactionIsolationLevelStatement: break;
            case SetCommandStatement g:
                foreach (var c in g.Commands)
                    if (c is GeneralSetCommand gc && gc.CommandType == GeneralSetCommandType.DateFormat) DateFormat = tr.Raw(gc.Parameter).Trim('\'', ' ', 'N').ToLowerInvariant();
                    else if (c is not GeneralSetCommand { CommandType: GeneralSetCommandType.Language or GeneralSetCommandType.DateFirst }) throw Translator.NotSupported("SET " + c.GetType().Name);
                break;
            case ExecuteStatement x when x.ExecuteSpecification.ExecutableEntity is ExecutableProcedureReference pr && pr.ProcedureReference?.ProcedureReference?.Name?.BaseIdentifier.Value.Equals("sp_tablecollations_100", StringComparison.OrdinalIgnoreCase) == true:
                TableCollations(tr.Raw(pr.Parameters[0].ParameterValue).Trim().TrimStart('N').Trim('\''));
                break;
            case CreateDatabaseStatement c: CreateDatabase(c.DatabaseName.Value); break;
            case DropDatabaseStatement d: foreach (var n in d.Databases) DropDatabase(n.Value, d.IsIfExists); break;
            default:
                // Statements the DDL handler does not take raise not-supported errors here, where
                // SQL Server would run them.
                if (!Ddl(tr, st)) throw Translator.NotSupported($"statement {st.GetType().Name.Replace("Statement", "")}");
                break;
        }
    }

    Outcome NonQuery(string sql, ushort cmd)
    {
        if (FmtOnly) return new Outcome { Cmd = cmd };
        using var c = Command(sql);
        int n = c.ExecuteNonQuery();
        return new Outcome { Count = NoCount ? -1 : n, Cmd = cmd };
    }

    object Scalar(string expr)
    {
        using var c = Command("SELECT " + expr);
        var v = c.ExecuteScalar();
        return v is DBNull ? null : v;
    }

    bool Truth(string pred) => Scalar($"CASE WHEN {pred} THEN 1 ELSE 0 END") is long l && l == 1;

    // what SqlBulkCopy asks before a bulk load: one row per column, the collation for text columns
    void TableCollations(string name)
    {
        var tr = new Translator(this, "SELECT * FROM " + name.TrimStart('.'));
        var meta = Query(tr.Emit(tr.Statements[0]) + " LIMIT 0", null, new(), tr);
        var cols = new List<Col> { new() { Name = "colid", Type = TdsType.Int4, Size = 4 }, new() { Name = "name", Type = TdsType.NVarChar, Size = 256 },
            new() { Name = "tds_collation", Type = TdsType.VarBinary, Size = 5 }, new() { Name = "collation", Type = TdsType.NVarChar, Size = 256 } };
        // Every text column reports the fixed collation SQL_Latin1_General_CP1_CI_AS and a null
        // tds_collation, whereas SQL Server returns each column's own collation and its binary
        // form.
        var rows = meta.Cols.Select((c, i) => new object[] { i + 1, c.Name, null, c.Type == TdsType.NVarChar ? "SQL_Latin1_General_CP1_CI_AS" : null }).ToList();
        outs.Add(new Outcome { Cols = cols, Rows = rows, Count = rows.Count });
    }

    void Begin()
    {
        if (TranCount++ > 0) return;
        Exec("BEGIN IMMEDIATE");
        outs.Add(new Outcome { Tran = 8 });
    }

    void Commit()
    {
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--TranCount > 0) return;
        Exec("COMMIT");
        outs.Add(new Outcome { Tran = 9 });
    }

    void Rollback()
    {
        if (TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        TranCount = 0;
        if (!Db.Handle.IsInvalid && SQLitePCL.raw.sqlite3_get_autocommit(Db.Handle) == 0) Exec("ROLLBACK");
        outs.Add(new Outcome { Tran = 10 });
    }

    void Use(string db)
    {
        if (!Exists(db)) throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        if (TranCount > 0) throw Translator.NotSupported("USE inside a transaction");
        string old = Catalog;
        Open(db);
        outs.Add(new Outcome { NewDb = db, OldDb = old });
    }

    void CreateDatabase(string db)
    {
        lock (CreateLock)
        {
            if (Exists(db)) throw new SqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
            using var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = Path.Combine(Program.DataDir, db + ".db"), Pooling = false }.ToString());
            c.Open();
            using var cmd = c.CreateCommand();
            cmd.CommandText = "PRAGMA journal_mode=WAL";
            cmd.ExecuteNonQuery();
        }
        outs.Add(new Outcome());
    }

    void DropDatabase(string db, bool ifExists)
    {
        if (!Exists(db) || db.Equals("master", StringComparison.OrdinalIgnoreCase))
        {
            if (ifExists) return;
            throw new SqlError(3701, $"Cannot drop the database '{db}', because it does not exist or you do not have permission.");
        }
        if (db.Equals(Catalog, StringComparison.OrdinalIgnoreCase)) throw new SqlError(3702, $"Cannot drop database \"{db}\" because it is currently in use.");
        if (attached.Remove(db)) Exec($"DETACH DATABASE [{db}]");
        string f = FileFor(db);
        foreach (var x in new[] { f, f + "-wal", f + "-shm" }) File.Delete(x);
        outs.Add(new Outcome());
    }

    public List<Outcome> BulkInsert(string table, List<string> cols, List<object[]> rows)
    {
        outs = new();
        prms = new();
        try
        {
            var tr = new Translator(this, $"INSERT INTO {table} ({string.Join(", ", cols.Select(c => $"[{c}]"))}) VALUES ({string.Join(", ", cols.Select((c, i) => "@p" + i))})");
            string sql = tr.Emit(tr.Statements[0]);
            bool own = TranCount == 0;
            if (own) Exec("BEGIN IMMEDIATE");
            try
            {
                foreach (var row in rows)
                {
                    for (int i = 0; i < row.Length; i++) prms["p" + i] = Store(row[i]);
                    using var c = Command(sql);
                    c.ExecuteNonQuery();
                }
                if (own) Exec("COMMIT");
            }
            catch { if (own) Exec("ROLLBACK"); throw; }
            outs.Add(new Outcome { Count = rows.Count });
        }
        catch (SqlError e) { outs.Add(new Outcome { ErrNo = e.Number, ErrMsg = e.Message }); }
        catch (SqliteException e) { if (Trace) Console.Error.WriteLine(e.Message); var (n, m) = MapError(e.Message); outs.Add(new Outcome { ErrNo = n, ErrMsg = m }); }
        return outs;
    }

    public string InsertColumns(string table)
    {
        int dot = table.IndexOf("].[");
        using var c = Db.CreateCommand();
        c.CommandText = dot < 0 ? $"PRAGMA table_info({table})" : $"PRAGMA {table.Substring(0, dot + 1)}.table_info({table.Substring(dot + 2)})";
        var cols = new List<string>();
        bool identity = false;
        using (var rd = c.ExecuteReader())
            while (rd.Read())
                if (rd.GetString(2).Equals("integer", StringComparison.OrdinalIgnoreCase) && rd.GetInt32(5) > 0) identity = true;
                else cols.Add($"[{rd.GetString(1)}]");
        return identity ? $" ({string.Join(", ", cols)})" : "";
    }

    // ---------------------------------------------------------------- queries and result typing
    Outcome Query(string sql, ColHint[] hints, List<SchemaObjectName> tables, Translator tr)
    {
        using var c = Command(sql);
        using var rd = c.ExecuteReader();
        int n = rd.FieldCount;
        var decl = new string[n];
        for (int i = 0; i < n; i++)
            try { var t = rd.GetDataTypeName(i); decl[i] = t == "INTEGER" || t != null && t == t.ToLowerInvariant() ? t : null; } catch { }
        System.Data.DataTable schema = browse ? rd.GetSchemaTable() : null;
        var rows = new List<object[]>();
        if (!FmtOnly)
            while (rd.Read())
            {
                var row = new object[n];
                for (int i = 0; i < n; i++) row[i] = rd.IsDBNull(i) ? null : rd.GetValue(i);
                rows.Add(row);
            }
        if (hints != null && hints.Length != n) hints = null;
        var cols = new List<Col>();
        Dictionary<string, string> known = null;
        for (int i = 0; i < n; i++)
        {
            string name = hints?[i].Name ?? rd.GetName(i);
            string h = hints?[i].Type;
            string t = decl[i] == "INTEGER" ? (h != null && !h.StartsWith("col:") ? h : "int") : decl[i] ?? h;
            if (t != null && t.StartsWith("col:")) t = (known ??= ColumnTypes(tables, tr)).GetValueOrDefault(t.Substring(4));
            var col = (t != null ? ColFor(t) : null) ?? Guess(rows, i);
            col.Name = name;
            cols.Add(col);
            foreach (var row in rows) row[i] = Conv(col, row[i]);
        }
        var res = new Outcome { Cols = cols, Rows = rows, Count = NoCount ? -1 : rows.Count };
        if (schema != null)
        {
            // browse mode (CommandBehavior.KeyInfo): base table and key flag of each column, sent as TABNAME/COLINFO
            res.Tables = new();
            for (int i = 0; i < n; i++)
            {
                var sr = schema.Rows[i];
                string bt = sr["BaseTableName"] as string;
                if (string.IsNullOrEmpty(bt)) continue;
                if (!res.Tables.Contains(bt)) res.Tables.Add(bt);
                cols[i].Table = (byte)(res.Tables.IndexOf(bt) + 1);
                cols[i].Key = sr["IsKey"] is true;
                cols[i].Identity = sr["IsAutoIncrement"] is true;
                cols[i].BaseName = sr["BaseColumnName"] as string;
            }
        }
        return res;
    }

    Dictionary<string, string> ColumnTypes(List<SchemaObjectName> tables, Translator tr)
    {
        var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        foreach (var t in tables)
        {
            string q = tr.ObjName(t);
            int dot = q.IndexOf("].[");
            string sql = dot < 0 ? $"PRAGMA table_info({q})" : $"PRAGMA {q.Substring(0, dot + 1)}.table_info({q.Substring(dot + 2)})";
            using var c = Db.CreateCommand();
            c.CommandText = sql;
            using var rd = c.ExecuteReader();
            while (rd.Read()) d.TryAdd(rd.GetString(1), rd.GetString(2).ToLowerInvariant());
        }
        return d;
    }

    public static Col ColFor(string decl)
    {
        var p = decl.ToLowerInvariant().Split('_');
        int Arg(int i, int def) => p.Length > i && int.TryParse(p[i], out var v) ? v : def;
        bool max = p.Length > 1 && p[1] == "max";
        switch (p[0])
        {
            case "int": case "integer": return new Col { Type = TdsType.Int4, Size = 4 };
            case "bigint": return new Col { Type = TdsType.Int8, Size = 8 };
            case "smallint": return new Col { Type = TdsType.Int2, Size = 2 };
            case "tinyint": return new Col { Type = TdsType.Int1, Size = 1 };
            case "bit": return new Col { Type = TdsType.Bit };
            case "float": return new Col { Type = TdsType.Float };
            case "real": return new Col { Type = TdsType.Real };
            case "decimal": case "numeric": return new Col { Type = TdsType.Decimal, Scale = Arg(2, 0) };
            case "money": case "smallmoney": return new Col { Type = TdsType.Decimal, Scale = 4 };
            case "datetime": case "smalldatetime": case "date": case "datetime2": case "datetimeoffset": return new Col { Type = TdsType.DateTime };
            case "uniqueidentifier": return new Col { Type = TdsType.Guid };
            case "char": case "nchar": case "varchar": case "nvarchar": case "text": case "ntext": case "sysname": case "xml": case "time":
                int len = Arg(1, p[0].EndsWith("char") ? (p.Length > 1 ? 4000 : 30) : 0);
                return new Col { Type = TdsType.NVarChar, Max = max || len == 0 || len > 4000, Size = Math.Min(8000, len * 2), Pad = p[0].EndsWith("char") && !p[0].Contains("var") && p.Length > 1 ? len : 0 };
            case "varbinary": case "binary": case "image": case "timestamp": case "rowversion":
                int bl = Arg(1, 0);
                return new Col { Type = TdsType.VarBinary, Max = max || bl == 0, Size = bl };
        }
        return null;
    }

    static readonly Regex IsoDate = new(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}(\.\d{1,3})?$");

    static Col Guess(List<object[]> rows, int i)
    {
        var vals = rows.Select(r => r[i]).Where(v => v != null).ToList();
        if (vals.Count == 0) return new Col { Type = TdsType.NVarChar, Size = 8000 };
        if (vals.All(v => v is long)) return vals.All(v => (long)v is >= int.MinValue and <= int.MaxValue) ? new Col { Type = TdsType.Int4, Size = 4 } : new Col { Type = TdsType.Int8, Size = 8 };
        if (vals.All(v => v is long or double)) return new Col { Type = TdsType.Float };
        if (vals.All(v => v is byte[])) return new Col { Type = TdsType.VarBinary, Max = true };
        if (vals.All(v => v is string s && IsoDate.IsMatch(s))) return new Col { Type = TdsType.DateTime };
        return new Col { Type = TdsType.NVarChar, Size = 8000 };
    }

    object Conv(Col c, object v)
    {
        if (v == null) return null;
        try
        {
            switch (c.Type)
            {
                case TdsType.Int1: return checked((byte)Functions.ToLong(v));
                case TdsType.Int2: return checked((short)Functions.ToLong(v));
                case TdsType.Int4: return checked((int)Functions.ToLong(v));
                case TdsType.Int8: return Functions.ToLong(v);
                case TdsType.Bit: return v is string s0 ? s0.Equals("true", StringComparison.OrdinalIgnoreCase) || s0.Trim() == "1" : Functions.ToDouble(v) != 0;
                case TdsType.Float: return Functions.ToDouble(v);
                case TdsType.Real: return (float)Functions.ToDouble(v);
                case TdsType.Decimal: return v is string s1 ? decimal.Parse(s1.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture) : v is long l ? l : (decimal)Functions.ToDouble(v);
                case TdsType.DateTime: return Functions.ToDate(v, DateFormat, null) ?? throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                case TdsType.Guid: return v is byte[] g ? new Guid(g) : Guid.Parse(Functions.ToStr(v));
                case TdsType.VarBinary: return v as byte[] ?? System.Text.Encoding.UTF8.GetBytes(Functions.ToStr(v));
                default:
                    string str = Functions.ToStr(v);
                    if (c.Pad > str.Length) str = str.PadRight(c.Pad);
                    if (!c.Max && str.Length * 2 > c.Size) c.Max = true;
                    return str;
            }
        }
        catch (SqlError) { throw; }
        catch (Exception) { throw new SqlError(245, $"Conversion failed when converting the value '{v}' to data type {c.Type.ToString().ToLowerInvariant()}."); }
    }
}
