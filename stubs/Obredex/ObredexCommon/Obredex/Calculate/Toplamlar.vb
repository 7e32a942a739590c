' Stand-in for the maker's library (ObredexCommon.Obredex.Calculate): Toplamlar, the amounts of a
' quotation line (discounts, net price, VAT) and the per-currency totals of a document.
Namespace ObredexCommon.Obredex.Calculate

    Public Class Toplamlar

        ''' <summary>
        ''' The amounts of one line. The caller fills one discount set (percentages or amounts) and
        ''' zeros the other; the result gives both sets. The discounts are chained (each applies to
        ''' what the ones before it leave). The amount is quantity × price before discount and VAT,
        ''' as the form's totals take it (they subtract the discount and add VAT themselves), so
        ''' KdvDahil, OtvYuz, TevkifatYuz and the currency values change nothing here.
        ''' </summary>
        Public Function Calculate(degerler As Values) As IResult
            Dim d = degerler
            Dim sonuc As New IResult With {.Tutar = d.Miktar * d.Fiyat}
            Dim yuzler = {d.IskYuz1, d.IskYuz2, d.IskYuz3, d.IskYuz4, d.IskYuz5}
            Dim tutarlar = {d.IskTut1, d.IskTut2, d.IskTut3, d.IskTut4, d.IskTut5}
            Dim yuzdeIle = yuzler.Any(Function(y) y <> 0)
            Dim kalan = sonuc.Tutar
            For i = 0 To 4
                Dim tutar = If(yuzdeIle, kalan * yuzler(i) / 100, tutarlar(i))
                yuzler(i) = If(yuzdeIle, yuzler(i), If(kalan = 0, 0, tutar * 100 / kalan))
                tutarlar(i) = tutar
                kalan -= tutar
            Next
            With sonuc
                .IskontoYuz1 = yuzler(0) : .IskontoYuz2 = yuzler(1) : .IskontoYuz3 = yuzler(2) : .IskontoYuz4 = yuzler(3) : .IskontoYuz5 = yuzler(4)
                .IskontoTutari1 = tutarlar(0) : .IskontoTutari2 = tutarlar(1) : .IskontoTutari3 = tutarlar(2) : .IskontoTutari4 = tutarlar(3) : .IskontoTutari5 = tutarlar(4)
                .ToplamIskonto = .Tutar - kalan
                .NetFiyat = If(d.Miktar = 0, d.Fiyat, kalan / d.Miktar)
                .KdvTutari = kalan * d.KdvYuz / 100
            End With
            Return sonuc
        End Function

        ''' <summary>
        ''' One row per currency code (columns named by alanlar): the rate and the sum of
        ''' quantity × currency price of the lines in that currency.
        ''' </summary>
        Public Function CalculateDoviz(satirlar As List(Of DovValues), alanlar As DovFieldName) As DataTable
            Dim tablo As New DataTable
            tablo.Columns.Add(alanlar.DovKodFielName, GetType(String))
            tablo.Columns.Add(alanlar.DovKurFielName, GetType(Decimal))
            tablo.Columns.Add(alanlar.DovTutarFielName, GetType(Decimal))
            For Each doviz In satirlar.GroupBy(Function(s) s.DovKod)
                tablo.Rows.Add(doviz.Key, doviz.First.DovKur, doviz.Sum(Function(s) s.Miktar * s.DovFiyat))
            Next
            Return tablo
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
