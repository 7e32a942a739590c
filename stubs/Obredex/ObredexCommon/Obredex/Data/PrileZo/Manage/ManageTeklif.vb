' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManageTeklif,
' which writes a quotation's extra rows (TTEKFISTOPLAM, TTEKHARTOPLAM) on the caller's command.
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelTeklif

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManageTeklif

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
        End Sub

        ''' <summary>Writes the header rows of quotation fis (TFTREFNO = fis.TEKFISID), one per TFTKONU.</summary>
        Public Sub CreateToplam(satirlar As List(Of TTEKFISTOPLAM), fis As TTEKFIS)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Deletes the header rows of quotation refNo (TFTREFNO).</summary>
        Public Sub DeleteToplam(refNo As Integer)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Inserts line rows.</summary>
        Public Sub CreateHarToplam(satirlar As List(Of TTEKHARTOPLAM))
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Deletes the line rows of quotation refNo (THTTIPI).</summary>
        Public Sub DeleteHarToplam(refNo As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
