' Stand-in for the maker's library (ObredexForms): FrmListStkFiyat, the price lists of a stock
' (STKFIYAT) on ListeFormu. In pick mode a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListStkFiyat
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the price lists (STKFIYAT) of stock stkKod, in pick mode.</summary>
        Public Sub New(stkKod As String)
            MyBase.New("Stok Fiyat Listeleri", True, "SELECT STKFIYNO, STKFIYTUTAR, STKFIYDOVKOD, STKFIYDOVTUR, STKFIYKDVFLAG FROM " & Islemler.SirketName & "..STKFIYAT WITH(NOLOCK) WHERE STKFIYSTKKOD=@stkkod",
                       "CAST(STKFIYNO AS varchar(40)) + ' ' + STKFIYDOVKOD", "STKFIYNO",
                       "STKFIYNO|Fiyat No", "STKFIYTUTAR|Fiyat|n2", "STKFIYDOVKOD|Döviz", "STKFIYDOVTUR|Döviz Türü", "STKFIYKDVFLAG|KDV Dahil")
            Parametreler("@stkkod") = If(stkKod, "")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.StkFiyNo = Metin(satir, "STKFIYNO")})
        End Sub

        Public Class IResult
            ''' <summary>Price list number (goes into TEKHARFIYTIP).</summary>
            Public Property StkFiyNo As String
        End Class

    End Class

End Namespace
