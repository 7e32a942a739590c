' Stand-in for Microsoft SQL Server: parses a T-SQL batch (statements need no semicolons) into
' a small syntax tree: SELECT (TOP, UNION ALL, joins, derived tables), INSERT, UPDATE, DELETE,
' DECLARE, SET, and for the schema files CREATE TABLE and CREATE FUNCTION.

' ---- Expressions ----
Public MustInherit Class Expr
End Class

Public Class LitExpr
    Inherits Expr
    Public IsString As Boolean
    Public IsNull As Boolean
    Public Value As String
End Class

''' <summary>A column reference: one to four dotted parts as written.</summary>
Public Class NameExpr
    Inherits Expr
    Public Parts As List(Of String)
End Class

Public Class VarExpr
    Inherits Expr
    Public Name As String
End Class

''' <summary>* or t.* in a select list.</summary>
Public Class StarExpr
    Inherits Expr
    Public Qualifier As String
End Class

Public Class FuncExpr
    Inherits Expr
    Public Parts As List(Of String)
    Public Args As New List(Of Expr)
    Public Distinct As Boolean
    Public StarArg As Boolean
    Public ReadOnly Property Name As String
        Get
            Return Parts(Parts.Count - 1).ToUpperInvariant()
        End Get
    End Property
End Class

Public Class CastExpr
    Inherits Expr
    Public Value As Expr
    Public Target As SqlType
End Class

Public Class CaseExpr
    Inherits Expr
    Public Operand As Expr
    Public Whens As New List(Of (Cond As Expr, Result As Expr))
    Public ElseExpr As Expr
End Class

Public Class UnaryExpr
    Inherits Expr
    Public Op As String
    Public Operand As Expr
End Class

''' <summary>Arithmetic, comparison, AND and OR.</summary>
Public Class BinExpr
    Inherits Expr
    Public Op As String
    Public Left As Expr
    Public Right As Expr
End Class

Public Class LikeExpr
    Inherits Expr
    Public Value As Expr
    Public Pattern As Expr
    Public Negated As Boolean
End Class

Public Class InExpr
    Inherits Expr
    Public Value As Expr
    Public List As List(Of Expr)
    Public Query As QueryExpr
    Public Negated As Boolean
End Class

Public Class BetweenExpr
    Inherits Expr
    Public Value As Expr
    Public Low As Expr
    Public High As Expr
    Public Negated As Boolean
End Class

Public Class IsNullExpr
    Inherits Expr
    Public Value As Expr
    Public Negated As Boolean
End Class

Public Class ExistsExpr
    Inherits Expr
    Public Query As QueryExpr
End Class

Public Class SubqueryExpr
    Inherits Expr
    Public Query As QueryExpr
End Class

' ---- Queries ----
Public Class SelectItem
    Public Value As Expr
    Public [Alias] As String
    Public AssignVar As String
End Class

Public Class SelectCore
    Public Distinct As Boolean
    Public Top As Expr
    Public Items As New List(Of SelectItem)
    Public From As New List(Of TableSource)
    Public Where As Expr
    Public GroupBy As New List(Of Expr)
    Public Having As Expr
End Class

Public Class OrderItem
    Public Value As Expr
    Public Desc As Boolean
End Class

Public Class QueryExpr
    Public Cores As New List(Of SelectCore)
    Public Ops As New List(Of String)
    Public OrderBy As New List(Of OrderItem)
End Class

Public MustInherit Class TableSource
End Class

''' <summary>A table name: parts as written, "" for an omitted part (db..T).</summary>
Public Class NamedTable
    Inherits TableSource
    Public Parts As List(Of String)
    Public [Alias] As String
    Public ReadOnly Property Name As String
        Get
            Return Parts(Parts.Count - 1)
        End Get
    End Property
End Class

Public Class DerivedTable
    Inherits TableSource
    Public Query As QueryExpr
    Public [Alias] As String
End Class

Public Class JoinSource
    Inherits TableSource
    Public Left As TableSource
    Public Right As TableSource
    Public JoinType As String
    Public OnExpr As Expr
End Class

' ---- Statements ----
Public MustInherit Class Stmt
    Public Text As String
End Class

Public Class SelectStmt
    Inherits Stmt
    Public Query As QueryExpr
End Class

Public Class InsertStmt
    Inherits Stmt
    Public Table As NamedTable
    Public Columns As New List(Of String)
    Public Rows As New List(Of List(Of Expr))
    Public Query As QueryExpr
End Class

Public Class UpdateStmt
    Inherits Stmt
    Public Table As NamedTable
    Public Sets As New List(Of (Column As String, Value As Expr))
    Public Where As Expr
End Class

Public Class DeleteStmt
    Inherits Stmt
    Public Table As NamedTable
    Public Where As Expr
End Class

Public Class DeclareStmt
    Inherits Stmt
    Public Vars As New List(Of (Name As String, Type As SqlType, Init As Expr))
End Class

Public Class SetVarStmt
    Inherits Stmt
    Public Name As String
    Public Value As Expr
End Class

''' <summary>SET NOCOUNT ON and other session options: accepted and ignored.</summary>
Public Class SetOptionStmt
    Inherits Stmt
End Class

Public Class ColumnDef
    Public Name As String
    Public Type As SqlType
    Public Identity As Boolean
    Public Seed As String = "1"
    Public Increment As String = "1"
    Public NotNull As Boolean
    Public DefaultValue As Expr
    Public PrimaryKey As Boolean
End Class

Public Class CreateTableStmt
    Inherits Stmt
    Public Table As NamedTable
    Public Columns As New List(Of ColumnDef)
    Public PrimaryKey As New List(Of String)
End Class

Public Class CreateFunctionStmt
    Inherits Stmt
    Public Parts As List(Of String)
    Public Params As New List(Of (Name As String, Type As SqlType))
    Public Returns As SqlType
    Public Body As Expr
End Class

Public Class Parser
    Private ReadOnly toks As List(Of Token)
    Private ReadOnly src As String
    Private p As Integer

    ''' <summary>Words that end an expression or a clause, so they are never taken as aliases.</summary>
    Private Shared ReadOnly Reserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "ON", "JOIN",
        "LEFT", "RIGHT", "INNER", "OUTER", "FULL", "CROSS", "AND", "OR", "NOT", "AS", "IN", "IS", "LIKE",
        "BETWEEN", "CASE", "WHEN", "THEN", "ELSE", "END", "INSERT", "UPDATE", "DELETE", "SET", "DECLARE",
        "VALUES", "INTO", "WITH", "TOP", "DISTINCT", "NULL", "EXISTS", "BY", "ASC", "DESC", "COLLATE",
        "ESCAPE", "OPTION", "FOR", "BEGIN", "COMMIT", "ROLLBACK", "RETURN", "IF", "WHILE", "GO", "USE",
        "CREATE", "ALL", "PRIMARY", "DEFAULT", "IDENTITY", "CONSTRAINT"}

    Public Sub New(sql As String)
        src = sql
        toks = Tokenize(sql)
    End Sub

    ' ---- token helpers ----
    Private ReadOnly Property Cur As Token
        Get
            Return toks(p)
        End Get
    End Property

    Private Function Peek(k As Integer) As Token
        Return toks(Math.Min(p + k, toks.Count - 1))
    End Function

    Private Function Advance() As Token
        Dim t = toks(p)
        If p < toks.Count - 1 Then p += 1
        Return t
    End Function

    Private Function Accept(word As String) As Boolean
        If Cur.IsWord(word) OrElse Cur.IsSym(word) Then
            Advance()
            Return True
        End If
        Return False
    End Function

    Private Sub Expect(word As String)
        If Not Accept(word) Then Throw SyntaxError()
    End Sub

    Private Function SyntaxError() As TsqlException
        Return New TsqlException(102, $"Incorrect syntax near '{Cur}'.")
    End Function

    ''' <summary>A name part: a word that is not reserved, or a [quoted] name.</summary>
    Private Function IsName(t As Token) As Boolean
        Return t.Kind = TokKind.Quoted OrElse (t.Kind = TokKind.Word AndAlso Not Reserved.Contains(t.Text))
    End Function

    Private Function ReadName() As String
        If Cur.Kind = TokKind.Quoted OrElse Cur.Kind = TokKind.Word Then Return Advance().Text
        Throw SyntaxError()
    End Function

    ''' <summary>Dotted name parts; db..T gives {"db", "", "T"}.</summary>
    Private Function ReadDotted() As List(Of String)
        Dim parts As New List(Of String) From {ReadName()}
        While Cur.IsSym(".")
            Advance()
            If Cur.IsSym(".") Then
                parts.Add("")
            Else
                parts.Add(ReadName())
            End If
        End While
        Return parts
    End Function

    ' ---- batch ----
    Public Function ParseBatch() As List(Of Stmt)
        Dim list As New List(Of Stmt)
        Do
            While Accept(";") : End While
            If Cur.Kind = TokKind.EOF Then Exit Do
            Dim start = Cur.Pos
            Dim s = ParseStatement()
            s.Text = src.Substring(start, Cur.Pos - start).Trim()
            list.Add(s)
        Loop
        Return list
    End Function

    Private Function ParseStatement() As Stmt
        If Cur.IsWord("SELECT") OrElse Cur.IsSym("(") Then Return New SelectStmt With {.Query = ParseQuery()}
        If Accept("INSERT") Then Return ParseInsert()
        If Accept("UPDATE") Then Return ParseUpdate()
        If Accept("DELETE") Then
            Accept("FROM")
            Dim d As New DeleteStmt With {.Table = ParseNamedTable()}
            If Accept("WHERE") Then d.Where = ParseExpr()
            Return d
        End If
        If Accept("DECLARE") Then
            Dim d As New DeclareStmt
            Do
                If Cur.Kind <> TokKind.Var Then Throw SyntaxError()
                Dim name = Advance().Text
                Accept("AS")
                Dim t = ParseType()
                Dim init As Expr = Nothing
                If Accept("=") Then init = ParseExpr()
                d.Vars.Add((name, t, init))
            Loop While Accept(",")
            Return d
        End If
        If Accept("SET") Then
            If Cur.Kind = TokKind.Var Then
                Dim name = Advance().Text
                Expect("=")
                Return New SetVarStmt With {.Name = name, .Value = ParseExpr()}
            End If
            ' Session options: everything up to the next statement.
            While Cur.Kind <> TokKind.EOF AndAlso Not Cur.IsSym(";") AndAlso Not StartsStatement(Cur)
                Advance()
            End While
            Return New SetOptionStmt
        End If
        If Accept("CREATE") Then
            If Accept("TABLE") Then Return ParseCreateTable()
            If Accept("FUNCTION") Then Return ParseCreateFunction()
        End If
        ' Any other statement, such as IF, WHILE, BEGIN TRAN, USE or EXEC, ends in syntax error
        ' 102 here, though SQL Server runs them.
        Throw SyntaxError()
    End Function

    Private Shared Function StartsStatement(t As Token) As Boolean
        For Each w In {"SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "CREATE"}
            If t.IsWord(w) Then Return True
        Next
        Return False
    End Function

    ''' <summary>A type name with its optional (n), (p,s) or (MAX).</summary>
    Private Function ParseType() As SqlType
        Dim name = ReadName()
        Dim a1 = -1, a2 = -1
        If Accept("(") Then
            If Accept("MAX") Then
                a1 = -1
            Else
                a1 = CInt(Advance().Text)
                If Accept(",") Then a2 = CInt(Advance().Text)
            End If
            Expect(")")
        End If
        Return SqlType.FromSqlServer(name, a1, a2)
    End Function

    Private Function ParseInsert() As Stmt
        Accept("INTO")
        Dim ins As New InsertStmt With {.Table = ParseNamedTable(allowAlias:=False)}
        If Cur.IsSym("(") AndAlso Not Peek(1).IsWord("SELECT") Then
            Advance()
            Do : ins.Columns.Add(ReadDotted().Last()) : Loop While Accept(",")
            Expect(")")
        End If
        ' DEFAULT VALUES and EXEC sources are not recognised here; anything but VALUES is parsed
        ' as a query, while SQL Server accepts both.
        If Accept("VALUES") Then
            Do
                Expect("(")
                Dim row As New List(Of Expr)
                Do : row.Add(ParseExpr()) : Loop While Accept(",")
                Expect(")")
                ins.Rows.Add(row)
            Loop While Accept(",")
        Else
            ins.Query = ParseQuery()
        End If
        Return ins
    End Function

    Private Function ParseUpdate() As Stmt
        ' UPDATE here takes no table alias and no FROM clause, both of which SQL Server accepts
        ' for updates through joins.
        Dim u As New UpdateStmt With {.Table = ParseNamedTable(allowAlias:=False)}
        Expect("SET")
        Do
            Dim col = ReadDotted().Last()
            Expect("=")
            u.Sets.Add((col, ParseExpr()))
        Loop While Accept(",")
        If Accept("WHERE") Then u.Where = ParseExpr()
        Return u
    End Function

    Private Function ParseCreateTable() As Stmt
        Dim ct As New CreateTableStmt With {.Table = New NamedTable With {.Parts = ReadDotted()}}
        Expect("(")
        Do
            If Accept("CONSTRAINT") Then ReadName()
            If Accept("PRIMARY") Then
                Expect("KEY")
                Accept("CLUSTERED") : Accept("NONCLUSTERED")
                Expect("(")
                Do
                    ct.PrimaryKey.Add(ReadName())
                    Accept("ASC") : Accept("DESC")
                Loop While Accept(",")
                Expect(")")
                Continue Do
            End If
            Dim c As New ColumnDef With {.Name = ReadName(), .Type = ParseType()}
            Do
                If Accept("IDENTITY") Then
                    c.Identity = True
                    If Accept("(") Then
                        c.Seed = ReadSignedNumber()
                        Expect(",")
                        c.Increment = ReadSignedNumber()
                        Expect(")")
                    End If
                ElseIf Accept("NOT") Then
                    Expect("NULL") : c.NotNull = True
                ElseIf Accept("NULL") Then
                    c.NotNull = False
                ElseIf Accept("CONSTRAINT") Then
                    ReadName()
                ElseIf Accept("DEFAULT") Then
                    c.DefaultValue = ParseExpr()
                ElseIf Accept("PRIMARY") Then
                    Expect("KEY") : c.PrimaryKey = True
                    Accept("CLUSTERED") : Accept("NONCLUSTERED")
                Else
                    Exit Do
                End If
            Loop
            ct.Columns.Add(c)
        Loop While Accept(",")
        Expect(")")
        Return ct
    End Function

    Private Function ReadSignedNumber() As String
        Dim sign = If(Accept("-"), "-", "")
        If Cur.Kind <> TokKind.Num Then Throw SyntaxError()
        Return sign & Advance().Text
    End Function

    Private Function ParseCreateFunction() As Stmt
        Dim f As New CreateFunctionStmt With {.Parts = ReadDotted()}
        Expect("(")
        If Not Cur.IsSym(")") Then
            Do
                If Cur.Kind <> TokKind.Var Then Throw SyntaxError()
                Dim name = Advance().Text
                Accept("AS")
                f.Params.Add((name, ParseType()))
            Loop While Accept(",")
        End If
        Expect(")")
        Expect("RETURNS")
        f.Returns = ParseType()
        Accept("AS")
        ' The body must be a single RETURN expression and BEGIN is optional; SQL Server requires
        ' BEGIN ... END around a scalar function body and allows any statements inside it.
        Dim block = Accept("BEGIN")
        Expect("RETURN")
        f.Body = ParseExpr()
        Accept(";")
        If block Then Expect("END")
        Return f
    End Function

    ' ---- queries ----
    Public Function ParseQuery() As QueryExpr
        Dim q As New QueryExpr
        q.Cores.Add(ParseCoreOrParen(q))
        Do
            Dim op As String = Nothing
            If Accept("UNION") Then
                op = If(Accept("ALL"), "UNION ALL", "UNION")
            ElseIf Accept("EXCEPT") Then
                op = "EXCEPT"
            ElseIf Accept("INTERSECT") Then
                op = "INTERSECT"
            Else
                Exit Do
            End If
            q.Ops.Add(op)
            q.Cores.Add(ParseCoreOrParen(q))
        Loop
        If Accept("ORDER") Then
            Expect("BY")
            Do
                Dim o As New OrderItem With {.Value = ParseExpr()}
                If Accept("DESC") Then o.Desc = True Else Accept("ASC")
                q.OrderBy.Add(o)
            Loop While Accept(",")
        End If
        Return q
    End Function

    ''' <summary>A SELECT, or a parenthesised single SELECT inside a UNION.</summary>
    Private Function ParseCoreOrParen(q As QueryExpr) As SelectCore
        If Accept("(") Then
            Dim inner = ParseQuery()
            Expect(")")
            ' A parenthesised UNION nested inside another set operation is rejected here, though
            ' SQL Server accepts a parenthesised query expression in that place.
            If inner.Cores.Count <> 1 Then Throw SyntaxError()
            ' An ORDER BY inside the parentheses is added to the ORDER BY of the whole query, a
            ' meaning SQL Server never gives it.
            If inner.OrderBy.Count > 0 Then q.OrderBy.AddRange(inner.OrderBy)
            Return inner.Cores(0)
        End If
        Expect("SELECT")
        Dim c As New SelectCore
        If Accept("DISTINCT") Then c.Distinct = True Else Accept("ALL")
        ' TOP ... PERCENT and WITH TIES are not recognised here, while SQL Server supports both.
        If Accept("TOP") Then
            If Accept("(") Then
                c.Top = ParseExpr()
                Expect(")")
            Else
                c.Top = ParsePrimary()
            End If
        End If
        Do : c.Items.Add(ParseSelectItem()) : Loop While Accept(",")
        ' SELECT ... INTO a new table is not recognised here.
        If Accept("FROM") Then
            Do : c.From.Add(ParseJoinedSource()) : Loop While Accept(",")
        End If
        If Accept("WHERE") Then c.Where = ParseExpr()
        If Accept("GROUP") Then
            Expect("BY")
            Do : c.GroupBy.Add(ParseExpr()) : Loop While Accept(",")
        End If
        If Accept("HAVING") Then c.Having = ParseExpr()
        Return c
    End Function

    Private Function ParseSelectItem() As SelectItem
        If Cur.IsSym("*") Then
            Advance()
            Return New SelectItem With {.Value = New StarExpr}
        End If
        If IsName(Cur) AndAlso Peek(1).IsSym(".") AndAlso Peek(2).IsSym("*") Then
            Dim qual = Advance().Text
            Advance() : Advance()
            Return New SelectItem With {.Value = New StarExpr With {.Qualifier = qual}}
        End If
        If Cur.Kind = TokKind.Var AndAlso Peek(1).IsSym("=") Then
            Dim name = Advance().Text
            Advance()
            Return New SelectItem With {.Value = ParseExpr(), .AssignVar = name}
        End If
        Dim item As New SelectItem With {.Value = ParseExpr()}
        item.Alias = ParseAlias()
        Return item
    End Function

    ''' <summary>[AS] name, [AS] 'name', or nothing.</summary>
    Private Function ParseAlias() As String
        If Accept("AS") Then
            If Cur.Kind = TokKind.Str OrElse Cur.Kind = TokKind.Quoted OrElse Cur.Kind = TokKind.Word Then Return Advance().Text
            Throw SyntaxError()
        End If
        If Cur.Kind = TokKind.Str OrElse IsName(Cur) Then Return Advance().Text
        Return Nothing
    End Function

    Private Function ParseJoinedSource() As TableSource
        Dim left = ParseTableSource()
        Do
            Dim jt As String = Nothing
            ' CROSS APPLY and OUTER APPLY are not recognised as joins here; SQL Server supports
            ' both.
            If Accept("JOIN") Then
                jt = "INNER"
            ElseIf Cur.IsWord("INNER") Then
                Advance() : Expect("JOIN") : jt = "INNER"
            ElseIf Cur.IsWord("LEFT") OrElse Cur.IsWord("RIGHT") OrElse Cur.IsWord("FULL") Then
                jt = Advance().Text.ToUpperInvariant()
                Accept("OUTER") : Expect("JOIN")
            ElseIf Cur.IsWord("CROSS") Then
                Advance() : Expect("JOIN") : jt = "CROSS"
            Else
                Exit Do
            End If
            Dim j As New JoinSource With {.Left = left, .Right = ParseTableSource(), .JoinType = jt}
            If jt <> "CROSS" Then
                Expect("ON")
                j.OnExpr = ParseExpr()
            End If
            left = j
        Loop
        Return left
    End Function

    Private Function ParseTableSource() As TableSource
        If Cur.IsSym("(") Then
            Advance()
            Dim q = ParseQuery()
            Expect(")")
            Dim d As New DerivedTable With {.Query = q, .Alias = ParseAlias()}
            If d.Alias Is Nothing Then Throw SyntaxError()
            Return d
        End If
        Return ParseNamedTable()
    End Function

    Private Function ParseNamedTable(Optional allowAlias As Boolean = True) As NamedTable
        Dim t As New NamedTable With {.Parts = ReadDotted()}
        SkipHints()
        If allowAlias Then
            t.Alias = ParseAlias()
            SkipHints()
        End If
        Return t
    End Function

    ''' <summary>WITH(NOLOCK) and the like; locking hints mean nothing on PostgreSQL.</summary>
    Private Sub SkipHints()
        If Cur.IsWord("WITH") AndAlso Peek(1).IsSym("(") Then
            Advance()
        ElseIf Not (Cur.IsSym("(") AndAlso Peek(1).IsWord("NOLOCK")) Then
            Return
        End If
        Expect("(")
        While Not Cur.IsSym(")") AndAlso Cur.Kind <> TokKind.EOF : Advance() : End While
        Expect(")")
    End Sub

    ' ---- expressions, lowest precedence first ----
    Public Function ParseExpr() As Expr
        Dim left = ParseAnd()
        While Accept("OR")
            left = New BinExpr With {.Op = "OR", .Left = left, .Right = ParseAnd()}
        End While
        Return left
    End Function

    Private Function ParseAnd() As Expr
        Dim left = ParseNot()
        While Accept("AND")
            left = New BinExpr With {.Op = "AND", .Left = left, .Right = ParseNot()}
        End While
        Return left
    End Function

    Private Function ParseNot() As Expr
        If Accept("NOT") Then Return New UnaryExpr With {.Op = "NOT", .Operand = ParseNot()}
        Return ParsePredicate()
    End Function

    Private Function ParsePredicate() As Expr
        If Cur.IsWord("EXISTS") Then
            Advance() : Expect("(")
            Dim q = ParseQuery()
            Expect(")")
            Return New ExistsExpr With {.Query = q}
        End If
        Dim left = ParseAdditive()
        For Each op In {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>"}
            If Cur.IsSym(op) Then
                Advance()
                Dim norm = If(op = "!=", "<>", If(op = "!<", ">=", If(op = "!>", "<=", op)))
                Return New BinExpr With {.Op = norm, .Left = left, .Right = ParseAdditive()}
            End If
        Next
        Dim negated = False
        If Cur.IsWord("NOT") AndAlso (Peek(1).IsWord("LIKE") OrElse Peek(1).IsWord("IN") OrElse Peek(1).IsWord("BETWEEN")) Then
            Advance()
            negated = True
        End If
        If Accept("LIKE") Then
            Dim lk As New LikeExpr With {.Value = left, .Pattern = ParseAdditive(), .Negated = negated}
            ' The ESCAPE character is parsed and thrown away, so the pattern is matched as if it
            ' had none; in SQL Server a character after the escape character matches literally.
            If Accept("ESCAPE") Then ParseAdditive()
            Return lk
        End If
        If Accept("IN") Then
            Expect("(")
            Dim ie As New InExpr With {.Value = left, .Negated = negated}
            If Cur.IsWord("SELECT") Then
                ie.Query = ParseQuery()
            Else
                ie.List = New List(Of Expr)
                Do : ie.List.Add(ParseExpr()) : Loop While Accept(",")
            End If
            Expect(")")
            Return ie
        End If
        If Accept("BETWEEN") Then
            Dim b As New BetweenExpr With {.Value = left, .Negated = negated, .Low = ParseAdditive()}
            Expect("AND")
            b.High = ParseAdditive()
            Return b
        End If
        If Accept("IS") Then
            Dim negate = Accept("NOT")
            Expect("NULL")
            Return New IsNullExpr With {.Value = left, .Negated = negate}
        End If
        Return left
    End Function

    Private Function ParseAdditive() As Expr
        Dim left = ParseMultiplicative()
        While Cur.IsSym("+") OrElse Cur.IsSym("-") OrElse Cur.IsSym("&") OrElse Cur.IsSym("|") OrElse Cur.IsSym("^")
            Dim op = Advance().Text
            left = New BinExpr With {.Op = op, .Left = left, .Right = ParseMultiplicative()}
        End While
        Return left
    End Function

    Private Function ParseMultiplicative() As Expr
        Dim left = ParseUnary()
        While Cur.IsSym("*") OrElse Cur.IsSym("/") OrElse Cur.IsSym("%")
            Dim op = Advance().Text
            left = New BinExpr With {.Op = op, .Left = left, .Right = ParseUnary()}
        End While
        Return left
    End Function

    Private Function ParseUnary() As Expr
        If Cur.IsSym("-") OrElse Cur.IsSym("+") OrElse Cur.IsSym("~") Then
            Dim op = Advance().Text
            Return New UnaryExpr With {.Op = op, .Operand = ParseUnary()}
        End If
        Dim e = ParsePrimary()
        ' COLLATE changes nothing here: text comparisons are always case-insensitive.
        While Accept("COLLATE") : ReadName() : End While
        Return e
    End Function

    Private Function ParsePrimary() As Expr
        Dim t = Cur
        Select Case t.Kind
            Case TokKind.Num
                Advance()
                Return New LitExpr With {.Value = t.Text}
            Case TokKind.Str
                Advance()
                Return New LitExpr With {.Value = t.Text, .IsString = True}
            Case TokKind.Var
                Advance()
                If Cur.IsSym("(") Then Throw SyntaxError()
                Return New VarExpr With {.Name = t.Text}
        End Select
        If t.IsSym("(") Then
            Advance()
            Dim e As Expr
            If Cur.IsWord("SELECT") Then
                e = New SubqueryExpr With {.Query = ParseQuery()}
            Else
                e = ParseExpr()
            End If
            Expect(")")
            Return e
        End If
        If t.IsWord("NULL") Then
            Advance()
            Return New LitExpr With {.IsNull = True, .Value = "NULL"}
        End If
        If t.IsWord("CASE") Then Return ParseCase()
        If (t.IsWord("CAST") OrElse t.IsWord("CONVERT")) AndAlso Peek(1).IsSym("(") Then
            Advance() : Advance()
            Dim c As New CastExpr
            If t.IsWord("CAST") Then
                c.Value = ParseExpr()
                Expect("AS")
                c.Target = ParseType()
            Else
                c.Target = ParseType()
                Expect(",")
                c.Value = ParseExpr()
                ' The style argument of CONVERT is parsed and ignored; SQL Server uses it to
                ' choose the date or number format of the conversion.
                If Accept(",") Then ParseExpr()
            End If
            Expect(")")
            Return c
        End If
        If t.Kind = TokKind.Word OrElse t.Kind = TokKind.Quoted Then
            If t.Kind = TokKind.Word AndAlso Reserved.Contains(t.Text) AndAlso Not Peek(1).IsSym("(") Then Throw SyntaxError()
            Dim parts = ReadDotted()
            ' A function call here takes no OVER clause, so window functions that SQL Server
            ' accepts are not parsed.
            If Cur.IsSym("(") Then
                Advance()
                Dim f As New FuncExpr With {.Parts = parts}
                If Cur.IsSym("*") Then
                    Advance()
                    f.StarArg = True
                ElseIf Not Cur.IsSym(")") Then
                    If Accept("DISTINCT") Then f.Distinct = True
                    Do : f.Args.Add(ParseExpr()) : Loop While Accept(",")
                End If
                Expect(")")
                Return f
            End If
            Return New NameExpr With {.Parts = parts}
        End If
        Throw SyntaxError()
    End Function

    Private Function ParseCase() As Expr
        Expect("CASE")
        Dim c As New CaseExpr
        If Not Cur.IsWord("WHEN") Then c.Operand = ParseExpr()
        While Accept("WHEN")
            Dim cond = ParseExpr()
            Expect("THEN")
            c.Whens.Add((cond, ParseExpr()))
        End While
        If Accept("ELSE") Then c.ElseExpr = ParseExpr()
        Expect("END")
        Return c
    End Function
End Class
