' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Titles, the captions a
' module gives its three special codes (TOZKODBASLIK; "Özel Kod 1..3" where none is set).
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Titles

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _modul As Moduller

        ''' <summary>Where the captions go (list headers, pickers, titles): all read the same captions.</summary>
        Public Enum [Type]
            Oku
            Headers
            Sec
            Title
        End Enum

        Public Sub New(command As SqlCommand, modul As Moduller)
            _command = command
            _modul = modul
        End Sub

        ''' <summary>The module's captions of special codes 1-3 ("Özel Kod 1..3" where none is set).</summary>
        Public Function Islem(tip As [Type]) As IResult
            Dim dt = Vt.Tablo(_command, "SELECT OZBSAHA1, OZBSAHA2, OZBSAHA3 FROM " & Islemler.SirketName & "..TOZKODBASLIK WHERE OZBMODUL=@p0", CInt(_modul))
            Dim saha = Function(i As Integer) As String
                           Dim baslik = If(dt.Rows.Count = 0, "", dt.Rows(0)(i - 1).ToString.Trim)
                           Return If(baslik = "", "Özel Kod " & i, baslik)
                       End Function
            Return New IResult With {.Saha1 = saha(1), .Saha2 = saha(2), .Saha3 = saha(3)}
        End Function

        Public Class IResult
            Public Property Saha1 As String = ""
            Public Property Saha2 As String = ""
            Public Property Saha3 As String = ""
        End Class

    End Class

End Namespace
