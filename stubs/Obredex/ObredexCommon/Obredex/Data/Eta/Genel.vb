' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Genel, general reads and
' writes on the caller's command (VAT rates, the company log).
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Genel

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>The rate (percent) of VAT section kdvNo in {masterName}..KDVKISIM; 0 when there is none.</summary>
        Public Function GetKdvOran(kdvNo As Integer, masterName As String) As Decimal
            Throw New NotImplementedException()
        End Function

        ''' <summary>
        ''' Records in SIRKETLOG who created the record (first time) and who changed it last; runs
        ''' on the caller's command, inside its transaction.
        ''' </summary>
        Public Sub SetSirketLog(modul As Moduller, kulKod As String, refNo As Integer, kod As String, tip As SirlogKytTipi, konu As SirlogKonu)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
