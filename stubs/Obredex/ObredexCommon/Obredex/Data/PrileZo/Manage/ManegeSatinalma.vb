' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManegeSatinalma
' (sic), which writes purchase requisitions on the caller's command.
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelSatinalmaGrup
Imports ObredexCommon.Obredex.Satinalma

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManegeSatinalma

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String
        Private ReadOnly _satinAlma As ISatinAlma

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String, satinAlma As ISatinAlma)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
            _satinAlma = satinAlma
        End Sub

        ''' <summary>Inserts the requisition lines; returns the created requisitions (id and number).</summary>
        Public Function CreateTalep(talepler As List(Of TALEP)) As List(Of Result)
            Throw New NotImplementedException()
        End Function

        Public Class Result
            Public Property TalId As Integer
            Public Property TalNo As String
        End Class

    End Class

End Namespace
