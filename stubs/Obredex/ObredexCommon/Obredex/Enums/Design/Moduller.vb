' Stand-in for the maker's library (ObredexCommon.Obredex.Enums.Design): Moduller, the design
' (print template) types: the module number followed by 01.
Namespace ObredexCommon.Obredex.Enums.Design

    Public Enum Moduller
        Teklif = 10101
        SatiSTeklifi = 10101
        SatisSonrasiDestekTalebi = 12501
        SatinalmaTalebi = 12501
    End Enum

End Namespace
