' Stand-in for Microsoft SQL Server: runs translated statements on the PostgreSQL connection of
' one client. Variables are evaluated here, in order; inside a transaction every statement runs
' under a savepoint, so a failed statement leaves the transaction usable as in SQL Server.
Imports Npgsql

''' <summary>What a statement gives back: rows with their columns, or a DML row count.</summary>
Public Class StmtResult
    Public Columns As List(Of OutColumn)
    Public Rows As List(Of Object())
    Public CurCmd As Integer
    Public Count As Long
End Class

Public Class Executor
    Public Pg As NpgsqlConnection
    Public Tx As NpgsqlTransaction
    Public ReadOnly State As New SessionState
    ''' <summary>The PostgreSQL text of the statement being run, for the log.</summary>
    Public LastSql As String
    ''' <summary>Writes every PostgreSQL statement to the log (settings: LogSql).</summary>
    Public Shared LogSql As Boolean

    Public Sub Open(connectionString As String, database As String)
        ' A session keeps its connection for its life, so Npgsql's pool (100 at most) would make
        ' the 101st client wait: each session gets a connection of its own.
        Pg = New NpgsqlConnection(New NpgsqlConnectionStringBuilder(connectionString) With {.Pooling = False}.ConnectionString)
        Pg.Open()
        UseDatabase(database)
    End Sub

    ''' <summary>Unqualified names resolve to the current database, then dbo.</summary>
    Public Sub UseDatabase(database As String)
        State.CurrentDb = database
        Using cmd As New NpgsqlCommand("SET search_path TO " & Q(SchemaOf(database)) & ", dbo; SET DateStyle TO 'ISO, DMY'", Pg)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Close()
        Try
            Tx?.Dispose()
            Pg?.Dispose()
        Catch
        End Try
    End Sub

    ' ---- transactions ----
    Public Sub Begin(isolation As Integer)
        If Tx IsNot Nothing Then Return
        Dim level = System.Data.IsolationLevel.ReadCommitted
        Select Case isolation
            Case 1 : level = System.Data.IsolationLevel.ReadUncommitted
            Case 3, 5 : level = System.Data.IsolationLevel.RepeatableRead
            Case 4 : level = System.Data.IsolationLevel.Serializable
        End Select
        Tx = Pg.BeginTransaction(level)
    End Sub

    Public Sub Commit()
        Try
            Tx.Commit()
        Finally
            Tx.Dispose()
            Tx = Nothing
        End Try
    End Sub

    Public Sub Rollback()
        If Tx Is Nothing Then Return
        Try
            Tx.Rollback()
        Finally
            Tx.Dispose()
            Tx = Nothing
        End Try
    End Sub

    ''' <summary>Runs f; inside a transaction a failure undoes only f.</summary>
    Private Function Guarded(Of T)(f As Func(Of T)) As T
        If Tx Is Nothing Then Return f()
        Tx.Save("tsql_stmt")
        Try
            Dim r = f()
            Tx.Release("tsql_stmt")
            Return r
        Catch
            Tx.Rollback("tsql_stmt")
            Throw
        End Try
    End Function

    Private currentCommand As NpgsqlCommand

    Private Function Command(sql As String) As NpgsqlCommand
        LastSql = sql
        If LogSql Then Log.Write("    -> " & sql)
        currentCommand = New NpgsqlCommand(sql, Pg, Tx) With {.CommandTimeout = 0}
        Return currentCommand
    End Function

    ''' <summary>Stops the running statement (an attention from the client); any thread may call it.</summary>
    Public Sub Cancel()
        Try
            currentCommand?.Cancel()
        Catch
        End Try
    End Sub

    ' ---- statements ----
    Public Function Run(s As Stmt, vars As Dictionary(Of String, Variable)) As StmtResult
        LastSql = Nothing
        Dim tr As New Translator(State, vars)
        Select Case True
            Case TypeOf s Is DeclareStmt
                For Each d In DirectCast(s, DeclareStmt).Vars
                    Dim v As New Variable With {.Name = d.Name, .Type = d.Type}
                    vars(d.Name) = v
                    If d.Init IsNot Nothing Then v.Value = Scalar(tr.TranslateScalar(d.Init, d.Type))
                Next
                Return Nothing
            Case TypeOf s Is SetVarStmt
                Dim sv = DirectCast(s, SetVarStmt)
                Dim v = tr.FindVar(sv.Name)
                v.Value = Scalar(tr.TranslateScalar(sv.Value, v.Type))
                Return Nothing
            Case TypeOf s Is SetOptionStmt
                Return Nothing
            Case TypeOf s Is CreateTableStmt, TypeOf s Is CreateFunctionStmt
                Dim sql = If(TypeOf s Is CreateTableStmt, Ddl.CreateTable(DirectCast(s, CreateTableStmt), tr, State),
                             Ddl.CreateFunction(DirectCast(s, CreateFunctionStmt), State))
                Guarded(Function() Command(sql).ExecuteNonQuery())
                Catalog.Load(Pg)
                Return Nothing
        End Select
        Dim plan = tr.Translate(s)
        Select Case plan.Kind
            Case PlanKind.Rows
                Return Guarded(Function() Query(plan.Sql))
            Case PlanKind.Dml
                Return Guarded(Function() Dml(plan))
            Case PlanKind.Assign
                Dim res = Guarded(Function() Query(plan.Sql))
                If res.Rows.Count > 0 Then
                    Dim last = res.Rows(res.Rows.Count - 1)
                    For i = 0 To plan.Targets.Count - 1
                        plan.Targets(i).Value = last(i)
                    Next
                End If
                Return Nothing
        End Select
        Return Nothing
    End Function

    Private Function Scalar(sql As String) As Object
        Dim res = Guarded(Function() Query(sql))
        If res.Rows.Count = 0 Then Return Nothing
        Return res.Rows(0)(0)
    End Function

    Private Function Dml(plan As Plan) As StmtResult
        Dim res As New StmtResult With {.CurCmd = plan.CurCmd}
        Using cmd = Command(plan.Sql)
            If plan.Returning Then
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        res.Count += 1
                        State.LastIdentity = Convert.ToDecimal(rd.GetValue(0))
                    End While
                End Using
            Else
                res.Count = cmd.ExecuteNonQuery()
            End If
        End Using
        Return res
    End Function

    ''' <summary>Reads a whole result set and fixes the TDS type of each column.</summary>
    Private Function Query(sql As String) As StmtResult
        Dim res As New StmtResult With {.CurCmd = &HC1, .Columns = New List(Of OutColumn), .Rows = New List(Of Object())}
        Using cmd = Command(sql)
            Using rd = cmd.ExecuteReader()
                For i = 0 To rd.FieldCount - 1
                    Dim name = rd.GetName(i)
                    If name.StartsWith(Translator.NoName) Then name = ""
                    res.Columns.Add(New OutColumn With {.Name = name, .Type = SqlType.FromPg(rd.GetDataTypeName(i))})
                Next
                While rd.Read()
                    Dim values(rd.FieldCount - 1) As Object
                    For i = 0 To rd.FieldCount - 1
                        values(i) = If(rd.IsDBNull(i), Nothing, rd.GetValue(i))
                    Next
                    res.Rows.Add(values)
                End While
            End Using
        End Using
        For i = 0 To res.Columns.Count - 1
            Dim c = res.Columns(i)
            Dim index = i
            Dim values = res.Rows.Select(Function(r) r(index)).Where(Function(v) v IsNot Nothing).ToList()
            Select Case c.Type.K
                Case Kind.Numeric
                    If c.Type.P <= 0 Then c.Type = ScaleFromData(values)
                Case Kind.Text
                    c.Plp = values.Any(Function(v) Convert.ToString(v).Length > 4000)
                Case Kind.Binary
                    c.Plp = values.Any(Function(v) DirectCast(v, Byte()).Length > 8000)
            End Select
        Next
        Return res
    End Function

    ''' <summary>A numeric without a declared scale (an expression) gets the largest scale of
    ''' its values, kept within the 28 digits a .NET Decimal holds.</summary>
    Private Shared Function ScaleFromData(values As List(Of Object)) As SqlType
        Dim scale = 0, intDigits = 1
        For Each v In values
            Dim d = Convert.ToDecimal(v)
            scale = Math.Max(scale, (Decimal.GetBits(d)(3) >> 16) And &HFF)
            intDigits = Math.Max(intDigits, Decimal.Truncate(Math.Abs(d)).ToString(Globalization.CultureInfo.InvariantCulture).Length)
        Next
        Return New SqlType(Kind.Numeric, 38, Math.Max(0, Math.Min(scale, 28 - intDigits)))
    End Function
End Class
