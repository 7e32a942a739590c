' Stand-in for the maker's library (ObredexCommon.Obredex.Satinalma): ISatinAlma, who requests a
' purchase (passed to ManegeSatinalma).
Namespace ObredexCommon.Obredex.Satinalma

    Public Class ISatinAlma

        Private ReadOnly _kulKod As String
        Private ReadOnly _kulAdi As String

        Public Sub New(kulKod As String, kulAdi As String)
            _kulKod = kulKod
            _kulAdi = kulAdi
        End Sub

    End Class

End Namespace
