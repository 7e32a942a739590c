' Stand-in for the maker's library (ObredexCommon.Obredex.Enums): the topic and kind of a company
' log row (SIRKETLOG.SIRLOGKONU, SIRLOGKYTTIPI), under the names the save and the lists use.
Namespace ObredexCommon.Obredex.Enums

    Public Enum SirlogKonu
        Teklif = 2
    End Enum

    Public Enum SirlogKytTipi
        OlusturmaDegisiklik = 3
    End Enum

    Public Enum LogKonular
        Fis = 2
    End Enum

    Public Enum LogKytTipleri
        Loglar = 3
    End Enum

End Namespace
