' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Mizan, the balance summaries
' kept for documents, on the caller's command.
Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Mizan

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>Updates the balance summaries with the lines of sales order refNo.</summary>
        Public Sub Siparis(refNo As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
