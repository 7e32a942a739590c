' Stand-in for the maker's library (ObredexForms): FrmListDizaynTip, the report design picker: lists
' the designs of a design type and prints the record with the chosen one (ShowDialog OK = printed).

Namespace ObredexForms

    Public Class FrmListDizaynTip
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Lists the designs of dizaynTip (module number followed by 01) for record refNo.</summary>
        Public Sub New(dizaynTip As Integer, refNo As String, ek1 As String, ek2 As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
