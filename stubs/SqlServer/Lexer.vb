' Stand-in for Microsoft SQL Server: splits T-SQL text into tokens (words, [quoted] names,
' @variables, numbers, 'strings' and symbols), skipping -- and /* */ comments.
Imports System.Text

''' <summary>
''' Splits T-SQL text into a list of tokens, each with its kind, text and start offset. The list
''' always ends in an EOF token placed at the text's length.
''' </summary>
Public Enum TokKind
    Word
    Quoted
    Var
    Num
    Str
    Sym
    EOF
End Enum

Public Class Token
    Public Kind As TokKind
    Public Text As String
    Public Pos As Integer

    ''' <summary>True for an unquoted word equal to w, ignoring case.</summary>
    Public Function IsWord(w As String) As Boolean
        Return Kind = TokKind.Word AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function IsSym(s As String) As Boolean
        Return Kind = TokKind.Sym AndAlso Text = s
    End Function

    Public Overrides Function ToString() As String
        Return If(Kind = TokKind.EOF, "end of batch", Text)
    End Function
End Class

Public Module Lexer
    Private ReadOnly TwoCharSymbols As String() = {"<>", "!=", "<=", ">=", "!<", "!>"}

    Public Function Tokenize(sql As String) As List(Of Token)
        Dim list As New List(Of Token)
        Dim i = 0
        Dim n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                    Else
                        i += 1
                    End If
                Loop While depth > 0 AndAlso i < n
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                Dim start = i
                If c <> "'"c Then i += 1
                list.Add(New Token With {.Kind = TokKind.Str, .Text = ReadDelimited(sql, i, "'"c, "'"c), .Pos = start})
            ElseIf c = "["c Then
                Dim start = i
                list.Add(New Token With {.Kind = TokKind.Quoted, .Text = ReadDelimited(sql, i, "["c, "]"c), .Pos = start})
            ElseIf c = """"c Then
                Dim start = i
                list.Add(New Token With {.Kind = TokKind.Quoted, .Text = ReadDelimited(sql, i, """"c, """"c), .Pos = start})
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim start = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso
                   (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "+"c OrElse sql(i + 1) = "-"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                list.Add(New Token With {.Kind = TokKind.Num, .Text = sql.Substring(start, i - start), .Pos = start})
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim start = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".IndexOf(sql(i)) >= 0) : i += 1 : End While
                list.Add(New Token With {.Kind = If(c = "@"c, TokKind.Var, TokKind.Word), .Text = sql.Substring(start, i - start), .Pos = start})
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If TwoCharSymbols.Contains(two) Then
                    list.Add(New Token With {.Kind = TokKind.Sym, .Text = two, .Pos = i})
                    i += 2
                Else
                    list.Add(New Token With {.Kind = TokKind.Sym, .Text = c.ToString(), .Pos = i})
                    i += 1
                End If
            End If
        End While
        list.Add(New Token With {.Kind = TokKind.EOF, .Text = "", .Pos = n})
        Return list
    End Function

    ''' <summary>Reads text between open and close; a doubled close stands for itself.</summary>
    Private Function ReadDelimited(sql As String, ByRef i As Integer, open As Char, close As Char) As String
        Dim sb As New StringBuilder
        i += 1
        While i < sql.Length
            If sql(i) = close Then
                If i + 1 < sql.Length AndAlso sql(i + 1) = close Then
                    sb.Append(close) : i += 2
                Else
                    i += 1
                    Return sb.ToString()
                End If
            Else
                sb.Append(sql(i)) : i += 1
            End If
        End While
        Throw New TsqlException(105, $"Unclosed quotation mark after the character string '{sb}'.")
    End Function
End Module
