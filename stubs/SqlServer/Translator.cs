// SQL Server stand-in: T-SQL to SQLite translation. ScriptDom parses the text; this visitor registers edits on the
// original tokens (guided by the syntax tree) and Emit re-emits the tokens of a fragment with those edits applied.
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

record ColHint(string Name, string Type);

class Translator : TSqlFragmentVisitor
{
    readonly Engine eng;
    public readonly IList<TSqlParserToken> T;
    public readonly List<TSqlStatement> Statements = new();
    readonly Dictionary<int, List<string>> pre = new(), post = new();
    readonly Dictionary<int, string> rep = new();
    readonly Dictionary<int, Func<string>> lazy = new(), lazyPost = new();

    public Translator(Engine e, string sql)
    {
        eng = e;
        var frag = new TSql160Parser(true).Parse(new StringReader(sql), out var errors);
        if (errors.Count > 0) throw new SqlError(102, errors[0].Message);
        T = frag.ScriptTokenStream;
        foreach (var b in ((TSqlScript)frag).Batches) Statements.AddRange(b.Statements);
        frag.Accept(this);
    }

    public static SqlError NotSupported(string what) => new(50000, $"stand-in: {what} not supported");

    void Pre(int i, string s) { if (!pre.TryGetValue(i, out var l)) pre[i] = l = new(); l.Add(s); }
    void Post(int i, string s) { if (!post.TryGetValue(i, out var l)) post[i] = l = new(); l.Insert(0, s); }
    public void BlankRange(int a, int b) { Blank(a, b); for (int i = a; i <= b; i++) lazy.Remove(i); }
    void Blank(int a, int b) { for (int i = a; i <= b; i++) rep[i] = ""; }
    void Replace(TSqlFragment f, string s) { Blank(f.FirstTokenIndex, f.LastTokenIndex); rep[f.FirstTokenIndex] = s; }

    public string Emit(TSqlFragment f) => f == null ? "" : Emit(f.FirstTokenIndex, f.LastTokenIndex);

    public string Emit(int a, int b)
    {
        var sb = new StringBuilder();
        for (int i = a; i <= b; i++)
        {
            if (pre.TryGetValue(i, out var p)) p.ForEach(x => sb.Append(x));
            if (lazy.TryGetValue(i, out var f)) sb.Append(f());
            else if (rep.TryGetValue(i, out var r)) sb.Append(r);
            else sb.Append(Tok(T[i]));
            if (post.TryGetValue(i, out var q)) q.ForEach(x => sb.Append(x));
            if (lazyPost.TryGetValue(i, out var g)) sb.Append(g());
        }
        return sb.ToString().Trim().TrimEnd(';').Trim();
    }

    static string Tok(TSqlParserToken t) => t.TokenType switch
    {
        TSqlTokenType.UnicodeStringLiteral => t.Text.Substring(1),
        TSqlTokenType.Variable => t.Text.ToLowerInvariant(),
        TSqlTokenType.SingleLineComment or TSqlTokenType.MultilineComment => " ",
        _ => t.Text,
    };

    public string Raw(TSqlFragment f) => string.Concat(Enumerable.Range(f.FirstTokenIndex, f.LastTokenIndex - f.FirstTokenIndex + 1).Select(i => Tok(T[i])));

    int Next(int i, int dir) { do i += dir; while (i >= 0 && i < T.Count && (T[i].TokenType == TSqlTokenType.WhiteSpace || T[i].TokenType == TSqlTokenType.SingleLineComment || T[i].TokenType == TSqlTokenType.MultilineComment)); return i; }

    // ---- names ----
    public string ObjName(SchemaObjectName n)
    {
        string b = n.BaseIdentifier.Value, s = n.SchemaIdentifier?.Value, d = n.DatabaseIdentifier?.Value;
        if (s != null && !s.Equals("dbo", StringComparison.OrdinalIgnoreCase)) b = s.ToLowerInvariant() + "_" + b.ToLowerInvariant();
        return Qualify(d, b);
    }

    string Qualify(string db, string rest) => !string.IsNullOrEmpty(db) && !db.Equals(eng.Catalog, StringComparison.OrdinalIgnoreCase) && !db.Equals("tempdb", StringComparison.OrdinalIgnoreCase)
        ? $"[{eng.Attach(db)}].[{rest}]" : $"[{rest}]";

    public override void Visit(SchemaObjectName n)
    {
        if (rep.ContainsKey(n.FirstTokenIndex)) return;
        Blank(n.FirstTokenIndex, n.LastTokenIndex);
        lazy[n.FirstTokenIndex] = () => ObjName(n);
    }

    public override void Visit(ColumnReferenceExpression c)
    {
        var ids = c.MultiPartIdentifier?.Identifiers;
        if (ids == null || ids.Count < 3 || lazy.ContainsKey(c.FirstTokenIndex)) return;
        int k = ids.Count;
        string db = k >= 4 ? ids[k - 4].Value : null, tab = ids[k - 2].Value, col = ids[k - 1].Value;
        Blank(c.FirstTokenIndex, c.LastTokenIndex);
        lazy[c.FirstTokenIndex] = () => Qualify(db, tab) + $".[{col}]";
    }

    public override void Visit(AssignmentSetClause a)
    {
        if (a.Variable != null) throw NotSupported("SET @variable inside UPDATE");
        if (a.Column == null || a.Column.MultiPartIdentifier.Count < 2) return;
        string col = a.Column.MultiPartIdentifier.Identifiers[^1].Value;
        Blank(a.Column.FirstTokenIndex, a.Column.LastTokenIndex);
        lazy[a.Column.FirstTokenIndex] = () => $"[{col}]";
    }

    public override void Visit(NamedTableReference t)
    {
        if (t.TableHints.Count == 0) return;
        int a = Next(t.TableHints[0].FirstTokenIndex, -1), b = Next(t.TableHints[^1].LastTokenIndex, 1);
        if (T[Next(a, -1)].TokenType == TSqlTokenType.With) a = Next(a, -1);
        // Table hints such as WITH (NOLOCK), together with their WITH keyword, are dropped from
        // the output. SQL Server applies these hints.
        Blank(a, b);
    }

    // ---- statements needing a keyword SQLite requires ----
    public override void Visit(InsertSpecification s)
    {
        if (s.OutputClause != null || s.OutputIntoClause != null) throw NotSupported("OUTPUT clause");
        if (s.InsertSource is ExecuteInsertSource) throw NotSupported("INSERT ... EXEC");
        int kw = Next(s.FirstTokenIndex - 1, 1);
        if (T[Next(kw, 1)].TokenType != TSqlTokenType.Into) Post(kw, " INTO");
        // SQL Server leaves the IDENTITY column out of an INSERT without a column list
        if (s.Columns.Count == 0 && s.Target is NamedTableReference nt && s.InsertSource != null)
            lazyPost[nt.SchemaObject.LastTokenIndex] = () => eng.InsertColumns(ObjName(nt.SchemaObject));
    }

    public override void Visit(DeleteSpecification s)
    {
        // DELETE TOP and UPDATE TOP are valid in SQL Server but are refused here.
        if (s.TopRowFilter != null) throw NotSupported("DELETE TOP");
        int kw = Next(s.FirstTokenIndex - 1, 1);
        if (T[Next(kw, 1)].TokenType != TSqlTokenType.From) Post(kw, " FROM");
    }

    public override void Visit(UpdateSpecification s)
    {
        if (s.TopRowFilter != null) throw NotSupported("UPDATE TOP");
    }

    // ---- expressions ----
    public override void Visit(BinaryExpression b)
    {
        if (b.BinaryExpressionType != BinaryExpressionType.Add && b.BinaryExpressionType != BinaryExpressionType.Subtract) return;
        var want = b.BinaryExpressionType == BinaryExpressionType.Add ? TSqlTokenType.Plus : TSqlTokenType.Minus;
        int op = Next(b.FirstExpression.LastTokenIndex, 1);
        if (T[op].TokenType != want) return;
        Pre(b.FirstTokenIndex, want == TSqlTokenType.Plus ? "tsql_add(" : "tsql_sub(");
        rep[op] = ",";
        Post(b.LastTokenIndex, ")");
    }

    public static string TypeName(DataTypeReference dt)
    {
        string name = dt is SqlDataTypeReference s ? s.SqlDataTypeOption.ToString() : dt.Name.BaseIdentifier.Value;
        var parts = new List<string> { name.ToLowerInvariant() };
        if (dt is ParameterizedDataTypeReference p) parts.AddRange(p.Parameters.Select(x => x.Value.ToLowerInvariant()));
        return string.Join("_", parts);
    }

    public override void Visit(CastCall c) => Cast(c, c.Parameter, c.DataType, "tsql_convert");

    void Cast(TSqlFragment c, ScalarExpression p, DataTypeReference dt, string fn)
    {
        rep[c.FirstTokenIndex] = fn;
        Pre(p.FirstTokenIndex, $"'{TypeName(dt)}', ");
        Blank(p.LastTokenIndex + 1, dt.LastTokenIndex);
    }

    public override void Visit(ConvertCall c) => Convert(c, c.DataType, "tsql_convert");

    void Convert(TSqlFragment c, DataTypeReference dt, string fn)
    {
        rep[c.FirstTokenIndex] = fn;
        Replace(dt, $"'{TypeName(dt)}'");
    }

    public override void Visit(LeftFunctionCall f) => rep[f.FirstTokenIndex] = "tsql_left";
    public override void Visit(RightFunctionCall f) => rep[f.FirstTokenIndex] = "tsql_right";

    public override void Visit(FunctionCall f)
    {
        // Functions called through a schema or another call target are refused here, and so is any
        // function with an OVER clause. SQL Server supports both.
        if (f.CallTarget != null) throw NotSupported($"function {Raw(f.CallTarget)}{f.FunctionName.Value}");
        if (f.OverClause != null) throw NotSupported($"{f.FunctionName.Value}() OVER");
        string n = f.FunctionName.Value.ToUpperInvariant();
        int at = f.FunctionName.FirstTokenIndex;
        switch (n)
        {
            case "ISNULL": rep[at] = "ifnull"; break;
            case "SCOPE_IDENTITY": rep[at] = "last_insert_rowid"; break;
            case "COUNT_BIG": rep[at] = "count"; break;
            case "DATEADD": case "DATEDIFF": case "DATEPART": case "DATENAME": case "DATEDIFF_BIG": case "DATETRUNC":
                if (f.Parameters.Count > 0) Replace(f.Parameters[0], $"'{Raw(f.Parameters[0]).Trim().ToLowerInvariant()}'");
                break;
        }
    }

    public override void Visit(GlobalVariableExpression g)
    {
        rep[g.FirstTokenIndex] = g.Name.ToUpperInvariant() switch
        {
            "@@IDENTITY" => "last_insert_rowid()",
            "@@ROWCOUNT" => "changes()",
            "@@TRANCOUNT" => "tsql_trancount()",
            "@@ERROR" => "0",
            "@@SPID" => "1",
            "@@VERSION" => "'Microsoft SQL Server 2019 (stand-in on SQLite)'",
            "@@SERVERNAME" => "'STANDIN'",
            _ => throw NotSupported(g.Name),
        };
    }

    public override void Visit(SelectScalarExpression s)
    {
        if (s.ColumnName == null || s.ColumnName.LastTokenIndex > s.Expression.FirstTokenIndex) return;
        Blank(s.ColumnName.FirstTokenIndex, s.Expression.FirstTokenIndex - 1);
        Post(s.Expression.LastTokenIndex, $" AS [{s.ColumnName.Value}]");
    }

    public override void Visit(QuerySpecification q)
    {
        if (q.TopRowFilter is TopRowFilter t)
        {
            // SQL Server supports TOP WITH TIES and TOP n PERCENT; here PERCENT is accepted only
            // when n is 100.
            if (t.WithTies) throw NotSupported("TOP WITH TIES");
            Blank(t.FirstTokenIndex, t.LastTokenIndex);
            if (t.Percent)
            {
                if (Raw(t.Expression).Trim('(', ')', ' ') != "100") throw NotSupported("TOP n PERCENT");
            }
            else Post(q.LastTokenIndex, " LIMIT " + Raw(t.Expression));
        }
        if (q.ForClause is XmlForClause x)
        {
            // (SELECT expr ... FOR XML PATH('')) -> string concatenation, in the subquery's order
            var opt = x.Options.FirstOrDefault(o => o.OptionKind == XmlForClauseOptions.Path);
            // Of SQL Server's FOR XML modes, only PATH('') over a single column is translated
            // here.
            if (opt == null || (opt.Value != null && opt.Value.Value != "") || x.Options.Count > 1 || q.SelectElements.Count != 1 || q.SelectElements[0] is not SelectScalarExpression e)
                throw NotSupported("FOR XML other than PATH('') of one column");
            string tag = e.ColumnName?.Value ?? (e.Expression is ColumnReferenceExpression c ? c.MultiPartIdentifier.Identifiers[^1].Value : null);
            string alias = e.ColumnName?.Value ?? "v";
            if (tag == "text()" || tag == "*") tag = null;
            Pre(q.FirstTokenIndex, $"SELECT group_concat([{alias}], '') FROM (");
            Pre(e.Expression.FirstTokenIndex, tag == null ? "tsql_xmlesc(" : $"tsql_xmltag('{tag}', ");
            Post(e.Expression.LastTokenIndex, e.ColumnName == null ? ") AS v" : ")");
            int f = x.FirstTokenIndex;
            while (T[f].TokenType != TSqlTokenType.For) f--;
            Blank(f, x.LastTokenIndex);
            Post(q.LastTokenIndex, ")");
        }
        else if (q.ForClause != null) throw NotSupported("FOR clause");
    }

    // ---- result column hints ----
    public ColHint[] Hints(QueryExpression q)
    {
        while (true)
        {
            if (q is BinaryQueryExpression bq) q = bq.FirstQueryExpression;
            else if (q is QueryParenthesisExpression qp) q = qp.QueryExpression;
            else break;
        }
        if (q is not QuerySpecification qs || qs.SelectElements.Any(e => e is not SelectScalarExpression)) return null;
        return qs.SelectElements.Cast<SelectScalarExpression>().Select(e => new ColHint(
            e.ColumnName?.Value ?? (e.Expression is ColumnReferenceExpression ? null : ""), Hint(e.Expression))).ToArray();
    }

    string Hint(ScalarExpression e)
    {
        switch (e)
        {
            case CastCall c: return TypeName(c.DataType);
            case ConvertCall c: return TypeName(c.DataType);
            case ParenthesisExpression p: return Hint(p.Expression);
            case ColumnReferenceExpression c when c.MultiPartIdentifier != null: return "col:" + c.MultiPartIdentifier.Identifiers[^1].Value;
            case LeftFunctionCall or RightFunctionCall: return "nvarchar";
            case CoalesceExpression c: return Hint(c.Expressions[0]);
            case NullIfExpression n: return Hint(n.FirstExpression);
            case SearchedCaseExpression s: return Hint(s.WhenClauses[0].ThenExpression);
            case SimpleCaseExpression s: return Hint(s.WhenClauses[0].ThenExpression);
            case IntegerLiteral: return "int";
            case StringLiteral: return "varchar";
            case ScalarSubquery sq: return Hints(sq.QueryExpression)?.FirstOrDefault()?.Type;
            case GlobalVariableExpression g: return g.Name.ToUpperInvariant() == "@@IDENTITY" ? "decimal_38_0" : "int";
            case BinaryExpression b:
                string l = Hint(b.FirstExpression), r = Hint(b.SecondExpression);
                if (b.BinaryExpressionType is BinaryExpressionType.Add or BinaryExpressionType.Subtract && (IsDate(l) || IsDate(r))) return "datetime";
                return b.BinaryExpressionType == BinaryExpressionType.Add && (IsText(l) || IsText(r)) ? "nvarchar" : null;
            case FunctionCall f:
                switch (f.FunctionName.Value.ToUpperInvariant())
                {
                    case "GETDATE": case "GETUTCDATE": case "DATEADD": return "datetime";
                    case "COUNT": case "LEN": case "DATEDIFF": case "CHARINDEX": case "YEAR": case "MONTH": case "DAY": case "DATEPART":
                    case "DATALENGTH": return "int";
                    case "COUNT_BIG": return "bigint";
                    case "SCOPE_IDENTITY": return "decimal_38_0";
                    case "NEWID": return "uniqueidentifier";
                    case "ISNULL": case "MAX": case "MIN": case "SUM": case "AVG": case "ABS": case "ROUND":
                        return f.Parameters.Count > 0 ? Hint(f.Parameters[0]) : null;
                    case "DATENAME": case "UPPER": case "LOWER": case "SUBSTRING": case "REPLACE": case "LTRIM": case "RTRIM": case "TRIM":
                    case "STUFF": case "STR": return "nvarchar";
                }
                return null;
        }
        return null;
    }

    static bool IsDate(string t) => t != null && (t.StartsWith("datetime") || t.StartsWith("date") || t.StartsWith("smalldatetime"));
    static bool IsText(string t) => t != null && (t.Contains("char") || t.Contains("text"));

    public static List<SchemaObjectName> Tables(TSqlFragment f)
    {
        var v = new TableCollector();
        f.Accept(v);
        return v.Names;
    }

    class TableCollector : TSqlFragmentVisitor
    {
        public readonly List<SchemaObjectName> Names = new();
        public readonly List<NamedTableReference> Refs = new();
        public override void Visit(NamedTableReference t) { Names.Add(t.SchemaObject); Refs.Add(t); }
    }

    public static List<NamedTableReference> TableRefs(TSqlFragment f)
    {
        var v = new TableCollector();
        f?.Accept(v);
        return v.Refs;
    }
}
