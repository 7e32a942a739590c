' Stand-in for the maker's library (ObredexCariForms): FrmCariKart, the customer (or prospect) card.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCariForms

    Public Class FrmCariKart
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Customer or supplier.</summary>
        Public Enum PotType
            Musteri
            Tedarikci
        End Enum

        ''' <summary>Opens the card of the module's cards, as a customer or a supplier.</summary>
        Public Sub New(modul As Moduller, tip As PotType)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Starts a new card.</summary>
        Public Sub Yeni_carkart()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Loads card kod.</summary>
        Public Sub Eski_carkart(kod As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
