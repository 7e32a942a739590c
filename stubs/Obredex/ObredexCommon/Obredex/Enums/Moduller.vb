' Stand-in for the maker's library (ObredexCommon.Obredex.Enums): Moduller, the module numbers
' stored with records (TEKFISKAYNAK, TEKAKTMODUL, SIRLOGMODUL, ADRMODUL, ...). Several names share
' one number; the first name of each number is the one lookups show.
Imports System.ComponentModel

Namespace ObredexCommon.Obredex.Enums

    Public Enum Moduller
        <Description("Stok")> StokKod = 1
        <Description("Cari Kart")> CariKart = 2
        <Description("Cari Kart")> Cari_2 = 2
        <Description("Cari Kart")> Muhasebe_Cari = 2
        <Description("Potansiyel Cari")> POTANSIYEL = 3
        <Description("Potansiyel Cari")> SatisMusteri = 3
        <Description("Satış Siparişi")> Siparis = 17
        <Description("Satış Teklifi")> Teklif = 101
        <Description("Satış Teklifi")> Teklifler = 101
        <Description("Satış Teklifi")> Teklif_101 = 101
        <Description("Satış Teklifi")> TeklifArea = 101
        <Description("Satış Teklifi")> AlisTeklif = 101
        <Description("Servis Teklifi")> Servis = 125
        <Description("Servis Teklifi")> ServisTeklif = 125
        <Description("Servis Teklifi")> ServisTeklif_125 = 125
        <Description("Servis Teklifi")> ServisArea = 125
        <Description("Servis Teklifi")> SERVIS_FORMU = 125
        <Description("Servis Teklifi")> SatisSonrasiDestekTeklif = 125
    End Enum

End Namespace
