' Stand-in for the maker's library (ObredexStokForms): FrmListStk, the stock card list (STKKART) on
' ObredexForms.ListeFormu; txtAra is looked for in the code and name. In pick mode (formDialog) a
' double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexStokForms

    Public Class FrmListStk
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the stock cards (STKKART).</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Stok Kartları", formDialog, "SELECT STKKOD, STKCINSI, STKBIRIM, STKGRUPKOD FROM " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE 1=1",
                       "STKKOD + ' ' + STKCINSI", "STKKOD", "STKKOD|Stok Kodu", "STKCINSI|Stok Cinsi", "STKBIRIM|Birim", "STKGRUPKOD|Grup Kodu")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.StkKod = Metin(satir, "STKKOD")})
        End Sub

        Public Class IResult
            Public Property StkKod As String
        End Class

    End Class

End Namespace
