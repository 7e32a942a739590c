' Stand-in for Microsoft SQL Server: the SQL Server view of the types and of the tables and
' functions that live in PostgreSQL (one schema per SQL Server database, plus dbo).
Imports Npgsql

''' <summary>The SQL Server type families the stand-in reasons about, in SQL Server's
''' precedence order: when two differ, the lower one is converted to the higher.</summary>
Public Enum Kind
    Null = 0
    Binary = 1
    Text = 2
    Bit = 3
    Int = 4
    BigInt = 5
    Numeric = 6
    Float = 7
    DateTime = 8
End Enum

Public Class SqlType
    Public K As Kind
    Public P As Integer = -1      ' numeric precision, -1 when unknown
    Public S As Integer = -1      ' numeric scale, -1 when unknown
    Public Len As Integer = -1    ' varchar length, -1 for max or unknown

    Public Sub New(k As Kind, Optional p As Integer = -1, Optional s As Integer = -1, Optional len As Integer = -1)
        Me.K = k : Me.P = p : Me.S = s : Me.Len = len
    End Sub

    Public Shared ReadOnly NullT As New SqlType(Kind.Null)
    Public Shared ReadOnly TextT As New SqlType(Kind.Text)
    Public Shared ReadOnly IntT As New SqlType(Kind.Int)
    Public Shared ReadOnly BitT As New SqlType(Kind.Bit)
    Public Shared ReadOnly DateT As New SqlType(Kind.DateTime)
    Public Shared ReadOnly FloatT As New SqlType(Kind.Float)
    Public Shared ReadOnly BigIntT As New SqlType(Kind.BigInt)
    Public Shared ReadOnly NumT As New SqlType(Kind.Numeric)

    Public ReadOnly Property IsTextLike As Boolean
        Get
            Return K = Kind.Text OrElse K = Kind.Null
        End Get
    End Property

    Public ReadOnly Property IsNumber As Boolean
        Get
            Return K = Kind.Int OrElse K = Kind.BigInt OrElse K = Kind.Numeric OrElse K = Kind.Float OrElse K = Kind.Bit
        End Get
    End Property

    ''' <summary>The type SQL Server gives two operands of different types.</summary>
    Public Shared Function Higher(a As SqlType, b As SqlType) As SqlType
        If a.K = b.K Then
            If a.K = Kind.Numeric AndAlso (a.P <> b.P OrElse a.S <> b.S) Then
                If a.S < 0 OrElse b.S < 0 Then Return NumT
                Dim s = Math.Max(a.S, b.S)
                ' Past 38 digits the precision is cut to 38 and the scale kept: numeric(38,10)
                ' with numeric(30,20) gives max(28,10)+20 = 48, so numeric(38,20), where SQL
                ' Server would keep the 28 integer digits and lower the scale instead.
                Return New SqlType(Kind.Numeric, Math.Min(38, Math.Max(a.P - a.S, b.P - b.S) + s), s)
            End If
            Return a
        End If
        Return If(a.K > b.K, a, b)
    End Function

    ''' <summary>The PostgreSQL type name used in casts.</summary>
    Public Function PgName() As String
        Select Case K
            Case Kind.Int : Return "integer"
            Case Kind.BigInt : Return "bigint"
            Case Kind.Numeric : Return If(P > 0, $"numeric({P},{Math.Max(S, 0)})", "numeric")
            Case Kind.Float : Return "double precision"
            Case Kind.DateTime : Return "timestamp(3)"
            Case Kind.Bit : Return "boolean"
            Case Kind.Binary : Return "bytea"
            Case Else : Return If(Len > 0, $"varchar({Len})", "text")
        End Select
    End Function

    ''' <summary>A SQL Server type name as written in DDL, CAST or DECLARE.</summary>
    Public Shared Function FromSqlServer(name As String, a1 As Integer, a2 As Integer) As SqlType
        Select Case name.ToUpperInvariant()
            ' SMALLINT and TINYINT become plain Int here, so their narrower ranges, which SQL
            ' Server enforces, are lost.
            Case "INT", "INTEGER", "SMALLINT", "TINYINT" : Return New SqlType(Kind.Int)
            Case "BIGINT" : Return New SqlType(Kind.BigInt)
            Case "BIT" : Return New SqlType(Kind.Bit)
            Case "NUMERIC", "DECIMAL", "DEC"
                Dim p = If(a1 > 0, a1, 18)
                Return New SqlType(Kind.Numeric, p, If(a2 >= 0, a2, 0))
            Case "MONEY" : Return New SqlType(Kind.Numeric, 19, 4)
            Case "FLOAT", "REAL" : Return New SqlType(Kind.Float)
            ' DATE, SMALLDATETIME and DATETIME2 all share one kind cast as timestamp(3), so a cast
            ' to DATE keeps the time of day, which SQL Server drops, and DATETIME2 loses the
            ' 100-nanosecond precision SQL Server gives it.
            Case "DATETIME", "SMALLDATETIME", "DATE", "DATETIME2" : Return New SqlType(Kind.DateTime)
            Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "TEXT", "NTEXT", "SYSNAME"
                ' A missing length means no limit here, whereas SQL Server takes 1 in a
                ' declaration and 30 in CAST; CHAR and NCHAR also map to varchar, so values are
                ' not space-padded to their length as in SQL Server.
                Return New SqlType(Kind.Text, len:=If(a1 > 0, a1, -1))
            Case "VARBINARY", "BINARY", "IMAGE" : Return New SqlType(Kind.Binary)
            Case Else : Throw New TsqlException(2715, $"Column, parameter, or variable: cannot find data type {name}.")
        End Select
    End Function

    ''' <summary>A PostgreSQL type (format_type text, or a type name) seen as SQL Server sees it.</summary>
    Public Shared Function FromPg(name As String) As SqlType
        Dim n = name.ToLowerInvariant()
        Dim args As String = ""
        Dim open = n.IndexOf("("c)
        If open > 0 Then
            args = n.Substring(open + 1, n.IndexOf(")"c) - open - 1)
            n = n.Substring(0, open).Trim() & n.Substring(n.IndexOf(")"c) + 1)
        End If
        Dim nums = args.Split(","c).Where(Function(x) x.Trim() <> "").Select(Function(x) CInt(x.Trim())).ToArray()
        If n.StartsWith("timestamp") OrElse n = "date" Then Return New SqlType(Kind.DateTime)
        Select Case n.Trim()
            Case "integer", "smallint", "int4", "int2" : Return New SqlType(Kind.Int)
            Case "bigint", "int8" : Return New SqlType(Kind.BigInt)
            Case "numeric" : Return If(nums.Length = 2, New SqlType(Kind.Numeric, nums(0), nums(1)), New SqlType(Kind.Numeric))
            Case "double precision", "real", "float8", "float4" : Return New SqlType(Kind.Float)
            Case "boolean", "bool" : Return New SqlType(Kind.Bit)
            Case "bytea" : Return New SqlType(Kind.Binary)
            Case "character varying", "varchar", "character", "bpchar"
                Return New SqlType(Kind.Text, len:=If(nums.Length = 1, nums(0), -1))
            Case Else : Return New SqlType(Kind.Text)
        End Select
    End Function
End Class

''' <summary>An error SQL Server would report, with its message number.</summary>
Public Class TsqlException
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Class ColInfo
    Public Name As String
    Public Type As SqlType
    Public Identity As Boolean
    Public Sub New(name As String, type As SqlType, Optional identity As Boolean = False)
        Me.Name = name : Me.Type = type : Me.Identity = identity
    End Sub
End Class

Public Class TableInfo
    Public Schema As String
    Public Name As String
    Public Columns As New List(Of ColInfo)
    Public ReadOnly Property QualifiedName As String
        Get
            Return Q(Schema) & "." & Q(Name)
        End Get
    End Property
End Class

Public Class FuncInfo
    Public Schema As String
    Public Name As String
    Public Args As New List(Of SqlType)
    Public Returns As SqlType
End Class

''' <summary>Tables and functions read from PostgreSQL's own catalog. Names are matched without
''' regard to case, as SQL Server does with a case-insensitive collation.</summary>
Public Class Catalog
    Private Shared ReadOnly Lock As New Object
    Private Shared _tables As New List(Of TableInfo)
    Private Shared _funcs As New List(Of FuncInfo)
    Private Shared _schemas As New List(Of String)
    Private Shared _loaded As DateTime = DateTime.MinValue
    Public Shared ConnectionString As String

    ''' <summary>Reads the catalog, through the given connection when inside a transaction
    ''' that made new tables.</summary>
    Public Shared Sub Load(Optional conn As NpgsqlConnection = Nothing)
        If conn Is Nothing Then
            Using own As New NpgsqlConnection(ConnectionString)
                own.Open()
                Load(own)
            End Using
            Return
        End If
        Dim tables As New Dictionary(Of String, TableInfo)
        Dim funcs As New List(Of FuncInfo)
        Dim schemas As New List(Of String)
            Using cmd As New NpgsqlCommand("SELECT n.nspname, c.relname, a.attname, format_type(a.atttypid, a.atttypmod), a.attidentity <> '' " &
                    "FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid JOIN pg_namespace n ON n.oid = c.relnamespace " &
                    "WHERE c.relkind IN ('r','v','p') AND a.attnum > 0 AND NOT a.attisdropped " &
                    "AND n.nspname NOT IN ('pg_catalog','information_schema','tsql') AND n.nspname NOT LIKE 'pg\_%' " &
                    "ORDER BY n.nspname, c.relname, a.attnum", conn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        Dim key = rd.GetString(0) & "." & rd.GetString(1)
                        Dim t As TableInfo = Nothing
                        If Not tables.TryGetValue(key, t) Then
                            t = New TableInfo With {.Schema = rd.GetString(0), .Name = rd.GetString(1)}
                            tables.Add(key, t)
                        End If
                        t.Columns.Add(New ColInfo(rd.GetString(2), SqlType.FromPg(rd.GetString(3)), rd.GetBoolean(4)))
                    End While
                End Using
            End Using
            Using cmd As New NpgsqlCommand("SELECT n.nspname, p.proname, format_type(p.prorettype, NULL), oidvectortypes(p.proargtypes) " &
                    "FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace " &
                    "WHERE n.nspname NOT IN ('pg_catalog','information_schema','tsql') AND n.nspname NOT LIKE 'pg\_%'", conn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        Dim f As New FuncInfo With {.Schema = rd.GetString(0), .Name = rd.GetString(1), .Returns = SqlType.FromPg(rd.GetString(2))}
                        For Each a In rd.GetString(3).Split(","c)
                            If a.Trim() <> "" Then f.Args.Add(SqlType.FromPg(a.Trim()))
                        Next
                        funcs.Add(f)
                    End While
                End Using
            End Using
            Using cmd As New NpgsqlCommand("SELECT nspname FROM pg_namespace", conn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read() : schemas.Add(rd.GetString(0)) : End While
                End Using
            End Using
        SyncLock Lock
            _tables = tables.Values.ToList()
            _funcs = funcs
            _schemas = schemas
            _loaded = DateTime.UtcNow
        End SyncLock
    End Sub

    ''' <summary>Reloads when something is missing, at most once a second (tables made by hand).</summary>
    Private Shared Function Retry() As Boolean
        ' Tables made outside this process are seen only after a reload, and a miss within a
        ' second of the last load reloads nothing, so such a table can stay unseen for up to a
        ' second; SQL Server sees new tables at once.
        If (DateTime.UtcNow - _loaded).TotalSeconds < 1 Then Return False
        Load()
        Return True
    End Function

    Public Shared Function FindTable(schema As String, name As String) As TableInfo
        For attempt = 0 To 1
            SyncLock Lock
                For Each t In _tables
                    If String.Equals(t.Schema, schema, StringComparison.OrdinalIgnoreCase) AndAlso
                       String.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
            End SyncLock
            If attempt = 0 AndAlso Not Retry() Then Exit For
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike FindTable, a miss here never reloads, so a function created since the last load stays
    ''' unfound until something else reloads the catalog.
    ''' </summary>
    Public Shared Function FindFunction(schema As String, name As String) As FuncInfo
        SyncLock Lock
            For Each f In _funcs
                If (schema Is Nothing OrElse String.Equals(f.Schema, schema, StringComparison.OrdinalIgnoreCase)) AndAlso
                   String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
        End SyncLock
        Return Nothing
    End Function

    Public Shared Function Tables(schema As String) As List(Of TableInfo)
        SyncLock Lock
            Return _tables.Where(Function(t) t.Schema = schema).ToList()
        End SyncLock
    End Function

    Public Shared Function SchemaExists(name As String) As Boolean
        SyncLock Lock
            Return _schemas.Contains(name)
        End SyncLock
    End Function
End Class

Public Module Names
    ''' <summary>The PostgreSQL schema of a SQL Server database.</summary>
    Public Function SchemaOf(database As String) As String
        Return database.ToLowerInvariant()
    End Function

    ''' <summary>A quoted PostgreSQL identifier, spelled exactly as given.</summary>
    Public Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    ''' <summary>A PostgreSQL string literal.</summary>
    Public Function Lit(value As String) As String
        ' NUL characters are dropped from the value, while SQL Server keeps them inside a string.
        Return "'" & value.Replace(ChrW(0), "").Replace("'", "''") & "'"
    End Function
End Module
