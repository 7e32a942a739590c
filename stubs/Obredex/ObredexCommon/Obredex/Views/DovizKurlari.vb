' Stand-in for the maker's library (ObredexCommon.Obredex.Views): DovizKurlari, today's exchange
' rates.
Namespace ObredexCommon.Obredex.Views

    Public Class DovizKurlari

        ''' <summary>Today's selling rates of USD and EUR (0 where no rate is known).</summary>
        Public Function Detay() As Kurlar
            Throw New NotImplementedException()
        End Function

        Public Class Kurlar
            Public Property UsdSatis As Decimal
            Public Property EuroSatis As Decimal
        End Class

    End Class

End Namespace
