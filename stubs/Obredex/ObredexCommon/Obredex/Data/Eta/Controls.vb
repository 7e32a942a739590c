' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Controls, checks run before a
' document is saved, on the caller's command.
Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Controls

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' True when the stock may go on the document (its serial, lot and date tracking is
        ''' satisfied); otherwise tells the user why and returns False.
        ''' </summary>
        Public Function Stok(stkKod As String) As Boolean
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
