Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports IO = System.IO

Public Class FrmTeklifKalListTests

    ''' <summary>A quotation of the source with one line (stock code kod) for the salesperson; the line's id.</summary>
    Private Shared Function Kalem(kaynak As Moduller, kod As String, Optional satKod As String = "") As Integer
        ' The header's document number is set to the stock code itself, so each test can find its
        ' row by that code. The source module is stored as its integer value. An empty salesperson
        ' code is the default when none is passed.
        Dim fis = CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISEVRAKNO, TEKFISKAYNAK, TEKFISCARKOD, TEKFISSATKOD) VALUES (@p0, @p1, @p2, 'M001', @p3) SELECT SCOPE_IDENTITY()", Now, kod, CInt(kaynak), satKod).Rows(0)(0))
        ' Every line gets the same quantity, price and currency (4, 12.5, USD). The line id comes
        ' back as the first cell of the SCOPE_IDENTITY result.
        Return CInt(Sql("INSERT INTO TTEKHAR (TEKHARTEKFISID, TEKHARSTKKOD, TEKHARSTKCINS, TEKHARMIKTAR, TEKHARFIYAT, TEKHARDOVKOD) VALUES (@p0, @p1, 'Cıvata', 4, 12.5, 'USD') SELECT SCOPE_IDENTITY()", fis, kod).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Position i in the returned list is read from row handle i. This lets the index from Satir be
    ''' used directly as a row handle.
    ''' </summary>
    Private Shared Function Kodlar(frm As FrmTeklifKalList) As List(Of String)
        Return Enumerable.Range(0, frm.HarKalTeklifGridView1.RowCount).Select(Function(i) frm.HarKalTeklifGridView1.GetRowCellValue(i, "TEKHARSTKKOD").ToString).ToList
    End Function

    Private Shared Function Satir(frm As FrmTeklifKalList, kod As String) As Integer
        ' Gives -1 when the code is not in the grid.
        Return Kodlar(frm).IndexOf(kod)
    End Function

    <Fact>
    Public Sub KalemlerBasligiAmbalajiKaporasiVeKaydiylaListelenir()
        Ui(Sub()
               Dim kod = YeniKod("KL"), servis = YeniKod("KS")
               Dim har = Kalem(Moduller.Teklif, kod)
               ' This quotation has the Servis source and should appear only in the ServisArea
               ' list.
               Kalem(Moduller.Servis, servis)
               Dim fis = CInt(Sql("SELECT TEKHARTEKFISID FROM TTEKHAR WHERE TEKHARID=@p0", har).Rows(0)(0))
               ' Two summary rows are attached to the line. The topic 1 row supplies the packaging
               ' name ("Koli"), and the topic 2 row supplies the packaging quantity (12) read back
               ' as TEKHARAMBALAJMIK.
               Sql("INSERT INTO TTEKHARTOPLAM (THTREFNO, THTTIPI, THTKONU, THTACIKLAMA1, THTSAYI1) VALUES (@p0, @p1, 1, 'Koli', 0), (@p0, @p1, 2, '', 12)", har, fis)
               ' This header-level row is expected to surface as the deposit currency EURO and the
               ' amount 300 in the KAPDOVKOD and KAPDOVTUTAR columns.
               Sql("INSERT INTO TTEKFISTOPLAM (TFTREFNO, TFTKONU, TFTACIKLAMA1, TFTTUTAR) VALUES (@p0, 6759, 'EURO', 300)", fis)
               ' The two log dates differ, so the assertion on GUNCELLEMETARIHI shows that the
               ' column is taken from SIRLOGSONTAR, not SIRLOGILKTAR.
               Sql("INSERT INTO SIRKETLOG (SIRLOGKYTREFNO, SIRLOGMODUL, SIRLOGKONU, SIRLOGKYTTIPI, SIRLOGILKKULKOD, SIRLOGILKTAR, SIRLOGSONKULKOD, SIRLOGSONTAR) VALUES (@p0, 101, 2, 3, 'ADMIN', '20261201', 'ADMIN', '20261202')", fis)
               Dim frm = Ac(New FrmTeklifKalList(Moduller.TeklifArea))
               Dim i = Satir(frm, kod)
               Dim v = frm.HarKalTeklifGridView1
               Assert.Equal(kod, v.GetRowCellValue(i, "TEKFISEVRAKNO"))
               Assert.Equal("Koli", v.GetRowCellValue(i, "TEKHARAMBALAJ"))
               Assert.Equal(12D, CDec(v.GetRowCellValue(i, "TEKHARAMBALAJMIK")))
               Assert.Equal("EURO", v.GetRowCellValue(i, "KAPDOVKOD"))
               Assert.Equal(300D, CDec(v.GetRowCellValue(i, "KAPDOVTUTAR")))
               Assert.Equal("ADMIN", v.GetRowCellValue(i, "EKLEYEN"))
               Assert.Equal(New Date(2026, 12, 2), CDate(v.GetRowCellValue(i, "GUNCELLEMETARIHI")))
               ' Module filtering is checked both ways: the Servis item is missing from the
               ' TeklifArea list and present in the ServisArea list.
               Assert.DoesNotContain(servis, Kodlar(frm))
               Assert.Contains(servis, Kodlar(Ac(New FrmTeklifKalList(Moduller.ServisArea))))
           End Sub)
    End Sub

    <Fact>
    Public Sub ListelemeYetkisiOlmayanaListeGelmez()
        Ui(Sub()
               Kalem(Moduller.Teklif, YeniKod("KY"))
               ' A freshly generated profile code has no TYETKI rows. The form is then expected to
               ' load nothing and to record a message containing "Yetki".
               Islemler.KulInfo.KULYETKIKOD = YeniKod("PRF")
               Dim frm = Ac(New FrmTeklifKalList(Moduller.TeklifArea))
               Assert.Equal(0, frm.HarKalTeklifGridView1.RowCount)
               Assert.Contains("Yetki", Messages.Gecmis.First)
           End Sub)
    End Sub

    <Fact>
    Public Sub PlasiyerKisitlamasiBolumunPlasiyerleriyleSinirlar()
        Ui(Sub()
               Dim bolum = YeniKod("BLM"), ben = YeniKod("U"), ust = YeniKod("U"), baska = YeniKod("U")
               ' The first two users share the generated department, with order numbers 5 and 6.
               ' The third user is in a different department.
               Sql("INSERT INTO IXBMASTER..TKULDETAY (KULKOD, KULDEPARTMAN, KULSEVNO) VALUES (@p0, @p3, 5), (@p1, @p3, 6), (@p2, 'DIGER', 9)", ben, ust, baska, bolum)
               Dim benim = YeniKod("KP"), ustun = YeniKod("KP"), baskasinin = YeniKod("KP")
               Kalem(Moduller.Teklif, benim, ben)
               Kalem(Moduller.Teklif, ustun, ust)
               Kalem(Moduller.Teklif, baskasinin, baska)
               Islemler.KulKod = ben
               Islemler.KulDepartman = bolum
               Islemler.KulSevNo = 5
               Islemler.KulInfo.KULYONETICI = 0
               ' Turning the restriction on is expected to hide quotations of salespeople outside
               ' the user's department, while keeping the user's own and the same-department ones.
               Sql("INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES ('Teklif', 'GPlasiyerErisimKisitlama', '1')")
               Try
                   Dim gorunen = Kodlar(Ac(New FrmTeklifKalList(Moduller.TeklifArea)))
                   Assert.Contains(benim, gorunen)
                   Assert.Contains(ustun, gorunen)
                   Assert.DoesNotContain(baskasinin, gorunen)
                   ' Marking the user as a manager is expected to lift the restriction even while
                   ' the parameter is still set.
                   Islemler.KulInfo.KULYONETICI = 1
                   Assert.Contains(baskasinin, Kodlar(Ac(New FrmTeklifKalList(Moduller.TeklifArea))))
               Finally
                   ' The parameter is deleted in Finally, so a failed assertion cannot leave the
                   ' restriction active for later tests.
                   Sql("DELETE FROM TPARAMETRE WHERE PRMGRUP='Teklif' AND PRMAD='GPlasiyerErisimKisitlama'")
               End Try
               Islemler.KulInfo.KULYONETICI = 0
               ' Once the parameter is gone, a non-manager sees every salesperson's items again.
               Assert.Contains(baskasinin, Kodlar(Ac(New FrmTeklifKalList(Moduller.TeklifArea))))
           End Sub)
    End Sub

    <Fact>
    Public Sub DovizVeTutarKolonlariSatirDovizYetkisiniIzler()
        Ui(Sub()
               Dim frm = Ac(New FrmTeklifKalList(Moduller.ServisArea))
               Assert.True(frm.colTEKHARDOVTUTAR.Visible)
               Assert.True(frm.colTEKHARTUTAR.Visible)
               Dim profil = YeniKod("PRF")
               ' The profile grants only Listeleme on Servis. The foreign-currency amount column
               ' is then expected to be hidden, and the amount column removed from the
               ' customization form so it cannot be brought back.
               Sql("INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) VALUES (@p0, 'Servis', 'Listeleme')", profil)
               Islemler.KulInfo.KULYETKIKOD = profil
               frm = Ac(New FrmTeklifKalList(Moduller.ServisArea))
               Assert.False(frm.colTEKHARDOVTUTAR.Visible)
               Assert.False(frm.colTEKHARTUTAR.OptionsColumn.ShowInCustomizationForm)
           End Sub)
    End Sub

    <Fact>
    Public Sub YenileYeniKalemiGetirirKapatKapatir()
        Ui(Sub()
               Dim frm = Ac(New FrmTeklifKalList(Moduller.TeklifArea))
               Dim kod = YeniKod("KR")
               Kalem(Moduller.Teklif, kod)
               ' The grid is filled when the form opens, so a line added afterwards only appears
               ' once btnYenile reloads it.
               Assert.DoesNotContain(kod, Kodlar(frm))
               frm.btnYenile.PerformClick()
               Assert.Contains(kod, Kodlar(frm))
               frm.btnKapat.PerformClick()
               ' Either outcome is accepted: the form may be disposed or merely hidden when
               ' btnKapat is clicked.
               Assert.True(frm.IsDisposed OrElse Not frm.Visible)
           End Sub)
    End Sub

    <Fact>
    Public Sub KaleminTeklifiAcilir()
        Ui(Sub()
               Dim kod = YeniKod("KA")
               Dim har = Kalem(Moduller.Teklif, kod)
               Dim fis = Sql("SELECT TEKHARTEKFISID FROM TTEKHAR WHERE TEKHARID=@p0", har).Rows(0)(0).ToString
               Dim frm = Ac(New FrmTeklifKalList(Moduller.TeklifArea))
               ' The focused row decides which quotation btnDuzenle opens.
               frm.HarKalTeklifGridView1.FocusedRowHandle = Satir(frm, kod)
               frm.btnDuzenle.PerformClick()
               ' Single also asserts that exactly one FrmTeklif is open.
               Dim teklif = Application.OpenForms.OfType(Of FrmTeklif).Single
               Assert.Equal(fis, teklif.txtrefno.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub KalemListesiDisaVerilir()
        Ui(Sub()
               Dim kod = YeniKod("KX")
               Kalem(Moduller.Teklif, kod)
               Dim dosya = IO.Path.Combine(IO.Path.GetTempPath, kod & ".csv")
               Dim frm = Ac(New FrmTeklifKalList(Moduller.TeklifArea))
               Modal(Of ObredexForms.FrmExport)(Sub(f)
                                                    f.txtDosya.Text = dosya
                                                    f.btnDisaVer.PerformClick()
                                                End Sub)
               frm.btnDisaVer.PerformClick()
               ' The export is checked by finding the stock code in the written file.
               Assert.Contains(kod, IO.File.ReadAllText(dosya))
           End Sub)
    End Sub

End Class
