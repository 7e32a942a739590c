' Stand-in for the maker's library (ObredexCommon.Obredex.Enums.Eta): the kinds of a stock's other
' codes (STKDETAY.STKDETTIP: 1 identical code, 2 similar code), under the names the callers use.
Namespace ObredexCommon.Obredex.Enums.Eta

    Public Enum StokDetayTip
        Depo = 1
        OzdesKod = 1
        Benzer = 2
        BenzerKod = 2
    End Enum

    Public Enum StkDetAna
        Otomotik = 1
        Benzer = 2
    End Enum

    Public Enum StkDetTip
        Ozel = 1
        Benzer = 2
    End Enum

End Namespace
