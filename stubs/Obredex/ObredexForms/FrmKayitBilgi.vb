' Stand-in for the maker's library (ObredexForms): FrmKayitBilgi, the record history: who created
' and changed a record (SIRKETLOG).
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmKayitBilgi
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Shows the history of record refNo of the module.</summary>
        Public Sub New(modul As Moduller, refNo As String, kod As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
