' Stand-in for the maker's library (ObredexStokForms): FrmListParti, the lot list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexStokForms

    Public Class FrmListParti
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the lots (PARTI) of stock stkKod ("" = all).</summary>
        Public Sub New(stkKod As String, formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property PartiKod As String
        End Class

    End Class

End Namespace
