' Stand-in for the maker's library (ObredexStokForms): FrmStkSonFiyat, the last prices of a stock
' for a customer, from the stock movements (STKHAR); in pick mode the chosen row goes into IResult.

Namespace ObredexStokForms

    Public Class FrmStkSonFiyat
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public IResult As New List(Of Result)

        ''' <summary>Lists the last prices of stock stkKod for customer carKod; tip 1 = purchase, 2 = sale.</summary>
        Public Sub New(tip As Integer, carKod As String, stkKod As String)
            Throw New NotImplementedException()
        End Sub

        Public Class Result
            Public Property STKHARFIYAT As Decimal
            Public Property STKHARDOVFIYAT As Decimal
            Public Property STKHARDOVKOD As String
        End Class

    End Class

End Namespace
