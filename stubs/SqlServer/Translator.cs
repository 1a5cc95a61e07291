// Stands in for SQL Server's T-SQL dialect: rewrites a parsed T-SQL fragment into SQLite's SQL, token by token.
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

class Translator : TSqlFragmentVisitor
{
    readonly IList<TSqlParserToken> tokens;
    readonly Server server;
    readonly int first, last;
    readonly string[] text;
    readonly bool[] claimed;
    readonly List<string>[] before, after;
    // Column name -> T-SQL type of the select-list expressions whose type SQLite can't tell (CONVERT, CAST, GETDATE...).
    public readonly Dictionary<string, string> Hints = new(StringComparer.OrdinalIgnoreCase);

    Translator(TSqlFragment f, Server server)
    {
        tokens = f.ScriptTokenStream;
        this.server = server;
        first = f.FirstTokenIndex;
        last = f.LastTokenIndex;
        int n = last - first + 1;
        text = new string[n];
        claimed = new bool[n];
        before = new List<string>[n];
        after = new List<string>[n];
        for (int i = 0; i < n; i++)
        {
            before[i] = new List<string>();
            after[i] = new List<string>();
            var t = tokens[first + i];
            text[i] = t.TokenType switch
            {
                TSqlTokenType.QuotedIdentifier => Quote(Unquote(t.Text)),
                TSqlTokenType.UnicodeStringLiteral => t.Text.Substring(1),
                TSqlTokenType.Variable => t.Text.ToLowerInvariant(),
                TSqlTokenType.SingleLineComment or TSqlTokenType.MultilineComment => " ",
                _ => t.Text,
            };
        }
    }

    public static string Quote(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";
    public static string Unquote(string name) =>
        name.StartsWith('[') ? name[1..^1].Replace("]]", "]") : name.StartsWith('"') ? name[1..^1].Replace("\"\"", "\"") : name;

    // Translates a fragment; edit lets the caller replace parts (e.g. "@v =" of SELECT @v = ...) before the rules run.
    public static string Translate(TSqlFragment f, Server server, out Dictionary<string, string> hints, Action<Translator> edit = null)
    {
        var t = new Translator(f, server);
        edit?.Invoke(t);
        f.Accept(t);
        hints = t.Hints;
        return t.Build();
    }

    public static string Translate(TSqlFragment f, Server server) => Translate(f, server, out _);

    string Build()
    {
        var sb = new StringBuilder();
        for (int i = 0; i < text.Length; i++)
        {
            foreach (var s in before[i]) sb.Append(s);
            sb.Append(text[i]);
            foreach (var s in after[i]) sb.Append(s);
        }
        return sb.ToString().Trim().TrimEnd(';');
    }

    public string Original(int from, int to)
    {
        var sb = new StringBuilder();
        for (int i = from; i <= to; i++) sb.Append(tokens[i].Text);
        return sb.ToString();
    }

    // Replaces tokens from..to with s, unless an enclosing rule already replaced any of them.
    public void Replace(int from, int to, string s)
    {
        from -= first; to -= first;
        for (int i = from; i <= to; i++) if (claimed[i]) return;
        for (int i = from; i <= to; i++) { claimed[i] = true; text[i] = ""; }
        text[from] = s;
    }

    void Wrap(TSqlFragment f, string open, string close)
    {
        before[f.FirstTokenIndex - first].Add(open);
        after[f.LastTokenIndex - first].Insert(0, close);
    }

    public void Append(int token, string s) => after[token - first].Add(s);

    static string TypeText(DataTypeReference t)
    {
        var name = t.Name.BaseIdentifier.Value.ToLowerInvariant();
        if (t is SqlDataTypeReference s && s.Parameters.Count > 0)
            name += s.Parameters[0] is MaxLiteral ? " max" : "(" + string.Join(",", s.Parameters.Select(p => p.Value)) + ")";
        return name;
    }

    public static string TypeOf(DataTypeReference t) => TypeText(t);

    // Table names: db.dbo.t, dbo.t and [t] become "t"; the system views the code reads become subqueries.
    public override void Visit(SchemaObjectName node)
    {
        string name = node.BaseIdentifier.Value.ToLowerInvariant(), schema = node.SchemaIdentifier?.Value.ToLowerInvariant();
        string replacement = Quote(node.BaseIdentifier.Value);
        if (name == "databases" && schema == "sys" || name == "sysdatabases")
            replacement = "(" + server.DatabasesQuery() + ")";
        else if (name == "sysprocesses")
            replacement = "(SELECT 0 AS spid, 0 AS dbid, '' AS loginame, '' AS hostname, '' AS program_name WHERE 0)";
        Replace(node.FirstTokenIndex, node.LastTokenIndex, replacement);
    }

    public override void Visit(ColumnReferenceExpression node)
    {
        var ids = node.MultiPartIdentifier?.Identifiers;
        if (ids != null && ids.Count > 2)
            Replace(node.FirstTokenIndex, node.LastTokenIndex, string.Join(".", ids.Skip(ids.Count - 2).Select(i => Quote(i.Value))));
    }

    // DATEDIFF(day, a, b), DATENAME(m, d): the date part becomes a string argument of the SQLite function.
    public override void Visit(FunctionCall node)
    {
        string name = node.FunctionName.Value.ToLowerInvariant();
        if (name == "scope_identity") Replace(node.FirstTokenIndex, node.LastTokenIndex, "last_insert_rowid()");
        if (name is "datediff" or "datename" or "datepart" or "dateadd" && node.Parameters.Count > 0 && node.Parameters[0] is ColumnReferenceExpression or IdentifierLiteral)
        {
            var part = node.Parameters[0];
            Replace(part.FirstTokenIndex, part.LastTokenIndex, "'" + Original(part.FirstTokenIndex, part.LastTokenIndex).ToLowerInvariant() + "'");
        }
    }

    public override void Visit(GlobalVariableExpression node)
    {
        string name = node.Name.ToLowerInvariant();
        if (name is "@@identity" or "@@rowcount" or "@@version")
            Replace(node.FirstTokenIndex, node.LastTokenIndex, name == "@@identity" ? "last_insert_rowid()" : name == "@@rowcount" ? "changes()" : "'Microsoft SQL Server 2022 (SQLite stand-in)'");
    }

    public override void Visit(ConvertCall node) =>
        Replace(node.FirstTokenIndex, node.Parameter.FirstTokenIndex - 1, $"convert('{TypeText(node.DataType)}', ");

    public override void Visit(CastCall node)
    {
        Replace(node.FirstTokenIndex, node.Parameter.FirstTokenIndex - 1, $"convert('{TypeText(node.DataType)}', ");
        Replace(node.Parameter.LastTokenIndex + 1, node.LastTokenIndex, ")");
    }

    // a + b is addition or concatenation by the operands' types at run time: tadd() decides as SQL Server would.
    public override void Visit(BinaryExpression node)
    {
        if (node.BinaryExpressionType != BinaryExpressionType.Add) return;
        Wrap(node, "tadd(", ")");
        for (int i = node.FirstExpression.LastTokenIndex + 1; i < node.SecondExpression.FirstTokenIndex; i++)
            if (tokens[i].TokenType == TSqlTokenType.Plus) text[i - first] = ",";
    }

    // Comparisons ignore case and trailing blanks, as under SQL Server's default collation.
    // A column already compares by its NOCASE collation; other operands (functions, variables) are given it.
    public override void Visit(BooleanComparisonExpression node)
    {
        if (node.FirstExpression is not ColumnReferenceExpression && node.SecondExpression is not ColumnReferenceExpression)
            Wrap(node.SecondExpression, "(", ") COLLATE NOCASE");
    }

    public override void Visit(QuerySpecification node)
    {
        if (node.TopRowFilter == null || node.TopRowFilter.Percent) return;
        var top = node.TopRowFilter.Expression;
        Replace(node.TopRowFilter.FirstTokenIndex, node.TopRowFilter.LastTokenIndex, "");
        Append(node.LastTokenIndex, " LIMIT " + Original(top.FirstTokenIndex, top.LastTokenIndex));
    }

    public override void Visit(SelectScalarExpression node)
    {
        string name = node.ColumnName?.Value ?? (node.Expression as ColumnReferenceExpression)?.MultiPartIdentifier?.Identifiers.Last().Value;
        if (name == null) return;
        string type = node.Expression switch
        {
            ConvertCall c => TypeText(c.DataType),
            CastCall c => TypeText(c.DataType),
            FunctionCall f => f.FunctionName.Value.ToLowerInvariant() switch
            {
                "getdate" => "datetime",
                "count" or "datediff" or "year" or "month" or "day" or "len" => "int",
                "datename" or "concat" or "replace" or "ltrim" or "rtrim" => "nvarchar",
                _ => null,
            },
            _ => null,
        };
        if (type != null) Hints[name] = type;
    }

    // INSERT ... OUTPUT inserted.c VALUES (...) becomes INSERT ... VALUES (...) RETURNING c.
    public override void Visit(InsertSpecification node)
    {
        if (!Enumerable.Range(node.FirstTokenIndex, node.Target.FirstTokenIndex - node.FirstTokenIndex).Any(i => tokens[i].TokenType == TSqlTokenType.Into))
            Append(node.FirstTokenIndex, " INTO");
        if (node.OutputClause == null) return;
        var cols = node.OutputClause.SelectColumns.Select(c => c is SelectScalarExpression s && s.Expression is ColumnReferenceExpression r
            ? Quote(r.MultiPartIdentifier.Identifiers.Last().Value) + (s.ColumnName != null ? " AS " + Quote(s.ColumnName.Value) : "")
            : "*");
        Replace(node.OutputClause.FirstTokenIndex, node.OutputClause.LastTokenIndex, " ");
        Append(node.LastTokenIndex, " RETURNING " + string.Join(", ", cols));
    }
}
