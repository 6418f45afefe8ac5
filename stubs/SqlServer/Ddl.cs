// SQL Server stand-in: DDL and the DML forms SQLite lacks (CREATE TABLE with SQL Server types, views, TRUNCATE,
// ALTER TABLE ADD/DROP COLUMN, SELECT INTO, DELETE ... FROM joins), datetime normalising triggers and sysobjects.
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

partial class Engine
{
    /// <summary>
    /// Every sqlite_master entry that is neither a table nor a view is listed as TR, and id is the
    /// SQLite rowid; SQL Server's sysobjects also lists procedures, functions and constraints under
    /// their own xtype codes.
    /// </summary>
    const string SysViews =
        "CREATE TEMP VIEW IF NOT EXISTS sysobjects AS SELECT name, CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'TR' END AS xtype, " +
        "CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'TR' END AS type, rowid AS id FROM main.sqlite_master WHERE type IN ('table','view','trigger') AND name NOT LIKE 'sqlite%';";

    static readonly HashSet<string> TextTypes = new() { "char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname", "xml" };
    static readonly HashSet<string> DateTypes = new() { "datetime", "smalldatetime", "date", "datetime2", "datetimeoffset", "time" };

    static string Storage(string type, string collation)
    {
        string b = type.Split('_')[0];
        // Only a collation name containing "_CS_" gives case-sensitive comparison; the accent
        // sensitivity in the collation name is not reflected.
        if (TextTypes.Contains(b)) return (type.Contains("char") || type.Contains("text") ? type : type + "_text") + (collation != null && collation.Contains("_CS_") ? " COLLATE BINARY" : " COLLATE NOCASE");
        if (DateTypes.Contains(b)) return type + "_text COLLATE TSQLDT";
        if (b == "uniqueidentifier") return type + "_text COLLATE NOCASE";
        return type;
    }

    static string Cols(IEnumerable<ColumnWithSortOrder> cols) =>
        string.Join(", ", cols.Select(c => $"[{c.Column.MultiPartIdentifier.Identifiers[^1].Value}]{(c.SortOrder == SortOrder.Descending ? " DESC" : "")}"));

    static string Refs(ForeignKeyConstraintDefinition f, Translator tr) =>
        $" REFERENCES {tr.ObjName(f.ReferenceTableName).Split("].[")[^1].TrimStart('[').Insert(0, "[")}" +
        (f.ReferencedTableColumns.Count > 0 ? $" ({string.Join(", ", f.ReferencedTableColumns.Select(c => $"[{c.Value}]"))})" : "") +
        (f.DeleteAction == DeleteUpdateAction.Cascade ? " ON DELETE CASCADE" : f.DeleteAction == DeleteUpdateAction.SetNull ? " ON DELETE SET NULL" : "") +
        (f.UpdateAction == DeleteUpdateAction.Cascade ? " ON UPDATE CASCADE" : "");

    string ColDef(Translator tr, ColumnDefinition cd, bool identityIsKey, bool otherKey)
    {
        // Computed columns, which SQL Server accepts, are refused.
        if (cd.ComputedColumnExpression != null) throw Translator.NotSupported("computed column");
        string type = Translator.TypeName(cd.DataType);
        var s = $"[{cd.ColumnIdentifier.Value}] ";
        // The IDENTITY seed and increment are ignored and numbering follows SQLite AUTOINCREMENT;
        // the identity column also always becomes the primary key, whereas SQL Server honours both
        // values and lets another column be the key.
        if (cd.IdentityOptions != null) s += "integer PRIMARY KEY AUTOINCREMENT";
        else s += Storage(type, cd.Collation?.Value);
        if (cd.DefaultConstraint != null) s += $" DEFAULT ({tr.Emit(cd.DefaultConstraint.Expression)})";
        foreach (var c in cd.Constraints)
            switch (c)
            {
                case NullableConstraintDefinition n: s += n.Nullable ? " NULL" : " NOT NULL"; break;
                case UniqueConstraintDefinition u when u.IsPrimaryKey: if (cd.IdentityOptions == null) s += otherKey ? " UNIQUE" : " PRIMARY KEY"; break;
                case UniqueConstraintDefinition: s += " UNIQUE"; break;
                case CheckConstraintDefinition ch: s += $" CHECK ({tr.Emit(ch.CheckCondition)})"; break;
                case DefaultConstraintDefinition d: s += $" DEFAULT ({tr.Emit(d.Expression)})"; break;
                case ForeignKeyConstraintDefinition f: s += Refs(f, tr); break;
            }
        return s;
    }

    string CreateTable(Translator tr, SchemaObjectName name, TableDefinition def)
    {
        var idCol = def.ColumnDefinitions.FirstOrDefault(c => c.IdentityOptions != null)?.ColumnIdentifier.Value;
        var parts = def.ColumnDefinitions.Select(cd => ColDef(tr, cd, true, idCol != null)).ToList();
        foreach (var tc in def.TableConstraints)
            switch (tc)
            {
                case UniqueConstraintDefinition u:
                    var cols = u.Columns.Select(c => c.Column.MultiPartIdentifier.Identifiers[^1].Value).ToList();
                    if (u.IsPrimaryKey && idCol != null && cols.Count == 1 && cols[0].Equals(idCol, StringComparison.OrdinalIgnoreCase)) break;
                    parts.Add($"{(u.IsPrimaryKey && idCol == null ? "PRIMARY KEY" : "UNIQUE")} ({Cols(u.Columns)})");
                    break;
                case ForeignKeyConstraintDefinition f:
                    parts.Add($"FOREIGN KEY ({string.Join(", ", f.Columns.Select(c => $"[{c.Value}]"))}){Refs(f, tr)}");
                    break;
                case CheckConstraintDefinition ch: parts.Add($"CHECK ({tr.Emit(ch.CheckCondition)})"); break;
                default: throw Translator.NotSupported("table constraint " + tc.GetType().Name);
            }
        // SQL Server accepts inline INDEX clauses; they are refused here.
        if (def.Indexes.Count > 0) throw Translator.NotSupported("inline INDEX");
        // A "##" global temporary table also becomes a connection-local TEMP table, whereas SQL
        // Server shares it across sessions.
        return $"CREATE {(name.BaseIdentifier.Value.StartsWith('#') ? "TEMP " : "")}TABLE {tr.ObjName(name)} ({string.Join(", ", parts)})";
    }

    // datetime columns hold canonical text 'yyyy-MM-dd HH:mm:ss.fff': literals written in other forms are converted
    // after each INSERT/UPDATE (with the session's DATEFORMAT, failing like SQL Server's conversion would)
    void DateTriggers(string full, bool drop = true, bool create = true)
    {
        int dot = full.IndexOf("].[");
        string schema = dot < 0 ? (full.StartsWith("[#") ? "temp." : "") : full.Substring(0, dot + 1) + ".", tn = full.Substring(dot + 1).Trim('.', '[', ']');
        if (drop) foreach (var ev in new[] { "INSERT", "UPDATE" }) Exec($"DROP TRIGGER IF EXISTS {schema}[{tn}__dt_{ev}]");
        if (!create) return;
        var cols = new List<string>();
        using (var c = Db.CreateCommand())
        {
            c.CommandText = $"PRAGMA {schema}table_info([{tn}])";
            using var rd = c.ExecuteReader();
            while (rd.Read())
                if (rd.GetString(2).Split('_')[0] is var b && DateTypes.Contains(b) && b != "time")
                    cols.Add($"[{rd.GetString(1)}] = tsql_convert('{rd.GetString(2).Replace("_text", "")}', [{rd.GetString(1)}])");
        }
        if (cols.Count == 0) return;
        foreach (var ev in new[] { "INSERT", "UPDATE" })
            Exec($"CREATE {(schema == "temp." ? "TEMP TRIGGER " : "TRIGGER " + schema)}[{tn}__dt_{ev}] AFTER {ev} ON [{tn}] BEGIN UPDATE [{tn}] SET {string.Join(", ", cols)} WHERE rowid = NEW.rowid; END");
    }

    bool Ddl(Translator tr, TSqlStatement st)
    {
        switch (st)
        {
            case CreateTableStatement c:
                if (c.SelectStatement != null) throw Translator.NotSupported("CREATE TABLE AS SELECT");
                Exec(CreateTable(tr, c.SchemaObjectName, c.Definition));
                DateTriggers(tr.ObjName(c.SchemaObjectName), false);
                break;
            case DropTableStatement d: foreach (var o in d.Objects) Exec($"DROP TABLE {(d.IsIfExists ? "IF EXISTS " : "")}{tr.ObjName(o)}"); break;
            case DropViewStatement d: foreach (var o in d.Objects) Exec($"DROP VIEW {(d.IsIfExists ? "IF EXISTS " : "")}{tr.ObjName(o)}"); break;
            case ViewStatementBody v:
                if (v is AlterViewStatement || v is CreateOrAlterViewStatement) Exec($"DROP VIEW IF EXISTS {tr.ObjName(v.SchemaObjectName)}");
                string cl = v.Columns.Count > 0 ? $" ({string.Join(", ", v.Columns.Select(x => $"[{x.Value}]"))})" : "";
                Exec($"CREATE VIEW {tr.ObjName(v.SchemaObjectName)}{cl} AS {tr.Emit(v.SelectStatement)}");
                break;
            case AlterTableAddTableElementStatement a:
                // Constraints, indexes and identity columns, which SQL Server's ALTER TABLE ADD
                // accepts, are refused here.
                if (a.Definition.TableConstraints.Count > 0 || a.Definition.Indexes.Count > 0) throw Translator.NotSupported("ALTER TABLE ADD CONSTRAINT");
                foreach (var cd in a.Definition.ColumnDefinitions)
                {
                    if (cd.IdentityOptions != null) throw Translator.NotSupported("ALTER TABLE ADD IDENTITY column");
                    Exec($"ALTER TABLE {tr.ObjName(a.SchemaObjectName)} ADD COLUMN {ColDef(tr, cd, false, true)}");
                }
                DateTriggers(tr.ObjName(a.SchemaObjectName));
                break;
            case AlterTableDropTableElementStatement a:
                DateTriggers(tr.ObjName(a.SchemaObjectName), true, false);
                foreach (var e in a.AlterTableDropTableElements)
                {
                    // Only columns can be dropped; SQL Server's ALTER TABLE DROP also removes
                    // constraints.
                    if (e.TableElementType != TableElementType.Column) throw Translator.NotSupported("ALTER TABLE DROP " + e.TableElementType);
                    Exec($"ALTER TABLE {tr.ObjName(a.SchemaObjectName)} DROP COLUMN [{e.Name.Value}]");
                }
                DateTriggers(tr.ObjName(a.SchemaObjectName), false);
                break;
            case TruncateTableStatement t:
                // Nothing refuses a table referenced by a foreign key, which SQL Server's TRUNCATE
                // TABLE rejects.
                Exec($"DELETE FROM {tr.ObjName(t.TableName)}");
                try { Exec($"DELETE FROM sqlite_sequence WHERE name = '{t.TableName.BaseIdentifier.Value.Replace("'", "''")}'"); } catch (Microsoft.Data.Sqlite.SqliteException) { }
                break;
            case DbccStatement d when d.Command == DbccCommand.ShrinkDatabase || d.Command == DbccCommand.ShrinkFile:
                if (TranCount == 0) Exec("VACUUM");
                break;
            default: return false;
        }
        outs.Add(new Outcome());
        return true;
    }

    void SelectInto(Translator tr, SelectStatement s)
    {
        int kw = s.Into.FirstTokenIndex;
        do kw--; while (tr.T[kw].TokenType != TSqlTokenType.Into);
        tr.BlankRange(kw, s.Into.LastTokenIndex);
        var res = Query(tr.Emit(s), tr.Hints(s.QueryExpression), Translator.Tables(s), tr);
        for (int i = 0; i < res.Cols.Count; i++)
            if (res.Cols[i].Name == "") throw new SqlError(1038, $"An object or column name is missing or empty. (SELECT INTO column {i + 1} has no name)");
        string Decl(Col c) => c.Type switch
        {
            TdsType.Int1 => "tinyint", TdsType.Int2 => "smallint", TdsType.Int4 => "int", TdsType.Int8 => "bigint", TdsType.Bit => "bit",
            TdsType.Float => "float", TdsType.Real => "real", TdsType.Decimal => $"decimal_38_{c.Scale}", TdsType.DateTime => "datetime_text COLLATE TSQLDT",
            TdsType.Guid => "uniqueidentifier_text COLLATE NOCASE", TdsType.VarBinary => "varbinary_max",
            _ => (c.Max ? "nvarchar_max" : $"nvarchar_{Math.Max(1, c.Size / 2)}") + " COLLATE NOCASE",
        };
        string name = tr.ObjName(s.Into);
        Exec($"CREATE {(s.Into.BaseIdentifier.Value.StartsWith('#') ? "TEMP " : "")}TABLE {name} ({string.Join(", ", res.Cols.Select(c => $"[{c.Name}] {Decl(c)}"))})");
        DateTriggers(name, false);
        using (var ins = Db.CreateCommand())
        {
            ins.CommandText = $"INSERT INTO {name} VALUES ({string.Join(", ", res.Cols.Select((c, i) => "@p" + i))})";
            foreach (var row in res.Rows)
            {
                ins.Parameters.Clear();
                for (int i = 0; i < row.Length; i++) ins.Parameters.AddWithValue("@p" + i, Store(row[i]) ?? DBNull.Value);
                ins.ExecuteNonQuery();
            }
        }
        outs.Add(new Outcome { Count = NoCount ? -1 : res.Rows.Count, Cmd = 0xC3 });
    }

    (string table, string alias) Target(Translator tr, TableReference target, FromClause from)
    {
        var nt = target as NamedTableReference ?? throw Translator.NotSupported("UPDATE/DELETE target " + target.GetType().Name);
        var refs = Translator.TableRefs(from);
        string tn = nt.SchemaObject.BaseIdentifier.Value;
        var m = nt.SchemaObject.SchemaIdentifier == null ? refs.FirstOrDefault(r => r.Alias != null && r.Alias.Value.Equals(tn, StringComparison.OrdinalIgnoreCase)) : null;
        if (m != null) return (tr.ObjName(m.SchemaObject), m.Alias.Value);
        m = refs.FirstOrDefault(r => r.SchemaObject.BaseIdentifier.Value.Equals(tn, StringComparison.OrdinalIgnoreCase));
        return (tr.ObjName(nt.SchemaObject), m == null ? null : m.Alias?.Value ?? tn);
    }

    string DeleteFrom(Translator tr, DeleteSpecification d)
    {
        var (table, alias) = Target(tr, d.Target, d.FromClause);
        return $"DELETE FROM {table} WHERE rowid IN (SELECT {(alias != null ? $"[{alias}]" : table)}.rowid {tr.Emit(d.FromClause)} {tr.Emit(d.WhereClause)})";
    }
}
