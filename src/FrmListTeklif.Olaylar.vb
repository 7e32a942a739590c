' Event handlers for a list form with a main grid (ListTeklifGridView1) and an item grid
' (HarTeklifGridView1). They cover export, printing, approval dialogs and a purchase price dialog,
' along with date display, row colouring, keyboard navigation and a preview toggle. Most handlers
' act on the focused main-grid row and read TEKFISID and, where needed, TEKFISKAYNAK from it.
' Handlers that query the database share the form's Baglan connection, closing it if it is open
' and then reopening it. Getir loads the data when the form is first shown and reloads it after
' the print flag is updated.
Imports System.ComponentModel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ObredexCommon
Imports ObredexForms
Imports ObredexOrderForms

Partial Public Class FrmListTeklif
    Inherits DevExpress.XtraEditors.XtraForm

    Public Class Result
        Public Property Id As Integer
    End Class



    ''' <summary>
    ''' Passes the main grid and its title to FrmExport, which handles the export; any error is
    ''' shown through Msg.Hata.
    ''' </summary>
    Private Sub btnFisDisaVer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFisDisaVer.ItemClick
        Try
            Dim frm As New FrmExport(ListTeklifGridView1, "Teklif Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub ListTeklifGridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles ListTeklifGridView1.CustomColumnDisplayText
        Try
            ' Null values and dates in year 1900 both show as blank, so a stored 1900-01-01
            ' appears empty while 2024-03-05 shows as is. If a value cannot be converted by CDate,
            ' the empty Catch leaves the default text.
            If e.Column.FieldName = "TEKFISVADETAR" Then e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            If e.Column.FieldName = "TEKFISGECERLILIKSURE" Then e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            If e.Column.FieldName = "TEKFISTESLIMATSURE" Then e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            ' Only the Teklif and SERVIS_FORMU modules check a print permission here; any other
            ' Modul value goes straight on.
            If Modul = ObredexCommon.Obredex.Enums.Moduller.Teklif Then If Yetki.Teklif(Obredex.Yetki.Teklif.Yazdir, True) = False Then Exit Sub
            If Modul = ObredexCommon.Obredex.Enums.Moduller.SERVIS_FORMU Then If Yetki.Servis(Obredex.Yetki.Servis.Yazdir, True) = False Then Exit Sub

            ' The shared connection is closed first because Open on an already open connection
            ' throws.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan

            Dim ModulNo As Integer = 0

            If ListTeklifGridView1.FocusedRowHandle >= 0 Then
                Dim TekFisKaynak As Integer = CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISKAYNAK").ToString.Trim)

                ' TEKFISKAYNAK chooses the design module; a source that is neither Teklif nor
                ' Servis leaves ModulNo at 0.
                If TekFisKaynak = Obredex.Enums.Moduller.Teklif Then ModulNo = Obredex.Enums.Design.Moduller.Teklif Else If TekFisKaynak = Obredex.Enums.Moduller.Servis Then ModulNo = Obredex.Enums.Design.Moduller.SatisSonrasiDestekTalebi

                ' The cell text is converted to Boolean, so it must read as "True" or "False";
                ' other text throws and the handler ends with an error message.
                Dim BasFlag As Boolean = ListTeklifGridView1.GetFocusedRowCellValue("TEKFISBASFLAG2").ToString
                ' The CInt round trip makes a non-integer TEKFISID throw before any dialog opens.
                Dim ReferansId As String = CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString)

                ' The template dialog gets the design module and the trimmed record id.
                Dim FrmSablon As New FrmListDizaynTip(ModulNo, ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim, "", "")

                If FrmSablon.ShowDialog = DialogResult.OK Then

                    ' The mark-as-printed prompt appears only after the template dialog returns OK
                    ' and only while BasFlag (from TEKFISBASFLAG2) is False.
                    If BasFlag = False Then
                        If Msg.Sor("Yazdırıldı Olarak İşaretlensin Mi ?", True) = DialogResult.OK Then
                            ' The company database name is concatenated into the SQL, while the
                            ' record id is passed as a parameter.
                            Komut.CommandText = "UPDATE  " & Islemler.SirketName & "..TTEKFIS SET TEKFISBASFLAG=1 WHERE TEKFISID=@TekFisId"
                            Komut.Parameters.AddWithValue("@TekFisId", ReferansId)
                            Komut.ExecuteNonQuery()
                            ' Reloads the list so the row reflects the new flag.
                            Getir()
                        End If
                    End If

                End If


            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub



    Private Sub ListTeklifGridView1_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles ListTeklifGridView1.RowStyle
        Try
            If e.RowHandle >= 0 Then
                Dim category As String = ListTeklifGridView1.GetRowCellDisplayText(e.RowHandle, "SONDURUM2").ToString().Trim()

                ' Colours depend on an exact match of the trimmed SONDURUM2 display text; any
                ' other status keeps the default appearance.
                If ListTeklifGridView1.GetRowCellDisplayText(e.RowHandle, "SONDURUM2").ToString().Trim() = "Onaylandı" Then e.Appearance.BackColor = Color.YellowGreen : e.Appearance.BackColor2 = Color.White
                If ListTeklifGridView1.GetRowCellDisplayText(e.RowHandle, "SONDURUM2").ToString().Trim() = "Red Edildi" Then e.Appearance.BackColor = Color.Salmon : e.Appearance.BackColor2 = Color.White
                If ListTeklifGridView1.GetRowCellDisplayText(e.RowHandle, "SONDURUM2").ToString().Trim() = "Onay / Red Bekliyor" Then e.Appearance.BackColor = Color.Yellow : e.Appearance.BackColor2 = Color.White

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnOnay_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOnay.ItemClick
        Try
            ' Without the Teklif approval permission the handler returns before opening anything.
            If Yetki.Teklif(Obredex.Yetki.Teklif.TeklifOnayVer, True) = False Then Exit Sub
            If ListTeklifGridView1.FocusedRowHandle >= 0 Then
                ' The approval dialog gets the record id, the current time and the source code
                ' taken from TEKFISKAYNAK.
                Dim frm As New FrmTeklifOnayRed(CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString), Now, CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISKAYNAK").ToString))
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub HarTeklifGridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles HarTeklifGridView1.CustomColumnDisplayText
        Try
            ' Applies the same blank-for-null-or-1900 rule to the item grid's TEKHARTERMINTAR
            ' column.
            If e.Column.FieldName = "TEKHARTERMINTAR" Then e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSatinalmaFiyat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatinalmaFiyat.ItemClick
        Try
            If ListTeklifGridView1.FocusedRowHandle >= 0 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim Komut As New SqlClient.SqlCommand
                Komut.Connection = Baglan
                ' Reads only the newest activity row (TOP 1 by TEKAKTTAR descending) for the
                ' current module and the focused record.
                Komut.CommandText = "select TOP 1 TEKAKTDURUMU from  " & Islemler.SirketName & "..TEKAKT  WHERE TEKAKTMODUL='" & CInt(Modul) & "' AND TEKAKTREFNO=@RefNo ORDER BY TEKAKTTAR DESC"
                Komut.Parameters.AddWithValue("@RefNo", ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim)
                Dim Dr As SqlClient.SqlDataReader = Komut.ExecuteReader
                ' If the record has no activity row, the reader is closed and nothing else
                ' happens.
                If Dr.Read Then
                    Dim Durum As String = Dr("TEKAKTDURUMU").ToString.Trim
                    ' The reader is closed before any dialog opens, because it holds the shared
                    ' connection.
                    Dr.Close()

                    Dim FrmSatInal As New FrmTekSatFiyat(CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim))
                    ' With the "Satınalma Fiyat Bekliyor" status the dialog opens directly, and
                    ' "Oluşturuldu" only shows a message. Any other status calls Gizle on the form
                    ' before showing it.
                    If Durum = "Satınalma Fiyat Bekliyor" Then

                        FrmSatInal.ShowDialog()

                    ElseIf Durum = "Oluşturuldu" Then
                        Msg.Mesaj("Lütfen Teklife Satınalma Fiyat Araştır Talimatı Oluşturun ...", True)
                        Exit Sub
                    Else

                        FrmSatInal.Gizle()
                        FrmSatInal.ShowDialog()

                        ' The connection is closed after the dialog only in this branch; the other
                        ' paths leave it open.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                    End If


                Else
                    Dr.Close()
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKalListeDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKalListeDisaVer.ItemClick
        Try
            ' Exports the item grid instead of the main grid, under its own title.
            Dim frm As New FrmExport(HarTeklifGridView1, "Teklif Kalem Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnServisTeklifOnay_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnServisTeklifOnay.ItemClick
        Try

            ' Uses the Servis approval permission but opens the same approval dialog as btnOnay.
            If Yetki.Servis(Obredex.Yetki.Servis.TeklifOnayVer, True) = False Then Exit Sub

            If ListTeklifGridView1.FocusedRowHandle >= 0 Then
                Dim frm As New FrmTeklifOnayRed(CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString), Now, CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISKAYNAK").ToString))
                frm.ShowDialog()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            ' Enter reuses the double-click handler, and Escape closes the form.
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Me.Close()
            ' Up on the first row removes focus. Down on the last data row wraps to the first row;
            ' the key is handled, so the grid does not move the focus on from there.
            If e.KeyCode = Keys.Up And ListTeklifGridView1.FocusedRowHandle = 0 Then ListTeklifGridView1.FocusedRowHandle = -1 : e.Handled = True
            If e.KeyCode = Keys.Down And ListTeklifGridView1.FocusedRowHandle = ListTeklifGridView1.DataRowCount - 1 Then ListTeklifGridView1.FocusedRowHandle = 0 : e.Handled = True
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' If the sender is not a CheckEdit, TryCast gives Nothing and the swallowed exception leaves
    ''' the preview unchanged.
    ''' </summary>
    Private Sub checkAciklamaGoster_CheckedChanged(sender As Object, e As System.EventArgs) Handles checkAciklamaGoster.CheckedChanged
        Try
            Dim item As DevExpress.XtraEditors.CheckEdit = TryCast(sender, DevExpress.XtraEditors.CheckEdit)

            If item.Checked = True Then
                ListTeklifGridView1.OptionsView.ShowPreview = True
            Else
                ListTeklifGridView1.OptionsView.ShowPreview = False
            End If

        Catch ex As Exception

        End Try

    End Sub


    Private Sub FrmListTeklif_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' Loads the data on Shown rather than Load, so the form is already visible while Getir
            ' runs.
            Getir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
