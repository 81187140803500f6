// Stand-in for Microsoft SQL Server (see Program.cs): rewrites one parsed T-SQL fragment into SQLite
// SQL by editing its tokens, and works out the SQL Server type of each result column.
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStub;

public sealed class Translator : TSqlFragmentVisitor
{
    readonly IList<TSqlParserToken> toks;
    readonly string[] text;
    readonly Dictionary<int, string> before = new(), after = new();
    readonly Session s;
    readonly TSqlFragment root;
    // table references of the statement: alias or name (lower case) -> table name
    readonly Dictionary<string, string> tables = new(StringComparer.OrdinalIgnoreCase);
    // derived tables of the statement: alias -> its query
    readonly Dictionary<string, QueryDerivedTable> derived = new(StringComparer.OrdinalIgnoreCase);
    readonly HashSet<SelectScalarExpression> typing = new();
    public readonly HashSet<string> Variables = new(StringComparer.OrdinalIgnoreCase);
    public List<SqlType> ResultHints, ResultTail;   // types of the result columns before the first * and after the last *
    readonly List<Action> post = new();   // edits that move rendered text, run after every other edit

    public Translator(TSqlFragment fragment, Session session)
    {
        root = fragment; s = session; toks = fragment.ScriptTokenStream;
        text = new string[toks.Count];
        for (int i = fragment.FirstTokenIndex; i <= fragment.LastTokenIndex; i++)
        {
            var t = toks[i];
            text[i] = t.TokenType switch
            {
                TSqlTokenType.QuotedIdentifier => Quote(t.Text),
                TSqlTokenType.UnicodeStringLiteral => t.Text.Substring(1),
                TSqlTokenType.SingleLineComment or TSqlTokenType.MultilineComment => " ",
                _ => t.Text
            };
        }
        fragment.Accept(new TableCollector(this));
    }

    static string Quote(string q)
    {
        if (q.StartsWith("[")) q = q.Substring(1, q.Length - 2).Replace("]]", "]");
        else if (q.StartsWith("\"")) q = q.Substring(1, q.Length - 2).Replace("\"\"", "\"");
        return "\"" + q.Replace("\"", "\"\"") + "\"";
    }

    sealed class TableCollector : TSqlFragmentVisitor
    {
        readonly Translator t;
        public TableCollector(Translator tr) { t = tr; }
        public override void Visit(NamedTableReference n)
        {
            string name = n.SchemaObject.BaseIdentifier.Value;
            t.tables[name] = name;
            if (n.Alias != null) t.tables[n.Alias.Value] = name;
        }
        public override void Visit(QueryDerivedTable d) { if (d.Alias != null) t.derived[d.Alias.Value] = d; }
    }

    /// <summary>Runs the rewrite and returns the SQLite text of the fragment.</summary>
    public string Translate()
    {
        root.Accept(this);
        foreach (var a in post) a();
        string sql = Render(root.FirstTokenIndex, root.LastTokenIndex);
        // ScriptDom starts an EXISTS predicate at its parenthesis
        if (root is ExistsPredicate && toks[root.FirstTokenIndex].TokenType != TSqlTokenType.Exists) sql = "EXISTS " + sql;
        return sql;
    }

    public string Render(TSqlFragment f) => Render(f.FirstTokenIndex, f.LastTokenIndex);

    string Render(int from, int to)
    {
        var sb = new StringBuilder();
        for (int i = from; i <= to; i++)
        {
            string piece = (before.TryGetValue(i, out var b) ? b : "") + text[i] + (after.TryGetValue(i, out var a) ? a : "");
            if (piece.Length > 0 && sb.Length > 0 && NeedsSpace(sb[sb.Length - 1], piece[0])) sb.Append(' ');
            sb.Append(piece);
        }
        return sb.ToString();
    }

    static bool NeedsSpace(char a, char b) => Word(a) && Word(b);
    static bool Word(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '\'' || c == '"' || c == '@';

    void Blank(int from, int to) { for (int i = from; i <= to; i++) text[i] = ""; }
    void Before(int i, string v) => before[i] = (before.TryGetValue(i, out var b) ? b : "") + v;
    void After(int i, string v) => after[i] = v + (after.TryGetValue(i, out var a) ? a : "");
    // for edits made after the whole tree was visited: outermost
    void BeforeOuter(int i, string v) => before[i] = v + (before.TryGetValue(i, out var b) ? b : "");
    void AfterOuter(int i, string v) => after[i] = (after.TryGetValue(i, out var a) ? a : "") + v;
    void Wrap(TSqlFragment f, string fn) { Before(f.FirstTokenIndex, fn + "("); After(f.LastTokenIndex, ")"); }

    static StubException NotSupported(string what) =>
        new(40000, $"SqlServerStub: {what} is not supported by the SQL Server stand-in.");

    // ---------------- names ----------------
    public override void Visit(SchemaObjectName n)
    {
        var baseId = n.BaseIdentifier;
        if (baseId == null) return;
        string schema = n.SchemaIdentifier?.Value?.ToLowerInvariant();
        if (schema == "sys" || schema == "information_schema")
            text[baseId.FirstTokenIndex] = "\"" + schema + "_" + baseId.Value.ToLowerInvariant() + "\"";
        // Every schema or database prefix is blanked, except that sys and information_schema names
        // become prefixed table names. So dbo.T and another schema's T are one table here, unlike
        // SQL Server, which keeps schemas apart.
        if (baseId.FirstTokenIndex > n.FirstTokenIndex) Blank(n.FirstTokenIndex, baseId.FirstTokenIndex - 1);
    }

    public override void Visit(ColumnReferenceExpression c)
    {
        var ids = c.MultiPartIdentifier?.Identifiers;
        if (ids != null && ids.Count > 2) Blank(c.FirstTokenIndex, ids[ids.Count - 2].FirstTokenIndex - 1);
    }

    public override void Visit(NamedTableReference n)
    {
        if (n.TableHints.Count == 0) return;
        // drop WITH (hints) / (hints)
        int first = n.TableHints[0].FirstTokenIndex, last = n.TableHints[n.TableHints.Count - 1].LastTokenIndex;
        int i = first - 1;
        while (i > n.FirstTokenIndex && toks[i].TokenType == TSqlTokenType.WhiteSpace) i--;
        if (toks[i].TokenType == TSqlTokenType.LeftParenthesis) { first = i; i--; while (i > n.FirstTokenIndex && toks[i].TokenType == TSqlTokenType.WhiteSpace) i--; if (toks[i].TokenType == TSqlTokenType.With) first = i; }
        int j = last + 1;
        while (j < n.LastTokenIndex && toks[j].TokenType == TSqlTokenType.WhiteSpace) j++;
        if (j <= n.LastTokenIndex && toks[j].TokenType == TSqlTokenType.RightParenthesis) last = j;
        // Table hints such as NOLOCK are removed and have no effect here, whereas SQL Server
        // applies them.
        Blank(first, last);
    }

    // ---------------- queries ----------------
    public override void Visit(QuerySpecification q)
    {
        if (q.TopRowFilter != null)
        {
            if (q.TopRowFilter.Percent || q.TopRowFilter.WithTies) throw NotSupported("TOP PERCENT / WITH TIES");
            var top = q.TopRowFilter;
            post.Add(() =>
            {
                string n = Render(top.Expression);
                Blank(top.FirstTokenIndex, top.LastTokenIndex);
                AfterOuter(q.LastTokenIndex, " LIMIT " + n);
            });
        }
        if (q.ForClause != null) throw NotSupported("FOR XML/BROWSE");
    }

    public override void Visit(SelectStatement st)
    {
        if (st.Into != null) throw NotSupported("SELECT INTO");
        var q = FirstSpec(st.QueryExpression);
        if (q == null) return;
        ResultHints = new List<SqlType>();
        int i = 0;
        foreach (var e in q.SelectElements)
        {
            if (e is SelectStarExpression) { ResultTail = new List<SqlType>(); i++; continue; }
            if (e is SelectScalarExpression se)
            {
                if (se.ColumnName != null && se.ColumnName.FirstTokenIndex < se.Expression.FirstTokenIndex)
                {   // 'Alias' = expression
                    string alias = se.ColumnName.Value;
                    Blank(se.FirstTokenIndex, se.Expression.FirstTokenIndex - 1);
                    After(se.LastTokenIndex, " AS " + Quote("[" + alias.Replace("]", "]]") + "]"));
                }
                (ResultTail ?? ResultHints).Add(se.Expression is ColumnReferenceExpression c0 && ResolveColumn(c0) != null ? null : TypeOf(se.Expression));
                if (se.ColumnName == null && se.Expression is ColumnReferenceExpression cr && cr.MultiPartIdentifier != null)
                    After(se.LastTokenIndex, " AS " + Quote("[" + cr.MultiPartIdentifier.Identifiers.Last().Value.Replace("]", "]]") + "]"));
                else if (se.ColumnName == null)
                    After(se.LastTokenIndex, " AS \"__noname" + i + "\"");
            }
            else if (e is SelectSetVariable) throw NotSupported("SELECT @variable = ...");
            i++;
        }
    }

    static QuerySpecification FirstSpec(QueryExpression q) => q switch
    {
        QuerySpecification qs => qs,
        BinaryQueryExpression b => FirstSpec(b.FirstQueryExpression),
        QueryParenthesisExpression p => FirstSpec(p.QueryExpression),
        _ => null
    };

    // ---------------- DML ----------------
    public override void Visit(InsertStatement st)
    {
        var spec = st.InsertSpecification;
        if (spec.OutputClause != null || spec.OutputIntoClause != null) throw NotSupported("INSERT ... OUTPUT");
        int k = spec.FirstTokenIndex + 1;
        while (toks[k].TokenType == TSqlTokenType.WhiteSpace) k++;
        if (toks[k].TokenType != TSqlTokenType.Into) Before(k, "INTO ");
        if (spec.Target is NamedTableReference nt && spec.InsertSource is ValuesInsertSource vs)
        {
            var info = s.Catalog.Table(nt.SchemaObject.BaseIdentifier.Value);
            if (info == null) return;
            var cols = spec.Columns.Count > 0
                ? spec.Columns.Select(c => info.Column(c.MultiPartIdentifier.Identifiers.Last().Value)).ToList()
                : info.Columns.ToList();
            foreach (var row in vs.RowValues)
                for (int i = 0; i < row.ColumnValues.Count && i < cols.Count; i++)
                    Coerce(cols[i], row.ColumnValues[i]);
        }
    }

    void Coerce(ColumnInfo col, ScalarExpression value)
    {
        if (col == null || value is NullLiteral || value is DefaultLiteral) return;
        if (col.Type.IsDate && !IsDateColumn(value)) WrapDate(col, value);
        else if (col.Type.Name == "bit" && !(value is IntegerLiteral)) Wrap(value, "ms_bit");
        else if (col.Type.IsNumber && IsTextValue(value)) Wrap(value, "ms_num");
    }

    public override void Visit(UpdateSpecification u)
    {
        var target = u.Target as NamedTableReference ?? throw NotSupported("UPDATE of this target");
        string tname = target.SchemaObject.BaseIdentifier.Value;
        string realName = tables.TryGetValue(tname, out var rn) ? rn : tname;
        var info = s.Catalog.Table(realName);
        foreach (var sc in u.SetClauses)
        {
            if (sc is not AssignmentSetClause a || a.Column == null) throw NotSupported("this SET clause");
            var ids = a.Column.MultiPartIdentifier.Identifiers;
            if (ids.Count > 1) Blank(a.Column.FirstTokenIndex, ids[ids.Count - 1].FirstTokenIndex - 1);
            if (a.AssignmentKind != AssignmentKind.Equals) throw NotSupported("compound assignment");
            Coerce(info?.Column(ids[ids.Count - 1].Value), a.NewValue);
        }
        if (u.FromClause == null) return;
        // UPDATE T SET ... FROM T [a] JOIN U ON j ... -> UPDATE T [AS a] SET ... FROM U ... WHERE j AND (...)
        if (u.FromClause.TableReferences.Count != 1) throw NotSupported("UPDATE ... FROM with several tables");
        var tr = u.FromClause.TableReferences[0];
        var join = tr as QualifiedJoin;
        while (join != null && join.FirstTableReference is QualifiedJoin inner) join = inner;
        NamedTableReference left = join?.FirstTableReference as NamedTableReference ?? tr as NamedTableReference;
        if (left == null || !(left.SchemaObject.BaseIdentifier.Value.Equals(tname, StringComparison.OrdinalIgnoreCase)
            || (left.Alias != null && left.Alias.Value.Equals(tname, StringComparison.OrdinalIgnoreCase))))
            throw NotSupported("UPDATE ... FROM whose first table is not the target");
        // target
        string alias = left.Alias?.Value;
        text[target.SchemaObject.BaseIdentifier.FirstTokenIndex] = Quote("[" + left.SchemaObject.BaseIdentifier.Value + "]") + (alias != null ? " AS " + Quote("[" + alias + "]") : "");
        if (join == null)
        {   // FROM T alone: drop the FROM clause
            Blank(u.FromClause.FirstTokenIndex, u.FromClause.LastTokenIndex);
            return;
        }
        if (join.QualifiedJoinType != QualifiedJoinType.Inner) throw NotSupported("UPDATE ... FROM target LEFT JOIN");
        post.Add(() =>
        {
            string cond = Render(join.SearchCondition);
            Blank(left.FirstTokenIndex, join.SecondTableReference.FirstTokenIndex - 1);
            Blank(join.SecondTableReference.LastTokenIndex + 1, join.SearchCondition.LastTokenIndex);
            foreach (var k in before.Keys.Concat(after.Keys).Where(k => k >= join.SearchCondition.FirstTokenIndex && k <= join.SearchCondition.LastTokenIndex).ToList())
            { before.Remove(k); after.Remove(k); }
            if (u.WhereClause != null)
            {
                BeforeOuter(u.WhereClause.SearchCondition.FirstTokenIndex, "(" + cond + ") AND (");
                AfterOuter(u.WhereClause.SearchCondition.LastTokenIndex, ")");
            }
            else AfterOuter(u.FromClause.LastTokenIndex, " WHERE " + cond);
        });
    }

    public override void Visit(DeleteSpecification d)
    {
        int k = d.FirstTokenIndex + 1;
        while (toks[k].TokenType == TSqlTokenType.WhiteSpace) k++;
        if (toks[k].TokenType != TSqlTokenType.From) Before(k, "FROM ");
        if (d.FromClause != null) throw NotSupported("DELETE ... FROM ... JOIN");
        if (d.TopRowFilter != null) throw NotSupported("DELETE TOP");
    }

    // ---------------- predicates ----------------
    public override void Visit(BooleanComparisonExpression b) => CoercePair(b.FirstExpression, b.SecondExpression);

    /// <summary>A string meeting a datetime column is read as SQL Server reads it: 'yyyy-MM-dd' is year-day-month
    /// under DATEFORMAT dmy for datetime (not for datetime2/date); other values are already dates.</summary>
    void WrapDate(ColumnInfo col, ScalarExpression value)
    {
        bool text = value is StringLiteral || (value is VariableReference v && s.Param(v.Name) is string);
        Wrap(value, text && col != null && col.Type.Name == "datetime" ? "ms_dtl" : "ms_dt");
    }

    ColumnInfo DateColumn(ScalarExpression e) =>
        e is ColumnReferenceExpression c && ResolveColumn(c) is ColumnInfo ci && ci.Type.IsDate ? ci : null;

    void CoercePair(ScalarExpression l, ScalarExpression r)
    {
        if (IsDateColumn(l) && !IsDateColumn(r)) WrapDate(DateColumn(l), r);
        else if (IsDateColumn(r) && !IsDateColumn(l)) WrapDate(DateColumn(r), l);
        else if (IsNumericCall(l) && IsTextValue(r)) Wrap(r, "0+");
        else if (IsNumericCall(r) && IsTextValue(l)) Wrap(l, "0+");
        else if (!(l is ColumnReferenceExpression) && !(r is ColumnReferenceExpression) && (IsStringy(l) || IsStringy(r)))
            After(r.LastTokenIndex, " COLLATE CI");
    }

    public override void Visit(BooleanTernaryExpression b)
    {
        if (DateColumn(b.FirstExpression) is ColumnInfo dc)
        {
            if (!IsDateColumn(b.SecondExpression)) WrapDate(dc, b.SecondExpression);
            if (!IsDateColumn(b.ThirdExpression)) WrapDate(dc, b.ThirdExpression);
        }
    }

    public override void Visit(InPredicate p)
    {
        if (p.Subquery == null && DateColumn(p.Expression) is ColumnInfo dc)
            foreach (var v in p.Values) if (!IsDateColumn(v)) WrapDate(dc, v);
    }

    // LIKE with SQL Server's wildcards ([a-z], [^x]) and its case-insensitive collation
    public override void Visit(LikePredicate p)
    {
        Before(p.FirstExpression.FirstTokenIndex, (p.NotDefined ? "NOT " : "") + "ms_like(");
        Blank(p.FirstExpression.LastTokenIndex + 1, p.SecondExpression.FirstTokenIndex - 1);
        text[p.FirstExpression.LastTokenIndex + 1] = ", ";
        if (p.EscapeExpression != null)
        {
            Blank(p.SecondExpression.LastTokenIndex + 1, p.EscapeExpression.FirstTokenIndex - 1);
            text[p.SecondExpression.LastTokenIndex + 1] = ", ";
            After(p.EscapeExpression.LastTokenIndex, ")");
        }
        else After(p.SecondExpression.LastTokenIndex, ")");
    }

    bool IsNumericCall(ScalarExpression e) =>
        e is FunctionCall f && f.FunctionName.Value.ToUpperInvariant() is "YEAR" or "MONTH" or "DAY" or "LEN" or "COUNT" or "DATEPART";

    bool IsTextValue(ScalarExpression e) =>
        e is StringLiteral || (e is VariableReference v && s.Param(v.Name) is string);

    // ---------------- expressions ----------------
    public override void Visit(BinaryExpression b)
    {
        if (b.BinaryExpressionType == BinaryExpressionType.Add && IsConcat(TypeOf(b.FirstExpression), TypeOf(b.SecondExpression)))
            for (int i = b.FirstExpression.LastTokenIndex + 1; i < b.SecondExpression.FirstTokenIndex; i++)
                if (toks[i].TokenType == TSqlTokenType.Plus) { text[i] = "||"; break; }
    }

    public override void Visit(VariableReference v) => Variables.Add(v.Name);

    public override void Visit(GlobalVariableExpression g)
    {
        // @@ERROR is always 0, @@SPID is always 51 and @@LANGUAGE is fixed, while SQL Server
        // returns the last error number, the session's own id and the session language.
        text[g.FirstTokenIndex] = g.Name.ToUpperInvariant() switch
        {
            "@@IDENTITY" => s.Identity?.ToString() ?? "NULL",
            "@@ROWCOUNT" => s.RowCount.ToString(),
            "@@TRANCOUNT" => s.TranCount.ToString(),
            "@@ERROR" => "0",
            "@@SPID" => "51",
            "@@SERVERNAME" => "'" + Environment.MachineName + "'",
            "@@VERSION" => "'Microsoft SQL Server 2019 (RTM) - 15.0.2000.5 (SqlServerStub on SQLite)'",
            "@@LANGUAGE" => "'Italiano'",
            _ => throw NotSupported(g.Name)
        };
    }

    public override void Visit(ParameterlessCall p)
    {
        Blank(p.FirstTokenIndex, p.LastTokenIndex);
        // CURRENT_USER, SESSION_USER, SYSTEM_USER and USER all become the literal 'sa' here, while
        // SQL Server returns the actual login or user name.
        text[p.FirstTokenIndex] = p.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? "ms_now()" : "'sa'";
    }

    public override void Visit(ConvertCall c) => ConvertLike(c, c.DataType, c.Parameter, c.Style);
    public override void Visit(CastCall c) => ConvertLike(c, c.DataType, c.Parameter, null);
    public override void Visit(TryConvertCall c) => ConvertLike(c, c.DataType, c.Parameter, c.Style);
    public override void Visit(TryCastCall c) => ConvertLike(c, c.DataType, c.Parameter, null);

    void ConvertLike(TSqlFragment call, DataTypeReference dt, ScalarExpression p, ScalarExpression style)
    {
        string type = TypeText(dt);
        string styleText = style != null ? ", " + Render(style) : "";
        Blank(call.FirstTokenIndex, p.FirstTokenIndex - 1);
        Blank(p.LastTokenIndex + 1, call.LastTokenIndex);
        text[call.FirstTokenIndex] = "ms_convert('" + type + "', ";
        After(call.LastTokenIndex, styleText + ")");
        if (call.LastTokenIndex == p.LastTokenIndex) throw NotSupported("CONVERT form");
    }

    public static string TypeText(DataTypeReference dt)
    {
        if (dt is SqlDataTypeReference sd)
        {
            string n = sd.Name.BaseIdentifier.Value.ToLowerInvariant();
            if (sd.Parameters.Count == 0) return n;
            return n + "(" + string.Join(",", sd.Parameters.Select(p => p is MaxLiteral ? "-1" : p.Value)) + ")";
        }
        return dt.Name.BaseIdentifier.Value.ToLowerInvariant();
    }

    public override void Visit(LeftFunctionCall f) { text[f.FirstTokenIndex] = "ms_left"; }
    public override void Visit(RightFunctionCall f) { text[f.FirstTokenIndex] = "ms_right"; }

    public override void Visit(FunctionCall f)
    {
        if (f.CallTarget != null) throw NotSupported("function " + f.FunctionName.Value + " with a call target");
        int nameTok = f.FunctionName.FirstTokenIndex;
        string name = f.FunctionName.Value.ToUpperInvariant();
        switch (name)
        {
            // SQLite's IFNULL returns whichever argument is not null unchanged, whereas SQL
            // Server's ISNULL converts the replacement to the type of its first argument.
            case "ISNULL": text[nameTok] = "IFNULL"; break;
            case "GETDATE": case "SYSDATETIME": case "CURRENT_TIMESTAMP": text[nameTok] = "ms_now"; break;
            // DATALENGTH is sent to the same function as LEN, whereas in SQL Server DATALENGTH
            // counts bytes and LEN counts characters without trailing spaces.
            case "LEN": case "DATALENGTH": text[nameTok] = "ms_len"; break;
            case "SUBSTRING": text[nameTok] = "substr"; break;
            case "YEAR": case "MONTH": case "DAY": text[nameTok] = "ms_" + name.ToLowerInvariant(); break;
            case "FORMAT": case "CONCAT": case "CHARINDEX": case "NEWID": case "LEFT": case "RIGHT":
                text[nameTok] = "ms_" + name.ToLowerInvariant(); break;
            case "DATEADD": case "DATEDIFF": case "DATEPART":
                text[nameTok] = "ms_" + name.ToLowerInvariant();
                var part = f.Parameters[0];
                Blank(part.FirstTokenIndex, part.LastTokenIndex);
                text[part.FirstTokenIndex] = "'" + string.Concat(Enumerable.Range(part.FirstTokenIndex, part.LastTokenIndex - part.FirstTokenIndex + 1).Select(i => toks[i].Text)).Trim() + "'";
                break;
            case "SCOPE_IDENTITY": case "IDENT_CURRENT":
                Blank(f.FirstTokenIndex, f.LastTokenIndex);
                text[f.FirstTokenIndex] = name == "SCOPE_IDENTITY" ? (s.ScopeIdentity?.ToString() ?? "NULL")
                    : "(SELECT seq FROM sqlite_sequence WHERE name = ms_objname(" + Render(f.Parameters[0]) + ") COLLATE NOCASE)";
                break;
            case "OBJECT_ID":
                text[nameTok] = "(SELECT rowid FROM main.sqlite_master WHERE type IN ('table','view') AND name COLLATE NOCASE = ms_objname";
                After(f.LastTokenIndex, ")");
                if (f.Parameters.Count > 1) throw NotSupported("OBJECT_ID with a type");
                break;
            case "FULLTEXTSERVICEPROPERTY": text[nameTok] = "ms_fulltext"; break;
            case "COUNT": case "SUM": case "MAX": case "MIN": case "AVG": case "ABS": case "ROUND": case "UPPER": case "LOWER":
            case "LTRIM": case "RTRIM": case "REPLACE": case "COALESCE": case "NULLIF": case "IIF": case "TRIM": case "FLOOR": case "CEILING":
                // DISTINCT is accepted inside COUNT and SUM only, while SQL Server also allows it
                // in the other aggregates.
                if (f.UniqueRowFilter == UniqueRowFilter.Distinct && name != "COUNT" && name != "SUM") throw NotSupported(name + "(DISTINCT)");
                if (f.OverClause != null) throw NotSupported(name + " OVER (...)");
                if (name == "CEILING") text[nameTok] = "ceil";
                break;
            case "COUNT_BIG": text[nameTok] = "COUNT"; break;
            // Any built-in function not listed above fails here with error 40000, while SQL Server
            // offers many more.
            default: throw NotSupported("function " + f.FunctionName.Value);
        }
    }

    public override void Visit(SearchedCaseExpression c) { }

    // ---------------- types ----------------
    public ColumnInfo ResolveColumn(ColumnReferenceExpression c)
    {
        if (c.ColumnType != ColumnType.Regular) return null;
        var ids = c.MultiPartIdentifier.Identifiers;
        string col = ids[ids.Count - 1].Value;
        if (ids.Count >= 2)
        {
            string q = ids[ids.Count - 2].Value;
            return s.Catalog.Table(tables.TryGetValue(q, out var tn) ? tn : q)?.Column(col);
        }
        foreach (var tn in tables.Values.Distinct())
        {
            var ci = s.Catalog.Table(tn)?.Column(col);
            if (ci != null) return ci;
        }
        return null;
    }

    /// <summary>The type of a column of a derived table: the type of its expression in the derived table's query.</summary>
    SqlType DerivedColumnType(ColumnReferenceExpression c)
    {
        if (c.ColumnType != ColumnType.Regular) return null;
        var ids = c.MultiPartIdentifier.Identifiers;
        string col = ids[ids.Count - 1].Value;
        foreach (var d in derived)
        {
            if (ids.Count >= 2 && !d.Key.Equals(ids[ids.Count - 2].Value, StringComparison.OrdinalIgnoreCase)) continue;
            var se = FirstSpec(d.Value.QueryExpression)?.SelectElements.OfType<SelectScalarExpression>().FirstOrDefault(e =>
                col.Equals(e.ColumnName?.Value ?? (e.Expression as ColumnReferenceExpression)?.MultiPartIdentifier?.Identifiers.Last().Value, StringComparison.OrdinalIgnoreCase));
            if (se == null || !typing.Add(se)) continue;
            try { return TypeOf(se.Expression); } finally { typing.Remove(se); }
        }
        return null;
    }

    bool IsDateColumn(ScalarExpression e) =>
        e is ColumnReferenceExpression c && (ResolveColumn(c)?.Type.IsDate ?? false);

    bool IsStringy(ScalarExpression e) => TypeOf(e)?.IsText ?? false;

    // string + string concatenates; string + number adds (the number's type has precedence)
    static bool IsConcat(SqlType l, SqlType r) =>
        ((l?.IsText ?? false) && !(r?.IsNumber ?? false)) || ((r?.IsText ?? false) && !(l?.IsNumber ?? false));

    public SqlType TypeOf(ScalarExpression e)
    {
        switch (e)
        {
            case ColumnReferenceExpression c: return ResolveColumn(c)?.Type ?? DerivedColumnType(c);
            case StringLiteral sl: var st = SqlType.Text(Math.Max(1, sl.Value.Length)); st.Ansi = !sl.IsNational; return st;
            // Every integer literal is typed int here, whereas SQL Server types an integer literal
            // beyond the int range as decimal.
            case IntegerLiteral: return SqlType.Int;
            case NumericLiteral nl:
                {
                    string v = nl.Value.TrimStart('-'); int dot = v.IndexOf('.');
                    int scale = dot < 0 ? 0 : v.Length - dot - 1;
                    return new SqlType { Name = "decimal", Precision = Math.Max(v.Replace(".", "").Length, scale), Scale = scale };
                }
            case RealLiteral: return SqlType.Float;
            case MoneyLiteral: return SqlType.Parse("money");
            case NullLiteral: return null;
            case ParenthesisExpression p: return TypeOf(p.Expression);
            case UnaryExpression u: return TypeOf(u.Expression);
            case VariableReference v:
                return s.Param(v.Name) switch
                {
                    string => SqlType.NVarCharMax, long or int => SqlType.Int, double => SqlType.Float, decimal => SqlType.Parse("decimal(38,10)"),
                    DateTime => SqlType.DateTime, bool => SqlType.Parse("bit"), byte[] => SqlType.VarBinaryMax, _ => null
                };
            case GlobalVariableExpression g: return g.Name.ToUpperInvariant() == "@@IDENTITY" ? SqlType.Identity : g.Name.ToUpperInvariant() is "@@VERSION" or "@@SERVERNAME" or "@@LANGUAGE" ? SqlType.Text(128) : SqlType.Int;
            case ParameterlessCall: return SqlType.DateTime;
            case ConvertCall cc: return SqlType.Parse(TypeText(cc.DataType));
            case CastCall ca: return SqlType.Parse(TypeText(ca.DataType));
            case TryConvertCall tc: return SqlType.Parse(TypeText(tc.DataType));
            case LeftFunctionCall or RightFunctionCall: return SqlType.Text(4000);
            case ScalarSubquery sq:
                {
                    var q = FirstSpec(sq.QueryExpression);
                    return q?.SelectElements.FirstOrDefault() is SelectScalarExpression se ? TypeOf(se.Expression) : null;
                }
            case SearchedCaseExpression sc:
                return sc.WhenClauses.Select(w => TypeOf(w.ThenExpression)).FirstOrDefault(t => t != null) ?? (sc.ElseExpression != null ? TypeOf(sc.ElseExpression) : null);
            case SimpleCaseExpression sc2:
                return sc2.WhenClauses.Select(w => TypeOf(w.ThenExpression)).FirstOrDefault(t => t != null) ?? (sc2.ElseExpression != null ? TypeOf(sc2.ElseExpression) : null);
            case CoalesceExpression co: return co.Expressions.Select(TypeOf).FirstOrDefault(t => t != null);
            case NullIfExpression ni: return TypeOf(ni.FirstExpression);
            case BinaryExpression b:
                {
                    var l = TypeOf(b.FirstExpression); var r = TypeOf(b.SecondExpression);
                    if (b.BinaryExpressionType == BinaryExpressionType.Add && IsConcat(l, r))
                        return SqlType.Text(-1);
                    if (l != null && l.IsText) l = null;
                    if (r != null && r.IsText) r = null;
                    if (l == null) return r; if (r == null) return l;
                    if (l.Name == "float" || r.Name == "float") return SqlType.Float;
                    if (l.Name == "decimal" || r.Name == "decimal" || l.Name == "money" || r.Name == "money")
                    {
                        int sc3 = Math.Max(l.Name == "decimal" || l.Name == "money" ? l.Scale : 0, r.Name == "decimal" || r.Name == "money" ? r.Scale : 0);
                        if (b.BinaryExpressionType == BinaryExpressionType.Divide) sc3 = Math.Max(sc3, 6);
                        return new SqlType { Name = "decimal", Precision = 38, Scale = sc3 };
                    }
                    if (l.Name == "bigint" || r.Name == "bigint") return SqlType.BigInt;
                    return l.IsDate ? l : SqlType.Int;
                }
            case FunctionCall f:
                {
                    string n = f.FunctionName.Value.ToUpperInvariant();
                    SqlType a0 = f.Parameters.Count > 0 ? TypeOf(f.Parameters[0]) : null;
                    switch (n)
                    {
                        case "COUNT": case "YEAR": case "MONTH": case "DAY": case "LEN": case "CHARINDEX": case "DATEDIFF": case "DATEPART": case "DATALENGTH": return SqlType.Int;
                        case "COUNT_BIG": return SqlType.BigInt;
                        case "SUM":
                            if (a0 == null) return null;
                            if (a0.Name is "tinyint" or "smallint" or "bit") return SqlType.Int;
                            return a0.Name == "decimal" ? new SqlType { Name = "decimal", Precision = 38, Scale = a0.Scale } : a0;
                        case "AVG":
                            if (a0 == null) return null;
                            return a0.Name == "decimal" ? new SqlType { Name = "decimal", Precision = 38, Scale = Math.Max(6, a0.Scale) } : a0.Name is "tinyint" or "smallint" or "bit" ? SqlType.Int : a0;
                        case "MAX": case "MIN": case "ABS": case "ROUND": case "FLOOR": case "CEILING": return a0;
                        case "ISNULL": return a0 ?? (f.Parameters.Count > 1 ? TypeOf(f.Parameters[1]) : null);
                        case "COALESCE": return f.Parameters.Select(TypeOf).FirstOrDefault(t => t != null);
                        case "IIF": return f.Parameters.Count > 1 ? TypeOf(f.Parameters[1]) : null;
                        case "GETDATE": case "SYSDATETIME": case "DATEADD": return SqlType.DateTime;
                        case "SCOPE_IDENTITY": case "IDENT_CURRENT": return SqlType.Identity;
                        case "OBJECT_ID": return SqlType.Int;
                        case "FORMAT": return SqlType.Text(4000);
                        case "NEWID": return SqlType.Text(36);
                        case "UPPER": case "LOWER": case "LTRIM": case "RTRIM": case "TRIM": case "SUBSTRING": case "REPLACE": case "CONCAT":
                            return a0 != null && a0.IsText ? a0 : SqlType.Text(4000);
                    }
                    return null;
                }
        }
        return null;
    }
}
