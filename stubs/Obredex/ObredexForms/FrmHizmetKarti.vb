' Stand-in for the maker's library (ObredexForms): FrmHizmetKarti, the service card.

Namespace ObredexForms

    Public Class FrmHizmetKarti
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Opens the card.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Loads service card kod.</summary>
        Public Sub eski_hizmet(kod As String)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Starts a new service card.</summary>
        Public Sub yeni()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
