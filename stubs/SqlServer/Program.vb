' Stand-in for Microsoft SQL Server: the start. Reads settings.json, creates the databases from
' the schema files when PostgreSQL has none, then accepts TDS connections, one thread each.
'   dotnet SqlServerStandIn.dll --postgres "Host=..;Port=..;Username=..;Database=.." [--schema-folder DIR]
' The PostgreSQL connection may also come from the IXB_PG_CONNECTION environment variable.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.Json
Imports System.Threading

Public Class Settings
    Public ListenAddress As String = "127.0.0.1"
    ''' <summary>
    ''' Port 14330 is this program's default, not SQL Server's usual 1433, so clients have to name
    ''' the port.
    ''' </summary>
    Public Port As Integer = 14330
    Public DefaultDatabase As String = "IXBSIRKET"
    Public SchemaFolder As String = "src/Database"
    Public LogSql As Boolean
    Public Postgres As String

    Public Shared Function Load(args As String()) As Settings
        Dim s As New Settings
        Dim file = Path.Combine(AppContext.BaseDirectory, "settings.json")
        If IO.File.Exists(file) Then
            Using doc = JsonDocument.Parse(IO.File.ReadAllText(file))
                Dim root = doc.RootElement
                Dim e As JsonElement
                If root.TryGetProperty("ListenAddress", e) Then s.ListenAddress = e.GetString()
                If root.TryGetProperty("Port", e) Then s.Port = e.GetInt32()
                If root.TryGetProperty("DefaultDatabase", e) Then s.DefaultDatabase = e.GetString()
                If root.TryGetProperty("SchemaFolder", e) Then s.SchemaFolder = e.GetString()
                If root.TryGetProperty("LogSql", e) Then s.LogSql = e.GetBoolean()
            End Using
        End If
        s.Postgres = Environment.GetEnvironmentVariable("IXB_PG_CONNECTION")
        For i = 0 To args.Length - 2
            If args(i) = "--postgres" Then s.Postgres = args(i + 1)
            If args(i) = "--schema-folder" Then s.SchemaFolder = args(i + 1)
        Next
        s.SchemaFolder = FindFolder(s.SchemaFolder)
        Return s
    End Function

    ''' <summary>A relative folder is looked for upwards from the program and the current directory.</summary>
    Private Shared Function FindFolder(folder As String) As String
        If folder Is Nothing OrElse Path.IsPathRooted(folder) Then Return folder
        For Each start In {AppContext.BaseDirectory, Directory.GetCurrentDirectory()}
            Dim d = New DirectoryInfo(start)
            While d IsNot Nothing
                Dim candidate = Path.Combine(d.FullName, folder)
                If Directory.Exists(candidate) Then Return candidate
                d = d.Parent
            End While
        Next
        Return Nothing
    End Function
End Class

Public Module Log
    Private ReadOnly Lock As New Object

    Public Sub Write(message As String)
        SyncLock Lock
            Console.WriteLine($"{DateTime.Now:HH:mm:ss.fff} {message}")
            Console.Out.Flush()
        End SyncLock
    End Sub
End Module

Public Module Program
    Public Function Main(args As String()) As Integer
        Dim settings = Global.SqlServerStandIn.Settings.Load(args)
        If String.IsNullOrEmpty(settings.Postgres) Then
            Console.Error.WriteLine("No PostgreSQL connection: pass --postgres ""Host=..;Port=..;Username=..;Database=.."" or set IXB_PG_CONNECTION.")
            Return 2
        End If
        Catalog.ConnectionString = settings.Postgres
        Executor.LogSql = settings.LogSql
        Try
            Ddl.EnsureDatabases(settings.Postgres, settings.SchemaFolder)
        Catch e As Exception
            Log.Write("Could not prepare the databases: " & e.Message)
            Return 1
        End Try
        Dim listener As New TcpListener(IPAddress.Parse(settings.ListenAddress), settings.Port)
        Try
            listener.Start()
        Catch e As SocketException
            Log.Write($"Cannot listen on {settings.ListenAddress}:{settings.Port}: {e.Message}")
            Return 1
        End Try
        Log.Write($"Listening on {settings.ListenAddress}:{settings.Port} (stand-in for Microsoft SQL Server, PostgreSQL behind it)")
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim session As New Session(client, settings)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module
