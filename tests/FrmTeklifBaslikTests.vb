Imports System.Drawing
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCariForms
Imports ObredexForms
Imports ObredexStokForms
Imports FT = IxbeTix.Tests.FrmTeklifTests

''' <summary>The quotation header: customer, delivery party, addresses, header pickers, payment plan, card shortcuts, host applications.</summary>
Public Class FrmTeklifBaslikTests

    ''' <summary>A prospect card (SATKART).</summary>
    Private Shared Function AdayKart(unvan As String, Optional alanlar As String = "", Optional deger As Object = Nothing) As String
        ' The optional column name is spliced into the SQL text, while its value always goes as
        ' @p2. For example, AdayKart("Aday Ltd", "SATMUAFGUN", 5) inserts into (SATKOD, SATUNVAN,
        ' SATMUAFGUN) with the values (@p0, @p1, @p2). With alanlar left empty only the code and
        ' title are written, and deger is passed but not referenced.
        Dim kod = YeniKod("P")
        Sql("INSERT INTO SATKART (SATKOD, SATUNVAN" & If(alanlar = "", "", ", " & alanlar) & ") VALUES (@p0, @p1" & If(alanlar = "", "", ", @p2") & ")", kod, unvan, deger)
        Return kod
    End Function

    Private Shared Sub Adres(modul As Moduller, kod As String, no As Integer, adres As String, Optional il As String = "", Optional yetkili As String = "")
        Sql("INSERT INTO ADRESLER (ADRMODUL, ADRKONU, ADRTIP, ADRKOD1, ADRITEMNO, ADRADRES1, ADRADRES2, ADRIL, ADRILCE, ADRULKE, ADRTEL1, ADRPOSTAKOD, ADREMAIL1, ADRYETKILI) " &
            "VALUES (@p0, 1, 1, @p1, @p2, @p3, 'Kat 2', @p4, 'Merkez', 'TÜRKİYE', '0212', '34000', 'a@b.c', @p5)", CInt(modul), kod, no, adres, il, yetkili)
    End Sub

    ''' <summary>
    ''' Clicks one button of a ButtonEdit by its index, the first one by default. The delivery party
    ''' box is driven through indexes 0, 1 and 2, one for each source of a delivery address.
    ''' </summary>
    Private Shared Sub Dugme(kutu As ButtonEdit, Optional sira As Integer = 0)
        kutu.PerformClick(kutu.Properties.Buttons(sira))
    End Sub

    ''' <summary>Runs the body with the host application set, then puts the setting back.</summary>
    Private Shared Sub Modda(uygulama As Uygulama, govde As Action)
        ' The current host application is saved before the switch, and the Finally block restores
        ' it even when an assertion inside govde throws, so later tests keep the previous setting.
        Dim onceki = Islemler.Uygulama
        Islemler.Uygulama = uygulama
        Try
            govde()
        Finally
            Islemler.Uygulama = onceki
        End Try
    End Sub

    ''' <summary>Runs the body with the licence flags of the shortcuts on, then turns them off.</summary>
    Private Shared Sub Lisansli(govde As Action)
        ' The Finally block sets all three flags to False rather than restoring their earlier
        ' values, so they are always off after the body runs. The unlicensed test relies on this.
        Islemler.Config(0).MdlUrun = True : Islemler.Config(0).MdlHizmet = True : Islemler.Config(0).MdlCari = True
        Try
            govde()
        Finally
            Islemler.Config(0).MdlUrun = False : Islemler.Config(0).MdlHizmet = False : Islemler.Config(0).MdlCari = False
        End Try
    End Sub

    Private Shared Function Acik(Of T As Form)() As List(Of T)
        ' Returns the open forms of type T in Application.OpenForms order; the assertions compare
        ' them in that order, so an existing card opened first comes before an empty new one.
        Return Application.OpenForms.OfType(Of T).ToList
    End Function

    ''' <summary>
    ''' Builds a 3x2 PNG in memory. That odd size lets the assertions tell a loaded customer picture
    ''' from the form's placeholder by Image.Size.
    ''' </summary>
    Private Shared Function Resim() As Byte()
        Using b As New Bitmap(3, 2), m As New IO.MemoryStream
            b.Save(m, ImageFormat.Png)
            Return m.ToArray
        End Using
    End Function

    Private Shared Function Yeni() As FrmTeklif
        Return FT.YeniForm(Moduller.Teklif)
    End Function

    <Fact>
    Public Sub MusteriListedenSecilinceKartinTumBilgileriGelir()
        Ui(Sub()
               Dim cari = FT.CariKart("Deniz Ticaret")
               ' CARMUAFGUN=30 becomes the due date Today.AddDays(30). CARFATADRNO=2 and
               ' CARIRSADRNO=3 choose which of the two addresses below fill the invoice fields and
               ' the delivery fields.
               Sql("UPDATE CARKART SET CARYETKILI='Ali Veli', CARVERDAIRE='Kadıköy', CARMUAFGUN=30, CARFATADRNO=2, CARIRSADRNO=3, CARSTKSATISFIYNO='F2', CARLISFIYNO='L1' WHERE CARKOD=@p0", cari)
               ' Address 2 matches the invoice number and address 3 the delivery number, so
               ' 'Fatura Cad. 1' must land in the invoice fields and 'Sevk Sok. 5' in the delivery
               ' fields.
               Adres(Moduller.CariKart, cari, 2, "Fatura Cad. 1", "İstanbul")
               Adres(Moduller.CariKart, cari, 3, "Sevk Sok. 5", "Bursa", "Ayşe Sevk")
               Sql("INSERT INTO RESIMLER (RESIMKOD, RESIMMODUL, RESIMITEMNO, RESIMDETAY) VALUES (@p0, 2, 1, @p1)", cari, Resim())
               ' Two rows for this customer: the assertions expect the item 2 row to give the
               ' payment text 'Çek' and the item 3 row's integer, 3, to give the delivery type.
               Sql("INSERT INTO MUHKONTROL (MUHKONTMODUL, MUHKONTKOD, MUHKONTISLEM, MUHKONTITEMNO, MUHKONTINT, MUHKONTSTR) VALUES (2, @p0, 7, 2, 0, 'Çek'), (2, @p0, 7, 3, 3, '')", cari)
               Sql("INSERT INTO KIMLIKLER (KIMKOD, KIMMERNISNO) VALUES (@p0, '12345678901')", cari)
               Dim frm = Yeni()
               ' The code to choose is registered before the first button of the customer box is
               ' clicked, because that click opens the customer list.
               Sec(Of FrmListCarKart)(cari)
               Dugme(frm.txtCarKod)
               Assert.Equal({cari, "Deniz Ticaret", "Ali Veli", "Kadıköy", "12345678901", "Kayıtlı"},
                            {frm.txtCarKod.Text, frm.txtcarunvan.Text, frm.txtcaryetkili.Text, frm.txtVerdaire.Text, frm.txtVerHesNo.Text, frm.txtMusteriTip.Text})
               ' With no other choice, the delivery party defaults to the customer itself.
               Assert.Equal({cari, "Deniz Ticaret"}, {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text})
               Assert.Equal({"Sevk Sok. 5", "Kat 2", "Bursa", "Merkez", "TÜRKİYE", "0212", "34000", "a@b.c", "Ayşe Sevk"},
                            {frm.txtadres.Text, frm.txtAdres2.Text, frm.txtIl.Text, frm.txtIlce.Text, frm.txtUlke.Text, frm.txtTel.Text, frm.txtPostaKodu.Text, frm.txtEposta.Text, frm.txtadresyetkili.Text})
               Assert.Equal(2, CInt(frm.txtAdresNoFat.EditValue))
               Assert.Equal({"Fatura Cad. 1", "İstanbul"}, {frm.txtFatAdr1.Text, frm.txtFatAdrIl.Text})
               Assert.Equal(New Size(3, 2), frm.picLogo.Image.Size)
               Assert.Equal({"Çek", "3"}, {frm.txtodemesekli.Text, frm.txtteslimatsekli.EditValue.ToString})
               Assert.Equal(Today.AddDays(30), CDate(frm.txtVadeTar.EditValue).Date)
               Assert.Equal({"F2", "L1"}, {frm.txtCarOtoCikFiyNo.Text, frm.txtCarFiyList.Text})
               ' An empty message history shows that loading a complete card raised no warnings.
               Assert.Empty(Messages.Gecmis)
               ' Loading the customer again leaves no connection of the picture lookup open.
               Dim port = CInt(Islemler.Command.Connection.DataSource.Split(","c).Last)
               ' Counts the active TCP connections to that port on this machine, whichever process
               ' opened them.
               Dim acik = Function() Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties.GetActiveTcpConnections.Count(Function(c) c.RemoteEndPoint.Port = port)
               Dim once = acik()
               For i = 1 To 3 : FT.Musteri(frm, cari) : Next
               ' Three more loads may leave the count equal or lower, but never above the count
               ' taken before them.
               Assert.InRange(acik(), 0, once)
           End Sub)
    End Sub

    <Fact>
    Public Sub SevkTarafiMusterininKendisiSecilinceVarsayilanSevkAdresiGelir()
        Ui(Sub()
               Dim cari = FT.CariKart("Ege Makina")
               ' Delivery address number 4 is the customer's default delivery address.
               Sql("UPDATE CARKART SET CARYETKILI='Can', CARIRSADRNO=4 WHERE CARKOD=@p0", cari)
               Adres(Moduller.CariKart, cari, 4, "Depo Yolu 9", "İzmir")
               Dim frm = Yeni()
               FT.Musteri(frm, cari)
               ' A different delivery code and a stale address are typed first, so the 'itself'
               ' button must overwrite both with the customer and its address 4.
               frm.txtSevkCarKod.Text = "BASKA"
               frm.txtadres.Text = "eski"
               Dugme(frm.txtSevkCarKod, 0)
               Assert.Equal({cari, "Ege Makina", "Can", "Depo Yolu 9", "İzmir"}, {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text, frm.txtadresyetkili.Text, frm.txtadres.Text, frm.txtIl.Text})
           End Sub)
    End Sub

    <Fact>
    Public Sub FaturaAdresNumarasiSecilinceOAdresGelir()
        Ui(Sub()
               Dim cari = FT.CariKart("Karadeniz Gıda")
               Adres(Moduller.CariKart, cari, 1, "Merkez Mah.", "Trabzon")
               Adres(Moduller.CariKart, cari, 3, "Liman Cad.", "Rize")
               Dim frm = Yeni()
               FT.Musteri(frm, cari)
               ' Choosing address number 3 copies that address into the invoice fields.
               frm.txtAdresNoFat.EditValue = 3
               Assert.Equal({"Liman Cad.", "Kat 2", "Rize", "Merkez", "TÜRKİYE", "34000"},
                            {frm.txtFatAdr1.Text, frm.txtFatAdr2.Text, frm.txtFatAdrIl.Text, frm.txtFatAdrIlce.Text, frm.txtFatAdrUlke.Text, frm.txtFatPostaKodu.Text})
               ' Number 2 does not exist for this customer, so the invoice fields are emptied
               ' rather than left holding the Rize address.
               frm.txtAdresNoFat.EditValue = 2
               Assert.Equal("", frm.txtFatAdr1.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub BaslikSecicileriSecilenDegeriYazar()
        Ui(Sub()
               ' One code k is used for every lookup table, so each picker below should write k,
               ' or the row's own values, into its box.
               Dim k = YeniKod("K")
               Sql("INSERT INTO SATPLASIYER (SATPLSKOD, SATPLSUNVAN) VALUES (@p0, 'Satıcı')", k)
               Sql("INSERT INTO TOZELKOD (OZKMODUL, OZKSAHA, OZKKOD) VALUES (101, 1, @p0 + '1'), (101, 2, @p0 + '2'), (101, 3, @p0 + '3')", k)
               Sql("INSERT INTO ISYERI (ISYKOD, ISYADI) VALUES (@p0, 'Şube')", k)
               Sql("INSERT INTO DEPO (DEPKOD, DEPADI) VALUES (@p0, 'Depo')", k)
               Sql("INSERT INTO DOVKOD (DOVKOD, DOVADI) VALUES (@p0, 'Frank')", k)
               Sql("INSERT INTO DOVTUR (DOVTURKOD) VALUES (@p0)", k)
               ' Two rates are inserted: 31.5 for k, dated 400 days ago, which the rate history
               ' picker returns below, and 32.25 for USD at Now, which is the newest rate for
               ' today.
               Sql("INSERT INTO DOVKUR (DOVKURTAR, DOVKURKOD, DOVKURTUR, DOVKUR) VALUES (@p0, @p1, 'Döviz Satış', 31.5), (@p2, 'USD', 'Döviz Satış', 32.25)", Today.AddDays(-400), k, Now)
               Sql("INSERT INTO TASIYICI (TASKOD, TASUNVAN, TASVERHESNO, TASEKCHAR1) VALUES (@p0, 'Nakliye', '999', '34 AB 1')", k)
               Sql("INSERT INTO SURUCU (SURUCUKOD, SURUCUADI, SURUCUSOYADI, SURUCUKIMLIKNO, SURUCUARACPLAKA) VALUES (@p0, 'Veli', 'Yol', '111', '34 CD 2')", k)
               Sql("INSERT INTO ARACPLAKA (ARACPLAKA, ARACACIKLAMA) VALUES (@p0, 'Kamyon')", k)
               Dim frm = Yeni()
               ' All four boxes are served by the same seller list, so each must end up holding k.
               For Each kutu In {frm.txtSaticiKodu, frm.txtHazKod, frm.txtKontrolKod, frm.txtOnayKod}
                   Sec(Of FrmListSatici)(k) : Dugme(kutu)
               Next
               For Each kutu In {frm.txtOzkod1, frm.txtOzkod2, frm.txtOzkod3}
                   Sec(Of FrmListOzkod)(k) : Dugme(kutu)
               Next
               Sec(Of FrmListIsyeri)(k) : Dugme(frm.txtIsyeri)
               Sec(Of FrmListDepo)(k) : Dugme(frm.txtDepo)
               Sec(Of FrmListDovizTur)(k) : Dugme(frm.txtDovTur)
               Sec(Of FrmListDovizKod)(k) : Dugme(frm.txtKaporaDovizKodu)
               Sec(Of FrmListTasiyici)(k) : Dugme(frm.txtTasiyiciKod)
               ' Picking the carrier fills its title, tax number and plate; its extra field '34 AB
               ' 1' is the value expected in the plate box.
               Assert.Equal({k, k, k, k, k & "1", k & "2", k & "3", k, k, k, k, "Nakliye", "999", "34 AB 1"},
                            {frm.txtSaticiKodu.Text, frm.txtHazKod.Text, frm.txtKontrolKod.Text, frm.txtOnayKod.Text, frm.txtOzkod1.Text, frm.txtOzkod2.Text, frm.txtOzkod3.Text,
                             frm.txtIsyeri.Text, frm.txtDepo.Text, frm.txtDovTur.Text, frm.txtKaporaDovizKodu.Text, frm.txtTasiyiciUnvan.Text, frm.txtVergiKimlikNo.Text, frm.txtAracPlaka.Text})
               Sec(Of FrmListSurucu)(k) : Dugme(frm.txtSurucuKodu)
               ' Picking a driver overwrites the carrier's plate with the driver's '34 CD 2'. The
               ' plate picker that follows overwrites it again, with k.
               Assert.Equal({"Veli", "Yol", "111", "34 CD 2"}, {frm.txtSurucuAdi.Text, frm.txtSurucuSoyadı.Text, frm.txtSurucuTcNo.Text, frm.txtAracPlaka.Text})
               Sec(Of FrmListAracPlaka)(k) : Dugme(frm.txtAracPlaka)
               Assert.Equal(k, frm.txtAracPlaka.Text)

               ' Currency: the code's list, then today's selling rate on leaving; the rate history brings date, code, type and rate.
               Sec(Of FrmListDovizKod)("USD") : Dugme(frm.txtDovKod)
               ' Leaving the currency box is what looks up the rate, so the Leave event is raised
               ' by hand.
               Olay(frm.txtDovKod, "Leave", EventArgs.Empty)
               ' The expected rate is read from the table: the newest USD selling rate dated
               ' today, with ties broken by the highest id.
               Dim bugunku = Sql("SELECT TOP 1 DOVKUR FROM DOVKUR WHERE DOVKURKOD='USD' AND DOVKURTUR='Döviz Satış' AND DOVKURTAR>=@p0 AND DOVKURTAR<@p1 ORDER BY DOVKURTAR DESC, DOVKURID DESC", Today, Today.AddDays(1))
               ' Both sides go through the same formatter, so the comparison does not depend on
               ' the numeric type or the culture.
               Assert.Equal({"USD", FT.Yaz(bugunku.Rows(0)(0))}, {frm.txtDovKod.Text, FT.Yaz(frm.txtDovKur.EditValue)})
               Sec(Of FrmListDovKurGecmis)(k) : Dugme(frm.txtDovKur)
               ' The history row brings its own code, type, rate and date, so the date is the one
               ' from 400 days ago, not today.
               Assert.Equal({k, "Döviz Satış", "31.5", Today.AddDays(-400).ToString("yyyyMMdd")},
                            {frm.txtDovKod.Text, frm.txtDovTur.Text, FT.Yaz(frm.txtDovKur.EditValue), CDate(frm.txtDovTar.EditValue).ToString("yyyyMMdd")})

               ' Delivery types: the refresh button reads the list again.
               Dim tes = FT.Sayi("SELECT MAX(TESID) + 1 FROM TTESLIMATTIP")
               Sql("INSERT INTO TTESLIMATTIP (TESID, TESADI) VALUES (@p0, 'Kurye')", tes)
               ' Button 1 reloads the delivery types; without it the new id would not be in the
               ' lookup, and Text would not become 'Kurye'.
               Dugme(frm.txtteslimatsekli, 1)
               frm.txtteslimatsekli.EditValue = tes
               Assert.Equal("Kurye", frm.txtteslimatsekli.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub OdemePlaniHesaplanipPlanaYazilir()
        Ui(Sub()
               Dim frm = Yeni()
               ' The calculator dialog is answered before the plan button is clicked, because that
               ' click opens it. It asks for 1000 in 3 installments of 'Senet', first due on 31
               ' January 2027.
               Modal(Of FrmOdemePlanıHesapla)(Sub(h)
                                                  h.txtTutar.EditValue = 1000D
                                                  h.txtTaksitSayisi.Text = "3"
                                                  h.txtIlkVade.EditValue = New Date(2027, 1, 31)
                                                  h.txtOdemeSekli.Text = "Senet"
                                                  h.btnTamam.PerformClick()
                                              End Sub)
               frm.btnOdemePlanHesapla.PerformClick()
               Dim v = frm.UserOdemePlan1.GridViewOdemePlan
               ' 1000 / 3 gives 333.33 twice, and the last installment takes the remainder: 1000 -
               ' 666.66 = 333.34. The due dates step one month at a time and are expected on the
               ' last day of each month: 31 Jan, 28 Feb, 31 Mar.
               Assert.Equal({"Senet|TL|20270131 00:00|333.33|1. Taksit", "Senet|TL|20270228 00:00|333.33|2. Taksit", "Senet|TL|20270331 00:00|333.34|3. Taksit"},
                            Enumerable.Range(0, v.RowCount).Select(Function(i) String.Join("|", {"ODETIP", "ODEDOVKOD", "ODEVADETAR", "ODETUTAR", "ODEACIKLAMA"}.Select(Function(a) FT.Yaz(v.GetRowCellValue(i, a))))))
           End Sub)
    End Sub

    <Fact>
    Public Sub KisayollarKartlariAcar()
        Ui(Sub()
               Dim cari = FT.CariKart("Akdeniz Yapı"), aday = AdayKart("Yeni Aday")
               Dim stk = FT.StokKart("Cıvata"), hiz = YeniKod("H")
               Sql("INSERT INTO HIZMET (HIZKOD, HIZADI, HIZBIRIM) VALUES (@p0, 'Montaj', 'SAAT')", hiz)
               ' One stock movement for the item, so the detail form opened below must show
               ' exactly one row.
               Sql("INSERT INTO STKHAR (STKHARSTKKOD, STKHARGCFLAG, STKHARDEPOKOD, STKHARMIKTAR, STKHARTAR) VALUES (@p0, 1, 'D1', 10, @p1)", stk, Today)
               Lisansli(Sub()
                            Dim frm = Yeni()
                            FT.Musteri(frm, cari)
                            FT.Satir(frm, 0, stk, 1, 5)
                            ' The product info shortcut opens the line's existing card and the
                            ' new-product shortcut opens an empty one; the assertion expects them
                            ' in that order, 'Cıvata' then "".
                            frm.btnBarUrunBilgi.PerformClick()
                            frm.btnDetay.PerformClick()
                            frm.btnYeniUrunKarti.PerformClick()
                            Dim kartlar = Acik(Of FrmStkKart)()
                            Assert.Equal({"Cıvata", ""}, kartlar.Select(Function(f) f.Alanlar("STKCINSI").Text))
                            Dim detay = Acik(Of FrmDetayStk).Single
                            Assert.Contains("Cıvata", detay.lblKart.Text)
                            Assert.Equal(1, detay.GridView1.RowCount)

                            Dim v = frm.TeklifGridView1
                            ' The second row is focused and turned into a service line, type value
                            ' 2 with the service code, so the service shortcuts act on it.
                            v.FocusedRowHandle = 1
                            v.SetRowCellValue(1, "TEKHARKODTIP", 2)
                            v.SetRowCellValue(1, "TEKHARSTKKOD", hiz)
                            frm.btnBarHizmetBilgi.PerformClick()
                            frm.btnYeniHizmetKart.PerformClick()
                            Assert.Equal({"Montaj", ""}, Acik(Of FrmHizmetKarti).Select(Function(f) f.Alanlar("HIZADI").Text))

                            ' Four customer card forms are opened in order: new customer, new
                            ' prospect, info for the registered customer, then info after the
                            ' prospect is loaded. The key of each form's second field, CARUNVAN or
                            ' SATUNVAN, shows which table it edits.
                            frm.btnBarYeniMusteri.PerformClick()
                            frm.btnBarYeniMusteriAdayi.PerformClick()
                            frm.btnBarMusteriBilgileri.PerformClick()
                            FT.Musteri(frm, aday)
                            frm.btnBarMusteriBilgileri.PerformClick()
                            Assert.Equal({"CARUNVAN=", "SATUNVAN=", "CARUNVAN=Akdeniz Yapı", "SATUNVAN=Yeni Aday"},
                                         Acik(Of FrmCariKart).Select(Function(f) f.Alanlar.Keys.ElementAt(1) & "=" & f.Alanlar.Values.ElementAt(1).Text))
                        End Sub)
           End Sub)
    End Sub

    <Fact>
    Public Sub KayitliMusteriVeAdayKendiTablolarindanGelir()
        Ui(Sub()
               Dim aday = AdayKart("Aday Ltd", "SATMUAFGUN", 5)
               Sql("UPDATE SATKART SET SATYETKILI='Zeynep', SATIRSADRNO=1, SATFATADRNO=1, SATVERHESNO='777', SATLISFIYNO='L9' WHERE SATKOD=@p0", aday)
               ' The same code also gets an address, and below a payment row, under the other
               ' module value, holding 'Yanlış Kart' and 'Yanlış'. The assertions prove that only
               ' the prospect's own rows are read.
               Adres(Moduller.POTANSIYEL, aday, 1, "Aday Sok.", "Ankara")
               Adres(Moduller.CariKart, aday, 1, "Yanlış Kart", "Yok")
               Sql("INSERT INTO RESIMLER (RESIMKOD, RESIMMODUL, RESIMITEMNO, RESIMDETAY) VALUES (@p0, 3, 1, @p1)", aday, Resim())
               Sql("INSERT INTO MUHKONTROL (MUHKONTMODUL, MUHKONTKOD, MUHKONTISLEM, MUHKONTITEMNO, MUHKONTSTR) VALUES (3, @p0, 7, 2, 'Havale'), (2, @p0, 7, 2, 'Yanlış')", aday)
               Dim frm = Yeni()
               ' The type is set to 'Kayıtsız' before the pick, so the button opens the prospect
               ' list rather than the customer list.
               frm.txtMusteriTip.SelectedItem = "Kayıtsız"
               Sec(Of FrmListPotKart)(aday)
               Dugme(frm.txtCarKod)
               Assert.Equal({aday, "Aday Ltd", "Zeynep", "777", "Kayıtsız", "L9"}, {frm.txtCarKod.Text, frm.txtcarunvan.Text, frm.txtcaryetkili.Text, frm.txtVerHesNo.Text, frm.txtMusteriTip.Text, frm.txtCarFiyList.Text})
               Assert.Equal({"Aday Sok.", "Ankara", "Aday Sok.", "Havale"}, {frm.txtadres.Text, frm.txtIl.Text, frm.txtFatAdr1.Text, frm.txtodemesekli.Text})
               Assert.Equal(New Size(3, 2), frm.picLogo.Image.Size)
               ' SATMUAFGUN 5 from AdayKart gives the due date Today.AddDays(5).
               Assert.Equal(Today.AddDays(5), CDate(frm.txtVadeTar.EditValue).Date)

               ' A registered card has no picture or terms here: the placeholder and no payment method.
               Dim cari = FT.CariKart("Resimsiz")
               frm.txtMusteriTip.SelectedItem = "Kayıtlı"
               Sec(Of FrmListCarKart)(cari)
               Dugme(frm.txtCarKod)
               ' The registered card has no terms rows, so the payment text is empty and the
               ' delivery type is 0.
               Assert.Equal({"Resimsiz", "", "0"}, {frm.txtcarunvan.Text, frm.txtodemesekli.Text, frm.txtteslimatsekli.EditValue.ToString})
               ' Without a picture row, the form keeps its placeholder, whose size differs from
               ' the 3x2 test image.
               Assert.NotEqual(New Size(3, 2), frm.picLogo.Image.Size)
           End Sub)
    End Sub

    <Fact>
    Public Sub YazilanKodTekEslesmedeYuklenirCokEslesmedeListeAcar()
        Ui(Sub()
               Dim ad = YeniKod("AD")
               Dim cari = FT.CariKart("Birinci " & ad), ikinci = FT.CariKart("Ikinci " & ad), aday = AdayKart("Aday " & ad)
               Dim frm = Yeni()
               ' One match by a part of the name, with * for any text; a prospect loads as one.
               frm.txtCarKod.Text = "aday*" & ad.Substring(2)
               Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Enter))
               Assert.Equal({aday, "Kayıtsız"}, {frm.txtCarKod.Text, frm.txtMusteriTip.Text})
               ' Several matches open the customer list searched for the typed text.
               Dim aranan = ""
               ' This handler runs when the customer list opens. It records the list's search
               ' text, then focuses the second customer and confirms it with Enter.
               Modal(Of FrmListCarKart)(Sub(l)
                                            aranan = l.txtAra.Text
                                            l.GridView1.FocusedRowHandle = Enumerable.Range(0, l.GridView1.RowCount).Single(Function(i) l.GridView1.GetRowCellValue(i, "CARKOD").ToString = ikinci)
                                            Olay(l.txtAra, "KeyDown", New KeyEventArgs(Keys.Enter))
                                        End Sub)
               ' Lowercase text matches both customers, so the list opens instead of loading a
               ' card.
               frm.txtCarKod.Text = ad.ToLower
               Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Enter))
               Assert.Equal({ad, ikinci, "Ikinci " & ad, "Kayıtlı"}, {aranan, frm.txtCarKod.Text, frm.txtcarunvan.Text, frm.txtMusteriTip.Text})
               ' A key on the emptied box clears the customer.
               frm.txtCarKod.Text = ""
               ' A key pressed on the emptied box clears the customer along with its delivery
               ' party and address.
               Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Back))
               Assert.Equal({"", "", ""}, {frm.txtcarunvan.Text, frm.txtSevkCarKod.Text, frm.txtadres.Text})
           End Sub)
    End Sub

    <Fact>
    Public Sub KaraListeSorulurKapaliKartReddedilir()
        Ui(Sub()
               Dim kara = FT.CariKart("Kara Listeli"), kapali = FT.CariKart("Kapalı", 0)
               Sql("UPDATE CARKART SET CARKARALISTEFLAG=1, CARUYARI='Tahsilat sorunu' WHERE CARKOD=@p0", kara)
               Dim frm = Yeni()
               ' The answer to the blacklist question is Cancel, so the customer is not loaded and
               ' the title stays empty.
               Messages.Cevap = Function(m) DialogResult.Cancel
               FT.Musteri(frm, kara)
               Assert.Equal("", frm.txtcarunvan.Text)
               ' With OK the customer loads, and the card's warning text is the last message
               ' shown.
               Messages.Cevap = Function(m) DialogResult.OK
               FT.Musteri(frm, kara)
               Assert.Equal("Kara Listeli", frm.txtcarunvan.Text)
               Assert.Equal("Tahsilat sorunu", Messages.Gecmis.Last)
               ' Loading the closed card is refused and the previous customer stays in place.
               FT.Musteri(frm, kapali)
               Assert.Equal("Kara Listeli", frm.txtcarunvan.Text)
               Assert.Contains("Kapalı", Messages.Gecmis.Last)
               ' Exactly two messages mention the blacklist, one for each load of the blacklisted
               ' card; the closed card added none.
               Assert.Equal(2, Messages.Gecmis.Where(Function(m) m.Contains("Kara Liste")).Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub SevkTarafiAmbarVeyaEskiSiparisAdresindenGelir()
        Ui(Sub()
               Dim cari = FT.CariKart("Marmara Ltd"), ambar = YeniKod("A")
               Sql("INSERT INTO TAMBARKART (AMBARKODU, AMBARUNVANI, AMBARYETKILI, AMBARTEL) VALUES (@p0, 'Yurtiçi Ambar', 'Hasan', '0216')", ambar)
               Dim frm = Yeni()
               FT.Musteri(frm, cari)
               frm.txtadres.Text = "Eski adres"
               ' A warehouse: its code, title, phone and contact; the address is emptied and locked.
               Modal(Of FrmListAmbar)(Sub(l)
                                          l.GridView1.FocusedRowHandle = Enumerable.Range(0, l.GridView1.RowCount).Single(Function(i) l.GridView1.GetRowCellValue(i, "AMBARKODU").ToString = ambar)
                                          Olay(l.GridControl1, "DoubleClick", EventArgs.Empty)
                                      End Sub)
               ' Button 1 takes the delivery party from a warehouse, so the address is cleared and
               ' the address fields are disabled.
               Dugme(frm.txtSevkCarKod, 1)
               Assert.Equal({ambar, "Yurtiçi Ambar", "0216", "Hasan", ""}, {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text, frm.txtTel.Text, frm.txtadresyetkili.Text, frm.txtadres.Text})
               Assert.False(frm.txtadres.Enabled)
               Assert.False(frm.txtPostaKodu.Enabled)
               ' Kendisi: the customer again, with every address field open, the postal code too.
               Dugme(frm.txtSevkCarKod, 0)
               Assert.Equal({cari, "Marmara Ltd"}, {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text})
               Assert.True(frm.txtadres.Enabled AndAlso frm.txtPostaKodu.Enabled)

               ' An earlier order's address: the delivery party and type of the quotation the order was made from.
               Sql("INSERT INTO SIPFIS (SIPFISCARKOD, SIPFISCARUNVAN, SIPFISKESINFLAG, SIPFISADRES1, SIPFISIL, SIPFISILCE) VALUES (@p0, 'Marmara Ltd', 1, 'Sanayi 1', 'Kocaeli', 'Gebze'), (@p0, 'Marmara Ltd', 1, 'Liman 2', 'Yalova', 'Merkez')", cari)
               ' The quotation inserted next points at the lowest order number for this customer,
               ' which the 'Sanayi 1' check expects to be that order.
               Dim sip = FT.Sayi("SELECT MIN(SIPFISREFNO) FROM SIPFIS WHERE SIPFISCARKOD=@p0", cari)
               Sql("INSERT INTO TTEKFIS (TEKFISCARKOD, TEKFISSIPREFNO, TEKFISSEVKCARKOD, TEKFISSEVKCARUNVAN, TEKFISSEVKYETKILI, TEKFISTESLIMATSEKLI) VALUES (@p0, @p1, 'SVK1', 'Şantiye', 'Mehmet', 3)", cari, sip)
               ' secilen registers, for the next address picker, a handler that chooses the order
               ' row with the given first address line.
               Dim secilen = Sub(adres As String) Modal(Of FrmSecAdres)(Sub(l)
                                                                             l.GridView1.FocusedRowHandle = Enumerable.Range(0, l.GridView1.RowCount).Single(Function(i) l.GridView1.GetRowCellValue(i, "SIPFISADRES1").ToString = adres)
                                                                             Olay(l.GridControl1, "DoubleClick", EventArgs.Empty)
                                                                         End Sub)
               secilen("Sanayi 1")
               ' Button 2 opens the order address picker. The chosen order comes from a quotation,
               ' so the delivery party, contact and delivery type 3 are taken from that quotation.
               Dugme(frm.txtSevkCarKod, 2)
               ' The order rows have no country, yet 'TÜRKİYE' is expected in the country field.
               Assert.Equal({"SVK1", "Şantiye", "Mehmet", "3", "Sanayi 1", "Kocaeli", "Gebze", "TÜRKİYE"},
                            {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text, frm.txtadresyetkili.Text, frm.txtteslimatsekli.EditValue.ToString, frm.txtadres.Text, frm.txtIl.Text, frm.txtIlce.Text, frm.txtUlke.Text})
               Assert.True(frm.txtadres.Enabled AndAlso frm.txtPostaKodu.Enabled)
               ' An order made without a quotation gives its own customer.
               secilen("Liman 2")
               ' The 'Liman 2' order has no quotation, so the delivery party falls back to the
               ' order's own customer.
               Dugme(frm.txtSevkCarKod, 2)
               Assert.Equal({cari, "Marmara Ltd", "Liman 2"}, {frm.txtSevkCarKod.Text, frm.txtSevkCarUnvan.Text, frm.txtadres.Text})
               ' Without a customer the order addresses are refused.
               frm.txtCarKod.Text = ""
               ' With the customer box empty, button 2 shows the 'select a customer first' message
               ' instead of opening the picker.
               Dugme(frm.txtSevkCarKod, 2)
               Assert.Equal("Lütfen Önce Müşteri Seçimi Yapınız ...", Messages.Gecmis.Last)
           End Sub)
    End Sub

    <Fact>
    Public Sub LisanssizKisayollarKartAcmaz()
        Ui(Sub()
               Dim cari = FT.CariKart("Lisanssız"), stk = FT.StokKart("Somun")
               Dim frm = Yeni()
               FT.Musteri(frm, cari)
               FT.Satir(frm, 0, stk, 1, 5)
               ' Every shortcut is clicked while the licence flags are off, and Lisansli leaves
               ' them off after each use.
               For Each d In {frm.btnBarUrunBilgi, frm.btnDetay, frm.btnYeniUrunKarti, frm.btnYeniHizmetKart, frm.btnBarYeniMusteri, frm.btnBarYeniMusteriAdayi, frm.btnBarMusteriBilgileri}
                   d.PerformClick()
               Next
               ' Only the quotation form may be open, and no message may have been raised.
               Assert.Equal({GetType(FrmTeklif)}, Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType))
               Assert.Empty(Messages.Gecmis)
           End Sub)
    End Sub

    <Fact>
    Public Sub LogoVeOneWareMusteriyiKendiKartlarindanAlir()
        Ui(Sub()
               Dim kod = YeniKod("L")
               ' The customer exists only in the host table TBLCASABIT, so under Logo the pick
               ' goes through FrmListNCarKart, and its address, tax data and postal code come from
               ' that table.
               Sql("INSERT INTO TBLCASABIT (CARI_KOD, CARI_ISIM, CARI_ADRES, CARI_IL, VERGI_DAIRESI, VERGI_NUMARASI, POSTAKODU) VALUES (@p0, 'Logo Cari', 'Logo Cad.', 'Konya', 'Selçuk', '555', '42000')", kod)
               Dim aday = AdayKart("Logo Aday")
               Sql("UPDATE SATKART SET SATVERDAIRE='Meram', SATSTKSATISFIYNO='F3' WHERE SATKOD=@p0", aday)
               Modda(Uygulama.Logo,
                     Sub()
                         Dim frm = Yeni()
                         Sec(Of FrmListNCarKart)(kod)
                         Dugme(frm.txtCarKod)
                         Assert.Equal({kod, "Logo Cari", "Logo Cad.", "Konya", "Selçuk", "555", "42000", kod}, {frm.txtCarKod.Text, frm.txtcarunvan.Text, frm.txtadres.Text, frm.txtIl.Text, frm.txtVerdaire.Text, frm.txtVerHesNo.Text, frm.txtPostaKodu.Text, frm.txtSevkCarKod.Text})
                         frm.txtMusteriTip.SelectedItem = "Kayıtsız"
                         Sec(Of FrmListPotKart)(aday)
                         Dugme(frm.txtCarKod)
                         ' Under Logo a prospect still loads from SATKART, with its tax office and
                         ' price number, but the address is left empty.
                         Assert.Equal({aday, "Logo Aday", "Meram", "F3", "", "Kayıtsız"}, {frm.txtCarKod.Text, frm.txtcarunvan.Text, frm.txtVerdaire.Text, frm.txtCarOtoCikFiyNo.Text, frm.txtadres.Text, frm.txtMusteriTip.Text})
                         ' The customer card shortcuts are not offered under Logo.
                         Lisansli(Sub()
                                      frm.btnBarYeniMusteri.PerformClick()
                                      frm.btnBarMusteriBilgileri.PerformClick()
                                  End Sub)
                         Assert.Empty(Acik(Of FrmCariKart))
                         Assert.Empty(Messages.Gecmis)
                     End Sub)
               ' OneWare searches its own cards: one match loads, several open its list.
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Logo Cari')", kod)
               Sql("INSERT INTO TBLCASABIT (CARI_KOD, CARI_ISIM) VALUES (@p0, 'Logo Cari 2')", kod & "2")
               Modda(Uygulama.OneWare,
                     Sub()
                         Dim frm = Yeni()
                         frm.txtCarKod.Text = kod & " Logo Cari"
                         Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Enter))
                         Assert.Equal({kod, "Logo Cari"}, {frm.txtCarKod.Text, frm.txtcarunvan.Text})
                         Dim aranan = ""
                         Modal(Of FrmListNCarKart)(Sub(l)
                                                       aranan = l.txtAra.Text
                                                       ' The list is closed without a choice; only its
                                                       ' search text is needed.
                                                       l.Close()
                                                   End Sub)
                         frm.txtCarKod.Text = kod
                         Olay(frm.txtCarKod, "KeyDown", New KeyEventArgs(Keys.Enter))
                         Assert.Equal(kod, aranan)
                         ' A line's stock found by its code takes name, unit and VAT from the host's stock card.
                         Dim stk = FT.StokKart("Rondela")
                         ' The host stock card gives different name, unit and VAT values, so the
                         ' line shows that they come from the host rather than from the stock
                         ' card.
                         Sql("INSERT INTO TBLSTSABIT (STOK_KODU, STOK_ADI, OLCU_BR1, KDV_ORANI) VALUES (@p0, 'Host Rondela', 'KG', 8)", stk)
                         FT.Satir(frm, 0, stk, 2, 10)
                         Assert.Equal({"Host Rondela", "KG", "8"}, {"TEKHARSTKCINS", "TEKHARSTKBRM", "TEKHARKDVYUZ"}.Select(Function(a) FT.Yaz(frm.TeklifGridView1.GetRowCellValue(0, a))))
                     End Sub)
           End Sub)
    End Sub

    <Fact>
    Public Sub DigerUygulamalarKendiDallariniIzler()
        Ui(Sub()
               Dim kod = YeniKod("O"), stk = FT.StokKart("Rondela")
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Optik Cari')", kod)
               Sql("INSERT INTO TBLCASABIT (CARI_KOD, CARI_ISIM, CARI_ADRES, CARI_IL) VALUES (@p0, 'Optik Cari', 'Optik Sok.', 'Sivas')", kod)
               ' Optik4GB: no logo, the customer's own address from its host card, no earlier-order addresses.
               Modda(Uygulama.Optik4GB,
                     Sub()
                         Dim frm = Yeni()
                         ' Under Optik4GB the logo box is hidden.
                         Assert.False(frm.picLogo.Visible)
                         FT.Musteri(frm, kod)
                         Dugme(frm.txtSevkCarKod, 0)
                         Assert.Equal({"Optik Sok.", "Sivas"}, {frm.txtadres.Text, frm.txtIl.Text})
                         ' Under Optik4GB button 2 opens no order address picker.
                         Dugme(frm.txtSevkCarKod, 2)
                         Assert.Empty(Acik(Of FrmSecAdres))
                     End Sub)
               ' TURKISH_SOFT: the save checks the customer and the stock on its host cards.
               Dim yalniz = FT.CariKart("Yalnız Burada")
               Modda(Uygulama.TURKISH_SOFT,
                     Sub()
                         Dim frm = Yeni()
                         FT.Musteri(frm, yalniz)
                         FT.Satir(frm, 0, stk, 1, 5)
                         frm.btnKaydet.PerformClick()
                         Assert.Equal({"", "Belirtmiş Olduğunuz Müşteri Listede Bulunamadı ..."}, {frm.txtrefno.Text, Messages.Gecmis.Last})
                         ' With host rows added for both the customer and the stock, the same save
                         ' succeeds and one quotation is stored.
                         Sql("INSERT INTO TBLCASABIT (CARI_KOD, CARI_ISIM) VALUES (@p0, 'Host'); INSERT INTO TBLSTSABIT (STOK_KODU) VALUES (@p1)", yalniz, stk)
                         frm.btnKaydet.PerformClick()
                         Assert.Equal(1, FT.Teklifler(yalniz).Rows.Count)
                     End Sub)
               ' TTech: units from its stock cards; the invoice address numbers are offered too.
               Sql("INSERT INTO TBLSTSABIT (STOK_KODU, OLCU_BR1) VALUES (@p0, @p0)", YeniKod("B"))
               Modda(Uygulama.TTech,
                     Sub()
                         Dim frm = Yeni()
                         Assert.Equal(FT.Sayi("SELECT COUNT(*) FROM BASLIKTAN WHERE BASMODUL=2 AND BASKONU=41"), CType(frm.txtAdresNoFat.Properties.DataSource, DataTable).Rows.Count)
                         ' The unit choices must match the count of distinct, non-null units in
                         ' the host stock table.
                         Assert.Equal(FT.Sayi("SELECT COUNT(DISTINCT OLCU_BR1) FROM TBLSTSABIT WHERE OLCU_BR1 IS NOT NULL"), frm.secBrm.Items.Count)
                     End Sub)
               ' NorlaRio opens no stock card, Client no service card, even when licensed.
               Dim hiz = YeniKod("H")
               Sql("INSERT INTO HIZMET (HIZKOD, HIZADI) VALUES (@p0, 'Bakım')", hiz)
               ' Both applications run the same licensed clicks. Under NorlaRio only the service
               ' card opens, and under Client only the stock card and the stock detail open.
               For Each m In {Uygulama.NorlaRio, Uygulama.Client}
                   Modda(m, Sub()
                                Dim frm = Yeni()
                                FT.Satir(frm, 0, stk, 1, 5)
                                ' Row 1 is focused and made a service line before the service
                                ' shortcut, then row 0 is focused again for the product shortcuts.
                                frm.TeklifGridView1.FocusedRowHandle = 1
                                frm.TeklifGridView1.SetRowCellValue(1, "TEKHARKODTIP", 2)
                                frm.TeklifGridView1.SetRowCellValue(1, "TEKHARSTKKOD", hiz)
                                Lisansli(Sub()
                                             frm.btnBarHizmetBilgi.PerformClick()
                                             frm.TeklifGridView1.FocusedRowHandle = 0
                                             frm.btnBarUrunBilgi.PerformClick()
                                             frm.btnDetay.PerformClick()
                                         End Sub)
                                Assert.Equal(If(m = Uygulama.NorlaRio, {"FrmHizmetKarti"}, {"FrmStkKart", "FrmDetayStk"}),
                                             Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is FrmTeklif).Select(Function(f) f.GetType.Name))
                                ' ToList takes a copy first, because disposing a form changes
                                ' OpenForms during the loop. Disposing the forms leaves only the
                                ' quotation form for the next application's assertion.
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is FrmTeklif).ToList
                                    f.Dispose()
                                Next
                            End Sub)
               Next
           End Sub)
    End Sub

End Class
