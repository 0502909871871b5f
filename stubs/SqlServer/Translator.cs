// Stands in for SQL Server's query language: turns the T-SQL statements the parts send (parsed by
// ScriptDom into its syntax tree) into MariaDB SQL text. Only the constructs the parts use are covered;
// anything else raises an error that names the construct.
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed class Translator
{
    /// <summary>Marks, in a column alias, a result column SQL Server would send unnamed or as int.</summary>
    public const string NoName = "__noname__", AsInt = "__asint__";
    /// <summary>The hidden column that numbers a table's rows in insertion order (tables without IDENTITY).</summary>
    public const string Ord = "__ord";
    readonly StringBuilder sb = new();
    Func<SchemaObjectName, bool> hasOrd;

    /// <summary>hasOrd tells whether a table has the Ord column; a top-level single-table ORDER BY then
    /// sorts ties by it, in the insertion order SQL Server's heap scans return them in.</summary>
    public static string Sql(TSqlFragment f, bool topLevelSelect = false, Func<SchemaObjectName, bool> hasOrd = null)
    {
        var t = new Translator { hasOrd = hasOrd };
        if (f is SelectStatement s) t.Select(s, topLevelSelect);
        else if (f is TSqlStatement) t.Statement(f);
        else t.Expr(f);
        return t.sb.ToString();
    }

    void W(string s) => sb.Append(s);
    static Exception No(TSqlFragment f) => new TdsException(50000, $"The stand-in does not translate {f.GetType().Name}.");

    public static string Q(string id) => "`" + id.Replace("`", "``") + "`";
    public static string Lit(string s) => "'" + s.Replace("\\", "\\\\").Replace("'", "''") + "'";

    // ---- statements ----
    void Statement(TSqlFragment f)
    {
        switch (f)
        {
            case InsertStatement i: Insert(i.InsertSpecification); break;
            case UpdateStatement u: Update(u.UpdateSpecification); break;
            case DeleteStatement d: Delete(d.DeleteSpecification); break;
            case CreateTableStatement c:
                W("CREATE TABLE "); Name(c.SchemaObjectName); W(" ("); TableDef(c.Definition, false);
                if (!c.Definition.ColumnDefinitions.Any(x => x.IdentityOptions != null)) W($", {Q(Ord)} BIGINT NOT NULL AUTO_INCREMENT INVISIBLE UNIQUE KEY");
                W(")"); break;
            case AlterTableAddTableElementStatement a:
                W("ALTER TABLE "); Name(a.SchemaObjectName); W(" "); TableDef(a.Definition, true); break;
            case AlterTableAlterColumnStatement a:
                W("ALTER TABLE "); Name(a.SchemaObjectName); W(" MODIFY COLUMN "); W(Q(a.ColumnIdentifier.Value)); W(" ");
                W(DataType(a.DataType, false));
                if (a.AlterTableAlterColumnOption == AlterTableAlterColumnOption.NotNull) W(" NOT NULL");
                break;
            case AlterTableDropTableElementStatement a:
                W("ALTER TABLE "); Name(a.SchemaObjectName);
                for (int i = 0; i < a.AlterTableDropTableElements.Count; i++)
                {
                    var e = a.AlterTableDropTableElements[i];
                    W(i > 0 ? ", DROP " : " DROP ");
                    W(e.TableElementType == TableElementType.Column ? "COLUMN " : "CONSTRAINT ");
                    W(Q(e.Name.Value));
                }
                break;
            case CreateViewStatement v:
                W("CREATE VIEW "); Name(v.SchemaObjectName);
                if (v.Columns.Count > 0) { W(" ("); List(v.Columns, c => W(Q(c.Value))); W(")"); }
                W(" AS "); Select(v.SelectStatement, false); break;
            case DropViewStatement d: W(d.IsIfExists ? "DROP VIEW IF EXISTS " : "DROP VIEW "); List(d.Objects, Name); break;
            case DropTableStatement d: W(d.IsIfExists ? "DROP TABLE IF EXISTS " : "DROP TABLE "); List(d.Objects, Name); break;
            case TruncateTableStatement t: W("TRUNCATE TABLE "); Name(t.TableName); break;
            default: throw No(f);
        }
    }

    void Insert(InsertSpecification s)
    {
        W("INSERT INTO "); TableRef(s.Target);
        if (s.Columns.Count > 0) { W(" ("); List(s.Columns, c => W(Q(c.MultiPartIdentifier.Identifiers[^1].Value))); W(")"); }
        switch (s.InsertSource)
        {
            case ValuesInsertSource v when v.IsDefaultValues: W(" () VALUES ()"); break;
            case ValuesInsertSource v:
                W(" VALUES ");
                List(v.RowValues, r => { W("("); List(r.ColumnValues, Expr); W(")"); });
                break;
            case SelectInsertSource q: W(" "); Query(q.Select, false); break;
            default: throw No(s.InsertSource);
        }
    }

    void Update(UpdateSpecification s)
    {
        W("UPDATE ");
        string qualifier = null;
        if (s.FromClause != null)
        {
            List(s.FromClause.TableReferences, TableRef);
            qualifier = s.Target is NamedTableReference nt ? Q(nt.SchemaObject.BaseIdentifier.Value) + "." : null;
        }
        else TableRef(s.Target);
        W(" SET ");
        List(s.SetClauses, c =>
        {
            // Only a plain column = value passes; SET @variable = ... and compound forms such as
            // += raise error 50000, though SQL Server accepts them.
            if (c is not AssignmentSetClause a || a.Column == null || a.AssignmentKind != AssignmentKind.Equals) throw No(c);
            if (qualifier != null && a.Column.MultiPartIdentifier.Count == 1) W(qualifier);
            Expr(a.Column); W(" = "); Expr(a.NewValue);
        });
        Where(s.WhereClause);
        Top(s.TopRowFilter);
    }

    void Delete(DeleteSpecification s)
    {
        W("DELETE ");
        if (s.FromClause != null) { TableRef(s.Target); W(" FROM "); List(s.FromClause.TableReferences, TableRef); }
        else { W("FROM "); TableRef(s.Target); }
        Where(s.WhereClause);
        Top(s.TopRowFilter);
    }

    void Where(WhereClause w) { if (w != null) { W(" WHERE "); Expr(w.SearchCondition); } }
    void Top(TopRowFilter t)
    {
        if (t == null) return;
        // TOP ... PERCENT and TOP ... WITH TIES raise error 50000 here, where SQL Server accepts
        // both.
        if (t.Percent || t.WithTies) throw No(t);
        W(" LIMIT "); Expr(t.Expression is ParenthesisExpression p ? p.Expression : t.Expression);
    }

    // ---- tables and columns of DDL ----
    void TableDef(TableDefinition d, bool alter)
    {
        var items = new List<Action>();
        foreach (var c in d.ColumnDefinitions) items.Add(() => { if (alter) W("ADD COLUMN "); ColumnDef(c); });
        foreach (var c in d.TableConstraints) items.Add(() => { if (alter) W("ADD "); Constraint(c); });
        for (int i = 0; i < items.Count; i++) { if (i > 0) W(", "); items[i](); }
    }

    void ColumnDef(ColumnDefinition c)
    {
        W(Q(c.ColumnIdentifier.Value)); W(" ");
        if (c.ComputedColumnExpression != null) throw No(c);
        W(DataType(c.DataType, false));
        foreach (var k in c.Constraints)
            switch (k)
            {
                case NullableConstraintDefinition n: W(n.Nullable ? " NULL" : " NOT NULL"); break;
                case UniqueConstraintDefinition u: W(u.IsPrimaryKey ? " PRIMARY KEY" : " UNIQUE"); break;
                case CheckConstraintDefinition ch: W(" CHECK ("); Expr(ch.CheckCondition); W(")"); break;
                case ForeignKeyConstraintDefinition f:
                    W(" REFERENCES "); Name(f.ReferenceTableName); W(" ("); List(f.ReferencedTableColumns, x => W(Q(x.Value))); W(")"); break;
                default: throw No(k);
            }
        if (c.DefaultConstraint != null) { W(" DEFAULT "); DefaultValue(c.DefaultConstraint.Expression); }
        // The seed and increment of IDENTITY(seed, increment) are not read, so numbering follows
        // MariaDB's AUTO_INCREMENT settings rather than the declared values.
        if (c.IdentityOptions != null) W(" AUTO_INCREMENT" + (c.Constraints.OfType<UniqueConstraintDefinition>().Any() ? "" : " UNIQUE KEY"));
    }

    void DefaultValue(ScalarExpression e)
    {
        while (e is ParenthesisExpression p) e = p.Expression;
        if (e is Literal) Expr(e); else { W("("); Expr(e); W(")"); }
    }

    void Constraint(ConstraintDefinition k)
    {
        switch (k)
        {
            case UniqueConstraintDefinition u:
                W(u.IsPrimaryKey ? "PRIMARY KEY (" : "UNIQUE (");
                List(u.Columns, c => W(Q(c.Column.MultiPartIdentifier.Identifiers[^1].Value))); W(")"); break;
            case CheckConstraintDefinition ch: W("CHECK ("); Expr(ch.CheckCondition); W(")"); break;
            case ForeignKeyConstraintDefinition f:
                W("FOREIGN KEY ("); List(f.Columns, x => W(Q(x.Value))); W(") REFERENCES "); Name(f.ReferenceTableName);
                W(" ("); List(f.ReferencedTableColumns, x => W(Q(x.Value))); W(")"); break;
            default: throw No(k);
        }
    }

    /// <summary>The MariaDB column type (cast: the type CAST accepts) for a T-SQL type.</summary>
    public static string DataType(DataTypeReference d, bool cast)
    {
        if (d is not SqlDataTypeReference s)
            return d.Name.BaseIdentifier.Value.ToLowerInvariant() == "sysname" ? (cast ? "CHAR(128)" : "VARCHAR(128)") : throw No(d);
        string P(int i, string def) => s.Parameters.Count > i ? s.Parameters[i].Value : def;
        bool max = s.Parameters.Count > 0 && s.Parameters[0] is MaxLiteral;
        switch (s.SqlDataTypeOption)
        {
            case SqlDataTypeOption.BigInt: return cast ? "SIGNED" : "BIGINT";
            case SqlDataTypeOption.Int: return cast ? "SIGNED" : "INT";
            case SqlDataTypeOption.SmallInt: return cast ? "SIGNED" : "SMALLINT";
            case SqlDataTypeOption.TinyInt: return cast ? "UNSIGNED" : "TINYINT UNSIGNED";
            case SqlDataTypeOption.Bit: return cast ? "UNSIGNED" : "TINYINT(1)";
            case SqlDataTypeOption.Decimal: case SqlDataTypeOption.Numeric: return $"DECIMAL({P(0, "18")},{P(1, "0")})";
            case SqlDataTypeOption.Money: return "DECIMAL(19,4)";
            case SqlDataTypeOption.SmallMoney: return "DECIMAL(10,4)";
            case SqlDataTypeOption.Float: return int.Parse(P(0, "53")) <= 24 ? "FLOAT" : "DOUBLE";
            case SqlDataTypeOption.Real: return "FLOAT";
            // datetime keeps any millisecond here, where SQL Server rounds it to steps of 1/300
            // second; smalldatetime keeps seconds, where SQL Server rounds to the minute;
            // datetime2 and time keep six fractional digits, not up to seven.
            case SqlDataTypeOption.DateTime: return "DATETIME(3)";
            case SqlDataTypeOption.SmallDateTime: return "DATETIME";
            case SqlDataTypeOption.DateTime2: return "DATETIME(6)";
            case SqlDataTypeOption.Date: return "DATE";
            case SqlDataTypeOption.Time: return "TIME(6)";
            case SqlDataTypeOption.Char: case SqlDataTypeOption.NChar: return $"CHAR({P(0, cast ? "30" : "1")})";
            case SqlDataTypeOption.VarChar: case SqlDataTypeOption.NVarChar:
                return cast ? (max ? "CHAR" : $"CHAR({P(0, "30")})") : max ? "LONGTEXT" : $"VARCHAR({P(0, "1")})";
            case SqlDataTypeOption.Text: case SqlDataTypeOption.NText: return cast ? "CHAR" : "LONGTEXT";
            case SqlDataTypeOption.Binary: return $"BINARY({P(0, "1")})";
            case SqlDataTypeOption.VarBinary: return cast ? "BINARY" : max ? "LONGBLOB" : $"VARBINARY({P(0, "1")})";
            case SqlDataTypeOption.Image: return cast ? "BINARY" : "LONGBLOB";
            case SqlDataTypeOption.UniqueIdentifier: return "CHAR(36)";
            default: throw No(d);
        }
    }

    // ---- queries ----
    void Select(SelectStatement s, bool top)
    {
        if (s.Into != null) throw No(s);
        Query(s.QueryExpression, top);
    }

    void Query(QueryExpression q, bool top)
    {
        switch (q)
        {
            case QuerySpecification s: Spec(s, top); return;
            case QueryParenthesisExpression p: W("("); Query(p.QueryExpression, false); W(")"); break;
            case BinaryQueryExpression b:
                Query(b.FirstQueryExpression, top);
                W(b.BinaryQueryExpressionType switch
                {
                    BinaryQueryExpressionType.Union => b.All ? " UNION ALL " : " UNION ",
                    BinaryQueryExpressionType.Except => " EXCEPT ",
                    _ => " INTERSECT "
                });
                Query(b.SecondQueryExpression, false);
                // SQL Server binds a qualified ORDER BY column (T.col) of a UNION to the first
                // SELECT's column; MariaDB takes only the result's column name there.
                if (q.OrderByClause != null)
                    foreach (var e in q.OrderByClause.OrderByElements)
                        if (e.Expression is ColumnReferenceExpression c && c.MultiPartIdentifier?.Identifiers.Count > 1)
                            while (c.MultiPartIdentifier.Identifiers.Count > 1) c.MultiPartIdentifier.Identifiers.RemoveAt(0);
                break;
            default: throw No(q);
        }
        OrderBy(q.OrderByClause);
    }

    QualifiedJoinType? fullAs;

    void Spec(QuerySpecification s, bool top)
    {
        if (fullAs == null && s.FromClause != null && s.FromClause.TableReferences.Any(HasFullJoin))
        {
            // MariaDB has no FULL OUTER JOIN: the union of the LEFT and the RIGHT outer join.
            fullAs = QualifiedJoinType.LeftOuter; Spec(s, top);
            // UNION drops duplicates, so result rows that are identical in every column come back
            // once here, where SQL Server's FULL OUTER JOIN returns each of them.
            W(" UNION ");
            fullAs = QualifiedJoinType.RightOuter; Spec(s, top);
            fullAs = null;
            return;
        }
        W("SELECT ");
        if (s.UniqueRowFilter == UniqueRowFilter.Distinct) W("DISTINCT ");
        List(s.SelectElements, e => SelectElement(e, top));
        if (s.FromClause != null) { W(" FROM "); List(s.FromClause.TableReferences, TableRef); }
        Where(s.WhereClause);
        if (s.GroupByClause != null)
        {
            W(" GROUP BY ");
            List(s.GroupByClause.GroupingSpecifications, g => Expr(g is ExpressionGroupingSpecification x ? x.Expression : throw No(g)));
        }
        if (s.HavingClause != null) { W(" HAVING "); Expr(s.HavingClause.SearchCondition); }
        OrderBy(s.OrderByClause);
        if (top && s.OrderByClause != null && s.UniqueRowFilter != UniqueRowFilter.Distinct && s.GroupByClause == null
            && s.FromClause?.TableReferences is [NamedTableReference n] && hasOrd?.Invoke(n.SchemaObject) == true)
            W(", " + Q(n.Alias?.Value ?? n.SchemaObject.BaseIdentifier.Value) + "." + Q(Ord));
        Top(s.TopRowFilter);
    }

    void OrderBy(OrderByClause o)
    {
        if (o == null) return;
        W(" ORDER BY ");
        List(o.OrderByElements, e => { Expr(e.Expression); if (e.SortOrder == SortOrder.Descending) W(" DESC"); });
    }

    void SelectElement(SelectElement e, bool top)
    {
        switch (e)
        {
            case SelectStarExpression st:
                if (st.Qualifier != null) { MultiPart(st.Qualifier.Identifiers); W("."); }
                W("*"); break;
            case SelectScalarExpression sc:
                Expr(sc.Expression);
                string alias = sc.ColumnName?.Value;
                bool isCount = sc.Expression is FunctionCall fc && fc.FunctionName.Value.Equals("COUNT", StringComparison.OrdinalIgnoreCase);
                if (top && alias == null && sc.Expression is not ColumnReferenceExpression) alias = NoName;
                if (top && isCount) alias = (alias ?? NoName) + AsInt;
                if (alias != null) { W(" AS "); W(Q(alias)); }
                break;
            default: throw No(e);
        }
    }

    void TableRef(TableReference t)
    {
        switch (t)
        {
            case NamedTableReference n:
                var so = n.SchemaObject;
                string schema = so.SchemaIdentifier?.Value?.ToLowerInvariant(), baseName = so.BaseIdentifier.Value;
                string alias = n.Alias?.Value;
                if (schema == "information_schema" || schema == "sys")
                {
                    // Catalog rows come from MariaDB's own views, where TABLE_SCHEMA holds the
                    // database name and TABLE_CATALOG is def. SQL Server gives the database in
                    // TABLE_CATALOG and the schema, such as dbo, in TABLE_SCHEMA.
                    W("(" + (Catalog(schema + "." + baseName.ToLowerInvariant()) ?? throw No(t)) + ") AS " + Q(alias ?? baseName));
                    return;
                }
                Name(so);
                if (alias != null) W(" AS " + Q(alias));
                break;
            case QualifiedJoin j:
                TableRef(j.FirstTableReference);
                var jt = j.QualifiedJoinType == QualifiedJoinType.FullOuter ? fullAs ?? throw No(j) : j.QualifiedJoinType;
                W(jt switch { QualifiedJoinType.Inner => " INNER JOIN ", QualifiedJoinType.LeftOuter => " LEFT OUTER JOIN ", _ => " RIGHT OUTER JOIN " });
                bool nested = j.SecondTableReference is JoinTableReference;
                if (nested) W("(");
                TableRef(j.SecondTableReference);
                if (nested) W(")");
                W(" ON "); Expr(j.SearchCondition);
                break;
            // Of the joins without ON, only CROSS JOIN is taken; CROSS APPLY and OUTER APPLY raise
            // error 50000.
            case UnqualifiedJoin u when u.UnqualifiedJoinType == UnqualifiedJoinType.CrossJoin:
                TableRef(u.FirstTableReference); W(" CROSS JOIN ");
                if (u.SecondTableReference is JoinTableReference) { W("("); TableRef(u.SecondTableReference); W(")"); } else TableRef(u.SecondTableReference);
                break;
            case JoinParenthesisTableReference p: W("("); TableRef(p.Join); W(")"); break;
            case QueryDerivedTable d: W("("); Query(d.QueryExpression, false); W(") AS " + Q(d.Alias.Value)); break;
            default: throw No(t);
        }
    }

    static bool HasFullJoin(TableReference t) => t is QualifiedJoin j
        ? j.QualifiedJoinType == QualifiedJoinType.FullOuter || HasFullJoin(j.FirstTableReference) || HasFullJoin(j.SecondTableReference)
        : t is JoinTableReference o && (HasFullJoin(o.FirstTableReference) || HasFullJoin(o.SecondTableReference));

    /// <summary>SQL Server's catalog views, as far as the parts read them, over MariaDB's own.</summary>
    static string Catalog(string name) => name switch
    {
        "information_schema.columns" => "SELECT * FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND COLUMN_NAME <> '" + Ord + "'",
        "information_schema.tables" => "SELECT TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, CASE TABLE_TYPE WHEN 'VIEW' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE()",
        "information_schema.views" => "SELECT * FROM information_schema.VIEWS WHERE TABLE_SCHEMA = DATABASE()",
        "information_schema.view_table_usage" => "SELECT TABLE_SCHEMA AS VIEW_CATALOG, TABLE_SCHEMA AS VIEW_SCHEMA, TABLE_NAME AS VIEW_NAME FROM information_schema.VIEWS WHERE TABLE_SCHEMA = DATABASE()",
        "sys.databases" => "SELECT SCHEMA_NAME AS name FROM information_schema.SCHEMATA WHERE SCHEMA_NAME NOT IN ('mysql','information_schema','performance_schema','sys','" + Session.MetaDb + "')",
        _ => null
    };

    /// <summary>A table/view name: a database part is kept, the schema part (dbo) dropped.</summary>
    void Name(SchemaObjectName n)
    {
        // With the schema dropped, tables of one name in two schemas of a database map to the same
        // MariaDB table.
        if (n.DatabaseIdentifier != null) W(Q(n.DatabaseIdentifier.Value) + ".");
        W(Q(n.BaseIdentifier.Value));
    }

    void MultiPart(IList<Identifier> ids)
    {
        // [db.]dbo.table.column: the schema part has no counterpart in MariaDB.
        var parts = ids.Select(i => i.Value).ToList();
        if (parts.Count >= 3) parts.RemoveAt(parts.Count - 3);
        W(string.Join(".", parts.Select(Q)));
    }

    // ---- expressions ----
    void Expr(TSqlFragment e)
    {
        switch (e)
        {
            case ColumnReferenceExpression c:
                if (c.ColumnType == ColumnType.Wildcard) { if (c.MultiPartIdentifier != null) { MultiPart(c.MultiPartIdentifier.Identifiers); W("."); } W("*"); }
                else if (c.ColumnType == ColumnType.Regular) MultiPart(c.MultiPartIdentifier.Identifiers);
                else throw No(c);
                break;
            case StringLiteral s: W(Lit(s.Value)); break;
            case IntegerLiteral or NumericLiteral or RealLiteral or MoneyLiteral: W(((Literal)e).Value); break;
            case NullLiteral: W("NULL"); break;
            case DefaultLiteral: W("DEFAULT"); break;
            case BinaryLiteral b: W(b.Value.Length > 2 ? "X'" + b.Value[2..] + "'" : "''"); break;
            case VariableReference v: W(v.Name); break;
            case GlobalVariableExpression g:
                // @@TRANCOUNT is always 0, even inside a transaction. LAST_INSERT_ID() gives the
                // first id of a multi-row insert, where @@IDENTITY gives the last. ROW_COUNT()
                // gives -1 after a SELECT, where @@ROWCOUNT gives the rows selected.
                W(g.Name.ToUpperInvariant() switch
                {
                    "@@TRANCOUNT" => "0",
                    "@@IDENTITY" => "LAST_INSERT_ID()",
                    "@@ROWCOUNT" => "ROW_COUNT()",
                    "@@SPID" => "CONNECTION_ID()",
                    "@@VERSION" => Lit(Program.VersionText),
                    "@@SERVERNAME" => Lit(Environment.MachineName),
                    _ => throw No(g)
                });
                break;
            case ParenthesisExpression p: W("("); Expr(p.Expression); W(")"); break;
            case UnaryExpression u:
                W(u.UnaryExpressionType switch { UnaryExpressionType.Negative => "-", UnaryExpressionType.Positive => "+", _ => "~" });
                Expr(u.Expression); break;
            // Only a + chain with a string literal or one of the listed string calls becomes
            // CONCAT. Two character columns or variables joined by + stay + and MariaDB adds them
            // as numbers, where SQL Server concatenates them.
            case BinaryExpression b when b.BinaryExpressionType == BinaryExpressionType.Add && IsText(b):
                W("CONCAT("); List(Terms(b).ToList(), Expr); W(")"); break;
            case BinaryExpression b:
                Expr(b.FirstExpression);
                W(b.BinaryExpressionType switch
                {
                    BinaryExpressionType.Add => " + ", BinaryExpressionType.Subtract => " - ", BinaryExpressionType.Multiply => " * ",
                    BinaryExpressionType.Divide => " / ", BinaryExpressionType.Modulo => " % ", BinaryExpressionType.BitwiseAnd => " & ",
                    BinaryExpressionType.BitwiseOr => " | ", _ => " ^ "
                });
                Expr(b.SecondExpression); break;
            case FunctionCall f: Function(f); break;
            case LeftFunctionCall l: W("LEFT("); List(l.Parameters, Expr); W(")"); break;
            case RightFunctionCall r: W("RIGHT("); List(r.Parameters, Expr); W(")"); break;
            case CastCall c: Cast(c.Parameter, c.DataType); break;
            case ConvertCall c:
                if (c.Style != null) throw No(c);
                Cast(c.Parameter, c.DataType); break;
            case CoalesceExpression c: W("COALESCE("); List(c.Expressions, Expr); W(")"); break;
            case NullIfExpression n: W("NULLIF("); Expr(n.FirstExpression); W(", "); Expr(n.SecondExpression); W(")"); break;
            case IIfCall i: W("IF("); Expr(i.Predicate); W(", "); Expr(i.ThenExpression); W(", "); Expr(i.ElseExpression); W(")"); break;
            case SearchedCaseExpression c:
                W("CASE");
                foreach (var w in c.WhenClauses) { W(" WHEN "); Expr(w.WhenExpression); W(" THEN "); Expr(w.ThenExpression); }
                if (c.ElseExpression != null) { W(" ELSE "); Expr(c.ElseExpression); }
                W(" END"); break;
            case SimpleCaseExpression c:
                W("CASE "); Expr(c.InputExpression);
                foreach (var w in c.WhenClauses) { W(" WHEN "); Expr(w.WhenExpression); W(" THEN "); Expr(w.ThenExpression); }
                if (c.ElseExpression != null) { W(" ELSE "); Expr(c.ElseExpression); }
                W(" END"); break;
            case ScalarSubquery q: W("("); Query(q.QueryExpression, false); W(")"); break;
            case ParameterlessCall p when p.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp: W("NOW(3)"); break;

            case BooleanBinaryExpression b:
                Expr(b.FirstExpression); W(b.BinaryExpressionType == BooleanBinaryExpressionType.And ? " AND " : " OR "); Expr(b.SecondExpression); break;
            case BooleanNotExpression n: W("NOT "); Expr(n.Expression); break;
            case BooleanParenthesisExpression p: W("("); Expr(p.Expression); W(")"); break;
            case BooleanComparisonExpression c:
                Expr(c.FirstExpression);
                W(c.ComparisonType switch
                {
                    BooleanComparisonType.Equals => " = ", BooleanComparisonType.GreaterThan => " > ", BooleanComparisonType.LessThan => " < ",
                    BooleanComparisonType.GreaterThanOrEqualTo or BooleanComparisonType.NotLessThan => " >= ",
                    BooleanComparisonType.LessThanOrEqualTo or BooleanComparisonType.NotGreaterThan => " <= ",
                    BooleanComparisonType.NotEqualToBrackets or BooleanComparisonType.NotEqualToExclamation => " <> ",
                    _ => throw No(c)
                });
                Expr(c.SecondExpression); break;
            case BooleanIsNullExpression n: Expr(n.Expression); W(n.IsNot ? " IS NOT NULL" : " IS NULL"); break;
            case InPredicate i:
                Expr(i.Expression); W(i.NotDefined ? " NOT IN (" : " IN (");
                if (i.Subquery != null) Query(i.Subquery.QueryExpression, false); else List(i.Values, Expr);
                W(")"); break;
            case LikePredicate l:
                // The pattern passes through unchanged. MariaDB has no [ ] character sets, so
                // [a-c] matches only that literal text, and by default it treats backslash as an
                // escape, which T-SQL does not.
                Expr(l.FirstExpression); W(l.NotDefined ? " NOT LIKE " : " LIKE "); Expr(l.SecondExpression);
                if (l.EscapeExpression != null) { W(" ESCAPE "); Expr(l.EscapeExpression); }
                break;
            case BooleanTernaryExpression t:
                Expr(t.FirstExpression); W(t.TernaryExpressionType == BooleanTernaryExpressionType.Between ? " BETWEEN " : " NOT BETWEEN ");
                Expr(t.SecondExpression); W(" AND "); Expr(t.ThirdExpression); break;
            case ExistsPredicate x: W("EXISTS ("); Query(x.Subquery.QueryExpression, false); W(")"); break;
            default: throw No(e);
        }
    }

    static IEnumerable<ScalarExpression> Terms(ScalarExpression e) =>
        e is BinaryExpression b && b.BinaryExpressionType == BinaryExpressionType.Add ? Terms(b.FirstExpression).Concat(Terms(b.SecondExpression)) : new[] { e };

    /// <summary>A chain of + that holds a string literal or string function is concatenation in T-SQL.</summary>
    static bool IsText(ScalarExpression e) => Terms(e).Any(t =>
        t is StringLiteral || t is LeftFunctionCall || t is RightFunctionCall ||
        (t is ParenthesisExpression p && IsText(p.Expression)) ||
        (t is CastCall c && IsCharType(c.DataType)) || (t is ConvertCall v && IsCharType(v.DataType)) ||
        (t is FunctionCall f && f.FunctionName.Value.ToUpperInvariant() is "LTRIM" or "RTRIM" or "UPPER" or "LOWER" or "SUBSTRING" or "REPLACE"));

    static bool IsCharType(DataTypeReference d) => d is SqlDataTypeReference s && s.SqlDataTypeOption is SqlDataTypeOption.Char
        or SqlDataTypeOption.NChar or SqlDataTypeOption.VarChar or SqlDataTypeOption.NVarChar;

    void Cast(ScalarExpression e, DataTypeReference t)
    {
        // The value is compared with 0 as a number, so a string such as 'true' converts to 0 and
        // the result is 0, where SQL Server turns 'TRUE' into 1.
        if (t is SqlDataTypeReference { SqlDataTypeOption: SqlDataTypeOption.Bit }) { W("(("); Expr(e); W(") <> 0)"); return; }
        W("CAST("); Expr(e); W(" AS " + DataType(t, true) + ")");
    }

    void Function(FunctionCall f)
    {
        // Window functions (an OVER clause) and calls on a target raise error 50000 here.
        if (f.CallTarget != null || f.OverClause != null) throw No(f);
        string name = f.FunctionName.Value.ToUpperInvariant();
        var p = f.Parameters;
        string Part(int i) => p[i] is ColumnReferenceExpression c ? c.MultiPartIdentifier.Identifiers[^1].Value.ToUpperInvariant() : throw No(p[i]);
        string Unit(string u) => u switch
        {
            "YEAR" or "YY" or "YYYY" => "YEAR", "QUARTER" or "QQ" or "Q" => "QUARTER", "MONTH" or "MM" or "M" => "MONTH",
            "DAY" or "DD" or "D" or "DAYOFYEAR" or "DY" or "Y" => "DAY", "WEEK" or "WK" or "WW" => "WEEK", "HOUR" or "HH" => "HOUR",
            "MINUTE" or "MI" or "N" => "MINUTE", "SECOND" or "SS" or "S" => "SECOND", "MILLISECOND" or "MS" => "MICROSECOND",
            _ => throw new TdsException(155, $"'{u}' is not a recognized datepart option.")
        };
        switch (name)
        {
            case "GETDATE": case "CURRENT_TIMESTAMP": W("NOW(3)"); return;
            case "ISNULL": name = "IFNULL"; break;
            case "LEN": W("CHAR_LENGTH(TRIM(TRAILING ' ' FROM "); Expr(p[0]); W("))"); return;
            case "CHARINDEX": name = "LOCATE"; break;
            case "NEWID": name = "UUID"; break;
            case "DATEADD":
                {
                    string u = Unit(Part(0));
                    W("TIMESTAMPADD(" + u + ", "); if (u == "MICROSECOND") W("1000 * "); Expr(p[1]); W(", "); Expr(p[2]); W(")"); return;
                }
            case "DATEDIFF":
                {
                    // SQL Server counts unit boundaries crossed: compare at the unit's truncation.
                    string u = Unit(Part(0));
                    if (u == "DAY") { W("DATEDIFF(DATE("); Expr(p[2]); W("), DATE("); Expr(p[1]); W("))"); return; }
                    // Units other than day go to TIMESTAMPDIFF, which counts whole units elapsed
                    // rather than boundaries crossed. From 23:59 to 00:01 the next day,
                    // DATEDIFF(hour, ...) is 1 in SQL Server and 0 here.
                    W("TIMESTAMPDIFF(" + u + ", "); Expr(p[1]); W(", "); Expr(p[2]); W(")"); return;
                }
            case "DATEPART":
                {
                    string u = Part(0);
                    // DAYOFWEEK numbers Sunday as 1 whatever SET DATEFIRST says, which matches SQL
                    // Server only under its default DATEFIRST 7.
                    if (u is "WEEKDAY" or "DW") { W("DAYOFWEEK("); Expr(p[1]); W(")"); return; }
                    if (u is "DAYOFYEAR" or "DY" or "Y") { W("DAYOFYEAR("); Expr(p[1]); W(")"); return; }
                    W("EXTRACT(" + Unit(u) + " FROM "); Expr(p[1]); W(")"); return;
                }
        }
        W(name + "(");
        if (f.UniqueRowFilter == UniqueRowFilter.Distinct) W("DISTINCT ");
        List(p, Expr);
        W(")");
    }

    void List<T>(IList<T> items, Action<T> each)
    {
        for (int i = 0; i < items.Count; i++) { if (i > 0) W(", "); each(items[i]); }
    }
}
