' Stand-in for the maker's library (ObredexStokForms): FrmStkKart, the stock card.

Namespace ObredexStokForms

    Public Class FrmStkKart
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Opens the card.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Loads stock card kod.</summary>
        Public Sub Eski_stok(kod As String)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Starts a new stock card.</summary>
        Public Sub Yeni_stok()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
