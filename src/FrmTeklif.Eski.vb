Imports ObredexCariForms.DataBase
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports ObredexCommon.Obredex.Params.ParamList
Imports ObredexCommon.Obredex
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexResources
Imports ObredexStokForms

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Loads the offer whose header id is Id into the form: header fields first, then the line
    ''' grid, the extra header values, and the line features, and finally the totals. A missing
    ''' header only shows a message. Any exception, including a failed CDate/CInt/CDec conversion of
    ''' a column, lands in the Catch and is passed to Msg.Hata.
    ''' </summary>
    Sub Eski(Id As Integer) 'Eski Teklifi Çağırma Kodları
        Try
            ' Closing first and then opening means the method always starts on a freshly opened
            ' connection. Calling Open on a connection that is already open throws
            ' InvalidOperationException.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "select *,ISNULL((SELECT TOP 1 CARSTKSATISFIYNO FROM  " & Islemler.SirketName & "..CARKART WHERE CARKOD=TEKFISCARKOD),'') AS CARSTKSATISFIYNO
from  " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) WHERE TEKFISID='" & Id & "'"
            Dim Data As SqlClient.SqlDataReader = Komut.ExecuteReader
            ' Only the first matching row is read. When no row exists, control goes to the Else
            ' branch, which closes the reader and reports that the offer was not found.
            If Data.Read Then

                txtrefno.Text = Id.ToString
                txttarih.EditValue = CDate(Data("TEKFISTAR").ToString)
                txtevrakno.Text = Data("TEKFISEVRAKNO").ToString
                txtevrakno2.Text = Data("TEKFISEVRAKNO2").ToString
                txtTalepNo.Text = Data("TEKFISTALEPNO").ToString.Trim
                txtodemesekli.SelectedItem = Data("TEKFISODEMESEKLI").ToString
                txtteslimatsekli.EditValue = Data("TEKFISTESLIMATSEKLI").ToString
                ' A date column becomes an empty editor when its text is blank or its year is
                ' 1900, and is shown as a date otherwise. The same three-way pattern repeats for
                ' every optional date below (termin, validity, due date, exchange date and the
                ' approval-step dates).
                txttermintarihi.EditValue = If(Data("TEKFISTESLIMATSURE").ToString.Trim <> "", If(CDate(Data("TEKFISTESLIMATSURE").ToString).Year = 1900, "", CDate(Data("TEKFISTESLIMATSURE").ToString)), "")
                txtGecerlilikSure.EditValue = If(Data("TEKFISGECERLILIKSURE").ToString.Trim <> "", If(CDate(Data("TEKFISGECERLILIKSURE").ToString).Year = 1900, "", CDate(Data("TEKFISGECERLILIKSURE").ToString)), "")
                txtVadeTar.EditValue = If(Data("TEKFISVADETAR").ToString.Trim <> "", If(CDate(Data("TEKFISVADETAR").ToString).Year = 1900, "", CDate(Data("TEKFISVADETAR").ToString)), "")
                ' The trimmed string is converted implicitly to the integer index, so a
                ' non-numeric value throws and ends the load in the Catch.
                radioiletisim.SelectedIndex = Data("TEKFISILETISIM").ToString.Trim
                ' IhracBekle is True only for the duration of the next assignment. Code that
                ' checks it while the selection changes can tell this load apart from a user edit.
                IhracBekle = True
                rbgIhracKayitli.SelectedIndex = Data("TEKFISIHRAC")
                IhracBekle = False


                txtMusteriTip.SelectedItem = Data("TEKFISCARTIP").ToString
                txtCarKod.Text = Data("TEKFISCARKOD").ToString
                txtcarunvan.Text = Data("TEKFISCARUNVAN").ToString
                txtcaryetkili.Text = Data("TEKFISYETKILI").ToString
                txtEposta.Text = Data("TEKFISEPOSTA").ToString.Trim
                txtOzkod1.Text = Data("TEKFISOZKOD1").ToString
                txtOzkod2.Text = Data("TEKFISOZKOD2").ToString
                txtOzkod3.Text = Data("TEKFISOZKOD3").ToString
                txtNot.Text = Data("TEKFISACIKLAMA").ToString
                txtCarOtoCikFiyNo.Text = Data("CARSTKSATISFIYNO").ToString.Trim
                txtSaticiKodu.Text = Data("TEKFISSATKOD").ToString
                txtadres.Text = Data("TEKFISCARADR1").ToString
                txtAdres2.Text = Data("TEKFISCARADR2").ToString
                txtAdres3.Text = Data("TEKFISCARADR3").ToString
                txtUlke.Text = Data("TEKFISCARULKE").ToString
                txtIl.Text = Data("TEKFISCARIL").ToString
                ' The 1/0 from the If is converted to Boolean, so only a flag value of exactly 1
                ' shows the box as checked.
                checkYazdirildiMi.Checked = If(CInt(Data("TEKFISBASFLAG")) = 1, 1, 0)
                txtIlce.Text = Data("TEKFISCARILCE").ToString
                txtTel.Text = Data("TEKFISCARTEL").ToString
                txtTel2.Text = Data("TEKFISCARTEL2").ToString
                txtTel3.Text = Data("TEKFISCARTEL3").ToString
                txtKaynak.EditValue = CInt(Data("TEKFISKAYNAK").ToString)

                txtVerdaire.Text = Data("TEKFISVERDAIRE").ToString
                txtVerHesNo.Text = Data("TEKFISVERHESNO").ToString.Trim
                txtPostaKodu.Text = Data("TEKFISPOSTAKODU").ToString.Trim
                txtSevkCarKod.Text = Data("TEKFISSEVKCARKOD").ToString.Trim
                txtSevkCarUnvan.Text = Data("TEKFISSEVKCARUNVAN").ToString.Trim
                txtadresyetkili.Text = Data("TEKFISSEVKYETKILI").ToString.Trim
                txtDovTar.EditValue = If(Data("TEKFISDOVTAR").ToString.Trim <> "", If(CDate(Data("TEKFISDOVTAR").ToString).Year = 1900, "", CDate(Data("TEKFISDOVTAR").ToString)), "")
                txtDovTur.Text = Data("TEKFISDOVTUR").ToString.Trim
                txtDovKur.EditValue = CDec(Data("TEKFISDOVKUR").ToString)
                txtDovKod.Text = Data("TEKFISDOVKOD").ToString
                txtNakliye.SelectedItem = Data("TEKFISNAKLIYE").ToString
                ' AdrBekle brackets the invoice address type assignment the same way IhracBekle
                ' brackets the export selection above.
                AdrBekle = True
                txtAdresNoFat.EditValue = Data("TEKFISFATADRTIP").ToString
                AdrBekle = False
                txtFatAdr1.Text = Data("TEKFISFATADR1").ToString.Trim
                txtFatAdr2.Text = Data("TEKFISFATADR2").ToString.Trim
                txtFatAdr3.Text = Data("TEKFISFATADR3").ToString.Trim
                txtFatAdrUlke.Text = Data("TEKFISFATULKE").ToString.Trim
                txtFatAdrIl.Text = Data("TEKFISFATIL").ToString.Trim
                txtFatAdrIlce.Text = Data("TEKFISFATILCE").ToString.Trim
                txtFatPostaKodu.Text = Data("TEKFISFATPOSTAKODU").ToString.Trim
                txtIskontoYuzde.EditValue = CDec(Data("TEKFISGENISKYUZ").ToString)
                txtIskontoTutar.EditValue = CDec(Data("TEKFISGENISKTUT").ToString)
                txtDepo.Text = Data("TEKFISDEPOKOD").ToString.Trim
                txtSeviyeNo.Text = CInt(Data("TEKFISSEVNO").ToString)
                txtIsyeri.Text = Data("TEKFISISYKOD").ToString.Trim
                txtHazKod.Text = Data("TEKFISHAZKOD").ToString.Trim
                txtHazTar.EditValue = If(Data("TEKFISHAZTAR").ToString.Trim <> "", If(CDate(Data("TEKFISHAZTAR").ToString).Year = 1900, "", CDate(Data("TEKFISHAZTAR").ToString)), "")
                txtHazAciklama.Text = Data("TEKFISHAZNOT").ToString.Trim
                txtKontrolKod.Text = Data("TEKFISKONTKOD").ToString.Trim
                txtKontrolTar.EditValue = If(Data("TEKFISKONTTAR").ToString.Trim <> "", If(CDate(Data("TEKFISKONTTAR").ToString).Year = 1900, "", CDate(Data("TEKFISKONTTAR").ToString)), "")
                txtKontrolAciklama.Text = Data("TEKFISKONTNOT").ToString.Trim
                txtOnayKod.Text = Data("TEKFISONAYKOD").ToString.Trim
                txtOnayTar.EditValue = If(Data("TEKFISONAYTAR").ToString.Trim <> "", If(CDate(Data("TEKFISONAYTAR").ToString).Year = 1900, "", CDate(Data("TEKFISONAYTAR").ToString)), "")
                txtOnayAciklama.Text = Data("TEKFISONAYNOT").ToString.Trim

                ' Both user controls are filled with the source module and the offer id before the
                ' permission check runs, so they are already populated if the method exits there.
                UserDetayTan1.Doldur(txtKaynak.EditValue, Id, "")
                UserOdemePlan1.Doldur(txtKaynak.EditValue, Id)
                '========================= GENİŞ İSK. TUTAR DEN KALEM İSK.  TOPLAMI HESAPLAMA =========================
                If CDec(Data("TEKFISGENISKYUZ").ToString) <> 0 And CDec(Data("TEKFISGENISKTUT").ToString) <> 0 Then
                    ' The line-discount-inclusive total is recovered by dividing the general
                    ' discount amount by its rate as a fraction. For example, a rate of 10 and an
                    ' amount of 50 give 50 / 0.10 = 500. The surrounding guard requires both
                    ' values to be non-zero, which keeps the division from hitting zero.
                    Dim _GenIskYuzTut As Decimal = CDec(Data("TEKFISGENISKYUZ").ToString) / 100
                    Dim _GenIskTut As Decimal = CDec(Data("TEKFISGENISKTUT").ToString)
                    txtKalamIndirimiDahilToplam.EditValue = _GenIskTut / _GenIskYuzTut
                End If
                '========================= GENİŞ İSK. TUTAR DEN KALEM İSK.  TOPLAMI HESAPLAMA ==========================

                If Params.ParamList.Teklif.GPlasiyerBaskaPlasiyerKayitİzinVerme = 1 Then
                    ' With the parameter at 1, an offer that already carries a salesperson code
                    ' has that field locked. An empty code stays editable. With any other
                    ' parameter value the field is always editable.
                    If txtSaticiKodu.Text <> "" Then
                        txtSaticiKodu.ReadOnly = True
                        txtSaticiKodu.Enabled = False
                    Else
                        txtSaticiKodu.ReadOnly = False
                        txtSaticiKodu.Enabled = True
                    End If
                Else
                    txtSaticiKodu.ReadOnly = False
                    txtSaticiKodu.Enabled = True
                End If
                txtsipfisrefno.Text = Data("TEKFISSIPREFNO").ToString
                ' An offer from the Teklif module needs the view permission for offers. Any other
                ' source is first forced to Servis and then needs the permission for viewing old
                ' service offers. Failing either check resets Bekle and leaves the method before
                ' the lines are loaded.
                If txtKaynak.EditValue = Enums.Moduller.Teklif Then
                    If Not Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.Goruntule, True) Then
                        Bekle = False
                        Exit Sub
                    End If
                Else
                    txtKaynak.EditValue = Enums.Moduller.Servis
                    If Not Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.Eski_Teklif_Goruntule, True) Then
                        Bekle = False
                        Exit Sub
                    End If
                End If
                ResimGetir(txtCarKod.Text, txtMusteriTip.Text, picLogo)
                ' The reader must be closed before the same connection runs the adapter queries
                ' below.
                Data.Close()
                Dim Filtre As String = ""
                ' When the foreign trade module is enabled, the line query also brings TTEKSAT's
                ' columns, joined on the line id. Otherwise Filtre stays empty and only TTEKHAR is
                ' read.
                If Islemler.Config(0).MdlDisTicaret Then
                    Filtre = "LEFT JOIN " & Islemler.SirketName & "..TTEKSAT WITH(NOLOCK) ON(TEKHARID=TTEKSAT.TEKSATHARID)"
                End If
                ' For each line, three scalar subqueries read TTEKHARTOPLAM, matched on line id,
                ' header id and topic: the packaging text, the stock feature text (both defaulting
                ' to empty), and the packaging quantity (defaulting to 0). Lines come back in id
                ' order.
                Komut.CommandText = "SELECT *,
ISNULL((SELECT TOP 1 THTACIKLAMA1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTTIPI=TEKHARTEKFISID AND THTKONU='" & ObredexCommon.Obredex.Enums.ToplamBedenTipi.Ambalaj & "'),'') AS TEKHARAMBALAJ,
ISNULL((SELECT TOP 1 THTACIKLAMA1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTTIPI=TEKHARTEKFISID AND THTKONU='" & ObredexCommon.Obredex.Enums.ToplamBedenTipi.STOKOZELLIK & "'),'') AS TEKHARSTKOZELLIK,
ISNULL((SELECT TOP 1 THTSAYI1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTTIPI=TEKHARTEKFISID AND THTKONU='" & ObredexCommon.Obredex.Enums.ToplamBedenTipi.Adet & "'),0) AS TEKHARAMBALAJMIK 
FROM  " & Islemler.SirketName & "..TTEKHAR WITH (NOLOCK)
" & Filtre & "
WHERE TEKHARTEKFISID ='" & Id & "' order by TEKHARID"
                Dim Da As New SqlClient.SqlDataAdapter(Komut)
                Dim DtStokHar As New DataTable()
                Da.Fill(DtStokHar)
                GridControl1.DataSource = DtStokHar
                ' The loop exits right after the row added at i = 40, so exactly 41 empty rows are
                ' appended after the loaded lines. The 3000 upper bound is never reached.
                For i As Integer = 0 To 3000
                    TeklifGridView1.AddNewRow()
                    If i = 40 Then Exit For
                Next
                ' Extra header values are stored one per row, each tagged by a topic in TFTKONU
                ' and sorted by it.
                Komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TTEKFISTOPLAM WHERE TFTREFNO ='" & Id & "' ORDER BY TFTKONU"
                Dim Da2 As New SqlClient.SqlDataAdapter(Komut)
                Dim DtFisTop As New DataTable()
                Da2.Fill(DtFisTop)
                ' These fields are cleared before the loop, so a topic with no row shows an empty
                ' value instead of one left over from the previously loaded offer.
                txtTasiyiciKod.Text = ""
                txtTasiyiciUnvan.Text = ""
                txtVergiKimlikTipi.SelectedIndex = 0
                txtVergiKimlikNo.Text = ""
                txtTeslimEden.Text = ""
                txtSurucuKodu.Text = ""
                txtSurucuAdi.Text = ""
                txtSurucuSoyadı.Text = ""
                txtSurucuTcNo.Text = ""
                txtAracPlaka.Text = ""
                txtKaporaDovizKodu.Text = ""
                txtKaporaTutar.EditValue = 0
                ' Each row is routed by its topic to a single field. If a topic appears twice, the
                ' later row overwrites the earlier one. Topics with no matching Case are ignored.
                ' Blank amount and rate texts count as 0.
                For i As Integer = 0 To DtFisTop.Rows.Count - 1
                    Dim TR As String = DtFisTop(i).Item("TFTKONU").ToString
                    Dim Ack1 As String = DtFisTop(i).Item("TFTACIKLAMA1").ToString
                    Dim Sayi1 As String = DtFisTop(i).Item("TFTTAMSAYI1").ToString
                    Dim Tutar As Decimal = If(DtFisTop(i).Item("TFTTUTAR").ToString = "", 0, CDec(DtFisTop(i).Item("TFTTUTAR").ToString))
                    Dim Oran As Decimal = If(DtFisTop(i).Item("TFTORAN").ToString = "", 0, CDec(DtFisTop(i).Item("TFTORAN").ToString))
                    Select Case TR
                        Case Obredex.Enums.TekFisTopKonu.TasiyiciKodu
                            txtTasiyiciKod.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.TasiyiciUnvani
                            txtTasiyiciUnvan.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.VergiKimlikTipi
                            ' The tax identity type is stored in the integer column, and its text
                            ' is converted implicitly to the selection index.
                            txtVergiKimlikTipi.SelectedIndex = Sayi1
                        Case Obredex.Enums.TekFisTopKonu.VergiKimlikNo
                            txtVergiKimlikNo.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.TeslimEden
                            txtTeslimEden.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.SurucuKodu
                            txtSurucuKodu.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.Surucuadi
                            txtSurucuAdi.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.SurucuSoyad
                            txtSurucuSoyadı.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.SurucuTcKimlikNo
                            txtSurucuTcNo.Text = Ack1
                        Case Obredex.Enums.TekFisTopKonu.AracPlaka
                            txtAracPlaka.Text = Ack1
                        ' The deposit row is the only topic that uses two columns: the description
                        ' holds the currency code and TFTTUTAR holds the amount.
                        Case Obredex.Enums.TekFisTopKonu.Kapora
                            txtKaporaDovizKodu.Text = Ack1
                            txtKaporaTutar.EditValue = Tutar
                    End Select
                Next
                ' Fill appends to an existing table, so clearing first stops feature rows from a
                ' previous offer from accumulating.
                DtOzellik.Rows.Clear()
                ' Line features are keyed by both the offer number and the source module, so the
                ' same number under Teklif and Servis yields separate feature sets.
                Komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TSTKHAROZELLIK WITH(NOLOCK) WHERE STKFISID='" & txtrefno.Text.Trim & "' AND STKMODUL='" & txtKaynak.EditValue & "'"
                Dim DaOzellik As New SqlClient.SqlDataAdapter(Komut)
                DaOzellik.Fill(DtOzellik)
                ' The title shows "Servis" for service offers and "Satış" for all others, followed
                ' by the reference number.
                Text = "Teklif (" & If(txtKaynak.EditValue = Enums.Moduller.Servis, "Servis", "Satış") & ") (" & txtrefno.Text.Trim & ")"
                TeklifGridView1.FocusedRowHandle = 0

                ' The totals and header refresh run only after the grid, extra values and features
                ' are loaded. Bekle is cleared only after that.
                AltToplam()
                BaslikGetir()
                Bekle = False
            Else
                Data.Close()
                Msg.Mesaj("Teklif Fişi Tabloda Bulunamadı ...", True)
            End If
            ' The permission-based control check runs after both the found and the not-found
            ' paths. It is skipped only by the early permission exits and by exceptions.
            YetkiKontrol()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the source lookup to a table built from the Moduller enum. The integer written to
    ''' EditValue in Eski is matched against the ID column and displayed through NAME.
    ''' </summary>
    Sub KaynakGetir()
        Try
            txtKaynak.Properties.DataSource = Con.EnumToDatatable(GetType(Enums.Moduller))
            txtKaynak.Properties.ValueMember = "ID"
            txtKaynak.Properties.DisplayMember = "NAME"

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
