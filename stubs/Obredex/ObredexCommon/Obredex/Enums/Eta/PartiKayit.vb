' Stand-in for the maker's library (ObredexCommon.Obredex.Enums.Eta): PartiKayit, the program that
' recorded a lot (PARTI.PARTIKAYPROG).
Namespace ObredexCommon.Obredex.Enums.Eta

    Public Enum PartiKayit
        ParnotKart = 1
    End Enum

End Namespace
