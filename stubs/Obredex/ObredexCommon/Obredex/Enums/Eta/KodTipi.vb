' Stand-in for the maker's library (ObredexCommon.Obredex.Enums.Eta): KodTipi, what a quotation
' line's code is (TEKHARKODTIP; a blank counts as 1, stock).
Imports System.ComponentModel

Namespace ObredexCommon.Obredex.Enums.Eta

    Public Enum KodTipi
        <Description("Stok")> Stok = 1
        <Description("Hizmet")> Hizmet = 2
        <Description("Metin")> Metin = 3
        <Description("Özel")> Ozel = 4
        <Description("İstek")> Istek = 5
        <Description("Barkod")> Barkod = 6
        <Description("Eta")> Eta = 7
    End Enum

End Namespace
