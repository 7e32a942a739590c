' Stand-in for the maker's library (ObredexStokForms): FrmStkKart, the stock card (STKKART) on
' ObredexForms.KartFormu: code, name, unit, VAT number, default sales and purchase price types.

Namespace ObredexStokForms

    Public Class FrmStkKart
        Inherits ObredexForms.KartFormu

        ''' <summary>Opens the card.</summary>
        Public Sub New()
            MyBase.New("Stok Kartı", "STKKART", "STKKOD|Stok Kodu", "STKCINSI|Stok Cinsi", "STKBIRIM|Birim", "STKGENKDVNO|KDV No", "STKOTOCIKFIY|Satış Fiyat Tipi", "STKOTOGIRFIY|Alış Fiyat Tipi")
        End Sub

        ''' <summary>Loads stock card kod.</summary>
        Public Sub Eski_stok(kod As String)
            Yukle(kod)
        End Sub

        ''' <summary>Starts a new stock card.</summary>
        Public Sub Yeni_stok()
            Bosalt()
        End Sub

    End Class

End Namespace
