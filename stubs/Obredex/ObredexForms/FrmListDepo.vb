' Stand-in for the maker's library (ObredexForms): FrmListDepo, the depot list (DEPO) on ListeFormu.
' In pick mode a double-click or Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListDepo
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the depots (DEPO), in pick mode.</summary>
        Public Sub New()
            MyBase.New("Depolar", True, "SELECT DEPKOD, DEPADI FROM " & Islemler.SirketName & "..DEPO WITH(NOLOCK) WHERE 1=1",
                       "DEPKOD + ' ' + DEPADI", "DEPKOD", "DEPKOD|Depo Kodu", "DEPADI|Depo Adı")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.DepKod = Metin(satir, "DEPKOD")})
        End Sub

        Public Class IResult
            Public Property DepKod As String
        End Class

    End Class

End Namespace
