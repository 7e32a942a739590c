' Stand-in for the maker's library (ObredexCommon.Obredex.Enums): TeklifOnayDurum, a quotation's
' approval state (TTEKFISONAY.TEKFISONAYFLAG; no row reads as 0).
Imports System.ComponentModel

Namespace ObredexCommon.Obredex.Enums

    Public Enum TeklifOnayDurum
        <Description("Onay / Red Bekliyor")> Bekliyor = 0
        <Description("Onaylandı")> Onaylandi = 1
        <Description("Red Edildi")> RedEdildi = 2
    End Enum

End Namespace
