' Stand-in for Microsoft SQL Server: makes the databases. The src/Database/NAME.sql and
' NAME.PART.sql files (SQL Server DDL, batches split by GO lines) become the PostgreSQL schema
' lower(NAME), in file name order, when that schema does not exist yet. Also installs the tsql helper functions the translation calls.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>
''' tsql.to_num turns a blank string into 0 even for numeric targets, whereas SQL Server gives 0 for
''' int or float but raises a conversion error when a blank string is cast to decimal.
''' </summary>
Public Module Ddl
    ''' <summary>Helpers for SQL Server semantics: case-insensitive Turkish comparison that
    ''' ignores trailing spaces, and text conversions where '' is 0, false or 1900-01-01.</summary>
    Private ReadOnly Helpers As String() = {
        "CREATE SCHEMA IF NOT EXISTS tsql",
        "CREATE SCHEMA IF NOT EXISTS dbo",
        "CREATE OR REPLACE FUNCTION tsql.ci(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT upper(rtrim($1) COLLATE ""tr-x-icu"") $$",
        "CREATE OR REPLACE FUNCTION tsql.up(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT upper($1 COLLATE ""tr-x-icu"") $$",
        "CREATE OR REPLACE FUNCTION tsql.low(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT lower($1 COLLATE ""tr-x-icu"") $$",
        "CREATE OR REPLACE FUNCTION tsql.to_num(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN btrim($1) = '' THEN 0 ELSE CAST(btrim($1) AS numeric) END $$",
        "CREATE OR REPLACE FUNCTION tsql.to_int(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT CAST(trunc(tsql.to_num($1)) AS integer) $$",
        "CREATE OR REPLACE FUNCTION tsql.to_dt(text) RETURNS timestamp(3) LANGUAGE sql STABLE AS $$ SELECT CASE WHEN btrim($1) = '' THEN TIMESTAMP '1900-01-01' ELSE CAST(btrim($1) AS timestamp(3)) END $$",
        "CREATE OR REPLACE FUNCTION tsql.to_bit(text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN btrim($1) = '' THEN false WHEN btrim($1) ~ '^[-+]?[0-9]+(\.[0-9]*)?$' THEN CAST(btrim($1) AS numeric) <> 0 ELSE CAST(btrim($1) AS boolean) END $$",
        "CREATE OR REPLACE FUNCTION tsql.replicate(text, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 < 0 THEN NULL ELSE repeat($1, $2) END $$"}

    ''' <summary>Installs the helpers and creates every missing database from its file.</summary>
    Public Sub EnsureDatabases(connectionString As String, folder As String)
        Dim ex As New Executor
        ex.Pg = New NpgsqlConnection(connectionString)
        ex.Pg.Open()
        Try
            Using cmd As New NpgsqlCommand("SET DateStyle TO 'ISO, DMY'; SELECT pg_advisory_lock(14330)", ex.Pg)
                cmd.ExecuteNonQuery()
            End Using
            For Each h In Helpers
                Using cmd As New NpgsqlCommand(h, ex.Pg)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Catalog.Load(ex.Pg)
            If folder Is Nothing OrElse Not Directory.Exists(folder) Then
                Log.Write($"No schema folder ({folder}); databases are left as they are.")
                Return
            End If
            For Each files In Directory.GetFiles(folder, "*.sql").OrderBy(Function(f) f, StringComparer.Ordinal).GroupBy(Function(f) Path.GetFileName(f).Split("."c)(0))
                Dim database = files.Key
                If Catalog.SchemaExists(SchemaOf(database)) Then
                    Log.Write($"Database {database} exists (schema {SchemaOf(database)}).")
                    Continue For
                End If
                LoadFiles(ex, files.ToList, database)
            Next
        Finally
            ex.Close()
        End Try
    End Sub

    Private Sub LoadFiles(ex As Executor, files As List(Of String), database As String)
        Log.Write($"Creating database {database} from {String.Join(", ", files)}")
        ex.Tx = ex.Pg.BeginTransaction()
        ex.State.CurrentDb = database
        Using cmd As New NpgsqlCommand("CREATE SCHEMA " & Q(SchemaOf(database)) & "; SET LOCAL search_path TO " & Q(SchemaOf(database)) & ", dbo", ex.Pg, ex.Tx)
            cmd.ExecuteNonQuery()
        End Using
        Catalog.Load(ex.Pg)
        For Each file In files
            Dim batches = Regex.Split(System.IO.File.ReadAllText(file), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            For Each batch In batches
                If batch.Trim() = "" Then Continue For
                Try
                    For Each s In New Parser(batch).ParseBatch()
                        ex.Run(s, New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase))
                    Next
                Catch e As Exception
                    ex.Rollback()
                    Throw New Exception($"{file}: {e.Message}{vbLf}in batch:{vbLf}{batch.Trim()}{vbLf}PostgreSQL: {ex.LastSql}", e)
                End Try
            Next
        Next
        ' Identity columns continue after any explicit ids in the reference rows.
        Catalog.Load(ex.Pg)
        For Each tbl In Catalog.Tables(SchemaOf(database))
            For Each c In tbl.Columns.Where(Function(x) x.Identity)
                Using cmd As New NpgsqlCommand($"SELECT setval(pg_get_serial_sequence({Lit(tbl.QualifiedName)}, {Lit(c.Name)}), max({Q(c.Name)})) FROM {tbl.QualifiedName} HAVING max({Q(c.Name)}) IS NOT NULL", ex.Pg, ex.Tx)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Next
        ex.Commit()
    End Sub

    ''' <summary>CREATE TABLE in PostgreSQL terms: names kept as written (quoted), SQL Server
    ''' types mapped, IDENTITY as an identity column, defaults converted to the column type.</summary>
    Public Function CreateTable(ct As CreateTableStmt, tr As Translator, state As SessionState) As String
        Dim parts = ct.Table.Parts
        ' A two-part name such as dbo.T keeps no schema: the table goes into the PostgreSQL schema
        ' of its database, unlike SQL Server, where each schema holds its own tables.
        Dim schema = If(parts.Count >= 3 AndAlso parts(0) <> "", SchemaOf(parts(0)), SchemaOf(state.CurrentDb))
        Dim cols As New List(Of String)
        For Each c In ct.Columns
            Dim s = Q(c.Name) & " " & c.Type.PgName()
            ' BY DEFAULT accepts explicit ids in every INSERT, while SQL Server rejects them
            ' unless SET IDENTITY_INSERT is on.
            If c.Identity Then s &= $" GENERATED BY DEFAULT AS IDENTITY (START WITH {c.Seed} INCREMENT BY {c.Increment})"
            If c.NotNull OrElse c.Identity OrElse c.PrimaryKey Then s &= " NOT NULL"
            If c.DefaultValue IsNot Nothing AndAlso Not c.Identity Then s &= " DEFAULT " & tr.Conv(tr.Tx(c.DefaultValue, New Scope), c.Type)
            If c.PrimaryKey Then s &= " PRIMARY KEY"
            cols.Add(s)
        Next
        If ct.PrimaryKey.Count > 0 Then
            cols.Add("PRIMARY KEY (" & String.Join(", ", ct.PrimaryKey.Select(Function(k)
                Dim c = ct.Columns.FirstOrDefault(Function(x) String.Equals(x.Name, k, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then Throw New TsqlException(1911, $"Column name '{k}' does not exist in the target table or view.")
                Return Q(c.Name)
            End Function)) & ")")
        End If
        Return "CREATE TABLE " & Q(schema) & "." & Q(ct.Table.Name) & " (" & String.Join(", ", cols) & ")"
    End Function

    ''' <summary>A scalar function RETURN expr becomes a SQL-language function; parameters are
    ''' $1.. inside the body.</summary>
    Public Function CreateFunction(f As CreateFunctionStmt, state As SessionState) As String
        Dim schema = If(f.Parts.Count >= 2, SchemaOf(f.Parts(f.Parts.Count - 2)), SchemaOf(state.CurrentDb))
        Dim fvars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To f.Params.Count - 1
            fvars(f.Params(i).Name) = New Variable With {.Name = f.Params(i).Name, .Type = f.Params(i).Type, .PgRef = "$" & (i + 1)}
        Next
        Dim tr As New Translator(state, fvars)
        ' The body is always one expression, whereas SQL Server also accepts BEGIN…END bodies with
        ' several statements.
        Dim body = tr.Conv(tr.Tx(f.Body, New Scope), f.Returns, True)
        Dim args = String.Join(", ", f.Params.Select(Function(p) ArgType(p.Type)))
        Return "CREATE OR REPLACE FUNCTION " & Q(schema) & "." & Q(f.Parts.Last()) & "(" & args & ") RETURNS " & ArgType(f.Returns) &
               " LANGUAGE sql STABLE AS $tsqlfn$ SELECT " & body & " $tsqlfn$"
    End Function

    Private Function ArgType(t As SqlType) As String
        ' Declared lengths are dropped, so a longer argument is not cut to fit a varchar(n)
        ' parameter as it is in SQL Server.
        If t.K = Kind.Text Then Return "text"
        If t.K = Kind.Numeric Then Return "numeric"
        Return t.PgName()
    End Function
End Module
