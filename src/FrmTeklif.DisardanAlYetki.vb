' Handles the quote form's ribbon buttons and editor buttons, centred on importing quote lines
' from outside and resolving each imported code against the stock database. After the import
' dialog fills TeklifGridView1, each row's code is counted against stock or service cards. A
' single match is loaded through UrunGetir. Otherwise the non-TTech path looks the code up as a
' barcode, then as a special code, then as a similar code, and stores it in the matching column.
' The other handlers pick prices, currency, warehouse and workplace, keep the discount amount and
' percent in step before calling AltToplam, and show or hide price data by permission. Shared
' state: the Baglan connection is closed and reopened around each lookup, YanBekle marks the
' import pass, and Bekle is set on a customer change and read by save-as.
Imports System.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraWizard
Imports ObredexCariForms
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Communication.Ajax
Imports ObredexCommon.Obredex.Communication.WebServices
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.Blueprints
Imports ObredexCommon.Obredex.Data.Blueprints.Figur
Imports ObredexCommon.Obredex.Data.Blueprints.Rapor
Imports ObredexCommon.Obredex.Data.DevExpress
Imports ObredexCommon.Obredex.Data.TTech.Repository
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Rapor
Imports ObredexCommon.Obredex.Report
Imports ObredexComponents.Obredex.Calc
Imports ObredexComponents.Obredex.Components
Imports ObredexComponents.Obredex.Editors
Imports ObredexComponents.Obredex.Grid
Imports ObredexCrmForms
Imports ObredexForms
Imports ObredexOrderForms
Imports ObredexResources.Obredex
Imports ObredexStokForms
Imports IxbeTix.FrmTeklif

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub btnDisardanAl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDisardanAl.ItemClick

        Try
            ' The import dialog gets the grid itself and the current source module, so it works on
            ' the same view the loop below walks.
            Dim frmimp As New FrmImports(TeklifGridView1, txtKaynak.EditValue)

            ' The loop below runs after the import window has filled the rows.
            If frmimp.ShowDialog <> DialogResult.OK Then Exit Sub

            ' YanBekle stays True for the whole matching pass and is set back to False after
            ' the last row, or when the pass fails.
            YanBekle = True



            ' Walks data row handles 0 to DataRowCount - 1 in order, so rows are resolved top to
            ' bottom.
            For c As Integer = 0 To TeklifGridView1.DataRowCount - 1
                '******************Burada AYarlardaki ürün kodunda barkod ve eta kontrol edilmektedir....**********

                Dim KodTip As Obredex.Enums.Eta.KodTipi = Eta.KodTipi.Barkod
                ' The null-conditional call yields Nothing for an empty cell instead of throwing,
                ' which the check below relies on.
                Dim urun_kod As String = TeklifGridView1.GetRowCellValue(c, "TEKHARSTKKOD")?.ToString().Trim()
                ' Every write further down goes through SetFocusedRowCellValue, so focusing row c
                ' first is what sends those writes to this row and not to whichever row had focus
                ' before.
                TeklifGridView1.FocusedRowHandle = c

                ' VB string comparison treats Nothing and "" as equal, so the pass stops at the
                ' first row whose code is null or blank, and no later rows are looked up.
                If urun_kod = Nothing Then
                    Exit For
                End If

                If urun_kod.ToString() <> "" Then

                    If (KodTip = Eta.KodTipi.Barkod) Then


                        ' Closing before opening means the shared connection always starts this
                        ' row in a freshly opened state, whatever an earlier row or handler left
                        ' behind.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()


                        Dim ESqlcom As New SqlCommand

                        ESqlcom.Connection = Baglan
                        ' @aranan is the upper-cased code with "*" turned into the SQL "%"
                        ' wildcard, for the LIKE search; for example "AB*12" becomes "AB%12" and
                        ' matches any code-plus-name containing "AB", then anything, then "12".
                        ' @kod keeps the exact trimmed code for equality lookups.
                        ESqlcom.Parameters.AddWithValue("@aranan", Replace(urun_kod.ToString.ToUpper.Trim, "*", "%"))
                        ESqlcom.Parameters.AddWithValue("@kod", urun_kod.ToString.Trim)

                        Dim rd As SqlDataReader = Nothing

                        ' TTech stores stock in TBLSTSABIT and normalises code and name with
                        ' dbo.TRK; other setups read STKKART in the company database named by
                        ' Islemler.SirketName and upper-case both columns. Either way, code and
                        ' name are joined so the pattern can hit either one.
                        If Islemler.Uygulama = Uygulama.TTech Then

                            ESqlcom.CommandText = "SELECT COUNT(*) FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @aranan + '%'"

                        Else
                            ESqlcom.CommandText = "select COUNT(*) from  " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD) + UPPER(STKCINSI) LIKE '%' + @aranan + '%'"

                        End If

                        ' Counting first lets the code tell one unambiguous match from none or
                        ' several. Only a count of exactly 1 is taken automatically; 0 or 2 or
                        ' more falls through to the barcode chain below.
                        Dim sayac As Integer = ESqlcom.ExecuteScalar()
                        If sayac = 1 Then

                            If Islemler.Uygulama = Uygulama.TTech Then

                                ' Uses the same filter as the count, so the one row that was
                                ' counted is the one fetched.
                                ESqlcom.CommandText = "SELECT TOP 1  dbo.TRK(STOK_KODU) AS STKKOD FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @aranan + '%'"

                            Else
                                ESqlcom.CommandText = "select top 1 STKKOD from  " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD) + UPPER(STKCINSI) LIKE '%' + @aranan + '%'"

                            End If

                            rd = ESqlcom.ExecuteReader

                            If rd.Read = True Then

                                Dim kartkod As String = rd("STKKOD").ToString.Trim
                                ' The reader is closed and the connection released before
                                ' UrunGetir runs, so the connection is not left open with an
                                ' active reader while the product is loaded into the grid.
                                rd.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                UrunGetir(kartkod, TeklifGridView1)

                            Else

                                rd.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()

                            End If
                        Else
                            ' Here the search matched no card or more than one. TTech does nothing
                            ' more with the row; other setups try exact lookups on @kod.
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            If Islemler.Uygulama = Uygulama.TTech Then

                            Else

                                If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                Baglan.Open()

                                ESqlcom.Connection = Baglan

                                ' An exact barcode hit does not load the product; it only stores
                                ' the imported code in the row's barcode column.
                                ESqlcom.CommandText = "SELECT top 1 STKBARSTKKOD FROM  " & Islemler.SirketName & "..STKBARKOD WITH(NOLOCK) WHERE STKBARKOD=@kod"
                                rd = ESqlcom.ExecuteReader

                                If rd.Read = True Then
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARBARKOD", urun_kod.ToString)
                                    rd.close()
                                Else
                                    rd.close()

                                    ' If it is not a barcode, STKDETAY is checked for a detail row
                                    ' of the special-code type whose STKDETBKOD equals the code.
                                    ' On a hit the code goes into the special-code column.
                                    ESqlcom.CommandText = "select TOP 1 STKDETSKOD from  " & Islemler.SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StkDetTip.Ozel & "' and STKDETBKOD=@kod"
                                    rd = ESqlcom.ExecuteReader
                                    If rd.Read = True Then
                                        rd.Close()
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHAROZDESKOD", urun_kod.ToString)
                                    Else
                                        rd.Close()
                                        ' As a last step, the same table is checked with the
                                        ' similar-code type, and a hit fills the similar-code
                                        ' column. With no hit at all, the row keeps only its
                                        ' imported stock code.
                                        ESqlcom.CommandText = "select TOP 1 STKDETSKOD from  " & Islemler.SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StkDetTip.Benzer & "' and STKDETBKOD=@kod"
                                        rd = ESqlcom.ExecuteReader
                                        If rd.Read = True Then
                                            rd.Close()
                                            TeklifGridView1.SetFocusedRowCellValue("TEKHARBENZERKOD", urun_kod.ToString)
                                        Else

                                            Dim FrmListImp As New ObredexStokForms.FrmListStk(True) ' Bulamaz İse

                                        End If
                                    End If
                                End If
                            End If


                        End If
                    ElseIf (KodTip = Eta.KodTipi.Eta) Then

                        ' Service path: the code is searched in the HIZMET table by service code
                        ' plus name, with the same count-then-fetch rule. Unlike the stock search,
                        ' it is not upper-cased.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()

                        Dim esqlcom As New SqlCommand
                        esqlcom.Connection = Baglan
                        esqlcom.Parameters.AddWithValue("@aranan", Replace(urun_kod.ToString.Trim, "*", "%"))
                        esqlcom.CommandText = "select COUNT(*) from  " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD + HIZADI LIKE '%' + @aranan + '%'"
                        Dim sayac1 As Integer = esqlcom.ExecuteScalar()
                        ' As with stock, only a single matching service is loaded through
                        ' UrunGetir, and the connection is closed before the call.
                        If sayac1 = 1 Then

                            esqlcom.CommandText = "select top 1 HIZKOD from  " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD + HIZADI LIKE '%' + @aranan + '%'"
                            Dim rd As SqlDataReader = esqlcom.ExecuteReader()
                            If rd.Read = True Then
                                Dim hizkod As String = rd("HIZKOD").ToString.Trim
                                rd.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                UrunGetir(hizkod, TeklifGridView1)
                            Else
                                rd.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            End If
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        End If
                    End If
                End If

            Next
            YanBekle = False
        Catch ex As Exception
            YanBekle = False
            ' Any database or conversion error ends the whole pass, so rows after the failing one
            ' stay unresolved.
            Msg.Hata(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user choose a purchase price for the focused line from a price list, filtered by
    ''' the line's ID and stock code.
    ''' </summary>
    Private Sub secAlisFiyatTip_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secAlisFiyatTip.ButtonClick
        Try


            ''*****************Burada Ürün Karttan Seçilen Ürünü Var Mı Yok Mu Kontrol Edilmektedir...********
            Dim stkkod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            ' A stock code is needed because the price list is filtered by it. Without one, the
            ' user is told to pick a stock first.
            If stkkod = "" Then
                Msg.Mesaj("Lütfen Önce Stok Seçimi Yapınız ...", True)
                Exit Sub
            End If
            ' The price picker is only offered when the foreign trade module is enabled in the
            ' first configuration record; otherwise the button does nothing.
            If Islemler.Config(0).MdlDisTicaret = True Then
                ' TEKHARID must hold a number, since CInt throws on text that isn't numeric.
                Dim SatirId = CInt(TeklifGridView1.GetFocusedRowCellValue("TEKHARID").ToString.Trim)
                Dim ali_fiyat_listesi As New FrmListSatFiyat(SatirId, stkkod, True)
                If ali_fiyat_listesi.ShowDialog = DialogResult.OK Then
                    ' Only the first selected price is used: its price type, price, currency and
                    ' term date are copied into four columns of the focused line.
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARALISFIYNO", ali_fiyat_listesi.Result(0).FiyatTipi)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARALISFIYAT", ali_fiyat_listesi.Result(0).Fiyat)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARALISDOVKOD", ali_fiyat_listesi.Result(0).DovizKodu)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARTERMINTAR", ali_fiyat_listesi.Result(0).TerminTar)
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub btnDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            ' Hands the quote line grid to the export form, with the given title, and shows it
            ' without blocking this form.
            Dim FrmExporting As New FrmExport(TeklifGridView1, "Teklif Kalem Listesi")
            FrmExporting.Show()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Turns a discount amount into a percentage of the discount base, which is the goods total
    ''' minus the total that already includes line discounts. For example, a goods total of 1000 and
    ''' 800 with line discounts gives a base of 200, and a 50 discount becomes 50 / 200 * 100 = 25.
    ''' </summary>
    Private Sub txtIskontoTutar_Leave(sender As Object, e As EventArgs) Handles txtIskontoTutar.Leave
        Try
            ' A blank editor counts as 0, so CDec never sees an empty text.
            Dim iskonto = If(txtIskontoTutar.Text.Trim.Length = 0, 0, CDec(txtIskontoTutar.EditValue))
            Dim Iskontolutt = CDec(txtMalToplami.EditValue) - CDec(txtKalamIndirimiDahilToplam.EditValue)
            ' If either value is zero the percent is set to 0, which also avoids dividing by a
            ' zero base.
            If iskonto <> 0 And Iskontolutt <> 0 Then
                txtIskontoYuzde.EditValue = iskonto / Iskontolutt * 100
            Else
                txtIskontoYuzde.EditValue = 0D
            End If
            ' Totals are recalculated after each change, so the footer reflects the new discount
            ' at once.
            AltToplam()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The reverse of the amount handler: a percentage of the same base becomes an amount. With a
    ''' base of 200 and 25 percent, the amount is 200 * 25 / 100 = 50, so editing either field keeps
    ''' the other in step.
    ''' </summary>
    Private Sub txtIskontoYuzde_Leave(sender As Object, e As EventArgs) Handles txtIskontoYuzde.Leave
        Try
            Dim iskorantigi = If(txtIskontoYuzde.Text.Trim.Length = 0, 0, CDec(txtIskontoYuzde.EditValue))
            Dim Iskontolutt = CDec(txtMalToplami.EditValue) - CDec(txtKalamIndirimiDahilToplam.EditValue)
            If iskorantigi <> 0 And Iskontolutt <> 0 Then
                txtIskontoTutar.EditValue = Iskontolutt * iskorantigi / 100
            Else
                txtIskontoTutar.EditValue = 0D
            End If
            AltToplam()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SecDovTur_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles SecDovTur.ButtonClick
        Try
            ' Opens the currency type list; on OK, the first chosen type's code is written into
            ' the focused line's TEKHARDOVTUR.
            Dim secdovizliste As New FrmListDovizTur
            If secdovizliste.ShowDialog = DialogResult.OK Then
                TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVTUR", secdovizliste.Result(0).DovTurKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtteslimatsekli_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtteslimatsekli.ButtonClick
        Try
            ' Only the second button (index 1) acts: it builds a TeslimatTip with the shared
            ' command object and this editor.
            If e.Button.Index = 1 Then
                Dim teslimsekli As New TeslimatTip(Islemler.Command, txtteslimatsekli)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_Isyeri_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIsyeri.ButtonClick
        Try
            ' The workplace list is opened in its flag-true mode, and the first chosen workplace
            ' code replaces the editor text.
            Dim is_yeri_listesi As New ObredexForms.FrmListIsyeri(True)
            If is_yeri_listesi.ShowDialog = DialogResult.OK Then
                txtIsyeri.Text = is_yeri_listesi.Result(0).ISYKOD
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides every price, discount, VAT and currency column, plus the totals groups and
    ''' tabs, based on the current user's view permission for the form's source module.
    ''' </summary>
    Public Sub YetkiKontrol()

        Try
            Dim YetkiEkleme As Boolean = False
            Dim YetkiFiyatGorme As Boolean = False
            ' Teklif sources are checked against quote permissions, and ServisTeklif sources
            ' against service permissions. Any other source leaves both flags False, so price data
            ' is hidden.
            If txtKaynak.EditValue = Obredex.Enums.Moduller.Teklif Then
                YetkiFiyatGorme = Yetki.Teklif(Obredex.Yetki.Teklif.Gormek_Yetkisi, False)
                YetkiEkleme = Yetki.Teklif(Obredex.Yetki.Teklif.Duzenlemek_Yetkisi, False)
            ElseIf txtKaynak.EditValue = Obredex.Enums.Moduller.ServisTeklif Then
                YetkiFiyatGorme = Yetki.Servis(Obredex.Yetki.Servis.Gormek_Yetkisi, False)
                YetkiEkleme = Yetki.Servis(Obredex.Yetki.Servis.Duzenlemek_Yetkisi, False)
            End If

            ' Visible alone is not enough: ShowInCustomizationForm also controls whether a column
            ' is listed in the grid's column chooser. Turning both on or off together decides
            ' whether a user can see these columns and whether they can bring them back by hand.
            If YetkiFiyatGorme = True Then


                colTEKHARFIYAT.Visible = True
                colTEKHARNETFIYAT.Visible = True
                colTEKHARTUTAR.Visible = True
                colTEKHARDOVTUTAR.Visible = True
                colTEKHARISKYUZ1.Visible = True
                colTEKHARISKYUZ2.Visible = True
                colTEKHARISKYUZ3.Visible = True
                colTEKHARISKYUZ4.Visible = True
                colTEKHARISKYUZ5.Visible = True
                colTEKHARKDVTUTAR.Visible = True
                colTEKHARFIYTIP.Visible = True
                colTEKHARDOVFIYAT.Visible = True
                colTEKHARDOVKOD.Visible = True
                colTEKHARDOVKUR.Visible = True
                colTEKHARDOVTUR.Visible = True
                colTEKHARKDVMATRAH.Visible = True
                colTEKHARKDVTUTAR.Visible = True
                colTEKHARKDVYUZ.Visible = True
                colTEKHARDOVNETFIYAT.Visible = True
                colTEKHARISKYTUT1.Visible = True
                colTEKHARISKYTUT2.Visible = True
                colTEKHARISKYTUT3.Visible = True
                colTEKHARISKYTUT4.Visible = True
                colTEKHARISKYTUT5.Visible = True
                GroupKapora.Visible = True

                GroupAltDoviz.Visible = True
                GroupAltTL.Visible = True
                tabDovizBilgileri.PageVisible = True
                tabToplamlar.PageVisible = True
                tabOdemePlan.PageVisible = True

                colTEKHARFIYAT.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARNETFIYAT.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ1.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ2.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ3.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ4.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ5.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARFIYTIP.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVFIYAT.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVKOD.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVKUR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVTUR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVMATRAH.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYTUT1.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYTUT2.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYTUT3.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYTUT4.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYTUT5.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVNETFIYAT.OptionsColumn.ShowInCustomizationForm = True


            Else
                ' Hiding mirrors the grant branch: the same columns, groups and tabs are switched
                ' off and removed from the column chooser, so a user without view permission
                ' cannot re-add them.
                colTEKHARFIYAT.Visible = False
                colTEKHARNETFIYAT.Visible = False
                colTEKHARTUTAR.Visible = False
                colTEKHARDOVTUTAR.Visible = False
                colTEKHARISKYUZ1.Visible = False
                colTEKHARISKYUZ2.Visible = False
                colTEKHARISKYUZ3.Visible = False
                colTEKHARISKYUZ4.Visible = False
                colTEKHARISKYUZ5.Visible = False
                colTEKHARKDVTUTAR.Visible = False
                colTEKHARFIYTIP.Visible = False
                colTEKHARDOVFIYAT.Visible = False
                colTEKHARDOVKOD.Visible = False
                colTEKHARDOVKUR.Visible = False
                colTEKHARDOVTUR.Visible = False
                colTEKHARKDVMATRAH.Visible = False
                colTEKHARKDVTUTAR.Visible = False
                colTEKHARKDVYUZ.Visible = False
                colTEKHARISKYTUT1.Visible = False
                colTEKHARISKYTUT2.Visible = False
                colTEKHARISKYTUT3.Visible = False
                colTEKHARISKYTUT4.Visible = False
                colTEKHARISKYTUT5.Visible = False
                colTEKHARDOVNETFIYAT.Visible = False

                GroupAltDoviz.Visible = False
                GroupAltTL.Visible = False
                tabDovizBilgileri.PageVisible = False
                tabToplamlar.PageVisible = False
                GroupKapora.Visible = False
                tabOdemePlan.PageVisible = False
                colTEKHARFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARNETFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVNETFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ1.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ2.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ3.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ4.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ5.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARFIYTIP.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVMATRAH.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVKOD.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVKUR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVTUR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYTUT1.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYTUT2.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYTUT3.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYTUT4.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYTUT5.OptionsColumn.ShowInCustomizationForm = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try


    End Sub
    Private Sub btnYeniUrunKarti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeniUrunKarti.ItemClick
        Try
            ' A new stock card form is opened only when the product module is enabled. It is set
            ' up as a new record before it is shown, without blocking this form.
            If Islemler.Config(0).MdlUrun = True Then
                Dim ObredexFrm As New FrmStkKart
                ObredexFrm.Yeni_stok()
                ObredexFrm.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    Private Sub txtDepo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDepo.ButtonClick
        Try
            ' Button 0 picks a warehouse code from a list. Button 1 passes the editor to Degistir.
            If e.Button.Index = 0 Then
                Dim frmDepo As New FrmListDepo
                If frmDepo.ShowDialog = DialogResult.OK Then
                    txtDepo.Text = frmDepo.Result(0).DepKod
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnServisTeklifOnay_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnServisTeklifOnay.ItemClick
        Try
            ' Onaylamak_Yetkisi is checked with the second argument True; if the check fails, the
            ' handler stops before any approval form opens.
            If Yetki.Servis(Obredex.Yetki.Servis.Onaylamak_Yetkisi, True) = True Then
            Else
                Exit Sub
            End If
            ' The approve or reject form gets the quote's reference number, the current time and
            ' the source module.
            Dim TeklifOnay As New FrmTeklifOnayRed(txtrefno.Text.Trim, Now, txtKaynak.EditValue)
            TeklifOnay.Show()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtCarKod_TextChanged(sender As Object, e As EventArgs) Handles txtCarKod.TextChanged
        Try
            ' Any edit to the customer code marks the form as changed, which save-as checks below.
            Bekle = True
            If txtCarKod.Text.Trim = "" Then
                ' Clearing the customer code also clears the customer's automatic price number, so
                ' no stale price list stays attached.
                txtCarOtoCikFiyNo.Text = ""
            Else

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btn_FarkliKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_FarkliKaydet.ItemClick
        Try
            ' When the form has unsaved changes (Bekle), the user must confirm the save-as
            ' question; otherwise FarkliKaydet runs straight away.
            If Bekle = True Then
                If Msg.Sor(Msg.AskSaveAs, True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
            FarkliKaydet()


        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    Private Sub btnKayitBilgisi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKayitBilgisi.ItemClick
        Try
            ' Record info needs a reference number. A quote without one shows a not-found message
            ' instead.
            If txtrefno.Text.Trim <> "" Then
                Dim kayitbilgilist As New FrmKayitBilgi(txtKaynak.EditValue, txtrefno.Text, "")
                kayitbilgilist.Show()
            Else
                Msg.Mesaj("Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txttermintarihi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txttermintarihi.ButtonClick
        Try
            ' Only the second button (index 1) of the term date editor acts, by passing the editor
            ' to Degistir.
            If e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
