' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Manage): ManageSiparis, which
' writes sales orders on the caller's command.
Imports ObredexCommon.Obredex.Data.Eta.Models

Namespace ObredexCommon.Obredex.Data.Eta.Manage

    Public Class ManageSiparis

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
        End Sub

        ''' <summary>
        ''' Inserts each order: its SIPFIS header (a new SIPFISREFNO), its SIPHAREKET lines (SIPHAR)
        ''' and its SIPHAROZELLIK attributes (TSTKHAROZELLIK, STKFISID = the new refno). One result
        ''' per header, in order.
        ''' </summary>
        Public Function CreateSiparis(fisler As List(Of ModelSiparisGrup.SIPFIS)) As List(Of Result)
            Throw New NotImplementedException()
        End Function

        Public Class Result
            ''' <summary>SIPFISREFNO of the new order.</summary>
            Public Property RefNo As Integer
        End Class

    End Class

End Namespace
