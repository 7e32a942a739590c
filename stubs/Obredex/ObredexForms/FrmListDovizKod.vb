' Stand-in for the maker's library (ObredexForms): FrmListDovizKod, the currency list (DOVKOD) on
' ListeFormu. In pick mode a double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListDovizKod
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the currency codes, in pick mode.</summary>
        Public Sub New()
            MyBase.New("Döviz Kodları", True, "SELECT DOVKOD, DOVADI FROM " & Islemler.SirketName & "..DOVKOD WITH(NOLOCK) WHERE 1=1",
                       "DOVKOD + ' ' + DOVADI", "DOVKOD", "DOVKOD|Döviz Kodu", "DOVADI|Döviz Adı")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.DovKod = Metin(satir, "DOVKOD")})
        End Sub

        Public Class IResult
            Public Property DovKod As String
        End Class

    End Class

End Namespace
