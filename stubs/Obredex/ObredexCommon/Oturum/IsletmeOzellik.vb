' Stand-in for the maker's library (ObredexCommon): the type of Islemler.Ozellikler, the
' company's settings.
Namespace ObredexCommon.Oturum

    Public Class IsletmeOzellik
        ''' <summary>Default workplace code.</summary>
        Public Property IsyeriKodu As String = ""
    End Class

End Namespace
