' Stand-in for the maker's library (ObredexForms): FrmListDovizTur, the list of currency rate kinds
' (buying, selling ...: DOVTUR) on ListeFormu. In pick mode a double-click or Enter on a row adds
' it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListDovizTur
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the rate kinds, in pick mode.</summary>
        Public Sub New()
            MyBase.New("Döviz Türleri", True, "SELECT DOVTURKOD FROM " & Islemler.SirketName & "..DOVTUR WITH(NOLOCK) WHERE 1=1",
                       "DOVTURKOD", "DOVTURKOD", "DOVTURKOD|Döviz Türü")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.DovTurKod = Metin(satir, "DOVTURKOD")})
        End Sub

        Public Class IResult
            Public Property DovTurKod As String
        End Class

    End Class

End Namespace
