' Stand-in for the maker's library (ObredexStokForms): FrmStkSonFiyat, the last purchase or sale
' prices of a stock for a customer, from the stock movements (STKHAR), newest first, on
' ObredexForms.ListeFormu; in pick mode the chosen row goes into IResult.
Imports ObredexCommon

Namespace ObredexStokForms

    Public Class FrmStkSonFiyat
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public IResult As New List(Of Result)

        ''' <summary>Lists the last prices of stock stkKod for customer carKod ("" = every customer); tip 1 = purchase, 2 = sale (STKHARGCFLAG).</summary>
        Public Sub New(tip As Integer, carKod As String, stkKod As String)
            MyBase.New(If(tip = 1, "Son Alış Fiyatları", "Son Satış Fiyatları"), True, "SELECT STKHARTAR, STKHARCARKOD, STKHARFIYAT, STKHARDOVFIYAT, STKHARDOVKOD, STKHARREFNO FROM " & Islemler.SirketName & "..STKHAR WITH(NOLOCK) " &
                       "WHERE STKHARSTKKOD = @stkkod AND STKHARGCFLAG = @tip AND (@carkod = '' OR STKHARCARKOD = @carkod)",
                       "STKHARCARKOD + ' ' + STKHARDOVKOD", "STKHARTAR DESC, STKHARREFNO DESC",
                       "STKHARTAR|Tarih", "STKHARCARKOD|Cari Kodu", "STKHARFIYAT|Fiyat|n2", "STKHARDOVFIYAT|Döviz Fiyatı|n2", "STKHARDOVKOD|Döviz")
            Parametreler("@stkkod") = If(stkKod, "")
            Parametreler("@tip") = tip
            Parametreler("@carkod") = If(carKod, "")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            IResult.Add(New Result With {.STKHARFIYAT = CDec(satir("STKHARFIYAT")), .STKHARDOVFIYAT = CDec(satir("STKHARDOVFIYAT")), .STKHARDOVKOD = Metin(satir, "STKHARDOVKOD")})
        End Sub

        Public Class Result
            Public Property STKHARFIYAT As Decimal
            Public Property STKHARDOVFIYAT As Decimal
            Public Property STKHARDOVKOD As String
        End Class

    End Class

End Namespace
