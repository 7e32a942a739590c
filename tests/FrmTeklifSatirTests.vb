Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexForms
Imports ObredexStokForms

''' <summary>The lines of FrmTeklif (TeklifGridView1): typing codes, pickers, recalculation, pricing, row tools.</summary>
Public Class FrmTeklifSatirTests

    ''' <summary>A saved quotation with a line per stock (quantity 2, 3..., price 10, 20...), opened as the list opens it.</summary>
    Private Shared Function Acilan(ParamArray stoklar As String()) As FrmTeklif
        ' Builds the quotation through the form as a user would, saves it, then reopens it by its
        ' new reference number, so each test starts from lines loaded from the database rather
        ' than from typing.
        Dim frm = FrmTeklifTests.YeniForm(Moduller.Teklif)
        FrmTeklifTests.Musteri(frm, FrmTeklifTests.CariKart("Satır Müşterisi"))
        ' Row i gets quantity i + 2 and price 10 × (i + 1): with three stocks the lines are 2 ×
        ' 10, 3 × 20 and 4 × 30, which later totals such as 200 in the row-tool test rely on.
        For i = 0 To stoklar.Length - 1
            FrmTeklifTests.Satir(frm, i, stoklar(i), i + 2, 10 * (i + 1))
        Next
        frm.btnKaydet.PerformClick()
        ' The first form stays open and the reopened one is returned; Messages.Gecmis is emptied
        ' next so assertions and Hatasiz see only what the test itself triggers.
        Dim acik = FrmTeklifTests.EskiForm(CInt(frm.txtrefno.Text))
        Messages.Gecmis.Clear()
        Return acik
    End Function

    Private Shared Function Hucre(frm As FrmTeklif, satir As Integer, alan As String) As String
        ' Goes through FrmTeklifTests.Yaz, so a number reads as its rounded invariant text
        ' ("12.5", not "12.50") and an empty cell as "".
        Return FrmTeklifTests.Yaz(frm.TeklifGridView1.GetRowCellValue(satir, alan))
    End Function

    ''' <summary>Types a value into a line's cell, as the user does.</summary>
    Private Shared Sub Yaz(frm As FrmTeklif, satir As Integer, alan As String, deger As Object)
        ' The row is focused before the value is set, as a user's edit happens on the focused row,
        ' so the form's reaction to the change works on that line.
        frm.TeklifGridView1.FocusedRowHandle = satir
        frm.TeklifGridView1.SetRowCellValue(satir, alan, deger)
    End Sub

    ''' <summary>Presses a button of the cell editor of a line's column.</summary>
    Private Shared Sub Dugme(frm As FrmTeklif, satir As Integer, alan As String, Optional dugme As Integer = 0)
        Dim v = frm.TeklifGridView1
        ' A column hidden by the layout has no visible cell, so it is shown before its editor
        ' button is pressed.
        v.Columns(alan).Visible = True
        v.FocusedRowHandle = satir
        ' dugme picks which button of the column's editor is pressed; the default 0 is the first
        ' one.
        HucreDugmesi(v, alan, dugme)
    End Sub

    Private Shared Function Stok(cinsi As String, Optional cikisFiyati As String = "", Optional kdvNo As Integer = 4) As String
        ' The output price type written here ends up in the line's TEKHARFIYTIP when the code is
        ' typed; the first test passes "SS" and reads it back.
        Dim kod = FrmTeklifTests.StokKart(cinsi, kdvNo)
        Sql("UPDATE STKKART SET STKOTOCIKFIY=@p1 WHERE STKKOD=@p0", kod, cikisFiyati)
        Return kod
    End Function

    Private Shared Function Hizmet(adi As String, fiyat As Decimal, Optional dovKod As String = "") As String
        ' Services get unit SAAT, VAT number 3 and a general discount of 5; the second test reads
        ' these back as VAT 10, discount 5 and a discount amount of 7.5 on a price of 150.
        Dim kod = YeniKod("H")
        Sql("INSERT INTO HIZMET (HIZKOD, HIZADI, HIZBIRIM, HIZFIYDOVKOD, HIZGENKDVNO, HIZBRMFIYAT, HIZGENISK1) VALUES (@p0, @p1, 'SAAT', @p2, 3, @p3, 5)", kod, adi, dovKod, fiyat)
        Return kod
    End Function

    Private Shared Sub Hareket(stk As String, gc As Integer, tarih As Date, fiyat As Decimal, Optional dovKod As String = "", Optional dovFiyat As Decimal = 0, Optional depo As String = "D1", Optional miktar As Decimal = 1)
        ' gc is the movement flag; the tests use 1 and 2, and the pricing codes read averages,
        ' minimums, maximums and last prices from these rows. Depot D1 and quantity 1 unless
        ' given.
        Sql("INSERT INTO STKHAR (STKHARSTKKOD, STKHARGCFLAG, STKHARDEPOKOD, STKHARMIKTAR, STKHARTAR, STKHARFIYAT, STKHARDOVKOD, STKHARDOVFIYAT) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
            stk, gc, depo, miktar, tarih, fiyat, dovKod, dovFiyat)
    End Sub

    Private Shared Sub Hatasiz()
        ' A failure caught and shown to the user as a message still fails the test when its text
        ' names an exception or a null reference, in Turkish or in English.
        Assert.DoesNotContain(Messages.Gecmis, Function(m) m.Contains("Exception") OrElse m.Contains("Nesne başvurusu") OrElse m.Contains("Object reference"))
    End Sub

    ' ---- 1. Typing a code ----

    <Fact>
    Public Sub KodYazilanSatirStokKartiylaDolarOdakMiktaraGecer()
        Ui(Sub()
               ' Output price type "SS" makes the typed line take its price from the stock's
               ' movements: the single flag 2 movement below is 12.5.
               Dim kod = Stok("Civata M8 Galvaniz", "SS")
               ' One dimension row for this stock; its five measures (2, 3, 4, 24, 0.5) are
               ' expected in the width, length, height, volume and weight cells of the line.
               Sql("INSERT INTO EBATLAR (EBATMODUL, EBATKONU, EBATKOD, EBATSIRANO, EBATMIK1, EBATMIK2, EBATMIK3, EBATMIK4, EBATMIK5) VALUES (@p0, 1, @p1, 1, 2, 3, 4, 24, 0.5)", CInt(Moduller.StokKod), kod)
               Hareket(kod, 2, Today, 12.5D)
               ' Two saved lines (2 × 10 and 3 × 20) leave row 2 empty for the typed code.
               Dim frm = Acilan(Stok("Pul"), Stok("Somun"))
               ' The code without its first character, in lower case, followed by a wildcard and
               ' part of the name, still resolves to this one stock and fills the line from its
               ' card.
               Yaz(frm, 2, "TEKHARSTKKOD", kod.Substring(1).ToLower & "*m8")
               Dim v = frm.TeklifGridView1
               ' Typing the code fills the line from the card: unit ADET, VAT 20 from VAT number
               ' 4, quantity 1, and an amount of 12.5 × 1.
               Assert.Equal({kod, "Civata M8 Galvaniz", "ADET", "20", "SS", "12.5", "1", "12.5", "2", "3", "4", "24", "0.5"},
                            {"TEKHARSTKKOD", "TEKHARSTKCINS", "TEKHARSTKBRM", "TEKHARKDVYUZ", "TEKHARFIYTIP", "TEKHARFIYAT", "TEKHARMIKTAR", "TEKHARTUTAR", "TEKHAREN", "TEKHARBOY", "TEKHARYUKSEKLIK", "TEKHARHACIM", "TEKHARAGIRLIK"}.Select(Function(a) Hucre(frm, 2, a)))
               ' Focus stands on the column before the quantity, so the Enter that ends the edit moves on to it.
               Assert.Equal(v.Columns("TEKHARMIKTAR").VisibleIndex - 1, v.FocusedColumn.VisibleIndex)
               ' Row 0 keeps its saved quantity: loading a code touches only its own line.
               Assert.Equal("2", Hucre(frm, 0, "TEKHARMIKTAR"))
               ' Goods total 20 + 60 + 12.5 = 92.5, so the typed line joins the quotation totals
               ' at once.
               Assert.Equal("92.5", FrmTeklifTests.Yaz(frm.txtMalToplami.EditValue))
               Hatasiz()
           End Sub)
    End Sub

    ''' <summary>
    ''' Each kind of code typed into a line (barcode, identical code, similar code, batch and
    ''' service code) must load the right card and keep the typed value in its own column.
    ''' </summary>
    <Fact>
    Public Sub BarkodOzdesBenzerPartiVeHizmetKoduSatiriDoldurur()
        Ui(Sub()
               Dim stk = Stok("Rulman 6204")
               ' YeniKod gives fresh codes, so the rows inserted here do not clash with other
               ' tests' data.
               Dim barkod = YeniKod("869"), ozdes = YeniKod("OZ"), benzer = YeniKod("BZ"), parti = YeniKod("P")
               Sql("INSERT INTO STKBARKOD (STKBARKOD, STKBARSTKKOD) VALUES (@p0, @p1)", barkod, stk)
               ' Detail type 1 links an identical code and type 2 a similar code to the stock;
               ' both are then typed and must resolve to it.
               Sql("INSERT INTO STKDETAY (STKDETTIP, STKDETSKOD, STKDETBKOD) VALUES (1, @p0, @p1), (2, @p0, @p2)", stk, ozdes, benzer)
               Sql("INSERT INTO PARTI (PARTIKAYPROG, PARTIKAYKOD, PARTIKOD) VALUES (1, @p0, @p1)", stk, parti)
               Dim hiz = Hizmet("Montaj İşçiliği", 150)
               Dim frm = Acilan(Stok("Kayış"))
               ' Each tuple names the column typed into, the value typed and the column that must
               ' keep that value after the stock is loaded.
               Dim durumlar = {("TEKHARSTKKOD", barkod, "TEKHARBARKOD"), ("TEKHARSTKKOD", ozdes, "TEKHAROZDESKOD"), ("TEKHARSTKKOD", benzer, "TEKHARBENZERKOD"), ("TEKHARPARTINO", parti, "TEKHARPARTINO")}
               For i = 0 To durumlar.Length - 1
                   ' Rows 1 to 4 take one case each; row 0 keeps the saved line.
                   Yaz(frm, i + 1, durumlar(i).Item1, durumlar(i).Item2)
                   Assert.Equal({stk, "Rulman 6204", durumlar(i).Item2}, {Hucre(frm, i + 1, "TEKHARSTKKOD"), Hucre(frm, i + 1, "TEKHARSTKCINS"), Hucre(frm, i + 1, durumlar(i).Item3)})
               Next
               ' The code type is set before the code, so the code is looked up among services
               ' rather than stocks.
               Yaz(frm, 5, "TEKHARKODTIP", CInt(Eta.KodTipi.Hizmet))
               ' Six characters from the second one, a part of the service code, still load the
               ' whole service.
               Yaz(frm, 5, "TEKHARSTKKOD", hiz.Substring(1, 6))
               ' VAT number 3 shows as 10, and the service's 5 percent discount of 150 is 7.5.
               Assert.Equal({hiz, "Montaj İşçiliği", "SAAT", "10", "150", "5", "7.5"}, {"TEKHARSTKKOD", "TEKHARSTKCINS", "TEKHARSTKBRM", "TEKHARKDVYUZ", "TEKHARFIYAT", "TEKHARISKYUZ1", "TEKHARISKYTUT1"}.Select(Function(a) Hucre(frm, 5, a)))
               ' A service priced in USD takes today's rate, and its TL price and amount follow from it.
               Sql("INSERT INTO DOVKUR (DOVKURTAR, DOVKURKOD, DOVKURTUR, DOVKUR) VALUES (@p0, 'USD', 'Döviz Satış', 32.5)", Now)
               ' A second service line; the rate inserted just above is for USD at the current
               ' time.
               Yaz(frm, 6, "TEKHARKODTIP", CInt(Eta.KodTipi.Hizmet))
               Yaz(frm, 6, "TEKHARSTKKOD", Hizmet("Uzaktan Destek", 20, "USD"))
               ' The rate is read back from the cell and only required to be non-zero, so the
               ' amounts below are checked against whatever rate the form took.
               Dim kur = CDec(frm.TeklifGridView1.GetRowCellValue(6, "TEKHARDOVKUR"))
               Assert.NotEqual(0D, kur)
               ' The TL price is 20 × rate and the amount equals it, as the new line's quantity is
               ' 1.
               Assert.Equal({"USD", "20", FrmTeklifTests.Yaz(20 * kur), FrmTeklifTests.Yaz(20 * kur)}, {"TEKHARDOVKOD", "TEKHARDOVFIYAT", "TEKHARFIYAT", "TEKHARTUTAR"}.Select(Function(a) Hucre(frm, 6, a)))
               Hatasiz()
           End Sub)
    End Sub

    ''' <summary>
    ''' A wildcard pattern matching one card loads it directly; one matching several opens the list,
    ''' whose pick is loaded.
    ''' </summary>
    <Fact>
    Public Sub JokerliKodTekEslesmedeYuklenirCokEslesmedeListeAcar()
        Ui(Sub()
               ' A unique prefix shared by the two stock names, so the patterns below can match
               ' one or both of them and nothing else.
               Dim ortak = YeniKod("Vana")
               Dim birinci = Stok(ortak & " Küresel"), ikinci = Stok(ortak & " Sürgülü")
               Dim frm = Acilan(Stok("Conta"))
               ' "*prefix*sürg" matches only the second name, so it loads with no list.
               Yaz(frm, 1, "TEKHARSTKKOD", "*" & ortak.ToLower & "*sürg")
               Assert.Equal(ikinci, Hucre(frm, 1, "TEKHARSTKKOD"))
               Dim arandi = ""
               ' The pick is set up before typing; the callback also records the list's search
               ' text so the typed pattern can be checked.
               Sec(Of FrmListStk)(birinci, Sub(f) arandi = f.txtAra.Text)
               Yaz(frm, 2, "TEKHARSTKKOD", "*" & ortak)
               ' The list opened with the typed pattern in its search box.
               Assert.Equal("*" & ortak, arandi)
               Assert.Equal({birinci, ortak & " Küresel"}, {Hucre(frm, 2, "TEKHARSTKKOD"), Hucre(frm, 2, "TEKHARSTKCINS")})
               ' Several services: the service list opens and its pick is loaded.
               Dim h1 = Hizmet(ortak & " Bakım", 40), h2 = Hizmet(ortak & " Onarım", 60)
               ' h1 and h2 both start with the prefix, so typing it on a service line opens the
               ' service list and h2, the pick, is loaded with its price 60.
               Sec(Of FrmListHizmet)(h2)
               Yaz(frm, 3, "TEKHARKODTIP", CInt(Eta.KodTipi.Hizmet))
               Yaz(frm, 3, "TEKHARSTKKOD", ortak)
               Assert.Equal({h2, "60"}, {Hucre(frm, 3, "TEKHARSTKKOD"), Hucre(frm, 3, "TEKHARFIYAT")})
               Hatasiz()
           End Sub)
    End Sub

    ' ---- 2. Pickers ----

    <Fact>
    Public Sub StokSecicisiListedenSecileniSatiraYukler()
        Ui(Sub()
               ' A stock and a service, each chosen through the picker of the code cell rather
               ' than typed.
               Dim stk = Stok("Menteşe Çelik"), hiz = Hizmet("Nakliye", 80)
               Dim frm = Acilan(Stok("Kilit"))
               ' The choice is set up before the button press that opens the stock list; the press
               ' then loads the chosen stock with its name and VAT 20.
               Sec(Of FrmListStk)(stk)
               Dugme(frm, 1, "TEKHARSTKKOD")
               Assert.Equal({stk, "Menteşe Çelik", "20"}, {Hucre(frm, 1, "TEKHARSTKKOD"), Hucre(frm, 1, "TEKHARSTKCINS"), Hucre(frm, 1, "TEKHARKDVYUZ")})
               ' With code type Hizmet on the row, the same button opens the service list instead.
               frm.TeklifGridView1.SetRowCellValue(2, "TEKHARKODTIP", CInt(Eta.KodTipi.Hizmet))
               Sec(Of FrmListHizmet)(hiz)
               Dugme(frm, 2, "TEKHARSTKKOD")
               Assert.Equal({hiz, "Nakliye", "80"}, {Hucre(frm, 2, "TEKHARSTKKOD"), Hucre(frm, 2, "TEKHARSTKCINS"), Hucre(frm, 2, "TEKHARFIYAT")})
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub SatirSecicileriDepoDovizPartiOzelKodBarkodDetayAmbalajVeOzellikYazar()
        Ui(Sub()
               ' One fresh code for each picker, plus a second stock used as packaging.
               Dim stk = Stok("Boya Beyaz"), depo = YeniKod("DP"), parti = YeniKod("P"), ozkod = YeniKod("OK"), barkod = YeniKod("868"), ozdes = YeniKod("OZ"), benzer = YeniKod("BZ"), koli = Stok("Koli 40x60")
               Sql("INSERT INTO DEPO (DEPKOD, DEPADI) VALUES (@p0, 'Yan Depo')", depo)
               Sql("INSERT INTO PARTI (PARTIKAYPROG, PARTIKAYKOD, PARTIKOD) VALUES (1, @p0, @p1)", stk, parti)
               ' A special code of module Teklif in field 9; it can only be picked on a line of
               ' code type Özel, set further down.
               Sql("INSERT INTO TOZELKOD (OZKMODUL, OZKSAHA, OZKKOD, OZKACIKLAMA) VALUES (@p0, 9, @p1, 'Satır kodu')", CInt(Moduller.Teklif), ozkod)
               Sql("INSERT INTO STKBARKOD (STKBARKOD, STKBARSTKKOD) VALUES (@p0, @p1)", barkod, stk)
               Sql("INSERT INTO STKDETAY (STKDETTIP, STKDETSKOD, STKDETBKOD) VALUES (1, @p0, @p1), (2, @p0, @p2)", stk, ozdes, benzer)
               ' The same attribute, Renk, on two stocks with different values: the attribute
               ' screen must list only this stock's row but offer both values.
               Sql("INSERT INTO STKOZELLIKLER (STKOZSTKKOD, STKOZSIRANO, STKOZELLIK, STKDEGER) VALUES (@p0, 1, 'Renk', 'Beyaz'), (@p1, 1, 'Renk', 'Kırmızı')", stk, Stok("Boya Kırmızı"))
               Dim frm = Acilan(stk)
               ' Each entry pairs a column with the pick to set up and the value the cell must
               ' hold afterwards.
               Dim secimler As (Alan As String, Sec As Action, Deger As String)() = {
                   ("TEKHARDEPOKOD", Sub() Sec(Of FrmListDepo)(depo), depo),
                   ("TEKHARDOVKOD", Sub() Sec(Of FrmListDovizKod)("USD"), "USD"),
                   ("TEKHARDOVTUR", Sub() Sec(Of FrmListDovizTur)("Döviz Satış"), "Döviz Satış"),
                   ("TEKHARPARTINO", Sub() Sec(Of FrmListParti)(parti), parti),
                   ("TEKHARBARKOD", Sub() Sec(Of FrmListStkBarkod)(barkod), barkod),
                   ("TEKHAROZDESKOD", Sub() Sec(Of FrmListStkDet)(ozdes), ozdes),
                   ("TEKHARBENZERKOD", Sub() Sec(Of FrmListStkDet)(benzer), benzer),
                   ("TEKHARAMBALAJ", Sub() Sec(Of FrmListStk)(koli), koli)}
               ' Picks run in this order on row 0 and each is checked at once, so a picker that
               ' overwrote another column would show up in a later check or in the stock code
               ' check after the loop.
               For Each s In secimler
                   s.Sec()
                   Dugme(frm, 0, s.Alan)
                   Assert.Equal(s.Deger, Hucre(frm, 0, s.Alan))
               Next
               ' Picking the packaging, itself a stock card, leaves the line's own stock in place.
               Assert.Equal(stk, Hucre(frm, 0, "TEKHARSTKKOD"))
               ' A special code is picked on a line of code type Özel.
               frm.TeklifGridView1.SetRowCellValue(0, "TEKHARKODTIP", CInt(Eta.KodTipi.Ozel))
               Sec(Of FrmListOzkod)(ozkod)
               ' The picker of the special-code column works once the line's code type is Özel.
               Dugme(frm, 0, "TEKHAROZKOD")
               Assert.Equal(ozkod, Hucre(frm, 0, "TEKHAROZKOD"))
               ' The attributes: the stock's own rows, and for the focused one the values it takes.
               Dim ozellikler As List(Of String) = Nothing, degerler As List(Of String) = Nothing
               ' The handler runs when the attribute screen opens modally; it records the
               ' attribute rows and the sorted value list, then closes the screen with its button.
               Modal(Of FrmOzellik)(Sub(f)
                                        ozellikler = Enumerable.Range(0, f.StokOzellikGridView.DataRowCount).Select(Function(i) f.StokOzellikGridView.GetRowCellValue(i, "STKHAROZELLIK").ToString & "=" & f.StokOzellikGridView.GetRowCellValue(i, "STKHARDEGER").ToString).ToList
                                        degerler = f.secDeger.Items.Cast(Of Object).Select(Function(o) o.ToString).OrderBy(Function(o) o).ToList
                                        f.SimpleButton1.PerformClick()
                                    End Sub)
               Dugme(frm, 0, "TEKHARSTKOZELLIK")
               ' Only Renk=Beyaz of this stock, not the other stock's Kırmızı row.
               Assert.Equal({"Renk=Beyaz"}, ozellikler)
               ' The value list holds both values recorded for Renk, sorted here so the order
               ' shown does not matter.
               Assert.Equal({"Beyaz", "Kırmızı"}, degerler)
               Hatasiz()
           End Sub)
    End Sub

    ' ---- 3. Recalculation ----

    <Fact>
    Public Sub HucreDegisinceSatirVeTeklifToplamlariHesaplanir()
        Ui(Sub()
               Dim frm = Acilan(Stok("Kablo"), Stok("Priz"))
               Yaz(frm, 0, "TEKHARMIKTAR", 10D)
               Yaz(frm, 0, "TEKHARFIYAT", 100D)
               Yaz(frm, 0, "TEKHARISKYUZ1", 10D)
               ' Row 0 becomes 10 × 100 = 1000, with a 10 percent discount of 100, a net price of
               ' 90 and VAT 20 percent of 900 = 180; with row 1 (60, VAT 12) the header shows
               ' 1060, 100, 960, 192 and 1152.
               Assert.Equal({"1000", "100", "90", "180"}, {"TEKHARTUTAR", "TEKHARINDTOP", "TEKHARNETFIYAT", "TEKHARKDVTUTAR"}.Select(Function(a) Hucre(frm, 0, a)))
               ' Line 2 is 3 × 20 = 60 at 20% VAT.
               Assert.Equal({"1060", "100", "960", "192", "1152"}, {frm.txtMalToplami, frm.txtIndirimToplami, frm.txtAraToplam, frm.txtKdvTutari, frm.txtGenelToplam}.Select(Function(t) FrmTeklifTests.Yaz(t.EditValue)))
               ' A line in USD: the local price follows the rate, the currency grid sums per currency.
               Yaz(frm, 1, "TEKHARDOVKUR", 30D)
               ' The rate 30 typed first is replaced by 40 after the code changes, so the values
               ' below come from 40.
               Yaz(frm, 1, "TEKHARDOVKOD", "GBP")
               Yaz(frm, 1, "TEKHARDOVKUR", 40D)
               Yaz(frm, 1, "TEKHARDOVFIYAT", 2D)
               ' The currency price 2 × rate 40 gives a TL price of 80; with quantity 3 the
               ' currency amount is 6 and the TL amount 240.
               Assert.Equal({"80", "6", "240"}, {Hucre(frm, 1, "TEKHARFIYAT"), Hucre(frm, 1, "TEKHARDOVTUTAR"), Hucre(frm, 1, "TEKHARTUTAR")})
               Dim dov = CType(frm.GridControl2.DataSource, DataTable)
               ' The currency grid has one row per currency; each row is joined as
               ' code|rate|amount, here GBP|40|6.
               Assert.Equal({"GBP|40|6"}, dov.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(AddressOf FrmTeklifTests.Yaz))))
               ' The header's currency goods total is the 6 of the single GBP line.
               Assert.Equal("6", FrmTeklifTests.Yaz(frm.txtDovMalToplami.EditValue))
               Hatasiz()
           End Sub)
    End Sub

    ''' <summary>
    ''' Two chained line discounts, by percentage or by amount, and the general discount found from
    ''' its percentage or from its amount.
    ''' </summary>
    <Fact>
    Public Sub IskontolarYuzdeVeyaTutarOlarakZincirlenirGenelIskontoBirbirindenBulunur()
        Ui(Sub()
               Dim frm = Acilan(Stok("Panel"))
               Yaz(frm, 0, "TEKHARMIKTAR", 10D)
               Yaz(frm, 0, "TEKHARFIYAT", 100D)
               Yaz(frm, 0, "TEKHARISKYUZ1", 10D)
               ' Net price per unit 855 / 10 = 85.5, and VAT 20 percent of 855 = 171.
               Yaz(frm, 0, "TEKHARISKYUZ2", 5D)
               ' 1000 −10% = 900, −5% of 900 = 45: 855 left.
               Assert.Equal({"100", "45", "145", "85.5", "171"}, {"TEKHARISKYTUT1", "TEKHARISKYTUT2", "TEKHARINDTOP", "TEKHARNETFIYAT", "TEKHARKDVTUTAR"}.Select(Function(a) Hucre(frm, 0, a)))
               ' By amount: each percentage follows from what the discounts before it leave.
               Yaz(frm, 0, "TEKHARISKYTUT1", 200D)
               ' 200 of 1000 gives 20 percent; the second discount keeps its amount 45, now 5.625
               ' percent of the 800 left, and the total discount is 245.
               Assert.Equal({"20", "5.625", "245"}, {"TEKHARISKYUZ1", "TEKHARISKYUZ2", "TEKHARINDTOP"}.Select(Function(a) Hucre(frm, 0, a)))
               ' General discount: 10% of what the lines leave (755) is 75.5, and back.
               frm.txtIskontoYuzde.EditValue = 10D
               ' Leave triggers the recalculation, as when the user leaves the field; the discount
               ' total becomes 245 + 75.5 = 320.5 and the subtotal 1000 − 320.5 = 679.5, with the
               ' 75.5 also on the line.
               Olay(frm.txtIskontoYuzde, "Leave", EventArgs.Empty)
               Assert.Equal({"75.5", "75.5", "320.5", "679.5"}, {FrmTeklifTests.Yaz(frm.txtIskontoTutar.EditValue), Hucre(frm, 0, "TEKHARGENINDTOP"), FrmTeklifTests.Yaz(frm.txtIndirimToplami.EditValue), FrmTeklifTests.Yaz(frm.txtAraToplam.EditValue)})
               frm.txtIskontoTutar.EditValue = 151D
               ' 151 of 755 is 20 percent, written back to the percentage field on Leave.
               Olay(frm.txtIskontoTutar, "Leave", EventArgs.Empty)
               Assert.Equal("20", FrmTeklifTests.Yaz(frm.txtIskontoYuzde.EditValue))
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub DovizFiyatiKurlaYerelFiyataKarYuzdesiAlisFiyatinaGoreCevrilir()
        Ui(Sub()
               ' Row 0 is quantity 2 at 10 from Acilan.
               Dim frm = Acilan(Stok("Motor"))
               Yaz(frm, 0, "TEKHARDOVKUR", 32D)
               Yaz(frm, 0, "TEKHARFIYAT", 400D)
               ' TL price 400 at rate 32 gives the currency price 400 / 32 = 12.5.
               Assert.Equal("12.5", Hucre(frm, 0, "TEKHARDOVFIYAT"))
               Yaz(frm, 0, "TEKHARALISFIYAT", 10D)
               Yaz(frm, 0, "TEKHARKARYUZ", 25D)
               ' Purchase price and profit rate alone do not change the prices.
               Assert.Equal({"12.5", "400"}, {Hucre(frm, 0, "TEKHARDOVFIYAT"), Hucre(frm, 0, "TEKHARFIYAT")})
               Yaz(frm, 0, "TEKHARDOVFIYAT", 15D)
               ' A currency price of 15 over the purchase price 10 is a 50 percent profit; the TL
               ' price is 15 × 32 = 480 and the amount 480 × 2 = 960.
               Assert.Equal({"50", "480", "960"}, {Hucre(frm, 0, "TEKHARKARYUZ"), Hucre(frm, 0, "TEKHARFIYAT"), Hucre(frm, 0, "TEKHARTUTAR")})
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub MiktarStokBirimCarpanlariylaUcBirimeCevrilir()
        Ui(Sub()
               Dim fayans = Stok("Fayans 30x60"), tekBirim = Stok("Silikon")
               ' Second unit M2 at 1.5 per base unit, third unit KG at 20.
               Sql("INSERT INTO STKKARTBIRIM (STKBRMSTKKOD, STKBIRIM2, STKBRMCARPAN2, STKBIRIM3, STKBRMCARPAN3) VALUES (@p0, 'M2', 1.5, 'KG', 20)", fayans)
               Dim frm = Acilan(fayans, tekBirim)
               Yaz(frm, 0, "TEKHARFIYAT", 10D)
               Yaz(frm, 0, "TEKHARMIKTAR", 4D)
               ' Quantity 4 gives 4 × 1.5 = 6 M2 and 4 × 20 = 80 KG; the amount 4 × 10 = 40
               ' follows the base quantity.
               Assert.Equal({"4", "6", "80", "40"}, {"TEKHARMIKTAR", "TEKHARMIKTAR2", "TEKHARMIKTAR3", "TEKHARTUTAR"}.Select(Function(a) Hucre(frm, 0, a)))
               ' From square metres: 9 m² is 6 boxes, and the amount follows the new quantity.
               Yaz(frm, 0, "TEKHARMIKTAR2", 9D)
               ' 9 / 1.5 = 6 base units, then 6 × 20 = 120 KG and an amount of 6 × 10 = 60.
               Assert.Equal({"6", "9", "120", "60"}, {"TEKHARMIKTAR", "TEKHARMIKTAR2", "TEKHARMIKTAR3", "TEKHARTUTAR"}.Select(Function(a) Hucre(frm, 0, a)))
               ' A stock with one unit keeps its quantity; the others are 0.
               Yaz(frm, 1, "TEKHARMIKTAR", 7D)
               ' Silikon has no unit row, so its two other quantities are 0.
               Assert.Equal({"7", "0", "0"}, {"TEKHARMIKTAR", "TEKHARMIKTAR2", "TEKHARMIKTAR3"}.Select(Function(a) Hucre(frm, 1, a)))
               Hatasiz()
           End Sub)
    End Sub

    ' ---- 4. Pricing ----

    <Fact>
    Public Sub FiyatTipiFiyatListesindenVeMusteriIskontosundanSatiriFiyatlar()
        Ui(Sub()
               Dim stk = Stok("Kompresör")
               ' Two price lists: list 1 of 1200 with VAT included (flag 1) and a 10 percent
               ' discount, list 2 of 50 without VAT; the update makes list 2 a USD list.
               Sql("INSERT INTO STKFIYAT (STKFIYSTKKOD, STKFIYNO, STKFIYKDVFLAG, STKFIYTUTAR, STKFIYISKYUZ1, STKFIYKDVNO) VALUES (@p0, 1, 1, 1200, 10, 4), (@p0, 2, 0, 50, 0, 4)", stk)
               Sql("UPDATE STKFIYAT SET STKFIYDOVKOD='USD', STKFIYDOVTUR='Döviz Satış' WHERE STKFIYSTKKOD=@p0 AND STKFIYNO=2", stk)
               Dim frm = Acilan(stk)
               ' List 1 includes VAT: 1200 / 1.20 = 1000, with its discount.
               Yaz(frm, 0, "TEKHARFIYTIP", "1")
               ' With quantity 2 the 10 percent discount is 2000 × 10 % = 200, and the net price
               ' 1000 − 100 = 900.
               Assert.Equal({"1000", "10", "200", "900"}, {"TEKHARFIYAT", "TEKHARISKYUZ1", "TEKHARINDTOP", "TEKHARNETFIYAT"}.Select(Function(a) Hucre(frm, 0, a)))
               ' List 2 is in USD; the customer's discount list wins over the list's own.
               Dim liste = YeniKod("CF")
               ' A customer discount list for this stock with discounts 4 and 5, attached to the
               ' header next.
               Sql("INSERT INTO CARFIYAT (CARFIYKOD, CARFIYSTKTIP, CARFIYSTKKOD, CARFIYISKYUZ1, CARFIYISKYUZ2) VALUES (@p0, 2, @p1, 4, 5)", liste, stk)
               frm.txtCarFiyList.Text = liste
               Yaz(frm, 0, "TEKHARFIYTIP", "2")
               ' List 2 fills the currency price, code and type from the list, and the discounts
               ' come from the customer list, not the list's own 0.
               Assert.Equal({"50", "USD", "Döviz Satış", "4", "5"}, {"TEKHARDOVFIYAT", "TEKHARDOVKOD", "TEKHARDOVTUR", "TEKHARISKYUZ1", "TEKHARISKYUZ2"}.Select(Function(a) Hucre(frm, 0, a)))
               Messages.Gecmis.Clear()
               ' No list 7 exists: its message is the single one shown, so nothing else is
               ' reported.
               Yaz(frm, 0, "TEKHARFIYTIP", "7")
               Assert.Equal("7 Nolu Fiyat Bulunamadı ...", Messages.Gecmis.Single)
           End Sub)
    End Sub

    <Fact>
    Public Sub FiyatKodlariHareketlerdenOrtalamaEnUcuzEnPahaliVeSonFiyatiGetirir()
        Ui(Sub()
               Dim stk = Stok("Pompa")
               ' Flag 1 movements at 100, 140 and 120, the latest being 140; flag 2 at 200 and
               ' 180, the latest 180.
               Hareket(stk, 1, Today.AddDays(-3), 100) : Hareket(stk, 1, Today.AddDays(-1), 140) : Hareket(stk, 1, Today.AddDays(-2), 120)
               Hareket(stk, 2, Today.AddDays(-2), 200) : Hareket(stk, 2, Today.AddDays(-1), 180)
               ' Two USD movements with a TL price of 0: today's 7 and an older 9.
               Hareket(stk, 2, Today, 0, "USD", 7) : Hareket(stk, 2, Today.AddDays(-5), 0, "USD", 9)
               Dim frm = Acilan(stk)
               ' Each code with the TL price it must give. The USD rows do not enter these: 190 is
               ' the mean of 200 and 180 alone, the lowest flag 2 price is 180, and SS gives 180
               ' though a USD movement is dated today.
               For Each kod In {("YOA", "120"), ("YOS", "190"), ("EUA", "100"), ("EUS", "180"), ("EPA", "140"), ("EPS", "200"), ("SA", "140"), ("SS", "180")}
                   Yaz(frm, 0, "TEKHARFIYTIP", kod.Item1)
                   ' The code is joined to both sides so a failure names the code that gave the
                   ' wrong price.
                   Assert.Equal(kod.Item1 & "=" & kod.Item2, kod.Item1 & "=" & Hucre(frm, 0, "TEKHARFIYAT"))
                   ' The type is cleared before the next code is typed.
                   Yaz(frm, 0, "TEKHARFIYTIP", "")
               Next
               ' A line in currency takes the currency prices.
               Yaz(frm, 0, "TEKHARDOVKOD", "USD")
               ' On a USD line the codes read the currency prices: SS gives the latest, 7, and EPS
               ' the highest, 9.
               Yaz(frm, 0, "TEKHARFIYTIP", "SS")
               Assert.Equal("7", Hucre(frm, 0, "TEKHARDOVFIYAT"))
               Yaz(frm, 0, "TEKHARFIYTIP", "EPS")
               Assert.Equal("9", Hucre(frm, 0, "TEKHARDOVFIYAT"))
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub FiyatSecicileriListedenVeSonFiyatlardanSatiraYazar()
        Ui(Sub()
               Dim stk = Stok("Jeneratör")
               ' Price list 3 at 750, picked through the price-type picker below.
               Sql("INSERT INTO STKFIYAT (STKFIYSTKKOD, STKFIYNO, STKFIYTUTAR, STKFIYKDVNO) VALUES (@p0, 3, 750, 4)", stk)
               Dim frm = Acilan(stk)
               ' A flag 2 movement of quantity 1 in USD at 25, written after the form has opened.
               Hareket(stk, 2, Today, 0, "USD", 25, , 1)
               ' The movement is tied to this quotation's customer with a TL price of 800, so the
               ' last-price screen has a row to offer.
               Sql("UPDATE STKHAR SET STKHARCARKOD=@p1, STKHARFIYAT=800 WHERE STKHARSTKKOD=@p0", stk, frm.txtCarKod.Text)
               Sec(Of FrmListStkFiyat)("3")
               Dugme(frm, 0, "TEKHARFIYTIP")
               Assert.Equal({"3", "750"}, {Hucre(frm, 0, "TEKHARFIYTIP"), Hucre(frm, 0, "TEKHARFIYAT")})
               ' The last sale to the customer, in USD: currency price and code go to the line.
               Yaz(frm, 0, "TEKHARDOVKUR", 30D)
               ' With rate 30 on the line, picking the USD row of the last prices fills the
               ' currency price and code.
               Sec(Of FrmStkSonFiyat)("USD")
               Dugme(frm, 0, "TEKHARFIYAT")
               Assert.Equal({"25", "USD"}, {Hucre(frm, 0, "TEKHARDOVFIYAT"), Hucre(frm, 0, "TEKHARDOVKOD")})
               ' The TL price equals 25 × the rate read back from the cell.
               Assert.Equal(FrmTeklifTests.Yaz(25 * CDec(frm.TeklifGridView1.GetRowCellValue(0, "TEKHARDOVKUR"))), Hucre(frm, 0, "TEKHARFIYAT"))
               Hatasiz()
           End Sub)
    End Sub

    ' ---- 5. Row tools ----

    <Fact>
    Public Sub SatirEklenirSilinirTasinirKopyalanir()
        Ui(Sub()
               Dim a = Stok("A"), b = Stok("B"), c = Stok("C")
               ' Lines a 2 × 10, b 3 × 20 and c 4 × 30.
               Dim frm = Acilan(a, b, c)
               Dim v = frm.TeklifGridView1
               ' Reads the codes of the first four rows; an empty row reads as "".
               Dim kodlar = Function() Enumerable.Range(0, 4).Select(Function(i) Hucre(frm, i, "TEKHARSTKKOD")).ToArray
               Dim satirSayisi = v.DataRowCount
               ' Inserting at row 1 pushes b and c down one row.
               v.FocusedRowHandle = 1 : frm.btnSatirEkle.PerformClick()
               Assert.Equal({a, "", b, c}, kodlar())
               v.FocusedRowHandle = 1 : frm.btnSatirSil.PerformClick()
               Assert.Equal({a, b, c, ""}, kodlar())
               ' After deleting the inserted row the goods total is again 20 + 60 + 120 = 200.
               Assert.Equal("200", FrmTeklifTests.Yaz(frm.txtMalToplami.EditValue))
               ' Moving row 2 up swaps b and c; moving row 0 down then swaps c and a.
               v.FocusedRowHandle = 2 : frm.btnYukari.PerformClick()
               Assert.Equal({a, c, b, ""}, kodlar())
               v.FocusedRowHandle = 0 : frm.btnAsagi.PerformClick()
               Assert.Equal({c, a, b, ""}, kodlar())
               ' Copying row 1 (a) puts its copy right below it and pushes b to row 3.
               v.FocusedRowHandle = 1 : frm.btnCopy.PerformClick()
               Assert.Equal({c, a, a, b}, kodlar())
               ' One more data row than at the start: the insert and the delete cancelled out,
               ' leaving the copy.
               Assert.Equal(satirSayisi + 1, v.DataRowCount)
               frm.btnOtomatikGenislik.PerformClick()
               frm.btnSutunSecimi.PerformClick()
               ' The column chooser opens as its own form, found by its title.
               Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.Text = "Sütun Seçimi")
               frm.btnKaydet.PerformClick()
               ' The save writes the four coded lines c, a, a, b.
               Assert.Equal(4, FrmTeklifTests.Sayi("SELECT COUNT(*) FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", CInt(frm.txtrefno.Text)))
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub YapistirilanVeDisaridanAlinanSatirlarKodlariylaYuklenir()
        Ui(Sub()
               Dim a = Stok("Kapı"), b = Stok("Pencere"), c = Stok("Cam")
               Dim frm = Acilan(a)
               ' Two tab-separated lines of code and quantity, as copied from a spreadsheet.
               Clipboard.SetText(b & vbTab & "3" & vbCrLf & c & vbTab & "5" & vbCrLf)
               ' Pasting starts at the focused row, so row 0 keeps the saved line and the pasted
               ' ones land on rows 1 and 2 with their names loaded.
               frm.TeklifGridView1.FocusedRowHandle = 1
               frm.btnYapistir.PerformClick()
               Assert.Equal({a, b, "Pencere", "3", c, "5"}, {Hucre(frm, 0, "TEKHARSTKKOD"), Hucre(frm, 1, "TEKHARSTKKOD"), Hucre(frm, 1, "TEKHARSTKCINS"), Hucre(frm, 1, "TEKHARMIKTAR"), Hucre(frm, 2, "TEKHARSTKKOD"), Hucre(frm, 2, "TEKHARMIKTAR")})
               Dim dosya = IO.Path.GetTempFileName
               ' A semicolon line with a partial code, a blank line, and a tab line with the full
               ' code: both separators are read, the partial code resolves, and the blank line
               ' adds no row.
               IO.File.WriteAllLines(dosya, {b.Substring(1) & ";4", "", a & vbTab & "2"})
               ' The handler runs when the import screen opens modally, pointing it at the file
               ' and starting the transfer.
               Modal(Of FrmImports)(Sub(f)
                                        f.txtDosya.Text = dosya
                                        f.btnAktar.PerformClick()
                                    End Sub)
               frm.btnDisardanAl.PerformClick()
               ' The imported lines follow the three already in the grid, on rows 3 and 4.
               Assert.Equal({b, "Pencere", "4", a, "Kapı", "2"}, {3, 4}.SelectMany(Function(i) {Hucre(frm, i, "TEKHARSTKKOD"), Hucre(frm, i, "TEKHARSTKCINS"), Hucre(frm, i, "TEKHARMIKTAR")}))
               Hatasiz()
           End Sub)
    End Sub

    <Fact>
    Public Sub DovizListesiDisaVerilirBaslikDegeriSatirlaraAktarilirStokBakiyesiGorunur()
        Ui(Sub()
               Dim a = Stok("Vida"), b = Stok("Dübel")
               ' 10 in and 4 out in depot D1 leave a balance of 6.
               Hareket(a, 1, Today, 1, , , "D1", 10) : Hareket(a, 2, Today, 1, , , "D1", 4)
               Dim frm = Acilan(a, b)
               Yaz(frm, 0, "TEKHARDOVKOD", "GBP")
               Yaz(frm, 0, "TEKHARDOVKUR", 40D)
               Yaz(frm, 0, "TEKHARDOVFIYAT", 3D)
               Dim dosya = IO.Path.Combine(IO.Path.GetTempPath, YeniKod("doviz") & ".csv")
               ' The first header button of the currency group opens the export screen, which is
               ' then driven directly.
               frm.GroupControl6.PerformClick(frm.GroupControl6.CustomHeaderButtons(0))
               Dim disaVer = Application.OpenForms.OfType(Of FrmExport).Single
               disaVer.txtDosya.Text = dosya
               disaVer.btnDisaVer.PerformClick()
               ' The exported file holds the GBP row, with fields separated by semicolons.
               Assert.Contains("GBP;", IO.File.ReadAllText(dosya))
               ' Header depot pushed to every coded line.
               frm.txtDepo.Text = "D9"
               ' The second button of the header depot pushes its value to the lines; rows 0 and 1
               ' carry codes and take D9, the empty row 2 stays blank.
               frm.txtDepo.PerformClick(frm.txtDepo.Properties.Buttons(1))
               Assert.Equal({"D9", "D9", ""}, {Hucre(frm, 0, "TEKHARDEPOKOD"), Hucre(frm, 1, "TEKHARDEPOKOD"), Hucre(frm, 2, "TEKHARDEPOKOD")})
               ' Focus moves away and back so row 0 becomes focused again, which refreshes the
               ' stock balance panel for its stock.
               frm.TeklifGridView1.FocusedRowHandle = 1
               frm.TeklifGridView1.FocusedRowHandle = 0
               Dim bakiye = frm.UserStokBakiye1.GridView1
               ' One depot row, D1, with the balance 10 − 4 = 6.
               Assert.Equal("1:D1=6", bakiye.DataRowCount & ":" & bakiye.GetRowCellValue(0, "DEPKOD").ToString & "=" & FrmTeklifTests.Yaz(bakiye.GetRowCellValue(0, "BAKIYE")))
               Hatasiz()
           End Sub)
    End Sub

End Class
