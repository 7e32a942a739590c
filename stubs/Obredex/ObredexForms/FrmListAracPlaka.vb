' Stand-in for the maker's library (ObredexForms): FrmListAracPlaka, the vehicle plate list
' (ARACPLAKA) on ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to
' Result and closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListAracPlaka
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the vehicle plates.</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Araç Plakaları", formDialog, "SELECT ARACPLAKA, ARACACIKLAMA FROM " & Islemler.SirketName & "..ARACPLAKA WITH(NOLOCK) WHERE 1=1",
                       "ARACPLAKA + ' ' + ARACACIKLAMA", "ARACPLAKA", "ARACPLAKA|Plaka", "ARACACIKLAMA|Açıklama")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.AracPlaka = Metin(satir, "ARACPLAKA")})
        End Sub

        Public Class IResult
            Public Property AracPlaka As String
        End Class

    End Class

End Namespace
