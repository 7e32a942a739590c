' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): AciklamaKonu, the topics of a
' quotation's extra rows as the order conversion reads them. The numbers are those the quotation
' save writes (TekHarTopKonu, TekFisTopKonu).
Namespace ObredexCommon.Obredex.Data.Eta

    Public Enum AciklamaKonu
        Ambalaj = 1
        Ambalaj_Miktar = 2
        TasinanIlce = 6417
        VerilisKimlikTip = 6418
        VerilisKimlikNo = 6419
        Surucu_Adi = 6421
        Surucu_Soyadi = 6422
        Surucu_TCNo = 6423
        AracPlaka = 6424
        TeslimAlanEden = 6753
        TasinanIl = 6757
        Surucu_Kodu = 6758
        Kaparo = 6759
    End Enum

End Namespace
