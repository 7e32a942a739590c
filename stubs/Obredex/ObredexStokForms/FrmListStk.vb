' Stand-in for the maker's library (ObredexStokForms): FrmListStk, the stock card list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexStokForms

    Public Class FrmListStk
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The search box; a caller may fill it before the list opens.</summary>
        Public txtAra As New DevExpress.XtraEditors.TextEdit

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the stock cards (STKKART).</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property StkKod As String
        End Class

    End Class

End Namespace
