' Stand-in for the maker's library (ObredexForms): FrmListDovKurGecmis, the exchange rate history.
' In pick mode (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListDovKurGecmis
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the rates recorded up to tarih, in pick mode.</summary>
        Public Sub New(tarih As Date)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property DovTar As Date
            Public Property DovKod As String
            Public Property DovKur As Decimal
            Public Property DovTur As String
        End Class

    End Class

End Namespace
