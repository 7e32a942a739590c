' Stand-in for the maker's library (ObredexCommon): the type of Islemler.KulInfo, the signed-in
' user's row of the master database's user table (TKULDETAY).
Namespace ObredexCommon.Oturum

    Public Class KullaniciBilgi
        ''' <summary>Permission profile code, passed to the permission checks.</summary>
        Public Property KULYETKIKOD As String = ""
        ''' <summary>1 = manager.</summary>
        Public Property KULYONETICI As Integer
    End Class

End Namespace
