' Stand-in for the maker's library (ObredexCommon): the type of Islemler.HaneBoy, the number of
' decimal places shown for quantities, prices and currency amounts.
Namespace ObredexCommon.Oturum

    Public Class HaneBoyAyar
        Public Property Miktar As Integer = 2
        Public Property Fiyat As Integer = 2
        Public Property DovizTutar As Integer = 2
        Public Property DovizFiyat As Integer = 2
        Public Property DovizKur As Integer = 4
    End Class

End Namespace
