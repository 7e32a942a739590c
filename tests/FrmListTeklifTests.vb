Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCrmForms
Imports ObredexCrmForms.Modules.Teklif
Imports ObredexForms
Imports IO = System.IO

Public Class FrmListTeklifTests

    ''' <summary>A quotation of the module (document number evrakNo); its id.</summary>
    Private Shared Function Teklif(kaynak As Moduller, evrakNo As String, Optional basFlag As Integer = 0) As Integer
        ' Inserts one quotation header with a fixed customer and a grand total of 1180, which a
        ' later assertion checks, and returns the identity that SCOPE_IDENTITY yields for this
        ' insert; a basFlag of 1 makes the quotation count as already printed.
        Return CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISEVRAKNO, TEKFISKAYNAK, TEKFISCARKOD, TEKFISCARUNVAN, TEKFISGENTOP, TEKFISBASFLAG) VALUES (@p0, @p1, @p2, 'M001', 'Deniz Ticaret', 1180, @p3) SELECT SCOPE_IDENTITY()",
                        Now, evrakNo, CInt(kaynak), basFlag).Rows(0)(0))
    End Function

    ''' <summary>A line of the quotation; its id.</summary>
    Private Shared Function Kalem(tekFisId As Integer, stkKod As String, siraNo As Integer) As Integer
        ' Every line gets the description 'Vida' and quantity 5, so callers only vary the stock
        ' code and the order number that sorts the lines.
        Return CInt(Sql("INSERT INTO TTEKHAR (TEKHARTEKFISID, TEKHARSTKKOD, TEKHARSTKCINS, TEKHARSIRANO, TEKHARMIKTAR) VALUES (@p0, @p1, 'Vida', @p2, 5) SELECT SCOPE_IDENTITY()", tekFisId, stkKod, siraNo).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Returns the grid row whose TEKFISID equals id by scanning every row; the exception when
    ''' nothing matches lets tests prove, through Assert.Throws, that a quotation is absent from the
    ''' list.
    ''' </summary>
    Private Shared Function Satir(frm As FrmListTeklif, id As Integer) As Integer
        For i = 0 To frm.ListTeklifGridView1.RowCount - 1
            If CInt(frm.ListTeklifGridView1.GetRowCellValue(i, "TEKFISID")) = id Then Return i
        Next
        Throw New Xunit.Sdk.XunitException(id & " listede yok")
    End Function

    Private Shared Sub Odakla(frm As FrmListTeklif, id As Integer)
        ' Moving the focused row is what the lines grid follows, so tests that read
        ' HarTeklifGridView1 must focus a quotation first.
        frm.ListTeklifGridView1.FocusedRowHandle = Satir(frm, id)
    End Sub

    Private Shared Function Hucre(frm As FrmListTeklif, id As Integer, alan As String) As Object
        ' Reads the raw cell value, not the display text; tests use GetRowCellDisplayText where a
        ' code is shown through a lookup.
        Return frm.ListTeklifGridView1.GetRowCellValue(Satir(frm, id), alan)
    End Function

    ''' <summary>A toolbar or menu item of the form, by its text.</summary>
    Private Shared Function Oge(kontrol As Control, metin As String) As ToolStripItem
        ' Only a ToolStrip contributes items of its own; any other control yields an empty array,
        ' so the search falls through to its child controls.
        Dim seritler = If(TypeOf kontrol Is ToolStrip, {CType(kontrol, ToolStrip)}, New ToolStrip() {})
        For Each serit In seritler
            For Each item As ToolStripItem In serit.Items
                If item.Text = metin Then Return item
                Dim acilir = TryCast(item, ToolStripDropDownItem)
                If acilir IsNot Nothing Then
                    ' A drop-down is itself a ToolStrip, so the recursive call searches its items
                    ' too, to any depth; the first item whose text matches exactly wins, and
                    ' Nothing comes back when the whole tree has no match.
                    Dim bulunan = Oge(acilir.DropDown, metin)
                    If bulunan IsNot Nothing Then Return bulunan
                End If
            Next
        Next
        For Each alt As Control In kontrol.Controls
            Dim bulunan = Oge(alt, metin)
            If bulunan IsNot Nothing Then Return bulunan
        Next
        Return Nothing
    End Function

    ''' <summary>The colour the list paints a row in (a point of its first cell).</summary>
    Private Shared Function Renk(frm As FrmListTeklif, id As Integer) As Drawing.Color
        Dim grid = frm.GridControl1
        ' The rectangle of the first cell in the quotation's row gives where to sample.
        Dim alan = grid.GetCellDisplayRectangle(0, Satir(frm, id), False)
        Using resim As New Drawing.Bitmap(grid.Width, grid.Height)
            ' The whole grid is rendered off screen, so the colour comes from what the grid paints
            ' rather than from a property.
            grid.DrawToBitmap(resim, New Drawing.Rectangle(0, 0, grid.Width, grid.Height))
            ' The pixel is three points inside the cell's top-right corner, away from the border
            ' and from left-aligned text.
            Return resim.GetPixel(alan.Right - 3, alan.Top + 3)
        End Using
    End Function

    <Fact>
    Public Sub AcilistaBasliklarSecimListeleriVeKullaniciDuzeniGelir()
        Ui(Sub()
               ' A fresh salesperson code, so its name lookup cannot collide with rows left by
               ' other runs.
               Dim plasiyer = YeniKod("PL")
               Sql("INSERT INTO SATPLASIYER (SATPLSKOD, SATPLSUNVAN) VALUES (@p0, 'Ayşe Satış')", plasiyer)
               Program.Oturum()
               ' A new temporary layout path keeps layouts saved by other tests out, and lets the
               ' second form below read what the first one saved.
               Islemler.LayoutPath = IO.Path.Combine(IO.Path.GetTempPath, YeniKod("DUZEN"))
               ' Only one header row may exist for module 125, the number service quotations
               ' carry, before this one is added.
               Sql("DELETE FROM TOZKODBASLIK WHERE OZBMODUL=125")
               ' The empty second title is what lets the default caption "Özel Kod 2" appear,
               ' while titles one and three replace theirs.
               Sql("INSERT INTO TOZKODBASLIK (OZBMODUL, OZBSAHA1, OZBSAHA2, OZBSAHA3) VALUES (125, 'Bölge', '', 'Proje')")
               Dim id = Teklif(Moduller.Servis, YeniKod("S"))
               ' A delivery type of 1 must display as "Kargo" and the salesperson code as its
               ' name, checked on the display text below.
               Sql("UPDATE TTEKFIS SET TEKFISSATKOD=@p0, TEKFISTESLIMATSEKLI=1 WHERE TEKFISID=@p1", plasiyer, id)

               Dim frm = Ac(New FrmListTeklif(False, Moduller.Servis))
               Assert.Equal("Bölge", frm.colTEKFISOZKOD1.Caption)
               Assert.Equal("Özel Kod 2", frm.colTEKFISOZKOD2.Caption)
               Assert.Equal("Proje", frm.colTEKFISOZKOD3.Caption)
               Dim h = Satir(frm, id)
               Assert.Equal("Servis Teklifi", frm.ListTeklifGridView1.GetRowCellDisplayText(h, "TEKFISKAYNAK"))
               Assert.Equal("Kargo", frm.ListTeklifGridView1.GetRowCellDisplayText(h, "TEKFISTESLIMATSEKLI"))
               Assert.Equal("Ayşe Satış", frm.ListTeklifGridView1.GetRowCellDisplayText(h, "TEKFISSATKOD"))
               Assert.True(frm.colTEKFISGENTOP.Visible)

               ' The user's layout of the list is kept when the form closes and comes back with it.
               frm.colTEKFISYETKILI.Visible = False
               frm.colTEKFISCARUNVAN.VisibleIndex = 0
               ' Closing the form is what writes the changed layout, hidden column and moved
               ' column, to LayoutPath.
               frm.Close()
               Dim ikinci = Ac(New FrmListTeklif(False, Moduller.Servis))
               Assert.False(ikinci.colTEKFISYETKILI.Visible)
               Assert.Equal(0, ikinci.colTEKFISCARUNVAN.VisibleIndex)
           End Sub)
    End Sub

    <Fact>
    Public Sub ModulunTeklifleriSonDurumKayitBilgisiVeKaporaIleListelenir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim servis = Teklif(Moduller.Servis, YeniKod("S"))
               ' Of the three activities, the newest for module 101 is 'Kaybedildi', two hours
               ' old; the newer 'Kazanıldı' is under module 125 and must be ignored, so SONDURUM
               ' shows the latest status of the list's own module only.
               Sql("INSERT INTO TEKAKT (TEKAKTREFNO, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR) VALUES (@p0, 101, 'Oluşturuldu', @p1), (@p0, 101, 'Kaybedildi', @p2), (@p0, 125, 'Kazanıldı', @p3)",
                   id, Now.AddHours(-3), Now.AddHours(-2), Now.AddHours(-1))
               ' The log row gives who added and last changed the quotation and when; ADMIN is
               ' shown as "Yönetici" in the display text while VELI stays raw.
               Sql("INSERT INTO SIRKETLOG (SIRLOGMODUL, SIRLOGKONU, SIRLOGKYTTIPI, SIRLOGKYTREFNO, SIRLOGILKKULKOD, SIRLOGILKTAR, SIRLOGSONKULKOD, SIRLOGSONTAR) VALUES (101, 2, 3, @p0, 'ADMIN', @p1, 'VELI', @p2)",
                   id, New Date(2026, 3, 2, 9, 30, 0), New Date(2026, 3, 5, 14, 0, 0))
               ' This totals row supplies the deposit currency and amount, read back as KAPDOVKOD
               ' and KAPDOVTUTAR.
               Sql("INSERT INTO TTEKFISTOPLAM (TFTREFNO, TFTKONU, TFTACIKLAMA1, TFTTUTAR) VALUES (@p0, 6759, 'USD', 250)", id)

               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Assert.Equal("Kaybedildi", Hucre(frm, id, "SONDURUM"))
               Assert.Equal("Yönetici", frm.ListTeklifGridView1.GetRowCellDisplayText(Satir(frm, id), "EKLEYEN"))
               Assert.Equal(New Date(2026, 3, 2, 9, 30, 0), Hucre(frm, id, "EKLEMETARIHI"))
               Assert.Equal("VELI", Hucre(frm, id, "GUNCELLEYEN"))
               Assert.Equal(New Date(2026, 3, 5, 14, 0, 0), Hucre(frm, id, "GUNCELLEMETARIHI"))
               Assert.Equal("USD", Hucre(frm, id, "KAPDOVKOD"))
               Assert.Equal(250D, CDec(Hucre(frm, id, "KAPDOVTUTAR")))
               Assert.Equal(1180D, CDec(Hucre(frm, id, "TEKFISGENTOP")))
               ' The service quotation exists in the same table but must not appear in the list
               ' opened for the quotation module.
               Assert.Throws(Of Xunit.Sdk.XunitException)(Sub() Satir(frm, servis))
           End Sub)
    End Sub

    <Fact>
    Public Sub OdaklananTeklifinKalemleriAmbalajlariylaGelir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim ilk = Kalem(id, "STK-1", 1)
               Kalem(id, "STK-2", 2)
               ' Both packaging rows refer to the first line: topic 1 carries the package name and
               ' topic 2 the package count, so STK-1 shows 'Koli' and 12, while STK-2, which has
               ' none, shows DBNull.
               Sql("INSERT INTO TTEKHARTOPLAM (THTREFNO, THTTIPI, THTKONU, THTACIKLAMA1, THTSAYI1) VALUES (@p0, @p1, 1, 'Koli', 0), (@p0, @p1, 2, '', 12)", ilk, id)
               ' A second quotation makes the lines grid prove it filters to the focused
               ' quotation: exactly two lines, not every line in the table.
               Teklif(Moduller.Teklif, YeniKod("T"))

               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Odakla(frm, id)
               Dim kalemler = frm.HarTeklifGridView1
               Assert.Equal(2, kalemler.RowCount)
               Assert.Equal("STK-1", kalemler.GetRowCellValue(0, "TEKHARSTKKOD"))
               Assert.Equal("Koli", kalemler.GetRowCellValue(0, "TEKHARAMBALAJ"))
               Assert.Equal(12D, CDec(kalemler.GetRowCellValue(0, "TEKHARAMBALAJMIK")))
               Assert.Equal("STK-2", kalemler.GetRowCellValue(1, "TEKHARSTKKOD"))
               Assert.True(IsDBNull(kalemler.GetRowCellValue(1, "TEKHARAMBALAJ")))
           End Sub)
    End Sub

    <Fact>
    Public Sub YenileYeniTeklifiGetirirKapatFormuKapatir()
        Ui(Sub()
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               ' The quotation is inserted after the form loaded, so it stays absent until
               ' BarButtonItem8 reloads the list.
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Assert.Throws(Of Xunit.Sdk.XunitException)(Sub() Satir(frm, id))
               frm.BarButtonItem8.PerformClick()
               Satir(frm, id)
               frm.btnKapat.PerformClick()
               Assert.True(frm.IsDisposed)
           End Sub)
    End Sub

    <Fact>
    Public Sub SecimKipindeCiftTiklananTeklifTeklifFormunaYuklenir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim teklifFormu = Ac(New FrmTeklif)
               ' The quotation form is set to the quotation module before BarButtonItem4 opens the
               ' list in picker mode.
               teklifFormu.txtKaynak.EditValue = Moduller.Teklif_101
               Dim liste As FrmListTeklif = Nothing
               ' The handler is given before the click that opens the list; it focuses the
               ' quotation and double-clicks the grid, which picks it.
               Modal(Of FrmListTeklif)(Sub(f)
                                           liste = f
                                           Odakla(f, id)
                                           Olay(f.GridControl1, "DoubleClick", EventArgs.Empty)
                                       End Sub)
               teklifFormu.BarButtonItem4.PerformClick()
               Assert.Equal(DialogResult.OK, liste.DialogResult)
               Assert.Equal(id, liste.IResult(0).Id)
               ' The pick comes back as the first IResult entry, and the quotation form loads it,
               ' showing its id as the reference.
               Assert.Equal(id.ToString, teklifFormu.txtrefno.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub ListeKipindeDuzenleTeklifiAcarYeniTeklifBosFormAcar()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Odakla(frm, id)
               frm.btnEdit.PerformClick()
               ' Exactly one quotation form must be open, loaded with the focused quotation.
               Dim acilan = Application.OpenForms.OfType(Of FrmTeklif).Single
               Assert.Equal(id.ToString, acilan.txtrefno.Text)
               ' Editing in list mode returns no selection and leaves the list open, unlike
               ' picking.
               Assert.Empty(frm.IResult)
               Assert.True(frm.Visible)

               frm.BarButtonItem20.PerformClick()
               ' The new-quotation button opens a second quotation form, distinct from the edited
               ' one, blank and dated today.
               Dim yeni = Application.OpenForms.OfType(Of FrmTeklif).Single(Function(f) f IsNot acilan)
               Assert.Equal("", yeni.txtrefno.Text)
               Assert.Equal(Today, CDate(yeni.txttarih.EditValue).Date)
           End Sub)
    End Sub

    <Fact>
    Public Sub YeniAktiviteKaydedilirVeTeklifinDurumuOlur()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Odakla(frm, id)
               ' The activity dialog is filled and saved by this handler, set up before btnAktive
               ' opens it.
               Modal(Of FrmAktivite)(Sub(f)
                                         f.cmbDurum.Text = "Kazanıldı"
                                         f.txtNot.Text = "Sipariş sözü alındı"
                                         f.btnKaydet.PerformClick()
                                     End Sub)
               frm.btnAktive.PerformClick()
               Dim aktivite = Sql("SELECT * FROM TEKAKT WHERE TEKAKTREFNO=@p0 AND TEKAKTMODUL=101", id)
               Assert.Equal(1, aktivite.Rows.Count)
               Assert.Equal("Kazanıldı", aktivite.Rows(0)("TEKAKTDURUMU"))
               Assert.Equal("Sipariş sözü alındı", aktivite.Rows(0)("TEKAKTNOT"))
               ' The activity is stored under module 101 for the focused quotation, with ADMIN
               ' recorded as the author.
               Assert.Equal("ADMIN", aktivite.Rows(0)("TEKAKTEKLEYEN"))
               frm.BarButtonItem8.PerformClick()
               ' Once refreshed, the new activity becomes the quotation's latest status.
               Assert.Equal("Kazanıldı", Hucre(frm, id, "SONDURUM"))
           End Sub)
    End Sub

    <Fact>
    Public Sub YazdirilanTeklifYazdirildiOlarakIsaretlenir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Odakla(frm, id)
               ' Printing goes through the design picker first; its print button leads to the
               ' question whether to mark the quotation printed.
               Modal(Of FrmListDizaynTip)(Sub(f) f.btnYazdir.PerformClick())
               frm.btnYazdir.PerformClick()
               Assert.Contains("Yazdırıldı Olarak İşaretlensin Mi ?", Messages.Gecmis)
               ' With the default answer to that question, the header flag becomes 1 and the
               ' grid's TEKFISBASFLAG2 column shows it as printed.
               Assert.Equal(1, Sql("SELECT TEKFISBASFLAG FROM TTEKFIS WHERE TEKFISID=@p0", id).Rows(0)(0))
               Assert.True(CBool(Hucre(frm, id, "TEKFISBASFLAG2")))
           End Sub)
    End Sub

    <Fact>
    Public Sub YazdirmaIsaretiYalnizcaYazdirilmamisTeklifeSorulur()
        Ui(Sub()
               Dim basilmis = Teklif(Moduller.Teklif, YeniKod("T"), 1)
               Dim basilmamis = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))

               Odakla(frm, basilmis)
               ' A quotation whose flag is already 1 is printed without any question being
               ' recorded.
               Modal(Of FrmListDizaynTip)(Sub(f) f.btnYazdir.PerformClick())
               frm.btnYazdir.PerformClick()
               Assert.Empty(Messages.Gecmis)

               ' Answered no: the quotation stays unprinted.
               Messages.Cevap = Function(metin) DialogResult.Cancel
               Odakla(frm, basilmamis)
               Modal(Of FrmListDizaynTip)(Sub(f) f.btnYazdir.PerformClick())
               frm.btnYazdir.PerformClick()
               ' Exactly one question was recorded, and the Cancel answer leaves the flag at 0.
               Assert.Equal({"Yazdırıldı Olarak İşaretlensin Mi ?"}, Messages.Gecmis)
               Assert.Equal(0, Sql("SELECT TEKFISBASFLAG FROM TTEKFIS WHERE TEKFISID=@p0", basilmamis).Rows(0)(0))

               ' The design picker closed without printing: nothing is asked.
               Messages.Gecmis.Clear()
               ' Closing the design picker instead of printing must skip the question entirely.
               Modal(Of FrmListDizaynTip)(Sub(f) f.btnKapat.PerformClick())
               frm.btnYazdir.PerformClick()
               Assert.Empty(Messages.Gecmis)
           End Sub)
    End Sub

    <Fact>
    Public Sub OnaylananTeklifOnayDurumuVeRengiyleListelenir()
        Ui(Sub()
               ' Approval is switched on for the module; the Finally block turns it off again so
               ' later tests are unaffected even when an assertion fails.
               Islemler.Config(0).MdlTeklifOnay = True
               Try
                   Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
                   Dim diger = Teklif(Moduller.Teklif, YeniKod("T"))
                   Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
                   Odakla(frm, id)
                   ' The approval dialog is answered with approve and a message before btnOnay
                   ' opens it.
                   Modal(Of FrmTeklifOnayRed)(Sub(f)
                                                  f.rbOnayla.Checked = True
                                                  f.txtMesaj.Text = "Fiyatlar uygun"
                                                  f.btnKaydet.PerformClick()
                                              End Sub)
                   frm.btnOnay.PerformClick()
                   Dim onay = Sql("SELECT * FROM TTEKFISONAY WHERE TEKFISONAYREFNO=@p0", id)
                   Assert.Equal(1, onay.Rows.Count)
                   ' One approval row is written for the quotation, its flag holding the approved
                   ' state.
                   Assert.Equal(CInt(TeklifOnayDurum.Onaylandi), onay.Rows(0)("TEKFISONAYFLAG"))

                   frm.BarButtonItem8.PerformClick()
                   Assert.Equal("Onaylandı", frm.ListTeklifGridView1.GetRowCellDisplayText(Satir(frm, id), "SONDURUM2"))
                   Assert.Equal("Fiyatlar uygun", Hucre(frm, id, "TEKFISONAYMESAJ"))
                   ' A quotation with no approval row shows as awaiting approval or rejection.
                   Assert.Equal("Onay / Red Bekliyor", frm.ListTeklifGridView1.GetRowCellDisplayText(Satir(frm, diger), "SONDURUM2"))
                   Odakla(frm, diger)
                   ' Focus has moved to the other quotation so the sampled colour is the approved
                   ' row's own colour; ARGB values are compared because Color equality also
                   ' compares whether a colour is named.
                   Assert.Equal(Drawing.Color.YellowGreen.ToArgb, Renk(frm, id).ToArgb)
               Finally
                   Islemler.Config(0).MdlTeklifOnay = False
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ServisTeklifiRedEdilir()
        Ui(Sub()
               Dim id = Teklif(Moduller.Servis, YeniKod("S"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Servis))
               Odakla(frm, id)
               Modal(Of FrmTeklifOnayRed)(Sub(f)
                                              f.rbRedEt.Checked = True
                                              f.txtMesaj.Text = "Parça yok"
                                              f.btnKaydet.PerformClick()
                                          End Sub)
               ' Service quotations use their own approval button; the rejection row records
               ' source 125 and the message.
               frm.btnServisTeklifOnay.PerformClick()
               Dim red = Sql("SELECT * FROM TTEKFISONAY WHERE TEKFISONAYREFNO=@p0", id)
               Assert.Equal(CInt(TeklifOnayDurum.RedEdildi), red.Rows(0)("TEKFISONAYFLAG"))
               Assert.Equal(125, red.Rows(0)("TEKFISONAYKAYNAK"))
               Assert.Equal("Parça yok", red.Rows(0)("TEKFISONAYMESAJ"))
           End Sub)
    End Sub

    <Fact>
    Public Sub YetkisiOlmayanKullaniciListeyiTutarlariVeIslemleriGoremez()
        Ui(Sub()
               Dim profil = YeniKod("P")
               ' The new profile holds only the listing right of quotations, and the session user
               ' is switched to it.
               Sql("INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) VALUES (@p0, 'Teklif', 'Listeleme')", profil)
               Islemler.KulInfo.KULYETKIKOD = profil
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Assert.False(frm.colTEKFISGENTOP.Visible)
               ' The total column is hidden and also removed from the customization form, so the
               ' user cannot bring it back; the line price column is hidden too.
               Assert.False(frm.colTEKFISGENTOP.OptionsColumn.ShowInCustomizationForm)
               Assert.False(frm.colTEKHARFIYAT.Visible)

               Odakla(frm, id)
               frm.btnYazdir.PerformClick()
               frm.btnOnay.PerformClick()
               ' Printing and approving are both refused with the no-permission message, counted
               ' once each, and neither dialog opens.
               Assert.Equal(2, Messages.Gecmis.Where(Function(m) m.StartsWith("Bu İşlem İçin Yetkiniz Bulunmamaktadır")).Count)
               Assert.Empty(Application.OpenForms.OfType(Of FrmListDizaynTip))
               Assert.Empty(Application.OpenForms.OfType(Of FrmTeklifOnayRed))

               ' Without the listing right of service quotations their list stays empty.
               Dim servis = Ac(New FrmListTeklif(False, Moduller.Servis))
               Assert.Equal(0, servis.ListTeklifGridView1.RowCount)
               ' The list opened for the service module stays empty and the last message names the
               ' missing right.
               Assert.Contains("(Servis / Listeleme)", Messages.Gecmis.Last)
           End Sub)
    End Sub

    <Fact>
    Public Sub TeklifVeKalemListeleriDisaVerilir()
        Ui(Sub()
               Dim evrakNo = YeniKod("X")
               Dim id = Teklif(Moduller.Teklif, evrakNo)
               Kalem(id, "STK-" & evrakNo, 1)
               ' File names come from the unique document number, so the contents checked below
               ' can only have come from this run.
               Dim fisDosya = IO.Path.Combine(IO.Path.GetTempPath, evrakNo & ".csv")
               Dim kalemDosya = IO.Path.Combine(IO.Path.GetTempPath, evrakNo & "-kalem.csv")
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               Odakla(frm, id)
               Modal(Of FrmExport)(Sub(f)
                                       f.txtDosya.Text = fisDosya
                                       f.btnDisaVer.PerformClick()
                                   End Sub)
               ' btnFisDisaVer exports the quotation list and btnKalListeDisaVer the lines list,
               ' each through its export dialog filled by the handler before it.
               frm.btnFisDisaVer.PerformClick()
               Modal(Of FrmExport)(Sub(f)
                                       f.txtDosya.Text = kalemDosya
                                       f.btnDisaVer.PerformClick()
                                   End Sub)
               frm.btnKalListeDisaVer.PerformClick()
               Assert.Contains(evrakNo, IO.File.ReadAllText(fisDosya))
               ' The quotation file carries the document number and the "Teklif No" text.
               Assert.Contains("Teklif No", IO.File.ReadAllText(fisDosya))
               Assert.Contains("STK-" & evrakNo, IO.File.ReadAllText(kalemDosya))
           End Sub)
    End Sub

    <Fact>
    Public Sub AciklamaSatiriVeKlavyeIleGezinme()
        Ui(Sub()
               Teklif(Moduller.Teklif, YeniKod("T"))
               Dim id = Teklif(Moduller.Teklif, YeniKod("T"))
               Kalem(id, "STK-1", 1)
               Dim frm = Ac(New FrmListTeklif(False, Moduller.Teklif))
               ' The preview line under each row shows the approval message.
               Assert.Equal("TEKFISONAYMESAJ", frm.ListTeklifGridView1.PreviewFieldName)
               ' The message line under each row shows and goes at once, without a refresh.
               Dim yukseklik = frm.GridControl1.Rows(0).Height
               ' Toggling the item changes row height at once, with no refresh in between.
               Oge(frm, "Açıklama Göster").PerformClick()
               Assert.True(frm.ListTeklifGridView1.OptionsView.ShowPreview)
               Assert.True(frm.GridControl1.Rows(0).Height > yukseklik)
               Oge(frm, "Açıklama Göster").PerformClick()
               Assert.False(frm.ListTeklifGridView1.OptionsView.ShowPreview)
               Assert.Equal(yukseklik, frm.GridControl1.Rows(0).Height)

               Dim liste = frm.ListTeklifGridView1
               liste.FocusedRowHandle = liste.RowCount - 1
               ' Down on the last row moves focus to row 0, and the lines grid follows it, showing
               ' the single line the assertion expects.
               Olay(frm.GridControl1, "KeyDown", New KeyEventArgs(Keys.Down))
               Assert.Equal(0, liste.FocusedRowHandle)
               Assert.Equal(1, frm.HarTeklifGridView1.RowCount)
               ' Up from row 0 leaves no data row focused, a negative handle, and the lines grid
               ' empties.
               Olay(frm.GridControl1, "KeyDown", New KeyEventArgs(Keys.Up))
               Assert.True(liste.FocusedRowHandle < 0)
               Assert.Equal(0, frm.HarTeklifGridView1.RowCount)

               ' As a picker, Enter takes the focused quotation.
               Dim secim = Ac(New FrmListTeklif(True, Moduller.Teklif))
               Odakla(secim, id)
               Olay(secim.GridControl1, "KeyDown", New KeyEventArgs(Keys.Enter))
               Assert.Equal(DialogResult.OK, secim.DialogResult)
               Assert.Equal(id, secim.IResult.Single.Id)
           End Sub)
    End Sub

End Class
