' Stand-in for the maker's library (ObredexForms): FrmListIsyeri, the workplace list (ISYERI) on
' ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListIsyeri
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the workplaces.</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("İşyerleri", formDialog, "SELECT ISYKOD, ISYADI FROM " & Islemler.SirketName & "..ISYERI WITH(NOLOCK) WHERE 1=1",
                       "ISYKOD + ' ' + ISYADI", "ISYKOD", "ISYKOD|İşyeri Kodu", "ISYADI|İşyeri Adı")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.ISYKOD = Metin(satir, "ISYKOD")})
        End Sub

        Public Class IResult
            Public Property ISYKOD As String
        End Class

    End Class

End Namespace
