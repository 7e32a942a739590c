' Stand-in for the maker's library (ObredexStokForms): FrmListStkDet, the list of stocks' other
' codes of one kind (STKDETAY: identical or similar codes, all or of one stock) on
' ObredexForms.ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to
' Result and closes with OK.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums.Eta

Namespace ObredexStokForms

    Public Class FrmListStkDet
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the other codes of kind tip (STKDETAY).</summary>
        Public Sub New(tip As StokDetayTip, formDialog As Boolean)
            Me.New("", tip, formDialog)
        End Sub

        ''' <summary>Lists the other codes of kind tip of stock stkKod ("" = of every stock).</summary>
        Public Sub New(stkKod As String, tip As StokDetayTip, formDialog As Boolean)
            MyBase.New(If(tip = StokDetayTip.Benzer, "Benzer Kodlar", "Özdeş Kodlar"), formDialog, "SELECT D.STKDETBKOD, D.STKDETSKOD, ISNULL(S.STKCINSI, '') AS STKCINSI FROM " & Islemler.SirketName & "..STKDETAY D WITH(NOLOCK) " &
                       "LEFT JOIN " & Islemler.SirketName & "..STKKART S WITH(NOLOCK) ON S.STKKOD = D.STKDETSKOD WHERE D.STKDETTIP = @tip AND (@stkkod = '' OR D.STKDETSKOD = @stkkod)",
                       "D.STKDETBKOD + ' ' + D.STKDETSKOD + ' ' + ISNULL(S.STKCINSI, '')", "D.STKDETBKOD",
                       "STKDETBKOD|" & If(tip = StokDetayTip.Benzer, "Benzer Kod", "Özdeş Kod"), "STKDETSKOD|Stok Kodu", "STKCINSI|Stok Cinsi")
            Parametreler("@tip") = CInt(tip)
            Parametreler("@stkkod") = If(stkKod, "")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.DetayKod = Metin(satir, "STKDETBKOD")})
        End Sub

        Public Class IResult
            ''' <summary>The other code (STKDETBKOD), which the callers look the stock up by.</summary>
            Public Property DetayKod As String
        End Class

    End Class

End Namespace
