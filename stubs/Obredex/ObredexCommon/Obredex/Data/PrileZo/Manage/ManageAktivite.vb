' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManageAktivite,
' which writes a record's activities (TEKAKT) on the caller's command.
Imports ObredexCommon.Obredex.Data.PrileZo.MdlAktivite
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManageAktivite

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _sirketName As String

        Public Sub New(command As SqlCommand, sirketName As String)
            _command = command
            _sirketName = sirketName
        End Sub

        ''' <summary>Inserts the activity into {sirketName}..TEKAKT (TEKAKTHATTAR Nothing = NULL).</summary>
        Public Sub InsertAktivite(aktivite As Aktivite)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Deletes the record's activities (kod "" and siraNo 0 = all of them).</summary>
        Public Sub DeleteAktivite(modul As Moduller, kod As String, refNo As Integer, siraNo As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
