' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Titles, the captions a
' module gives its three special codes.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Titles

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _modul As Moduller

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
            Throw New NotImplementedException()
        End Function

        Public Class IResult
            Public Property Saha1 As String = ""
            Public Property Saha2 As String = ""
            Public Property Saha3 As String = ""
        End Class

    End Class

End Namespace
