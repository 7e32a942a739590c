' Stand-in for the maker's library (ObredexForms): FrmListSurucu, the driver list (SURUCU) on
' ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListSurucu
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the drivers.</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Sürücüler", formDialog, "SELECT SURUCUKOD, SURUCUADI, SURUCUSOYADI, SURUCUKIMLIKNO, SURUCUARACPLAKA FROM " & Islemler.SirketName & "..SURUCU WITH(NOLOCK) WHERE 1=1",
                       "SURUCUKOD + ' ' + SURUCUADI + ' ' + SURUCUSOYADI", "SURUCUKOD",
                       "SURUCUKOD|Sürücü Kodu", "SURUCUADI|Adı", "SURUCUSOYADI|Soyadı", "SURUCUKIMLIKNO|TC Kimlik No", "SURUCUARACPLAKA|Araç Plaka")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.Surucukod = Metin(satir, "SURUCUKOD"), .SurucuAdi = Metin(satir, "SURUCUADI"), .SurucuSoyadi = Metin(satir, "SURUCUSOYADI"),
                       .SurucuKimlikNo = Metin(satir, "SURUCUKIMLIKNO"), .SurucuAracPlaka = Metin(satir, "SURUCUARACPLAKA")})
        End Sub

        Public Class IResult
            Public Property Surucukod As String
            Public Property SurucuAdi As String
            Public Property SurucuSoyadi As String
            Public Property SurucuKimlikNo As String
            Public Property SurucuAracPlaka As String
        End Class

    End Class

End Namespace
