Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCariForms
Imports ObredexCrmForms
Imports ObredexForms
Imports IO = System.IO

''' <summary>
''' The purchasing side of a quotation: the list of quotations waiting for purchasing
''' (FrmListSatinalmaTeklif), its "Fiyatlandır" and the supplier offers (FrmTekSatFiyat), and the
''' pick of an offer for a line (FrmListSatFiyat).
''' </summary>
Public Class SatinalmaFiyatTests

    ''' <summary>A quotation of the module (special code 1 ANKARA); its id.</summary>
    Private Shared Function Teklif(kaynak As Moduller) As Integer
        ' Inserts the quotation header with the current time, a unique document number from
        ' YeniKod, the module as its integer value and a fixed customer, total and special code 1.
        ' SCOPE_IDENTITY in the same batch returns the new TEKFISID as a numeric value, hence the
        ' CInt on the first cell.
        Return CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISEVRAKNO, TEKFISKAYNAK, TEKFISCARKOD, TEKFISCARUNVAN, TEKFISGENTOP, TEKFISOZKOD1) VALUES (@p0, @p1, @p2, 'M001', 'Deniz Ticaret', 1180, 'ANKARA') SELECT SCOPE_IDENTITY()",
                        Now, YeniKod("T"), CInt(kaynak)).Rows(0)(0))
    End Function

    ''' <summary>A line of 5 and its purchasing row, as "Satınalma Fiyat Araştır" writes it (no offer yet); the line id.</summary>
    Private Shared Function Kalem(tekFisId As Integer, stkKod As String, siraNo As Integer) As Integer
        ' Adds the line with quantity 5 and returns its identity, which the purchasing row below
        ' needs as TEKSATHARID.
        Dim harId = CInt(Sql("INSERT INTO TTEKHAR (TEKHARTEKFISID, TEKHARSTKKOD, TEKHARSTKCINS, TEKHARSTKBRM, TEKHARSIRANO, TEKHARMIKTAR) VALUES (@p0, @p1, 'Vida', 'ADET', @p2, 5) SELECT SCOPE_IDENTITY()", tekFisId, stkKod, siraNo).Rows(0)(0))
        ' The purchasing row copies the line's id, order number, quotation id, stock code,
        ' quantity and unit. No price, currency or supplier columns are written, so the line has
        ' no offer until a test sets one.
        Sql("INSERT INTO TTEKSAT (TEKSATHARID, TEKSATHARSIRANO, TEKSATTEKFISID, TEKSATSTKKOD, TEKSATMIKTAR, TEKSATSTKCINS, TEKSATSTKBRM) VALUES (@p0, @p1, @p2, @p3, 5, 'Vida', 'ADET')", harId, siraNo, tekFisId, stkKod)
        Return harId
    End Function

    ''' <summary>Activities of the quotation under its module, a minute apart, the last one a minute ago.</summary>
    Private Shared Sub Durumlar(id As Integer, kaynak As Moduller, ParamArray durumlar As String())
        ' For n states, item i is stamped Now plus (i - n) minutes. With three states that is -3,
        ' -2 and -1 minutes, so the order of the array is the time order. Any activity a form
        ' writes during the test is later than all of them.
        For i = 0 To durumlar.Length - 1
            ' Each activity stores the quotation id as TEKAKTREFNO and the module as an integer.
            ' The reads in these tests always filter on both.
            Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR) VALUES (@p0, @p1, @p2, @p3)", id, CInt(kaynak), durumlar(i), Now.AddMinutes(i - durumlar.Length))
        Next
    End Sub

    ''' <summary>A quotation of the module with one line, sent to purchasing; its id.</summary>
    Private Shared Function Gonderilen(kaynak As Moduller, ParamArray sonraki As String()) As Integer
        ' Every quotation made here gets one line with a fresh stock code. Tests that need more
        ' lines call Kalem again on the returned id.
        Dim id = Teklif(kaynak)
        Kalem(id, YeniKod("STK"), 1)
        ' The two starting states always come first, so the last element of sonraki, if any,
        ' becomes the newest activity.
        Durumlar(id, kaynak, {"Oluşturuldu", "Satınalma Fiyat Bekliyor"}.Concat(sonraki).ToArray)
        Return id
    End Function

    ''' <summary>The purchasing list as the start opens it.</summary>
    Private Shared Function Liste(Optional servis As Boolean = False) As FrmListSatinalmaTeklif
        ' Opens the list the same way the program's start does, by screen name and service flag.
        ' Ac then pumps messages so the form's load has filled the grid before any assertion reads
        ' it.
        Return Ac(CType(Program.Ekran("FrmListSatinalmaTeklif", servis), FrmListSatinalmaTeklif))
    End Function

    ''' <summary>
    ''' Walks every grid row and compares TEKFISID with the id. The result -1 means the quotation is
    ''' not listed, and the tests assert that value to prove a filter.
    ''' </summary>
    Private Shared Function Satir(frm As FrmListSatinalmaTeklif, id As Integer) As Integer
        For i = 0 To frm.ListTeklifSatGridView1.RowCount - 1
            If CInt(frm.ListTeklifSatGridView1.GetRowCellValue(i, "TEKFISID")) = id Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub Odakla(frm As FrmListSatinalmaTeklif, id As Integer)
        ' Focuses the row of the quotation; callers use it only for quotations the list is known
        ' to show.
        frm.ListTeklifSatGridView1.FocusedRowHandle = Satir(frm, id)
    End Sub

    Private Shared Function SonDurum(frm As FrmListSatinalmaTeklif, id As Integer) As String
        ' Reads the state column of the quotation's row, as the list computed it when it loaded.
        ' The value does not change until the list is reloaded.
        Return frm.ListTeklifSatGridView1.GetRowCellValue(Satir(frm, id), "SONDURUM").ToString
    End Function

    ''' <summary>Types into a cell of the focused offer row, as the person does in that column.</summary>
    Private Shared Sub Yaz(frm As FrmTekSatFiyat, alan As String, deger As Object)
        Dim v = frm.BandedGridViewSatinAlma
        ' The column is focused before the value is set, so the edit goes through the column the
        ' person would be typing in. SetFocusedRowCellValue writes only to the focused row, so
        ' callers set FocusedRowHandle first.
        v.FocusedColumn = v.Columns.ColumnByFieldName(alan)
        v.SetFocusedRowCellValue(alan, deger)
    End Sub

    ''' <summary>Presses the button of the cell editor in a column of the focused offer row.</summary>
    Private Shared Sub Dugme(frm As FrmTekSatFiyat, alan As String)
        ' Always presses the first button (index 0) of the column's editor.
        HucreDugmesi(frm.BandedGridViewSatinAlma, alan)
    End Sub

    ''' <summary>In a picker, searches the text and takes the row found.</summary>
    Private Shared Sub Sec(liste As ListeFormu, ara As String)
        ' Only the text is set here, not the Enter key that the module's generic Sec raises. The
        ' row taken is whatever sits first in the picker, so the search text must bring the wanted
        ' row to the top.
        liste.txtAra.Text = ara
        liste.GridView1.FocusedRowHandle = 0
        ' Raising DoubleClick on the grid control is how the picker takes its focused row. Inside
        ' this class, calls such as Sec(f, ikinciCari) bind to this method rather than to the
        ' module's generic Sec.
        Olay(liste.GridControl1, "DoubleClick", EventArgs.Empty)
    End Sub

    Private Shared Function Deger(sorgu As String, ParamArray degerler As Object()) As Object
        ' Returns the first column of the first row. It throws if the query returns no rows.
        Return Sql(sorgu, degerler).Rows(0)(0)
    End Function

    ' ---- FrmListSatinalmaTeklif ----

    <Fact>
    Public Sub SatinalmadakiTekliflerKalemleriyleListelenir()
        Ui(Sub()
               ' The last stored activity of this quotation is "Güncellendi", yet the list below
               ' reports the waiting state. An update after the request to purchasing does not
               ' become the state the list shows.
               Dim bekleyen = Gonderilen(Moduller.Teklif, "Güncellendi")
               ' A second line with order number 2, so the detail grid has two rows in a known
               ' order.
               Kalem(bekleyen, "STK-2", 2)
               Dim arastirilan = Gonderilen(Moduller.Teklif, "Satınalma Fiyat Araştırıldı")
               Dim talepli = Gonderilen(Moduller.Teklif, "Satınalma Fiyat Araştırıldı", "Satınalma Talep Oluşturuldu")
               ' This quotation was never sent to purchasing, having only "Oluşturuldu". Together
               ' with the won one and the service one, it must stay out of this list.
               Dim yeni = Teklif(Moduller.Teklif)
               Durumlar(yeni, Moduller.Teklif, "Oluşturuldu")
               Dim kazanilan = Gonderilen(Moduller.Teklif, "Kazanıldı")
               Dim servis = Gonderilen(Moduller.Servis)

               Dim frm = Liste()
               Assert.Equal("Satınalma Fiyat Bekliyor", SonDurum(frm, bekleyen))
               Assert.Equal("Satınalma Fiyat Araştırıldı", SonDurum(frm, arastirilan))
               Assert.Equal("Satınalma Talep Oluşturuldu", SonDurum(frm, talepli))
               ' -1 for all three: a merely created quotation, a won one and one of the service
               ' module are not shown in the non-service purchasing list.
               Assert.Equal({-1, -1, -1}, {Satir(frm, yeni), Satir(frm, kazanilan), Satir(frm, servis)})
               ' Dates never entered (1900) show blank.
               Assert.Equal("", frm.ListTeklifSatGridView1.GetRowCellDisplayText(Satir(frm, bekleyen), "TEKFISVADETAR"))

               Odakla(frm, bekleyen)
               ' Focusing the row fills the line grid with that quotation's lines. Row 1 is the
               ' line with order number 2, which shows the lines are in order-number order.
               Dim kalemler = frm.HarTeklifSatGridView1
               Assert.Equal(2, kalemler.RowCount)
               Assert.Equal("STK-2", kalemler.GetRowCellValue(1, "TEKHARSTKKOD"))
               Assert.Equal("", kalemler.GetRowCellDisplayText(0, "TEKHARTERMINTAR"))
               Assert.True(frm.btnAktivite.Enabled)
           End Sub)
    End Sub

    <Fact>
    Public Sub YenileYeniTeklifiGetirirKapatFormuKapatir()
        Ui(Sub()
               Dim frm = Liste()
               Dim id = Gonderilen(Moduller.Teklif)
               Assert.Equal(-1, Satir(frm, id))
               ' The list was opened before the quotation existed, so the quotation is absent
               ' until this reload button refetches the data. The following button closes and
               ' disposes the form.
               frm.BarButtonItem8.PerformClick()
               Assert.NotEqual(-1, Satir(frm, id))
               frm.BarButtonItem4.PerformClick()
               Assert.True(frm.IsDisposed)
           End Sub)
    End Sub

    <Fact>
    Public Sub YeniAktiviteTeklifinDurumuOlur()
        Ui(Sub()
               Dim id = Gonderilen(Moduller.Teklif)
               Dim frm = Liste()
               Odakla(frm, id)
               ' Modal must be registered before the click, because the click blocks in the
               ' dialog's own message loop. The action then runs from Application.Idle inside that
               ' loop.
               Modal(Of FrmAktivite)(Sub(f)
                                         f.cmbDurum.Text = "Kazanıldı"
                                         f.btnKaydet.PerformClick()
                                     End Sub)
               frm.btnAktivite.PerformClick()
               ' Ordered by time descending, the activity just saved is newer than the seeded
               ' ones, which lie in the past, so it comes first.
               Assert.Equal("Kazanıldı", Deger("SELECT TOP 1 TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101 ORDER BY TEKAKTTAR DESC", id))
               ' Won: it is no longer waiting for purchasing.
               frm.BarButtonItem8.PerformClick()
               Assert.Equal(-1, Satir(frm, id))
           End Sub)
    End Sub

    <Fact>
    Public Sub YazdirilanTeklifYazdirildiOlarakIsaretlenir()
        Ui(Sub()
               Dim id = Gonderilen(Moduller.Teklif)
               Dim frm = Liste()
               Odakla(frm, id)
               Dim dizayn As Object = Nothing
               ' The design picker opens modally from the print button. Its first design name is
               ' captured before printing, so the test can check which design list was offered.
               Modal(Of FrmListDizaynTip)(Sub(f)
                                              dizayn = f.GridView1.GetRowCellValue(0, "DIZADI")
                                              f.btnYazdir.PerformClick()
                                          End Sub)
               frm.btnYazdir.PerformClick()
               Assert.Equal("Satış Teklifi", dizayn)
               ' Every message box is answered OK by the test session, so the question whether to
               ' mark the quotation as printed is accepted. That acceptance leads to the flag
               ' checked next.
               Assert.Contains("Yazdırıldı Olarak İşaretlensin Mi ?", Messages.Gecmis)
               Assert.Equal(1, Deger("SELECT TEKFISBASFLAG FROM TTEKFIS WHERE TEKFISID=@p0", id))
               ' The grid's own flag column is true without a reload, so the list updates the
               ' printed row in place.
               Assert.True(CBool(frm.ListTeklifSatGridView1.GetRowCellValue(Satir(frm, id), "TEKFISBASFLAG2")))
           End Sub)
    End Sub

    <Fact>
    Public Sub TeklifVeKalemListeleriDisaVerilir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif)
               Dim stk = YeniKod("STK")
               Kalem(id, stk, 1)
               ' This quotation has only the waiting state, without "Oluşturuldu", and still
               ' appears in the list. The list depends on the waiting state, not on the full
               ' history.
               Durumlar(id, Moduller.Teklif, "Satınalma Fiyat Bekliyor")
               Dim evrakNo = Deger("SELECT TEKFISEVRAKNO FROM TTEKFIS WHERE TEKFISID=@p0", id).ToString
               ' Both files are named after values unique to this run, the document number and the
               ' stock code. That lets the content checks find exactly what this test exported.
               Dim fisDosya = IO.Path.Combine(IO.Path.GetTempPath, evrakNo & ".csv")
               Dim kalemDosya = IO.Path.Combine(IO.Path.GetTempPath, stk & ".csv")
               Dim frm = Liste()
               Odakla(frm, id)
               ' Each export button is paired with its own file. A fresh Modal is registered
               ' before every click, because Modal removes its Idle handler after the first dialog
               ' it acts on.
               For Each d In {(frm.btnFisDisaVer, fisDosya), (frm.btnKalListeDisaVer, kalemDosya)}
                   Modal(Of FrmExport)(Sub(f)
                                           f.txtDosya.Text = d.Item2
                                           f.btnDisaVer.PerformClick()
                                       End Sub)
                   d.Item1.PerformClick()
               Next
               Assert.Contains(evrakNo, IO.File.ReadAllText(fisDosya))
               Assert.Contains(stk, IO.File.ReadAllText(kalemDosya))
           End Sub)
    End Sub

    <Fact>
    Public Sub YetkisizKullaniciListeyiVeTutarlariGoremez()
        Ui(Sub()
               Dim id = Gonderilen(Moduller.Teklif)
               Dim profil = YeniKod("P")
               ' A fresh profile code has no rows in TYETKI, so the user holds no rights. The list
               ' opens empty, and the last message names the missing right.
               Islemler.KulInfo.KULYETKIKOD = profil
               Dim bos = Liste()
               Assert.Equal(0, bos.ListTeklifSatGridView1.RowCount)
               Assert.Contains("(Satinalma / Satinalma_SatinalmaTeklifleri)", Messages.Gecmis.Last)

               ' The purchasing right lists the quotations, their amounts stay hidden.
               Sql("INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) VALUES (@p0, 'Satinalma', 'Satinalma_SatinalmaTeklifleri')", profil)
               Dim frm = Liste()
               Assert.NotEqual(-1, Satir(frm, id))
               ' With the purchasing right alone the amount columns are hidden and cannot be
               ' brought back from the column customization form.
               Assert.False(frm.colTEKFISGENTOP.Visible)
               Assert.False(frm.colTEKFISGENTOP.OptionsColumn.ShowInCustomizationForm)
               Assert.False(frm.colTEKHARFIYAT.Visible)
               Odakla(frm, id)
               frm.btnYazdir.PerformClick()
               ' Printing checks a different right, quotation print, so the click only shows the
               ' message and no design picker opens.
               Assert.Contains("(Teklif / Yazdir)", Messages.Gecmis.Last)
               Assert.Empty(Application.OpenForms.OfType(Of FrmListDizaynTip))
           End Sub)
    End Sub

    ' ---- Fiyatlandır ----

    <Fact>
    Public Sub FiyatlandirBekleyeniDuzenlemeyeDigeriniSaltOkunurAcar()
        Ui(Sub()
               ' Before the foreign-trade flag of the module licence is set, the Fiyatlandır
               ' button is never visible. The Finally block puts the flag back even when an
               ' assertion fails.
               Assert.Equal(BarItemVisibility.Never, Liste().btnSatinalmaFiyat.Visibility)
               Islemler.Config(0).MdlDisTicaret = True
               Try
                   Dim bekleyen = Gonderilen(Moduller.Teklif)
                   Dim arastirilan = Gonderilen(Moduller.Teklif, "Satınalma Fiyat Araştırıldı")
                   Dim frm = Liste()
                   Assert.Equal(BarItemVisibility.Always, frm.btnSatinalmaFiyat.Visibility)
                   ' The captured tuple holds the quotation id of the form's first row, whether
                   ' the offer grid is editable, and whether the EUR/USD rate box is read-only.
                   Dim acilan As (Id As String, Duzenlenir As Boolean, KurKilitli As Boolean) = Nothing
                   Dim ac = Sub(f As FrmTekSatFiyat)
                                acilan = (f.BandedGridViewSatinAlma.GetRowCellValue(0, "TEKSATTEKFISID").ToString, f.BandedGridViewSatinAlma.OptionsBehavior.Editable, f.txteurusd.ReadOnly)
                                ' The same handler is used for both openings. It tries to save and
                                ' then closes, so the messages show whether saving was allowed.
                                f.btnKaydet.PerformClick()
                                f.Close()
                            End Sub
                   Odakla(frm, bekleyen)
                   Modal(Of FrmTekSatFiyat)(ac)
                   frm.btnSatinalmaFiyat.PerformClick()
                   Assert.Equal((bekleyen.ToString, True, False), acilan)
                   ' For a waiting quotation the save asks first and then reports success. Both
                   ' boxes are answered by the test session, so exactly these two messages are
                   ' recorded.
                   Assert.Equal({New Messages().AskSave, New Messages().Saved}, Messages.Gecmis)

                   ' Researched: shown read-only, and it cannot be saved again.
                   Messages.Gecmis.Clear()
                   Odakla(frm, arastirilan)
                   Modal(Of FrmTekSatFiyat)(ac)
                   frm.btnSatinalmaFiyat.PerformClick()
                   Assert.Equal((arastirilan.ToString, False, True), acilan)
                   ' For a researched quotation the form is read-only with the rate locked. Save
                   ' refuses at once with this single message and asks nothing.
                   Assert.Equal({"Satınalma Fiyatı Kaydedilmiş, Tekrar Kaydedilemez ..."}, Messages.Gecmis)
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

    ''' <summary>
    ''' The latest activity decides (FrmListTeklif's button, here on service quotations): waiting
    ''' for prices opens the form to edit, "Oluşturuldu" asks for the research order first, no
    ''' activity opens nothing, any other state opens it read-only.
    ''' </summary>
    <Fact>
    Public Sub FiyatlandirSonDurumaGoreAcilir()
        Ui(Sub()
               Islemler.Config(0).MdlDisTicaret = True
               Try
                   ' Built directly as FrmListTeklif for the service module, so its own
                   ' Fiyatlandır button is tested rather than the purchasing list's.
                   Dim frm = Ac(New FrmListTeklif(False, Moduller.Servis))
                   Assert.Equal(BarItemVisibility.Always, frm.btnSatinalmaFiyat.Visibility)
                   ' An empty state stands for a quotation with only the two starting activities,
                   ' which must open editable. The two other latest states must open read-only.
                   For Each durum In {("", True), ("Satınalma Talep Oluşturuldu", False), ("Güncellendi", False)}
                       Dim id = If(durum.Item1 = "", Gonderilen(Moduller.Servis), Gonderilen(Moduller.Servis, durum.Item1))
                       ' The reload brings in the quotation just inserted. Single then throws
                       ' unless its id appears in exactly one row.
                       frm.BarButtonItem8.PerformClick()
                       frm.ListTeklifGridView1.FocusedRowHandle = Enumerable.Range(0, frm.ListTeklifGridView1.RowCount).Single(Function(i) CInt(frm.ListTeklifGridView1.GetRowCellValue(i, "TEKFISID")) = id)
                       Dim duzenlenir As Object = Nothing
                       Modal(Of FrmTekSatFiyat)(Sub(f)
                                                    duzenlenir = f.BandedGridViewSatinAlma.OptionsBehavior.Editable
                                                    ' The form is closed without saving, so these
                                                    ' openings add no messages to the history.
                                                    f.Close()
                                                End Sub)
                       frm.btnSatinalmaFiyat.PerformClick()
                       Assert.Equal(durum.Item2, duzenlenir)
                   Next

                   Dim yeni = Teklif(Moduller.Servis)
                   Durumlar(yeni, Moduller.Servis, "Oluşturuldu")
                   Dim aktivitesiz = Teklif(Moduller.Servis)
                   frm.BarButtonItem8.PerformClick()
                   For Each id In {yeni, aktivitesiz}
                       frm.ListTeklifGridView1.FocusedRowHandle = Enumerable.Range(0, frm.ListTeklifGridView1.RowCount).Single(Function(i) CInt(frm.ListTeklifGridView1.GetRowCellValue(i, "TEKFISID")) = id)
                       ' The created-only quotation shows the research-order message. The
                       ' quotation with no activity shows nothing and opens nothing.
                       frm.btnSatinalmaFiyat.PerformClick()
                   Next
                   ' Only one message is expected across the whole test. This confirms that the
                   ' loop's openings and the activity-less quotation produced none.
                   Assert.Equal({"Lütfen Teklife Satınalma Fiyat Araştır Talimatı Oluşturun ..."}, Messages.Gecmis)
                   Assert.Empty(Application.OpenForms.OfType(Of FrmTekSatFiyat))
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

    ' ---- FrmTekSatFiyat ----

    <Fact>
    Public Sub FiyatFormuKalemleriVeKurlariGosterir()
        Ui(Sub()
               ' Today's rates (the last of the day): EUR/USD 44 / 40.
               Sql("INSERT INTO DOVKUR (DOVKURTAR, DOVKURKOD, DOVKURTUR, DOVKUR) VALUES (@p0, 'USD', 'Döviz Satış', 40), (@p0, 'EURO', 'Döviz Satış', 44)", Today.AddDays(1).AddSeconds(-1))
               Dim id = Teklif(Moduller.Teklif)
               ' The line with order number 2 is inserted first. The grid lists STK-A before
               ' STK-B, which shows it sorts by order number, not by insertion.
               Dim ikinci = Kalem(id, "STK-B", 2)
               Kalem(id, "STK-A", 1)
               Sql("UPDATE TTEKSAT SET TEKSATFIYAT2=7, TEKSATCARUNVAN3='Üçüncü' WHERE TEKSATHARID=@p0", ikinci)
               Dim frm = Ac(New FrmTekSatFiyat(id))
               Dim v = frm.BandedGridViewSatinAlma
               Assert.Equal({"STK-A", "STK-B"}, {v.GetRowCellValue(0, "TEKSATSTKKOD"), v.GetRowCellValue(1, "TEKSATSTKKOD")})
               ' Each offer's columns sit under their own band. The first band's caption has a
               ' trailing space, and the third supplier name belongs to the "Fiyat 3" band.
               Assert.Equal({"Fiyat ", "Fiyat 2", "Fiyat 3"}, {"TEKSATFIYAT", "TEKSATFIYAT2", "TEKSATCARUNVAN3"}.Select(Function(k) CType(v.Columns.ColumnByFieldName(k), BandedGridColumn).OwnerBand.Caption))
               Assert.Equal(7D, CDec(v.GetRowCellValue(1, "TEKSATFIYAT2")))
               Assert.Equal("Üçüncü", v.GetRowCellValue(1, "TEKSATCARUNVAN3"))
               ' Special code 1 comes from the quotation header written by Teklif.
               Assert.Equal("ANKARA", frm.txtOzkod1.Text)
               ' No rates stored yet: today's.
               Assert.Equal((1.1D, 40D), (CDec(frm.txteurusd.EditValue), CDec(frm.txtusdtl.EditValue)))

               Dim kayitli = Teklif(Moduller.Teklif)
               Kalem(kayitli, "STK-A", 1)
               ' Rates already stored on the purchasing rows take precedence over the day's rates
               ' when the form opens.
               Sql("UPDATE TTEKSAT SET TEKSATEURUSD=1.12, TEKSATTLUSD=38.4 WHERE TEKSATTEKFISID=@p0", kayitli)
               frm = Ac(New FrmTekSatFiyat(kayitli))
               Assert.Equal((1.12D, 38.4D), (CDec(frm.txteurusd.EditValue), CDec(frm.txtusdtl.EditValue)))
           End Sub)
    End Sub

    <Fact>
    Public Sub TedarikciYazilarakVeyaListedenGirilir()
        Ui(Sub()
               ' YeniKod puts a three-letter prefix before the unique part. Substring(3) below
               ' therefore types only that unique part, a partial code that still matches one
               ' supplier.
               Dim cari = YeniKod("TED"), ikinciCari = YeniKod("TED"), aday = YeniKod("ADY")
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Metal Tedarik'), (@p1, 'Vida Tedarik')", cari, ikinciCari)
               Sql("INSERT INTO SATKART (SATKOD, SATUNVAN) VALUES (@p0, 'Aday Tedarikçi')", aday)
               Dim id = Teklif(Moduller.Teklif)
               Kalem(id, YeniKod("STK"), 1)
               Dim frm = Ac(New FrmTekSatFiyat(id))
               Dim v = frm.BandedGridViewSatinAlma
               v.FocusedRowHandle = 0

               ' Typed: a registered supplier (CARKART) and a prospect (SATKART), found by part of the code.
               Yaz(frm, "TEKSATCARTIP", "Cari")
               Yaz(frm, "TEKSATCARKOD", cari.Substring(3))
               Yaz(frm, "TEKSATCARTIP2", "Aday")
               Yaz(frm, "TEKSATCARKOD2", aday.Substring(3))
               ' From the list.
               Yaz(frm, "TEKSATCARTIP3", "Cari")
               ' Registered before the cell button is pressed. The button opens the customer
               ' picker modally, and the class's own Sec takes the first row found for the full
               ' code.
               Modal(Of FrmListCarKart)(Sub(f) Sec(f, ikinciCari))
               Dugme(frm, "TEKSATCARKOD3")

               ' Each typed or picked code ends up as the full code, with the supplier's name
               ' filled into the matching name column.
               Assert.Equal({cari, "Metal Tedarik", aday, "Aday Tedarikçi", ikinciCari, "Vida Tedarik"},
                            {"TEKSATCARKOD", "TEKSATCARUNVAN", "TEKSATCARKOD2", "TEKSATCARUNVAN2", "TEKSATCARKOD3", "TEKSATCARUNVAN3"}.Select(Function(k) v.GetRowCellValue(0, k)).ToArray)
           End Sub)
    End Sub

    <Fact>
    Public Sub TekliflerKaydedilir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif)
               Kalem(id, YeniKod("STK"), 1)
               Dim ikinci = Kalem(id, YeniKod("STK"), 2)
               Dim frm = Ac(New FrmTekSatFiyat(id))
               Dim v = frm.BandedGridViewSatinAlma
               ' Row 1 is the line with order number 2, the one whose id is in ikinci.
               v.FocusedRowHandle = 1
               Yaz(frm, "TEKSATFIYAT", 1250.5D)
               ' The currency comes from the currency picker opened by the cell button, not from
               ' typing.
               Modal(Of FrmListDovizKod)(Sub(f) Sec(f, "EURO"))
               Dugme(frm, "TEKSATDOVKOD")
               Yaz(frm, "TEKSATTERMINTAR", New Date(2031, 3, 15))
               Yaz(frm, "TEKSATCARTIP", "Aday")
               Yaz(frm, "TEKSATACIKLAMA", "Kalite belgeli")
               Yaz(frm, "TEKSATFIYAT3", 99D)
               frm.txteurusd.EditValue = 1.08D
               frm.txtusdtl.EditValue = 38.5D
               frm.btnKaydet.PerformClick()

               Assert.Contains(New Messages().Saved, Messages.Gecmis)
               Dim satir = Sql("SELECT * FROM TTEKSAT WHERE TEKSATHARID=@p0", ikinci).Rows(0)
               ' The second delivery date was never entered, so it is stored as 1 January 1900.
               ' The list earlier shows that date as blank.
               Assert.Equal(New Object() {1250.5D, "EURO", New Date(2031, 3, 15), "Aday", "Kalite belgeli", 99D, New Date(1900, 1, 1), 1.08D, 38.5D},
                            {"TEKSATFIYAT", "TEKSATDOVKOD", "TEKSATTERMINTAR", "TEKSATCARTIP", "TEKSATACIKLAMA", "TEKSATFIYAT3", "TEKSATTERMINTAR2", "TEKSATEURUSD", "TEKSATTLUSD"}.Select(Function(k) satir(k)).ToArray)
               ' The rates go to every line.
               Assert.Equal(2, Sql("SELECT * FROM TTEKSAT WHERE TEKSATTEKFISID=@p0 AND TEKSATEURUSD=1.08 AND TEKSATTLUSD=38.5", id).Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub ArastirmaTamamlandiListedeVeSatinalmadaOkunur()
        Ui(Sub()
               Dim id = Gonderilen(Moduller.Teklif)
               ' Fills the first offer of the line: 12 USD from a registered supplier. SatinAlma
               ' uses this offer below.
               Sql("UPDATE TTEKSAT SET TEKSATFIYAT=12, TEKSATDOVKOD='USD', TEKSATCARKOD='T1', TEKSATCARTIP='Cari' WHERE TEKSATTEKFISID=@p0", id)
               Dim frm = Ac(New FrmTekSatFiyat(id))
               ' This bar button completes the research. It writes the researched activity under
               ' module 101 with the session user as the one who added it.
               frm.BarButtonItem1.PerformClick()
               Assert.Equal(New Object() {"Satınalma Fiyat Araştırıldı", 101, "ADMIN"},
                            Sql("SELECT TOP 1 TEKAKTDURUMU, TEKAKTMODUL, TEKAKTEKLEYEN FROM TEKAKT WHERE TEKAKTREFNO=@p0 ORDER BY TEKAKTID DESC", id).Rows(0).ItemArray)
               Assert.Contains("Araştırma Başarıyla Tamamlandı ...", Messages.Gecmis)
               Assert.Equal("Satınalma Fiyat Araştırıldı", SonDurum(Liste(), id))

               ' Marks offer 1 as the one chosen for the line. The purchase request built next
               ' therefore carries that offer's price, 12.
               Sql("UPDATE TTEKHAR SET TEKHARALISFIYNO=1 WHERE TEKHARTEKFISID=@p0", id)
               Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                   baglanti.Open()
                   ' SatinalmaManage is given its own open connection through a new command. A
                   ' non-zero result is taken as a request having been made.
                   Assert.NotEqual(0, New SatinalmaManage(id, New SqlCommand With {.Connection = baglanti}, Moduller.Teklif).SatinAlma())
               End Using
               Assert.Equal(12D, CDec(Deger("SELECT TALFIYAT FROM TALEP WHERE TALKAYNAKID=@p0", id)))
           End Sub)
    End Sub

    <Fact>
    Public Sub FiyatListesiDisaVerilirKapatFormuKapatir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif)
               Dim stk = YeniKod("STK")
               Kalem(id, stk, 1)
               ' The file is named after the unique stock code, so the content check finds this
               ' test's export.
               Dim dosya = IO.Path.Combine(IO.Path.GetTempPath, stk & ".csv")
               Dim frm = Ac(New FrmTekSatFiyat(id))
               Modal(Of FrmExport)(Sub(f)
                                       f.txtDosya.Text = dosya
                                       f.btnDisaVer.PerformClick()
                                   End Sub)
               frm.btnDisaVer.PerformClick()
               Assert.Contains(stk, IO.File.ReadAllText(dosya))
               frm.btnKapat.PerformClick()
               Assert.True(frm.IsDisposed)
           End Sub)
    End Sub

    ''' <summary>
    ''' A service quotation is followed under its own module all the way: the service purchasing
    ''' list, its Fiyatlandır, the research done and a new activity read and write module 125.
    ''' </summary>
    <Fact>
    Public Sub ServisTeklifiKendiModulundeIzlenir()
        Ui(Sub()
               Islemler.Config(0).MdlDisTicaret = True
               Try
                   Dim id = Gonderilen(Moduller.Servis)
                   ' Not shown by the plain purchasing list: the service quotation is listed only
                   ' when the list is opened with the service flag.
                   Assert.Equal(-1, Satir(Liste(), id))
                   Dim frm = Liste(servis:=True)
                   Assert.Equal("Satınalma Fiyat Bekliyor", SonDurum(frm, id))
                   Odakla(frm, id)
                   Modal(Of FrmTekSatFiyat)(Sub(f)
                                                ' Completing the research from inside the price form
                                                ' opened by Fiyatlandır. The reload after closing
                                                ' shows the new state in the list.
                                                f.BarButtonItem1.PerformClick()
                                                f.Close()
                                            End Sub)
                   frm.btnSatinalmaFiyat.PerformClick()
                   frm.BarButtonItem8.PerformClick()
                   Assert.Equal("Satınalma Fiyat Araştırıldı", SonDurum(frm, id))

                   Odakla(frm, id)
                   Modal(Of FrmAktivite)(Sub(f)
                                             f.cmbDurum.Text = "Kaybedildi"
                                             f.btnKaydet.PerformClick()
                                         End Sub)
                   frm.btnAktivite.PerformClick()
                   ' Ordered by time, the two seeded states lie in the past, and the two written
                   ' during the test follow in the order they were made.
                   Assert.Equal({"Oluşturuldu", "Satınalma Fiyat Bekliyor", "Satınalma Fiyat Araştırıldı", "Kaybedildi"},
                                Sql("SELECT TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=125 ORDER BY TEKAKTTAR", id).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

    ' ---- FrmListSatFiyat ----

    <Fact>
    Public Sub SecilenAlisFiyatiDolarOlarakDoner()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif)
               Dim stk = YeniKod("STK")
               Dim harId = Kalem(id, stk, 1)
               ' Rates EUR/USD 1.1 and TL/USD 38.5, with three offers in TL, USD and EURO from
               ' three suppliers.
               Sql("UPDATE TTEKSAT SET TEKSATACIKLAMA='Acil', TEKSATEURUSD=1.1, TEKSATTLUSD=38.5,
TEKSATFIYAT=3850, TEKSATDOVKOD='TL', TEKSATCARKOD='T1', TEKSATCARUNVAN='Birinci', TEKSATTERMINTAR='20310301',
TEKSATFIYAT2=90, TEKSATDOVKOD2='USD', TEKSATCARKOD2='T2', TEKSATCARUNVAN2='İkinci', TEKSATTERMINTAR2='20310401',
TEKSATFIYAT3=80, TEKSATDOVKOD3='EURO', TEKSATCARKOD3='T3', TEKSATCARUNVAN3='Üçüncü', TEKSATTERMINTAR3='20310415' WHERE TEKSATHARID=@p0", harId)
               Dim frm = Ac(New FrmListSatFiyat(harId, stk, True))
               Dim v = frm.GridView1
               ' Traced conversion: 3850 TL / 38.5 = 100, 90 USD stays 90, and 80 EURO × 1.1 = 88.
               ' All three are then shown as USD.
               Assert.Equal({100D, 90D, 88D}, Enumerable.Range(0, 3).Select(Function(i) CDec(v.GetRowCellValue(i, "FIYAT"))))
               Assert.Equal({"USD", "USD", "USD"}, Enumerable.Range(0, 3).Select(Function(i) v.GetRowCellValue(i, "TEKSATDOVKOD")))
               Assert.Equal(("Vida", "Acil"), (frm.txtStkCins.Text, frm.txtAciklama.Text))

               ' Row 2 is the third offer. Double-clicking it closes the list with OK and one
               ' result.
               v.FocusedRowHandle = 2
               Olay(frm.GridControl1, "DoubleClick", EventArgs.Empty)
               Assert.Equal(DialogResult.OK, frm.DialogResult)
               Dim r = frm.Result.Single
               ' The result carries the offer number 3, the converted price, the third supplier's
               ' code and name, and its delivery date.
               Assert.Equal((3, 88D, "USD", New Date(2031, 4, 15), "T3", "Üçüncü"), (r.FiyatTipi, r.Fiyat, r.DovizKodu, r.TerminTar, r.Carkod, r.CarUnvan))
           End Sub)
    End Sub

    ''' <summary>TL (or no currency) is divided by the TL/USD rate, EURO multiplied by the EUR/USD rate; a rate not stored counts as 1; other currencies stay as they are.</summary>
    <Fact>
    Public Sub DolarCevrimi()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif)
               Dim harId = Kalem(id, YeniKod("STK"), 1)
               ' No rates are stored yet, so both count as 1. The first offer has an empty
               ' currency, which is treated as TL.
               Sql("UPDATE TTEKSAT SET TEKSATFIYAT=250, TEKSATDOVKOD='', TEKSATFIYAT2=10, TEKSATDOVKOD2='EURO', TEKSATFIYAT3=70, TEKSATDOVKOD3='GBP' WHERE TEKSATHARID=@p0", harId)
               Dim frm = Ac(New FrmListSatFiyat(harId, "", True))
               Dim v = frm.GridView1
               ' With both rates at 1: 250 / 1 = 250 USD, 10 × 1 = 10 USD, and GBP keeps its 70
               ' and its code.
               Assert.Equal({(250D, "USD"), (10D, "USD"), (70D, "GBP")}, Enumerable.Range(0, 3).Select(Function(i) (CDec(v.GetRowCellValue(i, "FIYAT")), v.GetRowCellValue(i, "TEKSATDOVKOD").ToString)))

               Sql("UPDATE TTEKSAT SET TEKSATTLUSD=40, TEKSATEURUSD=1.2 WHERE TEKSATHARID=@p0", harId)
               ' Liste reloads the same form, so the stored rates take effect without reopening
               ' it.
               frm.Liste()
               ' 250 / 40 = 6.25, 10 × 1.2 = 12, and the GBP price is unchanged.
               Assert.Equal({6.25D, 12D, 70D}, Enumerable.Range(0, 3).Select(Function(i) CDec(v.GetRowCellValue(i, "FIYAT"))))
           End Sub)
    End Sub

    ' ---- FrmTeklif: sending to purchasing and picking an offer ----

    <Fact>
    Public Sub SatinalmaFiyatArastirKalemleriGonderirTeklifKilitlenir()
        Ui(Sub()
               Islemler.Config(0).MdlDisTicaret = True
               Try
                   Dim frm = FrmTeklifTests.YeniForm(Moduller.Teklif)
                   FrmTeklifTests.Musteri(frm, FrmTeklifTests.CariKart("Araştırma Müşterisi"))
                   FrmTeklifTests.Satir(frm, 0, FrmTeklifTests.StokKart("Rulman"), 3, 12)
                   FrmTeklifTests.Satir(frm, 1, FrmTeklifTests.StokKart("Kayış"), 6, 4)
                   frm.btnKaydet.PerformClick()
                   Dim id = CInt(frm.txtrefno.Text)
                   ' The e-mail is edited after the save. The research button then answers with
                   ' the not-saved message and writes no purchasing rows.
                   frm.txtEposta.Text = "satis@ornek.com"
                   frm.btnDisTicaret.PerformClick()
                   Assert.Equal("Ekrandaki Bilgi Kayıt Edilmemiş." & vbNewLine & "Lütfen Önce Kayıt Yapınız ...", Messages.Gecmis.Last)
                   Assert.Equal(0, FrmTeklifTests.Sayi("SELECT COUNT(*) FROM TTEKSAT WHERE TEKSATTEKFISID=@p0", id))

                   ' A form reopened on the stored quotation, with nothing unsaved, accepts the
                   ' research order.
                   frm = FrmTeklifTests.EskiForm(id)
                   frm.btnDisTicaret.PerformClick()
                   Assert.Equal("İşlem Başarıyla Tamamlandı ...", Messages.Gecmis.Last)
                   Dim sat = Sql("SELECT TEKSATHARID, TEKSATHARSIRANO, TEKSATSTKCINS, TEKSATMIKTAR FROM TTEKSAT WHERE TEKSATTEKFISID=@p0 ORDER BY TEKSATHARSIRANO", id)
                   ' One purchasing row per line, in line order, carrying stock name and quantity:
                   ' 3 and 6.
                   Assert.Equal({"Rulman 3", "Kayış 6"}, sat.Rows.Cast(Of DataRow).Select(Function(r) r(2) & " " & CDec(r(3)).ToString("0")))
                   ' Each purchasing row points at the line with the same order number, because
                   ' the two id lists match in order.
                   Assert.Equal(Sql("SELECT TEKHARID FROM TTEKHAR WHERE TEKHARTEKFISID=@p0 ORDER BY TEKHARSIRANO", id).Rows.Cast(Of DataRow).Select(Function(r) r(0)), sat.Rows.Cast(Of DataRow).Select(Function(r) r(0)))
                   Assert.Equal("Satınalma Fiyat Bekliyor", Deger("SELECT TOP 1 TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101 ORDER BY TEKAKTTAR DESC", id))

                   frm.btnDisTicaret.PerformClick()
                   ' A second research order is refused, and the count stays at two rows.
                   Assert.Equal("Bu Teklif Üzerinde Daha Önce Araştırma Yapılmış ...", Messages.Gecmis.Last)
                   Assert.Equal(2, FrmTeklifTests.Sayi("SELECT COUNT(*) FROM TTEKSAT WHERE TEKSATTEKFISID=@p0", id))
                   frm.txtNot.Text = "Değişiklik"
                   frm.btnKaydet.PerformClick()
                   ' While the quotation waits for purchasing prices its lines are locked, so
                   ' saving an edited note is refused with the current state.
                   Assert.Equal("Teklif Üzerinde Değişiklik Yapılamaz..." & vbCrLf & "Teklif Durumu:Satınalma Fiyat Bekliyor.", Messages.Gecmis.Last)
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub AlisFiyatiTedarikciTeklifindenKalemeSecilir()
        Ui(Sub()
               Islemler.Config(0).MdlDisTicaret = True
               Try
                   Dim id = CInt(FrmTeklifTests.Kaydedilen(Moduller.Teklif, FrmTeklifTests.CariKart("Alış Müşterisi")).txtrefno.Text)
                   Dim harId = CInt(Deger("SELECT TEKHARID FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id))
                   ' The offers are inserted directly: offer 1 at 5 USD, and offer 2 at 4.5 USD
                   ' with supplier T2 and a delivery date.
                   Sql("INSERT INTO TTEKSAT (TEKSATHARID, TEKSATTEKFISID, TEKSATFIYAT, TEKSATDOVKOD, TEKSATFIYAT2, TEKSATDOVKOD2, TEKSATCARKOD2, TEKSATTERMINTAR2) VALUES (@p0, @p1, 5, 'USD', 4.5, 'USD', 'T2', '20310401')", harId, id)
                   Dim frm = FrmTeklifTests.EskiForm(id)
                   Dim v = frm.TeklifGridView1
                   v.FocusedRowHandle = 0
                   Modal(Of FrmListSatFiyat)(Sub(f)
                                                 ' Row 1 of the offer list is the second offer.
                                                 ' Double-clicking takes it and closes the list.
                                                 f.GridView1.FocusedRowHandle = 1
                                                 Olay(f.GridControl1, "DoubleClick", EventArgs.Empty)
                                             End Sub)
                   HucreDugmesi(v, "TEKHARALISFIYNO")
                   ' The chosen offer's number, price, currency and delivery date are written into
                   ' the focused quotation line.
                   Assert.Equal((2, 4.5D, "USD", New Date(2031, 4, 1)), (CInt(v.GetRowCellValue(0, "TEKHARALISFIYNO")), CDec(v.GetRowCellValue(0, "TEKHARALISFIYAT")), v.GetRowCellValue(0, "TEKHARALISDOVKOD").ToString, CDate(v.GetRowCellValue(0, "TEKHARTERMINTAR"))))

                   v.FocusedRowHandle = 1
                   HucreDugmesi(v, "TEKHARALISFIYNO")
                   ' On grid row 1 the button only reports that a stock must be selected first,
                   ' and no offer list opens.
                   Assert.Equal("Lütfen Önce Stok Seçimi Yapınız ...", Messages.Gecmis.Last)
               Finally
                   Islemler.Config(0).MdlDisTicaret = False
               End Try
           End Sub)
    End Sub

End Class
