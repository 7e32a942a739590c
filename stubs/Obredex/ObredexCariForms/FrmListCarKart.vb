' Stand-in for the maker's library (ObredexCariForms): FrmListCarKart, the customer card list
' (CARKART within the user's CariKisit restriction) on ObredexForms.ListeFormu; txtAra is looked
' for in the code followed by the title, as the callers' own searches do. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexCariForms

    Public Class FrmListCarKart
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the customer cards (CARKART, within CariKisit).</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Cari Kartlar", formDialog, "SELECT CARKOD, CARUNVAN, CARYETKILI FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & CariKisit.Sorgu(),
                       "CARKOD + CARUNVAN", "CARKOD", "CARKOD|Cari Kodu", "CARUNVAN|Ünvan", "CARYETKILI|Yetkili")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.CarKod = Metin(satir, "CARKOD")})
        End Sub

        Public Class IResult
            Public Property CarKod As String
        End Class

    End Class

End Namespace
