' Stand-in for the maker's library (ObredexCommon.Obredex.Yetki): the rights that Controls checks,
' for sales quotations, service quotations and purchasing.
Namespace ObredexCommon.Obredex.Yetki

    Public Enum Teklif
        TKayit
        Goruntule
        DegisikligeIzinVer
        KayitEklemeyeİzinVerme
        Sil
        Ac
        Yazdir
        TeklifOnayRed
        TeklifOnayVer
        Onayla
        Gormek_Yetkisi
        Duzenlemek_Yetkisi
        SatirDovizYetkisi
        Listeleme
        Satis_Sipariş_Teklif_Toplamları
        Satis_Sipariş_Teklif_Stok_Hizmet_Detayları
    End Enum

    Public Enum Servis
        SFisKayit
        Eski_Teklif_Goruntule
        Teklif_Degisikligine_Izin_Verme
        Teklif_Kayit_Eklemeye_İzin_Verme
        ServisTekliflerSil
        ServisTekliflerAc
        ServisTekliflerYazdir
        Yazdir
        TeklifOnayVer
        Onaylamak_Yetkisi
        Gormek_Yetkisi
        Duzenlemek_Yetkisi
        SatirDovizYetkisi
        Listeleme
    End Enum

    Public Enum Satinalma
        Satinalma_SatinalmaTeklifleri
    End Enum

End Namespace
