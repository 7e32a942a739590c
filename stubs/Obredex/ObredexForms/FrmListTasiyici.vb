' Stand-in for the maker's library (ObredexForms): FrmListTasiyici, the carrier list (TASIYICI) on
' ListeFormu. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListTasiyici
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the carriers.</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Taşıyıcılar", formDialog, "SELECT TASKOD, TASUNVAN, TASVERHESNO, TASTCKIMLIKNO, TASEKCHAR1 FROM " & Islemler.SirketName & "..TASIYICI WITH(NOLOCK) WHERE 1=1",
                       "TASKOD + ' ' + TASUNVAN", "TASKOD", "TASKOD|Taşıyıcı Kodu", "TASUNVAN|Ünvan", "TASVERHESNO|Vergi No", "TASTCKIMLIKNO|TC Kimlik No", "TASEKCHAR1|Araç Plaka")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.TasKod = Metin(satir, "TASKOD"), .TasUnvan = Metin(satir, "TASUNVAN"), .TasVerHesNo = Metin(satir, "TASVERHESNO"),
                       .TasTcKimlikNo = Metin(satir, "TASTCKIMLIKNO"), .TasEkChar1 = Metin(satir, "TASEKCHAR1")})
        End Sub

        Public Class IResult
            Public Property TasKod As String
            Public Property TasUnvan As String
            ''' <summary>Tax number.</summary>
            Public Property TasVerHesNo As String
            ''' <summary>TC identity number.</summary>
            Public Property TasTcKimlikNo As String
            ''' <summary>Vehicle plate.</summary>
            Public Property TasEkChar1 As String
        End Class

    End Class

End Namespace
