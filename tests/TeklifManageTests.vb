Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Public Class TeklifManageTests

    ''' <summary>Converts the quotation as the order module does: on a command of an open connection of its own.</summary>
    Private Shared Function Donustur(teklifId As Integer) As Integer
        ' The number Siparis returns is used as SIPFISREFNO by every test here, and 0 comes back
        ' when the quotation does not exist. The Using block closes the connection once that call
        ' has returned.
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            baglanti.Open()
            Return New TeklifManage(teklifId, New SqlCommand With {.Connection = baglanti}).Siparis(1, Moduller.Teklif)
        End Using
    End Function

    ''' <summary>A sales quotation of the customer with one line: 5 x 100 net, 18% VAT; its id.</summary>
    Private Shared Function Teklif(carTip As String, carKod As String, evrakNo As String, stkKod As String) As Integer
        ' SCOPE_IDENTITY gives the header's new id, which the line and payment rows below point
        ' to. TEKFISGENTOP of 590 is the 500 net plus 90 VAT of the single line.
        Dim id = CInt(Sql("INSERT INTO TTEKFIS (TEKFISTAR, TEKFISEVRAKNO, TEKFISKAYNAK, TEKFISCARTIP, TEKFISCARKOD, TEKFISCARUNVAN, TEKFISCARADR1, TEKFISGENTOP) VALUES (@p0, @p1, 101, @p2, @p3, 'Teklifteki Ünvan', 'Sevk Adresi', 590) SELECT SCOPE_IDENTITY()",
                          Now, evrakNo, carTip, carKod).Rows(0)(0))
        Sql("INSERT INTO TTEKHAR (TEKHARTEKFISID, TEKHARSTKKOD, TEKHARSIRANO, TEKHARMIKTAR, TEKHARFIYAT, TEKHARNETFIYAT, TEKHARTUTAR, TEKHARKDVYUZ, TEKHARKDVTUTAR, TEKHARKDVMATRAH, TEKHARDEPOKOD) VALUES (@p0, @p1, 1, 5, 100, 100, 500, 18, 90, 500, 'MERKEZ')", id, stkKod)
        ' Two payment rows are written: 295 with type Havale and 10 with an empty type. The
        ' finance assertion later expects a single row of 295, so the row without a type must not
        ' be carried over.
        Sql("INSERT INTO TODEMEPLAN (ODEKAYNAKREFNO, ODEMODUL, ODETIP, ODEVADETAR, ODEACIKLAMA, ODETUTAR, ODEDOVKOD) VALUES (@p0, 101, 'Havale', '20310301', 'Peşinat', 295, 'TL'), (@p0, 101, '', '20310401', 'Tipsiz', 10, 'TL')", id)
        Return id
    End Function

    Private Shared Sub FinansYayini(deger As Integer)
        ' Deleting before inserting leaves exactly one row for this parameter, whatever earlier
        ' runs left behind.
        Sql("DELETE FROM TPARAMETRE WHERE PRMGRUP='Siparis' AND PRMAD='GSatisSiparisFinansYayinIzinVer'")
        Sql("INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES ('Siparis', 'GSatisSiparisFinansYayinIzinVer', @p0)", deger.ToString)
    End Sub

    Private Shared Function Alanlar(satir As DataRow, ParamArray adlar As String()) As Object()
        ' Values come back in the order the column names are given, so whole rows can be compared
        ' to an expected array in one Assert.Equal.
        Return adlar.Select(Function(a) satir(a)).ToArray
    End Function

    Private Shared Function Finans(refNo As Integer) As DataTable
        ' These are the finance plan rows written for an order, selected by its reference number
        ' and the same module value 17 the order rows carry.
        Return Sql("SELECT * FROM FINPLN WHERE FINPLNKAYNAKID=@p0 AND FINPLNKAYNAK=17", refNo)
    End Function

    <Fact>
    Public Sub KayitliMusterininTeklifiSatisSiparisiOlur()
        Ui(Sub()
               Dim car = YeniKod("C"), stk = YeniKod("STK"), evrak = YeniKod("T")
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Deniz Ticaret')", car)
               Dim id = Teklif("Kayıtlı", car, evrak, stk)
               Dim harId = CInt(Sql("SELECT TEKHARID FROM TTEKHAR WHERE TEKHARTEKFISID=@p0", id).Rows(0)(0))
               ' The line total rows point to the line id in THTREFNO and to the quotation id in
               ' THTTIPI. The KONU 1 text becomes SIPHARAMBALAJ ("Koli"), and the KONU 2 number
               ' becomes SIPHARAMBALAJMIK (12).
               Sql("INSERT INTO TTEKHARTOPLAM (THTREFNO, THTTIPI, THTKONU, THTACIKLAMA1, THTSAYI1) VALUES (@p0, @p1, 1, 'Koli', 0), (@p0, @p1, 2, '', 12)", harId, id)
               Sql("INSERT INTO TSTKHAROZELLIK (STKFISID, STKHAROZSTKKOD, STKHAROZELLIK, STKHARDEGER, STKMODUL) VALUES (@p0, @p1, 'Renk', 'Mavi', 101)", id, stk)
               ' Each header total is read by its KONU value: 6757 fills SIPFISTASKOD, 6424 fills
               ' SIPFISARACPLAKA, and 6759 fills both the deposit currency and the 12.5 deposit.
               Sql("INSERT INTO TTEKFISTOPLAM (TFTREFNO, TFTKONU, TFTACIKLAMA1, TFTTUTAR) VALUES (@p0, 6757, 'TAS1', 0), (@p0, 6424, '34 ABC 12', 0), (@p0, 6759, 'USD', 12.5)", id)
               Sql("INSERT INTO ACIKLAMALAR (ACIKMODUL, ACIKTIP, ACIKREFNO, ACIKITEMNO, ACIKDETAY) VALUES (101, 2, @p0, 1, 'Teslimde ödenir'), (101, 1, @p0, 1, 'İç not')", id)
               FinansYayini(1)

               Dim refNo = Donustur(id)

               Dim fis = Sql("SELECT * FROM SIPFIS WHERE SIPFISREFNO=@p0", refNo).Rows(0)
               ' SIPFISEVRAKNO2 holds the quotation's document number, while SIPFISEVRAKNO gets a
               ' fresh number starting with SIP.
               Assert.Equal(New Object() {car, evrak, "Sevk Adresi", "TAS1", "34 ABC 12", "USD", 12.5D, 17, 1},
                            Alanlar(fis, "SIPFISCARKOD", "SIPFISEVRAKNO2", "SIPFISADRES1", "SIPFISTASKOD", "SIPFISARACPLAKA", "SIPFISKAPORADOVKOD", "SIPFISKAPORA", "SIPFISKAYNAK", "SIPFISTIPI"))
               Assert.StartsWith("SIP", fis("SIPFISEVRAKNO").ToString)
               Dim har = Sql("SELECT * FROM SIPHAR WHERE SIPHARSIPFISID=@p0", refNo).Rows.Cast(Of DataRow).Single
               ' The order line keeps the 500 net, and its total is 500 + 18% VAT = 590.
               Assert.Equal(New Object() {stk, "Koli", 5D, 12D, 500D, 590D, 0D, 0D},
                            Alanlar(har, "SIPHARSTKKOD", "SIPHARAMBALAJ", "SIPHARMIKTAR", "SIPHARAMBALAJMIK", "SIPHARNETTUTAR", "SIPHARTOPLAMTUT", "SIPHAROTVMATRAH", "SIPHAROTVTUTAR"))
               Assert.Equal("Mavi", Sql("SELECT STKHARDEGER FROM TSTKHAROZELLIK WHERE STKFISID=@p0 AND STKMODUL=17", refNo).Rows(0)(0))
               Assert.Equal(New Object() {"Teslimde ödenir"}, Sql("SELECT ACIKDETAY FROM ACIKLAMALAR WHERE ACIKMODUL=17 AND ACIKREFNO=@p0", refNo).Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray)
               Dim plan = Finans(refNo).Rows.Cast(Of DataRow).Single
               Assert.Equal(New Object() {"Havale", "Tahsilat", car, "Teklifteki Ünvan", 295D}, Alanlar(plan, "FINPLNKATEGORI", "FINPLNISLEM", "FINPLNKARTKODU", "FINPLNKARTUNVAN", "FINPLNTUTAR"))
               ' The stock's order balance in the MERKEZ depot starts at the quotation's 5 units
               ' and 500 amount.
               Dim mizan = Sql("SELECT SIPMIZMIKTAR, SIPMIZTUTAR FROM SIPMIZAN WHERE SIPMIZTIPI=1 AND SIPMIZSTKKOD=@p0 AND SIPMIZDEPOKOD='MERKEZ'", stk).Rows(0)
               Assert.Equal(New Object() {5D, 500D}, mizan.ItemArray)

               ' A second order of the stock adds to its balance and takes the next order number.
               Dim ikinci = Donustur(id)
               ' The same quotation converted twice gives 5 + 5 = 10 units on the balance.
               Assert.Equal(10D, CDec(Sql("SELECT SIPMIZMIKTAR FROM SIPMIZAN WHERE SIPMIZTIPI=1 AND SIPMIZSTKKOD=@p0", stk).Rows(0)(0)))
               Assert.NotEqual(fis("SIPFISEVRAKNO").ToString, Sql("SELECT SIPFISEVRAKNO FROM SIPFIS WHERE SIPFISREFNO=@p0", ikinci).Rows(0)(0).ToString)
           End Sub)
    End Sub

    <Fact>
    Public Sub AdayMusteriDonusturulduguCariyeGecerDonusturulmemisseSiparisYazilmaz()
        Ui(Sub()
               Dim aday = YeniKod("P"), car = YeniKod("C")
               ' CAROZELKARTNO links the real card to the prospect code used on the quotation.
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN, CAROZELKARTNO) VALUES (@p0, 'Yeni Cari', @p1)", car, aday)
               FinansYayini(1)
               Dim refNo = Donustur(Teklif("Kayıtsız", aday, YeniKod("T"), YeniKod("STK")))
               ' The order header takes the linked card's code but keeps the title written on the
               ' quotation.
               Assert.Equal(New Object() {car, "Teklifteki Ünvan"}, Sql("SELECT SIPFISCARKOD, SIPFISCARUNVAN FROM SIPFIS WHERE SIPFISREFNO=@p0", refNo).Rows(0).ItemArray)
               ' The finance row, unlike the header, takes the card's own title.
               Assert.Equal(New Object() {car, "Yeni Cari"}, Sql("SELECT FINPLNKARTKODU, FINPLNKARTUNVAN FROM FINPLN WHERE FINPLNKAYNAKID=@p0 AND FINPLNKAYNAK=17", refNo).Rows(0).ItemArray)

               Dim evrak = YeniKod("T")
               Dim id = Teklif("Kayıtsız", YeniKod("P"), evrak, YeniKod("STK"))
               ' A fresh prospect code with no card pointing to it makes the conversion throw.
               Dim hata = Assert.Throws(Of Exception)(Sub() Donustur(id))
               Assert.Equal("Lütfen Potansiyel Kartı Cari Karta Dönüştürünüz ...", hata.Message)
               ' Checking by SIPFISEVRAKNO2 shows that no header was left behind by the failed
               ' conversion.
               Assert.Equal(0, Sql("SELECT * FROM SIPFIS WHERE SIPFISEVRAKNO2=@p0", evrak).Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub FinansYayinIzniYoksaOdemePlaniAktarilmaz()
        Ui(Sub()
               Dim car = YeniKod("C")
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Deniz Ticaret')", car)
               ' With the parameter set to 0, the lines are still written but no finance rows are.
               FinansYayini(0)
               Dim refNo = Donustur(Teklif("Kayıtlı", car, YeniKod("T"), YeniKod("STK")))
               Assert.Equal(1, Sql("SELECT * FROM SIPHAR WHERE SIPHARSIPFISID=@p0", refNo).Rows.Count)
               Assert.Equal(0, Finans(refNo).Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub OlmayanTeklifSifirDoner()
        Ui(Sub()
               ' Cards that were never prospects (empty CAROZELKARTNO) do not stand in for a missing header.
               Sql("INSERT INTO CARKART (CARKOD, CARUNVAN) VALUES (@p0, 'Deniz Ticaret')", YeniKod("C"))
               ' No header has id -1, so the conversion returns 0.
               Assert.Equal(0, Donustur(-1))
           End Sub)
    End Sub

End Class
