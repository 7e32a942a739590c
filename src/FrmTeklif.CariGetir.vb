' Loads a customer or prospect card into the quote form by its code, reading different tables
' depending on the application mode and on whether the type is "Kayıtlı". The txtCarKod button
' handler opens a picker list and passes the chosen code to CariGetir. CariGetir checks the card's
' working and blacklist flags, shows any warning text and fills the header fields. In non-Logo
' mode it then calls SevkAdresGetir, FaturaAdresGetir, ResimGetir and CariMuhasebeBilgiGetir in
' that order. All these methods except ResimGetir share the form-level connection Baglan, closing
' and reopening it before each query.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Library
Imports ObredexCommon.Obredex

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub CariGetir(Kod As String, Tip As String)
        Try
            Dim OtoGetir As Integer
            OtoGetir = 0
            ' Opening a SqlConnection that is already open throws, so the shared connection is
            ' closed first whatever state earlier calls left it in.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Modul As Moduller
            Dim cmd As New SqlCommand

            cmd.Connection = Baglan
            ' @Kod is added once and reused by every CommandText later set on this command,
            ' including the KIMLIKLER fallback query.
            cmd.Parameters.AddWithValue("@Kod", Kod)
            ' In Logo mode one query returns address and contact columns directly, so none of the
            ' address, picture or accounting helpers are called on this path.
            If Islemler.Uygulama = Obredex.Enums.Uygulama.Logo Then
                If Tip = "Kayıtlı" Then
                    ' Constant columns make CARCALFLAG 1 and CARKARALISTEFLAG 0, so a Logo
                    ' registered card always passes both flag checks below. CARYETKILI and
                    ' CARUYARI come back empty, so no warning message is shown.
                    cmd.CommandText = "select top 1 cast(0 as int) CARKARALISTEFLAG,'' as CARYETKILI, cast(1 as int) CARCALFLAG,'' as CARUYARI," & vbNewLine &
                    "dbo.TRK(CARI_KOD) AS CARKOD,dbo.TRK(CARI_ISIM) CARUNVAN,dbo.TRK(CARI_ADRES) AS ADRADRES1, dbo.TRK(CARI_IL) ADRIL," & vbNewLine &
                    "dbo.TRK(CARI_ILCE) ADRILCE,dbo.TRK(VERGI_DAIRESI) as CARVERDAIRE,dbo.TRK(VERGI_NUMARASI) AS CARVERHESNO, dbo.TRK(CARI_TEL) AS ADRTEL1, dbo.TRK(EMAIL) as ADREMAIL1, " & vbNewLine &
                    "dbo.TRK(ULKE_KODU) AS ADRULKE,dbo.TRK(POSTAKODU) AS ADRPOSTAKOD,'' AS CARSTKSATISFIYNO,'' AS CARLISFIYNO from TBLCASABIT WITH(NOLOCK) WHERE CARI_KOD=@Kod"
                Else
                    ' Every address column is returned as an empty string, so loading a prospect
                    ' in Logo mode clears the address, country, city, phone and e-mail fields.
                    ' SirketName is concatenated in as the database prefix.
                    cmd.CommandText = "select TOP 1 SATYAZADRNO CARYAZADRNO,SATHESAPGUN CARHESAPGUN, SATLISFIYNO AS CARLISFIYNO,SATKOD CARKOD,SATUNVAN CARUNVAN,SATYETKILI CARYETKILI,SATCALFLAG CARCALFLAG," & vbNewLine &
                                          "SATKARALISTEFLAG as CARKARALISTEFLAG ,SATOZKOD2 AS CAROZKOD2,SATUYARI CARUYARI,SATMUAFGUN AS CARMUAFGUN,0 AS CARBAKIYE,'' AS ADRPOSTAKOD,SATSTKSATISFIYNO AS CARSTKSATISFIYNO,'' AS ADRADRES1,'' AS ADRULKE,'' AS ADRIL,'' AS ADRILCE,'' AS ADRTEL1,'' AS ADREMAIL1,  " &
                                          "SATVERDAIRE AS CARVERDAIRE, SATVERHESNO AS CARVERHESNO FROM  " & SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD=@Kod"
                End If

                Dim rd = cmd.ExecuteReader
                If rd.Read Then
                    ' Flags are compared as trimmed text. A working flag of "0" blocks the card
                    ' entirely.
                    If rd("CARCALFLAG").ToString.Trim = "0" Then
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Msg.Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                        Exit Sub
                    End If
                    ' Only an OK answer continues. Any other dialog result closes the connection
                    ' and abandons loading.
                    If rd("CARKARALISTEFLAG").ToString.Trim = "1" Then
                        Dim Sor As DialogResult
                        Sor = Msg.Sor("Dikkat Müşteri Kara Liste Olarak İşaretlenmiş." & vbNewLine & "Yinede Devam Etmek İstediğinizden Emin misiniz ...", True)
                        If Sor = Windows.Forms.DialogResult.OK Then
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    ' A non-empty CARUYARI is shown as a message but does not stop loading.
                    If rd("CARUYARI").ToString.Trim <> "" Then
                        Msg.Mesaj(rd("CARUYARI").ToString.Trim, False)
                    End If
                    ' The shipping code and title receive the same values as the main code and
                    ' title.
                    txtSevkCarKod.Text = rd("CARKOD").ToString.Trim
                    txtSevkCarUnvan.Text = rd("CARUNVAN").ToString.Trim
                    txtCarKod.Text = rd("CARKOD").ToString.Trim
                    txtcarunvan.Text = rd("CARUNVAN").ToString.Trim
                    txtcaryetkili.Text = rd("CARYETKILI").ToString.Trim
                    ' The card contact is copied into the address contact field. In non-Logo mode
                    ' SevkAdresGetir later overwrites it with ADRYETKILI, or clears it when no
                    ' address row matches.
                    txtadresyetkili.Text = txtcaryetkili.Text.Trim

                    txtadres.Text = rd("ADRADRES1").ToString
                    txtVerdaire.Text = rd("CARVERDAIRE").ToString.Trim
                    txtVerHesNo.Text = rd("CARVERHESNO").ToString.Trim

                    txtUlke.Text = rd("ADRULKE").ToString.Trim
                    txtIl.Text = rd("ADRIL").ToString.Trim
                    txtIlce.Text = rd("ADRILCE").ToString.Trim
                    txtTel.Text = rd("ADRTEL1").ToString.Trim
                    txtEposta.Text = rd("ADREMAIL1").ToString.Trim
                    txtPostaKodu.Text = rd("ADRPOSTAKOD").ToString.Trim
                    txtCarOtoCikFiyNo.Text = rd("CARSTKSATISFIYNO").ToString.Trim
                    txtCarFiyList.Text = rd("CARLISFIYNO").ToString.Trim

                    ' Writing Tip back keeps the type selector in step with the card that was
                    ' actually loaded.
                    txtMusteriTip.Text = Tip

                    rd.Close()
                Else
                    rd.Close()
                    ' In this branch a missing card only shows a message, and the fields from any
                    ' previous card stay on the form.
                    Msg.Mesaj("Seçmiş Olduğunuz Kart Listede Bulunamadı ...", True)
                End If
            Else
                ' Starting the WHERE clause with "1=1" lets the CariKisit.Sorgu fragment be
                ' appended as is, which assumes it is empty or begins with AND.
                If Tip = "Kayıtlı" Then
                    cmd.CommandText = "" &
                                   "select TOP 1 CARKOD,CARUNVAN,CARYETKILI,CARCALFLAG,CARKARALISTEFLAG,CARUYARI,CARMUAFGUN," &
                                   "CARBAKIYE,CAROZKOD2,CARHESAPGUN,CARYAZADRNO,CARFATADRNO,CARIRSADRNO,CARVERDAIRE," & vbNewLine &
                                   "CARVERHESNO,CARSTKSATISFIYNO,CARLISFIYNO FROM  " & SirketName & "..CARKART WITH(NOLOCK) " &
                                   "WHERE 1=1 " & CariKisit.Sorgu & " AND CARKOD=@Kod"
                    ' Modul is passed on to CariMuhasebeBilgiGetir so the accounting lookup
                    ' matches the table the card came from.
                    Modul = Moduller.CariKart
                Else
                    cmd.CommandText = "select TOP 1 SATYAZADRNO CARYAZADRNO,SATFATADRNO CARFATADRNO,SATIRSADRNO CARIRSADRNO," &
                                         "SATHESAPGUN CARHESAPGUN,SATKOD CARKOD,SATUNVAN CARUNVAN,SATSTKSATISFIYNO CARSTKSATISFIYNO," &
                                         "SATYETKILI CARYETKILI," & vbNewLine &
                                         "SATCALFLAG CARCALFLAG,SATKARALISTEFLAG as CARKARALISTEFLAG," &
                                         "SATLISFIYNO AS CARLISFIYNO,SATOZKOD2 AS CAROZKOD2,SATUYARI CARUYARI,SATMUAFGUN AS CARMUAFGUN," &
                                         "0 AS CARBAKIYE," & vbNewLine &
                                         "SATVERDAIRE AS CARVERDAIRE, SATVERHESNO AS CARVERHESNO " &
                                         "FROM  " & SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD=@Kod"
                    Modul = Moduller.POTANSIYEL
                End If
                Dim rd = cmd.ExecuteReader
                If rd.Read Then

                    If rd("CARCALFLAG").ToString.Trim = "0" Then
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Msg.Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                        Exit Sub
                    End If

                    If rd("CARKARALISTEFLAG").ToString.Trim = "1" Then
                        Dim Sor As DialogResult
                        Sor = Msg.Sor("Dikkat Müşteri Kara Liste Olarak İşaretlenmiş." & vbNewLine & "Yinede Devam Etmek İstediğinizden Emin misiniz ...", True)
                        If Sor = Windows.Forms.DialogResult.OK Then
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    If rd("CARUYARI").ToString.Trim <> "" Then
                        Msg.Mesaj(rd("CARUYARI").ToString.Trim, False)
                    End If
                    txtSevkCarKod.Text = rd("CARKOD").ToString.Trim

                    ' The due date is the current date and time plus CARMUAFGUN days. For example,
                    ' 30 gives a date 30 days from now, keeping the time of day. An empty or NULL
                    ' value makes CInt throw, which lands in the catch block.
                    txtVadeTar.EditValue = Now.AddDays(CInt(rd("CARMUAFGUN").ToString))
                    txtSevkCarUnvan.Text = rd("CARUNVAN").ToString.Trim

                    txtCarKod.Text = rd("CARKOD").ToString.Trim
                    txtcarunvan.Text = rd("CARUNVAN").ToString.Trim
                    txtcaryetkili.Text = rd("CARYETKILI").ToString.Trim
                    txtadresyetkili.Text = txtcaryetkili.Text.Trim


                    txtVerdaire.Text = rd("CARVERDAIRE").ToString.Trim
                    txtVerHesNo.Text = rd("CARVERHESNO").ToString.Trim

                    txtCarOtoCikFiyNo.Text = rd("CARSTKSATISFIYNO").ToString.Trim
                    txtCarFiyList.Text = rd("CARLISFIYNO").ToString.Trim
                    txtMusteriTip.Text = Tip


                    ' All three address numbers are read before the reader is closed, because the
                    ' helper calls below reuse Baglan. AdrBekle is True only while txtAdresNoFat
                    ' is set from code.
                    Dim CarCariFatAdr As Integer = CInt(rd("CARFATADRNO").ToString.Trim)
                    AdrBekle = True
                    txtAdresNoFat.EditValue = CarCariFatAdr
                    AdrBekle = False
                    Dim CarCariIrsAdr As Integer = CInt(rd("CARIRSADRNO").ToString.Trim)
                    Dim CarCariYazAdr As Integer = CInt(rd("CARYAZADRNO").ToString.Trim)
                    ' The reader must be closed before the helpers run, because each of them
                    ' closes and reopens Baglan.
                    rd.Close()
                    ' After these helpers, Baglan is left open by CariMuhasebeBilgiGetir. The
                    ' KIMLIKLER query below relies on that, since it runs on the same cmd and
                    ' connection without reopening it.
                    SevkAdresGetir(Kod, CarCariIrsAdr, Tip)
                    FaturaAdresGetir(Kod, CarCariFatAdr, Tip)
                    ResimGetir(Kod, Tip, picLogo)
                    CariMuhasebeBilgiGetir(Kod, Modul)

                    ' Only when the card has no tax number is KIMMERNISNO taken from KIMLIKLER,
                    ' matched on the same @Kod.
                    If txtVerHesNo.Text = "" Then
                        cmd.CommandText = "select top 1  KIMMERNISNO FROM " & SirketName & "..KIMLIKLER with(nolock) WHERE  KIMKOD=@Kod"
                        rd = cmd.ExecuteReader
                        If rd.Read Then
                            txtVerHesNo.Text = rd("KIMMERNISNO").ToString.Trim
                            rd.Close()
                        Else
                            rd.Close()
                        End If
                    End If
                Else
                    ' Unlike the Logo branch, a missing card here clears the code, title and
                    ' address contact fields, so the previous customer does not stay half-shown.
                    Msg.Mesaj("Seçmiş Olduğunuz Kart Listede Bulunamadı ...", True)
                    txtCarKod.Text = ""
                    txtcarunvan.Text = ""
                    txtSevkCarKod.Text = ""
                    txtSevkCarUnvan.Text = ""
                    txtadresyetkili.Text = ""
                    rd.Close()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the MUHKONTROL rows for the module, the card and MUHKONTISLEM '7'. MUHKONTITEMNO 3
    ''' sets the delivery editor from MUHKONTINT, and 2 sets the payment text from MUHKONTSTR; other
    ''' item numbers are ignored. The enum value is concatenated into the SQL as its numeric text.
    ''' </summary>
    Public Sub CariMuhasebeBilgiGetir(_Carkod As String, _Modul As Moduller)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand

            cmd.Connection = Baglan
            cmd.CommandText = "SELECT * FROM  " & SirketName & "..MUHKONTROL WHERE MUHKONTMODUL='" & _Modul & "' AND MUHKONTKOD=@Carkod AND MUHKONTISLEM='7'"
            cmd.Parameters.AddWithValue("@Carkod", _Carkod)
            Dim DA As New SqlDataAdapter(cmd)
            Dim DT As New DataTable

            ' Defaults are set before the fill, so an item with no matching row ends up as 0 or
            ' empty text. If an item number appears more than once, the last row wins.
            txtteslimatsekli.EditValue = 0
            txtodemesekli.Text = ""
            DA.Fill(DT)
            If DT.Rows.Count <> 0 Then
                For I = 0 To DT.Rows.Count - 1
                    ' A non-numeric MUHKONTITEMNO makes CInt throw, which is reported through
                    ' Msg.Hata.
                    Select Case CInt(DT(I)("MUHKONTITEMNO").ToString)
                        Case 3
                            txtteslimatsekli.EditValue = DT(I)("MUHKONTINT").ToString.Trim
                        Case 2
                            txtodemesekli.Text = DT(I)("MUHKONTSTR").ToString.Trim
                    End Select
                Next
            Else
                txtteslimatsekli.EditValue = 0
                txtodemesekli.Text = ""
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Uses a separate connection built from Baglan.ConnectionString, so Baglan's state is not
    ''' disturbed, and the Using block disposes it. The image always goes to picLogo.
    ''' </summary>
    Public Sub ResimGetir(CarKod As String, tip As String, picture As PictureEdit)
        Try
            Using baglan1 As New SqlClient.SqlConnection(Baglan.ConnectionString)
                If baglan1.State = ConnectionState.Open Then baglan1.Close()
                baglan1.Open()
                Dim cmd As New SqlClient.SqlCommand
                Dim rd As SqlClient.SqlDataReader = Nothing
                cmd.Connection = baglan1
                If tip = "Kayıtlı" Then
                    ' Tip chooses between the CariKart and POTANSIYEL module values, and only
                    ' picture item 1 is read.
                    cmd.CommandText = "select TOP 1 RESIMDETAY from  " & SirketName & "..RESIMLER WITH(NOLOCK) WHERE RESIMKOD=@CarKod AND RESIMMODUL='" & Moduller.CariKart & "' AND RESIMITEMNO=1"
                Else
                    cmd.CommandText = "select TOP 1 RESIMDETAY from  " & SirketName & "..RESIMLER WITH(NOLOCK) WHERE RESIMKOD=@CarKod AND RESIMMODUL='" & Moduller.POTANSIYEL & "' AND RESIMITEMNO=1"
                End If
                cmd.Parameters.AddWithValue("@CarKod", CarKod)
                rd = cmd.ExecuteReader
                If rd.Read Then
                    ' A NULL RESIMDETAY cannot be cast to a byte array and throws. The catch block
                    ' then shows the ResimYok placeholder.
                    Dim img As Byte() = CType(rd("RESIMDETAY"), Byte())
                    Using x As New IO.MemoryStream(img)
                        Dim photo As Image = Image.FromStream(x)
                        picLogo.Image = photo
                    End Using
                    rd.Close()
                Else
                    picLogo.Image = My.Resources.Resources.ResimYok
                    rd.Close()
                End If
            End Using
        Catch ex As Exception
            ' Any failure, including connection errors, silently falls back to the placeholder
            ' image and shows no message.
            picLogo.Image = My.Resources.Resources.ResimYok
        End Try
    End Sub

    ''' <summary>
    ''' Loads one ADRESLER row with ADRKONU=1 and ADRTIP=1 whose ADRITEMNO equals _adrNo, which is
    ''' concatenated as quoted text, into the shipping address fields. When no row matches, every
    ''' shipping field is cleared instead of keeping old values.
    ''' </summary>
    Public Sub SevkAdresGetir(CarKod As String, _adrNo As Integer, Tip As String)

        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand

            Dim rd As SqlDataReader
            cmd.Connection = Baglan
            If Tip = "Kayıtlı" Then
                ' Tip chooses the module exactly as in ResimGetir, so registered cards and
                ' prospects have separate address sets even when they share a code.
                cmd.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..ADRESLER WHERE ADRMODUL='" & Moduller.CariKart & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO='" & _adrNo & "'"
            Else
                cmd.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..ADRESLER WHERE ADRMODUL='" & Moduller.POTANSIYEL & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO='" & _adrNo & "'"
            End If
            cmd.Parameters.AddWithValue("@CarKod", CarKod)
            rd = cmd.ExecuteReader
            If rd.Read Then
                ' Only the third phone and the postal code are trimmed; the other values are
                ' copied exactly as stored.
                txtadres.Text = rd("ADRADRES1").ToString
                txtAdres2.Text = rd("ADRADRES2").ToString
                txtAdres3.Text = rd("ADRADRES3").ToString
                txtUlke.Text = rd("ADRULKE").ToString
                txtIl.Text = rd("ADRIL").ToString
                txtIlce.Text = rd("ADRILCE").ToString
                txtTel.Text = rd("ADRTEL1").ToString
                txtTel2.Text = rd("ADRTEL2").ToString
                txtTel3.Text = rd("ADRTEL3").ToString.Trim
                txtPostaKodu.Text = rd("ADRPOSTAKOD").ToString.Trim
                txtEposta.Text = rd("ADREMAIL1").ToString
                txtadresyetkili.Text = rd("ADRYETKILI").ToString
                rd.Close()
            Else
                txtadresyetkili.Text = ""
                txtadres.Text = ""
                txtAdres2.Text = ""
                txtAdres3.Text = ""
                txtUlke.Text = ""
                txtIl.Text = ""
                txtIlce.Text = ""
                txtTel.Text = ""
                txtTel2.Text = ""
                txtTel3.Text = ""
                txtEposta.Text = ""
                txtPostaKodu.Text = ""
                rd.Close()
            End If

        Catch ex As Exception
            ' The shared connection is closed on failure, so the next caller's close-then-open
            ' sequence starts from a known state.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ADRKONU=1, ADRTIP=1 filter as SevkAdresGetir and differs only in the fields it
    ''' fills. It sets txtAdresNoFat only when the row exists; otherwise the editor keeps whatever
    ''' number CariGetir already put there.
    ''' </summary>
    Public Sub FaturaAdresGetir(CarKod As String, _adrNo As Integer, Tip As String)

        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand

            Dim rd As SqlDataReader
            cmd.Connection = Baglan
            If Tip = "Kayıtlı" Then
                cmd.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..ADRESLER WHERE ADRMODUL='" & Moduller.CariKart & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO='" & _adrNo & "'"
            Else
                cmd.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..ADRESLER WHERE ADRMODUL='" & Moduller.POTANSIYEL & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO='" & _adrNo & "'"
            End If
            cmd.Parameters.AddWithValue("@CarKod", CarKod)
            rd = cmd.ExecuteReader
            If rd.Read Then
                ' The same AdrBekle bracket as in CariGetir surrounds the change to the address
                ' number.
                AdrBekle = True
                txtAdresNoFat.EditValue = _adrNo
                AdrBekle = False
                txtFatAdr1.Text = rd("ADRADRES1").ToString
                txtFatAdr2.Text = rd("ADRADRES2").ToString
                txtFatAdr3.Text = rd("ADRADRES3").ToString
                txtFatAdrUlke.Text = rd("ADRULKE").ToString
                txtFatAdrIl.Text = rd("ADRIL").ToString
                txtFatAdrIlce.Text = rd("ADRILCE").ToString
                txtFatPostaKodu.Text = rd("ADRPOSTAKOD").ToString.Trim
                rd.Close()
            Else
                ' On a miss only the invoice text fields are cleared; txtAdresNoFat is left
                ' unchanged.
                txtFatAdr1.Text = ""
                txtFatAdr2.Text = ""
                txtFatAdr3.Text = ""
                txtFatAdrUlke.Text = ""
                txtFatAdrIl.Text = ""
                txtFatAdrIlce.Text = ""
                txtFatPostaKodu.Text = ""
                rd.Close()
            End If

        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The picker depends on the selected type and the application mode. For a Logo registered card
    ''' it takes CARI_KOD, for a non-Logo registered card CarKod, and otherwise the PotType.Tum
    ''' prospect list and SatKod. Only the first selected result is loaded, and a cancelled dialog
    ''' does nothing.
    ''' </summary>
    Private Sub txtCarKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCarKod.ButtonClick
        Try
            If txtMusteriTip.SelectedItem = "Kayıtlı" Then
                If Islemler.Uygulama = Obredex.Enums.Uygulama.Logo Then
                    Dim frm As New ObredexCariForms.FrmListNCarKart(True)
                    If frm.ShowDialog = DialogResult.OK Then
                        CariGetir(frm.Result(0).CARI_KOD, txtMusteriTip.SelectedItem)
                    End If
                Else
                    Dim frm As New ObredexCariForms.FrmListCarKart(True)
                    If frm.ShowDialog = DialogResult.OK Then
                        CariGetir(frm.Result(0).CarKod, txtMusteriTip.SelectedItem)
                    End If
                End If
            Else
                Dim frm As New ObredexCariForms.FrmListPotKart(ObredexCariForms.FrmListPotKart.PotType.Tum, True)
                If frm.ShowDialog = DialogResult.OK Then
                    CariGetir(frm.Result(0).SatKod, txtMusteriTip.SelectedItem)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
