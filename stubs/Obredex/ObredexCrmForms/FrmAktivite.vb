' Stand-in for the maker's library (ObredexCrmForms): FrmAktivite, the CRM activity of a record.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCrmForms

    Public Class FrmAktivite
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Opens the activities of record refNo of the module.</summary>
        Public Sub New(refNo As Integer, kod As String, modul As Moduller)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Starts a new activity on the quotation.</summary>
        Public Sub Yeni_teklifduz_activite()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
