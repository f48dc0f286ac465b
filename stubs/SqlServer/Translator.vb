' Stand-in for Microsoft SQL Server: rewrites one T-SQL statement (parsed by ScriptDom) into SQLite
' statements, resolving names against the stand-in's catalog and working out the T-SQL type of
' every expression, so that +, comparisons, dates, collation and result types behave as in T-SQL.
Imports Microsoft.SqlServer.TransactSql.ScriptDom

''' <summary>A translated scalar expression: SQLite text, T-SQL type, and the value of a literal.</summary>
Public Class Ex
    Public Sql As String
    Public Type As SqlType
    Public Literal As Object

    Public Sub New(sql As String, type As SqlType, Optional literal As Object = Nothing)
        Me.Sql = sql
        Me.Type = type
        Me.Literal = literal
    End Sub
End Class

Public Class SourceColumn
    Public Name As String
    Public SqlName As String
    Public Type As SqlType
End Class

''' <summary>A table, view, CTE or derived table in a FROM clause.</summary>
Public Class Source
    Public ExposedName As String
    Public TableName As String
    Public BaseName As String
    Public SqlAlias As String
    Public Columns As New List(Of SourceColumn)
    Public IsBaseTable As Boolean

    Public Function Matches(qualifier As String) As Boolean
        Return String.Equals(ExposedName, qualifier, StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(TableName, qualifier, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function Find(name As String) As SourceColumn
        For Each c In Columns
            If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
        Next
        Return Nothing
    End Function
End Class

Public Class Scope
    Public Parent As Scope
    Public Sources As New List(Of Source)

    Public Sub New(parent As Scope)
        Me.Parent = parent
    End Sub
End Class

''' <summary>An output column of a query: T-SQL name, SQLite alias, type.</summary>
Public Class OutCol
    Public Name As String
    Public SqlName As String
    Public Type As SqlType
End Class

Public Class Translator
    Private ReadOnly db As Database
    Private ReadOnly params As Dictionary(Of String, RpcParam)
    Private ReadOnly used As New Dictionary(Of String, Object)
    Private ReadOnly cteCols As New Dictionary(Of String, List(Of OutCol))(StringComparer.OrdinalIgnoreCase)
    Private aliasCount As Integer

    Public Sub New(db As Database, params As Dictionary(Of String, RpcParam))
        Me.db = db
        Me.params = params
    End Sub

    Private Shared Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Shared Function Fail(number As Integer, message As String, Optional severity As Byte = 16) As TsqlException
        Return New TsqlException(number, severity, message)
    End Function

    Private Function NewAlias() As String
        aliasCount += 1
        Return "s" & aliasCount
    End Function

    Private Function [Step](sql As String) As PlanStep
        Dim s As New PlanStep() With {.Sql = sql}
        For Each kv In used
            s.Params(kv.Key) = kv.Value
        Next
        Return s
    End Function

    ' ---------------------------------------------------------------- statements

    Public Function Translate(stmt As TSqlStatement) As Plan
        Dim plan As New Plan()
        Select Case True
            Case TypeOf stmt Is SelectStatement
                Dim s = DirectCast(stmt, SelectStatement)
                If s.Into IsNot Nothing Then Throw Fail(156, "SELECT … INTO is not supported by the stand-in.")
                Dim prefix = Ctes(s.WithCtesAndXmlNamespaces)
                Dim cols As List(Of OutCol) = Nothing
                Dim sql = Query(s.QueryExpression, Nothing, cols)
                plan.Kind = PlanKind.Query
                plan.Columns = cols.Select(Function(c) New ResultColumn(c.Name, c.Type)).ToList()
                plan.Steps.Add([Step](prefix & sql))
            Case TypeOf stmt Is InsertStatement
                Dim s = DirectCast(stmt, InsertStatement)
                plan.Kind = PlanKind.Dml
                plan.Cmd = TokenWriter.CmdInsert
                plan.Steps.Add([Step](Ctes(s.WithCtesAndXmlNamespaces) & Insert(s.InsertSpecification)))
            Case TypeOf stmt Is UpdateStatement
                Dim s = DirectCast(stmt, UpdateStatement)
                plan.Kind = PlanKind.Dml
                plan.Cmd = TokenWriter.CmdUpdate
                plan.Steps.Add([Step](Ctes(s.WithCtesAndXmlNamespaces) & Update(s.UpdateSpecification)))
            Case TypeOf stmt Is DeleteStatement
                Dim s = DirectCast(stmt, DeleteStatement)
                plan.Kind = PlanKind.Dml
                plan.Cmd = TokenWriter.CmdDelete
                plan.Steps.Add([Step](Ctes(s.WithCtesAndXmlNamespaces) & Delete(s.DeleteSpecification)))
            Case TypeOf stmt Is CreateTableStatement
                plan.Kind = PlanKind.Ddl
                CreateTable(DirectCast(stmt, CreateTableStatement), plan)
            Case TypeOf stmt Is AlterTableAddTableElementStatement
                plan.Kind = PlanKind.Ddl
                AlterTableAdd(DirectCast(stmt, AlterTableAddTableElementStatement), plan)
            Case TypeOf stmt Is AlterTableDropTableElementStatement
                plan.Kind = PlanKind.Ddl
                AlterTableDrop(DirectCast(stmt, AlterTableDropTableElementStatement), plan)
            Case TypeOf stmt Is DropTableStatement
                plan.Kind = PlanKind.Ddl
                DropTable(DirectCast(stmt, DropTableStatement), plan)
            Case TypeOf stmt Is CreateIndexStatement
                plan.Kind = PlanKind.Ddl
                CreateIndex(DirectCast(stmt, CreateIndexStatement), plan)
            Case TypeOf stmt Is PredicateSetStatement
                Dim s = DirectCast(stmt, PredicateSetStatement)
                If (s.Options And SetOptions.NoCount) = SetOptions.NoCount Then
                    plan.Kind = PlanKind.NoCount
                    plan.Flag = s.IsOn
                Else
                    ' ANSI_NULLS, QUOTED_IDENTIFIER and the like: the stand-in always behaves as with SQL Server's defaults
                    plan.Kind = PlanKind.Other
                End If
            Case TypeOf stmt Is SetTransactionIsolationLevelStatement
                ' SET TRANSACTION ISOLATION LEVEL changes nothing in this stub, unlike SQL Server,
                ' where it sets how later reads in the session lock or see row versions.
                plan.Kind = PlanKind.Other
            Case TypeOf stmt Is BeginTransactionStatement
                plan.Kind = PlanKind.BeginTran
            Case TypeOf stmt Is CommitTransactionStatement
                plan.Kind = PlanKind.CommitTran
            Case TypeOf stmt Is RollbackTransactionStatement
                plan.Kind = PlanKind.RollbackTran
            Case Else
                ' DECLARE, IF, EXEC, MERGE and every other statement kind not matched above fail
                ' here, although SQL Server runs them.
                Throw Fail(40000, "The statement " & stmt.GetType().Name.Replace("Statement", "") & " is not supported by the SQL Server stand-in.")
        End Select
        Return plan
    End Function

    Private Function Ctes(w As WithCtesAndXmlNamespaces) As String
        If w Is Nothing OrElse w.CommonTableExpressions.Count = 0 Then Return ""
        Dim parts As New List(Of String)
        For Each c In w.CommonTableExpressions
            Dim cols As List(Of OutCol) = Nothing
            Dim sql = Query(c.QueryExpression, Nothing, cols)
            If c.Columns IsNot Nothing AndAlso c.Columns.Count > 0 Then
                If c.Columns.Count <> cols.Count Then Throw Fail(8158, "'" & c.ExpressionName.Value & "' has more columns than were specified in the column list.")
                For i = 0 To cols.Count - 1
                    cols(i).Name = c.Columns(i).Value
                Next
            End If
            cteCols(c.ExpressionName.Value) = cols
            parts.Add(Q("cte_" & c.ExpressionName.Value) & " AS (" & sql & ")")
        Next
        Return "WITH " & String.Join(", ", parts) & " "
    End Function

    ' ---------------------------------------------------------------- queries

    Private Function Query(qe As QueryExpression, parent As Scope, ByRef cols As List(Of OutCol)) As String
        Select Case True
            Case TypeOf qe Is QuerySpecification
                Return Spec(DirectCast(qe, QuerySpecification), parent, cols)
            Case TypeOf qe Is QueryParenthesisExpression
                Dim inner = Query(DirectCast(qe, QueryParenthesisExpression).QueryExpression, parent, cols)
                Return "SELECT * FROM (" & inner & ")" & OrderByOutput(qe.OrderByClause, cols)
            Case TypeOf qe Is BinaryQueryExpression
                Dim b = DirectCast(qe, BinaryQueryExpression)
                Dim lc As List(Of OutCol) = Nothing, rc As List(Of OutCol) = Nothing
                Dim l = Member(b.FirstQueryExpression, parent, lc)
                Dim r = Member(b.SecondQueryExpression, parent, rc)
                If lc.Count <> rc.Count Then Throw Fail(205, "All queries combined using a UNION, INTERSECT or EXCEPT operator must have an equal number of expressions in their target lists.")
                For i = 0 To lc.Count - 1
                    lc(i).Type = SqlType.Higher(lc(i).Type, rc(i).Type)
                Next
                Dim op = If(b.BinaryQueryExpressionType = BinaryQueryExpressionType.Union, "UNION", If(b.BinaryQueryExpressionType = BinaryQueryExpressionType.Except, "EXCEPT", "INTERSECT"))
                If b.All Then op &= " ALL"
                cols = lc
                Return l & " " & op & " " & r & OrderByOutput(qe.OrderByClause, cols)
        End Select
        Throw Fail(40000, "This query form is not supported by the SQL Server stand-in.")
    End Function

    ''' <summary>A member of UNION: SQLite wants it bare, so one with ORDER BY or LIMIT is wrapped.</summary>
    Private Function Member(qe As QueryExpression, parent As Scope, ByRef cols As List(Of OutCol)) As String
        Dim sql = Query(qe, parent, cols)
        If TypeOf qe Is QuerySpecification AndAlso qe.OrderByClause Is Nothing AndAlso DirectCast(qe, QuerySpecification).TopRowFilter Is Nothing Then Return sql
        If TypeOf qe Is BinaryQueryExpression AndAlso qe.OrderByClause Is Nothing Then Return sql
        Return "SELECT * FROM (" & sql & ")"
    End Function

    ''' <summary>ORDER BY over the output columns of a UNION or parenthesised query.</summary>
    Private Function OrderByOutput(ob As OrderByClause, cols As List(Of OutCol)) As String
        If ob Is Nothing Then Return ""
        Dim items As New List(Of String)
        For Each e In ob.OrderByElements
            Dim col As OutCol = Nothing
            If TypeOf e.Expression Is ColumnReferenceExpression Then
                Dim name = DirectCast(e.Expression, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value
                col = cols.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            ElseIf TypeOf e.Expression Is IntegerLiteral Then
                Dim n = CInt(DirectCast(e.Expression, IntegerLiteral).Value)
                If n >= 1 AndAlso n <= cols.Count Then col = cols(n - 1)
            End If
            If col Is Nothing Then Throw Fail(104, "ORDER BY items must appear in the select list if the statement contains a UNION, INTERSECT or EXCEPT operator.")
            items.Add(col.SqlName & If(col.Type.IsString(), " COLLATE TSQL", "") & If(e.SortOrder = SortOrder.Descending, " DESC", ""))
        Next
        Return " ORDER BY " & String.Join(", ", items)
    End Function

    Private Function Spec(qs As QuerySpecification, parent As Scope, ByRef cols As List(Of OutCol)) As String
        Dim sc As New Scope(parent)
        Dim fromSql = ""
        If qs.FromClause IsNot Nothing Then fromSql = " FROM " & From(qs.FromClause, sc)
        cols = New List(Of OutCol)
        Dim items As New List(Of String)
        For Each el In qs.SelectElements
            If TypeOf el Is SelectStarExpression Then
                Dim star = DirectCast(el, SelectStarExpression)
                Dim srcs As IEnumerable(Of Source) = sc.Sources
                If star.Qualifier IsNot Nothing Then
                    Dim qn = star.Qualifier.Identifiers.Last().Value
                    srcs = sc.Sources.Where(Function(s) s.Matches(qn)).Take(1).ToList()
                    If Not srcs.Any() Then Throw Fail(4104, "The multi-part identifier """ & qn & """ could not be bound.")
                ElseIf sc.Sources.Count = 0 Then
                    Throw Fail(263, "Must specify table to select from.")
                End If
                For Each s In srcs
                    For Each c In s.Columns
                        AddOut(cols, items, c.Name, s.SqlAlias & "." & c.SqlName, c.Type)
                    Next
                Next
            ElseIf TypeOf el Is SelectScalarExpression Then
                Dim ss = DirectCast(el, SelectScalarExpression)
                Dim e = Expr(ss.Expression, sc)
                Dim name = ""
                If ss.ColumnName IsNot Nothing Then
                    name = If(ss.ColumnName.Identifier IsNot Nothing, ss.ColumnName.Identifier.Value, ss.ColumnName.Value)
                ElseIf TypeOf ss.Expression Is ColumnReferenceExpression Then
                    name = DirectCast(ss.Expression, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value
                End If
                AddOut(cols, items, name, If(e.Type.IsString(), "(" & e.Sql & ") COLLATE TSQL", e.Sql), e.Type)
            Else
                Throw Fail(40000, "Assigning variables in SELECT is not supported by the SQL Server stand-in.")
            End If
        Next
        Dim sb As New StringBuilder("SELECT ")
        If qs.UniqueRowFilter = UniqueRowFilter.Distinct Then sb.Append("DISTINCT ")
        sb.Append(String.Join(", ", items))
        sb.Append(fromSql)
        If qs.WhereClause IsNot Nothing Then sb.Append(" WHERE ").Append(Cond(qs.WhereClause.SearchCondition, sc))
        If qs.GroupByClause IsNot Nothing Then
            Dim g As New List(Of String)
            For Each gs In qs.GroupByClause.GroupingSpecifications
                ' ROLLUP, CUBE and GROUPING SETS are refused here, although SQL Server supports
                ' them.
                If Not TypeOf gs Is ExpressionGroupingSpecification Then Throw Fail(40000, "This GROUP BY form is not supported by the SQL Server stand-in.")
                Dim e = Expr(DirectCast(gs, ExpressionGroupingSpecification).Expression, sc)
                g.Add(If(e.Type.IsString(), "(" & e.Sql & ") COLLATE TSQL", e.Sql))
            Next
            sb.Append(" GROUP BY ").Append(String.Join(", ", g))
        End If
        If qs.HavingClause IsNot Nothing Then sb.Append(" HAVING ").Append(Cond(qs.HavingClause.SearchCondition, sc))
        If qs.OrderByClause IsNot Nothing Then
            Dim o As New List(Of String)
            For Each e In qs.OrderByClause.OrderByElements
                o.Add(OrderItem(e, sc, cols))
            Next
            sb.Append(" ORDER BY ").Append(String.Join(", ", o))
        End If
        If qs.TopRowFilter IsNot Nothing Then
            If qs.TopRowFilter.Percent OrElse qs.TopRowFilter.WithTies Then Throw Fail(40000, "TOP … PERCENT / WITH TIES is not supported by the SQL Server stand-in.")
            sb.Append(" LIMIT ").Append(Expr(qs.TopRowFilter.Expression, sc).Sql)
        End If
        If qs.OffsetClause IsNot Nothing Then Throw Fail(40000, "OFFSET … FETCH is not supported by the SQL Server stand-in.")
        Return sb.ToString()
    End Function

    Private Sub AddOut(cols As List(Of OutCol), items As List(Of String), name As String, sql As String, type As SqlType)
        Dim c As New OutCol() With {.Name = name, .SqlName = "c" & (cols.Count + 1), .Type = type}
        cols.Add(c)
        items.Add(sql & " AS " & c.SqlName)
    End Sub

    ''' <summary>ORDER BY item: a select-list name or position first, else an expression over FROM.</summary>
    Private Function OrderItem(e As ExpressionWithSortOrder, sc As Scope, cols As List(Of OutCol)) As String
        Dim dir = If(e.SortOrder = SortOrder.Descending, " DESC", "")
        If TypeOf e.Expression Is ColumnReferenceExpression Then
            Dim ids = DirectCast(e.Expression, ColumnReferenceExpression).MultiPartIdentifier.Identifiers
            If ids.Count = 1 Then
                Dim col = cols.FirstOrDefault(Function(c) String.Equals(c.Name, ids(0).Value, StringComparison.OrdinalIgnoreCase))
                If col IsNot Nothing Then Return col.SqlName & If(col.Type.IsString(), " COLLATE TSQL", "") & dir
            End If
        ElseIf TypeOf e.Expression Is IntegerLiteral Then
            Dim n = CInt(DirectCast(e.Expression, IntegerLiteral).Value)
            If n < 1 OrElse n > cols.Count Then Throw Fail(108, "The ORDER BY position number " & n & " is out of range of the number of items in the select list.")
            Return cols(n - 1).SqlName & If(cols(n - 1).Type.IsString(), " COLLATE TSQL", "") & dir
        End If
        Dim x = Expr(e.Expression, sc)
        Return If(x.Type.IsString(), "(" & x.Sql & ") COLLATE TSQL", x.Sql) & dir
    End Function

    Private Function From(fc As FromClause, sc As Scope) As String
        Return String.Join(", ", fc.TableReferences.Select(Function(t) TableRef(t, sc)))
    End Function

    Private Function TableRef(tr As TableReference, sc As Scope) As String
        Select Case True
            Case TypeOf tr Is NamedTableReference
                Dim n = DirectCast(tr, NamedTableReference)
                Dim s = NamedSource(n.SchemaObject, If(n.Alias IsNot Nothing, n.Alias.Value, Nothing))
                sc.Sources.Add(s)
                Return s.TableName & " AS " & s.SqlAlias
            Case TypeOf tr Is QualifiedJoin
                Dim j = DirectCast(tr, QualifiedJoin)
                Dim l = TableRef(j.FirstTableReference, sc)
                Dim r = TableRef(j.SecondTableReference, sc)
                Dim kind = "JOIN"
                Select Case j.QualifiedJoinType
                    Case QualifiedJoinType.LeftOuter : kind = "LEFT JOIN"
                    Case QualifiedJoinType.RightOuter : kind = "RIGHT JOIN"
                    Case QualifiedJoinType.FullOuter : kind = "FULL JOIN"
                End Select
                Return l & " " & kind & " " & r & " ON " & Cond(j.SearchCondition, sc)
            Case TypeOf tr Is UnqualifiedJoin
                Dim j = DirectCast(tr, UnqualifiedJoin)
                If j.UnqualifiedJoinType <> UnqualifiedJoinType.CrossJoin Then Throw Fail(40000, "APPLY is not supported by the SQL Server stand-in.")
                Return TableRef(j.FirstTableReference, sc) & " CROSS JOIN " & TableRef(j.SecondTableReference, sc)
            Case TypeOf tr Is JoinParenthesisTableReference
                Return "(" & TableRef(DirectCast(tr, JoinParenthesisTableReference).Join, sc) & ")"
            Case TypeOf tr Is QueryDerivedTable
                Dim d = DirectCast(tr, QueryDerivedTable)
                Dim cols As List(Of OutCol) = Nothing
                Dim sql = Query(d.QueryExpression, sc.Parent, cols)
                Dim s As New Source() With {.ExposedName = d.Alias.Value, .SqlAlias = NewAlias()}
                For i = 0 To cols.Count - 1
                    Dim name = If(d.Columns IsNot Nothing AndAlso i < d.Columns.Count, d.Columns(i).Value, cols(i).Name)
                    s.Columns.Add(New SourceColumn() With {.Name = name, .SqlName = cols(i).SqlName, .Type = cols(i).Type})
                Next
                sc.Sources.Add(s)
                Return "(" & sql & ") AS " & s.SqlAlias
        End Select
        Throw Fail(40000, "This FROM item is not supported by the SQL Server stand-in.")
    End Function

    ''' <summary>A named table: system view, CTE or a table of the catalog.</summary>
    Private Function NamedSource(so As SchemaObjectName, aliasName As String) As Source
        Dim name = so.BaseIdentifier.Value
        Dim schema = If(so.SchemaIdentifier IsNot Nothing, so.SchemaIdentifier.Value, "")
        Dim s As New Source() With {.ExposedName = If(aliasName, name), .SqlAlias = NewAlias()}
        Dim sys = SystemView(schema, name)
        If sys IsNot Nothing Then
            s.TableName = sys.Item1
            For Each c In sys.Item2
                s.Columns.Add(New SourceColumn() With {.Name = c.Item1, .SqlName = Q(c.Item1), .Type = c.Item2})
            Next
            Return s
        End If
        Dim cte As List(Of OutCol) = Nothing
        If schema = "" AndAlso cteCols.TryGetValue(name, cte) Then
            s.TableName = Q("cte_" & name)
            For Each c In cte
                s.Columns.Add(New SourceColumn() With {.Name = c.Name, .SqlName = c.SqlName, .Type = c.Type})
            Next
            Return s
        End If
        ' The schema part of the name is not used for catalog tables, so dbo.T and x.T both
        ' resolve to table T, unlike SQL Server, which keeps tables of different schemas apart.
        Dim t = db.GetTable(name)
        If t Is Nothing Then Throw Fail(208, "Invalid object name '" & If(schema <> "", schema & ".", "") & name & "'.")
        s.TableName = Q(t.Name)
        s.BaseName = t.Name
        s.IsBaseTable = True
        For Each c In t.Columns
            s.Columns.Add(New SourceColumn() With {.Name = c.Name, .SqlName = Q(c.Name), .Type = c.Type})
        Next
        Return s
    End Function

    Private Shared Function cols(ParamArray defs As Object()) As List(Of Tuple(Of String, SqlType))
        Dim l As New List(Of Tuple(Of String, SqlType))
        For i = 0 To defs.Length - 1 Step 2
            l.Add(Tuple.Create(CStr(defs(i)), CType(defs(i + 1), SqlType)))
        Next
        Return l
    End Function

    Private Shared Function SystemView(schema As String, name As String) As Tuple(Of String, List(Of Tuple(Of String, SqlType)))
        Dim sysname = SqlType.NVarChar(128)
        Dim key = schema.ToLowerInvariant() & "." & name.ToLowerInvariant()
        ' Each system view here carries only the columns listed below, while the SQL Server views
        ' have many more, so a query naming any other column of them fails with error 207 in this
        ' stub.
        Select Case key
            Case "information_schema.columns"
                Return Tuple.Create("__is_columns", cols("TABLE_CATALOG", sysname, "TABLE_SCHEMA", sysname, "TABLE_NAME", sysname, "COLUMN_NAME", sysname, "ORDINAL_POSITION", SqlType.Int, "COLUMN_DEFAULT", SqlType.NVarChar(4000), "IS_NULLABLE", SqlType.VarChar(3), "DATA_TYPE", sysname, "CHARACTER_MAXIMUM_LENGTH", SqlType.Int))
            Case "information_schema.tables"
                Return Tuple.Create("__is_tables", cols("TABLE_CATALOG", sysname, "TABLE_SCHEMA", sysname, "TABLE_NAME", sysname, "TABLE_TYPE", SqlType.VarChar(10)))
            Case "sys.objects", "sys.tables"
                ' sys.tables is served as a filter over the same four sys.objects columns, while
                ' the SQL Server view has its own, larger column set.
                Return Tuple.Create(If(key = "sys.tables", "(SELECT * FROM __sys_objects WHERE type = 'U')", "__sys_objects"), cols("name", sysname, "object_id", SqlType.Int, "type", SqlType.VarChar(2), "parent_object_id", SqlType.Int))
            Case "sys.indexes"
                Return Tuple.Create("__sys_indexes", cols("object_id", SqlType.Int, "name", sysname, "index_id", SqlType.Int, "is_primary_key", SqlType.Bit))
        End Select
        Return Nothing
    End Function

    ' ---------------------------------------------------------------- column names

    Private Function Column(ids As IList(Of Identifier), sc As Scope) As Ex
        Dim colName = ids.Last().Value
        Dim qualifier = If(ids.Count >= 2, ids(ids.Count - 2).Value, Nothing)
        Dim s = sc
        Dim qualifierSeen = False
        While s IsNot Nothing
            Dim found As Source = Nothing, col As SourceColumn = Nothing
            For Each src In s.Sources
                If qualifier IsNot Nothing AndAlso Not src.Matches(qualifier) Then Continue For
                If qualifier IsNot Nothing Then qualifierSeen = True
                Dim c = src.Find(colName)
                If c IsNot Nothing Then
                    If found IsNot Nothing Then Throw Fail(209, "Ambiguous column name '" & colName & "'.")
                    found = src
                    col = c
                End If
            Next
            If found IsNot Nothing Then Return New Ex(found.SqlAlias & "." & col.SqlName, col.Type)
            If qualifierSeen Then Exit While
            s = s.Parent
        End While
        If qualifier IsNot Nothing AndAlso Not qualifierSeen Then
            Throw Fail(4104, "The multi-part identifier """ & String.Join(".", ids.Select(Function(i) i.Value)) & """ could not be bound.")
        End If
        Throw Fail(207, "Invalid column name '" & colName & "'.")
    End Function

    ' ---------------------------------------------------------------- expressions

    Private Function Expr(e As ScalarExpression, sc As Scope) As Ex
        Select Case True
            Case TypeOf e Is ColumnReferenceExpression
                Dim c = DirectCast(e, ColumnReferenceExpression)
                If c.MultiPartIdentifier Is Nothing Then Throw Fail(40000, "This column form is not supported by the SQL Server stand-in.")
                Return Column(c.MultiPartIdentifier.Identifiers, sc)
            Case TypeOf e Is IntegerLiteral
                Dim v = DirectCast(e, IntegerLiteral).Value
                Dim l As Long
                If Long.TryParse(v, NumberStyles.None, Inv, l) Then
                    Return New Ex(l.ToString(Inv), If(l <= Integer.MaxValue, SqlType.Int, New SqlType(TKind.Decimal, 0, v.Length, 0)), l)
                End If
                Return New Ex(v, New SqlType(TKind.Decimal, 0, Math.Min(38, v.Length), 0), Double.Parse(v, Inv))
            Case TypeOf e Is NumericLiteral
                Dim v = DirectCast(e, NumericLiteral).Value
                Dim dot = v.IndexOf("."c)
                Dim scale = If(dot >= 0, v.Length - dot - 1, 0)
                Dim sql = If(dot = 0, "0" & v, If(v.EndsWith("."), v & "0", v))
                Return New Ex(sql, New SqlType(TKind.Decimal, 0, Math.Min(38, Math.Max(1, v.Replace(".", "").Length)), scale), Double.Parse(v, Inv))
            Case TypeOf e Is RealLiteral
                Return New Ex(DirectCast(e, RealLiteral).Value, SqlType.Float)
            Case TypeOf e Is MoneyLiteral
                Return New Ex(DirectCast(e, MoneyLiteral).Value.TrimStart("$"c), SqlType.Money)
            Case TypeOf e Is StringLiteral
                Dim s = DirectCast(e, StringLiteral)
                Dim len = Math.Max(1, s.Value.Length)
                Return New Ex(Lit(s.Value), If(s.IsNational, SqlType.NVarChar(len), SqlType.VarChar(len)), s.Value)
            Case TypeOf e Is NullLiteral
                Return New Ex("NULL", SqlType.Null)
            Case TypeOf e Is BinaryLiteral
                Dim v = DirectCast(e, BinaryLiteral).Value.Substring(2)
                If v.Length Mod 2 = 1 Then v = "0" & v
                Return New Ex("X'" & v & "'", New SqlType(TKind.VarBinary, Math.Max(1, v.Length \ 2)))
            Case TypeOf e Is VariableReference
                Return Variable(DirectCast(e, VariableReference).Name)
            Case TypeOf e Is GlobalVariableExpression
                Throw Fail(40000, DirectCast(e, GlobalVariableExpression).Name & " is not supported by the SQL Server stand-in.")
            Case TypeOf e Is ParenthesisExpression
                Dim x = Expr(DirectCast(e, ParenthesisExpression).Expression, sc)
                Return New Ex("(" & x.Sql & ")", x.Type, x.Literal)
            Case TypeOf e Is UnaryExpression
                Dim u = DirectCast(e, UnaryExpression)
                Dim x = Expr(u.Expression, sc)
                Dim operand = Numeric(x)
                Select Case u.UnaryExpressionType
                    Case UnaryExpressionType.Negative
                        Dim lit As Object = Nothing
                        If TypeOf x.Literal Is Long Then lit = -CLng(x.Literal)
                        If TypeOf x.Literal Is Double Then lit = -CDbl(x.Literal)
                        Return New Ex("(-" & operand & ")", If(x.Type.IsString(), SqlType.Float, x.Type), lit)
                    Case UnaryExpressionType.Positive
                        Return New Ex(operand, x.Type, x.Literal)
                    Case Else
                        Return New Ex("(~" & operand & ")", x.Type)
                End Select
            Case TypeOf e Is BinaryExpression
                Return Binary(DirectCast(e, BinaryExpression), sc)
            Case TypeOf e Is FunctionCall
                Return FunctionCall(DirectCast(e, FunctionCall), sc)
            Case TypeOf e Is LeftFunctionCall
                Dim p = DirectCast(e, LeftFunctionCall).Parameters
                Dim s = Expr(p(0), sc)
                Return New Ex("tsql_left(" & AsText(s) & ", " & Numeric(Expr(p(1), sc)) & ")", TextType(s))
            Case TypeOf e Is RightFunctionCall
                Dim p = DirectCast(e, RightFunctionCall).Parameters
                Dim s = Expr(p(0), sc)
                Return New Ex("tsql_right(" & AsText(s) & ", " & Numeric(Expr(p(1), sc)) & ")", TextType(s))
            Case TypeOf e Is ConvertCall
                Dim c = DirectCast(e, ConvertCall)
                ' The style argument of CONVERT is not read, so every style gives the same result
                ' as CAST, unlike SQL Server, which formats dates and numbers by the style number.
                Return Convert(Expr(c.Parameter, sc), DataType(c.DataType))
            Case TypeOf e Is CastCall
                Dim c = DirectCast(e, CastCall)
                Return Convert(Expr(c.Parameter, sc), DataType(c.DataType))
            Case TypeOf e Is IIfCall
                Dim i = DirectCast(e, IIfCall)
                Dim a = Expr(i.ThenExpression, sc), b = Expr(i.ElseExpression, sc)
                Return New Ex("(CASE WHEN " & Cond(i.Predicate, sc) & " THEN " & a.Sql & " ELSE " & b.Sql & " END)", SqlType.Higher(a.Type, b.Type))
            Case TypeOf e Is SearchedCaseExpression
                Dim c = DirectCast(e, SearchedCaseExpression)
                Dim sb As New StringBuilder("(CASE")
                Dim t As SqlType = SqlType.Null
                For Each w In c.WhenClauses
                    Dim th = Expr(w.ThenExpression, sc)
                    t = SqlType.Higher(t, th.Type)
                    sb.Append(" WHEN ").Append(Cond(w.WhenExpression, sc)).Append(" THEN ").Append(th.Sql)
                Next
                If c.ElseExpression IsNot Nothing Then
                    Dim el = Expr(c.ElseExpression, sc)
                    t = SqlType.Higher(t, el.Type)
                    sb.Append(" ELSE ").Append(el.Sql)
                End If
                Return New Ex(sb.Append(" END)").ToString(), t)
            Case TypeOf e Is SimpleCaseExpression
                Dim c = DirectCast(e, SimpleCaseExpression)
                Dim input = Expr(c.InputExpression, sc)
                Dim sb As New StringBuilder("(CASE")
                Dim t As SqlType = SqlType.Null
                For Each w In c.WhenClauses
                    Dim th = Expr(w.ThenExpression, sc)
                    t = SqlType.Higher(t, th.Type)
                    sb.Append(" WHEN ").Append(Compare(input, "=", Expr(w.WhenExpression, sc))).Append(" THEN ").Append(th.Sql)
                Next
                If c.ElseExpression IsNot Nothing Then
                    Dim el = Expr(c.ElseExpression, sc)
                    t = SqlType.Higher(t, el.Type)
                    sb.Append(" ELSE ").Append(el.Sql)
                End If
                Return New Ex(sb.Append(" END)").ToString(), t)
            Case TypeOf e Is CoalesceExpression
                Dim xs = DirectCast(e, CoalesceExpression).Expressions.Select(Function(x) Expr(x, sc)).ToList()
                Dim t As SqlType = SqlType.Null
                For Each x In xs
                    t = SqlType.Higher(t, x.Type)
                Next
                Return New Ex("COALESCE(" & String.Join(", ", xs.Select(Function(x) CoerceTo(x, t))) & ")", t)
            Case TypeOf e Is NullIfExpression
                Dim n = DirectCast(e, NullIfExpression)
                Dim a = Expr(n.FirstExpression, sc), b = Expr(n.SecondExpression, sc)
                Return New Ex("(CASE WHEN " & Compare(a, "=", b) & " THEN NULL ELSE " & a.Sql & " END)", a.Type)
            Case TypeOf e Is ScalarSubquery
                Dim cols As List(Of OutCol) = Nothing
                Dim sql = Query(DirectCast(e, ScalarSubquery).QueryExpression, sc, cols)
                If cols.Count <> 1 Then Throw Fail(116, "Only one expression can be specified in the select list when the subquery is not introduced with EXISTS.")
                Return New Ex("(" & sql & ")", cols(0).Type)
            Case TypeOf e Is ParameterlessCall
                Dim p = DirectCast(e, ParameterlessCall)
                If p.ParameterlessCallType = ParameterlessCallType.CurrentTimestamp Then Return New Ex("tsql_getdate()", SqlType.DateTime)
                ' USER, CURRENT_USER, SESSION_USER, SYSTEM_USER and any other parameterless call
                ' except CURRENT_TIMESTAMP give the fixed text 'dbo' in this stub, unlike SQL
                ' Server, which returns the name of the current user or login.
                Return New Ex("'dbo'", SqlType.NVarChar(128))
        End Select
        Throw Fail(40000, "The expression " & e.GetType().Name & " is not supported by the SQL Server stand-in.")
    End Function

    Private Function Variable(name As String) As Ex
        Dim p As RpcParam = Nothing
        If Not params.TryGetValue(name, p) Then Throw Fail(137, "Must declare the scalar variable """ & name & """.", 15)
        If (p.Status And 2) <> 0 Then Throw Fail(8178, "The parameterized query expects the parameter '" & p.Name & "', which was not supplied.")
        Dim sqlName = "@P_" & New String(name.Substring(1).ToUpperInvariant().Select(Function(ch) If(Char.IsLetterOrDigit(ch) AndAlso ch < ChrW(128), ch, "_"c)).ToArray()) & "_" & (Math.Abs(name.ToUpperInvariant().GetHashCode()) Mod 1000)
        used(sqlName) = p.Value
        Return New Ex(sqlName, p.Type)
    End Function

    ''' <summary>An operand used as a number: text is converted as T-SQL converts it implicitly.</summary>
    Private Function Numeric(x As Ex) As String
        If x.Type.IsString() Then
            If TypeOf x.Literal Is String Then
                Dim v = TextToNumber(CStr(x.Literal))
                Return If(TypeOf v Is Long, CLng(v).ToString(Inv), CDbl(v).ToString("R", Inv))
            End If
            Return "tsql_num(" & x.Sql & ")"
        End If
        Return x.Sql
    End Function

    ''' <summary>An operand used as text: numbers and dates are converted as T-SQL converts them to varchar.</summary>
    Private Function AsText(x As Ex) As String
        If x.Type.IsString() OrElse x.Type.IsOpen() Then Return x.Sql
        Return "tsql_tostr(" & x.Sql & ", " & Lit(x.Type.Code()) & ")"
    End Function

    Private Shared Function TextType(x As Ex) As SqlType
        If x.Type.IsString() Then Return x.Type
        Return SqlType.VarChar(30)
    End Function

    ''' <summary>A date operand: literals are normalised now, other text when the statement runs.</summary>
    Private Function AsDate(x As Ex, Optional target As SqlType = Nothing) As String
        Dim t = If(target, SqlType.DateTime)
        If TypeOf x.Literal Is String Then Return Lit(CStr(ToStorage(CStr(x.Literal), t)))
        If x.Type.IsDate() AndAlso target Is Nothing Then Return x.Sql
        Return "tsql_conv(" & x.Sql & ", " & Lit(t.Code()) & ")"
    End Function

    ''' <summary>x made comparable with (or assignable to) a value of type t, as T-SQL's implicit conversion.</summary>
    Private Function CoerceTo(x As Ex, t As SqlType) As String
        If t Is Nothing OrElse t.IsOpen() OrElse x.Type.IsOpen() Then Return x.Sql
        If t.IsDate() AndAlso Not x.Type.IsDate() Then Return AsDate(x)
        If t.Kind = TKind.Bit AndAlso x.Type.IsString() Then Return "tsql_conv(" & x.Sql & ", 'bit')"
        If t.IsNumeric() AndAlso x.Type.IsString() Then Return Numeric(x)
        If t.IsString() AndAlso x.Type.IsNumeric() Then Return x.Sql
        Return x.Sql
    End Function

    Private Function Compare(a As Ex, op As String, b As Ex) As String
        If a.Type.IsString() AndAlso b.Type.IsString() Then Return a.Sql & " " & op & " (" & b.Sql & ") COLLATE TSQL"
        Dim l = a.Sql, r = b.Sql
        If a.Type.IsDate() AndAlso Not b.Type.IsDate() Then
            r = CoerceTo(b, a.Type)
        ElseIf b.Type.IsDate() AndAlso Not a.Type.IsDate() Then
            l = CoerceTo(a, b.Type)
        ElseIf a.Type.IsNumeric() AndAlso b.Type.IsString() Then
            r = CoerceTo(b, a.Type)
        ElseIf b.Type.IsNumeric() AndAlso a.Type.IsString() Then
            l = CoerceTo(a, b.Type)
        End If
        Return l & " " & op & " " & r
    End Function

    Private Function Binary(b As BinaryExpression, sc As Scope) As Ex
        Dim x = Expr(b.FirstExpression, sc), y = Expr(b.SecondExpression, sc)
        If b.BinaryExpressionType = BinaryExpressionType.Add Then
            If x.Type.IsString() AndAlso y.Type.IsString() Then
                Dim len = If(x.Type.Length = -1 OrElse y.Type.Length = -1, -1, Math.Min(8000, x.Type.Length + y.Type.Length))
                Dim k = If(x.Type.Kind = TKind.NVarChar OrElse y.Type.Kind = TKind.NVarChar OrElse x.Type.Kind = TKind.NChar OrElse y.Type.Kind = TKind.NChar, TKind.NVarChar, TKind.VarChar)
                Return New Ex("(" & x.Sql & " || " & y.Sql & ")", New SqlType(k, len))
            End If
            If x.Type.IsOpen() OrElse y.Type.IsOpen() Then Return New Ex("tsql_add(" & x.Sql & ", " & y.Sql & ")", SqlType.Higher(x.Type, y.Type))
            ' T-SQL accepts datetime plus a number, which adds that many days, and datetime plus
            ' datetime, but this stub refuses every + with a date operand.
            If x.Type.IsDate() OrElse y.Type.IsDate() Then Throw Fail(40000, "Date arithmetic with + is not supported by the SQL Server stand-in.")
        End If
        Dim op As String
        Select Case b.BinaryExpressionType
            Case BinaryExpressionType.Add : op = "+"
            Case BinaryExpressionType.Subtract : op = "-"
            Case BinaryExpressionType.Multiply : op = "*"
            Case BinaryExpressionType.Divide : op = "/"
            Case BinaryExpressionType.Modulo : op = "%"
            Case BinaryExpressionType.BitwiseAnd : op = "&"
            Case BinaryExpressionType.BitwiseOr : op = "|"
            ' The bitwise exclusive-or operator ^, which SQL Server evaluates, is refused here.
            Case Else : Throw Fail(40000, "The operator ^ is not supported by the SQL Server stand-in.")
        End Select
        Dim tx = If(x.Type.IsString(), SqlType.Float, x.Type), ty = If(y.Type.IsString(), SqlType.Float, y.Type)
        If x.Type.IsString() AndAlso TypeOf x.Literal Is String AndAlso TypeOf TextToNumber(CStr(x.Literal)) Is Long Then tx = SqlType.Int
        If y.Type.IsString() AndAlso TypeOf y.Literal Is String AndAlso TypeOf TextToNumber(CStr(y.Literal)) Is Long Then ty = SqlType.Int
        Dim t = SqlType.Higher(tx, ty)
        If t.Kind = TKind.Bit OrElse t.Kind = TKind.TinyInt OrElse t.Kind = TKind.SmallInt Then t = SqlType.Int
        ' For e1 * e2 SQL Server gives precision p1+p2+1 and scale s1+s2, and for e1 / e2 scale
        ' max(6, s1+p2+1), cutting the scale only when precision would pass 38; this stub always
        ' uses precision 38 and caps the scale at 12, so DECIMAL(5,2) * DECIMAL(5,2) is
        ' DECIMAL(38,4) here but DECIMAL(11,4) on SQL Server.
        If tx.Kind = TKind.Decimal AndAlso ty.Kind = TKind.Decimal Then
            Select Case op
                Case "*" : t = New SqlType(TKind.Decimal, 0, 38, Math.Min(12, tx.Scale + ty.Scale))
                Case "/" : t = New SqlType(TKind.Decimal, 0, 38, Math.Min(12, Math.Max(6, tx.Scale + ty.Precision + 1)))
            End Select
        ElseIf t.Kind = TKind.Decimal AndAlso op = "/" Then
            t = New SqlType(TKind.Decimal, 0, 38, Math.Min(12, Math.Max(6, t.Scale)))
        End If
        Dim l = Numeric(x), r = Numeric(y)
        If op = "/" AndAlso t.IsInteger() Then
            Return New Ex("(" & l & " / " & r & ")", t)
        ElseIf op = "/" Then
            Return New Ex("(CAST(" & l & " AS REAL) / " & r & ")", t)
        End If
        Return New Ex("(" & l & " " & op & " " & r & ")", t)
    End Function

    Private Function Convert(x As Ex, t As SqlType) As Ex
        If t.IsDate() Then Return New Ex(AsDate(x, t), t)
        If t.IsString() Then
            Dim text = AsText(x)
            If t.Length > 0 Then text = "substr(" & text & ", 1, " & t.Length & ")"
            Return New Ex(text, t)
        End If
        If t.IsNumeric() OrElse t.IsBinary() Then
            If TypeOf x.Literal Is String AndAlso t.IsNumeric() Then
                Dim v = ToStorage(CStr(x.Literal), t)
                Return New Ex(If(TypeOf v Is Long, CLng(v).ToString(Inv), CDbl(v).ToString("R", Inv)), t)
            End If
            Return New Ex("tsql_conv(" & x.Sql & ", " & Lit(t.Code()) & ")", t)
        End If
        Return New Ex(x.Sql, t)
    End Function

    Private Function DataType(d As DataTypeReference) As SqlType
        Dim name As String
        Dim args As New List(Of Integer)
        If TypeOf d Is SqlDataTypeReference Then
            Dim s = DirectCast(d, SqlDataTypeReference)
            name = s.SqlDataTypeOption.ToString()
            For Each p In s.Parameters
                If TypeOf p Is MaxLiteral Then
                    args.Add(-1)
                Else
                    args.Add(CInt(p.Value))
                End If
            Next
        Else
            name = d.Name.BaseIdentifier.Value
        End If
        Dim t = SqlType.FromName(name, If(args.Count > 0, args(0), 0), If(args.Count > 1, args(1), 0), args.Count > 0)
        If t Is Nothing Then Throw Fail(2715, "Column, parameter, or variable #1: Cannot find data type " & name & ".")
        Return t
    End Function

    ''' <summary>The datepart argument of DATEDIFF / DATEPART, written as a bare word.</summary>
    Private Shared Function DatePartName(e As ScalarExpression) As String
        If TypeOf e Is ColumnReferenceExpression Then Return NormalizePart(DirectCast(e, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value)
        If TypeOf e Is Literal Then Return NormalizePart(DirectCast(e, Literal).Value)
        Throw Fail(155, "Invalid datepart.")
    End Function

    Private Function FunctionCall(f As FunctionCall, sc As Scope) As Ex
        If f.CallTarget IsNot Nothing Then Throw Fail(4121, "Cannot find either column or the user-defined function or aggregate """ & f.FunctionName.Value & """, or the name is ambiguous.")
        Dim name = f.FunctionName.Value.ToUpperInvariant()
        Dim p = f.Parameters
        Dim arg = Function(i As Integer) Expr(p(i), sc)
        Dim need = Sub(n As Integer)
                       If p.Count <> n Then Throw Fail(174, "The " & name.ToLowerInvariant() & " function requires " & n & " argument(s).", 15)
                   End Sub
        Dim distinct = If(f.UniqueRowFilter = UniqueRowFilter.Distinct, "DISTINCT ", "")
        Dim over = ""
        If f.OverClause IsNot Nothing Then over = " " & OverClause(f.OverClause, sc)
        Select Case name
            Case "COUNT", "COUNT_BIG"
                Dim t = If(name = "COUNT", SqlType.Int, SqlType.BigInt)
                If p.Count = 1 AndAlso TypeOf p(0) Is ColumnReferenceExpression AndAlso DirectCast(p(0), ColumnReferenceExpression).ColumnType = ColumnType.Wildcard Then
                    Return New Ex("COUNT(*)" & over, t)
                End If
                need(1)
                Return New Ex("COUNT(" & distinct & arg(0).Sql & ")" & over, t)
            Case "SUM", "AVG"
                need(1)
                Dim x = arg(0)
                If x.Type.IsString() OrElse x.Type.IsDate() Then Throw Fail(8117, "Operand data type " & x.Type.TypeName() & " is invalid for " & name.ToLowerInvariant() & " operator.")
                Dim t = x.Type
                Select Case t.Kind
                    ' SUM and AVG over a bit column are accepted here and typed int, whereas SQL
                    ' Server rejects a bit operand for these aggregates with error 8117.
                    Case TKind.TinyInt, TKind.SmallInt, TKind.Int, TKind.Bit : t = SqlType.Int
                    Case TKind.Decimal : t = New SqlType(TKind.Decimal, 0, 38, If(name = "AVG", Math.Max(6, t.Scale), t.Scale))
                    Case TKind.Real : t = SqlType.Float
                End Select
                If name = "AVG" AndAlso t.IsInteger() Then Return New Ex("CAST(AVG(" & distinct & x.Sql & ")" & over & " AS INTEGER)", t)
                Return New Ex(name & "(" & distinct & x.Sql & ")" & over, t)
            Case "MIN", "MAX"
                need(1)
                Dim x = arg(0)
                Return New Ex(name & "(" & If(x.Type.IsString(), "(" & x.Sql & ") COLLATE TSQL", x.Sql) & ")" & over, x.Type)
            Case "ROW_NUMBER", "RANK", "DENSE_RANK"
                If f.OverClause Is Nothing Then Throw Fail(10753, "The function '" & name.ToLowerInvariant() & "' must have an OVER clause.", 15)
                Return New Ex(name & "()" & over, SqlType.BigInt)
            Case "ISNULL"
                need(2)
                Dim a = arg(0), b = arg(1)
                Dim t = If(a.Type.IsOpen(), b.Type, a.Type)
                Return New Ex("IFNULL(" & a.Sql & ", " & CoerceTo(b, a.Type) & ")", t)
            Case "LTRIM", "RTRIM", "TRIM"
                need(1)
                Dim x = arg(0)
                Dim fn = If(name = "LTRIM", "ltrim", If(name = "RTRIM", "rtrim", "trim"))
                Return New Ex(fn & "(" & AsText(x) & ", ' ')", TextType(x))
            Case "STR"
                If p.Count < 1 OrElse p.Count > 3 Then need(1)
                Dim x = arg(0)
                Dim len = If(p.Count > 1, Numeric(arg(1)), "NULL")
                Dim dec = If(p.Count > 2, Numeric(arg(2)), "NULL")
                Dim n = 10
                If p.Count > 1 AndAlso TypeOf p(1) Is IntegerLiteral Then n = CInt(DirectCast(p(1), IntegerLiteral).Value)
                Return New Ex("tsql_str(" & Numeric(x) & ", " & len & ", " & dec & ")", SqlType.VarChar(n))
            Case "UPPER", "LOWER"
                need(1)
                Dim x = arg(0)
                Return New Ex("tsql_" & name.ToLowerInvariant() & "(" & AsText(x) & ")", TextType(x))
            Case "YEAR", "MONTH", "DAY"
                need(1)
                Return New Ex("tsql_datepart('" & name.ToLowerInvariant() & "', " & arg(0).Sql & ")", SqlType.Int)
            Case "DATEPART"
                need(2)
                Return New Ex("tsql_datepart('" & DatePartName(p(0)) & "', " & arg(1).Sql & ")", SqlType.Int)
            Case "DATEDIFF"
                need(3)
                Return New Ex("tsql_datediff('" & DatePartName(p(0)) & "', " & arg(1).Sql & ", " & arg(2).Sql & ")", SqlType.Int)
            Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP"
                need(0)
                ' SYSDATETIME is typed datetime here, whereas SQL Server returns datetime2(7) for
                ' it and datetime only for GETDATE and CURRENT_TIMESTAMP.
                Return New Ex("tsql_getdate()", SqlType.DateTime)
            Case "EOMONTH"
                If p.Count < 1 OrElse p.Count > 2 Then need(1)
                Return New Ex("tsql_eomonth(" & arg(0).Sql & ", " & If(p.Count > 1, Numeric(arg(1)), "NULL") & ")", SqlType.Date)
            Case "DATEFROMPARTS"
                need(3)
                Return New Ex("tsql_datefromparts(" & Numeric(arg(0)) & ", " & Numeric(arg(1)) & ", " & Numeric(arg(2)) & ")", SqlType.Date)
            Case "OBJECT_ID"
                If p.Count < 1 OrElse p.Count > 2 Then need(1)
                ' A second argument, the object type, is accepted but not used, so the lookup
                ' never filters by type, unlike SQL Server, which returns NULL when the named
                ' object is of another type.
                Return New Ex("(SELECT object_id FROM __tsql_objects WHERE name = tsql_objname(" & arg(0).Sql & ") AND (parent_id IS NULL OR type IN ('PK', 'UQ')))", SqlType.Int)
        End Select
        Throw Fail(195, "'" & f.FunctionName.Value & "' is not a recognized built-in function name.", 15)
    End Function

    Private Function OverClause(o As OverClause, sc As Scope) As String
        Dim parts As New List(Of String)
        If o.Partitions IsNot Nothing AndAlso o.Partitions.Count > 0 Then
            parts.Add("PARTITION BY " & String.Join(", ", o.Partitions.Select(Function(x)
                                                                                   Dim e = Expr(x, sc)
                                                                                   Return If(e.Type.IsString(), "(" & e.Sql & ") COLLATE TSQL", e.Sql)
                                                                               End Function)))
        End If
        If o.OrderByClause IsNot Nothing Then
            parts.Add("ORDER BY " & String.Join(", ", o.OrderByClause.OrderByElements.Select(Function(x)
                                                                                                  Dim e = Expr(x.Expression, sc)
                                                                                                  Return If(e.Type.IsString(), "(" & e.Sql & ") COLLATE TSQL", e.Sql) & If(x.SortOrder = SortOrder.Descending, " DESC", "")
                                                                                              End Function)))
        End If
        Return "OVER (" & String.Join(" ", parts) & ")"
    End Function

    ' ---------------------------------------------------------------- conditions

    Private Function Cond(b As BooleanExpression, sc As Scope) As String
        Select Case True
            Case TypeOf b Is BooleanComparisonExpression
                Dim c = DirectCast(b, BooleanComparisonExpression)
                Dim op As String
                Select Case c.ComparisonType
                    Case BooleanComparisonType.Equals : op = "="
                    Case BooleanComparisonType.GreaterThan : op = ">"
                    Case BooleanComparisonType.LessThan : op = "<"
                    Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : op = ">="
                    Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : op = "<="
                    Case BooleanComparisonType.NotEqualToBrackets, BooleanComparisonType.NotEqualToExclamation : op = "<>"
                    Case Else : Throw Fail(40000, "Old-style outer joins are not supported by the SQL Server stand-in.")
                End Select
                Return "(" & Compare(Expr(c.FirstExpression, sc), op, Expr(c.SecondExpression, sc)) & ")"
            Case TypeOf b Is BooleanBinaryExpression
                Dim c = DirectCast(b, BooleanBinaryExpression)
                Dim op = If(c.BinaryExpressionType = BooleanBinaryExpressionType.And, " AND ", " OR ")
                Return "(" & Cond(c.FirstExpression, sc) & op & Cond(c.SecondExpression, sc) & ")"
            Case TypeOf b Is BooleanNotExpression
                Return "(NOT " & Cond(DirectCast(b, BooleanNotExpression).Expression, sc) & ")"
            Case TypeOf b Is BooleanParenthesisExpression
                Return "(" & Cond(DirectCast(b, BooleanParenthesisExpression).Expression, sc) & ")"
            Case TypeOf b Is BooleanIsNullExpression
                Dim c = DirectCast(b, BooleanIsNullExpression)
                Return "(" & Expr(c.Expression, sc).Sql & If(c.IsNot, " IS NOT NULL)", " IS NULL)")
            Case TypeOf b Is LikePredicate
                Dim l = DirectCast(b, LikePredicate)
                Dim esc = If(l.EscapeExpression IsNot Nothing, " ESCAPE " & Expr(l.EscapeExpression, sc).Sql, "")
                Return "(" & Expr(l.FirstExpression, sc).Sql & If(l.NotDefined, " NOT LIKE ", " LIKE ") & Expr(l.SecondExpression, sc).Sql & esc & ")"
            Case TypeOf b Is InPredicate
                Dim i = DirectCast(b, InPredicate)
                Dim x = Expr(i.Expression, sc)
                Dim left = If(x.Type.IsString(), "(" & x.Sql & ") COLLATE TSQL", x.Sql)
                Dim list As String
                If i.Subquery IsNot Nothing Then
                    Dim cols As List(Of OutCol) = Nothing
                    list = Query(i.Subquery.QueryExpression, sc, cols)
                Else
                    list = String.Join(", ", i.Values.Select(Function(v) CoerceTo(Expr(v, sc), x.Type)))
                End If
                Return "(" & left & If(i.NotDefined, " NOT IN (", " IN (") & list & "))"
            Case TypeOf b Is ExistsPredicate
                Dim cols As List(Of OutCol) = Nothing
                Return "(EXISTS (" & Query(DirectCast(b, ExistsPredicate).Subquery.QueryExpression, sc, cols) & "))"
            Case TypeOf b Is BooleanTernaryExpression
                Dim t = DirectCast(b, BooleanTernaryExpression)
                Dim x = Expr(t.FirstExpression, sc)
                Dim both = "(" & Compare(x, ">=", Expr(t.SecondExpression, sc)) & " AND " & Compare(x, "<=", Expr(t.ThirdExpression, sc)) & ")"
                Return If(t.TernaryExpressionType = BooleanTernaryExpressionType.NotBetween, "(NOT " & both & ")", both)
        End Select
        Throw Fail(40000, "The condition " & b.GetType().Name & " is not supported by the SQL Server stand-in.")
    End Function

    ' ---------------------------------------------------------------- DML

    Private Function TargetTable(tr As TableReference) As TableInfo
        Dim n = TryCast(tr, NamedTableReference)
        If n Is Nothing Then Throw Fail(40000, "This target form is not supported by the SQL Server stand-in.")
        Dim t = db.GetTable(n.SchemaObject.BaseIdentifier.Value)
        If t Is Nothing Then Throw Fail(208, "Invalid object name '" & n.SchemaObject.BaseIdentifier.Value & "'.")
        Return t
    End Function

    ''' <summary>A value converted to the stored form of the column it is written to.</summary>
    Private Function Store(x As Ex, c As ColumnInfo) As String
        If TypeOf x.Literal Is String AndAlso Not c.Type.IsBinary() Then
            Dim v = ToStorage(CStr(x.Literal), c.Type)
            If TypeOf v Is String Then Return Lit(CStr(v))
            If TypeOf v Is Long Then Return CLng(v).ToString(Inv)
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        End If
        If x.Type.Kind = TKind.Null Then Return "NULL"
        Return "tsql_conv(" & x.Sql & ", " & Lit(c.Type.Code()) & ")"
    End Function

    Private Function Insert(spec As InsertSpecification) As String
        If spec.OutputClause IsNot Nothing OrElse spec.OutputIntoClause IsNot Nothing Then Throw Fail(40000, "OUTPUT is not supported by the SQL Server stand-in.")
        Dim t = TargetTable(spec.Target)
        Dim cols As New List(Of ColumnInfo)
        If spec.Columns IsNot Nothing AndAlso spec.Columns.Count > 0 Then
            For Each c In spec.Columns
                Dim name = c.MultiPartIdentifier.Identifiers.Last().Value
                Dim ci = t.Find(name)
                If ci Is Nothing Then Throw Fail(207, "Invalid column name '" & name & "'.")
                cols.Add(ci)
            Next
        Else
            cols.AddRange(t.Columns)
        End If
        Dim head = "INSERT INTO " & Q(t.Name) & " (" & String.Join(", ", cols.Select(Function(c) Q(c.Name))) & ") "
        Dim src = spec.InsertSource
        If TypeOf src Is ValuesInsertSource Then
            Dim v = DirectCast(src, ValuesInsertSource)
            If v.IsDefaultValues Then Return "INSERT INTO " & Q(t.Name) & " DEFAULT VALUES"
            Dim rows As New List(Of String)
            Dim empty As New Scope(Nothing)
            For Each rv In v.RowValues
                If rv.ColumnValues.Count <> cols.Count Then
                    Throw Fail(If(rv.ColumnValues.Count > cols.Count, 110, 109), "There are " & If(rv.ColumnValues.Count > cols.Count, "fewer", "more") & " columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15)
                End If
                Dim vals As New List(Of String)
                For i = 0 To cols.Count - 1
                    If TypeOf rv.ColumnValues(i) Is DefaultLiteral Then
                        ' The column's DEFAULT constraint is not applied for the DEFAULT keyword
                        ' here, unlike SQL Server, which stores the default value and falls back
                        ' to NULL only when the column has no default.
                        vals.Add("NULL")
                    Else
                        vals.Add(Store(Expr(rv.ColumnValues(i), empty), cols(i)))
                    End If
                Next
                rows.Add("(" & String.Join(", ", vals) & ")")
            Next
            Return head & "VALUES " & String.Join(", ", rows)
        ElseIf TypeOf src Is SelectInsertSource Then
            Dim outCols As List(Of OutCol) = Nothing
            Dim sql = Query(DirectCast(src, SelectInsertSource).Select, Nothing, outCols)
            If outCols.Count <> cols.Count Then Throw Fail(120, "The select list for the INSERT statement contains " & If(outCols.Count < cols.Count, "fewer", "more") & " items than the insert list. The number of SELECT values must match the number of INSERT columns.", 15)
            Dim vals As New List(Of String)
            For i = 0 To cols.Count - 1
                vals.Add(Store(New Ex("q." & outCols(i).SqlName, outCols(i).Type), cols(i)))
            Next
            Return head & "SELECT " & String.Join(", ", vals) & " FROM (" & sql & ") AS q WHERE 1"
        End If
        Throw Fail(40000, "INSERT … EXEC is not supported by the SQL Server stand-in.")
    End Function

    Private Function Update(spec As UpdateSpecification) As String
        If spec.OutputClause IsNot Nothing OrElse spec.OutputIntoClause IsNot Nothing OrElse spec.TopRowFilter IsNot Nothing Then Throw Fail(40000, "UPDATE with OUTPUT or TOP is not supported by the SQL Server stand-in.")
        Dim target = DirectCast(spec.Target, NamedTableReference)
        Dim targetName = target.SchemaObject.BaseIdentifier.Value
        Dim sc As New Scope(Nothing)
        Dim fromSql = ""
        Dim joinCond = ""
        Dim t As TableInfo
        Dim tAlias = NewAlias()
        If spec.FromClause IsNot Nothing Then
            fromSql = From(spec.FromClause, sc)
            Dim inFrom = sc.Sources.FirstOrDefault(Function(s) s.IsBaseTable AndAlso s.Matches(targetName))
            If inFrom IsNot Nothing Then
                t = db.GetTable(inFrom.TableName.Trim(""""c).Replace("""""", """"))
                joinCond = tAlias & ".rowid = " & inFrom.SqlAlias & ".rowid"
            Else
                t = TargetTable(target)
                sc.Sources.Insert(0, TargetSource(t, If(target.Alias IsNot Nothing, target.Alias.Value, t.Name), tAlias))
            End If
        Else
            t = TargetTable(target)
            sc.Sources.Add(TargetSource(t, If(target.Alias IsNot Nothing, target.Alias.Value, t.Name), tAlias))
        End If
        Dim sets As New List(Of String)
        For Each s In spec.SetClauses
            Dim a = TryCast(s, AssignmentSetClause)
            If a Is Nothing OrElse a.Column Is Nothing OrElse a.AssignmentKind <> AssignmentKind.Equals Then Throw Fail(40000, "This SET form is not supported by the SQL Server stand-in.")
            Dim name = a.Column.MultiPartIdentifier.Identifiers.Last().Value
            Dim ci = t.Find(name)
            If ci Is Nothing Then Throw Fail(207, "Invalid column name '" & name & "'.")
            sets.Add(Q(ci.Name) & " = " & Store(Expr(a.NewValue, sc), ci))
        Next
        Dim sql = "UPDATE " & Q(t.Name) & " AS " & tAlias & " SET " & String.Join(", ", sets)
        If fromSql <> "" Then sql &= " FROM " & fromSql
        Dim where As New List(Of String)
        If joinCond <> "" Then where.Add(joinCond)
        If spec.WhereClause IsNot Nothing Then where.Add(Cond(spec.WhereClause.SearchCondition, sc))
        If where.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", where)
        Return sql
    End Function

    Private Shared Function TargetSource(t As TableInfo, exposed As String, sqlAlias As String) As Source
        Dim s As New Source() With {.ExposedName = exposed, .TableName = Q(t.Name), .BaseName = t.Name, .SqlAlias = sqlAlias, .IsBaseTable = True}
        For Each c In t.Columns
            s.Columns.Add(New SourceColumn() With {.Name = c.Name, .SqlName = Q(c.Name), .Type = c.Type})
        Next
        Return s
    End Function

    Private Function Delete(spec As DeleteSpecification) As String
        If spec.OutputClause IsNot Nothing OrElse spec.OutputIntoClause IsNot Nothing OrElse spec.TopRowFilter IsNot Nothing Then Throw Fail(40000, "DELETE with OUTPUT or TOP is not supported by the SQL Server stand-in.")
        Dim target = DirectCast(spec.Target, NamedTableReference)
        Dim targetName = target.SchemaObject.BaseIdentifier.Value
        Dim sc As New Scope(Nothing)
        If spec.FromClause IsNot Nothing Then
            Dim fromSql = From(spec.FromClause, sc)
            Dim inFrom = sc.Sources.FirstOrDefault(Function(s) s.IsBaseTable AndAlso s.Matches(targetName))
            Dim where = If(spec.WhereClause IsNot Nothing, " WHERE " & Cond(spec.WhereClause.SearchCondition, sc), "")
            If inFrom IsNot Nothing Then
                Return "DELETE FROM " & inFrom.TableName & " WHERE rowid IN (SELECT " & inFrom.SqlAlias & ".rowid FROM " & fromSql & where & ")"
            End If
            Dim t = TargetTable(target)
            Dim tAlias = NewAlias()
            sc.Sources.Insert(0, TargetSource(t, t.Name, tAlias))
            where = If(spec.WhereClause IsNot Nothing, " WHERE " & Cond(spec.WhereClause.SearchCondition, sc), "")
            Return "DELETE FROM " & Q(t.Name) & " AS " & tAlias & " WHERE EXISTS (SELECT 1 FROM " & fromSql & where & ")"
        End If
        Dim tt = TargetTable(target)
        Dim a = NewAlias()
        sc.Sources.Add(TargetSource(tt, If(target.Alias IsNot Nothing, target.Alias.Value, tt.Name), a))
        Dim sql = "DELETE FROM " & Q(tt.Name) & " AS " & a
        If spec.WhereClause IsNot Nothing Then sql &= " WHERE " & Cond(spec.WhereClause.SearchCondition, sc)
        Return sql
    End Function

    ' ---------------------------------------------------------------- DDL

    ''' <summary>SQLite column definition and catalog entry of one T-SQL column.</summary>
    Private Function ColumnDef(cd As ColumnDefinition, forceNotNull As Boolean, ByRef info As ColumnInfo) As String
        If cd.IdentityOptions IsNot Nothing Then Throw Fail(40000, "IDENTITY columns are not supported by the SQL Server stand-in.")
        If cd.ComputedColumnExpression IsNot Nothing Then Throw Fail(40000, "Computed columns are not supported by the SQL Server stand-in.")
        Dim t = DataType(cd.DataType)
        Dim nullable = True
        Dim pk = False
        Dim unique = False
        Dim def As ScalarExpression = If(cd.DefaultConstraint IsNot Nothing, cd.DefaultConstraint.Expression, Nothing)
        For Each c In cd.Constraints
            Select Case True
                Case TypeOf c Is NullableConstraintDefinition
                    nullable = DirectCast(c, NullableConstraintDefinition).Nullable
                Case TypeOf c Is UniqueConstraintDefinition
                    If DirectCast(c, UniqueConstraintDefinition).IsPrimaryKey Then pk = True Else unique = True
                Case TypeOf c Is DefaultConstraintDefinition
                    def = DirectCast(c, DefaultConstraintDefinition).Expression
                Case Else
                    Throw Fail(40000, "CHECK and FOREIGN KEY constraints are not supported by the SQL Server stand-in.")
            End Select
        Next
        If pk OrElse forceNotNull Then nullable = False
        info = New ColumnInfo() With {.Name = cd.ColumnIdentifier.Value, .Type = t, .Nullable = nullable}
        Dim sb As New StringBuilder(Q(cd.ColumnIdentifier.Value) & " " & t.StorageDeclaration())
        If Not nullable Then sb.Append(" NOT NULL")
        If pk Then sb.Append(" PRIMARY KEY")
        ' SQLite's UNIQUE lets many rows hold NULL in the column, whereas a SQL Server unique
        ' constraint treats NULLs as equal and allows only one.
        If unique Then sb.Append(" UNIQUE")
        If def IsNot Nothing Then
            Dim x = Expr(def, New Scope(Nothing))
            sb.Append(" DEFAULT (").Append(Store(x, info)).Append(")")
        End If
        Return sb.ToString()
    End Function

    Private Shared Function CatalogRow(table As String, c As ColumnInfo, ordinal As Integer) As String
        Return "INSERT INTO __tsql_columns (table_name, column_name, ordinal, type, nullable) VALUES (" & Lit(table) & ", " & Lit(c.Name) & ", " & ordinal & ", " & Lit(c.Type.Code()) & ", " & If(c.Nullable, 1, 0) & ")"
    End Function

    Private Shared Function ObjectRow(id As Long, name As String, type As String, parent As Long) As String
        Return "INSERT INTO __tsql_objects (object_id, name, type, parent_id) VALUES (" & id & ", " & Lit(name) & ", " & Lit(type) & ", " & If(parent = 0, "NULL", parent.ToString(Inv)) & ")"
    End Function

    Private Sub CreateTable(s As CreateTableStatement, plan As Plan)
        Dim name = s.SchemaObjectName.BaseIdentifier.Value
        ' The schema of the new name is not used here, so CREATE TABLE x.T creates table T, unlike
        ' SQL Server, which creates T in schema x.
        If db.ObjectExists(name) Then Throw Fail(2714, "There is already an object named '" & name & "' in the database.")
        Dim defs As New List(Of String)
        Dim infos As New List(Of ColumnInfo)
        Dim pkCols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each tc In s.Definition.TableConstraints
            Dim u = TryCast(tc, UniqueConstraintDefinition)
            If u IsNot Nothing AndAlso u.IsPrimaryKey Then
                For Each c In u.Columns
                    pkCols.Add(c.Column.MultiPartIdentifier.Identifiers.Last().Value)
                Next
            End If
        Next
        For Each cd In s.Definition.ColumnDefinitions
            Dim info As ColumnInfo = Nothing
            defs.Add(ColumnDef(cd, pkCols.Contains(cd.ColumnIdentifier.Value), info))
            If infos.Any(Function(i) String.Equals(i.Name, info.Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw Fail(2705, "Column names in each table must be unique. Column name '" & info.Name & "' in table '" & name & "' is specified more than once.")
            End If
            infos.Add(info)
        Next
        Dim id = db.NextObjectId()
        Dim objects As New List(Of String) From {ObjectRow(id, name, "U", 0)}
        Dim k = 0
        For Each tc In s.Definition.TableConstraints
            Dim u = TryCast(tc, UniqueConstraintDefinition)
            If u Is Nothing Then Throw Fail(40000, "CHECK and FOREIGN KEY constraints are not supported by the SQL Server stand-in.")
            Dim cols = u.Columns.Select(Function(c) c.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList()
            For Each c In cols
                If Not infos.Any(Function(i) String.Equals(i.Name, c, StringComparison.OrdinalIgnoreCase)) Then Throw Fail(1911, "Column name '" & c & "' does not exist in the target table or view.")
            Next
            defs.Add(If(u.IsPrimaryKey, "PRIMARY KEY (", "UNIQUE (") & String.Join(", ", cols.Select(Function(c) Q(c))) & ")")
            k += 1
            ' Unnamed constraints are named PK__table__n or UQ__table__n here, whereas SQL Server
            ' adds a generated hexadecimal suffix, so the names differ.
            Dim cname = If(u.ConstraintIdentifier IsNot Nothing, u.ConstraintIdentifier.Value, If(u.IsPrimaryKey, "PK__", "UQ__") & name & "__" & k)
            objects.Add(ObjectRow(id + k, cname, If(u.IsPrimaryKey, "PK", "UQ"), id))
        Next
        plan.Steps.Add([Step]("CREATE TABLE " & Q(name) & " (" & String.Join(", ", defs) & ")"))
        For Each o In objects
            plan.Steps.Add([Step](o))
        Next
        For i = 0 To infos.Count - 1
            plan.Steps.Add([Step](CatalogRow(name, infos(i), i + 1)))
        Next
    End Sub

    Private Sub AlterTableAdd(s As AlterTableAddTableElementStatement, plan As Plan)
        Dim t = db.GetTable(s.SchemaObjectName.BaseIdentifier.Value)
        If t Is Nothing Then Throw Fail(4902, "Cannot find the object """ & s.SchemaObjectName.BaseIdentifier.Value & """ because it does not exist or you do not have permissions.")
        Dim ordinal = t.Columns.Count
        For Each cd In s.Definition.ColumnDefinitions
            If t.Find(cd.ColumnIdentifier.Value) IsNot Nothing Then
                Throw Fail(2705, "Column names in each table must be unique. Column name '" & cd.ColumnIdentifier.Value & "' in table '" & t.Name & "' is specified more than once.")
            End If
            Dim info As ColumnInfo = Nothing
            Dim def = ColumnDef(cd, False, info)
            ordinal += 1
            plan.Steps.Add([Step]("ALTER TABLE " & Q(t.Name) & " ADD COLUMN " & def))
            plan.Steps.Add([Step](CatalogRow(t.Name, info, ordinal)))
        Next
        Dim k = 0
        For Each tc In s.Definition.TableConstraints
            Dim u = TryCast(tc, UniqueConstraintDefinition)
            If u Is Nothing Then Throw Fail(40000, "CHECK and FOREIGN KEY constraints are not supported by the SQL Server stand-in.")
            Dim cname = If(u.ConstraintIdentifier IsNot Nothing, u.ConstraintIdentifier.Value, If(u.IsPrimaryKey, "PK__", "UQ__") & t.Name)
            If db.ObjectExists(cname) Then Throw Fail(2714, "There is already an object named '" & cname & "' in the database.")
            Dim cols = u.Columns.Select(Function(c) Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))
            ' The constraint becomes a SQLite unique index, which allows many NULLs, and a PRIMARY
            ' KEY added this way leaves its columns nullable, whereas SQL Server requires NOT NULL
            ' columns for a primary key and allows one NULL under a unique constraint.
            plan.Steps.Add([Step]("CREATE UNIQUE INDEX " & Q(cname) & " ON " & Q(t.Name) & " (" & String.Join(", ", cols) & ")"))
            k += 1
            plan.Steps.Add([Step](ObjectRow(db.NextObjectId() + k, cname, If(u.IsPrimaryKey, "PK", "UQ"), t.ObjectId)))
        Next
    End Sub

    ''' <summary>ALTER TABLE … DROP COLUMN: the column leaves the table and the catalog, the later ones move up.</summary>
    Private Sub AlterTableDrop(s As AlterTableDropTableElementStatement, plan As Plan)
        Dim t = db.GetTable(s.SchemaObjectName.BaseIdentifier.Value)
        If t Is Nothing Then Throw Fail(4902, "Cannot find the object """ & s.SchemaObjectName.BaseIdentifier.Value & """ because it does not exist or you do not have permissions.")
        Dim quedan = t.Columns.Select(Function(c) c.Name).ToList()
        Dim tipo = TableElementType.NotSpecified
        For Each el In s.AlterTableDropTableElements
            ' An element without its keyword (DROP COLUMN a, b) is of the kind before it.
            If el.TableElementType <> TableElementType.NotSpecified Then tipo = el.TableElementType
            If tipo <> TableElementType.Column Then Throw Fail(40000, "Only columns are dropped by the SQL Server stand-in.")
            Dim i = quedan.FindIndex(Function(n) String.Equals(n, el.Name.Value, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw Fail(4924, "ALTER TABLE DROP COLUMN failed because column '" & el.Name.Value & "' does not exist in table '" & t.Name & "'.")
            plan.Steps.Add([Step]("ALTER TABLE " & Q(t.Name) & " DROP COLUMN " & Q(quedan(i))))
            plan.Steps.Add([Step]("DELETE FROM __tsql_columns WHERE table_name = " & Lit(t.Name) & " AND column_name = " & Lit(quedan(i))))
            plan.Steps.Add([Step]("UPDATE __tsql_columns SET ordinal = ordinal - 1 WHERE table_name = " & Lit(t.Name) & " AND ordinal > " & (i + 1)))
            quedan.RemoveAt(i)
        Next
    End Sub

    Private Sub DropTable(s As DropTableStatement, plan As Plan)
        For Each o In s.Objects
            Dim t = db.GetTable(o.BaseIdentifier.Value)
            If t Is Nothing Then
                If s.IsIfExists Then Continue For
                Throw Fail(3701, "Cannot drop the table '" & o.BaseIdentifier.Value & "', because it does not exist or you do not have permission.", 11)
            End If
            plan.Steps.Add([Step]("DROP TABLE " & Q(t.Name)))
            plan.Steps.Add([Step]("DELETE FROM __tsql_columns WHERE table_name = " & Lit(t.Name)))
            plan.Steps.Add([Step]("DELETE FROM __tsql_objects WHERE object_id = " & t.ObjectId & " OR parent_id = " & t.ObjectId))
        Next
    End Sub

    Private Sub CreateIndex(s As CreateIndexStatement, plan As Plan)
        Dim t = db.GetTable(s.OnName.BaseIdentifier.Value)
        If t Is Nothing Then Throw Fail(1088, "Cannot find the object """ & s.OnName.BaseIdentifier.Value & """ because it does not exist or you do not have permissions.")
        Dim cols As New List(Of String)
        ' INCLUDE columns and a WHERE filter on the index are not read here, whereas SQL Server
        ' builds them into the index.
        For Each c In s.Columns
            Dim name = c.Column.MultiPartIdentifier.Identifiers.Last().Value
            If t.Find(name) Is Nothing Then Throw Fail(1911, "Column name '" & name & "' does not exist in the target table or view.")
            cols.Add(Q(name) & If(c.SortOrder = SortOrder.Descending, " DESC", ""))
        Next
        ' Index names are checked against every object in the database here, whereas SQL Server
        ' requires an index name to be unique only within its table, so a name used on another
        ' table is refused here but accepted there.
        If db.ObjectExists(s.Name.Value) Then Throw Fail(1913, "The operation failed because an index or statistics with name '" & s.Name.Value & "' already exists on table '" & t.Name & "'.")
        plan.Steps.Add([Step]("CREATE " & If(s.Unique, "UNIQUE ", "") & "INDEX " & Q(s.Name.Value) & " ON " & Q(t.Name) & " (" & String.Join(", ", cols) & ")"))
        plan.Steps.Add([Step](ObjectRow(db.NextObjectId(), s.Name.Value, "IX", t.ObjectId)))
    End Sub
End Class
