' Stand-in for the maker's library (ObredexCommon.Obredex.Calculate): Hesapla, the conversion of a
' line's quantity between the stock's three units (factors in STKKARTBIRIM).
Namespace ObredexCommon.Obredex.Calculate

    Public Class Hesapla

        Public Enum MiktarType
            ''' <summary>The quantity is in the stock's main unit.</summary>
            Mal
            ''' <summary>The quantity is in square metres (the second unit).</summary>
            KareMetre
        End Enum

        ''' <summary>
        ''' The quantity in all three units, from the stock's unit factors (STKKARTBIRIM: how many
        ''' of the second and third unit one main unit makes; 0 = no such unit, its quantity is 0).
        ''' From the main unit each other unit is quantity × its factor; from square metres the main
        ''' quantity is m² / the second factor (one for one when the stock has no second unit) and
        ''' the third follows from it.
        ''' </summary>
        Public Function MiktarConvert(tip As MiktarType, miktar As Decimal, stkKod As String, command As SqlCommand) As Miktars
            Dim carpan = Vt.Tablo(command, "SELECT STKBRMCARPAN2, STKBRMCARPAN3 FROM " & Islemler.SirketName & "..STKKARTBIRIM WHERE STKBRMSTKKOD=@p0", If(stkKod, "").Trim)
            Dim carpan2 As Decimal = If(carpan.Rows.Count = 0, 0D, CDec(carpan.Rows(0)(0)))
            Dim carpan3 As Decimal = If(carpan.Rows.Count = 0, 0D, CDec(carpan.Rows(0)(1)))
            Dim ana = If(tip = MiktarType.Mal OrElse carpan2 = 0, miktar, miktar / carpan2)
            Return New Miktars With {.Miktar = ana, .Miktar2 = If(tip = MiktarType.KareMetre, miktar, ana * carpan2), .Miktar3 = ana * carpan3}
        End Function

        Public Class Miktars
            Public Property Miktar As Decimal
            Public Property Miktar2 As Decimal
            Public Property Miktar3 As Decimal
        End Class

    End Class

End Namespace
