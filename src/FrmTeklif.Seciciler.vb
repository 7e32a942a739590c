' Handles the quote form's picker buttons and ribbon items. Each handler opens a list, card or
' dialog form. When a modal list returns OK, it copies fields from the first selected result
' either into header editors or into the focused row of TeklifGridView1. Other handlers open
' non-modal forms so the user can view or create linked records. Grid writes go to whichever row
' is focused when the button is pressed. Most handlers report errors through Msg.Hata, but the
' depot, plate, deposit currency and payment plan handlers discard exceptions silently.
Imports System.Reflection.Emit
Imports ObredexCommon
Imports ObredexCommon.Obredex.Caches
Imports ObredexCommon.Obredex.Components
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Devices
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexCommon.Obredex.Interfaces
Imports ObredexCommon.Obredex.ValueObjects
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Seçili kayıtta kullanılacak olanlar

    Private Sub secDepo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secDepo.ButtonClick
        Try
            Dim Frm As New ObredexForms.FrmListDepo
            If Frm.ShowDialog = DialogResult.OK Then
                ' Only the first selected depot is used, even if the list returns more.
                TeklifGridView1.SetFocusedRowCellValue("TEKHARDEPOKOD", Frm.Result(0).DepKod)
            Else
                ' Cancelling the list clears the focused row's depot code instead of keeping its
                ' previous value.
                TeklifGridView1.SetFocusedRowCellValue("TEKHARDEPOKOD", "")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Button index 0 picks a rate from history, button index 1 hands the editor to Degistir, and
    ''' any other button does nothing.
    ''' </summary>
    Private Sub txtDovKur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDovKur.ButtonClick
        Try
            If e.Button.Index = 0 Then
                ' With no rate date entered, the history opens at the current moment; otherwise it
                ' opens at the entered date.
                Dim frm As New ObredexForms.FrmListDovKurGecmis(If(txtDovTar.EditValue Is Nothing Or txtDovTar.Text = "", Now, CDate(txtDovTar.EditValue)))
                If frm.ShowDialog = DialogResult.OK Then
                    ' All four fields come from the same history row, so the date, currency code,
                    ' rate and rate type stay consistent with each other.
                    txtDovTar.EditValue = frm.Result(0).DovTar
                    txtDovKod.EditValue = frm.Result(0).DovKod
                    txtDovKur.EditValue = frm.Result(0).DovKur
                    txtDovTur.EditValue = frm.Result(0).DovTur
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

   Private Sub txtsipfisrefno_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtsipfisrefno.ButtonClick
      Try

         ' Nothing opens unless the first config entry enables the quote or the after-sales quote
         ' module. A blank or "0" reference counts as no linked order.
         If (Islemler.Config(0).MdlTeklif Or Islemler.Config(0).MdlSatisSonrasiDestekTeklif) Then
            If txtsipfisrefno.Text.Trim() = "" Or txtsipfisrefno.Text.Trim() = "0" Then
               Exit Sub
            End If

            If e.Button.Index = 0 Then
               Dim Frm As New ObredexOrderForms.FrmSiparis()
               ' CInt throws on non-numeric reference text, and Msg.Hata then reports the error.
               Frm.Eski(CInt(txtsipfisrefno.Text))
               Frm.Show()
            Else
               ' An after-sales quote source maps to the after-sales request design module, and a
               ' plain quote maps to the quote module. Any other source leaves mdl at the enum's
               ' zero value.
               Dim mdl As Design.Moduller
               If txtKaynak.EditValue = Moduller.SatisSonrasiDestekTeklif Then

                  mdl = Design.Moduller.SatisSonrasiDestekTalebi
               ElseIf txtKaynak.EditValue = Moduller.Teklif Then

                  mdl = Design.Moduller.Teklif
               End If

               ' The design list opens non-modally for the trimmed reference, with the last two
               ' arguments empty.
               Dim Frm As New ObredexForms.FrmListDizaynTip(mdl, txtsipfisrefno.Text.Trim(), "", "")
               Frm.Show()
            End If
         End If
      Catch ex As Exception
         Msg.Hata(ex)
      End Try
   End Sub

    Private Sub txtTasiyiciKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTasiyiciKod.ButtonClick
        Try
            Dim Frm As New ObredexForms.FrmListTasiyici(True)
            If Frm.ShowDialog = DialogResult.OK Then
                txtTasiyiciKod.Text = Frm.Result(0).TasKod
                txtTasiyiciUnvan.Text = Frm.Result(0).TasUnvan
                ' A tax number takes priority over a national ID number. Index 0 selects the tax
                ' number type and index 1 the ID type. If both are empty, the type and number
                ' editors keep their previous values.
                If Frm.Result(0).TasVerHesNo <> "" Then
                    txtVergiKimlikTipi.SelectedIndex = 0
                    txtVergiKimlikNo.Text = Frm.Result(0).TasVerHesNo
                ElseIf Frm.Result(0).TasTcKimlikNo <> "" Then
                    txtVergiKimlikTipi.SelectedIndex = 1
                    txtVergiKimlikNo.Text = Frm.Result(0).TasTcKimlikNo
                End If
                ' The carrier's TasEkChar1 value overwrites the plate. The driver and plate
                ' pickers also write txtAracPlaka, so whichever of the three was used last
                ' determines the plate.
                txtAracPlaka.Text = Frm.Result(0).TasEkChar1
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtSurucuKodu_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSurucuKodu.ButtonClick
        Try
            Dim Frm As New ObredexForms.FrmListSurucu(True)
            If Frm.ShowDialog = DialogResult.OK Then
                txtSurucuKodu.Text = Frm.Result(0).Surucukod
                txtSurucuAdi.Text = Frm.Result(0).SurucuAdi
                txtSurucuSoyadı.Text = Frm.Result(0).SurucuSoyadi
                txtSurucuTcNo.Text = Frm.Result(0).SurucuKimlikNo
                txtAracPlaka.Text = Frm.Result(0).SurucuAracPlaka
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtAracPlaka_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAracPlaka.ButtonClick
        Try
            ' Errors in the plate picker are discarded without a message.
            Dim Frm As New ObredexForms.FrmListAracPlaka(True)
            If Frm.ShowDialog = DialogResult.OK Then
                txtAracPlaka.Text = Frm.Result(0).AracPlaka
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub secOzellikler_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secOzellikler.ButtonClick
        Try
            ' Negative row handles mean no data row is focused, so the button does nothing.
            If TeklifGridView1.FocusedRowHandle >= 0 Then
                Dim kod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
                Dim Cins As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKCINS").ToString.Trim
                ' Exit Try leaves the block without opening the dialog when the line has no stock
                ' code.
                If kod = "" Then
                    Exit Try
                Else
                    ' The dialog receives the shared DtOzellik table together with the line's
                    ' stock code and kind, so property edits for that line are made on this form's
                    ' table.
                    Dim Frm As New FrmOzellik(DtOzellik, kod, Cins)
                    Frm.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnBarHizmetBilgi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBarHizmetBilgi.ItemClick
        Try
            ' The Hizmet default is replaced whenever a stock code exists, because the line's code
            ' type is read below.
            Dim KODT As ObredexCommon.Obredex.Enums.Eta.KodTipi = ObredexCommon.Obredex.Enums.Eta.KodTipi.Hizmet
            Dim stokKod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            If stokKod = "" Then
                Msg.Mesaj("Lütfen Hizmet Seçimi Yapınız ...", True)
                Exit Try
            Else
                ' An empty code type on the line is treated as Stok; otherwise the stored text is
                ' converted to KodTipi.
                KODT = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString() = "", ObredexCommon.Obredex.Enums.Eta.KodTipi.Stok, TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString())
               ' In client mode nothing opens. Otherwise the card opens only for service-type
               ' lines, and only when the service module is enabled.
               If Islemler.Uygulama = Uygulama.Client Then
                ElseIf KODT = Eta.KodTipi.Hizmet Then
                    If (Islemler.Config(0).MdlHizmet) Then
                        Dim Frm = New ObredexForms.FrmHizmetKarti()
                        ' eski_hizmet loads the existing card for the line's code, and the card
                        ' opens non-modally so the quote stays editable.
                        Frm.eski_hizmet(stokKod)
                        Frm.Show()
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeniHizmetKart_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniHizmetKart.ItemClick
        Try
            If (Islemler.Config(0).MdlHizmet) Then
                Dim Frm = New ObredexForms.FrmHizmetKarti()
                ' yeni prepares an empty service card, independent of any grid row.
                Frm.yeni()
                Frm.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtKaporaDovizKodu_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKaporaDovizKodu.ButtonClick
        Try
            ' Only the currency code is copied to the deposit field, and errors are discarded.
            Dim frm As New ObredexForms.FrmListDovizKod()
            If frm.ShowDialog = DialogResult.OK Then
                txtKaporaDovizKodu.Text = frm.Result(0).DovKod
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOdemePlanHesapla_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOdemePlanHesapla.ItemClick
        Try
            Dim frm As New ObredexForms.FrmOdemePlanıHesapla()
            If frm.ShowDialog = DialogResult.OK Then
                ' The payment plan is filled for the form's source module with 0 before the
                ' calculated installments are added.
                UserOdemePlan1.Doldur(CInt(txtKaynak.EditValue), 0)
                For idx = 0 To frm.Result.Count - 1
                    ' Each new row is written by handle idx, so the n-th result lands in row n.
                    ' For example, three installments fill handles 0, 1 and 2. This relies on the
                    ' plan grid holding no earlier rows at that point.
                    UserOdemePlan1.GridViewOdemePlan.AddNewRow()
                    UserOdemePlan1.GridViewOdemePlan.SetRowCellValue(idx, "ODETIP", frm.Result(idx).OdemeSekli)
                    UserOdemePlan1.GridViewOdemePlan.SetRowCellValue(idx, "ODEDOVKOD", frm.Result(idx).DovKod)
                    UserOdemePlan1.GridViewOdemePlan.SetRowCellValue(idx, "ODEVADETAR", frm.Result(idx).OdemeTarihi)
                    UserOdemePlan1.GridViewOdemePlan.SetRowCellValue(idx, "ODETUTAR", frm.Result(idx).OdenecekTutar)
                    UserOdemePlan1.GridViewOdemePlan.SetRowCellValue(idx, "ODEACIKLAMA", frm.Result(idx).Aciklama)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CalcEditN2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CalcEditN2.ButtonClick
        Try
            ' Only the second button (index 1) looks up prices.
            If e.Button.Index = 1 Then
                If TeklifGridView1.FocusedRowHandle >= 0 Then
                    ' The header's account code is passed along with the stock code so that the
                    ' last purchase prices can be shown for that account.
                    Dim carKod As String = txtCarKod.Text.Trim
                    Dim stokKod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
                    Dim Cins As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKCINS").ToString.Trim
                    If stokKod = "" Then
                        Msg.Mesaj("Lütfen Önce Stok Seçimi Yapınız ...", True)
                        Exit Try
                    Else
                        ' In client mode the price lookup is skipped entirely.
                        If Islemler.Uygulama = Uygulama.Client Then
                        Else
                            ' FiyatTip.Alis, declared below, requests purchase prices rather than
                            ' sales prices.
                            Dim Frm As New ObredexStokForms.FrmStkSonFiyat(FiyatTip.Alis, carKod, stokKod)
                            If Frm.ShowDialog = DialogResult.OK Then
                                ' Both the currency price and its currency code go into the
                                ' focused row's purchase columns, so the price and its currency
                                ' stay paired.
                                TeklifGridView1.SetFocusedRowCellValue("TEKHARALISFIYAT", Frm.IResult(0).STKHARDOVFIYAT)
                                TeklifGridView1.SetFocusedRowCellValue("TEKHARALISDOVKOD", Frm.IResult(0).STKHARDOVKOD)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Members have explicit numeric values starting at 1, so integers stored or compared elsewhere
    ''' do not depend on member order.
    ''' </summary>
    Public Enum CariMuhasebeBilgi As Integer
        OdemeGun = 1
        OdemeSekli = 2
        TeslimatSekli = 3
    End Enum

    ''' <summary>
    ''' The values are set explicitly at 1 and 2. Alis is the value that CalcEditN2_ButtonClick
    ''' passes to the last-price form.
    ''' </summary>
    Public Enum FiyatTip As Integer
        Alis = 1
        Satis = 2
    End Enum

End Class
