' Stand-in for the maker's library (ObredexStokForms): FrmListStkBarkod, the stock barcode list. In
' pick mode (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexStokForms

    Public Class FrmListStkBarkod
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists all barcodes (STKBARKOD).</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Lists the barcodes of stock stkKod.</summary>
        Public Sub New(stkKod As String, formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property BarkodKod As String
        End Class

    End Class

End Namespace
