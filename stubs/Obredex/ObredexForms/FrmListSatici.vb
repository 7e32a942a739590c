' Stand-in for the maker's library (ObredexForms): FrmListSatici, the salesperson list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListSatici
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the salespeople, in pick mode.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            ''' <summary>Salesperson code.</summary>
            Public Property SatKod As String
        End Class

    End Class

End Namespace
