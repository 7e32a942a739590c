' Handles the quote form's ribbon buttons and grid events. It opens stock screens for the focused
' line and moves between stored quotes. It fills line cells from lookup dialogs and hands the
' saved lines over to purchasing. The shared flag Bekle marks unsaved work: cell edits and row
' deletions set it, navigation asks before discarding it, and the purchasing handover refuses to
' run while it is set. The navigation handler and the purchasing handover both work on the form's
' connection Baglan, which each closes if open and then reopens.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Olay"
    ''' <summary>
    ''' Opens the stock card for the focused line's stock code, which must not be empty. A DBNull
    ''' cell reads as "" through ToString, so it gets the prompt instead of an error.
    ''' </summary>
    Private Sub btnBarUrunBilgi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBarUrunBilgi.ItemClick
        Try
            Dim KODTIP As Enums.Eta.KodTipi = Enums.Eta.KodTipi.STOK
            Dim STKKOD As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            If STKKOD = "" Then
                Msg.Mesaj("Lütfen Stok & Hizmet Seçimi Yapınız ...", True)
                Exit Sub
            End If
            ' An empty type text falls back to STOK. Any other text is converted to the enum, and
            ' if the conversion fails the Catch reports it, which makes the STOK default set above
            ' matter only when the cell is empty.
            KODTIP = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString = "", Enums.Eta.KodTipi.STOK, TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString)
            ' Under NorlaRio nothing opens. Elsewhere a stock card opens only when the product
            ' module is enabled, and service lines open nothing.
            If Islemler.Uygulama = Enums.Uygulama.NorlaRio Then
            Else
                Select Case KODTIP
                    Case Enums.Eta.KodTipi.STOK
                        If Islemler.Config(0).MdlUrun = True Then
                            Dim Frm As New ObredexStokForms.FrmStkKart
                            ' The card is loaded with the existing stock code before it is shown.
                            Frm.Eski_stok(STKKOD)
                            Frm.Show()
                        End If
                    Case Enums.Eta.KodTipi.HIZMET
                End Select
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all four navigation buttons. The clicked item's Name picks the query, and
    ''' every query is limited to records whose TEKFISKAYNAK matches the source shown in txtKaynak.
    ''' </summary>
    Private Sub btnSonraki_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSonraki.ItemClick, btnOnceki.ItemClick, btnSon.ItemClick, btnIlk.ItemClick
        Try
            Try
                ' With no record loaded (empty text or "0") there is no current id to navigate
                ' from, so nothing happens.
                If txtrefno.Text = "" Or txtrefno.Text = "0" Or txtrefno.Text Is Nothing Then
                    Exit Sub
                End If
                ' Bekle means the screen holds unsaved changes. Only an OK answer lets navigation
                ' go on and drop them; any other answer keeps the current record.
                If Bekle = True Then
                    If Msg.Sor(Msg.AskAdd, True) = Windows.Forms.DialogResult.OK Then
                    Else
                        Exit Sub
                    End If
                End If

                Dim Ref As String = ""
                Dim PlasyerFiltre As String = ""
                ' The shared komut may still carry parameters from an earlier use, and a repeated
                ' name such as @REFNO would make the query fail.
                komut.Parameters.Clear()
                ' For non-admin users, when the salesperson restriction is on, the filter keeps
                ' only records whose TEKFISSATKOD belongs to a user in the same non-empty
                ' department who is the current user, has a higher KULSEVNO, or has an equal
                ' KULSEVNO when that department's DEPESSEVGORFLAG is 1. Example: a level-2 user
                ' sees their own and level-3 colleagues' quotes, and level-2 peers only with the
                ' flag set.
                If Islemler.KulInfo.KULYONETICI <> 1 Then
                    If Params.ParamList.Teklif.GPlasiyerErisimKisitlama = 1 Then
                        ' The COLLATE clause gives the comparison between user codes from the
                        ' master database and the company's salesperson codes a single collation.
                        PlasyerFiltre = PlasyerFiltre & " AND TEKFISSATKOD IN (
                        SELECT T1.KULKOD COLLATE Turkish_CI_AS
                        FROM " & Islemler.MasterName & "..TKULDETAY T1 WITH(NOLOCK)
                        WHERE T1.KULDEPARTMAN = @KULDEPARTMAN
                        AND T1.KULDEPARTMAN <> ''
                        AND (
                            T1.KULKOD = @KULKOD
                            OR T1.KULSEVNO > @KULSEVNO
                            OR (
                                ISNULL((SELECT TOP 1 DEPESSEVGORFLAG FROM " & Islemler.MasterName & "..TKULDEPARTMAN WITH(NOLOCK)
                                        WHERE DEPADI = T1.KULDEPARTMAN), 0) = 1
                                AND T1.KULSEVNO = @KULSEVNO
                            )
                        ))"
                        ' Appending "" turns a Nothing value into an empty string before it
                        ' becomes a parameter.
                        komut.Parameters.AddWithValue("@KULDEPARTMAN", Islemler.KulDepartman & "")
                        komut.Parameters.AddWithValue("@KULKOD", Islemler.KulKod & "")
                        komut.Parameters.AddWithValue("@KULSEVNO", Islemler.KulSevNo)
                    End If
                End If

                ' The connection is closed if already open and then reopened, so the reader below
                ' always starts on a freshly opened connection.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                komut.Connection = Baglan
                komut.Parameters.AddWithValue("@REFNO", txtrefno.Text.ToString.Trim)
                komut.Parameters.AddWithValue("@KAYNAK", txtKaynak.EditValue & "")
                ' Next and previous use a strict > or < on the current id with ascending or
                ' descending order, which yields the nearest neighbour. First and last ignore the
                ' current id. Example: with ids 5, 8 and 12 for the same source and 8 loaded, next
                ' gives 12, previous 5, first 5 and last 12.
                If e.Item.Name = btnSonraki.Name Then
                    komut.CommandText = "select TOP 1 TEKFISID from  " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) WHERE TEKFISID>@REFNO AND TEKFISKAYNAK=@KAYNAK " & PlasyerFiltre & "  ORDER BY TEKFISID ASC"
                ElseIf e.Item.Name = btnOnceki.Name Then
                    komut.CommandText = "select TOP 1 TEKFISID from  " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) WHERE TEKFISID<@REFNO AND TEKFISKAYNAK=@KAYNAK " & PlasyerFiltre & "  ORDER BY TEKFISID DESC"
                ElseIf e.Item.Name = btnIlk.Name Then
                    komut.CommandText = "select TOP 1 TEKFISID from  " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) WHERE  TEKFISKAYNAK=@KAYNAK " & PlasyerFiltre & " ORDER BY TEKFISID ASC"
                ElseIf e.Item.Name = btnSon.Name Then
                    komut.CommandText = "select TOP 1 TEKFISID from  " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) WHERE  TEKFISKAYNAK=@KAYNAK " & PlasyerFiltre & "  ORDER BY TEKFISID DESC"
                End If
                Dim DR As SqlDataReader = komut.ExecuteReader
                ' Only the first row matters, because each query asks for TOP 1.
                If DR.Read() Then
                    Ref = DR.Item("TEKFISID").ToString.Trim
                    DR.Close()
                Else
                    DR.Close()
                End If
                DR.Close()
                ' Cleared again so the next user of komut starts with no parameters.
                komut.Parameters.Clear()

                ' No neighbour was found (for example pressing next on the last record), so the
                ' current record stays on screen.
                If Ref = "" Then
                    Msg.Mesaj("Teklif Fişi Bulunamadı ...", True)
                    Exit Sub
                End If
                Eski(Ref)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the stock detail screen for the focused line under the same application and
    ''' product-module conditions as the stock card. A negative handle means no data row is focused,
    ''' and then nothing happens.
    ''' </summary>
    Private Sub btnDetay_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDetay.ItemClick
        Try
            If TeklifGridView1.FocusedRowHandle >= 0 Then
                ' Same type rule as the stock card handler: empty text means STOK.
                Dim KODTIP As Enums.Eta.KodTipi = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString = "", Enums.Eta.KodTipi.STOK, TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString)
                Dim STKKOD As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
                If STKKOD = "" Then
                    Msg.Mesaj("Lütfen Stok & Hizmet Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                If Islemler.Uygulama = Enums.Uygulama.NorlaRio Then
                Else
                    Select Case KODTIP
                        Case Enums.Eta.KodTipi.HIZMET
                        Case Enums.Eta.KodTipi.STOK
                            If Islemler.Config(0).MdlUrun = True Then
                                Dim Frm As New ObredexStokForms.FrmDetayStk(STKKOD)
                                Frm.Show()
                            End If
                    End Select
                End If
            Else

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Only editor button 0 acts. It opens the price list for the line's stock and writes the price
    ''' number of the first returned entry into the line's price type cell.
    ''' </summary>
    Private Sub secFiyatTip_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secFiyatTip.ButtonClick
        Try

            Dim STKFIYLST As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARFIYTIP").ToString.Trim
            Dim STKKOD As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            Dim STKCINS As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKCINS").ToString.Trim
            ' A line without a stock code has no prices to list.
            If STKKOD = "" Then
                Msg.Mesaj("Lütfen Önce Stok Seçimi Yapınız ...", True)
                Exit Sub
            End If
            If Islemler.Uygulama = Enums.Uygulama.NorlaRio Then
            Else
                If e.Button.Index = 0 Then
                    Dim Frm As New ObredexForms.FrmListStkFiyat(STKKOD)
                    If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYTIP", Frm.Result(0).StkFiyNo)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Puts focus on the first visible column of the first row (handle 0). Errors, such as an empty
    ''' grid, are silently ignored.
    ''' </summary>
    Private Sub BarButtonItem8_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Try
            TeklifGridView1.FocusedColumn = TeklifGridView1.VisibleColumns(0)
            TeklifGridView1.FocusedRowHandle = 0
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Home inside a cell editor jumps to the first visible column and keeps the current row.
    ''' </summary>
    Private Sub GridControl1_EditorKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl1.EditorKeyDown
        Try
            If e.KeyCode = Keys.Home Then
                TeklifGridView1.FocusedColumn = TeklifGridView1.VisibleColumns(0)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves the barcode, equivalent-code and similar-code editors. The focused
    ''' column's field name decides which lookup opens, and the chosen code is written back into
    ''' that same column on the focused row.
    ''' </summary>
    Private Sub secOzdesKod_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secBarkod.ButtonClick, secOzdesKod.ButtonClick, secBenzerKod.ButtonClick
        Try
            Dim Cinsi As String = TeklifGridView1.FocusedColumn.FieldName
            Dim STKKOD As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            Dim dtp As Enums.Eta.StokDetayTip
            If Cinsi = "TEKHAROZDESKOD" Then
                dtp = Enums.Eta.StokDetayTip.OzdesKod
            ElseIf Cinsi = "TEKHARBENZERKOD" Then
                dtp = Enums.Eta.StokDetayTip.BenzerKod
            ElseIf Cinsi = "TEKHARBARKOD" Then
                ' Barcodes come from their own list dialog, and the first selected barcode is
                ' written to the cell.
                Dim Frm As New ObredexStokForms.FrmListStkBarkod(STKKOD, True)
                If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARBARKOD", Frm.Result(0).BarkodKod.ToString)
                End If
                ' Returning here keeps the barcode case away from the detail-code dialog below.
                Exit Sub
            End If
            ' The equivalent and similar codes share one dialog, told apart by the detail type
            ' chosen above.
            Dim Frm2 As New ObredexStokForms.FrmListStkDet(STKKOD, dtp, True)
            If Frm2.ShowDialog = Windows.Forms.DialogResult.OK Then
                TeklifGridView1.SetFocusedRowCellValue(Cinsi, Frm2.Result(0).DetayKod.ToString)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the invoice address when the address number changes. While AdrBekle is True the
    ''' change is ignored, so code that sets that flag can fill the field without a reload.
    ''' </summary>
    Private Sub txtAdresNoFat_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresNoFat.EditValueChanged
        Try
            Dim CarKod As String = txtCarKod.Text.Trim
            Dim AdresNoFat As String = txtAdresNoFat.EditValue
            If AdrBekle = True Then Exit Sub
            FaturaAdresGetir(CarKod, AdresNoFat, txtMusteriTip.SelectedItem)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The stock balance panel follows the focused row. When no data row is focused it is given an
    ''' empty code.
    ''' </summary>
    Private Sub TeklifGridView1_FocusedRowObjectChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles TeklifGridView1.FocusedRowObjectChanged
        Try
            If TeklifGridView1.FocusedRowHandle >= 0 Then
                UserStokBakiye1.Getir(TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim)
            Else
                UserStokBakiye1.Getir("")
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' When a row is about to be deleted, the balance panel is refreshed for the focused row and
    ''' AltToplam is called. Errors are swallowed.
    ''' </summary>
    Private Sub TeklifGridView1_RowDeleting(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletingEventArgs) Handles TeklifGridView1.RowDeleting
        Try
            If TeklifGridView1.FocusedRowHandle >= 0 Then
                UserStokBakiye1.Getir(TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim)
            Else
                UserStokBakiye1.Getir("")
            End If
            AltToplam()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The approve/reject dialog opens only if Yetki.Teklif grants the approval permission. It
    ''' receives the quote number, the current time and the source.
    ''' </summary>
    Private Sub btnTeklifOnay_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTeklifOnay.ItemClick
        Try
            If Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.TeklifOnayRed, True) = False Then Exit Sub
            Dim frm As New FrmTeklifOnayRed(txtrefno.Text.Trim, Now, txtKaynak.EditValue)
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes 1-based row numbers into the row indicator, so handle 0 shows "1". Negative handles
    ''' keep their default text.
    ''' </summary>
    Sub indicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles TeklifGridView1.CustomDrawRowIndicator
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If e.Info.IsRowIndicator And e.RowHandle >= 0 Then
                e.Info.DisplayText = (e.RowHandle + 1).ToString
                Dim DR As Boolean = False
                e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            End If
        Catch ex As Exception
            ' Drawing errors are shown as plain message text.
            Msg.Mesaj(ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Every cell edit marks the form unsaved (Bekle) and the grid changed (GridDegisim). Both
    ''' flags are set before the YanBekle check, so edits made while YanBekle is True still count as
    ''' unsaved; only the YanTopla call is skipped.
    ''' </summary>
    Private Sub TeklifGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles TeklifGridView1.CellValueChanged
        Try
            Bekle = True
            GridDegisim = True
            If YanBekle = True Then Exit Sub
            YanTopla(sender, e)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Moves keyboard focus into the grid at the first visible column and opens its editor on the
    ''' current row.
    ''' </summary>
    Private Sub btnGridFocus_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGridFocus.ItemClick
        Try
            TeklifGridView1.FocusedColumn = TeklifGridView1.VisibleColumns(0)
            TeklifGridView1.Focus()
            TeklifGridView1.ShowEditor()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub TeklifGridView1_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles TeklifGridView1.RowDeleted
        Try
            ' A deleted row marks the grid changed and the form unsaved.
            Bekle = True
            GridDegisim = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hands the quote lines to purchasing. The handover is refused if a TTEKSAT row already exists
    ''' for this quote or if the screen is unsaved. After confirmation it writes one TTEKSAT row per
    ''' line with a stock code, plus an activity record, inside one transaction.
    ''' </summary>
    Private Sub btnDisTicaret_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisTicaret.ItemClick
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Cmd.CommandText = "SELECT TOP 1 TEKSATID FROM  " & Islemler.SirketName & "..TTEKSAT WITH(NOLOCK) WHERE TEKSATTEKFISID=@TEKFISID"
            Cmd.Parameters.AddWithValue("@TEKFISID", txtrefno.Text.Trim)
            ' ExecuteScalar gives Nothing when no row exists, and in Visual Basic Nothing equals
            ' "" in a string comparison, so a quote with no earlier handover goes on.
            Dim rfno As String = Cmd.ExecuteScalar
            If rfno = "" Then
            Else
                Msg.Mesaj("Bu Teklif Üzerinde Daha Önce Araştırma Yapılmış ...", True)
                Exit Sub
            End If
            ' The lines are read from the grid, so unsaved edits would be sent without being
            ' stored. The user must save first.
            If Bekle = True Then
                Msg.Mesaj("Ekrandaki Bilgi Kayıt Edilmemiş." & vbNewLine & "Lütfen Önce Kayıt Yapınız ...", True)
                Exit Sub
            End If
            If Msg.Sor("Lütfen Dikkat Satınalma Araştırmayı Tamamlayana Kadar Teklif Üzerinde Değişiklik Yapılamayacak." & vbNewLine & "Yinede İşleme Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                ' The inserts run in one transaction, and Cmd is passed on to the activity manager
                ' as well, so a failure anywhere leaves no partial handover.
                Dim Trans As SqlTransaction = Baglan.BeginTransaction
                Cmd.Transaction = Trans
                Try
                    ' DataRowCount counts data rows only, so indexes 0 to count-1 are valid row
                    ' handles. Lines without a stock code are skipped.
                    For i As Integer = 0 To TeklifGridView1.DataRowCount - 1
                        Dim STKKOD As String = TeklifGridView1.GetRowCellValue(i, "TEKHARSTKKOD").ToString.Trim
                        If STKKOD = "" Then Continue For
                        Dim HARID As String = TeklifGridView1.GetRowCellValue(i, "TEKHARID").ToString.Trim
                        Dim HARSIRANO As String = TeklifGridView1.GetRowCellValue(i, "TEKHARSIRANO").ToString.Trim
                        Dim STKCINS As String = TeklifGridView1.GetRowCellValue(i, "TEKHARSTKCINS").ToString.Trim
                        Dim STKBRM As String = TeklifGridView1.GetRowCellValue(i, "TEKHARSTKBRM").ToString.Trim
                        Dim STKFIYAT As Decimal = If(TeklifGridView1.GetRowCellValue(i, "TEKHARFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(i, "TEKHARFIYAT").ToString.Trim)
                        ' An empty quantity becomes 0 before it is formatted through
                        ' Con.DecimalToSting for the parameter.
                        Dim STKMIKTAR As Decimal = If(TeklifGridView1.GetRowCellValue(i, "TEKHARMIKTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(i, "TEKHARMIKTAR").ToString.Trim)
                        Cmd.CommandText = "INSERT INTO TTEKSAT(TEKSATHARID,TEKSATHARSIRANO,TEKSATTEKFISID,TEKSATSTKKOD,TEKSATMIKTAR," & vbNewLine & "TEKSATSTKCINS,TEKSATSTKBRM) VALUES(@HARID,@HARSIRANO,@TEKFISID,@STKKOD,@MIKTAR,@STKCINS,@STKBRM)"
                        ' Cmd is reused for each row and still holds the earlier @TEKFISID, so its
                        ' parameters are cleared before each insert is filled.
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddWithValue("@HARID", HARID)
                        Cmd.Parameters.AddWithValue("@HARSIRANO", HARSIRANO)
                        Cmd.Parameters.AddWithValue("@TEKFISID", txtrefno.Text.Trim)
                        Cmd.Parameters.AddWithValue("@STKKOD", STKKOD)
                        Cmd.Parameters.AddWithValue("@MIKTAR", Con.DecimalToSting(STKMIKTAR))
                        Cmd.Parameters.AddWithValue("@STKCINS", STKCINS)
                        Cmd.Parameters.AddWithValue("@STKBRM", STKBRM)
                        Cmd.ExecuteNonQuery()
                    Next
                    Cmd.Parameters.Clear()
                    ' Parameters are cleared before Cmd is given to the activity manager.
                    Dim MAkt As New ObredexCommon.Obredex.Data.PrileZo.Manage.ManageAktivite(Cmd, Islemler.SirketName)
                    ' The activity record links to the quote by its number, with the source as
                    ' module, and records the status "Satınalma Fiyat Bekliyor" stamped with the
                    ' current user and time.
                    Dim Aktivite As New ObredexCommon.Obredex.Data.PrileZo.MdlAktivite.Aktivite With
                            {
                                  .TEKAKTREFNO = txtrefno.Text.Trim,
                                  .TEKAKTSIRANO = 0,
                                  .TEKAKTKOD = "",
                                  .TEKAKTMODUL = txtKaynak.EditValue,
                                  .TEKAKTDURUMU = "Satınalma Fiyat Bekliyor",
                                  .TEKAKTTAR = Now,
                                  .TEKAKTEKLEMETAR = Now,
                                  .TEKAKTGUNCELLEMETAR = Now,
                                  .TEKAKTEKLEYEN = Islemler.KulKod,
                                  .TEKAKTGUNCELLEYEN = Islemler.KulKod,
                                  .TEKAKTHATIRLAT = False,
                                  .TEKAKTHATNOT = "",
                                  .TEKAKTHATTAR = Nothing,
                                  .TEKAKTTAMAM = False,
                                  .TEKAKTOKMESAJ = "",
                                  .TEKAKTNEDEN = 0,
                                  .TEKAKTNOT = ""
                             }
                    MAkt.InsertAktivite(Aktivite)
                    ' The commit comes only after every line and the activity were written.
                    Trans.Commit()
                    Msg.Mesaj("İşlem Başarıyla Tamamlandı ...", False)
                Catch ex As Exception
                    Try
                        ' A failing rollback is ignored so that the original error is the one
                        ' reported.
                        Trans.Rollback()
                    Catch exx As Exception
                    End Try
                    Msg.Hata(ex)
                End Try

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnCopy_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopy.ItemClick
        Try
            ' Copies the focused row through the shared grid helper. Errors are ignored.
            Views.Grid.CopyRow(TeklifGridView1)
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
