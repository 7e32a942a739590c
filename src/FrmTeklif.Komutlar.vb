' Event handlers for a form whose header editors, ribbon buttons and grid work against the module
' held in txtKaynak, mostly Teklif_101 or ServisTeklif_125. Picker dialogs fill editors or the
' focused grid row with the first returned item. Load decides button and column visibility from
' Islemler.Config(0), the application type and txtKaynak. The shared Bekle flag is set by text
' edits and cleared when a permission check fails; opening another record and printing both ask
' for confirmation when it is set. Database work goes through the shared Baglan connection, which
' each operation closes if open and then reopens.
Imports ObredexCommon
Imports DevExpress.XtraBars

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' One handler serves three editors because the result is written back to the sender itself.
    ''' The SatKod of the first selected item from FrmListSatici replaces that editor's text only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub txtHazKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOnayKod.ButtonClick, txtKontrolKod.ButtonClick, txtHazKod.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListSatici()

            If (frm.ShowDialog = DialogResult.OK) Then

                TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Text = frm.Result(0).SatKod

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Works only on a focused data row (handle &gt;= 0), so group rows and the new-item row, which
    ''' have negative handles, are ignored. It also needs a stock code and a code type of Ozel, and
    ''' only the first button (index 0) opens FrmListOzkod. That dialog gets 9 and the source
    ''' module, and the chosen OzKod goes into the row's TEKHAROZKOD cell.
    ''' </summary>
    Private Sub secOzkod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secOzkod.ButtonClick
        Try
            If TeklifGridView1.FocusedRowHandle >= 0 Then
                ' A blank code type counts as Stok. A DBNull or whitespace cell gives "" after
                ' ToString.Trim, so the row is treated as Stok and the Ozel branch below is
                ' skipped. A stored 3 is converted with CInt to the matching KodTipi member.
                Dim khtip As Obredex.Enums.Eta.KodTipi = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString.Trim = "", Obredex.Enums.Eta.KodTipi.Stok, CInt(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP")))
                Dim stkkod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
                ' A row without a stock code stops here with a message, before any code type
                ' comparison or dialog.
                If stkkod = "" Then
                    Msg.Mesaj("Lütfen Stok Seçimi Yapınız ...", True)
                    Exit Sub
                End If

                If khtip = Obredex.Enums.Eta.KodTipi.Ozel Then
                    If e.Button.Index = 0 Then
                        Dim frm As New ObredexForms.FrmListOzkod(9, txtKaynak.EditValue)

                        If frm.ShowDialog() = DialogResult.OK Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHAROZKOD", frm.Result(0).OzKod)
                        End If
                    End If


                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Any text change in these header editors sets Bekle, and nothing else is done. Code that
    ''' fills these editors, such as SevkAdresGetir or the ship-to pickers, sets Bekle as a side
    ''' effect too. Exceptions here are ignored.
    ''' </summary>
    Private Sub txttarih_TextChanged(sender As Object, e As EventArgs) Handles txtEposta.TextChanged, txtTel2.TextChanged, txtTel.TextChanged, txtTel3.TextChanged, txtAdresNoFat.TextChanged, txtFatAdrIl.TextChanged, txtFatAdr1.TextChanged, txtFatAdr2.TextChanged, txtFatAdr3.TextChanged, txtFatAdrIlce.TextChanged, txtFatAdrUlke.TextChanged, txtFatPostaKodu.TextChanged, txtteslimatsekli.TextChanged, txtDepo.TextChanged, txtevrakno2.TextChanged, txtOzkod1.TextChanged, txtOzkod2.TextChanged, txtOzkod3.TextChanged, txtGecerlilikSure.TextChanged, txtVadeTar.TextChanged, txttarih.TextChanged, txtSaticiKodu.TextChanged, txtVerdaire.TextChanged, txtodemesekli.TextChanged, txtevrakno.TextChanged, txtVerHesNo.TextChanged, txtcarunvan.TextChanged, txtcaryetkili.TextChanged, txttermintarihi.TextChanged, txtPostaKodu.TextChanged, txtAdres3.TextChanged, txtAdres2.TextChanged, txtNakliye.TextChanged, txtadres.TextChanged, txtSevkCarKod.TextChanged, txtUlke.TextChanged, txtIlce.TextChanged, txtadresyetkili.TextChanged, txtSevkCarUnvan.TextChanged, txtIl.TextChanged, txtOnayAciklama.TextChanged, txtKontrolAciklama.TextChanged, txtHazAciklama.TextChanged, txtHazTar.TextChanged, txtKontrolTar.TextChanged, txtOnayTar.TextChanged, txtOnayKod.TextChanged, txtKontrolKod.TextChanged, txtHazKod.TextChanged, txtTalepNo.TextChanged
        Try
            Bekle = True
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' txtKaynak.EditValue must already hold the source module when Load runs, because both
    ''' approval buttons depend on it. For example, with MdlTeklifOnay on and source Teklif_101,
    ''' btnTeklifOnay shows. With source ServisTeklif_125 it hides, and btnServisTeklifOnay follows
    ''' MdlSatisSonrasiDestekTeklifOnay instead.
    ''' </summary>
    Private Sub FrmTeklif_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Islemler.Uygulama = Obredex.Enums.Uygulama.Optik4GB Then
                picLogo.Visible = False
            Else
                picLogo.Visible = True
            End If

            ' VB's And evaluates both operands, and both must hold for the button to show.
            If Islemler.Config(0).MdlTeklifOnay And txtKaynak.EditValue = Obredex.Enums.Moduller.Teklif_101 Then
                btnTeklifOnay.Visibility = BarItemVisibility.Always
            Else
                btnTeklifOnay.Visibility = BarItemVisibility.Never
            End If

            If Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay And txtKaynak.EditValue = Obredex.Enums.Moduller.ServisTeklif_125 Then
                btnServisTeklifOnay.Visibility = BarItemVisibility.Always
            Else
                btnServisTeklifOnay.Visibility = BarItemVisibility.Never
            End If

            If Islemler.Config(0).MdlTeklif = True Then
                txtsipfisrefno.Visible = True

            Else
                txtsipfisrefno.Visible = False
            End If

            If Islemler.Config(0).MdlCrm = True Then
                btnAktivite.Visibility = BarItemVisibility.Always
                btnCrmHeader.Visibility = BarItemVisibility.Always
            Else
                btnAktivite.Visibility = BarItemVisibility.Never
                btnCrmHeader.Visibility = BarItemVisibility.Never
            End If

            ' Without MdlDisTicaret, the four purchase, price-number and profit columns are hidden
            ' and also removed from the column customization form. This keeps users from bringing
            ' them back through the column chooser.
            If Islemler.Config(0).MdlDisTicaret Then
                btnDisTicaret.Visibility = BarItemVisibility.Always
                btnDisTicaret.VisibleInSearchMenu = True

                colAlisDovkod.Visible = True
                colAlisFiyat.Visible = True
                colAlisFiyno.Visible = True
                colKar.Visible = True

                colAlisDovkod.OptionsColumn.ShowInCustomizationForm = True
                colAlisFiyat.OptionsColumn.ShowInCustomizationForm = True
                colAlisFiyno.OptionsColumn.ShowInCustomizationForm = True
                colKar.OptionsColumn.ShowInCustomizationForm = True
            Else
                btnDisTicaret.Visibility = BarItemVisibility.Never
                btnDisTicaret.VisibleInSearchMenu = False

                colAlisDovkod.Visible = False
                colAlisFiyat.Visible = False
                colAlisFiyno.Visible = False
                colKar.Visible = False

                colAlisDovkod.OptionsColumn.ShowInCustomizationForm = False
                colAlisFiyat.OptionsColumn.ShowInCustomizationForm = False
                colAlisFiyno.OptionsColumn.ShowInCustomizationForm = False
                colKar.OptionsColumn.ShowInCustomizationForm = False
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the slot from the sender's name: txtOzkod1 gives 1, txtOzkod2 gives 2 and txtOzkod3
    ''' gives 3. FrmListOzkod gets that slot and the source module. A sender matching none of the
    ''' names leaves deger at its default of 0.
    ''' </summary>
    Private Sub txtOzkod1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOzkod1.ButtonClick, txtOzkod2.ButtonClick, txtOzkod3.ButtonClick
        Dim deger As Integer
        Try
            Dim modul As Obredex.Enums.Moduller = txtKaynak.EditValue
            Dim frm As ObredexForms.FrmListOzkod

            ' sender is typed Object, so .name is resolved at run time by late binding.
            Select Case sender.name
                Case txtOzkod1.Name
                    deger = 1
                Case txtOzkod2.Name
                    deger = 2
                Case txtOzkod3.Name
                    deger = 3
            End Select

            frm = New ObredexForms.FrmListOzkod(deger, modul)

            If frm.ShowDialog = DialogResult.OK Then
                ' The trimmed OzKod of the first result is written into the editor that raised the
                ' event.
                TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Text = frm.Result(0).OzKod.Trim
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The permission check depends on the source module. If the check fails, Bekle is cleared and
    ''' the handler returns before Sil runs.
    ''' </summary>
    Private Sub btnSil_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSil.ItemClick
        Try

            If txtKaynak.EditValue = Obredex.Enums.Moduller.Teklif_101 Then
                If Yetki.Teklif(Obredex.Yetki.Teklif.Sil, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            ElseIf txtKaynak.EditValue = Obredex.Enums.Moduller.ServisTeklif_125 Then
                If Yetki.Servis(Obredex.Yetki.Servis.ServisTekliflerSil, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            End If


            Sil()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same permission pattern as delete, using the Ac rights. FrmListTeklif is opened in selection
    ''' mode for the current module, and the chosen record's Id is loaded through Eski.
    ''' </summary>
    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            If txtKaynak.EditValue = Obredex.Enums.Moduller.Teklif_101 Then
                If Yetki.Teklif(Obredex.Yetki.Teklif.Ac, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            ElseIf txtKaynak.EditValue = Obredex.Enums.Moduller.ServisTeklif_125 Then
                If Yetki.Servis(Obredex.Yetki.Servis.ServisTekliflerAc, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            End If


            Dim frm As New FrmListTeklif(True, txtKaynak.EditValue)

            If frm.ShowDialog = DialogResult.OK Then
                ' When Bekle is set, the record is replaced only if Msg.Sor returns OK. Any other
                ' answer leaves the current screen untouched.
                If Bekle = True Then
                    If Msg.Sor(Msg.AskAdd, False) = System.Windows.Forms.DialogResult.OK Then
                        Eski(frm.IResult(0).Id)
                    Else

                    End If
                Else
                    Eski(frm.IResult(0).Id)
                End If

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only with the CRM module on and a record number present. txtrefno is converted with
    ''' CInt, so a non-numeric value raises an exception that goes to Msg.Hata. The activity form is
    ''' shown modelessly after Yeni_teklifduz_activite prepares it.
    ''' </summary>
    Private Sub btnAktivite_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAktivite.ItemClick
        Try
            If Islemler.Config(0).MdlCrm = True Then
                If txtrefno.Text.Trim <> "" Then
                    Dim actfrm As New ObredexCrmForms.FrmAktivite(CInt(txtrefno.Text), "", txtKaynak.EditValue)
                    actfrm.Yeni_teklifduz_activite()
                    actfrm.Show()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub
    ''' <summary>
    ''' The checks run in order: permission, record present, confirmation if already printed,
    ''' confirmation if Bekle is set. Any refusal exits before the connection is opened or the
    ''' design list is shown.
    ''' </summary>
    Private Sub btnYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            If txtKaynak.EditValue = Obredex.Enums.Moduller.Teklif_101 Then
                If Yetki.Teklif(Obredex.Yetki.Teklif.Yazdir, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            ElseIf txtKaynak.EditValue = Obredex.Enums.Moduller.ServisTeklif_125 Then
                If Yetki.Servis(Obredex.Yetki.Servis.ServisTekliflerYazdir, True) = True Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            End If


            If txtrefno.Text = "" Then
                Msg.Mesaj("Yazdırılacak Kayıt Bulunamadı ...", True)
                Exit Sub
            End If

            If checkYazdirildiMi.Checked = True Then
                If Msg.Sor("Yazdırmak İstediğiniz Teklif Daha Önce Yazdırılmış." & vbNewLine & "Yinede Yazdırmak İstediğinizden Emin misiniz ...", True) = System.Windows.Forms.DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If

            If Bekle = True Then
                If Msg.Sor("Ekrandaki Bilgi Kayıt Edilmemiş" & vbNewLine & "Yinede Devam Etmek İster Misiniz ...", True) = System.Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If

            ' Closing first guarantees Open is never called on an already open shared connection,
            ' which would throw.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan

            ' Maps the source module to the design-list module: Teklif_101 becomes Teklif and
            ' ServisTeklif_125 becomes SatisSonrasiDestekTalebi. Any other source passes 0.
            Dim odmodul As Integer = 0
            Select Case CInt(txtKaynak.EditValue)
                Case Obredex.Enums.Moduller.Teklif_101
                    odmodul = Obredex.Enums.Design.Moduller.Teklif
                Case Obredex.Enums.Moduller.ServisTeklif_125
                    odmodul = Obredex.Enums.Design.Moduller.SatisSonrasiDestekTalebi

            End Select

            Dim frm As New ObredexForms.FrmListDizaynTip(odmodul, txtrefno.Text.Trim, "", "0")

            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' After a design is chosen, a record that is not yet flagged can be marked as
                ' printed. The UPDATE sets TEKFISBASFLAG=1 for this TEKFISID in the company
                ' database named by Islemler.SirketName. Eski then reloads the record so
                ' checkYazdirildiMi shows the new flag.
                If txtrefno.Text.Trim <> "0" And txtrefno.Text.Trim <> "" And txtrefno.Text.Trim IsNot Nothing Then
                    If checkYazdirildiMi.Checked = False Then
                        If Msg.Sor("Yazdırıldı Olarak İşaretlensin Mi ?", True) = DialogResult.OK Then
                            Komut.CommandText = "UPDATE  " + Islemler.SirketName + "..TTEKFIS SET TEKFISBASFLAG=1 WHERE TEKFISID=@TEKFISID"
                            Komut.Parameters.AddWithValue("@TEKFISID", txtrefno.Text.Trim)
                            Komut.ExecuteNonQuery()
                            Eski(CInt(txtrefno.Text.Trim))
                        End If
                    Else

                    End If

                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Record-dependent buttons are enabled only while txtrefno has non-blank text. An entry of "
    ''' " trims to "" and disables all ten buttons.
    ''' </summary>
    Private Sub txtrefno_TextChanged(sender As Object, e As EventArgs) Handles txtrefno.TextChanged
        Try
            If txtrefno.Text.Trim = "" Then
                btnAktivite.Enabled = False
                btnSil.Enabled = False
                btnOnceki.Enabled = False
                btnSonraki.Enabled = False
                btnIlk.Enabled = False
                btnSon.Enabled = False
                btnTeklifOnay.Enabled = False
                btnDisTicaret.Enabled = False
                btnServisTeklifOnay.Enabled = False
                btnYazdir.Enabled = False
            Else
                btnAktivite.Enabled = True
                btnSil.Enabled = True
                btnOnceki.Enabled = True
                btnSonraki.Enabled = True
                btnIlk.Enabled = True
                btnSon.Enabled = True
                btnTeklifOnay.Enabled = True
                btnDisTicaret.Enabled = True
                btnServisTeklifOnay.Enabled = True
                btnYazdir.Enabled = True
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the customer's ship-to address into the address editors from one of two sources chosen
    ''' by the application type. Both queries alias their columns to the same names (ADRADRES1,
    ''' ADRIL, ADRTEL1 and so on), so the reading code below serves both. Postal code is not
    ''' touched. The connection is closed on both the normal and the error path.
    ''' </summary>
    Public Sub SevkAdresGetir(carkod As String)

        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()


            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan


            If Islemler.Uygulama = Obredex.Enums.Uygulama.Optik4GB Then
                Komut.CommandText = "select top 1 cast(0 as int) CARKARALISTEFLAG,'' as CARYETKILI, cast(1 as int) CARCALFLAG, dbo.TRK(CARI_KOD) AS CARKOD,dbo.TRK(CARI_ISIM) CARUNVAN,dbo.TRK(CARI_ADRES) AS ADRADRES1, '' AS ADRADRES2, '' AS ADRADRES3, dbo.TRK(CARI_IL) ADRIL, dbo.TRK(CARI_ILCE) ADRILCE,dbo.TRK(VERGI_DAIRESI) as CARVERDAIRE,dbo.TRK(VERGI_NUMARASI) AS CARVERHESNO, dbo.TRK(CARI_TEL) AS ADRTEL1, dbo.TRK(EMAIL) as ADREMAIL1, dbo.TRK(ULKE_KODU) AS ADRULKE  from TBLCASABIT WITH(NOLOCK) WHERE CARI_KOD=@CARKOD"
            Else
                ' Two steps run in one batch. First, CARIRSADRNO is read from CARKART for the
                ' customer under CariKisit.Sorgu's extra filter. Then the ADRESLER row is chosen
                ' with module Cari_2, ADRKONU=1, ADRTIP=1 and that item number.
                Komut.CommandText = "DECLARE @ADRNO INT SET @ADRNO=(SELECT TOP 1 CARIRSADRNO FROM  " + Islemler.SirketName + "..CARKART WITH(NOLOCK) WHERE 1=1 " + CariKisit.Sorgu() + " AND CARKOD=@CARKOD)" & vbCrLf &
                    "    SELECT TOP 1 * FROM  " + Islemler.SirketName + "..ADRESLER" & vbTab & "WHERE ADRMODUL='" + CStr(Obredex.Enums.Moduller.Cari_2) + "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CARKOD AND ADRITEMNO=@ADRNO"
            End If
            ' A Nothing customer code is sent as "", so the parameter always has a value.
            Komut.Parameters.AddWithValue("@CARKOD", If(carkod, ""))


            Dim Reader As SqlClient.SqlDataReader

            Reader = Komut.ExecuteReader

            ' Only the first row is used. If no row exists, all eight address editors are cleared
            ' instead of keeping old values.
            If Reader.Read Then
                txtadres.Text = Reader.Item("ADRADRES1").ToString.Trim
                txtAdres2.Text = Reader.Item("ADRADRES2").ToString.Trim
                txtAdres3.Text = Reader.Item("ADRADRES3").ToString.Trim
                txtUlke.Text = Reader.Item("ADRULKE").ToString.Trim
                txtIl.Text = Reader.Item("ADRIL").ToString.Trim
                txtIlce.Text = Reader.Item("ADRILCE").ToString.Trim
                txtTel.Text = Reader.Item("ADRTEL1").ToString.Trim
                txtEposta.Text = Reader.Item("ADREMAIL1").ToString.Trim
                Reader.Close()
            Else
                txtadres.Text = ""
                txtAdres2.Text = ""
                txtAdres3.Text = ""
                txtUlke.Text = ""
                txtIl.Text = ""
                txtIlce.Text = ""
                txtTel.Text = ""
                txtEposta.Text = ""
                Reader.Close()
            End If
            Reader.Close()

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The button's Tag selects the source of the ship-to party. "0" copies the customer and loads
    ''' its address through SevkAdresGetir. "1" picks an entry from FrmListAmbar. Any other tag
    ''' picks one of the customer's addresses through FrmSecAdres.
    ''' </summary>
    Private Sub txtSevkCarKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSevkCarKod.ButtonClick
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Komut As New SqlClient.SqlCommand

            Komut.Connection = Baglan

            ' Address editors are enabled before SevkAdresGetir fills them, in case an earlier
            ' selection from FrmListAmbar locked them.
            If e.Button.Tag.ToString.Trim = "0" Then

                txtSevkCarKod.Text = txtCarKod.Text.Trim()
                txtSevkCarUnvan.Text = txtcarunvan.Text.Trim()
                txtadresyetkili.Text = txtcaryetkili.Text.Trim
                txtadres.Enabled = True
                txtAdres2.Enabled = True
                txtAdres3.Enabled = True
                txtIl.Enabled = True
                txtIlce.Enabled = True
                txtUlke.Enabled = True
                txtPostaKodu.Enabled = True

                SevkAdresGetir(txtCarKod.Text.Trim)

            ElseIf (e.Button.Tag.ToString.Trim = "1") Then

                ' Editors are enabled before the dialog, so cancelling leaves them editable.
                ' Confirming clears and locks them, keeping only the code, title, phone and
                ' contact from the selection.
                txtadres.Enabled = True
                txtAdres2.Enabled = True
                txtAdres3.Enabled = True
                txtIl.Enabled = True
                txtIlce.Enabled = True
                txtUlke.Enabled = True
                txtPostaKodu.Enabled = True

                Dim frm As New FrmListAmbar(True)

                If frm.ShowDialog = DialogResult.OK Then

                    txtSevkCarKod.Text = frm.IResult(0).AMBARKODU
                    txtSevkCarUnvan.Text = frm.IResult(0).AMBARUNVANI
                    txtTel.Text = frm.IResult(0).AMBARTELEFON
                    txtadresyetkili.Text = frm.IResult(0).AMBARYETKILI
                    txtadres.Enabled = False
                    txtAdres2.Enabled = False
                    txtAdres3.Enabled = False
                    txtIl.Enabled = False
                    txtIlce.Enabled = False
                    txtUlke.Enabled = False
                    txtPostaKodu.Enabled = False
                    txtadres.Text = ""
                    txtAdres2.Text = ""
                    txtAdres3.Text = ""
                    txtIl.Text = ""
                    txtIlce.Text = ""
                    txtUlke.Text = ""
                    txtPostaKodu.Text = ""
                End If
            Else
                ' Address selection needs a customer code. Without one the user gets a message and
                ' nothing changes.
                If txtCarKod.Text.Trim = "" Then
                    Msg.Mesaj("Lütfen Önce Müşteri Seçimi Yapınız ...", True)
                    Exit Sub
                End If

                ' For Optik4GB this branch does nothing.
                If Islemler.Uygulama = Obredex.Enums.Uygulama.Optik4GB Then

                Else
                    Dim frm As New FrmSecAdres(txtCarKod.Text.Trim, True)

                    If frm.ShowDialog = DialogResult.OK Then
                        txtadres.Enabled = True
                        txtAdres2.Enabled = True
                        txtAdres3.Enabled = True
                        txtIl.Enabled = True
                        txtIlce.Enabled = True
                        txtUlke.Enabled = True
                        txtPostaKodu.Enabled = True
                        ' Besides the address lines, the chosen entry also supplies the delivery
                        ' type, the ship-to code, title and contact, and the country. The postal
                        ' code keeps its previous value.
                        txtadres.Text = frm.IResult(0).SIPFISADRES1
                        txtAdres2.Text = frm.IResult(0).SIPFISADRES2
                        txtAdres3.Text = frm.IResult(0).SIPFISADRES3
                        txtIl.Text = frm.IResult(0).SIPFISIL
                        txtIlce.Text = frm.IResult(0).SIPFISILCE

                        txtteslimatsekli.EditValue = frm.IResult(0).TEKFISTESLIMATTIPI

                        txtSevkCarKod.Text = frm.IResult(0).TEKFISSEVKCARKOD
                        txtSevkCarUnvan.Text = frm.IResult(0).TEKFISSEVKCARUNVAN
                        txtadresyetkili.Text = frm.IResult(0).TEKFISSEVKCARYETKILI
                        txtUlke.Text = frm.IResult(0).ULKE
                    End If
                End If

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The chosen currency code goes into whichever grid column is focused, not a fixed field. This
    ''' lets the same editor fill any column it is attached to.
    ''' </summary>
    Private Sub GridDovKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles GridDovKod.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListDovizKod()
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                TeklifGridView1.SetFocusedRowCellValue(TeklifGridView1.FocusedColumn, frm.Result(0).DovKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtDovTur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDovTur.ButtonClick
        Try
            ' Button 0 picks a currency type code into txtDovTur. Button 1 passes the editor
            ' itself to Degistir.
            If e.Button.Index = 0 Then

                Dim frm As New ObredexForms.FrmListDovizTur()
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    txtDovTur.Text = frm.Result(0).DovTurKod
                End If
            ElseIf e.Button.Index = 1 Then

                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
