' Stand-in for the maker's library (ObredexCommon.Obredex.Calculate): Toplamlar, the amounts of a
' quotation line (discounts, net price, VAT) and the per-currency totals of a document.
Namespace ObredexCommon.Obredex.Calculate

    Public Class Toplamlar

        ''' <summary>
        ''' The amounts of one line. The caller fills one discount set (percentages or amounts) and
        ''' zeros the other; the result gives both sets.
        ''' </summary>
        Public Function Calculate(degerler As Values) As IResult
            Throw New NotImplementedException()
        End Function

        ''' <summary>
        ''' One row per currency code (columns named by alanlar): the rate and the sum of
        ''' quantity × currency price of the lines in that currency.
        ''' </summary>
        Public Function CalculateDoviz(satirlar As List(Of DovValues), alanlar As DovFieldName) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Class Values
            Public Property Fiyat As Decimal
            Public Property DovFiyat As Decimal
            Public Property Miktar As Decimal
            Public Property KdvYuz As Decimal
            Public Property KdvDahil As Boolean
            Public Property IskYuz1 As Decimal
            Public Property IskYuz2 As Decimal
            Public Property IskYuz3 As Decimal
            Public Property IskYuz4 As Decimal
            Public Property IskYuz5 As Decimal
            Public Property IskTut1 As Decimal
            Public Property IskTut2 As Decimal
            Public Property IskTut3 As Decimal
            Public Property IskTut4 As Decimal
            Public Property IskTut5 As Decimal
            Public Property OtvYuz As Decimal
            Public Property TevkifatYuz As Decimal
            Public Property DovKur As Decimal
        End Class

        Public Class IResult
            Public Property NetFiyat As Decimal
            Public Property Tutar As Decimal
            Public Property ToplamIskonto As Decimal
            Public Property KdvTutari As Decimal
            Public Property IskontoYuz1 As Decimal
            Public Property IskontoYuz2 As Decimal
            Public Property IskontoYuz3 As Decimal
            Public Property IskontoYuz4 As Decimal
            Public Property IskontoYuz5 As Decimal
            Public Property IskontoTutari1 As Decimal
            Public Property IskontoTutari2 As Decimal
            Public Property IskontoTutari3 As Decimal
            Public Property IskontoTutari4 As Decimal
            Public Property IskontoTutari5 As Decimal
        End Class

        Public Class DovValues
            Public Property Miktar As Decimal
            Public Property DovFiyat As Decimal
            Public Property DovKur As Decimal
            Public Property DovKod As String = ""
        End Class

        ''' <summary>The column names of CalculateDoviz's table.</summary>
        Public Class DovFieldName
            Public Property DovKodFielName As String = ""
            Public Property DovKurFielName As String = ""
            Public Property DovTutarFielName As String = ""
        End Class

    End Class

End Namespace
