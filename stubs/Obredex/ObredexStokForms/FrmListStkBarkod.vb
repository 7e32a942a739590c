' Stand-in for the maker's library (ObredexStokForms): FrmListStkBarkod, the stock barcode list
' (STKBARKOD, all or of one stock) on ObredexForms.ListeFormu. In pick mode (formDialog) a
' double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexStokForms

    Public Class FrmListStkBarkod
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists all barcodes (STKBARKOD).</summary>
        Public Sub New(formDialog As Boolean)
            Me.New("", formDialog)
        End Sub

        ''' <summary>Lists the barcodes of stock stkKod ("" = all).</summary>
        Public Sub New(stkKod As String, formDialog As Boolean)
            MyBase.New("Stok Barkodları", formDialog, "SELECT B.STKBARKOD, B.STKBARSTKKOD, ISNULL(S.STKCINSI, '') AS STKCINSI FROM " & Islemler.SirketName & "..STKBARKOD B WITH(NOLOCK) " &
                       "LEFT JOIN " & Islemler.SirketName & "..STKKART S WITH(NOLOCK) ON S.STKKOD = B.STKBARSTKKOD WHERE (@stkkod = '' OR B.STKBARSTKKOD = @stkkod)",
                       "B.STKBARKOD + ' ' + B.STKBARSTKKOD + ' ' + ISNULL(S.STKCINSI, '')", "B.STKBARKOD",
                       "STKBARKOD|Barkod", "STKBARSTKKOD|Stok Kodu", "STKCINSI|Stok Cinsi")
            Parametreler("@stkkod") = If(stkKod, "")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.BarkodKod = Metin(satir, "STKBARKOD")})
        End Sub

        Public Class IResult
            Public Property BarkodKod As String
        End Class

    End Class

End Namespace
