' Stand-in for Microsoft SQL Server: one client connection. Answers PRELOGIN and LOGIN7, runs
' SQL batches and sp_executesql RPCs, serves transaction-manager requests, honours the
' RESETCONNECTION flag of pooled connections and answers attention requests.
Imports System.Collections.Concurrent
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Npgsql

Public Class Session
    Private Shared lastSpid As Integer = 50
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly settings As Settings
    Private ReadOnly spid As Integer
    Private ReadOnly ex As New Executor
    Private packetSize As Integer = 4096
    Private loginDb As String
    Private txId As Long
    ''' <summary>Requests read by the reader thread, so that an attention can stop a running batch.</summary>
    Private ReadOnly requests As New BlockingCollection(Of TdsMessage)
    Private busy As Boolean

    Public Sub New(client As TcpClient, settings As Settings)
        Me.client = client
        Me.settings = settings
        stream = client.GetStream()
        spid = Interlocked.Increment(lastSpid)
    End Sub

    Private Sub ReadRequests()
        Try
            Do
                Dim msg = ReadMessage(stream)
                If msg Is Nothing Then Exit Do
                If msg.Type = PktAttention AndAlso Volatile.Read(busy) Then ex.Cancel()
                requests.Add(msg)
            Loop
        Catch
        Finally
            ' A client that leaves (for example after its own timeout) stops its statement.
            If Volatile.Read(busy) Then ex.Cancel()
            requests.CompleteAdding()
        End Try
    End Sub

    Public Sub Run()
        Dim reader As New Thread(AddressOf ReadRequests) With {.IsBackground = True}
        reader.Start()
        Try
            For Each msg In requests.GetConsumingEnumerable()
                If msg.Type = PktPrelogin Then
                    SendMessage(stream, PktReply, PreloginReply(), packetSize, spid)
                    Continue For
                End If
                Volatile.Write(busy, True)
                Dim resp As New TdsBuffer
                If (msg.Status And (StatusResetConnection Or StatusResetSkipTran)) <> 0 Then
                    Reset((msg.Status And StatusResetSkipTran) <> 0)
                    resp.EnvChange(18, {}, {})
                End If
                Select Case msg.Type
                    Case PktLogin7
                        If Not Login(msg, resp) Then
                            SendMessage(stream, PktReply, resp.ToArray(), packetSize, spid)
                            Exit For
                        End If
                    Case PktBatch
                        Dim r As New TdsReader(msg.Data)
                        r.SkipAllHeaders()
                        RunBatch(Encoding.Unicode.GetString(msg.Data, r.Pos, msg.Data.Length - r.Pos), New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase), resp, False)
                    Case PktRpc
                        Rpc(msg, resp)
                    Case PktTransaction
                        TransactionRequest(msg, resp)
                    Case PktAttention
                        resp.Done(TokDone, DoneAttn, 0, 0)
                    ' Other packet types, for example bulk load, are refused with error 4014,
                    ' whereas SQL Server handles them.
                    Case Else
                        resp.ErrorToken(4014, $"Packet type {msg.Type} is not supported by the stand-in.", 20)
                        resp.Done(TokDone, DoneError, 0, 0)
                End Select
                Volatile.Write(busy, False)
                SendMessage(stream, PktReply, resp.ToArray(), packetSize, spid)
            Next
        Catch e As Exception When TypeOf e Is IO.IOException OrElse TypeOf e Is SocketException OrElse TypeOf e Is ObjectDisposedException
            ' The client went away.
        Catch e As Exception
            Log.Write($"[{spid}] connection failed: {e}")
        Finally
            ex.Close()
            client.Close()
        End Try
    End Sub

    ''' <summary>A pooled connection is handed to a new user: open work is undone.</summary>
    Private Sub Reset(keepTransaction As Boolean)
        If Not keepTransaction Then ex.Rollback()
        ex.State.LastIdentity = Nothing
        If Not String.Equals(ex.State.CurrentDb, loginDb, StringComparison.Ordinal) Then ex.UseDatabase(loginDb)
        If settings.LogSql Then Log.Write($"[{spid}] connection reset")
    End Sub

    ''' <summary>
    ''' The user name and password are never checked, whereas SQL Server refuses bad credentials
    ''' with error 18456.
    ''' </summary>
    Private Function Login(msg As TdsMessage, resp As TdsBuffer) As Boolean
        Dim r As New TdsReader(msg.Data)
        Dim requested = BitConverter.ToInt32(msg.Data, 8)
        Dim database = r.LoginString(68)
        If database = "" Then database = settings.DefaultDatabase
        Try
            ex.Open(settings.Postgres, database)
        Catch e As Exception
            Log.Write($"[{spid}] login to {database} failed: {e.Message}")
            resp.ErrorToken(4060, $"Cannot open database ""{database}"" requested by the login. The login failed. ({e.Message})", 11)
            resp.Done(TokDone, DoneError, 0, 0)
            Return False
        End Try
        loginDb = database
        packetSize = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        resp.EnvChangeText(1, database, "master")
        resp.EnvChange(7, Collation, {})
        resp.EnvChangeText(4, packetSize.ToString(), "4096")
        resp.LoginAck()
        resp.Done(TokDone, 0, 0, 0)
        If settings.LogSql Then Log.Write($"[{spid}] login, database {database}")
        Return True
    End Function

    Private Sub Rpc(msg As TdsMessage, resp As TdsBuffer)
        Dim r As New TdsReader(msg.Data)
        r.SkipAllHeaders()
        Dim nameLen = r.U16()
        Dim proc = If(nameLen = &HFFFF, "#" & r.U16(), r.Ucs2(nameLen))
        r.U16()
        ' Only sp_executesql runs, whether called by name or as procedure id 10; SQL Server also
        ' runs stored procedures and other special ids such as sp_prepare.
        If proc <> "#10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            resp.ErrorToken(2812, $"Could not find stored procedure '{proc}'.")
            resp.Done(TokDoneProc, DoneError, 0, 0)
            Return
        End If
        Dim values As New List(Of (Name As String, Type As SqlType, Value As Object))
        Try
            ' Reading stops at an RPC separator, so later calls in the same message never run,
            ' whereas SQL Server runs each of them.
            While Not r.AtEnd AndAlso r.Data(r.Pos) <> &H80 AndAlso r.Data(r.Pos) <> &HFF AndAlso r.Data(r.Pos) <> &HFE
                Dim name = r.BVarChar()
                r.U8()
                Dim t As SqlType = Nothing
                Dim v = r.ReadParam(t)
                values.Add((name, t, v))
            End While
        Catch e As TsqlException
            resp.ErrorToken(e.Number, e.Message)
            resp.Done(TokDoneProc, DoneError, 0, 0)
            Return
        End Try
        Dim vars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        ' The second value, the parameter declaration, is never read, and the parameter status
        ' byte is skipped. Each variable takes the type sent with its value, and no output values
        ' are returned, unlike SQL Server.
        For Each p In values.Skip(2)
            Dim t = If(p.Type.K = Kind.Null, SqlType.TextT, p.Type)
            vars(p.Name) = New Variable With {.Name = p.Name, .Type = t, .Value = p.Value}
        Next
        RunBatch(If(values.Count > 0, Convert.ToString(values(0).Value), ""), vars, resp, True)
    End Sub

    ''' <summary>Parses the whole batch first (a syntax error runs nothing), then runs the
    ''' statements in order; the first error ends the batch.</summary>
    Private Sub RunBatch(sql As String, vars As Dictionary(Of String, Variable), resp As TdsBuffer, rpc As Boolean)
        If settings.LogSql Then Log.Write($"[{spid}] {If(rpc, "rpc", "batch")}: {sql}" & String.Concat(vars.Values.Select(Function(v) $"{vbLf}    {v.Name} = {If(v.Value, "NULL")}")))
        Dim doneToken = If(rpc, TokDoneInProc, TokDone)
        Dim current As Stmt = Nothing
        Try
            Dim stmts = New Parser(sql).ParseBatch()
            For Each s In stmts
                current = s
                Dim res = ex.Run(s, vars)
                If res Is Nothing Then Continue For
                If res.Columns IsNot Nothing Then
                    ColMetadata(resp, res.Columns)
                    For Each values In res.Rows : WriteRow(resp, res.Columns, values) : Next
                    resp.Done(doneToken, DoneMore Or DoneCount, &HC1, res.Rows.Count)
                Else
                    resp.Done(doneToken, DoneMore Or DoneCount, res.CurCmd, res.Count)
                End If
            Next
        Catch e As Exception
            Dim number = 50000
            Dim message = e.Message
            Dim pe = TryCast(e, PostgresException)
            If TypeOf e Is TsqlException Then
                number = DirectCast(e, TsqlException).Number
            ElseIf pe IsNot Nothing Then
                number = ErrorNumber(pe.SqlState)
                message = pe.MessageText & If(pe.Detail IsNot Nothing AndAlso Not pe.Detail.StartsWith("Detail redacted"), " " & pe.Detail, "")
            End If
            Log.Write($"[{spid}] error {number}: {message}{vbLf}    T-SQL: {If(current?.Text, sql)}{vbLf}    PostgreSQL: {ex.LastSql}")
            resp.ErrorToken(number, message)
            If rpc Then
                resp.ReturnStatus(0)
                resp.Done(TokDoneProc, DoneError, 0, 0)
            Else
                resp.Done(TokDone, DoneError, 0, 0)
            End If
            Return
        End Try
        If rpc Then
            resp.ReturnStatus(0)
            resp.Done(TokDoneProc, 0, 0, 0)
        Else
            resp.Done(TokDone, 0, 0, 0)
        End If
    End Sub

    ''' <summary>SQL Server message numbers for the PostgreSQL errors the program may meet.</summary>
    Private Shared Function ErrorNumber(sqlState As String) As Integer
        Select Case sqlState
            Case "23505" : Return 2627      ' duplicate key
            Case "23502" : Return 515       ' NULL into NOT NULL
            Case "23503" : Return 547       ' constraint conflict
            Case "22001" : Return 8152      ' string or binary data would be truncated
            Case "22P02", "22007", "22008" : Return 245  ' conversion failed
            Case "22003" : Return 8115      ' arithmetic overflow
            Case "22012" : Return 8134      ' divide by zero
            Case "21000" : Return 512       ' subquery returned more than 1 value
            Case "42P01" : Return 208       ' invalid object name
            Case "42703" : Return 207       ' invalid column name
            Case "42601" : Return 102       ' syntax
            Case "40P01" : Return 1205      ' deadlock
            ' Errors with no mapping here are reported as 50000, the number SQL Server uses for
            ' messages raised by users.
            Case Else : Return 50000
        End Select
    End Function

    Private Sub TransactionRequest(msg As TdsMessage, resp As TdsBuffer)
        Dim r As New TdsReader(msg.Data)
        r.SkipAllHeaders()
        Dim request = r.U16()
        Try
            Select Case request
                Case 5
                    Dim isolation = If(r.AtEnd, 0, r.U8())
                    ex.Begin(isolation)
                    txId += 1
                    resp.EnvChange(8, BitConverter.GetBytes(txId), {})
                Case 7
                    If ex.Tx Is Nothing Then Throw New TsqlException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    ex.Commit()
                    resp.EnvChange(9, {}, BitConverter.GetBytes(txId))
                Case 8
                    Dim name = If(r.AtEnd, "", r.BVarChar())
                    If ex.Tx Is Nothing Then Throw New TsqlException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    If name <> "" Then
                        ex.Tx.Rollback(name)
                    Else
                        ex.Rollback()
                        resp.EnvChange(10, {}, BitConverter.GetBytes(txId))
                    End If
                Case 9
                    Dim name = r.BVarChar()
                    If ex.Tx Is Nothing Then Throw New TsqlException(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.")
                    ex.Tx.Save(name)
                ' Requests 0, 1 and 6 (DTC address, propagate, promote) are refused here, whereas
                ' SQL Server serves them.
                Case Else
                    Throw New TsqlException(4014, $"Transaction request {request} is not supported by the stand-in.")
            End Select
            resp.Done(TokDone, 0, 0, 0)
            If settings.LogSql Then Log.Write($"[{spid}] transaction request {request}")
        Catch e As Exception
            Log.Write($"[{spid}] transaction request {request} failed: {e.Message}")
            resp.ErrorToken(If(TypeOf e Is TsqlException, DirectCast(e, TsqlException).Number, 50000), e.Message)
            resp.Done(TokDone, DoneError, 0, 0)
        End Try
    End Sub
End Class
