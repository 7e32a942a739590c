Imports System.Globalization
Imports DevExpress.XtraEditors
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCrmForms
Imports ObredexCrmForms.Modules.Teklif
Imports ObredexForms

''' <summary>
''' Tests the quotation form as a whole (new and opened records, saving with its rules and counters,
''' navigation, deletion, printing, closing and the optional modules) and shares its helpers with
''' the line tests.
''' </summary>
Public Class FrmTeklifTests

    ''' <summary>The grid cells a save writes for a line (TTEKHAR and its packaging rows).</summary>
    Private Shared ReadOnly KalemAlanlari As String() = {"TEKHARKODTIP", "TEKHARSTKKOD", "TEKHARSIRANO", "TEKHARSTKCINS", "TEKHARSTKBRM", "TEKHARMIKTAR", "TEKHARMIKTAR2", "TEKHARMIKTAR3",
        "TEKHARDEPOKOD", "TEKHARFIYTIP", "TEKHARFIYAT", "TEKHARKDVYUZ", "TEKHARKDVTUTAR", "TEKHARTUTAR", "TEKHARISKYUZ1", "TEKHARISKYUZ2", "TEKHARISKYUZ3", "TEKHARISKYUZ4", "TEKHARISKYUZ5",
        "TEKHARISKYTUT1", "TEKHARISKYTUT2", "TEKHARISKYTUT3", "TEKHARISKYTUT4", "TEKHARISKYTUT5", "TEKHARINDTOP", "TEKHARACIKLAMA", "TEKHARACIKLAMA2", "TEKHARACIKLAMA3", "TEKHARTERMINTAR",
        "TEKHARDOVKOD", "TEKHARDOVTUR", "TEKHARDOVKUR", "TEKHARDOVFIYAT", "TEKHARDOVTUTAR", "TEKHAREN", "TEKHARBOY", "TEKHARHACIM", "TEKHARYUKSEKLIK", "TEKHARAGIRLIK", "TEKHARNETFIYAT",
        "TEKHARBARKOD", "TEKHAROZDESKOD", "TEKHARBENZERKOD", "TEKHARALISFIYAT", "TEKHARALISDOVKOD", "TEKHARALISFIYNO", "TEKHARKARYUZ", "TEKHARGENINDYUZ", "TEKHARGENINDTOP", "TEKHARKDVMATRAH",
        "TEKHARDOVNETFIYAT", "TEKHARPARTINO", "TEKHAROZKOD", "TEKHARAMBALAJ", "TEKHARAMBALAJMIK"}

    ''' <summary>
    ''' Stock cards in unit ADET; VAT number 4 shows on a line as 20 percent and number 3 as 10
    ''' percent.
    ''' </summary>
    Friend Shared Function StokKart(cinsi As String, Optional kdvNo As Integer = 4) As String
        Dim kod = YeniKod("S")
        Sql("INSERT INTO STKKART (STKKOD, STKCINSI, STKBIRIM, STKGENKDVNO) VALUES (@p0, @p1, 'ADET', @p2)", kod, cinsi, kdvNo)
        Return kod
    End Function

    ''' <summary>
    ''' calisiyor 0 makes a closed customer, which the save refuses.
    ''' </summary>
    Friend Shared Function CariKart(unvan As String, Optional calisiyor As Integer = 1) As String
        Dim kod = YeniKod("C")
        Sql("INSERT INTO CARKART (CARKOD, CARUNVAN, CARCALFLAG) VALUES (@p0, @p1, @p2)", kod, unvan, calisiyor)
        Return kod
    End Function

    ''' <summary>Sets parameters ("Grup.Ad=Değer") for the body, then puts every parameter back as it was.</summary>
    Friend Shared Sub Parametreli(govde As Action, ParamArray ayarlar As String())
        ' The whole parameter table is read first, so the Finally can put it back exactly.
        Dim onceki = Sql("SELECT PRMGRUP, PRMAD, PRMDEGER FROM TPARAMETRE")
        Try
            For Each ayar In ayarlar
                ' The name is the text before the first "=", split at "." into group and name; the
                ' value is everything after the first "=", so it may itself contain "=". A setting
                ' without a dot fails here, before the body runs, and the Finally still restores
                ' the table.
                Dim ad = ayar.Split("="c)(0).Split("."c), deger = ayar.Substring(ayar.IndexOf("="c) + 1)
                ' Delete then insert, so a setting replaces any row already there.
                Sql("DELETE FROM TPARAMETRE WHERE PRMGRUP=@p0 AND PRMAD=@p1", ad(0), ad(1))
                Sql("INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES (@p0, @p1, @p2)", ad(0), ad(1), deger)
            Next
            ' Rows the body adds itself, such as the default customer in the new-form test, are
            ' also removed by the restore below.
            govde()
        Finally
            ' Empties the table and rewrites the snapshot, undoing both the settings and anything
            ' the body changed.
            Sql("DELETE FROM TPARAMETRE")
            For Each r As DataRow In onceki.Rows
                Sql("INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES (@p0, @p1, @p2)", r(0), r(1), r(2))
            Next
        End Try
    End Sub

    ''' <summary>A new quotation form of the module, as the list opens it.</summary>
    Friend Shared Function YeniForm(kaynak As Moduller) As FrmTeklif
        Dim frm As New FrmTeklif
        ' Yeni prepares a blank record of the module; Ac then shows the form as the list would.
        frm.Yeni(kaynak)
        Return Ac(frm)
    End Function

    ''' <summary>An opened quotation, as the list opens it.</summary>
    Friend Shared Function EskiForm(id As Integer) As FrmTeklif
        Dim frm As New FrmTeklif
        ' Eski loads the saved quotation by its id before the form is shown.
        frm.Eski(id)
        Return Ac(frm)
    End Function

    ''' <summary>The customer typed and found with Enter, a due date and a delivery type.</summary>
    Friend Shared Sub Musteri(frm As FrmTeklif, kod As String)
        frm.txtCarKod.Text = kod
        ' Raising KeyDown with Enter looks the customer up as a user pressing Enter would.
        Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' A due date after the quotation date and a delivery type: the save refuses a quotation
        ' missing either, or with a due date before the quotation date.
        frm.txttermintarihi.EditValue = Today.AddDays(10)
        frm.txtteslimatsekli.EditValue = 1
    End Sub

    ''' <summary>Types a line into grid row satir: code, quantity, price.</summary>
    Friend Shared Sub Satir(frm As FrmTeklif, satir As Integer, kod As String, miktar As Decimal, fiyat As Decimal)
        Dim v = frm.TeklifGridView1
        ' The code is set before quantity and price: typing a code loads the card's own quantity
        ' and price, so the later values override them.
        v.FocusedRowHandle = satir
        v.SetRowCellValue(satir, "TEKHARSTKKOD", kod)
        v.SetRowCellValue(satir, "TEKHARMIKTAR", miktar)
        v.SetRowCellValue(satir, "TEKHARFIYAT", fiyat)
    End Sub

    ''' <summary>A quotation with one line, filled in and saved through the form; the form.</summary>
    Friend Shared Function Kaydedilen(kaynak As Moduller, cari As String, Optional stk As String = Nothing) As FrmTeklif
        ' The customer, one line of 4 × 7.5 and a save; a non-empty reference number shows the
        ' save went through.
        Dim frm = YeniForm(kaynak)
        Musteri(frm, cari)
        Satir(frm, 0, If(stk, StokKart("Somun")), 4, 7.5D)
        frm.btnKaydet.PerformClick()
        Assert.NotEqual("", frm.txtrefno.Text)
        Return frm
    End Function

    Friend Shared Function Teklifler(cari As String) As DataTable
        ' Ordered by id, so Rows(0) is the oldest quotation of the customer and a later copy comes
        ' after it.
        Return Sql("SELECT * FROM TTEKFIS WHERE TEKFISCARKOD=@p0 ORDER BY TEKFISID", cari)
    End Function

    Friend Shared Function Sayi(sorgu As String, ParamArray degerler As Object()) As Integer
        ' The first column of the first row; a query that returns no row throws.
        Return CInt(Sql(sorgu, degerler).Rows(0)(0))
    End Function

    ''' <summary>A value as the comparisons see it: numbers rounded to 6 places, dates to the minute, empty for null.</summary>
    Friend Shared Function Yaz(deger As Object) As String
        ' Null and DBNull both read as "", so an empty cell and a missing database value compare
        ' equal.
        If deger Is Nothing OrElse IsDBNull(deger) Then Return ""
        ' Dates are cut to the minute, so seconds between a save and a reload do not matter.
        If TypeOf deger Is Date Then Return CDate(deger).ToString("yyyyMMdd HH:mm")
        ' Numbers round to 6 places and drop trailing zeros: 12.50 reads "12.5", 0.5 reads "0.5"
        ' and 1/3 reads "0.333333".
        If TypeOf deger Is Decimal OrElse TypeOf deger Is Double OrElse TypeOf deger Is Integer OrElse TypeOf deger Is Short Then Return Math.Round(CDec(deger), 6).ToString("0.######", CultureInfo.InvariantCulture)
        Dim metin = deger.ToString.Trim
        Dim sayi As Decimal
        ' Text that parses as a number in the current culture is normalised the same way, so a
        ' number held as text matches one held as a number; other text is returned trimmed.
        If Decimal.TryParse(metin, NumberStyles.Number, CultureInfo.CurrentCulture, sayi) Then Return Yaz(sayi)
        Return metin
    End Function

    ''' <summary>What an editor shows, as the comparisons see it.</summary>
    Friend Shared Function Gorunen(kontrol As Control) As String
        ' A date editor compares by its date alone, a radio group by its index, a check box by its
        ' state and a lookup by its value; anything else by its text.
        If TypeOf kontrol Is DateEdit Then Return If(TypeOf CType(kontrol, DateEdit).EditValue Is Date, CDate(CType(kontrol, DateEdit).EditValue).ToString("yyyyMMdd"), "")
        If TypeOf kontrol Is RadioGroup Then Return CType(kontrol, RadioGroup).SelectedIndex.ToString
        If TypeOf kontrol Is CheckEdit Then Return CType(kontrol, CheckEdit).Checked.ToString
        If TypeOf kontrol Is LookUpEdit Then Return Yaz(CType(kontrol, LookUpEdit).EditValue)
        Return Yaz(kontrol.Text)
    End Function

    ''' <summary>The saved lines of the grid (rows with a code), each as its saved cells (a blank number is saved as 0).</summary>
    Friend Shared Function Kalemler(frm As FrmTeklif) As List(Of String)
        Dim v = frm.TeklifGridView1
        ' Rows without a stock code are left out; each kept row becomes field=value for every
        ' field of KalemAlanlari, joined with "|", blanks written as "0" so an unsaved empty cell
        ' matches the 0 a save writes.
        Return Enumerable.Range(0, v.DataRowCount).Where(Function(i) Yaz(v.GetRowCellValue(i, "TEKHARSTKKOD")) <> "").
            Select(Function(i) String.Join("|", KalemAlanlari.Select(Function(a) a & "=" & If(Yaz(v.GetRowCellValue(i, a)) = "", "0", Yaz(v.GetRowCellValue(i, a)))))).ToList
    End Function

    Private Shared Function PlanSatirlari(frm As FrmTeklif) As List(Of String)
        Dim v = frm.UserOdemePlan1.GridViewOdemePlan
        ' Every payment plan row as type, currency, due date, amount and note, so a saved and a
        ' reopened plan can be compared.
        Return Enumerable.Range(0, v.RowCount).Select(Function(i) String.Join("|", {"ODETIP", "ODEDOVKOD", "ODEVADETAR", "ODETUTAR", "ODEACIKLAMA"}.Select(Function(a) Yaz(v.GetRowCellValue(i, a))))).ToList
    End Function

    Private Shared Sub PlanSatiri(frm As FrmTeklif, tip As String, vade As Date, tutar As Decimal, aciklama As String, Optional dovKod As String = "TL")
        ' The add button sits on another control of the form; the cells are then written to
        ' whatever row is focused after the click, the new plan row.
        frm.XtraUserControl11.btnSatirEkle.PerformClick()
        Dim v = frm.UserOdemePlan1.GridViewOdemePlan
        Dim r = v.FocusedRowHandle
        ' tip and dovKod go in as text; the write-failure test passes a 60-character currency code
        ' here.
        v.SetRowCellValue(r, "ODETIP", tip)
        v.SetRowCellValue(r, "ODEDOVKOD", dovKod)
        v.SetRowCellValue(r, "ODEVADETAR", vade)
        v.SetRowCellValue(r, "ODETUTAR", tutar)
        v.SetRowCellValue(r, "ODEACIKLAMA", aciklama)
    End Sub

    ''' <summary>The extra fields 1 and 2 of the module's records.</summary>
    Private Shared Sub DetayAlanlari(kaynak As Moduller)
        ' Deleted first so repeated runs keep one row for each of fields 1 and 2, captioned Proje
        ' and Referans.
        Sql("DELETE FROM TDETAYTAN WHERE DTNMODUL=@p0 AND DTNSIRANO IN (1, 2)", CInt(kaynak))
        Sql("INSERT INTO TDETAYTAN (DTNMODUL, DTNSIRANO, DTNBASLIK) VALUES (@p0, 1, 'Proje'), (@p0, 2, 'Referans')", CInt(kaynak))
    End Sub

    Private Shared Function EvrNo(kaynak As Moduller, seri As Integer) As Integer
        ' The next number of the module's number series seri.
        Return Sayi("SELECT EVRNO FROM EVRAKNO WHERE EVRNOMODUL=@p0 AND EVRSIRANO=@p1", CInt(kaynak), seri)
    End Function

    ''' <summary>
    ''' A new quotation from the list opens with the defaults the parameters give, and a service
    ''' quotation takes the default customer.
    ''' </summary>
    <Fact>
    Public Sub YeniTeklifListedenParametrelerinVarsayilanlariylaAcilir()
        Ui(Sub()
               Dim depo = YeniKod("D"), cari = CariKart("Varsayılan Müşteri")
               ' A depot named as main depot through the parameter below, which the form must put
               ' in its depot field.
               Sql("INSERT INTO DEPO (DEPKOD, DEPADI) VALUES (@p0, 'Şube Depo')", depo)
               DetayAlanlari(Moduller.Teklif)
               Parametreli(Sub()
                               ' The quotation list of module Teklif; its bar button 20 opens a
                               ' new form, found among the open forms as the only FrmTeklif.
                               Dim liste = Ac(New FrmListTeklif(False, Moduller.Teklif))
                               liste.BarButtonItem20.PerformClick()
                               Dim frm = Application.OpenForms.OfType(Of FrmTeklif).Single
                               Assert.Equal("Teklif (Satış)", frm.Text)
                               Assert.Equal(Moduller.Teklif, CType(frm.txtKaynak.EditValue, Moduller))
                               ' Delivery type 2, the special codes, the salesperson, export
                               ' option 1 and the depot all come from the parameters passed to
                               ' Parametreli.
                               Assert.Equal(2, CInt(frm.txtteslimatsekli.EditValue))
                               Assert.Equal({"BLG", "PRJ", "GRP"}, {frm.txtOzkod1.Text, frm.txtOzkod2.Text, frm.txtOzkod3.Text})
                               Assert.Equal("PLS1", frm.txtSaticiKodu.Text)
                               Assert.Equal(1, frm.rbgIhracKayitli.SelectedIndex)
                               Assert.Equal(depo, frm.txtDepo.Text)
                               Assert.Equal("", frm.txtCarKod.Text)
                               Assert.Equal(Today, CDate(frm.txttarih.EditValue).Date)
                               Assert.Equal("", frm.txtrefno.Text)
                               ' A new form has 51 grid rows and no coded line.
                               Assert.Equal(51, frm.TeklifGridView1.RowCount)
                               Assert.Empty(Kalemler(frm))
                               Assert.Equal(0D, CDec(frm.txtGenelToplam.EditValue))
                               ' The two extra fields defined above are shown empty.
                               Assert.Equal({"", ""}, frm.UserDetayTan1.Alanlar.Values.Select(Function(k) k.Text))
                               Assert.Equal(0, frm.UserOdemePlan1.GridViewOdemePlan.RowCount)

                               ' A service quotation takes the default customer, loaded from its card.
                               Sql("INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES ('Teklif', 'KDefaultCari', @p0)", cari)
                               ' The service list opens a second form; the row inserted just above
                               ' makes its customer default to cari, and the restore of
                               ' Parametreli removes it again.
                               Dim servisListe = Ac(New FrmListTeklif(False, Moduller.Servis))
                               servisListe.BarButtonItem20.PerformClick()
                               ' The form that is not the first one is the service quotation.
                               Dim servis = Application.OpenForms.OfType(Of FrmTeklif).Single(Function(f) f IsNot frm)
                               Assert.Equal("Teklif (Servis)", servis.Text)
                               Assert.Equal(Moduller.Servis, CType(servis.txtKaynak.EditValue, Moduller))
                               Assert.Equal(cari, servis.txtCarKod.Text)
                               Assert.Equal("Varsayılan Müşteri", servis.txtcarunvan.Text)
                               ' Loading the default customer shows no message.
                               Assert.Empty(Messages.Gecmis)
                           End Sub, "Teklif.KTeslimatSekli=2", "Teklif.KFisOzelKodOnDegerOzelKod1=BLG", "Teklif.KFisOzelKodOnDegerOzelKod2=PRJ",
                           "Teklif.KFisOzelKodOnDegerOzelKod3=GRP", "Teklif.KPlasiyerKodu=PLS1", "Teklif.KIhracKayitli=1", "Depo.KAnaDepoKodu=" & depo)
           End Sub)
    End Sub

    ''' <summary>
    ''' Runs for 101 and 125; the assertions below treat 101 as Moduller.Teklif (sales) and 125 as
    ''' the service quotation.
    ''' </summary>
    <Theory>
    <InlineData(101)>
    <InlineData(125)>
    Public Sub TeklifKaydedilirVeKaydedildigiGibiAcilir(modul As Integer)
        Ui(Sub()
               ' satis selects the sales-only or service-only header fields and the expected
               ' document prefix.
               Dim kaynak = CType(modul, Moduller), satis = kaynak = Moduller.Teklif
               ' Two stocks with VAT numbers 4 and 3, so the lines carry 20 and 10 percent VAT.
               Dim cari = CariKart("Deniz Ticaret"), vida = StokKart("Vida M8"), pul = StokKart("Pul", 3)
               Dim depo = YeniKod("D")
               Sql("INSERT INTO DEPO (DEPKOD, DEPADI) VALUES (@p0, 'Yan Depo')", depo)
               DetayAlanlari(kaynak)
               ' A 3 × 2 bitmap stored as PNG under the customer; the reopened form must show a
               ' logo 3 pixels wide.
               Using logo As New Drawing.Bitmap(3, 2), akis As New IO.MemoryStream
                   logo.Save(akis, Drawing.Imaging.ImageFormat.Png)
                   Sql("INSERT INTO RESIMLER (RESIMKOD, RESIMMODUL, RESIMITEMNO, RESIMDETAY) VALUES (@p0, 2, 1, @p1)", cari, akis.ToArray)
               End Using
               ' A second number series of the module: the save numbers from series 1 only.
               Sql("DELETE FROM EVRAKNO WHERE EVRNOMODUL=@p0 AND EVRSIRANO=2", modul)
               ' Series 2 starts at 500 and must still be 500 after the save.
               Sql("INSERT INTO EVRAKNO (EVRNOMODUL, EVRSIRANO, EVRONTAKI, EVRNO, EVRHANEBOY) VALUES (@p0, 2, 'IKI', 500, 4)", modul)
               ' The counter of series 1 before the save: the document number is the prefix plus
               ' this number in six digits, and the counter must end at no + 1.
               Dim no = EvrNo(kaynak, 1)

               Dim frm = YeniForm(kaynak)
               Musteri(frm, cari)
               Satir(frm, 0, vida, 3, 10)
               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARISKYUZ1", 10D)
               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARACIKLAMA", "Acil")
               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARAMBALAJ", "Koli")
               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARAMBALAJMIK", 12D)
               Satir(frm, 1, pul, 2, 25.5D)
               frm.TeklifGridView1.SetRowCellValue(1, "TEKHARDEPOKOD", depo)
               ' Header text fields that all round-trip; each gets its name without the
               ' three-letter prefix plus the module, e.g. "Not 101" for txtNot.
               Dim basliklar As Control() = {frm.txtevrakno2, frm.txtTalepNo, frm.txtcaryetkili, frm.txtEposta, frm.txtOzkod1, frm.txtOzkod2, frm.txtOzkod3, frm.txtNot, frm.txtSaticiKodu,
                   frm.txtadres, frm.txtAdres2, frm.txtAdres3, frm.txtUlke, frm.txtIl, frm.txtIlce, frm.txtTel, frm.txtTel2, frm.txtTel3, frm.txtVerdaire, frm.txtVerHesNo, frm.txtPostaKodu,
                   frm.txtSevkCarKod, frm.txtSevkCarUnvan, frm.txtadresyetkili, frm.txtDovTur, frm.txtDovKod, frm.txtFatAdr1, frm.txtFatAdr2, frm.txtFatAdr3, frm.txtFatAdrUlke, frm.txtFatAdrIl,
                   frm.txtFatAdrIlce, frm.txtFatPostaKodu, frm.txtHazKod, frm.txtHazAciklama, frm.txtKontrolKod, frm.txtKontrolAciklama, frm.txtOnayKod, frm.txtOnayAciklama, frm.txtIsyeri}
               frm.txtAdresNoFat.EditValue = 2
               For Each kutu In basliklar
                   kutu.Text = kutu.Name.Substring(3) & " " & modul
               Next
               ' These three are overwritten with values their fields accept.
               frm.txtVerHesNo.Text = "1234567890"
               frm.txtDovKod.Text = "USD"
               frm.txtDovTur.Text = "Döviz Satış"
               frm.txttarih.EditValue = Today.AddHours(9.5)
               frm.txtGecerlilikSure.EditValue = Today.AddDays(30)
               frm.txtVadeTar.EditValue = Today.AddDays(45)
               frm.txtDovTar.EditValue = Today.AddDays(-1)
               frm.txtHazTar.EditValue = Today.AddDays(1)
               frm.txtKontrolTar.EditValue = Today.AddDays(2)
               frm.txtOnayTar.EditValue = Today.AddDays(3)
               frm.txtDovKur.EditValue = 32.5D
               frm.txtodemesekli.SelectedItem = "Havale / EFT"
               frm.txtNakliye.SelectedItem = "Alıcı Ödemeli"
               frm.radioiletisim.SelectedIndex = 2
               frm.rbgIhracKayitli.SelectedIndex = 1
               frm.txtIskontoYuzde.EditValue = 10D
               frm.txtIskontoTutar.EditValue = 5D
               frm.txtteslimatsekli.EditValue = 3
               ' Sales quotations fill the carrier fields and service ones the driver fields; the
               ' save refuses both at once.
               If satis Then
                   frm.txtTasiyiciKod.Text = "TSY1" : frm.txtTasiyiciUnvan.Text = "Hızlı Nakliyat" : frm.txtVergiKimlikNo.Text = "9876543210" : frm.txtTeslimEden.Text = "Kemal"
               Else
                   frm.txtSurucuKodu.Text = "SRC1" : frm.txtSurucuAdi.Text = "Ali" : frm.txtSurucuSoyadı.Text = "Kaya" : frm.txtSurucuTcNo.Text = "12345678901" : frm.txtAracPlaka.Text = "34 ABC 12"
               End If
               frm.txtKaporaDovizKodu.Text = "USD"
               frm.txtKaporaTutar.EditValue = 250D
               frm.UserDetayTan1.Alanlar(1).Text = "Liman Projesi"
               ' Two payment plan rows, 100 and 230.4.
               PlanSatiri(frm, "Peşin", Today.AddDays(15), 100D, "İlk ödeme")
               PlanSatiri(frm, "Çek", Today.AddDays(60), 230.4D, "Kalan")
               ' History is cleared so the last message after the save is the save's own.
               Messages.Gecmis.Clear()
               frm.btnKaydet.PerformClick()

               Assert.Equal("Kayıt Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
               Dim fis = Teklifler(cari)
               Assert.Equal(1, fis.Rows.Count)
               Dim id = CInt(fis.Rows(0)("TEKFISID"))
               Assert.Equal(id.ToString, frm.txtrefno.Text)
               ' The saved form's caption carries the source in words and the id in brackets.
               Assert.Equal("Teklif (" & If(satis, "Satış", "Servis") & ") (" & id & ")", frm.Text)
               Assert.Equal(modul, fis.Rows(0)("TEKFISKAYNAK"))
               ' Prefix TKL for sales and SRV for service, followed by the series 1 number in six
               ' digits.
               Assert.Equal(If(satis, "TKL", "SRV") & no.ToString("000000"), fis.Rows(0)("TEKFISEVRAKNO"))
               Assert.Equal(no + 1, EvrNo(kaynak, 1))
               Assert.Equal(500, EvrNo(kaynak, 2))
               Assert.Equal("ADMIN", fis.Rows(0)("TEKFISILKKULKOD"))
               ' The saved grand total equals what the form shows.
               Assert.Equal(CDec(frm.txtGenelToplam.EditValue), CDec(fis.Rows(0)("TEKFISGENTOP")))
               ' 3 × 10 less 10 % and 2 × 25.50, less the general 10 %: 24.30 + 45.90, plus 20 % and 10 % VAT.
               Assert.Equal(70.2D, CDec(fis.Rows(0)("TEKFISKDVMATRAHI")))
               ' VAT 20 percent of 24.30 is 4.86 and 10 percent of 45.90 is 4.59, so 70.20 + 4.86
               ' + 4.59 = 79.65; 24.30 is 30 less 10 percent (27) less the general 10 percent.
               Assert.Equal(79.65D, CDec(fis.Rows(0)("TEKFISGENTOP")))
               Dim hareketler = Sql("SELECT * FROM TTEKHAR WHERE TEKHARTEKFISID=@p0 ORDER BY TEKHARSIRANO", id)
               ' Ordered by line number, the lines keep the grid order.
               Assert.Equal({vida, pul}, hareketler.Rows.Cast(Of DataRow).Select(Function(r) r("TEKHARSTKKOD").ToString))
               ' Two total rows for the first line, keyed by the quotation id and the line id.
               Assert.Equal(2, Sayi("SELECT COUNT(*) FROM TTEKHARTOPLAM WHERE THTTIPI=@p0 AND THTREFNO=@p1", id, hareketler.Rows(0)("TEKHARID")))
               ' Six header total rows for sales and seven for service.
               Assert.Equal(If(satis, 6, 7), Sayi("SELECT COUNT(*) FROM TTEKFISTOPLAM WHERE TFTREFNO=@p0", id))
               Assert.Equal("Liman Projesi", Sql("SELECT DTDDEGER FROM TDETAYDEGER WHERE DTDMODUL=@p0 AND DTDREFNO=@p1 AND DTDSIRANO=1", modul, id).Rows(0)(0))
               Assert.Equal(2, Sayi("SELECT COUNT(*) FROM TODEMEPLAN WHERE ODEMODUL=@p0 AND ODEKAYNAKREFNO=@p1", modul, id))
               ' One activity row with state Oluşturuldu and its note for the creating user.
               Dim aktivite = Sql("SELECT * FROM TEKAKT WHERE TEKAKTMODUL=@p0 AND TEKAKTREFNO=@p1", modul, id)
               Assert.Equal("Oluşturuldu", aktivite.Rows.Cast(Of DataRow).Single()("TEKAKTDURUMU"))
               Assert.Equal("Yönetici Tarafından Oluşturuldu", aktivite.Rows(0)("TEKAKTNOT"))
               Dim log = Sql("SELECT * FROM SIRKETLOG WHERE SIRLOGMODUL=@p0 AND SIRLOGKYTREFNO=@p1 AND SIRLOGKONU=2 AND SIRLOGKYTTIPI=3", modul, id)
               ' One company-log row for the record, created by ADMIN.
               Assert.Equal("ADMIN", log.Rows.Cast(Of DataRow).Single()("SIRLOGILKKULKOD"))

               ' Opened again, the form shows exactly what was saved.
               Dim ekran = basliklar.Concat({frm.txtCarKod, frm.txtcarunvan, frm.txttarih, frm.txtGecerlilikSure, frm.txtVadeTar, frm.txttermintarihi, frm.txtDovTar, frm.txtHazTar,
                   frm.txtKontrolTar, frm.txtOnayTar, frm.txtDovKur, frm.txtodemesekli, frm.txtNakliye, frm.radioiletisim, frm.rbgIhracKayitli, frm.txtIskontoYuzde, frm.txtIskontoTutar,
                   frm.txtteslimatsekli, frm.txtAdresNoFat, frm.txtMusteriTip, frm.txtDepo, frm.txtSeviyeNo, frm.checkYazdirildiMi, frm.txtevrakno, frm.txtrefno,
                   frm.txtTasiyiciKod, frm.txtTasiyiciUnvan, frm.txtVergiKimlikTipi, frm.txtVergiKimlikNo, frm.txtTeslimEden, frm.txtSurucuKodu, frm.txtSurucuAdi, frm.txtSurucuSoyadı,
                   frm.txtSurucuTcNo, frm.txtAracPlaka, frm.txtKaporaDovizKodu, frm.txtKaporaTutar, frm.txtMalToplami, frm.txtIndirimToplami, frm.txtAraToplam, frm.txtKdvTutari,
                   frm.txtGenelToplam}).ToList
               ' The shown values are taken before reopening, then each control is found by name
               ' in the reopened form; Single fails if a name is missing or repeated.
               Dim once = ekran.Select(Function(k) k.Name & "=" & Gorunen(k)).ToList
               Dim acilan = EskiForm(id)
               Assert.Equal(once, ekran.Select(Function(k) k.Name & "=" & Gorunen(acilan.Controls.Find(k.Name, True).Single)).ToList)
               ' Lines and payment plan must match field for field.
               Assert.Equal(Kalemler(frm), Kalemler(acilan))
               Assert.Equal(PlanSatirlari(frm), PlanSatirlari(acilan))
               Assert.Equal({"Liman Projesi", ""}, acilan.UserDetayTan1.Alanlar.Values.Select(Function(k) k.Text))
               ' The customer's logo comes back 3 pixels wide.
               Assert.Equal(3, acilan.picLogo.Image.Width)
               Assert.Equal(frm.Text, acilan.Text)
               ' The reopened grid has 43 rows: the two saved lines and 41 empty ones.
               Assert.Equal(41, acilan.TeklifGridView1.RowCount - 2)
           End Sub)
    End Sub

    ''' <summary>
    ''' Save-and-new stores the service quotation, then leaves a blank service form with 51 empty
    ''' rows.
    ''' </summary>
    <Fact>
    Public Sub KaydetVeYeniKaydedipBosTeklifAcar()
        Ui(Sub()
               Dim cari = CariKart("Yeni Müşteri")
               Dim frm = YeniForm(Moduller.Servis)
               Musteri(frm, cari)
               Satir(frm, 0, StokKart("Conta"), 2, 4)
               frm.btn_KaydetYeni.PerformClick()
               Assert.Equal(1, Teklifler(cari).Rows.Count)
               ' 125 is the source saved for a service quotation.
               Assert.Equal(125, Teklifler(cari).Rows(0)("TEKFISKAYNAK"))
               ' The form is cleared after the save: no reference, no customer.
               Assert.Equal("", frm.txtrefno.Text)
               Assert.Equal("", frm.txtCarKod.Text)
               Assert.Equal("Teklif (Servis)", frm.Text)
               Assert.Empty(Kalemler(frm))
               Assert.Equal(51, frm.TeklifGridView1.RowCount)
           End Sub)
    End Sub

    ''' <summary>
    ''' An opened quotation is updated in place: same id and document number, counter untouched, an
    ''' activity added and line attributes rewritten.
    ''' </summary>
    <Fact>
    Public Sub AcilanTeklifKaydedilinceGuncellenirYeniKayitAcilmaz()
        Ui(Sub()
               Dim cari = CariKart("Güncel Müşteri"), stk = StokKart("Rulman"), ikinci = StokKart("Kayış")
               Dim id = CInt(Kaydedilen(Moduller.Teklif, cari, stk).txtrefno.Text)
               ' Attribute rows for the quotation: one for a stock on its line and one for a code
               ' not on any line.
               Sql("INSERT INTO TSTKHAROZELLIK (STKFISID, STKHAROZSTKKOD, STKHAROZELLIK, STKHARDEGER, STKMODUL) VALUES (@p0, @p1, 'Renk', 'Kırmızı', 101), (@p0, 'ESKI-STOK', 'Renk', 'Mavi', 101)", id, stk)
               ' Counter and document number before the update, compared after it.
               Dim no = EvrNo(Moduller.Teklif, 1)
               Dim evrak = Teklifler(cari).Rows(0)("TEKFISEVRAKNO")

               Dim frm = EskiForm(id)
               frm.txtNot.Text = "Fiyatlar güncellendi"
               ' A second line added on the reopened form.
               Satir(frm, 1, ikinci, 1, 40)
               frm.btnKaydet.PerformClick()
               Dim fis = Teklifler(cari)
               Assert.Equal(1, fis.Rows.Count)
               Assert.Equal(id, fis.Rows(0)("TEKFISID"))
               Assert.Equal(evrak, fis.Rows(0)("TEKFISEVRAKNO"))
               Assert.Equal("Fiyatlar güncellendi", fis.Rows(0)("TEKFISACIKLAMA"))
               ' Updating does not take a new number from the series.
               Assert.Equal(no, EvrNo(Moduller.Teklif, 1))
               Assert.Equal({stk, ikinci}, Sql("SELECT TEKHARSTKKOD FROM TTEKHAR WHERE TEKHARTEKFISID=@p0 ORDER BY TEKHARSIRANO", id).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
               ' The update adds a Güncellendi activity after Oluşturuldu, with its note for the
               ' updating user.
               Assert.Equal({"Oluşturuldu", "Güncellendi"}, Sql("SELECT TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTMODUL=101 AND TEKAKTREFNO=@p0 ORDER BY TEKAKTID", id).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
               Assert.Equal("Yönetici Tarafından Güncellendi", Sql("SELECT TEKAKTNOT FROM TEKAKT WHERE TEKAKTMODUL=101 AND TEKAKTREFNO=@p0 ORDER BY TEKAKTID DESC", id).Rows(0)(0))
               ' Still one company-log row for the record after the update.
               Assert.Equal(1, Sayi("SELECT COUNT(*) FROM SIRKETLOG WHERE SIRLOGMODUL=101 AND SIRLOGKYTREFNO=@p0", id))
               ' The lines' attributes are written again for the stocks still on the lines.
               Assert.Equal({stk}, Sql("SELECT STKHAROZSTKKOD FROM TSTKHAROZELLIK WHERE STKFISID=@p0 AND STKMODUL=101", id).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))

               ' Saved again with only a header change: the header rows stay one per topic.
               Dim toplamlar = Sayi("SELECT COUNT(*) FROM TTEKFISTOPLAM WHERE TFTREFNO=@p0", id)
               ' The number of header total rows is taken first; a save with only the note changed
               ' must keep it, and the two lines.
               Dim tekrar = EskiForm(id)
               tekrar.txtNot.Text = "Son hali"
               tekrar.btnKaydet.PerformClick()
               Assert.Equal(toplamlar, Sayi("SELECT COUNT(*) FROM TTEKFISTOPLAM WHERE TFTREFNO=@p0", id))
               Assert.Equal(2, Sayi("SELECT COUNT(*) FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id))
               Assert.Equal("Son hali", Teklifler(cari).Rows(0)("TEKFISACIKLAMA"))
               ' A stock on two lines keeps one set of attributes.
               Satir(tekrar, 2, stk, 1, 40)
               ' The first stock now sits on rows 0 and 2; after the save it has one attribute
               ' row, not two.
               tekrar.btnKaydet.PerformClick()
               Assert.Equal(1, Sayi("SELECT COUNT(*) FROM TSTKHAROZELLIK WHERE STKFISID=@p0 AND STKMODUL=101", id))
           End Sub)
    End Sub

    ''' <summary>
    ''' A quotation picked from the list replaces the form's content only when the unsaved-change
    ''' question is confirmed.
    ''' </summary>
    <Fact>
    Public Sub ListedenSecilenTeklifFormaAcilir()
        Ui(Sub()
               Dim cari = CariKart("Liste Müşterisi")
               Dim id = CInt(Kaydedilen(Moduller.Teklif, cari).txtrefno.Text)
               Dim frm = YeniForm(Moduller.Teklif)
               ' An unsaved change on a new form.
               frm.txtcaryetkili.Text = "Yarım kalan"
               ' Focuses the list row of the saved quotation and double-clicks the grid, as a user
               ' choosing it.
               Dim sec = Sub(f As FrmListTeklif)
                             f.ListTeklifGridView1.FocusedRowHandle = Enumerable.Range(0, f.ListTeklifGridView1.RowCount).Single(Function(i) CInt(f.ListTeklifGridView1.GetRowCellValue(i, "TEKFISID")) = id)
                             Olay(f.GridControl1, "DoubleClick", EventArgs.Empty)
                         End Sub

               ' Unsaved changes: answered no, the screen keeps them.
               Messages.Cevap = Function(m) DialogResult.Cancel
               ' The list opens modally from bar button 4; the handler runs once it is shown.
               Modal(Of FrmListTeklif)(sec)
               frm.BarButtonItem4.PerformClick()
               ' AskAdd is the question shown for unsaved changes before another quotation is
               ' loaded.
               Assert.Equal(New Messages().AskAdd, Messages.Gecmis.Last)
               Assert.Equal("", frm.txtrefno.Text)
               Assert.Equal("Yarım kalan", frm.txtcaryetkili.Text)

               Messages.Cevap = Function(m) DialogResult.OK
               Modal(Of FrmListTeklif)(sec)
               frm.BarButtonItem4.PerformClick()
               ' Answered OK, the picked quotation is loaded with its customer, caption, single
               ' line and total 4 × 7.5 = 30.
               Assert.Equal(id.ToString, frm.txtrefno.Text)
               Assert.Equal(cari, frm.txtCarKod.Text)
               Assert.Equal("Teklif (Satış) (" & id & ")", frm.Text)
               Assert.Single(Kalemler(frm))
               Assert.Equal(7.5D * 4, CDec(frm.txtMalToplami.EditValue))
           End Sub)
    End Sub

    ''' <summary>
    ''' Navigation stays within the module of the open quotation.
    ''' </summary>
    <Fact>
    Public Sub IlkOncekiSonrakiSonTeklifModulundeGezer()
        Ui(Sub()
               ' Inserts a bare header straight into the table and returns its new id; ids rise in
               ' insertion order, so s0 < a < s < b < c.
               Dim yeni = Function(kaynak As Integer, satKod As String) CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISKAYNAK, TEKFISCARKOD, TEKFISSATKOD) VALUES (@p0, @p1, 'M1', @p2) SELECT SCOPE_IDENTITY()", Now, kaynak, satKod).Rows(0)(0))
               ' s0 and s are service (125), a, b and c sales (101); c belongs to another
               ' salesperson.
               Dim s0 = yeni(125, "ADMIN"), a = yeni(101, "ADMIN"), s = yeni(125, "ADMIN"), b = yeni(101, "ADMIN"), c = yeni(101, YeniKod("PL"))
               Dim frm = EskiForm(b)
               ' From b, previous skips the service record s and lands on a.
               frm.btnOnceki.PerformClick()
               Assert.Equal(a.ToString, frm.txtrefno.Text)
               frm.btnSonraki.PerformClick()
               Assert.Equal(b.ToString, frm.txtrefno.Text)
               frm.btnSon.PerformClick()
               Assert.Equal(c.ToString, frm.txtrefno.Text)
               ' Past the last record the form shows the not-found message and keeps c.
               frm.btnSonraki.PerformClick()
               Assert.Equal("Teklif Fişi Bulunamadı ...", Messages.Gecmis.Last)
               Assert.Equal(c.ToString, frm.txtrefno.Text)
               frm.btnIlk.PerformClick()
               ' First is the lowest sales id in the whole table, which may come from other tests,
               ' hence the query.
               Assert.Equal(Sayi("SELECT MIN(TEKFISID) FROM TTEKFIS WHERE TEKFISKAYNAK=101").ToString, frm.txtrefno.Text)

               Dim servis = EskiForm(s)
               ' Within the service records, previous from s is s0 and last is s.
               servis.btnOnceki.PerformClick()
               Assert.Equal(s0.ToString, servis.txtrefno.Text)
               servis.btnSon.PerformClick()
               Assert.Equal(s.ToString, servis.txtrefno.Text)

               ' Unsaved changes: answered no, the quotation stays.
               servis.txtcaryetkili.Text = "Değişti"
               Messages.Cevap = Function(m) DialogResult.Cancel
               servis.btnIlk.PerformClick()
               Assert.Equal(New Messages().AskAdd, Messages.Gecmis.Last)
               Assert.Equal(s.ToString, servis.txtrefno.Text)

               ' A user who is not a manager, with the salesperson restriction, reaches only the
               ' quotations of the salespeople of the department.
               Messages.Cevap = Function(m) DialogResult.OK
               ' A non-manager user; under the restriction below, from a the next reachable record
               ' is b, and c, of another salesperson, is skipped, so a second press stays on b
               ' with the not-found message.
               Islemler.KulInfo.KULYONETICI = 0
               Parametreli(Sub()
                               Dim kisitli = EskiForm(a)
                               kisitli.btnSonraki.PerformClick()
                               Assert.Equal(b.ToString, kisitli.txtrefno.Text)
                               kisitli.btnSonraki.PerformClick()
                               Assert.Equal(b.ToString, kisitli.txtrefno.Text)
                               Assert.Equal("Teklif Fişi Bulunamadı ...", Messages.Gecmis.Last)
                           End Sub, "Teklif.GPlasiyerErisimKisitlama=1")
           End Sub)
    End Sub

    ''' <summary>
    ''' Save-as keeps the lines but saves a new quotation with a new number, leaving the original
    ''' unchanged.
    ''' </summary>
    <Fact>
    Public Sub FarkliKaydetAyniKalemlerleYeniTeklifOlusturur()
        Ui(Sub()
               Dim cari = CariKart("Kopya Müşteri")
               Dim kaynak = Kaydedilen(Moduller.Teklif, cari)
               ' A second line added and saved, so the copy has two lines to compare.
               Satir(kaynak, 1, StokKart("Zincir"), 6, 12)
               kaynak.btnKaydet.PerformClick()
               Dim id = CInt(kaynak.txtrefno.Text)

               Dim frm = EskiForm(id)
               Dim satirlar = Kalemler(frm)
               ' Save-as clears the reference and the document number; the next save creates a new
               ' record.
               frm.btn_FarkliKaydet.PerformClick()
               Assert.Equal("", frm.txtrefno.Text)
               Assert.Equal("", frm.txtevrakno.Text)
               frm.btnKaydet.PerformClick()
               Dim fis = Teklifler(cari)
               Assert.Equal(2, fis.Rows.Count)
               ' The copy has the higher id, so it is the second row of Teklifler.
               Dim kopya = CInt(fis.Rows(1)("TEKFISID"))
               Assert.Equal(kopya.ToString, frm.txtrefno.Text)
               Assert.NotEqual(fis.Rows(0)("TEKFISEVRAKNO"), fis.Rows(1)("TEKFISEVRAKNO"))
               ' Both the copy and the original reload with the same lines as before.
               Assert.Equal(satirlar, Kalemler(EskiForm(kopya)))
               Assert.Equal(satirlar, Kalemler(EskiForm(id)))
           End Sub)
    End Sub

    ''' <summary>
    ''' Deletion asks first and is refused for won or lost quotations, for approved ones under the
    ''' approval module, and without the delete right.
    ''' </summary>
    <Fact>
    Public Sub SilmeOnayYetkiVeDurumKurallarinaGoreYapilir()
        Ui(Sub()
               Dim cari = CariKart("Silinecek Müşteri")
               Dim frm = Kaydedilen(Moduller.Teklif, cari)
               Dim id = CInt(frm.txtrefno.Text)

               ' Answered no: nothing is deleted.
               Messages.Cevap = Function(m) DialogResult.Cancel
               frm.btnSil.PerformClick()
               Assert.Equal(New Messages().AskDelete, Messages.Gecmis.Last)
               Assert.Equal(1, Teklifler(cari).Rows.Count)
               Messages.Cevap = Function(m) DialogResult.OK

               ' Won, lost or (with the approval module) approved quotations are kept.
               Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR) VALUES (@p0, 101, 'Kazanıldı', @p1)", id, Now)
               ' A Kazanıldı activity blocks deletion; so does Kaybedildi after the update below.
               frm.btnSil.PerformClick()
               Assert.Equal("Kazanılan veya Kaybedilen Teklif Silinemez ...", Messages.Gecmis.Last)
               Assert.Equal(1, Teklifler(cari).Rows.Count)
               Sql("UPDATE TEKAKT SET TEKAKTDURUMU='Kaybedildi' WHERE TEKAKTREFNO=@p0 AND TEKAKTDURUMU='Kazanıldı'", id)
               frm.btnSil.PerformClick()
               Assert.Equal("Kazanılan veya Kaybedilen Teklif Silinemez ...", Messages.Gecmis.Last)
               Sql("DELETE FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTDURUMU='Kaybedildi'", id)
               ' An approval row with flag 1 blocks deletion only while the approval module is on;
               ' the Finally switches the module off even if an assertion fails.
               Sql("INSERT INTO TTEKFISONAY (TEKFISONAYREFNO, TEKFISONAYFLAG, TEKFISONAYTAR) VALUES (@p0, 1, @p1)", id, Now)
               Try
                   Islemler.Config(0).MdlTeklifOnay = True
                   frm.btnSil.PerformClick()
                   Assert.Equal("Onaylanmış / Red Edilmiş Teklif Üzerinde Silme İşlemi Yapılamaz ...", Messages.Gecmis.Last)
                   Assert.Equal(1, Teklifler(cari).Rows.Count)
               Finally
                   Islemler.Config(0).MdlTeklifOnay = False
               End Try

               ' Without the delete right.
               Dim profil = YeniKod("P")
               ' A profile copying the admin rights except Sil.
               Sql("INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) SELECT @p0, YETKIALAN, YETKIHAK FROM TYETKI WHERE YETKIKOD='ADMIN' AND YETKIHAK<>'Sil'", profil)
               Islemler.KulInfo.KULYETKIKOD = profil
               ' The form opened after the profile change refuses; frm, opened before it, deletes
               ' below.
               Dim yetkisiz = EskiForm(id)
               yetkisiz.btnSil.PerformClick()
               Assert.StartsWith("Bu İşlem İçin Yetkiniz Bulunmamaktadır", Messages.Gecmis.Last)
               Assert.Equal(1, Teklifler(cari).Rows.Count)

               frm.btnSil.PerformClick()
               ' The deletion removes the header, its lines and its activities, and resets the
               ' form to a new sales quotation.
               Assert.Equal("Kayıt Başarıyla Silindi ...", Messages.Gecmis.Last)
               Assert.Equal(0, Teklifler(cari).Rows.Count)
               Assert.Equal(0, Sayi("SELECT COUNT(*) FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id))
               Assert.Equal(0, Sayi("SELECT COUNT(*) FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101", id))
               Assert.Equal("", frm.txtrefno.Text)
               Assert.Equal("Teklif (Satış)", frm.Text)
               Assert.Empty(Kalemler(frm))
           End Sub)
    End Sub

    ''' <summary>
    ''' Printing uses the chosen design, asks whether to mark the record printed, and asks first
    ''' when it was printed before or has unsaved changes.
    ''' </summary>
    <Fact>
    Public Sub YazdirDizaynlaBasilirVeYazdirildiIsaretlenir()
        Ui(Sub()
               Dim frm = Kaydedilen(Moduller.Servis, CariKart("Baskı Müşterisi"))
               Dim id = CInt(frm.txtrefno.Text)
               Dim dizayn = ""
               ' The design list's handler records the first design's name and prints with it.
               Modal(Of FrmListDizaynTip)(Sub(f)
                                              dizayn = f.GridView1.GetRowCellValue(0, "DIZADI").ToString
                                              f.btnYazdir.PerformClick()
                                          End Sub)
               frm.btnYazdir.PerformClick()
               Assert.Equal("Servis Teklifi", dizayn)
               Assert.Equal("Yazdırıldı Olarak İşaretlensin Mi ?", Messages.Gecmis.Last)
               ' Marking sets TEKFISBASFLAG to 1 and ticks the box on the form.
               Assert.Equal(1, Sayi("SELECT TEKFISBASFLAG FROM TTEKFIS WHERE TEKFISID=@p0", id))
               Assert.True(frm.checkYazdirildiMi.Checked)

               ' Printed before, and unsaved changes: both asked first; answered no, nothing opens.
               Messages.Cevap = Function(m) DialogResult.Cancel
               Messages.Gecmis.Clear()
               frm.btnYazdir.PerformClick()
               ' A second print asks only the already-printed question; answered Cancel, nothing
               ' further is asked.
               Assert.Equal({"Yazdırmak İstediğiniz Teklif Daha Önce Yazdırılmış." & vbNewLine & "Yinede Yazdırmak İstediğinizden Emin misiniz ..."}, Messages.Gecmis)
               Sql("UPDATE TTEKFIS SET TEKFISBASFLAG=0 WHERE TEKFISID=@p0", id)
               ' The flag is cleared and the record reloaded into the same form before an unsaved
               ' change is made.
               frm.Eski(id)
               frm.txtcaryetkili.Text = "Baskıdan önce değişti"
               Messages.Gecmis.Clear()
               frm.btnYazdir.PerformClick()
               Assert.Equal({"Ekrandaki Bilgi Kayıt Edilmemiş" & vbNewLine & "Yinede Devam Etmek İster Misiniz ..."}, Messages.Gecmis)
               ' Answered Cancel to the unsaved question, no design list opens and the flag stays
               ' 0.
               Assert.Empty(Application.OpenForms.OfType(Of FrmListDizaynTip))
               Assert.Equal(0, Sayi("SELECT TEKFISBASFLAG FROM TTEKFIS WHERE TEKFISID=@p0", id))
           End Sub)
    End Sub

    ''' <summary>
    ''' Closing asks to save only when there are unsaved changes.
    ''' </summary>
    <Fact>
    Public Sub KaydedilmemisDegisiklikKapatirkenSorulur()
        Ui(Sub()
               Dim frm = Kaydedilen(Moduller.Teklif, CariKart("Kapanış Müşterisi"))
               frm.txtcaryetkili.Text = "Kaydedilmedi"
               Messages.Cevap = Function(m) DialogResult.Cancel
               ' Answered Cancel, the form stays open; answered OK, it closes and is disposed.
               frm.btnKapat.PerformClick()
               Assert.Equal(New Messages().AskCloseSave, Messages.Gecmis.Last)
               Assert.False(frm.IsDisposed)
               Messages.Cevap = Function(m) DialogResult.OK
               frm.btnKapat.PerformClick()
               Assert.True(frm.IsDisposed)

               ' The newest quotation reopened without changes closes with no question.
               Dim kayitli = EskiForm(CInt(Sql("SELECT MAX(TEKFISID) FROM TTEKFIS").Rows(0)(0)))
               Messages.Gecmis.Clear()
               kayitli.btnKapat.PerformClick()
               Assert.Empty(Messages.Gecmis)
               Assert.True(kayitli.IsDisposed)
           End Sub)
    End Sub

    <Fact>
    Public Sub KayitBilgisiOlusturaniVeSonDegistireniGosterir()
        Ui(Sub()
               Dim frm = YeniForm(Moduller.Teklif)
               ' A new form has no record information to show.
               frm.btnKayitBilgisi.PerformClick()
               Assert.Equal("Kayıt Bulunamadı ...", Messages.Gecmis.Last)

               Musteri(frm, CariKart("Geçmiş Müşterisi"))
               Satir(frm, 0, StokKart("Cıvata"), 1, 3)
               frm.btnKaydet.PerformClick()
               ' The current user code is switched before the second save, so the information
               ' screen shows ADMIN with its name as creator and VELI as last updater.
               Islemler.KulKod = "VELI"
               frm.txtNot.Text = "Veli değiştirdi"
               frm.btnKaydet.PerformClick()
               frm.btnKayitBilgisi.PerformClick()
               Dim bilgi = Application.OpenForms.OfType(Of FrmKayitBilgi).Single
               Assert.Equal("ADMIN Yönetici", bilgi.txtEkleyen.Text)
               Assert.Equal("VELI", bilgi.txtGuncelleyen.Text)
               ' The update time is shown as day.month.year hours:minutes and must fall on today.
               Assert.Equal(Today, Date.ParseExact(bilgi.txtGuncellemeTarihi.Text, "dd.MM.yyyy HH:mm", CultureInfo.InvariantCulture).Date)
           End Sub)
    End Sub

    <Fact>
    Public Sub OnayModuluyleTeklifOnaylanirVeyaReddedilir()
        Ui(Sub()
               Try
                   ' Both approval modules are switched on; the Finally switches them off even on
                   ' failure.
                   Islemler.Config(0).MdlTeklifOnay = True
                   Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay = True
                   Dim satis = Kaydedilen(Moduller.Teklif, CariKart("Onay Müşterisi"))
                   ' A sales quotation shows the sales approval button and hides the service one.
                   Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, satis.btnTeklifOnay.Visibility)
                   Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, satis.btnServisTeklifOnay.Visibility)
                   ' The approval screen opens modally from the button; the handler approves with
                   ' a note and saves.
                   Modal(Of FrmTeklifOnayRed)(Sub(f)
                                                  f.rbOnayla.Checked = True
                                                  f.txtMesaj.Text = "Uygun"
                                                  f.btnKaydet.PerformClick()
                                              End Sub)
                   satis.btnTeklifOnay.PerformClick()
                   Dim onay = Sql("SELECT * FROM TTEKFISONAY WHERE TEKFISONAYREFNO=@p0", CInt(satis.txtrefno.Text))
                   ' The approval row holds the approved state and source 101.
                   Assert.Equal(CInt(TeklifOnayDurum.Onaylandi), onay.Rows(0)("TEKFISONAYFLAG"))
                   Assert.Equal(101, onay.Rows(0)("TEKFISONAYKAYNAK"))

                   Dim servis = Kaydedilen(Moduller.Servis, CariKart("Servis Onay Müşterisi"))
                   Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, servis.btnServisTeklifOnay.Visibility)
                   ' The service approval screen opens without a modal handler, so it is found
                   ' among the open forms and driven directly to reject.
                   servis.btnServisTeklifOnay.PerformClick()
                   Dim karar = Application.OpenForms.OfType(Of FrmTeklifOnayRed).Single
                   karar.rbRedEt.Checked = True
                   karar.btnKaydet.PerformClick()
                   Assert.Equal(CInt(TeklifOnayDurum.RedEdildi), Sql("SELECT TEKFISONAYFLAG FROM TTEKFISONAY WHERE TEKFISONAYREFNO=@p0 AND TEKFISONAYKAYNAK=125", CInt(servis.txtrefno.Text)).Rows(0)(0))
               Finally
                   Islemler.Config(0).MdlTeklifOnay = False
                   Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay = False
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub CrmModuluyleTeklifeAktiviteGirilir()
        Ui(Sub()
               Try
                   ' With the CRM module on, the activity button shows on a saved quotation.
                   Islemler.Config(0).MdlCrm = True
                   Dim frm = Kaydedilen(Moduller.Teklif, CariKart("Crm Müşterisi"))
                   Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, frm.btnAktivite.Visibility)
                   frm.btnAktivite.PerformClick()
                   Dim kart = Application.OpenForms.OfType(Of FrmAktivite).Single
                   ' A new activity starts as Bekliyor; saved as Kazanıldı, it is the newest
                   ' activity row of the quotation.
                   Assert.Equal("Bekliyor", kart.cmbDurum.Text)
                   kart.cmbDurum.Text = "Kazanıldı"
                   kart.btnKaydet.PerformClick()
                   Assert.Equal("Kazanıldı", Sql("SELECT TOP 1 TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTMODUL=101 AND TEKAKTREFNO=@p0 ORDER BY TEKAKTID DESC", CInt(frm.txtrefno.Text)).Rows(0)(0))
               Finally
                   Islemler.Config(0).MdlCrm = False
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub SiparisModuluyleBagliSiparisAcilir()
        Ui(Sub()
               Try
                   ' With the MdlTeklif setting on, the button of the order reference field opens
                   ' the linked order.
                   Islemler.Config(0).MdlTeklif = True
                   Dim id = CInt(Kaydedilen(Moduller.Teklif, CariKart("Sipariş Müşterisi")).txtrefno.Text)
                   ' An order header with one line, inserted directly and linked to the saved
                   ' quotation through TEKFISSIPREFNO.
                   Dim siparis = CInt(Sql("INSERT INTO SIPFIS (SIPFISTAR, SIPFISEVRAKNO, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGENTOPLAM, SIPFISKAYNAK) VALUES (@p0, 'SIP000042', 'M1', 'Deniz Ticaret', 360, 17) SELECT SCOPE_IDENTITY()", Today).Rows(0)(0))
                   Sql("INSERT INTO SIPHAR (SIPHARSIPFISID, SIPHARSIRANO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARMIKTAR, SIPHARFIYAT, SIPHARTUTAR) VALUES (@p0, 1, 'VIDA', 'Vida', 30, 10, 300)", siparis)
                   Sql("UPDATE TTEKFIS SET TEKFISSIPREFNO=@p0 WHERE TEKFISID=@p1", siparis, id)
                   Dim frm = EskiForm(id)
                   frm.txtsipfisrefno.PerformClick(frm.txtsipfisrefno.Properties.Buttons(0))
                   Dim sip = Application.OpenForms.OfType(Of ObredexOrderForms.FrmSiparis).Single
                   Assert.Equal("SIP000042", sip.txtEvrakNo.Text)
                   ' The order form shows the customer as code and name joined by " - ".
                   Assert.Equal("M1 - Deniz Ticaret", sip.txtCari.Text)
                   Assert.Equal("VIDA", sip.GridView1.GetRowCellValue(0, "SIPHARSTKKOD"))
               Finally
                   Islemler.Config(0).MdlTeklif = False
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ListToGridServisParcalariniKalemlereYazar()
        Ui(Sub()
               ' Inserts a service part and returns its id; a part with a currency code gets rate
               ' 30, one without gets a null rate.
               Dim parca = Function(kod As String, miktar As Decimal, fiyat As Decimal, dovKod As Object) CInt(Sql("INSERT INTO TSERVISHARPAR (SERHARPARKOD, SERHARPARKODTIP, SERHARPARCINS, SERHARPARBIRIM, SERHARPARMIKTAR, SERHARPARFIYAT, SERHARPARTUTAR, SERHARPARDOVKOD, SERHARPARDOVKUR) VALUES (@p0, 1, 'Parça ' + @p0, 'ADET', @p1, @p2, @p3, @p4, @p5) SELECT SCOPE_IDENTITY()",
                                                                                                                    kod, miktar, fiyat, miktar * fiyat, dovKod, If(dovKod Is Nothing, Nothing, CObj(30D))).Rows(0)(0))
               Dim cari = CariKart("Servis Müşterisi")
               Dim a = StokKart("Filtre"), b = StokKart("Yağ")
               ' 2 × 50 in TL and 4 × 12.5 in USD.
               Dim p1 = parca(a, 2, 50, Nothing), p2 = parca(b, 4, 12.5D, "USD")
               Dim frm = YeniForm(Moduller.Servis)
               ' The list holds two part ids and -1, an id with no part: only two lines are loaded
               ' and row 2 stays empty.
               frm.ListToGrid(125, "SRV-77", cari, New List(Of Integer) From {p1, -1, p2})
               Assert.Equal("SRV-77", frm.txtevrakno2.Text)
               Dim v = frm.TeklifGridView1
               Assert.Equal({a, b}, {v.GetRowCellValue(0, "TEKHARSTKKOD"), v.GetRowCellValue(1, "TEKHARSTKKOD")})
               Assert.Equal("Parça " & b, v.GetRowCellValue(1, "TEKHARSTKCINS"))
               Assert.Equal({"", "USD"}, {v.GetRowCellValue(0, "TEKHARDOVKOD").ToString, v.GetRowCellValue(1, "TEKHARDOVKOD").ToString})
               ' The TL part's null rate reads as 0 on its line.
               Assert.Equal({0D, 30D}, {CDec(v.GetRowCellValue(0, "TEKHARDOVKUR")), CDec(v.GetRowCellValue(1, "TEKHARDOVKUR"))})
               ' The goods total is 2 × 50 + 4 × 12.5 = 150.
               Assert.Equal(150D, CDec(frm.txtMalToplami.EditValue))
               Assert.Equal(Yaz(""), Yaz(v.GetRowCellValue(2, "TEKHARSTKKOD")))

               ' The customer is set after the lines are loaded; the save keeps the second
               ' document number SRV-77 and the two lines.
               Musteri(frm, cari)
               frm.btnKaydet.PerformClick()
               Dim fis = Teklifler(cari)
               Assert.Equal("SRV-77", fis.Rows(0)("TEKFISEVRAKNO2"))
               Assert.Equal(2, Sayi("SELECT COUNT(*) FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", fis.Rows(0)("TEKFISID")))
           End Sub)
    End Sub

    ''' <summary>A quotation of the customer filled in and ready to save; the form.</summary>
    Friend Shared Function Hazir(cari As String, Optional kaynak As Moduller = Moduller.Teklif) As FrmTeklif
        ' Not saved: a customer, its defaults and one line of 2 × 9, ready for a case to break one
        ' rule.
        Dim frm = YeniForm(kaynak)
        Musteri(frm, cari)
        Satir(frm, 0, StokKart("Menteşe"), 2, 9)
        Return frm
    End Function

    ''' <summary>Each case breaks one rule on a ready quotation; the save refuses with the message and writes nothing.</summary>
    Private Shared Sub Reddedilir(cari As String, durumlar As IEnumerable(Of (Bozan As Action(Of FrmTeklif), Mesaj As String)), Optional kaynak As Moduller = Moduller.Teklif)
        ' Each case gets a fresh form, so a broken rule does not carry over to the next.
        For Each durum In durumlar
            Dim frm = Hazir(cari, kaynak)
            durum.Bozan(frm)
            ' History is cleared after the breaking step, so the last message is the save's own
            ' reply.
            Messages.Gecmis.Clear()
            frm.btnKaydet.PerformClick()
            Assert.Equal(durum.Mesaj, Messages.Gecmis.LastOrDefault)
            Assert.Equal("", frm.txtrefno.Text)
            ' The answer is set back to OK because one case answers Cancel to the save question;
            ' the form is then disposed.
            Messages.Cevap = Function(m) DialogResult.OK
            frm.Dispose()
        Next
        ' No case may have saved anything for the customer.
        Assert.Equal(0, Teklifler(cari).Rows.Count)
    End Sub

    <Fact>
    Public Sub KaydetBaslikKurallariniMesajiylaUygular()
        Ui(Sub()
               Dim cari = CariKart("Kural Müşterisi"), kapali = CariKart("Kapalı Müşteri", 0), yok = YeniKod("C")
               ' Each case leaves everything valid but one header rule.
               Reddedilir(cari, {
                   (Sub(f) f.txtCarKod.Text = "", "Lütfen Müşteri Seçiniz ..."),
                   (Sub(f) f.txtMusteriTip.SelectedIndex = -1, "Lütfen Müşteri Tipi Seçiniz ..."),
                   (Sub(f) f.txttermintarihi.EditValue = Nothing, "Lütfen Termin Tarihi Giriniz ..."),
                   (Sub(f) f.txtteslimatsekli.EditValue = -1, "Lütfen Teslimat Şekli Seçiniz ..."),
                   (Sub(f) f.txtDepo.Text = "", "Lütfen Depo Seçiniz ..."),
                   (Sub(f) f.txttermintarihi.EditValue = Today.AddDays(-1), "Termin Tarihi, Teklif Tarihinden Önce Olamaz ..."),
                   (Sub(f)
                        ' A date in 2031 outside any open period; the due date after it keeps the
                        ' due-date rule from firing first.
                        f.txttarih.EditValue = New Date(2031, 3, 1)
                        f.txttermintarihi.EditValue = New Date(2031, 3, 5)
                    End Sub, "01.03.2031 Tarihi Açık Bir Döneme Ait Değil, Kayıt Yapılamaz ..."),
                   (Sub(f)
                        ' Carrier and driver given together are refused.
                        f.txtTasiyiciKod.Text = "TSY1"
                        f.txtSurucuAdi.Text = "Ali"
                    End Sub, "Sadece Taşıyıcı Veya Sürücü Bilgileri Belirtilmelidir."),
                   (Sub(f) f.txtVergiKimlikNo.Text = "12345", "Vergi / Kimlik No Alanı 10 Hane Olması Gerekmektedir ..."),
                   (Sub(f)
                        ' Tax ID type 1 needs 11 digits where the default type takes 10, so a
                        ' 10-digit number fails here and a 5-digit one in the case before.
                        f.txtVergiKimlikTipi.SelectedIndex = 1
                        f.txtVergiKimlikNo.Text = "1234567890"
                    End Sub, "Vergi / Kimlik No Alanı 11 Hane Olması Gerekmektedir ..."),
                   (Sub(f) f.txtSurucuTcNo.Text = "123", "Sürücü T.C. Kimlik No Alanı 11 Hane Olması Gerekmektedir"),
                   (Sub(f) f.txtCarKod.Text = kapali, "Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ..."),
                   (Sub(f) f.txtCarKod.Text = yok, "Belirtmiş Olduğunuz Müşteri Listede Bulunamadı ..."),
                   (Sub(f) f.txtDepo.Text = "YOKDEPO", "Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ..."),
                   (Sub(f) f.txtSeviyeNo.EditValue = 0, "Bu Kaydı Değiştirmek İçin Seviyeniz Yetersiz ..."),
                   (Sub(f) f.TeklifGridView1.SetRowCellValue(0, "TEKHARSTKKOD", ""), "Kayıt Edilecek Kalem Bilgisi Bulunamadı ..."),
                   (Sub(f) Messages.Cevap = Function(m) DialogResult.Cancel, New Messages().AskSave)})
               ' The closed and the unknown customer got no quotation either.
               Assert.Equal(0, Teklifler(kapali).Rows.Count + Teklifler(yok).Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub KaydetKalemKurallariniHataliSatiraOdaklanarakUygular()
        Ui(Sub()
               Dim cari = CariKart("Kalem Kuralı Müşterisi"), stk = StokKart("Dübel")
               ' Builds a case: a valid second line (row 1), then the setup of the list the bad
               ' value opens, if any, then the bad cell.
               Dim ikinciSatir = Function(kolon As String, deger As Object, liste As Action) CType(
                   Sub(f As FrmTeklif)
                       Satir(f, 1, stk, 1, 2)
                       If liste IsNot Nothing Then liste()
                       f.TeklifGridView1.SetRowCellValue(1, kolon, deger)
                   End Sub, Action(Of FrmTeklif))
               ' An unknown code opens its list; the person closes it without a choice.
               Dim stokListesi = Sub() Modal(Of ObredexStokForms.FrmListStk)(Sub(f) f.Close())
               ' Barcode and detail codes open their own lists, closed the same way.
               Dim barkodListesi = Sub() Modal(Of ObredexStokForms.FrmListStkBarkod)(Sub(f) f.Close())
               Dim detayListesi = Sub() Modal(Of ObredexStokForms.FrmListStkDet)(Sub(f) f.Close())
               ' Each case: the step breaking row 1, the expected message and the column expected
               ' in focus, "" when it is not checked.
               Dim durumlar = {
                   (ikinciSatir("TEKHARSTKKOD", "YOK-STOK", stokListesi), "Stok Listede Bulunamadı ...", ""),
                   (ikinciSatir("TEKHARMIKTAR", 0D, Nothing), "Geçersiz Miktar Girişi ...", "TEKHARMIKTAR"),
                   (ikinciSatir("TEKHARFIYAT", 0D, Nothing), "Geçersiz Fiyat Girişi ...", "TEKHARFIYAT"),
                   (ikinciSatir("TEKHARBARKOD", "YOK-BARKOD", barkodListesi), "Belirttiğiniz Ürüne Ait Barkod Listede Bulunamadı ...", "TEKHARBARKOD"),
                   (ikinciSatir("TEKHAROZDESKOD", "YOK-OZDES", detayListesi), "Belirttiğiniz Ürüne Ait Özdeş Kod Listede Bulunamadı ...", "TEKHAROZDESKOD"),
                   (ikinciSatir("TEKHARBENZERKOD", "YOK-BENZER", detayListesi), "Belirttiğiniz Ürüne Ait Benzer Kod Listede Bulunamadı ...", "TEKHARBENZERKOD"),
                   (ikinciSatir("TEKHARDEPOKOD", "YOKDEPO", Nothing), "Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ...", "TEKHARDEPOKOD")}
               For Each d In durumlar
                   Dim satir = -1, kolon = ""
                   Reddedilir(cari, {(Sub(f)
                                          d.Item1(f)
                                          ' This handler is added after the form's own, so it runs
                                          ' after the save's checks and records the row and column
                                          ' they left focused.
                                          AddHandler f.btnKaydet.ItemClick, Sub()
                                                                                 satir = f.TeklifGridView1.FocusedRowHandle
                                                                                 kolon = f.TeklifGridView1.FocusedColumn.FieldName
                                                                             End Sub
                                      End Sub, d.Item2)})
                   ' The save focuses row 1, the faulty line, and the faulty column.
                   Assert.Equal(1, satir)
                   If d.Item3 <> "" Then Assert.Equal(d.Item3, kolon)
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub KaydetParametreKurallariniUygular()
        Ui(Sub()
               Dim cari = CariKart("Parametre Müşterisi")
               Dim kod = YeniKod("OZ")
               ' A defined special code in field 3 of module 101; the allowed case below uses it.
               Sql("INSERT INTO TOZELKOD (OZKMODUL, OZKSAHA, OZKKOD) VALUES (101, 3, @p0)", kod)
               Parametreli(Sub()
                               ' Each case breaks one rule that the settings passed below switch
                               ' on.
                               Reddedilir(cari, {
                                   (Sub(f) f.txtSaticiKodu.Text = "", "Lütfen Plasiyer Kodu Giriniz ..."),
                                   (Sub(f) f.rbgIhracKayitli.SelectedIndex = -1, "Lütfen Teklif Tipi Seçiniz ..."),
                                   (Sub(f) f.txtOzkod2.Text = "", "Lütfen Özel Kod 2 Giriniz ..."),
                                   (Sub(f) f.txtOzkod3.Text = "TANIMSIZ", "Girmiş Olduğunuz Özel Kod 3 Listede Bulunamadı ..."),
                                   (Sub(f) f.txtSaticiKodu.Text = "BASKA", "Teklifi Sadece Oluşturan Plasiyer Değiştirebilir ..."),
                                   (Sub(f) f.UserOdemePlan1.Doldur(Moduller.Teklif, 0), "Ödeme Planı Girişi Zorunludur.")})

                               ' What the same rules let through: a defined code, a plan, no quantity or
                               ' price, no depot.
                               Dim frm = Hazir(cari)
                               ' Field 3 refuses undefined codes, so the code defined above is
                               ' accepted; quantity and price 0 and an empty depot pass under the
                               ' settings, and the plan row of 18 is the 2 × 9 of the line.
                               frm.txtOzkod3.Text = kod
                               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARMIKTAR", 0D)
                               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARFIYAT", 0D)
                               frm.txtDepo.Text = ""
                               PlanSatiri(frm, "Peşin", Today, 18, "Tamamı")
                               frm.btnKaydet.PerformClick()
                               Assert.Equal("Kayıt Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
                               Assert.Equal(kod, Teklifler(cari).Rows(0)("TEKFISOZKOD3"))
                           End Sub, "Teklif.GPlasiyerKoduZorunlu=1", "Teklif.GIhracKayitliZorunlu=1", "Teklif.GFisOzelKodZorunlu2=1", "Teklif.GFisOzelKodGiriseIzinVerme3=1",
                           "Teklif.GPlasiyerBaskaPlasiyerKayitİzinVerme=1", "Teklif.KPlasiyerKodu=ADMIN", "Teklif.KFisOzelKodOnDegerOzelKod2=B2", "Teklif.GSatisTeklifOdemePlaniZorunlu=1",
                           "Teklif.GSatisTeklifMiktarsizGiriseIzinVer=1", "Teklif.GSatisTeklifBedelsizGiriseIzinVer=1", "Depo.KAnaDepoKoduBosOlabilir=1")

               ' With the salesperson restriction the level is not checked.
               Parametreli(Sub()
                               ' A level of 0, refused in the header rules test, now saves.
                               Dim frm = Hazir(cari)
                               frm.txtSeviyeNo.EditValue = 0
                               frm.btnKaydet.PerformClick()
                               Assert.Equal("Kayıt Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
                           End Sub, "Teklif.GPlasiyerErisimKisitlama=1")
           End Sub)
    End Sub

    <Fact>
    Public Sub AyniEvrakNoKuralaGoreReddedilirSorulurYaDaKabulEdilir()
        Ui(Sub()
               Dim cari = CariKart("Evrak Müşterisi")
               ' The document number of another customer's saved quotation, typed again below.
               Dim evrak = Kaydedilen(Moduller.Teklif, CariKart("Numara Sahibi")).txtevrakno.Text
               Dim no = EvrNo(Moduller.Teklif, 1)
               ' A ready quotation with that number typed in, saved with a clean history.
               Dim ayniNumarayla = Function() As FrmTeklif
                                       Dim f = Hazir(cari)
                                       f.txtevrakno.Text = evrak
                                       Messages.Gecmis.Clear()
                                       f.btnKaydet.PerformClick()
                                       Return f
                                   End Function
               ' Setting 0 refuses a repeated number outright.
               Parametreli(Sub()
                               ayniNumarayla()
                               Assert.Equal("Belirttiğiniz Evrak No Listede Bulunmaktadır ... " & vbCrLf & "Kayıt İşlemine Devam Edilemez. ", Messages.Gecmis.Last)
                               Assert.Equal(0, Teklifler(cari).Rows.Count)
                           End Sub, "Teklif.GEvrakNoKontrolu=0")
               ' Setting 2 asks: Cancel refuses, OK saves.
               Parametreli(Sub()
                               Messages.Cevap = Function(m) If(m.StartsWith("Aynı Evrak No"), DialogResult.Cancel, DialogResult.OK)
                               ayniNumarayla()
                               Assert.StartsWith("Aynı Evrak No Bulunmaktadır", Messages.Gecmis.Last)
                               Assert.Equal(0, Teklifler(cari).Rows.Count)
                               Messages.Cevap = Function(m) DialogResult.OK
                               ayniNumarayla()
                               Assert.Equal(1, Teklifler(cari).Rows.Count)
                           End Sub, "Teklif.GEvrakNoKontrolu=2")
               ' Setting 1 saves without asking, so cari now has two quotations with the same
               ' number, one from setting 2 and this one.
               Parametreli(Sub()
                               ayniNumarayla()
                               Assert.DoesNotContain(Messages.Gecmis, Function(m) m.StartsWith("Aynı Evrak No"))
                               Assert.Equal({evrak, evrak}, Teklifler(cari).Rows.Cast(Of DataRow).Select(Function(r) r("TEKFISEVRAKNO").ToString))
                           End Sub, "Teklif.GEvrakNoKontrolu=1")
               ' A typed number leaves the counter alone.
               Assert.Equal(no, EvrNo(Moduller.Teklif, 1))
           End Sub)
    End Sub

    <Fact>
    Public Sub YetkisizKazanilanOnaylananYaDaSatinalmadakiTeklifKaydedilmez()
        Ui(Sub()
               Dim cari = CariKart("Durum Müşterisi")
               Dim id = CInt(Kaydedilen(Moduller.Teklif, cari).txtrefno.Text)
               ' Opens the saved quotation, changes its note and saves; the save must be refused
               ' with a message starting with beklenen, leaving the note empty and no Güncellendi
               ' activity.
               Dim degistir = Sub(beklenen As String)
                                  Dim f = EskiForm(id)
                                  f.txtNot.Text = "Değiştirilmek istendi"
                                  f.btnKaydet.PerformClick()
                                  Assert.StartsWith(beklenen, Messages.Gecmis.Last)
                                  Assert.Equal("", Teklifler(cari).Rows(0)("TEKFISACIKLAMA"))
                                  Assert.Equal(0, Sayi("SELECT COUNT(*) FROM TEKAKT WHERE TEKAKTMODUL=101 AND TEKAKTREFNO=@p0 AND TEKAKTDURUMU='Güncellendi'", id))
                              End Sub
               For Each durum In {"Kazanıldı", "Kaybedildi"}
                   ' Each state is inserted, tried and removed before the next.
                   Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR) VALUES (@p0, 101, @p1, @p2)", id, durum, Now)
                   degistir(If(durum = "Kazanıldı", "Kazanılmış", "Kaybedilmiş") & " Teklif Üzerinde Değişiklik Yapılamaz ...")
                   Sql("DELETE FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTDURUMU=@p1", id, durum)
               Next
               Try
                   Islemler.Config(0).MdlTeklifOnay = True
                   ' Approval flag 2 blocks changes while the approval module is on.
                   Sql("INSERT INTO TTEKFISONAY (TEKFISONAYREFNO, TEKFISONAYFLAG, TEKFISONAYTAR) VALUES (@p0, 2, @p1)", id, Now)
                   degistir("Onaylanmış / Red Edilmiş Teklif Üzerinde Değişiklik Yapılamaz ...")
                   Sql("DELETE FROM TTEKFISONAY WHERE TEKFISONAYREFNO=@p0", id)
                   Islemler.Config(0).MdlTeklifOnay = False
                   Islemler.Config(0).MdlDisTicaret = True
                   ' One minute later than the others, so this activity is the newest state of the
                   ' quotation.
                   Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR) VALUES (@p0, 101, 'Satınalma Fiyat Bekliyor', @p1)", id, Now.AddMinutes(1))
                   degistir("Teklif Üzerinde Değişiklik Yapılamaz..." & vbCrLf & "Teklif Durumu:Satınalma Fiyat Bekliyor.")
               Finally
                   Islemler.Config(0).MdlTeklifOnay = False
                   Islemler.Config(0).MdlDisTicaret = False
               End Try

               ' Rights: changing needs DegisikligeIzinVer, a new quotation KayitEklemeyeİzinVerme.
               Dim profil = YeniKod("P")
               ' A profile copying the admin rights except the two the messages name.
               Sql("INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) SELECT @p0, YETKIALAN, YETKIHAK FROM TYETKI WHERE YETKIKOD='ADMIN' AND YETKIHAK NOT IN ('DegisikligeIzinVer', 'KayitEklemeyeİzinVerme')", profil)
               Islemler.KulInfo.KULYETKIKOD = profil
               degistir("Bu İşlem İçin Yetkiniz Bulunmamaktadır ..." & vbNewLine & "(Teklif / DegisikligeIzinVer)")
               ' A new quotation under the same profile is refused too, so the customer keeps one.
               Dim yeni = Hazir(cari)
               yeni.btnKaydet.PerformClick()
               Assert.Equal("Bu İşlem İçin Yetkiniz Bulunmamaktadır ..." & vbNewLine & "(Teklif / KayitEklemeyeİzinVerme)", Messages.Gecmis.Last)
               Assert.Equal(1, Teklifler(cari).Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub YazmaHatasindaHicbirSeyKaydedilmez()
        Ui(Sub()
               Dim cari = CariKart("Hata Müşterisi")
               Dim no = EvrNo(Moduller.Teklif, 1)
               ' A 60-character text passed as the plan row's currency code.
               Dim uzun = New String("X"c, 60)
               ' A new quotation whose payment plan cannot be written.
               Dim frm = Hazir(cari)
               PlanSatiri(frm, "Peşin", Today, 10, "", uzun)
               ' The failed write leaves no header, no line without a header, no used number and
               ' no reference on the form.
               frm.btnKaydet.PerformClick()
               Assert.NotEqual("Kayıt Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
               Assert.Equal(0, Teklifler(cari).Rows.Count)
               Assert.Equal(no, EvrNo(Moduller.Teklif, 1))
               Assert.Equal("", frm.txtrefno.Text)
               Assert.Equal(0, Sayi("SELECT COUNT(*) FROM TTEKHAR WHERE TEKHARTEKFISID NOT IN (SELECT TEKFISID FROM TTEKFIS)"))

               ' An opened quotation: header, lines and activities stay as they were.
               Dim id = CInt(Kaydedilen(Moduller.Teklif, cari).txtrefno.Text)
               ' The line's id and quantity before the failed update, compared after it.
               Dim satirlar = Sql("SELECT TEKHARID, TEKHARMIKTAR FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id)
               Dim acilan = EskiForm(id)
               acilan.txtNot.Text = "Kaydedilemeyecek"
               acilan.TeklifGridView1.FocusedRowHandle = 0
               ' Quantity changed to 99, the note changed and a failing plan row added.
               acilan.TeklifGridView1.SetRowCellValue(0, "TEKHARMIKTAR", 99D)
               PlanSatiri(acilan, "Peşin", Today, 10, "", uzun)
               acilan.btnKaydet.PerformClick()
               Assert.NotEqual("Kayıt Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
               Assert.Equal("", Teklifler(cari).Rows(0)("TEKFISACIKLAMA"))
               Dim sonra = Sql("SELECT TEKHARID, TEKHARMIKTAR FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id)
               ' The stored line, note and single activity are unchanged after the failed save.
               Assert.Equal(satirlar.Rows(0).ItemArray, sonra.Rows(0).ItemArray)
               Assert.Equal(1, Sayi("SELECT COUNT(*) FROM TEKAKT WHERE TEKAKTMODUL=101 AND TEKAKTREFNO=@p0", id))
           End Sub)
    End Sub

    <Fact>
    Public Sub DisTicaretModuluyleSatinalmaBilgileriKalemleKaydedilir()
        Ui(Sub()
               Try
                   ' With the foreign trade module on, the purchasing cells of a line are saved to
                   ' TTEKSAT.
                   Islemler.Config(0).MdlDisTicaret = True
                   Dim cari = CariKart("Dış Ticaret Müşterisi")
                   Dim frm = Hazir(cari)
                   Dim v = frm.TeklifGridView1
                   For Each hucre In {("TEKSATSTKKOD", "ALIS-1"), ("TEKSATCARUNVAN", "Birinci Tedarikçi"), ("TEKSATCARUNVAN2", "İkinci Tedarikçi"), ("TEKSATCARUNVAN3", "Üçüncü Tedarikçi")}
                       v.SetRowCellValue(0, hucre.Item1, hucre.Item2)
                   Next
                   frm.btnKaydet.PerformClick()
                   Dim id = CInt(frm.txtrefno.Text)
                   Dim sat = Sql("SELECT * FROM TTEKSAT WHERE TEKSATTEKFISID=@p0", id)
                   Assert.Equal({"ALIS-1", "Birinci Tedarikçi", "İkinci Tedarikçi", "Üçüncü Tedarikçi"}, {"TEKSATSTKKOD", "TEKSATCARUNVAN", "TEKSATCARUNVAN2", "TEKSATCARUNVAN3"}.Select(Function(a) sat.Rows(0)(a).ToString))
                   ' The purchasing row is tied to the line through its id.
                   Assert.Equal(Sql("SELECT TEKHARID FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id).Rows(0)(0), sat.Rows(0)("TEKSATHARID"))
                   ' The reopened grid shows the third supplier again.
                   Assert.Equal("Üçüncü Tedarikçi", EskiForm(id).TeklifGridView1.GetRowCellValue(0, "TEKSATCARUNVAN3"))
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

End Class
