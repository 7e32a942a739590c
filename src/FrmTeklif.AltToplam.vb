' Manages the line-item grid of the offer form: lot selection for stock lines, copying one header
' value to every line, and recomputing the local-currency and foreign-currency totals shown under
' the grid. AltToplam reads the amount, discount and VAT columns of each row. It writes the
' general discount and the VAT base and amount back into the row, fills the summary editors, and
' then calls AltToplamDoviz, which does the same in the foreign currency and binds a per-currency
' summary grid. Rows whose stock code is blank are skipped by the bulk edit and by both total
' passes, so placeholder rows never count. Deleting a row reruns AltToplam, and each handler
' catches its exceptions and passes them to Msg.Hata instead of letting them escape.
Imports DevExpress.XtraGrid
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Commands
Imports ObredexCommon.Obredex

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens the lot list for the focused line and writes the chosen lot code into TEKHARPARTINO.
    ''' </summary>
    Private Sub secPartiNo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secPartiNo.ButtonClick
        Try
            ' Negative handles are not data rows, for example group rows or the new-item row, so
            ' nothing is done for them.
            If TeklifGridView1.FocusedRowHandle < 0 Then Exit Sub
            ' An empty code type is read as 1. Only stock lines get the lot list; the others
            ' ignore the button.
            Dim KodTip As ObredexCommon.Obredex.Enums.Eta.KodTipi = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString().Trim() = "", Enums.Eta.KodTipi.Stok, CInt(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP")))
            Dim stkkod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString().Trim()

            If KodTip = Enums.Eta.KodTipi.Stok Then
                ' The dialog receives the trimmed stock code of the focused row, and it is
                ' disposed when the Using block ends whatever the outcome.
                Using formParti As New ObredexStokForms.FrmListParti(stkkod, True)
                    If formParti.ShowDialog = DialogResult.OK Then
                        ' Only an OK result changes the row, and only the first entry of Result is
                        ' used.
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARPARTINO", formParti.Result(0).PartiKod)
                    End If
                End Using
            End If


        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one header editor's value into the matching column of every line, after the user
    ''' confirms. The column is chosen by comparing the sender's Name with the names of five
    ''' editors, so the caller passes one of those controls.
    ''' </summary>
    Public Sub Degistir(sender As Object)
        Try
            Dim mesaj As String = ""
            Dim gelendeger As String = ""
            Dim fieldname As String = ""

            ' Each case rejects an empty editor with a message before anything is changed. It then
            ' sets three things: the value to copy, the grid column, and the text used in the
            ' confirmation question.
            Select Case sender.name
                Case txtDepo.Name
                    If txtDepo.Text = "" Then
                        Msg.Mesaj("Lütfen Depo Kodu Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    gelendeger = txtDepo.Text.Trim()
                    mesaj = "Depoları"
                    fieldname = "TEKHARDEPOKOD"

                Case txttermintarihi.Name
                    If txttermintarihi.EditValue Is Nothing Or txttermintarihi.Text = "" Then
                        Msg.Mesaj("Lütfen Termin Tarihi Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    ' The date is copied as the text form of the editor's EditValue, not as a date
                    ' object.
                    gelendeger = txttermintarihi.EditValue.ToString().Trim()
                    fieldname = "TEKHARTERMINTAR"
                    mesaj = "Termin Tarihlerini"

                Case txtDovKod.Name
                    If txtDovKod.EditValue Is Nothing Or txtDovKod.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kodu Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    gelendeger = txtDovKod.Text.Trim()
                    fieldname = "TEKHARDOVKOD"
                    mesaj = "Döviz Kodlarını"

                Case txtDovTur.Name
                    If txtDovTur.EditValue Is Nothing Or txtDovTur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Türü Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    gelendeger = txtDovTur.Text.Trim()
                    fieldname = "TEKHARDOVTUR"
                    mesaj = "Döviz Türlerini"

                Case txtDovKur.Name
                    If txtDovKur.EditValue Is Nothing Or txtDovKur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kuru Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    ' Unlike the other cases, the rate is taken from EditValue rather than the
                    ' trimmed Text, then converted to String.
                    gelendeger = txtDovKur.EditValue
                    fieldname = "TEKHARDOVKUR"
                    mesaj = "Döviz Kurlarını"
            End Select

            ' Rows are changed only when the question returns OK. Any other answer leaves the grid
            ' as it was.
            If Msg.Sor("Tüm " & mesaj & " Değiştirmek İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then
                For r As Integer = 0 To TeklifGridView1.DataRowCount - 1
                    Dim stkkod As String = TeklifGridView1.GetRowCellValue(r, "TEKHARSTKKOD").ToString().Trim()
                    ' Rows without a stock code are skipped, which matches how the total
                    ' calculations treat them.
                    If stkkod = "" Then Continue For
                    TeklifGridView1.SetRowCellValue(r, fieldname, gelendeger)
                    ' A currency code change is mirrored into the purchase currency column, but
                    ' only while that column is visible.
                    If fieldname = "TEKHARDOVKOD" Then
                        If colAlisDovkod.Visible = True Then
                            TeklifGridView1.SetRowCellValue(r, "TEKHARALISDOVKOD", gelendeger)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the local-currency totals. For example, take a row with TEKHARTUTAR 1000,
    ''' TEKHARINDTOP 100, a 10% general discount and 20% VAT. The net becomes 900, the general
    ''' discount is 90, the net drops to 810 and VAT is 162. The editors then show goods 1000,
    ''' discounts 190, subtotal 810, VAT 162, grand total 972 and line discounts 100.
    ''' </summary>
    Public Sub AltToplam()

        Try

            Dim AraToplam As Decimal = 0,
                KdvToplam As Decimal = 0,
                GenelSatirToplam As Decimal = 0,
                IndirimTopTutar As Decimal = 0,
                KalemIskontoDahilToplam As Decimal = 0
            ' An empty percent is read as 0, which turns off the general discount step for every
            ' row.
            Dim IskontoYuzde As Decimal = If(txtIskontoYuzde.EditValue.ToString().Trim() = "", 0, txtIskontoYuzde.EditValue)
            Dim IskontoTutar As Decimal = If(txtIskontoTutar.EditValue Is Nothing, 0, txtIskontoTutar.EditValue)
            Dim genelIndirimtopTutari As Decimal = 0

            ' Every numeric cell below follows one rule: a blank cell counts as 0, and anything
            ' else goes through CDec.
            For satir As Integer = 0 To TeklifGridView1.DataRowCount - 1
                Dim hrkstkkod As String = TeklifGridView1.GetRowCellValue(satir, "TEKHARSTKKOD").ToString().Trim()

                If hrkstkkod.Length = 0 Then Continue For

                ' The line discount goes into two sums. IndirimTopTutar also collects the general
                ' discount later on, while genelIndirimtopTutari keeps line discounts only.
                IndirimTopTutar += If(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim()))
                genelIndirimtopTutari += If(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim())) 'tutarı genel iskonto yüzesinden indirim kalemi duşülmemiş toplam tutarı ayrıca tutalım. İyzde Toplama dahil olamaz

                ' The goods total is the gross sum of line amounts, before any discount.
                AraToplam += If(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim()))


                Dim hrkMiktar As Decimal = If(TeklifGridView1.GetRowCellValue(satir, "TEKHARMIKTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARMIKTAR").ToString().Trim()))
                Dim hrkTutar As Decimal = If(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim()))
                Dim hrkindTopPorc As Decimal = If(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim()))

                ' The row's working amount starts as the gross amount minus its line discount. The
                ' general percent is then applied to that net figure, not to the gross one.
                If hrkindTopPorc > 0 Then
                    hrkTutar -= hrkindTopPorc
                End If

                ' The general discount is computed per row on the discounted amount. It is added
                ' to the discount total and stored back in the row as both percent and amount.
                If IskontoYuzde <> 0 Then
                    Dim hrkGenIndTutari As Decimal = ((hrkTutar * IskontoYuzde) / 100)
                    IndirimTopTutar += hrkGenIndTutari
                    hrkTutar -= hrkGenIndTutari
                    ' YanBekle is set only while these cells are written, and the same pattern
                    ' surrounds every grid write in this file.
                    YanBekle = True
                    TeklifGridView1.SetRowCellValue(satir, "TEKHARGENINDYUZ", IskontoYuzde)
                    TeklifGridView1.SetRowCellValue(satir, "TEKHARGENINDTOP", hrkGenIndTutari)
                    YanBekle = False
                End If

                Dim KDVMatrah As Decimal = 0, hrkKdvTutar As Decimal = 0


                ' VAT is calculated on the amount left after both discounts.
                Dim hrkkdvyuz As Decimal = If(TeklifGridView1.GetRowCellValue(satir, "TEKHARKDVYUZ").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARKDVYUZ").ToString().Trim()))

                ' For a zero or negative rate, the row's VAT base and VAT amount are both written
                ' as 0.
                If hrkkdvyuz > 0 Then
                    hrkKdvTutar = (hrkTutar * hrkkdvyuz) / 100
                    KDVMatrah = hrkTutar
                End If


                Dim bf_ As Boolean = False
                YanBekle = True
                ' The row cells get values formatted with two decimals, while KdvToplam adds up
                ' the unrounded amounts. The summed rows can therefore differ slightly from the
                ' total.
                TeklifGridView1.SetRowCellValue(satir, "TEKHARKDVMATRAH", KDVMatrah.ToString("n2"))
                TeklifGridView1.SetRowCellValue(satir, "TEKHARKDVTUTAR", hrkKdvTutar.ToString("n2"))
                KdvToplam += hrkKdvTutar
                YanBekle = False
                GenelSatirToplam += If(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARTUTAR").ToString().Trim())) - If(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(satir, "TEKHARINDTOP").ToString().Trim()))

            Next


            ' The summary editors are filled only after the loop has seen every row.
            txtMalToplami.EditValue = AraToplam
            txtIndirimToplami.EditValue = IndirimTopTutar
            ' The subtotal and the grand total both subtract the combined line and general
            ' discounts from the gross goods total.
            txtAraToplam.EditValue = AraToplam - IndirimTopTutar
            txtKdvTutari.EditValue = KdvToplam
            txtGenelToplam.EditValue = KdvToplam + (AraToplam - IndirimTopTutar)
            ' This editor shows the line discounts without the general discount part.
            txtKalamIndirimiDahilToplam.EditValue = genelIndirimtopTutari
            ' The foreign-currency totals are always rebuilt from the same grid once the local
            ' ones are done.
            AltToplamDoviz()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes the totals in the foreign currency from TEKHARDOVTUTAR and the five cascading
    ''' discount percents. It writes each row's net unit price and binds a per-currency summary to
    ''' GridControl2. For example, take an amount of 200 with 10% and 5% discounts. The net is
    ''' 200×0.90×0.95 = 171, so the discount is 29.
    ''' </summary>
    Public Sub AltToplamDoviz()


        Try
            Dim dovAraToplam As Decimal = 0
            Dim dovKDVToplam As Decimal = 0
            Dim dovGenelSatirToplam As Decimal = 0
            Dim dovIndirimTopTutar As Decimal = 0
            Dim dovGenelIndirimTopTutar As Decimal = 0
            Dim dovKur As Decimal = 0
            Dim dovNetFiyat As Decimal = 0
            Dim dovToplamNetFiyat As Decimal = 0
            Dim KalemIndTutari As Decimal = 0
            Dim dovKalemIskontoDahilToplam As Decimal = 0


            Dim hesapla As New Calculate.Toplamlar
            Dim dovValues As New List(Of Calculate.Toplamlar.DovValues)
            Dim iskYuzTutari As Decimal = 0

            ' An empty header percent is read as 0, the same way as in AltToplam.
            Dim IskontoYuzde As Decimal = If(txtIskontoYuzde.EditValue.ToString().Trim() = "", 0, txtIskontoYuzde.EditValue)
            Dim IskontoTutar As Decimal = If(txtIskontoTutar.EditValue Is Nothing, 0, txtIskontoTutar.EditValue)

            Dim genelIndirimTotalTutari As Decimal = 0
            Dim hrkdovkod As String = ""
            Dim KalemDovToplamIndirim As Decimal = 0


            For hr As Integer = 0 To TeklifGridView1.DataRowCount - 1
                ' Only emptiness matters here. The variable gets the length of the code as text,
                ' not the code itself, and serves only to skip rows without a currency code.
                hrkdovkod = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVKOD").ToString().Trim().Length = 0, "", TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVKOD").ToString().Trim().Length)
                If hrkdovkod.Length = 0 Then Continue For
                Dim hrkstkkod As String = TeklifGridView1.GetRowCellValue(hr, "TEKHARSTKKOD").ToString().Trim()
                If hrkstkkod.Length = 0 Then Continue For

                dovIndirimTopTutar += If(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim()))
                genelIndirimTotalTutari += If(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim()))

                ' The rate is read again for every row, and a row with no rate gets 0.
                dovKur = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVKUR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVKUR").ToString().Trim()))
                dovAraToplam += If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim()))


                Dim hrkmiktar As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARMIKTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARMIKTAR").ToString().Trim()))
                Dim hrkdovfiyat As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVFIYAT").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVFIYAT").ToString().Trim()))
                Dim hrkDovTutar As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim()))
                Dim hrkindTutari1 As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ1").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ1").ToString().Trim()))
                Dim hrkindTutari2 As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ2").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ2").ToString().Trim()))
                Dim hrkindTutari3 As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ3").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ3").ToString().Trim()))
                Dim hrkindTutari4 As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ4").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ4").ToString().Trim()))
                Dim hrkindTutari5 As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ5").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARISKYUZ5").ToString().Trim()))

                ' The five percents are applied one after another, each on what the previous one
                ' left, so 10% and 5% remove 14.5%, not 15%. The result is the net line amount.
                KalemIndTutari = (hrkDovTutar * ((100 - hrkindTutari1) / 100) * ((100 - hrkindTutari2) / 100) * ((100 - hrkindTutari3) / 100) * ((100 - hrkindTutari4) / 100) * ((100 - hrkindTutari5) / 100))


                ' The same cascade is applied to the unit price. Rows with a zero price keep their
                ' stored net price unchanged.
                If hrkdovfiyat <> 0 Then
                    dovToplamNetFiyat = (hrkdovfiyat * ((100 - hrkindTutari1) / 100) * ((100 - hrkindTutari2) / 100) * ((100 - hrkindTutari3) / 100) * ((100 - hrkindTutari4) / 100) * ((100 - hrkindTutari5) / 100))
                    YanBekle = True
                    TeklifGridView1.SetRowCellValue(hr, "TEKHARDOVNETFIYAT", dovToplamNetFiyat.ToString("n2"))
                    YanBekle = False
                End If
                ' This sum collects discount amounts, not line totals. The general discount is
                ' added to it further down, and the result is shown as the currency discount
                ' total.
                dovGenelSatirToplam += hrkDovTutar - KalemIndTutari

                Dim hrkDovMatrah As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim()))
                Dim hrkindTopTutarDov As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim()))

                ' TEKHARINDTOP is a local-currency amount, so it is divided by the row's rate. A
                ' rate of 0 is treated as 1 to avoid dividing by zero. For example, 58 at a rate
                ' of 2 becomes 29.
                hrkindTopTutarDov = hrkindTopTutarDov / If(dovKur = 0, 1, dovKur)

                If hrkindTopTutarDov > 0 Then
                    hrkDovMatrah -= hrkindTopTutarDov
                End If

                ' The general percent is applied to the currency base that is left after the line
                ' discount. Continuing the example with 10%, 17.1 comes off 171, leaving 153.9,
                ' and 17.1 is added to the discount sum.
                If IskontoYuzde <> 0 Then
                    Dim hrkIskontoYuzTutari As Decimal = ((hrkDovMatrah * IskontoYuzde) / 100)
                    dovGenelSatirToplam += hrkIskontoYuzTutari
                    hrkDovMatrah -= hrkIskontoYuzTutari
                End If

                Dim hrkkdvyuz As Decimal = If(TeklifGridView1.GetRowCellValue(hr, "TEKHARKDVYUZ").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARKDVYUZ").ToString().Trim()))
                ' VAT is taken from the reduced base: 20% of 153.9 gives 30.78. A blank rate gives
                ' no VAT.
                Dim hrkDovKdvTutar As Decimal = (hrkDovMatrah * (hrkkdvyuz / 100))

                Dim hrkGenelToplamDov As Decimal = hrkDovMatrah
                Dim bftoplam1 As Boolean = False

                YanBekle = True
                dovKDVToplam += hrkDovKdvTutar
                YanBekle = False


                ' Each counted row adds quantity, unit price, rate and the real currency code to
                ' the list that CalculateDoviz groups for the summary grid.
                dovValues.Add(New Calculate.Toplamlar.DovValues With {.Miktar = hrkmiktar, .DovFiyat = hrkdovfiyat, .DovKur = dovKur, .DovKod = TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVKOD").ToString().Trim()})


                KalemDovToplamIndirim += If(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARDOVTUTAR").ToString().Trim())) - If(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim() = "", 0, CDec(TeklifGridView1.GetRowCellValue(hr, "TEKHARINDTOP").ToString().Trim()))
            Next

            ' The goods total is the gross currency sum. The subtotal is that sum minus the
            ' collected discounts, and the grand total adds VAT to the subtotal.
            txtDovMalToplami.EditValue = dovAraToplam
            txtDovIndirimToplami.EditValue = dovGenelSatirToplam
            txtDovAraToplam.EditValue = dovAraToplam - dovGenelSatirToplam
            txtDovKdvTutari.EditValue = dovKDVToplam
            txtDovGenelToplam.EditValue = dovKDVToplam + (dovAraToplam - dovGenelSatirToplam)
            ' The column field names are passed along with the rows, so the result fits the
            ' columns of GridControl2.
            GridControl2.DataSource = hesapla.CalculateDoviz(dovValues, New Calculate.Toplamlar.DovFieldName With {.DovKodFielName = colDovKod.FieldName, .DovKurFielName = colDovkur.FieldName, .DovTutarFielName = colDovTutar.FieldName})

            dovValues.Clear()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row to the line grid through the shared ArayaSatir helper.
    ''' </summary>
    Private Sub btnSatirEkle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatirEkle.ItemClick
        Try
            ObredexCommon.Obredex.Views.Grid.ArayaSatir(TeklifGridView1)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused line and recomputes the totals. Nothing happens when the focus is not on
    ''' a data row.
    ''' </summary>
    Private Sub btnSatirSil_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatirSil.ItemClick
        Try
            Try
                If TeklifGridView1.FocusedRowHandle >= 0 Then
                    TeklifGridView1.DeleteRow(TeklifGridView1.FocusedRowHandle)
                    ' Without this call, the summary editors would still include the deleted row.
                    AltToplam()
                End If
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resizes every grid column to fit its content.
    ''' </summary>
    Private Sub btnOtomatikGenislik_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOtomatikGenislik.ItemClick
        Try
            TeklifGridView1.BestFitColumns()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the DevExpress column customization window, where columns can be hidden or shown
    ''' again.
    ''' </summary>
    Private Sub btnSutunSecimi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSutunSecimi.ItemClick
        Try
            TeklifGridView1.ShowCustomization()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
