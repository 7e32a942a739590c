' Stand-in for the maker's library (ObredexForms): FrmHizmetKarti, the service card (HIZMET) on
' KartFormu: code, name, unit, VAT number, unit price and its currency.

Namespace ObredexForms

    Public Class FrmHizmetKarti
        Inherits KartFormu

        ''' <summary>Opens the card.</summary>
        Public Sub New()
            MyBase.New("Hizmet Kartı", "HIZMET", "HIZKOD|Hizmet Kodu", "HIZADI|Hizmet Adı", "HIZBIRIM|Birim", "HIZGENKDVNO|KDV No", "HIZBRMFIYAT|Birim Fiyat", "HIZFIYDOVKOD|Döviz Kodu")
        End Sub

        ''' <summary>Loads service card kod.</summary>
        Public Sub eski_hizmet(kod As String)
            Yukle(kod)
        End Sub

        ''' <summary>Starts a new service card.</summary>
        Public Sub yeni()
            Bosalt()
        End Sub

    End Class

End Namespace
