' Stand-in for the maker's library (ObredexForms): FrmListHizmet, the service card list (HIZMET) on
' ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListHizmet
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the service cards (HIZMET).</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Hizmet Kartları", formDialog, "SELECT HIZKOD, HIZADI, HIZBIRIM, HIZBRMFIYAT, HIZFIYDOVKOD FROM " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE 1=1",
                       "HIZKOD + HIZADI", "HIZKOD", "HIZKOD|Hizmet Kodu", "HIZADI|Hizmet Adı", "HIZBIRIM|Birim", "HIZBRMFIYAT|Fiyat|n2", "HIZFIYDOVKOD|Döviz")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.HizKod = Metin(satir, "HIZKOD")})
        End Sub

        Public Class IResult
            Public Property HizKod As String
        End Class

    End Class

End Namespace
