' Stand-in for the maker's library (ObredexCommon.Obredex.Enums): the topics of the quotation's
' extra rows, TTEKHARTOPLAM.THTKONU (line rows) and TTEKFISTOPLAM.TFTKONU (header rows). The
' Descriptions are stored as THTBASLIK / TFTBASLIK.
Imports System.ComponentModel

Namespace ObredexCommon.Obredex.Enums

    ''' <summary>Line rows as the loader reads them.</summary>
    Public Enum ToplamBedenTipi
        Ambalaj = 1
        Adet = 2
        STOKOZELLIK = 3
    End Enum

    ''' <summary>Line rows as the save writes them: 1 packaging text, 2 packaging quantity.</summary>
    Public Enum TekHarTopKonu
        <Description("Ambalaj")> Ambalaj = 1
        <Description("Ambalaj Miktarı")> AmbalajMiktari = 2
    End Enum

    ''' <summary>Header rows: carrier, driver, plate and deposit.</summary>
    Public Enum TekFisTopKonu
        <Description("Taşıyıcı Ünvanı")> TasiyiciUnvani = 6417
        <Description("Vergi Kimlik Tipi")> VergiKimlikTipi = 6418
        <Description("Vergi Kimlik No")> VergiKimlikNo = 6419
        <Description("Sürücü Adı")> Surucuadi = 6421
        <Description("Sürücü Soyadı")> SurucuSoyad = 6422
        <Description("Sürücü TC Kimlik No")> SurucuTcKimlikNo = 6423
        <Description("Araç Plaka")> AracPlaka = 6424
        <Description("Teslim Eden")> TeslimEden = 6753
        <Description("Taşıyıcı Kodu")> TasiyiciKodu = 6757
        <Description("Sürücü Kodu")> SurucuKodu = 6758
        <Description("Kapora")> Kapora = 6759
    End Enum

End Namespace
