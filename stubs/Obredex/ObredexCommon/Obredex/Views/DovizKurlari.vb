' Stand-in for the maker's library (ObredexCommon.Obredex.Views): DovizKurlari, today's exchange
' rates: the "Döviz Satış" rates of USD and EURO dated today in DOVKUR.
Namespace ObredexCommon.Obredex.Views

    Public Class DovizKurlari

        ''' <summary>Today's selling rates of USD and EUR (0 where no rate is known).</summary>
        Public Function Detay() As Kurlar
            Return New Kurlar With {.UsdSatis = Kur("USD"), .EuroSatis = Kur("EURO")}
        End Function

        ''' <summary>The last "Döviz Satış" rate of the currency entered for today; 0 when there is none.</summary>
        Private Shared Function Kur(dovKod As String) As Decimal
            Dim kurDeger = Vt.Deger(Islemler.Command, "SELECT TOP 1 DOVKUR FROM " & Islemler.SirketName & "..DOVKUR WHERE DOVKURKOD=@p0 AND DOVKURTUR=@p1 AND DOVKURTAR>=@p2 AND DOVKURTAR<@p3 ORDER BY DOVKURTAR DESC, DOVKURID DESC",
                                    dovKod, "Döviz Satış", Today, Today.AddDays(1))
            Return If(kurDeger Is Nothing, 0D, CDec(kurDeger))
        End Function

        Public Class Kurlar
            Public Property UsdSatis As Decimal
            Public Property EuroSatis As Decimal
        End Class

    End Class

End Namespace
