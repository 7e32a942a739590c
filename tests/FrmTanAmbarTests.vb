Imports IO = System.IO

Public Class FrmTanAmbarTests

    Private Shared Function Kart(kod As String) As DataRow
        Dim t = Sql("SELECT * FROM TAMBARKART WHERE AMBARKODU=@p0", kod)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    ''' <summary>
    ''' Writes the card straight to the table with the fixed contact 'Yetkili' and phone '555', so
    ''' tests that load a card back can assert exactly those two values.
    ''' </summary>
    Private Shared Sub KartEkle(kod As String, unvan As String)
        Sql("INSERT INTO TAMBARKART(AMBARKODU,AMBARUNVANI,AMBARYETKILI,AMBARTEL) VALUES(@p0,@p1,'Yetkili','555')", kod, unvan)
    End Sub

    ''' <summary>
    ''' Walks the grid rows and focuses the first row whose trimmed code equals kod, then returns at
    ''' once. The trim keeps a padded database value from missing the match. When no row matches it
    ''' throws, so the test fails naming the code instead of acting on whatever row was focused.
    ''' </summary>
    Private Shared Sub Odakla(frm As FrmTanAmbar, kod As String)
        For i = 0 To frm.GridView1.RowCount - 1
            ' In a single-line If the colon keeps Return inside the Then part, so the loop stops
            ' only after a match has been focused.
            If frm.GridView1.GetRowCellValue(i, "AMBARKODU").ToString.Trim = kod Then frm.GridView1.FocusedRowHandle = i : Return
        Next
        Throw New Xunit.Sdk.XunitException(kod & " listede yok")
    End Sub

    <Fact>
    Public Sub KartlariListeler()
        Ui(Sub()
               ' The value il goes into b's title, so searching for il must leave only b: a's
               ' title 'Birinci Ambar' does not contain it, and a's code comes from another
               ' YeniKod call.
               Dim a = YeniKod("L"), b = YeniKod("L"), il = YeniKod("Izmir")
               KartEkle(a, "Birinci Ambar")
               KartEkle(b, il & " Ambarı")
               Dim frm = Ac(New FrmTanAmbar)
               ' Built as a function, not a list, so each call reads the grid again after the
               ' search text has changed the visible rows.
               Dim kodlar = Function() Enumerable.Range(0, frm.GridView1.RowCount).Select(Function(i) frm.GridView1.GetRowCellValue(i, "AMBARKODU").ToString.Trim).ToList
               Assert.Contains(a, kodlar())
               Assert.Contains(b, kodlar())
               ' The search box keeps the cards whose code or title holds the text; emptied, it shows all.
               frm.txtara.Text = il
               ' Assert.Equal against a one-item array checks two things: b is kept, and every
               ' other row, a included, is filtered out.
               Assert.Equal({b}, kodlar())
               frm.txtara.Text = a
               ' Searching by a's full code must now keep a alone, so the filter matches codes as
               ' well as titles.
               Assert.Equal({a}, kodlar())
               frm.txtara.Text = ""
               ' Contains is used rather than Equal because clearing the search brings back every
               ' card in the table, including rows that other tests wrote.
               Assert.Contains(b, kodlar())
           End Sub)
    End Sub

    <Fact>
    Public Sub YeniKartAlanlariBosaltir()
        Ui(Sub()
               Dim frm = Ac(New FrmTanAmbar)
               ' Fields are filled first so that the clearing done by the New button can be seen
               ' in the assertions.
               frm.txtkod.Text = "A1"
               frm.txtdurum.Text = "Eski"
               frm.btnYeni.PerformClick()
               Assert.Equal("", frm.txtkod.Text)
               Assert.Equal("Yeni", frm.txtdurum.Text)
               Assert.False(frm.txtkod.Properties.ReadOnly)
           End Sub)
    End Sub

    <Fact>
    Public Sub YeniKartKaydedilirSonrakiKayitGunceller()
        Ui(Sub()
               ' The first save of an unknown code inserts the card, then switches the status to
               ' 'Eski' and locks the code box. The second save with the same code must update the
               ' title in place.
               Dim kod = YeniKod("K")
               Dim frm = Ac(New FrmTanAmbar)
               frm.txtkod.Text = kod
               frm.txtunvan.Text = "Kuzey Ambarı"
               frm.txtyetkili.Text = "Ali"
               frm.txttelefon.Text = "0212"
               frm.btnKaydet.PerformClick()
               Assert.Equal("Kuzey Ambarı", Kart(kod)("AMBARUNVANI"))
               Assert.Equal("Eski", frm.txtdurum.Text)
               Assert.True(frm.txtkod.Properties.ReadOnly)

               frm.txtunvan.Text = "Güney Ambarı"
               frm.btnKaydet.PerformClick()
               Assert.Equal("Güney Ambarı", Kart(kod)("AMBARUNVANI"))
               ' A count of exactly 1 shows that the second save updated the row and did not
               ' insert a duplicate.
               Assert.Equal(1, Sql("SELECT COUNT(*) FROM TAMBARKART WHERE AMBARKODU=@p0", kod).Rows(0)(0))
           End Sub)
    End Sub

    <Fact>
    Public Sub AyniKodlaIkinciKartReddedilir()
        Ui(Sub()
               Dim kod = YeniKod("D")
               ' The card already exists before the form opens, so the form's save is a second
               ' card with the same code while the status is still 'Yeni'.
               KartEkle(kod, "İlk Ambar")
               Dim frm = Ac(New FrmTanAmbar)
               frm.txtkod.Text = kod
               frm.txtunvan.Text = "İkinci Ambar"
               frm.btnKaydet.PerformClick()
               ' Messages.Gecmis.Last is the most recent message the form raised, so this checks
               ' the refusal message rather than an earlier one.
               Assert.Contains("Daha Önce Tanımlanmış", ObredexCommon.Obredex.Editors.Messages.Gecmis.Last)
               ' The stored title is still the first one, which shows the refused save changed
               ' nothing in the table.
               Assert.Equal("İlk Ambar", Kart(kod)("AMBARUNVANI"))
               Assert.Equal("Yeni", frm.txtdurum.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub BosKodVeyaUnvanReddedilir()
        Ui(Sub()
               Dim kod = YeniKod("B")
               Dim frm = Ac(New FrmTanAmbar)
               ' The code is left empty and only the title is given, so the code check is the one
               ' that fires first.
               frm.txtunvan.Text = "Ünvan"
               frm.btnKaydet.PerformClick()
               Assert.Equal("Lütfen Ambar Kodunu Giriniz ...", ObredexCommon.Obredex.Editors.Messages.Gecmis.Last)
               ' Now the code is filled and the title emptied, so the second save stops at the
               ' title check; the Null check afterwards confirms neither attempt wrote a row.
               frm.txtkod.Text = kod
               frm.txtunvan.Text = ""
               frm.btnKaydet.PerformClick()
               Assert.Equal("Lütfen Ambar Ünvanı Giriniz ...", ObredexCommon.Obredex.Editors.Messages.Gecmis.Last)
               Assert.Null(Kart(kod))
           End Sub)
    End Sub

    <Fact>
    Public Sub CiftTiklananKartAcilir()
        Ui(Sub()
               Dim kod = YeniKod("C")
               KartEkle(kod, "Doğu Ambarı")
               Dim frm = Ac(New FrmTanAmbar)
               ' The card must be focused before the double click, because the form loads the
               ' focused grid row into the edit fields.
               Odakla(frm, kod)
               Olay(frm.GridControl1, "DoubleClick", EventArgs.Empty)
               Assert.Equal(kod, frm.txtkod.Text)
               Assert.Equal("Doğu Ambarı", frm.txtunvan.Text)
               Assert.Equal("Yetkili", frm.txtyetkili.Text)
               Assert.Equal("555", frm.txttelefon.Text)
               Assert.Equal("Eski", frm.txtdurum.Text)
               Assert.True(frm.txtkod.Properties.ReadOnly)
           End Sub)
    End Sub

    <Fact>
    Public Sub KartSilinir()
        Ui(Sub()
               Dim kod = YeniKod("S")
               KartEkle(kod, "Batı Ambarı")
               Dim frm = Ac(New FrmTanAmbar)
               Odakla(frm, kod)
               ' The card is loaded first so the delete button acts on it; after the delete the
               ' row is gone and the code box is empty again.
               Olay(frm.GridControl1, "DoubleClick", EventArgs.Empty)
               frm.btnSil.PerformClick()
               Assert.Null(Kart(kod))
               Assert.Equal("", frm.txtkod.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub ListeDisaVerilir()
        Ui(Sub()
               Dim kod = YeniKod("X")
               KartEkle(kod, "Dış Ambar")
               ' The export file is named after this test's unique code, so the contents read back
               ' belong to this run.
               Dim dosya = IO.Path.Combine(IO.Path.GetTempPath, kod & ".csv")
               Dim frm = Ac(New FrmTanAmbar)
               ' The handler for the export dialog is registered before the header button is
               ' clicked, because the click opens that dialog and the handler fills the path and
               ' presses export.
               Modal(Of ObredexForms.FrmExport)(Sub(f)
                                                    f.txtDosya.Text = dosya
                                                    f.btnDisaVer.PerformClick()
                                                End Sub)
               ' Clicking the group's first custom header button starts the export.
               frm.GroupControl1.PerformClick(frm.GroupControl1.CustomHeaderButtons(0))
               Dim metin = IO.File.ReadAllText(dosya)
               ' The file uses ';' as its separator, with the column captions on the header line
               ' and one line for each card.
               Assert.Contains("Ambar Kodu;Ambar Ünvanı", metin)
               Assert.Contains(kod & ";Dış Ambar", metin)
           End Sub)
    End Sub

    <Fact>
    Public Sub AmbarListesiSecilenKartiDondurur()
        Ui(Sub()
               Dim kod = YeniKod("P")
               KartEkle(kod, "Seçilen Ambar")
               ' The list is opened with True; a double click on the focused row closes it with OK
               ' and exposes the chosen card through IResult(0).
               Dim frm = Ac(New FrmListAmbar(True))
               ' Unlike Odakla, this loop does not stop at a match and raises no error when
               ' nothing is found. It leaves the last matching row focused.
               For i = 0 To frm.GridView1.RowCount - 1
                   If frm.GridView1.GetRowCellValue(i, "AMBARKODU").ToString.Trim = kod Then frm.GridView1.FocusedRowHandle = i
               Next
               Olay(frm.GridControl1, "DoubleClick", EventArgs.Empty)
               Assert.Equal(DialogResult.OK, frm.DialogResult)
               Assert.Equal(kod, frm.IResult(0).AMBARKODU)
               Assert.Equal("Seçilen Ambar", frm.IResult(0).AMBARUNVANI)
               ' The phone stored in the AMBARTEL column comes back through the AMBARTELEFON
               ' member of the result.
               Assert.Equal("555", frm.IResult(0).AMBARTELEFON)
               Assert.Equal("Yetkili", frm.IResult(0).AMBARYETKILI)
           End Sub)
    End Sub

End Class
