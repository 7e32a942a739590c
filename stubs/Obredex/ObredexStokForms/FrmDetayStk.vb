' Stand-in for the maker's library (ObredexStokForms): FrmDetayStk, the details of a stock
' (balances, movements, prices).

Namespace ObredexStokForms

    Public Class FrmDetayStk
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Shows the details of stock stkKod.</summary>
        Public Sub New(stkKod As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
