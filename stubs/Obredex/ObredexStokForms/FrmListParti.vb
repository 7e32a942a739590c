' Stand-in for the maker's library (ObredexStokForms): FrmListParti, the lot list (PARTI lots of
' stock cards, all or of one stock) on ObredexForms.ListeFormu. In pick mode (formDialog) a
' double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums.Eta

Namespace ObredexStokForms

    Public Class FrmListParti
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the lots (PARTI) of stock stkKod ("" = all).</summary>
        Public Sub New(stkKod As String, formDialog As Boolean)
            MyBase.New("Partiler", formDialog, "SELECT P.PARTIKOD, P.PARTIKAYKOD, ISNULL(S.STKCINSI, '') AS STKCINSI FROM " & Islemler.SirketName & "..PARTI P WITH(NOLOCK) " &
                       "LEFT JOIN " & Islemler.SirketName & "..STKKART S WITH(NOLOCK) ON S.STKKOD = P.PARTIKAYKOD WHERE P.PARTIKAYPROG = @prog AND (@stkkod = '' OR P.PARTIKAYKOD = @stkkod)",
                       "P.PARTIKOD + ' ' + P.PARTIKAYKOD + ' ' + ISNULL(S.STKCINSI, '')", "P.PARTIKAYKOD, P.PARTIKOD",
                       "PARTIKOD|Parti No", "PARTIKAYKOD|Stok Kodu", "STKCINSI|Stok Cinsi")
            Parametreler("@prog") = CInt(PartiKayit.ParnotKart)
            Parametreler("@stkkod") = If(stkKod, "")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.PartiKod = Metin(satir, "PARTIKOD")})
        End Sub

        Public Class IResult
            Public Property PartiKod As String
        End Class

    End Class

End Namespace
