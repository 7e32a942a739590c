' Stand-in for the maker's library (ObredexForms): FrmListStkFiyat, the price lists of a stock. In
' pick mode (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListStkFiyat
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the price lists (STKFIYAT) of stock stkKod, in pick mode.</summary>
        Public Sub New(stkKod As String)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            ''' <summary>Price list number (goes into TEKHARFIYTIP).</summary>
            Public Property StkFiyNo As String
        End Class

    End Class

End Namespace
