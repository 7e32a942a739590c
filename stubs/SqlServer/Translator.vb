' Stand-in for Microsoft SQL Server: turns parsed T-SQL into PostgreSQL SQL. It binds every
' name against the catalog (db..T, unqualified names, aliases, derived tables, correlated
' subqueries), infers SQL Server types and applies SQL Server's rules: implicit conversions
' by type precedence ('' is 0 or 1900-01-01), + as concatenation only between strings,
' case- and trailing-space-insensitive text comparison, ISNULL typed by its first argument,
' TOP as LIMIT, COUNT as int, and variables inlined as typed literals.
Imports System.Globalization

''' <summary>A translated expression: PostgreSQL text and its SQL Server type.</summary>
Public Class TExpr
    Public Sql As String
    Public Type As SqlType
    Public IsColumn As Boolean
    Public Sub New(sql As String, type As SqlType, Optional isColumn As Boolean = False)
        Me.Sql = sql : Me.Type = type : Me.IsColumn = isColumn
    End Sub
End Class

Public Class Variable
    Public Name As String
    Public Type As SqlType
    Public Value As Object          ' Nothing for NULL
    Public PgRef As String          ' $n inside a function body
End Class

''' <summary>What lasts for a connection: the current database and SCOPE_IDENTITY().</summary>
Public Class SessionState
    Public CurrentDb As String
    Public LastIdentity As Object
End Class

''' <summary>A FROM source: a table or a derived table, and the columns it offers.</summary>
Public Class Source
    Public RefName As String
    Public TableName As String
    Public Columns As List(Of ColInfo)
    Public Function Matches(qualifier As String) As Boolean
        Return String.Equals(qualifier, RefName, StringComparison.OrdinalIgnoreCase) OrElse
               (TableName IsNot Nothing AndAlso String.Equals(qualifier, TableName, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

Public Class Scope
    Public Sources As New List(Of Source)
    Public Parent As Scope
End Class

''' <summary>One select-list entry after translation.</summary>
Public Class OutCol
    Public Name As String
    Public Te As TExpr
    Public StarSql As String
    Public StarCols As List(Of ColInfo)
    Public Explicit As Boolean
    Public AssignVar As String
End Class

Public Class CoreResult
    Public Distinct As Boolean
    Public Items As New List(Of OutCol)
    Public FromSql As String
    Public WhereSql As String
    Public GroupSql As String
    Public HavingSql As String
    Public OrderSql As String
    Public Limit As String

    Public Function Columns() As List(Of ColInfo)
        Dim list As New List(Of ColInfo)
        For Each it In Items
            If it.StarCols IsNot Nothing Then
                list.AddRange(it.StarCols)
            Else
                list.Add(New ColInfo(If(it.Name, ""), it.Te.Type))
            End If
        Next
        Return list
    End Function
End Class

Public Class QResult
    Public Sql As String
    Public Columns As List(Of ColInfo)
End Class

Public Enum PlanKind
    Rows
    Dml
    Assign
    None
End Enum

''' <summary>A statement ready for PostgreSQL.</summary>
Public Class Plan
    Public Kind As PlanKind
    Public Sql As String
    Public CurCmd As Integer
    Public Returning As Boolean
    Public Targets As New List(Of Variable)
End Class

Public Class Translator
    ''' <summary>Result columns with no name get this prefix; the TDS layer sends them as ''.</summary>
    Public Const NoName As String = "__noname"
    Private ReadOnly state As SessionState
    Private ReadOnly vars As Dictionary(Of String, Variable)
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub New(state As SessionState, vars As Dictionary(Of String, Variable))
        Me.state = state
        Me.vars = vars
    End Sub

    ' =========================================================================================
    ' Statements
    ' =========================================================================================
    Public Function Translate(s As Stmt) As Plan
        Select Case True
            Case TypeOf s Is SelectStmt
                Dim q = DirectCast(s, SelectStmt).Query
                If q.Cores.Count = 1 AndAlso q.Cores(0).Items.Any(Function(i) i.AssignVar IsNot Nothing) Then Return TranslateAssign(q)
                Return New Plan With {.Kind = PlanKind.Rows, .Sql = TranslateQuery(q, Nothing, True).Sql, .CurCmd = &HC1}
            Case TypeOf s Is InsertStmt : Return TranslateInsert(DirectCast(s, InsertStmt))
            Case TypeOf s Is UpdateStmt : Return TranslateUpdate(DirectCast(s, UpdateStmt))
            Case TypeOf s Is DeleteStmt
                Dim d = DirectCast(s, DeleteStmt)
                Dim sc As New Scope
                Dim target = AddTable(d.Table, sc)
                Dim sql = "DELETE FROM " & target
                If d.Where IsNot Nothing Then sql &= " WHERE " & Tx(d.Where, sc).Sql
                Return New Plan With {.Kind = PlanKind.Dml, .Sql = sql, .CurCmd = &HC4}
            Case Else
                Return New Plan With {.Kind = PlanKind.None}
        End Select
    End Function

    ''' <summary>SELECT of one expression converted to a type (SET @v = .., DECLARE @v = ..).</summary>
    Public Function TranslateScalar(e As Expr, target As SqlType) As String
        Return "SELECT " & Conv(Tx(e, New Scope), target, True)
    End Function

    Public Function FindVar(name As String) As Variable
        Dim v As Variable = Nothing
        If vars.TryGetValue(name, v) Then Return v
        Throw New TsqlException(137, $"Must declare the scalar variable ""{name}"".")
    End Function

    Private Function TranslateAssign(query As QueryExpr) As Plan
        Dim core = query.Cores(0)
        Dim plan As New Plan With {.Kind = PlanKind.Assign}
        Dim cr = TranslateCore(core, Nothing, query.OrderBy)
        Dim items As New List(Of String)
        For Each it In cr.Items
            If it.AssignVar Is Nothing Then Throw New TsqlException(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.")
            Dim v = FindVar(it.AssignVar)
            plan.Targets.Add(v)
            items.Add(Conv(it.Te, v.Type, True))
        Next
        plan.Sql = AssembleCore(cr, items)
        Return plan
    End Function

    Private Function TranslateInsert(ins As InsertStmt) As Plan
        Dim tbl = ResolveTable(ins.Table.Parts)
        Dim cols As New List(Of ColInfo)
        If ins.Columns.Count = 0 Then
            cols.AddRange(tbl.Columns.Where(Function(c) Not c.Identity))
        Else
            For Each name In ins.Columns
                cols.Add(FindColumn(tbl, name))
            Next
        End If
        Dim sql = "INSERT INTO " & tbl.QualifiedName & " (" & String.Join(", ", cols.Select(Function(c) Q(c.Name))) & ") "
        If ins.Query Is Nothing Then
            Dim rows As New List(Of String)
            For Each row In ins.Rows
                ' Whichever side is shorter, this raises 110. SQL Server raises 110 only when
                ' there are more values than columns, and 109 when there are fewer.
                If row.Count <> cols.Count Then Throw New TsqlException(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.")
                rows.Add("(" & String.Join(", ", row.Select(Function(e, i) ConvLoose(Tx(e, New Scope), cols(i).Type))) & ")")
            Next
            sql &= "VALUES " & String.Join(", ", rows)
        Else
            Dim qr = TranslateQuery(ins.Query, Nothing, False)
            ' Error 120 likewise covers both cases here. SQL Server raises 121 when the select
            ' list has more items than the insert list.
            If qr.Columns.Count <> cols.Count Then Throw New TsqlException(120, "The select list for the INSERT statement contains fewer items than the insert list. The number of SELECT values must match the number of INSERT columns.")
            Dim names = Enumerable.Range(1, cols.Count).Select(Function(i) Q("c" & i)).ToList()
            sql &= "SELECT " & String.Join(", ", cols.Select(Function(c, i) ConvLoose(New TExpr(Q("__ins") & "." & names(i), qr.Columns(i).Type), c.Type))) &
                   " FROM (" & qr.Sql & ") AS " & Q("__ins") & " (" & String.Join(", ", names) & ")"
        End If
        Dim plan As New Plan With {.Kind = PlanKind.Dml, .CurCmd = &HC3}
        Dim identity = tbl.Columns.FirstOrDefault(Function(c) c.Identity)
        If identity IsNot Nothing Then
            sql &= " RETURNING " & Q(identity.Name)
            plan.Returning = True
        End If
        plan.Sql = sql
        Return plan
    End Function

    Private Function TranslateUpdate(u As UpdateStmt) As Plan
        Dim sc As New Scope
        Dim target = AddTable(u.Table, sc)
        Dim tbl = ResolveTable(u.Table.Parts)
        Dim sets = u.Sets.Select(Function(st)
                                     Dim col = FindColumn(tbl, st.Column)
                                     Return Q(col.Name) & " = " & ConvLoose(Tx(st.Value, sc), col.Type)
                                 End Function)
        Dim sql = "UPDATE " & target & " SET " & String.Join(", ", sets)
        If u.Where IsNot Nothing Then sql &= " WHERE " & Tx(u.Where, sc).Sql
        Return New Plan With {.Kind = PlanKind.Dml, .Sql = sql, .CurCmd = &HC5}
    End Function

    ' =========================================================================================
    ' Names
    ' =========================================================================================

    ''' <summary>db..T and db.dbo.T name a database (schema); dbo.T is dbo, then the current
    ''' database; a bare T is the current database, then dbo.</summary>
    Public Function ResolveTable(parts As List(Of String)) As TableInfo
        Dim name = parts.Last()
        Dim current = SchemaOf(state.CurrentDb)
        Dim schemas As New List(Of String)
        If parts.Count = 1 Then
            schemas.AddRange({current, "dbo"})
        ElseIf parts.Count = 2 Then
            schemas.AddRange({SchemaOf(parts(0)), current})
        Else
            Dim db = parts(parts.Count - 3)
            ' With three or more parts, only the database part and the name are used, so db.x.T
            ' finds the same table as db..T. SQL Server would look in schema x of that database.
            schemas.AddRange({If(db = "", current, SchemaOf(db)), "dbo"})
        End If
        For Each s In schemas
            Dim t = Catalog.FindTable(s, name)
            If t IsNot Nothing Then Return t
        Next
        Throw New TsqlException(208, $"Invalid object name '{String.Join(".", parts)}'.")
    End Function

    Private Function FindColumn(tbl As TableInfo, name As String) As ColInfo
        Dim c = tbl.Columns.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
        If c Is Nothing Then Throw New TsqlException(207, $"Invalid column name '{name}'.")
        Return c
    End Function

    ''' <summary>Adds a named table to the scope and returns its FROM text.</summary>
    Private Function AddTable(t As NamedTable, sc As Scope) As String
        Dim tbl = ResolveTable(t.Parts)
        Dim ref = If(t.Alias, tbl.Name)
        sc.Sources.Add(New Source With {.RefName = ref, .TableName = tbl.Name, .Columns = tbl.Columns})
        Return tbl.QualifiedName & " AS " & Q(ref)
    End Function

    ''' <summary>Binds a column reference, innermost scope first.</summary>
    Private Function ResolveColumn(parts As List(Of String), sc As Scope) As TExpr
        Dim name = parts.Last()
        Dim qualifier = If(parts.Count >= 2, parts(parts.Count - 2), Nothing)
        Dim s = sc
        While s IsNot Nothing
            Dim found As Source = Nothing
            Dim col As ColInfo = Nothing
            For Each src In s.Sources
                If qualifier IsNot Nothing AndAlso Not src.Matches(qualifier) Then Continue For
                Dim c = src.Columns.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then Continue For
                If found IsNot Nothing Then Throw New TsqlException(209, $"Ambiguous column name '{name}'.")
                found = src : col = c
            Next
            If found IsNot Nothing Then Return New TExpr(Q(found.RefName) & "." & Q(col.Name), col.Type, True)
            s = s.Parent
        End While
        If qualifier IsNot Nothing Then Throw New TsqlException(4104, $"The multi-part identifier ""{String.Join(".", parts)}"" could not be bound.")
        Throw New TsqlException(207, $"Invalid column name '{name}'.")
    End Function

    ' =========================================================================================
    ' Queries
    ' =========================================================================================
    Public Function TranslateQuery(query As QueryExpr, parent As Scope, topLevel As Boolean) As QResult
        If query.Cores.Count = 1 Then
            Dim cr = TranslateCore(query.Cores(0), parent, query.OrderBy)
            Return New QResult With {.Sql = AssembleCore(cr, ItemTexts(cr, Nothing, topLevel)), .Columns = cr.Columns()}
        End If
        Dim cores = query.Cores.Select(Function(c) TranslateCore(c, parent, Nothing)).ToList()
        ' UNION columns take the highest type of each position, as in SQL Server.
        Dim types As List(Of SqlType) = Nothing
        Dim first = cores(0).Columns()
        If cores.All(Function(c) c.Items.All(Function(i) i.StarCols Is Nothing) AndAlso c.Items.Count = first.Count) Then
            types = first.Select(Function(col, i) cores.Select(Function(c) c.Items(i).Te.Type).Aggregate(Function(a, b) SqlType.Higher(a, b))).ToList()
            first = first.Select(Function(col, i) New ColInfo(col.Name, types(i))).ToList()
        End If
        Dim parts As New List(Of String)
        For i = 0 To cores.Count - 1
            If i > 0 Then parts.Add(query.Ops(i - 1))
            parts.Add("(" & AssembleCore(cores(i), ItemTexts(cores(i), types, topLevel)) & ")")
        Next
        Dim sql = String.Join(" ", parts)
        If query.OrderBy.Count > 0 Then
            Dim names = cores(0).Items.Select(Function(it, i) If(it.Name, NoName & i)).ToList()
            sql &= " ORDER BY " & String.Join(", ", query.OrderBy.Select(Function(o)
                Dim text As String
                Dim n = TryCast(o.Value, NameExpr)
                Dim l = TryCast(o.Value, LitExpr)
                If n IsNot Nothing AndAlso names.Any(Function(x) String.Equals(x, n.Parts.Last(), StringComparison.OrdinalIgnoreCase)) Then
                    text = Q(names.First(Function(x) String.Equals(x, n.Parts.Last(), StringComparison.OrdinalIgnoreCase)))
                ElseIf l IsNot Nothing AndAlso Not l.IsString Then
                    text = l.Value
                Else
                    Throw New TsqlException(104, "ORDER BY items must appear in the select list if the statement contains a UNION, INTERSECT or EXCEPT operator.")
                End If
                Return text & OrderSuffix(o.Desc)
            End Function))
        End If
        Return New QResult With {.Sql = sql, .Columns = first}
    End Function

    ''' <summary>SQL Server sorts NULLs first in ascending order, PostgreSQL last.</summary>
    Private Shared Function OrderSuffix(desc As Boolean) As String
        Return If(desc, " DESC NULLS LAST", " ASC NULLS FIRST")
    End Function

    Private Function TranslateCore(c As SelectCore, parent As Scope, orderBy As List(Of OrderItem)) As CoreResult
        Dim sc As New Scope With {.Parent = parent}
        Dim cr As New CoreResult With {.Distinct = c.Distinct}
        If c.From.Count > 0 Then cr.FromSql = String.Join(", ", c.From.Select(Function(f) TxSource(f, sc, parent)))
        For Each it In c.Items
            Dim star = TryCast(it.Value, StarExpr)
            If star IsNot Nothing Then
                Dim srcs = sc.Sources.Where(Function(s) star.Qualifier Is Nothing OrElse s.Matches(star.Qualifier)).ToList()
                ' A bare * with no FROM clause also reaches this throw, with an empty name in the
                ' message. SQL Server raises 263 (Must specify table to select from) in that case.
                If srcs.Count = 0 Then Throw New TsqlException(4104, $"The multi-part identifier ""{star.Qualifier}"" could not be bound.")
                cr.Items.Add(New OutCol With {
                    .StarSql = If(star.Qualifier Is Nothing, "*", Q(srcs(0).RefName) & ".*"),
                    .StarCols = srcs.SelectMany(Function(s) s.Columns).ToList()})
                Continue For
            End If
            Dim te = Tx(it.Value, sc)
            Dim name = it.Alias
            Dim n = TryCast(it.Value, NameExpr)
            If name Is Nothing AndAlso n IsNot Nothing Then name = n.Parts.Last()
            cr.Items.Add(New OutCol With {.Te = te, .Name = name, .Explicit = it.Alias IsNot Nothing, .AssignVar = it.AssignVar})
        Next
        If c.Where IsNot Nothing Then cr.WhereSql = Tx(c.Where, sc).Sql
        If c.GroupBy.Count > 0 Then cr.GroupSql = String.Join(", ", c.GroupBy.Select(Function(g) Tx(g, sc).Sql))
        If c.Having IsNot Nothing Then cr.HavingSql = Tx(c.Having, sc).Sql
        If orderBy IsNot Nothing AndAlso orderBy.Count > 0 Then
            cr.OrderSql = String.Join(", ", orderBy.Select(Function(o) OrderItemSql(o, sc, cr, c.Distinct) & OrderSuffix(o.Desc)))
        End If
        If c.Top IsNot Nothing Then cr.Limit = Tx(c.Top, sc).Sql
        Return cr
    End Function

    ''' <summary>ORDER BY: a select-list alias first, then a position, then any expression.
    ''' Text sorts in Turkish order (not under DISTINCT, where it must match the select list).</summary>
    Private Function OrderItemSql(o As OrderItem, sc As Scope, cr As CoreResult, distinct As Boolean) As String
        Dim n = TryCast(o.Value, NameExpr)
        If n IsNot Nothing AndAlso n.Parts.Count = 1 Then
            Dim it = cr.Items.FirstOrDefault(Function(x) x.Explicit AndAlso String.Equals(x.Name, n.Parts(0), StringComparison.OrdinalIgnoreCase))
            If it IsNot Nothing Then Return Q(it.Name)
        End If
        Dim l = TryCast(o.Value, LitExpr)
        If l IsNot Nothing AndAlso Not l.IsString AndAlso Not l.IsNull Then Return l.Value
        Dim te = Tx(o.Value, sc)
        If te.Type.K = Kind.Text AndAlso Not distinct Then Return te.Sql & " COLLATE ""tr-x-icu"""
        Return te.Sql
    End Function

    ''' <summary>The select-list texts of a core, converted to UNION types when given.</summary>
    Private Function ItemTexts(cr As CoreResult, types As List(Of SqlType), topLevel As Boolean) As List(Of String)
        Dim list As New List(Of String)
        For i = 0 To cr.Items.Count - 1
            Dim it = cr.Items(i)
            If it.StarSql IsNot Nothing Then
                list.Add(it.StarSql)
                Continue For
            End If
            Dim sql = it.Te.Sql
            If types IsNot Nothing Then
                sql = Conv(it.Te, types(i))
            ElseIf it.Te.Type.K = Kind.Null Then
                sql = "CAST(" & sql & " AS integer)"
            ElseIf topLevel AndAlso Not it.Te.IsColumn AndAlso it.Te.Type.K = Kind.Numeric AndAlso it.Te.Type.P > 0 Then
                sql = "CAST(" & sql & " AS " & it.Te.Type.PgName() & ")"
            End If
            list.Add(sql & " AS " & Q(If(it.Name, NoName & i)))
        Next
        Return list
    End Function

    Private Shared Function AssembleCore(cr As CoreResult, items As List(Of String)) As String
        Dim sql = "SELECT " & If(cr.Distinct, "DISTINCT ", "") & String.Join(", ", items)
        If cr.FromSql IsNot Nothing Then sql &= " FROM " & cr.FromSql
        If cr.WhereSql IsNot Nothing Then sql &= " WHERE " & cr.WhereSql
        If cr.GroupSql IsNot Nothing Then sql &= " GROUP BY " & cr.GroupSql
        If cr.HavingSql IsNot Nothing Then sql &= " HAVING " & cr.HavingSql
        If cr.OrderSql IsNot Nothing Then sql &= " ORDER BY " & cr.OrderSql
        If cr.Limit IsNot Nothing Then sql &= " LIMIT " & cr.Limit
        Return sql
    End Function

    ''' <summary>A FROM entry. Derived tables see only the outer query's scope, not their siblings.</summary>
    Private Function TxSource(f As TableSource, sc As Scope, parent As Scope) As String
        Dim nt = TryCast(f, NamedTable)
        If nt IsNot Nothing Then Return AddTable(nt, sc)
        Dim d = TryCast(f, DerivedTable)
        If d IsNot Nothing Then
            Dim qr = TranslateQuery(d.Query, parent, False)
            sc.Sources.Add(New Source With {.RefName = d.Alias, .Columns = qr.Columns})
            Return "(" & qr.Sql & ") AS " & Q(d.Alias)
        End If
        Dim j = DirectCast(f, JoinSource)
        Dim sql = TxSource(j.Left, sc, parent) & " " & j.JoinType & " JOIN " & TxSource(j.Right, sc, parent)
        If j.OnExpr IsNot Nothing Then sql &= " ON " & Tx(j.OnExpr, sc).Sql
        Return sql
    End Function

    ' =========================================================================================
    ' Conversions
    ' =========================================================================================

    ''' <summary>Converts to a type the way SQL Server converts implicitly (or with CAST when
    ''' explicit): text to number treats '' as 0, text to datetime treats '' as 1900-01-01.</summary>
    Public Function Conv(te As TExpr, t As SqlType, Optional explicitCast As Boolean = False) As String
        Dim f = te.Type.K
        Dim x = te.Sql
        If f = Kind.Null Then Return "CAST(" & x & " AS " & t.PgName() & ")"
        If f = t.K Then
            If t.K = Kind.Numeric AndAlso t.P > 0 AndAlso (te.Type.P <> t.P OrElse te.Type.S <> t.S) Then Return "CAST(" & x & " AS " & t.PgName() & ")"
            If t.K = Kind.Text AndAlso explicitCast AndAlso t.Len > 0 Then Return "CAST(" & x & " AS " & t.PgName() & ")"
            Return x
        End If
        Select Case t.K
            Case Kind.Text
                If f = Kind.Bit Then Return "CAST(CAST(" & x & " AS integer) AS " & t.PgName() & ")"
                If f = Kind.Binary Then Return "convert_from(" & x & ", 'UTF8')"
                Return "CAST(" & x & " AS " & t.PgName() & ")"
            Case Kind.Int, Kind.BigInt
                If f = Kind.Text Then Return If(t.K = Kind.Int, "tsql.to_int(" & x & ")", "CAST(trunc(tsql.to_num(" & x & ")) AS bigint)")
                If f = Kind.Numeric OrElse f = Kind.Float Then Return "CAST(trunc(" & x & ") AS " & t.PgName() & ")"
                Return "CAST(" & x & " AS " & t.PgName() & ")"
            Case Kind.Numeric, Kind.Float
                If f = Kind.Text Then Return "CAST(tsql.to_num(" & x & ") AS " & t.PgName() & ")"
                If f = Kind.Bit Then Return "CAST(CAST(" & x & " AS integer) AS " & t.PgName() & ")"
                Return "CAST(" & x & " AS " & t.PgName() & ")"
            Case Kind.DateTime
                If f = Kind.Text Then Return "tsql.to_dt(" & x & ")"
                If te.Type.IsNumber Then Return "(TIMESTAMP '1900-01-01' + (" & x & ") * INTERVAL '1 day')"
                Return "CAST(" & x & " AS timestamp(3))"
            Case Kind.Bit
                If f = Kind.Text Then Return "tsql.to_bit(" & x & ")"
                If te.Type.IsNumber Then Return "((" & x & ") <> 0)"
                Return "CAST(" & x & " AS boolean)"
            Case Kind.Binary
                If f = Kind.Text Then Return "convert_to(" & x & ", 'UTF8')"
                Return "CAST(" & x & " AS bytea)"
        End Select
        Return x
    End Function

    ''' <summary>Like Conv, but leaves number-to-number to PostgreSQL, which mixes them itself.</summary>
    Public Function ConvLoose(te As TExpr, t As SqlType) As String
        If IsPlainNumber(te.Type.K) AndAlso IsPlainNumber(t.K) Then Return te.Sql
        Return Conv(te, t)
    End Function

    Private Shared Function IsPlainNumber(k As Kind) As Boolean
        Return k = Kind.Int OrElse k = Kind.BigInt OrElse k = Kind.Numeric OrElse k = Kind.Float
    End Function

    ''' <summary>A .NET value as a typed PostgreSQL literal.</summary>
    Public Function Literal(value As Object, t As SqlType) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return "CAST(NULL AS " & t.PgName() & ")"
        Select Case t.K
            Case Kind.Int, Kind.BigInt
                Return "CAST(" & Convert.ToInt64(value, Inv).ToString(Inv) & " AS " & t.PgName() & ")"
            Case Kind.Numeric
                Return "CAST(" & Convert.ToDecimal(value, Inv).ToString(Inv) & " AS " & t.PgName() & ")"
            Case Kind.Float
                Return "CAST(" & Lit(Convert.ToDouble(value, Inv).ToString("R", Inv)) & " AS double precision)"
            Case Kind.DateTime
                Return "CAST(" & Lit(Convert.ToDateTime(value, Inv).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)) & " AS timestamp(3))"
            Case Kind.Bit
                Return If(Convert.ToBoolean(value, Inv), "true", "false")
            Case Kind.Binary
                Return "CAST(" & Lit("\x" & Convert.ToHexString(DirectCast(value, Byte()))) & " AS bytea)"
            Case Else
                Return "CAST(" & Lit(Convert.ToString(value, Inv)) & " AS text)"
        End Select
    End Function

    ' =========================================================================================
    ' Expressions
    ' =========================================================================================
    Public Function Tx(e As Expr, sc As Scope) As TExpr
        Select Case True
            Case TypeOf e Is LitExpr : Return TxLiteral(DirectCast(e, LitExpr))
            Case TypeOf e Is NameExpr : Return ResolveColumn(DirectCast(e, NameExpr).Parts, sc)
            Case TypeOf e Is VarExpr : Return TxVariable(DirectCast(e, VarExpr).Name)
            Case TypeOf e Is FuncExpr : Return TxFunc(DirectCast(e, FuncExpr), sc)
            Case TypeOf e Is CastExpr
                Dim c = DirectCast(e, CastExpr)
                Return New TExpr(Conv(Tx(c.Value, sc), c.Target, True), c.Target)
            Case TypeOf e Is CaseExpr : Return TxCase(DirectCast(e, CaseExpr), sc)
            Case TypeOf e Is UnaryExpr
                Dim u = DirectCast(e, UnaryExpr)
                Dim o = Tx(u.Operand, sc)
                If u.Op = "NOT" Then Return New TExpr("(NOT " & o.Sql & ")", SqlType.BitT)
                If u.Op = "~" Then Return New TExpr("(~" & o.Sql & ")", o.Type)
                If o.Type.K = Kind.Text Then o = New TExpr(Conv(o, SqlType.NumT), SqlType.NumT)
                Return New TExpr("(" & u.Op & o.Sql & ")", o.Type)
            Case TypeOf e Is BinExpr : Return TxBinary(DirectCast(e, BinExpr), sc)
            Case TypeOf e Is LikeExpr
                Dim l = DirectCast(e, LikeExpr)
                Return New TExpr("(tsql.ci(" & Conv(Tx(l.Value, sc), SqlType.TextT) & ")" & If(l.Negated, " NOT", "") &
                                 " LIKE tsql.up(" & Conv(Tx(l.Pattern, sc), SqlType.TextT) & ") ESCAPE '')", SqlType.BitT)
            Case TypeOf e Is InExpr : Return TxIn(DirectCast(e, InExpr), sc)
            Case TypeOf e Is BetweenExpr
                Dim b = DirectCast(e, BetweenExpr)
                Dim v = Tx(b.Value, sc), lo = Tx(b.Low, sc), hi = Tx(b.High, sc)
                Dim sql As String
                If v.Type.IsTextLike AndAlso lo.Type.IsTextLike AndAlso hi.Type.IsTextLike Then
                    sql = Ci(v) & If(b.Negated, " NOT", "") & " BETWEEN " & Ci(lo) & " AND " & Ci(hi)
                Else
                    Dim t = SqlType.Higher(SqlType.Higher(v.Type, lo.Type), hi.Type)
                    sql = ConvLoose(v, t) & If(b.Negated, " NOT", "") & " BETWEEN " & ConvLoose(lo, t) & " AND " & ConvLoose(hi, t)
                End If
                Return New TExpr("(" & sql & ")", SqlType.BitT)
            Case TypeOf e Is IsNullExpr
                Dim n = DirectCast(e, IsNullExpr)
                Return New TExpr("(" & Tx(n.Value, sc).Sql & If(n.Negated, " IS NOT NULL)", " IS NULL)"), SqlType.BitT)
            Case TypeOf e Is ExistsExpr
                Return New TExpr("(EXISTS (" & TranslateQuery(DirectCast(e, ExistsExpr).Query, sc, False).Sql & "))", SqlType.BitT)
            Case TypeOf e Is SubqueryExpr
                Dim qr = TranslateQuery(DirectCast(e, SubqueryExpr).Query, sc, False)
                Return New TExpr("(" & qr.Sql & ")", If(qr.Columns.Count > 0, qr.Columns(0).Type, SqlType.NullT))
            Case Else
                Throw New TsqlException(102, "Incorrect syntax near '*'.")
        End Select
    End Function

    Private Function TxLiteral(l As LitExpr) As TExpr
        If l.IsNull Then Return New TExpr("NULL", SqlType.NullT)
        If l.IsString Then Return New TExpr(Lit(l.Value), New SqlType(Kind.Text))
        Dim v = l.Value
        If v.Contains("e") OrElse v.Contains("E") Then Return New TExpr("CAST(" & Lit(v) & " AS double precision)", SqlType.FloatT)
        If v.Contains(".") Then
            Dim digits = v.Replace(".", "").TrimStart("0"c).Length
            Dim scale = v.Length - v.IndexOf("."c) - 1
            Return New TExpr(v, New SqlType(Kind.Numeric, Math.Max(digits, scale), scale))
        End If
        Dim n As Long
        If Long.TryParse(v, n) Then
            If n <= Integer.MaxValue Then Return New TExpr(v, SqlType.IntT)
            ' A whole-number literal above the int range is typed bigint here. SQL Server types
            ' such a constant as numeric with scale 0, for example 3000000000 as numeric(10,0).
            Return New TExpr(v, SqlType.BigIntT)
        End If
        Return New TExpr(v, New SqlType(Kind.Numeric, v.Length, 0))
    End Function

    Private Function TxVariable(name As String) As TExpr
        Select Case name.ToUpperInvariant()
            ' @@IDENTITY gives the same stored value as SCOPE_IDENTITY() here. In SQL Server,
            ' @@IDENTITY also reflects identity values inserted by triggers, which
            ' SCOPE_IDENTITY() leaves out.
            Case "@@IDENTITY" : Return Identity()
        End Select
        Dim v = FindVar(name)
        If v.PgRef IsNot Nothing Then Return New TExpr(v.PgRef, v.Type)
        Return New TExpr(Literal(v.Value, v.Type), v.Type)
    End Function

    Private Function Identity() As TExpr
        Dim t As New SqlType(Kind.Numeric, 38, 0)
        Return New TExpr(Literal(state.LastIdentity, t), t)
    End Function

    Private Function Ci(te As TExpr) As String
        Return "tsql.ci(" & Conv(te, SqlType.TextT) & ")"
    End Function

    Private Function Compare(op As String, a As TExpr, b As TExpr) As TExpr
        If a.Type.IsTextLike AndAlso b.Type.IsTextLike Then
            Return New TExpr("(" & Ci(a) & " " & op & " " & Ci(b) & ")", SqlType.BitT)
        End If
        Dim t = SqlType.Higher(a.Type, b.Type)
        Return New TExpr("(" & ConvLoose(a, t) & " " & op & " " & ConvLoose(b, t) & ")", SqlType.BitT)
    End Function

    Private Function TxBinary(b As BinExpr, sc As Scope) As TExpr
        Dim l = Tx(b.Left, sc), r = Tx(b.Right, sc)
        Select Case b.Op
            Case "AND", "OR" : Return New TExpr("(" & l.Sql & " " & b.Op & " " & r.Sql & ")", SqlType.BitT)
            Case "=", "<>", "<", ">", "<=", ">=" : Return Compare(b.Op, l, r)
        End Select
        ' + joins strings when both sides are strings; otherwise it is arithmetic.
        If b.Op = "+" AndAlso l.Type.IsTextLike AndAlso r.Type.IsTextLike Then
            Return New TExpr("(" & Conv(l, SqlType.TextT) & " || " & Conv(r, SqlType.TextT) & ")", SqlType.TextT)
        End If
        If b.Op = "+" AndAlso l.Type.K = Kind.Binary AndAlso r.Type.K = Kind.Binary Then Return New TExpr("(" & l.Sql & " || " & r.Sql & ")", l.Type)
        If (b.Op = "+" OrElse b.Op = "-") AndAlso l.Type.K = Kind.DateTime AndAlso r.Type.IsNumber Then
            Return New TExpr("(" & l.Sql & " " & b.Op & " (" & r.Sql & ") * INTERVAL '1 day')", SqlType.DateT)
        End If
        Dim t = SqlType.Higher(l.Type, r.Type)
        If t.K = Kind.Text OrElse t.K = Kind.Null Then t = SqlType.NumT
        If t.K = Kind.Bit Then t = SqlType.IntT
        Dim op = If(b.Op = "^", "#", b.Op)
        Dim resultType = If(t.K = Kind.Numeric, SqlType.NumT, t)
        Return New TExpr("(" & ConvLoose(l, t) & " " & op & " " & ConvLoose(r, t) & ")", resultType)
    End Function

    Private Function TxCase(c As CaseExpr, sc As Scope) As TExpr
        Dim operand = If(c.Operand Is Nothing, Nothing, Tx(c.Operand, sc))
        Dim conds As New List(Of String)
        Dim results As New List(Of TExpr)
        For Each w In c.Whens
            If operand Is Nothing Then
                conds.Add(Tx(w.Cond, sc).Sql)
            Else
                conds.Add(Compare("=", operand, Tx(w.Cond, sc)).Sql)
            End If
            results.Add(Tx(w.Result, sc))
        Next
        Dim elseTe = If(c.ElseExpr Is Nothing, Nothing, Tx(c.ElseExpr, sc))
        Dim all As New List(Of TExpr)(results)
        If elseTe IsNot Nothing Then all.Add(elseTe)
        Dim t = all.Select(Function(x) x.Type).Aggregate(Function(a, b) SqlType.Higher(a, b))
        If t.K = Kind.Null Then t = SqlType.TextT
        Dim sql = "CASE"
        For i = 0 To conds.Count - 1
            sql &= " WHEN " & conds(i) & " THEN " & ConvLoose(results(i), t)
        Next
        If elseTe IsNot Nothing Then sql &= " ELSE " & ConvLoose(elseTe, t)
        Return New TExpr(sql & " END", t)
    End Function

    Private Function TxIn(ie As InExpr, sc As Scope) As TExpr
        Dim v = Tx(ie.Value, sc)
        Dim neg = If(ie.Negated, " NOT IN (", " IN (")
        If ie.Query IsNot Nothing Then
            Dim qr = TranslateQuery(ie.Query, sc, False)
            Dim ct = If(qr.Columns.Count > 0, qr.Columns(0).Type, SqlType.NullT)
            Dim inner = New TExpr(Q("__in") & "." & Q("c"), ct)
            Dim wrap = " FROM (" & qr.Sql & ") AS " & Q("__in") & " (" & Q("c") & "))"
            If v.Type.IsTextLike AndAlso ct.IsTextLike Then Return New TExpr("(" & Ci(v) & neg & "SELECT " & Ci(inner) & wrap & ")", SqlType.BitT)
            If IsPlainNumber(v.Type.K) AndAlso IsPlainNumber(ct.K) Then Return New TExpr("(" & v.Sql & neg & qr.Sql & "))", SqlType.BitT)
            Dim t = SqlType.Higher(v.Type, ct)
            Return New TExpr("(" & ConvLoose(v, t) & neg & "SELECT " & ConvLoose(inner, t) & wrap & ")", SqlType.BitT)
        End If
        Dim items = ie.List.Select(Function(x) Tx(x, sc)).ToList()
        If v.Type.IsTextLike AndAlso items.All(Function(x) x.Type.IsTextLike) Then
            Return New TExpr("(" & Ci(v) & neg & String.Join(", ", items.Select(Function(x) Ci(x))) & "))", SqlType.BitT)
        End If
        Dim tt = items.Select(Function(x) x.Type).Aggregate(v.Type, Function(a, b) SqlType.Higher(a, b))
        Return New TExpr("(" & ConvLoose(v, tt) & neg & String.Join(", ", items.Select(Function(x) ConvLoose(x, tt))) & "))", SqlType.BitT)
    End Function

    Private Function TxFunc(f As FuncExpr, sc As Scope) As TExpr
        If f.Parts.Count > 1 Then Return TxUserFunc(f, sc)
        Dim args = f.Args.Select(Function(a) Tx(a, sc)).ToList()
        Dim txt = Function(i As Integer) Conv(args(i), SqlType.TextT)
        Dim need = Sub(n As Integer)
                       If args.Count <> n Then Throw New TsqlException(174, $"The {f.Name.ToLowerInvariant()} function requires {n} argument(s).")
                   End Sub
        Select Case f.Name
            Case "ISNULL"
                need(2)
                Dim t = If(args(0).Type.K = Kind.Null, args(1).Type, args(0).Type)
                Return New TExpr("COALESCE(" & ConvLoose(args(0), t) & ", " & ConvLoose(args(1), t) & ")", t)
            Case "COALESCE"
                Dim t = args.Select(Function(a) a.Type).Aggregate(Function(a, b) SqlType.Higher(a, b))
                Return New TExpr("COALESCE(" & String.Join(", ", args.Select(Function(a) ConvLoose(a, t))) & ")", t)
            Case "NULLIF"
                need(2)
                Return New TExpr("NULLIF(" & args(0).Sql & ", " & ConvLoose(args(1), args(0).Type) & ")", args(0).Type)
            Case "UPPER" : need(1) : Return New TExpr("tsql.up(" & txt(0) & ")", SqlType.TextT)
            Case "LOWER" : need(1) : Return New TExpr("tsql.low(" & txt(0) & ")", SqlType.TextT)
            Case "LTRIM", "RTRIM" : need(1) : Return New TExpr(f.Name.ToLowerInvariant() & "(" & txt(0) & ")", SqlType.TextT)
            Case "LEN" : need(1) : Return New TExpr("CAST(length(rtrim(" & txt(0) & ")) AS integer)", SqlType.IntT)
            Case "REPLICATE"
                need(2)
                Return New TExpr("tsql.replicate(" & txt(0) & ", " & Conv(args(1), SqlType.IntT) & ")", SqlType.TextT)
            Case "YEAR", "MONTH", "DAY"
                need(1)
                Return New TExpr("CAST(EXTRACT(" & f.Name & " FROM " & Conv(args(0), SqlType.DateT) & ") AS integer)", SqlType.IntT)
            ' PostgreSQL's LOCALTIMESTAMP holds the start time of the current transaction, so
            ' every statement in one transaction gets the same value. SQL Server's GETDATE() reads
            ' the clock for each statement.
            Case "GETDATE" : Return New TExpr("CAST(LOCALTIMESTAMP AS timestamp(3))", SqlType.DateT)
            Case "SCOPE_IDENTITY" : Return Identity()
            Case "ABS" : need(1) : Return New TExpr("abs(" & args(0).Sql & ")", args(0).Type)
            Case "ROUND" : need(2) : Return New TExpr("round(" & args(0).Sql & ", " & args(1).Sql & ")", args(0).Type)
            Case "COUNT"
                Dim inner = If(f.StarArg, "*", If(f.Distinct, "DISTINCT ", "") & args(0).Sql)
                Return New TExpr("CAST(count(" & inner & ") AS integer)", SqlType.IntT)
            Case "SUM", "AVG", "MIN", "MAX"
                need(1)
                Dim a = args(0)
                Dim t = a.Type
                If a.Type.K = Kind.Text AndAlso (f.Name = "SUM" OrElse f.Name = "AVG") Then
                    Throw New TsqlException(8117, $"Operand data type varchar is invalid for {f.Name.ToLowerInvariant()} operator.")
                End If
                If a.Type.K = Kind.Numeric AndAlso a.Type.S >= 0 Then
                    If f.Name = "SUM" Then t = New SqlType(Kind.Numeric, 38, a.Type.S)
                    If f.Name = "AVG" Then t = New SqlType(Kind.Numeric, 38, Math.Max(a.Type.S, 6))
                End If
                Dim inner = If(f.Distinct, "DISTINCT ", "") & a.Sql
                Dim fn = f.Name.ToLowerInvariant()
                ' MIN and MAX of a bit column become bool_and and bool_or here. SQL Server rejects
                ' bit as an operand of min or max with error 8117.
                If a.Type.K = Kind.Bit AndAlso (fn = "min" OrElse fn = "max") Then fn = If(fn = "min", "bool_and", "bool_or")
                If f.Name = "AVG" AndAlso (t.K = Kind.Int OrElse t.K = Kind.BigInt) Then Return New TExpr("CAST(trunc(avg(" & inner & ")) AS " & t.PgName() & ")", t)
                If t.K = Kind.Int OrElse t.K = Kind.BigInt OrElse (t.K = Kind.Numeric AndAlso t.P > 0) Then
                    Return New TExpr("CAST(" & fn & "(" & inner & ") AS " & t.PgName() & ")", t)
                End If
                Return New TExpr(fn & "(" & inner & ")", t)
        End Select
        ' A one-part name also reaches user functions here, but SQL Server requires a
        ' schema-qualified name for a scalar user function. Any other unknown name is passed
        ' through in lower case and typed as text, where SQL Server raises 195 (not a recognized
        ' built-in function name).
        Dim uf = Catalog.FindFunction(SchemaOf(state.CurrentDb), f.Parts(0))
        If uf IsNot Nothing Then Return CallUserFunc(uf, args)
        Return New TExpr(f.Name.ToLowerInvariant() & "(" & String.Join(", ", args.Select(Function(a) a.Sql)) & ")", SqlType.TextT)
    End Function

    ''' <summary>A scalar function of the schema files (dbo.TRK): arguments are converted to
    ''' the declared parameter types, as SQL Server does.</summary>
    Private Function TxUserFunc(f As FuncExpr, sc As Scope) As TExpr
        Dim schema = f.Parts(f.Parts.Count - 2)
        Dim uf = Catalog.FindFunction(SchemaOf(schema), f.Parts.Last())
        If uf Is Nothing Then uf = Catalog.FindFunction(SchemaOf(state.CurrentDb), f.Parts.Last())
        If uf Is Nothing Then Throw New TsqlException(4121, $"Cannot find either column ""{schema}"" or the user-defined function or aggregate ""{String.Join(".", f.Parts)}"", or the name is ambiguous.")
        Return CallUserFunc(uf, f.Args.Select(Function(a) Tx(a, sc)).ToList())
    End Function

    Private Function CallUserFunc(uf As FuncInfo, args As List(Of TExpr)) As TExpr
        ' Error 313 is raised for too many arguments as well as too few. SQL Server raises 8144
        ' when too many are given.
        If args.Count <> uf.Args.Count Then Throw New TsqlException(313, $"An insufficient number of arguments were supplied for the procedure or function {uf.Name}.")
        Dim texts = args.Select(Function(a, i) Conv(a, uf.Args(i))).ToList()
        Return New TExpr(Q(uf.Schema) & "." & Q(uf.Name) & "(" & String.Join(", ", texts) & ")", uf.Returns)
    End Function
End Class
