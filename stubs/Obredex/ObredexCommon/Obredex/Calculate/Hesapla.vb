' Stand-in for the maker's library (ObredexCommon.Obredex.Calculate): Hesapla, the conversion of a
' line's quantity between the stock's three units.
Namespace ObredexCommon.Obredex.Calculate

    Public Class Hesapla

        Public Enum MiktarType
            ''' <summary>The quantity is in the stock's main unit.</summary>
            Mal
            ''' <summary>The quantity is in square metres (the second unit).</summary>
            KareMetre
        End Enum

        ''' <summary>
        ''' The quantity in all three units, from the stock card's conversion factors. The stock
        ''' cards here (STKKART) have one unit and no factors: a quantity in the main unit stays as
        ''' it is and has none in the other two. (From square metres: the line entry's issue.)
        ''' </summary>
        Public Function MiktarConvert(tip As MiktarType, miktar As Decimal, stkKod As String, command As SqlCommand) As Miktars
            If tip = MiktarType.Mal Then Return New Miktars With {.Miktar = miktar}
            Throw New NotImplementedException()
        End Function

        Public Class Miktars
            Public Property Miktar As Decimal
            Public Property Miktar2 As Decimal
            Public Property Miktar3 As Decimal
        End Class

    End Class

End Namespace
