' Stand-in for the maker's library (ObredexCommon.Obredex.Yetki): Controls, the permission checks of
' the signed-in user's permission profile.
Namespace ObredexCommon.Obredex.Yetki

    Public Class Controls

        Private ReadOnly _yetkiKod As String
        Private ReadOnly _command As SqlCommand

        Public Sub New(yetkiKod As String, command As SqlCommand)
            _yetkiKod = yetkiKod
            _command = command
        End Sub

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Teklif(yetki As Global.ObredexCommon.Obredex.Yetki.Teklif, mesaj As Boolean) As Boolean
            Throw New NotImplementedException()
        End Function

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Servis(yetki As Global.ObredexCommon.Obredex.Yetki.Servis, mesaj As Boolean) As Boolean
            Throw New NotImplementedException()
        End Function

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Satinalma(yetki As Global.ObredexCommon.Obredex.Yetki.Satinalma, mesaj As Boolean) As Boolean
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
