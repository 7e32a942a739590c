Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' Each test builds a quotation, its lines, supplier offers and activity rows through Sql, then
''' runs TalepOlustur and checks the TALEP rows and the newest TEKAKT status for that quotation.
''' </summary>
Public Class SatinalmaManageTests

    ''' <summary>Makes the requisitions as the purchasing module does: on a command of an open connection of its own.</summary>
    Private Shared Function TalepOlustur(teklifId As Integer) As Integer
        ' A fresh connection on the same connection string as Islemler.Command is opened for each
        ' call, and the Using closes it once SatinAlma returns.
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            baglanti.Open()
            ' The tests expect the id of the first requisition row written, or 0 when nothing is
            ' created.
            Return New SatinalmaManage(teklifId, New SqlCommand With {.Connection = baglanti}, Moduller.Teklif).SatinAlma()
        End Using
    End Function

    ''' <summary>A sales quotation due on 2031-03-01; its id.</summary>
    Private Shared Function Teklif() As Integer
        ' TEKFISKAYNAK 101 is the same value used as TEKAKTMODUL and TALKAYNAK in this class, and
        ' the delivery date 20310301 is what the first test expects for a line without a real due
        ' date.
        Return CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISEVRAKNO, TEKFISKAYNAK, TEKFISTESLIMATSURE) VALUES (@p0, @p1, 101, '20310301') SELECT SCOPE_IDENTITY()", Now, YeniKod("T")).Rows(0)(0))
    End Function

    ''' <summary>A line of 4 (8 in the second unit) whose supplier offer slot alisFiyNo (0 = none) is chosen; its id.</summary>
    Private Shared Function Kalem(teklifId As Integer, stkKod As String, alisFiyNo As Integer, terminTar As Object) As Integer
        ' Every caller passes terminTar as a yyyyMMdd string.
        Return CInt(Sql("INSERT INTO TTEKHAR (TEKHARTEKFISID, TEKHARSTKKOD, TEKHARSTKCINS, TEKHARSTKBRM, TEKHARMIKTAR, TEKHARMIKTAR2, TEKHARKODTIP, TEKHARDEPOKOD, TEKHARACIKLAMA, TEKHARALISFIYNO, TEKHARTERMINTAR) VALUES (@p0, @p1, 'Vida', 'ADET', 4, 8, 1, 'MERKEZ', 'Acil', @p2, @p3) SELECT SCOPE_IDENTITY()",
                        teklifId, stkKod, alisFiyNo, terminTar).Rows(0)(0))
    End Function

    ''' <summary>The three supplier offers of a line: slot n is supplier T{n} at price 10 - n.</summary>
    Private Shared Sub Teklifler(teklifId As Integer, harId As Integer)
        ' Slot 1 uses the unnumbered columns and slots 2 and 3 the columns suffixed 2 and 3, so
        ' choosing slot 2 yields supplier T2 at 8 USD.
        Sql("INSERT INTO TTEKSAT (TEKSATTEKFISID, TEKSATHARID, TEKSATFIYAT, TEKSATDOVKOD, TEKSATCARKOD, TEKSATCARUNVAN, TEKSATCARTIP, TEKSATFIYAT2, TEKSATDOVKOD2, TEKSATCARKOD2, TEKSATCARUNVAN2, TEKSATCARTIP2, TEKSATFIYAT3, TEKSATDOVKOD3, TEKSATCARKOD3, TEKSATCARUNVAN3, TEKSATCARTIP3)
VALUES (@p0, @p1, 9, 'TL', 'T1', 'Birinci Tedarikçi', 'Cari', 8, 'USD', 'T2', 'İkinci Tedarikçi', 'Aday', 7, 'EUR', 'T3', 'Üçüncü Tedarikçi', 'Cari')", teklifId, harId)
    End Sub

    Private Shared Sub Aktivite(teklifId As Integer, durum As String, tarih As Date)
        ' One timestamp fills the activity date and both audit dates; the tests read statuses
        ' ordered by TEKAKTTAR, so the latest tarih is the quotation's current status.
        Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR, TEKAKTEKLEMETAR, TEKAKTGUNCELLEMETAR) VALUES (@p0, 101, @p1, @p2, @p2, @p2)", teklifId, durum, tarih)
    End Sub

    Private Shared Function Talepler(teklifId As Integer) As DataRow()
        ' Ordering by TALID keeps insert order, which the index-based assertions below rely on.
        Return Sql("SELECT * FROM TALEP WHERE TALKAYNAK=101 AND TALKAYNAKID=@p0 ORDER BY TALID", teklifId).Rows.Cast(Of DataRow).ToArray
    End Function

    <Fact>
    Public Sub SecilenTedarikciTeklifleriSatinalmaTalebiOlur()
        Ui(Sub()
               Dim id = Teklif()
               Dim a = YeniKod("STK"), c = YeniKod("STK")
               ' Two lines of stock a share slot 2 but differ in due date, one line has no chosen
               ' offer (slot 0), and stock c at slot 3 carries 19000101.
               Teklifler(id, Kalem(id, a, 2, "20310201"))
               Teklifler(id, Kalem(id, YeniKod("STK"), 0, "20310201"))
               Teklifler(id, Kalem(id, c, 3, "19000101"))
               Teklifler(id, Kalem(id, a, 2, "20310415"))
               ' The research status, dated a minute ago, is the latest activity before the call.
               Aktivite(id, "Satınalma Fiyat Araştırıldı", Now.AddMinutes(-1))

               Dim talId = TalepOlustur(id)

               Dim satirlar = Talepler(id)
               ' Three rows from four lines: the slot-0 line yields no requisition.
               Assert.Equal(3, satirlar.Length)
               Assert.Equal(talId, CInt(satirlar(0)("TALID")))
               ' All rows are expected to share one requisition number.
               Assert.Equal(satirlar(0)("TALNO"), satirlar(1)("TALNO"))
               ' Quantities come back as Decimal and TALKODTIP as Integer; stock fields come from
               ' the line, while supplier, price and currency come from slot 2.
               Assert.Equal(New Object() {a, "Vida", "ADET", "MERKEZ", "Acil", 4D, 8D, 1, "T2", "İkinci Tedarikçi", "Aday", 8D, "USD", New Date(2031, 2, 1)},
                            {"TALSTKKOD", "TALSTKCINS", "TALSTKBRM", "TALDEPO", "TALACIKLAMA", "TALMIKTAR", "TALMIKTAR2", "TALKODTIP", "TALONCARKOD", "TALONCARUNVAN", "TALONCARTIP", "TALFIYAT", "TALDOVTUR", "TALTALEPTAR"}.Select(Function(k) satirlar(0)(k)).ToArray)
               ' A line with no due date is requested for the quotation's delivery date.
               Assert.Equal(New Object() {c, "T3", 7D, "EUR", New Date(2031, 3, 1)},
                            {"TALSTKKOD", "TALONCARKOD", "TALFIYAT", "TALDOVTUR", "TALTALEPTAR"}.Select(Function(k) satirlar(1)(k)).ToArray)
               ' A second line of the same stock and offer slot is requested with its own due date.
               Assert.Equal(New Object() {a, "T2", New Date(2031, 4, 15)}, {"TALSTKKOD", "TALONCARKOD", "TALTALEPTAR"}.Select(Function(k) satirlar(2)(k)).ToArray)
               ' The call is expected to add a newer activity carrying this status.
               Assert.Equal("Satınalma Talep Oluşturuldu", Sql("SELECT TOP 1 TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101 ORDER BY TEKAKTTAR DESC", id).Rows(0)(0))
               Assert.Contains("Satınalma Talebi Başarıyla Oluşturuldu", Messages.Gecmis)
           End Sub)
    End Sub

    <Fact>
    Public Sub SonDurumIzinVermezseVeyaTedarikciSecilmemisseTalepOlusmaz()
        Ui(Sub()
               ' Nothing leaves the quotation with no activity; each other status is written an
               ' hour after the research status, so it is the latest one when TalepOlustur runs.
               For Each durum In {"Kaybedildi", "Satınalma Bekliyor", "Oluşturuldu", Nothing}
                   Dim id = Teklif()
                   Teklifler(id, Kalem(id, YeniKod("STK"), 1, "20310201"))
                   If durum IsNot Nothing Then
                       Aktivite(id, "Satınalma Fiyat Araştırıldı", Now.AddHours(-1))
                       Aktivite(id, durum, Now)
                   End If
                   Assert.Equal(0, TalepOlustur(id))
                   Assert.Empty(Talepler(id))
               Next

               ' Here the only line has no chosen offer (slot 0).
               Dim yok = Teklif()
               Teklifler(yok, Kalem(yok, YeniKod("STK"), 0, "20310201"))
               Aktivite(yok, "Güncellendi", Now)
               Assert.Equal(0, TalepOlustur(yok))
               Assert.Empty(Talepler(yok))
               ' Only the inserted activity remains, so no status row was added and no message was
               ' recorded.
               Assert.Equal(1, Sql("SELECT * FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101", yok).Rows.Count)
               Assert.Empty(Messages.Gecmis)
           End Sub)
    End Sub

End Class
