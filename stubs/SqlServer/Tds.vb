' Stand-in for Microsoft SQL Server: the TDS 7.4 wire format. Packets in and out, the tokens
' the server sends (LOGINACK, ENVCHANGE, COLMETADATA, ROW, DONE, ERROR, RETURNSTATUS) and the
' reading of typed RPC parameter values.
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

Public Module TdsConst
    Public Const PktBatch As Byte = 1
    Public Const PktRpc As Byte = 3
    Public Const PktReply As Byte = 4
    Public Const PktAttention As Byte = 6
    Public Const PktTransaction As Byte = 14
    Public Const PktLogin7 As Byte = 16
    Public Const PktPrelogin As Byte = 18

    Public Const StatusEom As Byte = 1
    Public Const StatusResetConnection As Byte = 8
    Public Const StatusResetSkipTran As Byte = &H10

    Public Const TokDone As Byte = &HFD
    Public Const TokDoneProc As Byte = &HFE
    Public Const TokDoneInProc As Byte = &HFF

    Public Const DoneMore As Integer = 1
    Public Const DoneError As Integer = 2
    Public Const DoneCount As Integer = &H10
    Public Const DoneAttn As Integer = &H20

    ''' <summary>Turkish_CI_AS: LCID 0x041F, ignore case, kana and width.</summary>
    Public ReadOnly Collation As Byte() = {&H1F, &H4, &HD0, &H0, &H0}
End Module

''' <summary>One request from the client: its packet type, the status of its first packet,
''' and the data of all its packets.</summary>
Public Class TdsMessage
    Public Type As Byte
    Public Status As Byte
    Public Data As Byte()
End Class

''' <summary>Little-endian writer for token streams.</summary>
Public Class TdsBuffer
    Private ReadOnly ms As New MemoryStream

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(ms.Length)
        End Get
    End Property

    Public Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    Public Sub U8(b As Integer)
        ms.WriteByte(CByte(b And &HFF))
    End Sub

    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub

    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub Bytes(b As Byte())
        ms.Write(b, 0, b.Length)
    End Sub

    Public Sub Ucs2(s As String)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>B_VARCHAR: a length in characters (one byte), then UCS-2.</summary>
    Public Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Ucs2(s)
    End Sub

    ''' <summary>US_VARCHAR: a length in characters (two bytes), then UCS-2.</summary>
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Ucs2(s)
    End Sub

    ''' <summary>A token whose body starts with a two-byte length.</summary>
    Public Sub LengthToken(token As Byte, body As TdsBuffer)
        U8(token) : U16(body.Length) : Bytes(body.ToArray())
    End Sub

    ' ---- tokens ----
    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As Byte(), oldValue As Byte())
        Dim b As New TdsBuffer
        b.U8(type)
        b.U8(newValue.Length) : b.Bytes(newValue)
        b.U8(oldValue.Length) : b.Bytes(oldValue)
        LengthToken(&HE3, b)
    End Sub

    Public Sub EnvChangeText(type As Integer, newValue As String, oldValue As String)
        Dim b As New TdsBuffer
        b.U8(type) : b.BVarChar(newValue) : b.BVarChar(oldValue)
        LengthToken(&HE3, b)
    End Sub

    Public Sub LoginAck()
        Dim b As New TdsBuffer
        b.U8(1)
        b.Bytes({&H74, &H0, &H0, &H4})
        b.BVarChar("Microsoft SQL Server")
        ' These version bytes are the same for every login. SQL Server reports the version and
        ' build it actually runs.
        b.Bytes({15, 0, &H10, &H0})
        LengthToken(&HAD, b)
    End Sub

    Public Sub ErrorToken(number As Integer, message As String, Optional severity As Integer = 16)
        Dim b As New TdsBuffer
        ' State and line number are always 1, the server name is a constant and the procedure name
        ' is empty. SQL Server sends the real state, its own server name, the procedure that
        ' raised the error and the line within the batch.
        b.I32(number) : b.U8(1) : b.U8(severity)
        b.UsVarChar(message)
        b.BVarChar("IXBSQL") : b.BVarChar("")
        b.I32(1)
        LengthToken(&HAA, b)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        U8(&H79) : I32(value)
    End Sub
End Class

Public Module TdsIo
    ''' <summary>Reads packets up to the end-of-message flag. Nothing when the client is gone.</summary>
    Public Function ReadMessage(s As Stream) As TdsMessage
        Dim header(7) As Byte
        Dim msg As TdsMessage = Nothing
        Dim data As New MemoryStream
        Do
            If Not ReadExactly(s, header, 8) Then Return Nothing
            Dim length = (CInt(header(2)) << 8) Or header(3)
            If length < 8 Then Return Nothing
            If msg Is Nothing Then msg = New TdsMessage With {.Type = header(0), .Status = header(1)}
            Dim body(length - 9) As Byte
            If length > 8 AndAlso Not ReadExactly(s, body, length - 8) Then Return Nothing
            data.Write(body, 0, length - 8)
            If (header(1) And StatusEom) <> 0 Then Exit Do
        Loop
        msg.Data = data.ToArray()
        Return msg
    End Function

    Private Function ReadExactly(s As Stream, buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = s.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends data as packets of the negotiated size.</summary>
    Public Sub SendMessage(s As Stream, type As Byte, data As Byte(), packetSize As Integer, spid As Integer)
        Dim chunk = packetSize - 8
        Dim offset = 0
        Dim id = 1
        Do
            Dim n = Math.Min(chunk, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = type
            pkt(1) = CByte(If(last, StatusEom, 0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte((spid >> 8) And &HFF) : pkt(5) = CByte(spid And &HFF)
            pkt(6) = CByte(id And &HFF) : pkt(7) = 0
            Array.Copy(data, offset, pkt, 8, n)
            s.Write(pkt, 0, pkt.Length)
            offset += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub

    ''' <summary>The PRELOGIN answer: version 15.0, no encryption, no MARS.</summary>
    Public Function PreloginReply() As Byte()
        ' Encryption is answered as not supported (2) whatever the client asked, so no TLS
        ' handshake follows. SQL Server can negotiate encryption at this step and may require it.
        Dim options = {(0, New Byte() {15, 0, &H10, 0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (4, New Byte() {0})}
        Dim b As New TdsBuffer
        Dim offset = options.Length * 5 + 1
        For Each o In options
            b.U8(o.Item1)
            b.U8(offset >> 8) : b.U8(offset And &HFF)
            b.U8(o.Item2.Length >> 8) : b.U8(o.Item2.Length And &HFF)
            offset += o.Item2.Length
        Next
        b.U8(&HFF)
        For Each o In options : b.Bytes(o.Item2) : Next
        Return b.ToArray()
    End Function
End Module

''' <summary>Reads client data: LOGIN7 fields, ALL_HEADERS, RPC parameters.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional pos As Integer = 0)
        Me.Data = data : Me.Pos = pos
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property

    Public Function U8() As Integer
        Pos += 1
        Return Data(Pos - 1)
    End Function

    Public Function U16() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function

    Public Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(Data, Pos - 4)
    End Function

    Public Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(Data, Pos - 8)
    End Function

    Public Function Take(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Data, Pos, b, 0, n)
        Pos += n
        Return b
    End Function

    Public Function Ucs2(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(Data, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function

    Public Function BVarChar() As String
        Return Ucs2(U8())
    End Function

    ''' <summary>Skips ALL_HEADERS (TDS 7.2+) when present.</summary>
    Public Sub SkipAllHeaders()
        ' Everything in ALL_HEADERS is skipped unread, including the transaction descriptor and
        ' the outstanding-request count, so none of it has any effect here. SQL Server uses the
        ' transaction descriptor to tie the request to an open transaction.
        If Data.Length - Pos < 4 Then Return
        Dim total = BitConverter.ToInt32(Data, Pos)
        If total >= 4 AndAlso total <= Data.Length - Pos Then Pos += total
    End Sub

    ''' <summary>A UCS-2 string at an offset/length pair of LOGIN7.</summary>
    Public Function LoginString(fieldOffset As Integer) As String
        Dim ib = BitConverter.ToUInt16(Data, fieldOffset)
        Dim cch = BitConverter.ToUInt16(Data, fieldOffset + 2)
        If cch = 0 OrElse ib + cch * 2 > Data.Length Then Return ""
        Return Encoding.Unicode.GetString(Data, ib, cch * 2)
    End Function

    ''' <summary>One RPC parameter: its TYPE_INFO and value, as a SQL Server type and a .NET value.</summary>
    Public Function ReadParam(ByRef t As SqlType) As Object
        Dim type = U8()
        Select Case type
            Case &H30 : t = SqlType.IntT : Return U8()                    ' tinyint
            Case &H32 : t = SqlType.BitT : Return U8() <> 0               ' bit
            Case &H34 : t = SqlType.IntT : Return CInt(CShort(U16()))      ' smallint
            Case &H38 : t = SqlType.IntT : Return I32()                   ' int
            Case &H7F : t = SqlType.BigIntT : Return I64()                ' bigint
            Case &H3E : t = SqlType.FloatT : Pos += 8 : Return BitConverter.ToDouble(Data, Pos - 8)
            Case &H3B : t = SqlType.FloatT : Pos += 4 : Return CDbl(BitConverter.ToSingle(Data, Pos - 4))
            Case &H3D : t = SqlType.DateT : Return ReadDateTime(8)
            Case &H1F : t = SqlType.NullT : Return Nothing
            Case &H26, &H68, &H6D, &H6F, &H6E                               ' INTN BITN FLTN DATETIMN MONEYN
                Dim max = U8()
                Dim len = U8()
                t = If(type = &H26, If(max = 8, SqlType.BigIntT, SqlType.IntT),
                    If(type = &H68, SqlType.BitT, If(type = &H6D, SqlType.FloatT, If(type = &H6F, SqlType.DateT, New SqlType(Kind.Numeric, 19, 4)))))
                If len = 0 Then Return Nothing
                Select Case type
                    Case &H26
                        Dim v As Long = If(len = 1, U8(), If(len = 2, CShort(U16()), If(len = 4, I32(), I64())))
                        Return If(t.K = Kind.BigInt, CObj(v), CObj(CInt(v)))
                    Case &H68 : Return U8() <> 0
                    Case &H6D
                        Pos += len
                        Return If(len = 4, CDbl(BitConverter.ToSingle(Data, Pos - 4)), BitConverter.ToDouble(Data, Pos - 8))
                    Case &H6F : Return ReadDateTime(len)
                    Case Else
                        Dim money As Long = If(len = 4, I32(), (CLng(I32()) << 32) Or CUInt(I32()))
                        Return money / 10000D
                End Select
            Case &H6A, &H6C                                                 ' DECIMALN NUMERICN
                U8()
                Dim p = U8(), s = U8()
                t = New SqlType(Kind.Numeric, p, s)
                Dim len = U8()
                If len = 0 Then Return Nothing
                Dim sign = U8()
                Dim mag = Take(len - 1)
                Dim big As New BigInteger(mag.Concat({CByte(0)}).ToArray())
                Dim digits = big.ToString(CultureInfo.InvariantCulture).PadLeft(s + 1, "0"c)
                Dim v = Decimal.Parse(digits.Insert(digits.Length - s, "."), CultureInfo.InvariantCulture)
                Return If(sign = 0, -v, v)
            Case &HE7, &HEF, &HA7, &HAF                                     ' NVARCHAR NCHAR VARCHAR CHAR
                Dim max = U16()
                Take(5)
                t = SqlType.TextT
                Dim raw = ReadVarBytes(max)
                If raw Is Nothing Then Return Nothing
                ' VARCHAR and CHAR bytes are decoded as Latin-1 whatever collation the five
                ' skipped bytes named. SQL Server uses that collation's code page.
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
            Case &HA5, &HAD                                                 ' VARBINARY BINARY
                Dim max = U16()
                t = New SqlType(Kind.Binary)
                Return ReadVarBytes(max)
            Case Else
                Throw New TsqlException(8016, $"The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x{type:X2} is not supported.")
        End Select
    End Function

    ''' <summary>A USHORT-length value, or a PLP value when the maximum length is 0xFFFF.</summary>
    Private Function ReadVarBytes(max As Integer) As Byte()
        If max <> &HFFFF Then
            Dim len = U16()
            If len = &HFFFF Then Return Nothing
            Return Take(len)
        End If
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim chunk = I32()
            If chunk = 0 Then Exit Do
            ms.Write(Data, Pos, chunk)
            Pos += chunk
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadDateTime(len As Integer) As DateTime
        Dim baseDate As New DateTime(1900, 1, 1)
        If len = 4 Then
            Dim days = U16(), minutes = U16()
            Return baseDate.AddDays(days).AddMinutes(minutes)
        End If
        Dim d = I32()
        Dim ticks = CUInt(I32())
        Return baseDate.AddDays(d).AddTicks(CLng(Math.Round(ticks * 10000000.0 / 300.0)))
    End Function
End Class

''' <summary>A result column as sent in COLMETADATA.</summary>
Public Class OutColumn
    Public Name As String
    Public Type As SqlType
    Public Plp As Boolean
End Class

Public Module TdsRows
    Private ReadOnly BaseDate As New DateTime(1900, 1, 1)

    Public Sub ColMetadata(b As TdsBuffer, cols As List(Of OutColumn))
        b.U8(&H81) : b.U16(cols.Count)
        For Each c In cols
            ' Every column goes out with user type 0 and flags 1, which marks it only as nullable.
            ' SQL Server reports each column's real nullability, identity and updatability. For
            ' text and binary it also reports the declared type and length, not nvarchar or
            ' varbinary of 8000 bytes or max.
            b.I32(0) : b.U16(1)
            Select Case c.Type.K
                Case Kind.Int : b.U8(&H26) : b.U8(4)
                Case Kind.BigInt : b.U8(&H26) : b.U8(8)
                Case Kind.Numeric : b.U8(&H6A) : b.U8(17) : b.U8(c.Type.P) : b.U8(c.Type.S)
                Case Kind.Float : b.U8(&H6D) : b.U8(8)
                Case Kind.DateTime : b.U8(&H6F) : b.U8(8)
                Case Kind.Bit : b.U8(&H68) : b.U8(1)
                Case Kind.Binary : b.U8(&HA5) : b.U16(If(c.Plp, &HFFFF, 8000))
                Case Else : b.U8(&HE7) : b.U16(If(c.Plp, &HFFFF, 8000)) : b.Bytes(Collation)
            End Select
            b.BVarChar(c.Name)
        Next
    End Sub

    Public Sub WriteRow(b As TdsBuffer, cols As List(Of OutColumn), values As Object())
        b.U8(&HD1)
        For i = 0 To cols.Count - 1
            Dim v = values(i)
            Dim c = cols(i)
            Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case c.Type.K
                Case Kind.Int
                    If isNull Then b.U8(0) Else b.U8(4) : b.I32(Convert.ToInt32(v))
                Case Kind.BigInt
                    If isNull Then b.U8(0) Else b.U8(8) : b.I64(Convert.ToInt64(v))
                Case Kind.Numeric
                    If isNull Then b.U8(0) Else WriteDecimal(b, Convert.ToDecimal(v), c.Type.S)
                Case Kind.Float
                    If isNull Then b.U8(0) Else b.U8(8) : b.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
                Case Kind.DateTime
                    If isNull Then b.U8(0) Else WriteDateTime(b, Convert.ToDateTime(v))
                Case Kind.Bit
                    If isNull Then b.U8(0) Else b.U8(1) : b.U8(If(Convert.ToBoolean(v), 1, 0))
                Case Kind.Binary
                    WriteVarBytes(b, If(isNull, Nothing, DirectCast(v, Byte())), c.Plp)
                Case Else
                    WriteVarBytes(b, If(isNull, Nothing, Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))), c.Plp)
            End Select
        Next
    End Sub

    Private Sub WriteVarBytes(b As TdsBuffer, data As Byte(), plp As Boolean)
        If Not plp Then
            If data Is Nothing Then b.U16(&HFFFF) Else b.U16(data.Length) : b.Bytes(data)
            Return
        End If
        If data Is Nothing Then
            b.I64(-1)
            Return
        End If
        b.I64(data.Length)
        If data.Length > 0 Then b.I32(data.Length) : b.Bytes(data)
        b.I32(0)
    End Sub

    ''' <summary>DECIMALN value: length 17, sign, 16-byte magnitude at the column's scale.</summary>
    Private Sub WriteDecimal(b As TdsBuffer, d As Decimal, scale As Integer)
        Dim text = Math.Round(d, Math.Min(scale, 28), MidpointRounding.AwayFromZero).ToString("F" & scale, CultureInfo.InvariantCulture)
        Dim negative = text.StartsWith("-")
        Dim mag = BigInteger.Parse(text.Replace("-", "").Replace(".", ""), CultureInfo.InvariantCulture)
        Dim bytes = mag.ToByteArray()
        Dim fixed(15) As Byte
        Array.Copy(bytes, fixed, Math.Min(16, bytes.Length))
        b.U8(17) : b.U8(If(negative AndAlso Not mag.IsZero, 0, 1)) : b.Bytes(fixed)
    End Sub

    ''' <summary>DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.</summary>
    Private Sub WriteDateTime(b As TdsBuffer, dt As DateTime)
        Dim days = CInt((dt.Date - BaseDate).TotalDays)
        Dim ticks = CLng(Math.Round(dt.TimeOfDay.Ticks * 300.0 / 10000000.0))
        If ticks >= 300L * 86400 Then
            days += 1 : ticks = 0
        End If
        b.U8(8) : b.I32(days) : b.I32(CInt(ticks))
    End Sub
End Module
