' Stand-in for the maker's library (ObredexForms): FrmListSatici, the salesperson list (SATPLASIYER)
' on ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListSatici
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the salespeople, in pick mode.</summary>
        Public Sub New()
            MyBase.New("Satış Temsilcileri", True, "SELECT SATPLSKOD, SATPLSUNVAN FROM " & Islemler.SirketName & "..SATPLASIYER WITH(NOLOCK) WHERE 1=1",
                       "SATPLSKOD + ' ' + SATPLSUNVAN", "SATPLSKOD", "SATPLSKOD|Kodu", "SATPLSUNVAN|Adı Soyadı")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.SatKod = Metin(satir, "SATPLSKOD")})
        End Sub

        Public Class IResult
            ''' <summary>Salesperson code.</summary>
            Public Property SatKod As String
        End Class

    End Class

End Namespace
