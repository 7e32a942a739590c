' Stand-in for the maker's library (ObredexCommon): FiltreLeri, the session connection that the
' library's lookups and filters read through (Islemler.Command).
Namespace ObredexCommon

    Public Class FiltreLeri

        ''' <summary>
        ''' Opens the session's connection (Islemler.Command.Connection) when it is not open, so the
        ''' lookups that follow (FrmTeklif calls it before loading a line's item) read on it.
        ''' </summary>
        Public Shared Sub BaglantiAc()
            Dim baglanti = Islemler.Command.Connection
            If baglanti.State = ConnectionState.Broken Then baglanti.Close()
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
        End Sub

    End Class

End Namespace
