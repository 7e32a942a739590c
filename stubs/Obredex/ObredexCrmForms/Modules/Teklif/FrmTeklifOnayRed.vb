' Stand-in for the maker's library (ObredexCrmForms.Modules.Teklif): FrmTeklifOnayRed, approves or
' rejects a quotation, writing a TTEKFISONAY row (TEKFISONAYREFNO, TEKFISONAYFLAG a TeklifOnayDurum,
' TEKFISONAYMESAJ, TEKFISONAYTAR).

Namespace ObredexCrmForms.Modules.Teklif

    Public Class FrmTeklifOnayRed
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Opens the decision on quotation refNo (source module kaynak) dated tarih.</summary>
        Public Sub New(refNo As Integer, tarih As Date, kaynak As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
