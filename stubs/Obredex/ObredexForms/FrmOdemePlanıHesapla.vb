' Stand-in for the maker's library (ObredexForms): FrmOdemePlanıHesapla, the instalment calculator:
' from an amount, a count and a start date it works out a payment plan, returned in Result when
' confirmed (OK).

Namespace ObredexForms

    Public Class FrmOdemePlanıHesapla
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Opens the calculator.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            ''' <summary>Payment method.</summary>
            Public Property OdemeSekli As String
            Public Property DovKod As String
            Public Property OdemeTarihi As Date
            Public Property OdenecekTutar As Decimal
            Public Property Aciklama As String
        End Class

    End Class

End Namespace
