' Stand-in for the maker's library (ObredexForms): FrmListDovKurGecmis, the exchange rate history
' (DOVKUR) up to a date, newest first, on ListeFormu. In pick mode a double-click or Enter on a
' row adds it to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListDovKurGecmis
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the rates recorded up to the day of tarih (its time is ignored), in pick mode.</summary>
        Public Sub New(tarih As Date)
            MyBase.New("Döviz Kurları Geçmişi", True, "SELECT DOVKURTAR, DOVKURKOD, DOVKURTUR, DOVKUR FROM " & Islemler.SirketName & "..DOVKUR WITH(NOLOCK) WHERE DOVKURTAR < @tarih",
                       "DOVKURKOD + ' ' + DOVKURTUR", "DOVKURTAR DESC, DOVKURKOD, DOVKURTUR",
                       "DOVKURTAR|Tarih", "DOVKURKOD|Döviz Kodu", "DOVKURTUR|Döviz Türü", "DOVKUR|Kur|n4")
            Parametreler("@tarih") = tarih.Date.AddDays(1)
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.DovTar = CDate(satir("DOVKURTAR")), .DovKod = Metin(satir, "DOVKURKOD"),
                       .DovKur = CDec(satir("DOVKUR")), .DovTur = Metin(satir, "DOVKURTUR")})
        End Sub

        Public Class IResult
            Public Property DovTar As Date
            Public Property DovKod As String
            Public Property DovKur As Decimal
            Public Property DovTur As String
        End Class

    End Class

End Namespace
