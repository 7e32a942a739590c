' Stand-in for the maker's library (ObredexOrderForms): FrmSiparis, the sales order.

Namespace ObredexOrderForms

    Public Class FrmSiparis
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Opens the order form.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Loads order refNo (SIPFISREFNO).</summary>
        Public Sub Eski(refNo As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
