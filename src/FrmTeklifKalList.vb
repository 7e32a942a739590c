' Shows every line item of the offers that belong to one module (offer area or service area) in a
' DevExpress grid, together with header fields, audit log data and a few totals. The constructor
' restores the saved grid layout, applies the list settings and stores the module. It then runs,
' in order, the permission-based column visibility, the query, the caption loading and the lookup
' binding. YetkiKontrol and Liste both branch on Modul, so it must be assigned before they run.
' Double-click, Enter or the edit button open the focused row's offer in FrmTeklif, refresh reruns
' Liste, and export hands the grid view to an export dialog.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ObredexCommon.Islemler
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex


Public Class FrmTeklifKalList
    ''' <summary>
    ''' Built from the shared Command's connection string; Liste opens and closes it on each call
    ''' instead of keeping it open.
    ''' </summary>
    Public Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public Msg As New Editors.Messages(ApplicationName)
    Dim Modul As Enums.Moduller
    ''' <summary>
    ''' Permission checker for the logged-in user's permission code, consulted by YetkiKontrol and
    ''' Liste.
    ''' </summary>
    Dim Yetki As New Yetki.Controls(KulInfo.KULYETKIKOD, Command)
    Public Sub New(_Modul As Enums.Moduller)
        InitializeComponent()
        '---------------------------
        Dim Restore As New Editors.SaveRestore(LayoutPath, KulKod)
        Restore.EventObject(HarKalTeklifGridView1, Name)
        '---------------------------
        Dim Grid As New ObredexCommon.Obredex.Views.Grid(HarKalTeklifGridView1, BarManager1)
        Grid.ListeAyar(50, True)
        '---------------------------
        Modul = _Modul
        YetkiKontrol()
        ' Liste may return early when listing is not allowed; the grid then stays empty, but
        ' captions and lookups are still loaded.
        Liste()
        BaslikGetir()
        PlasiyerGetir()
        KullaniciGetir()
        colTEKHARKODTIP.ColumnEdit = New Data.Eta.Repository.KodTipGrid
    End Sub
    Sub PlasiyerGetir()
        Try
            ' Rows are matched on SATPLSKOD and shown by SATPLSUNVAN, so the column value is the
            ' code and the user sees the name.
            Me.secPlasiyer.DataSource = DtPlasiyerler
            Me.secPlasiyer.ValueMember = "SATPLSKOD"
            Me.secPlasiyer.DisplayMember = "SATPLSUNVAN"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Sub KullaniciGetir()
        Try
            ' Same pattern as PlasiyerGetir: the stored value is KULKOD and the displayed text is
            ' KULADI.
            Me.secKullanici.DataSource = DtKullanicilar
            Me.secKullanici.ValueMember = "KULKOD"
            Me.secKullanici.DisplayMember = "KULADI"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Public Sub YetkiKontrol()
        Try
            Dim GenelYetki As Boolean = False
            ' Starts False, so for any module other than the two cases below the price, currency,
            ' tax and discount columns are hidden.
            Dim SatirDovizYetki As Boolean = False
            '---------------------------------------------
            Select Case Modul
                Case Enums.Moduller.TeklifArea
                    SatirDovizYetki = Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.SatirDovizYetkisi, False)
                Case Enums.Moduller.ServisArea
                    SatirDovizYetki = Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.SatirDovizYetkisi, False)
            End Select
            '-----------------------------------------------------
            If SatirDovizYetki = True Then
                colTEKHARDOVFIYAT.Visible = True
                colTEKHARDOVKUR.Visible = True
                colTEKHARDOVKOD.Visible = True
                colTEKHARDOVTUTAR.Visible = True
                colTEKHARKDVYUZ.Visible = True
                colTEKHARISKYUZ1.Visible = True
                colTEKHARISKYUZ2.Visible = True
                colTEKHARISKYUZ3.Visible = True
                colTEKHARTUTAR.Visible = True
                colTEKHARFIYAT.Visible = True
                colTEKHARFIYTIP.Visible = True
                colTEKHARINDTOP.Visible = True
                colTEKHARKDVTUTAR.Visible = True
                colTEKHARKDVYUZ.Visible = True
                colTEKHARDOVNETFIYAT.Visible = True
                '-----------------------------------------------
                colTEKHARDOVFIYAT.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVKUR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVKOD.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ1.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ2.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARISKYUZ3.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARFIYAT.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARFIYTIP.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARINDTOP.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = True
                colTEKHARDOVNETFIYAT.OptionsColumn.ShowInCustomizationForm = True
            Else
                colTEKHARDOVFIYAT.Visible = False
                colTEKHARDOVKUR.Visible = False
                colTEKHARDOVKOD.Visible = False
                colTEKHARDOVTUTAR.Visible = False
                colTEKHARKDVYUZ.Visible = False
                colTEKHARISKYUZ1.Visible = False
                colTEKHARISKYUZ2.Visible = False
                colTEKHARISKYUZ3.Visible = False
                colTEKHARFIYAT.Visible = False
                colTEKHARFIYTIP.Visible = False
                colTEKHARINDTOP.Visible = False
                colTEKHARKDVTUTAR.Visible = False
                colTEKHARKDVYUZ.Visible = False
                colTEKHARTUTAR.Visible = False
                colTEKHARDOVNETFIYAT.Visible = False
                '---------------------------------------
                colTEKHARTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVKUR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVKOD.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ1.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ2.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARISKYUZ3.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARFIYAT.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARFIYTIP.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARINDTOP.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARKDVYUZ.OptionsColumn.ShowInCustomizationForm = False
                colTEKHARDOVNETFIYAT.OptionsColumn.ShowInCustomizationForm = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Public Sub BaslikGetir()
        Try
            ' Loads the module-specific header titles; Saha1 to Saha3 become the captions of the
            ' three special code columns.
            Dim Islem As New Data.Eta.Titles(Command, Modul)
            Dim GetirResult As Data.Eta.Titles.IResult = Islem.Islem(Data.Eta.Titles.Type.Headers)
            '---------------------------------------------------------------------------------------
            colTEKFISOZKOD1.Caption = GetirResult.Saha1
            colTEKFISOZKOD2.Caption = GetirResult.Saha2
            colTEKFISOZKOD3.Caption = GetirResult.Saha3

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Sub Liste()
        Try
            ' The listing permission is checked per module; a module other than these two skips
            ' the check and runs the query.
            If Modul = Enums.Moduller.TeklifArea Then
                If Not Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.Listeleme, True) Then Exit Sub
            ElseIf Modul = Enums.Moduller.ServisArea Then
                If Not Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.Listeleme, True) Then Exit Sub
            End If

            ' If an earlier call failed after Open, the catch did not close the connection, so
            ' this check closes it before reopening.
            If Baglan.State = ConnectionState.Open Then : Baglan.Close() : End If
            Baglan.Open()

            '==============================================================
            Dim filtre As String = ""
            '==============================================================
            If Not KulInfo.KULYONETICI = 1 Then
                If Params.ParamList.Teklif.GPlasiyerErisimKisitlama = 1 Then
                    ' Limits TEKFISSATKOD to user codes in the caller's own non-empty department.
                    ' A code qualifies if it is the caller's own, has a larger KULSEVNO, or has
                    ' the same KULSEVNO when the department's DEPESSEVGORFLAG is 1. Example: a
                    ' caller with KulSevNo 2 sees codes with KULSEVNO 3, and codes with 2 only if
                    ' the flag is 1. An empty department can never satisfy both the equality and
                    ' the <> '' condition, so such a user gets no rows.
                    filtre += $" AND TEKFISSATKOD IN (
                    SELECT T1.KULKOD COLLATE Turkish_CI_AS
                    FROM {MasterName}..TKULDETAY T1 WITH(NOLOCK)
                    WHERE T1.KULDEPARTMAN = @KulDepartman
                    AND T1.KULDEPARTMAN <> ''
                    AND (
                        T1.KULKOD = @KulKod
                        OR T1.KULSEVNO > @KulSevNo
                        OR (
                            ISNULL((SELECT TOP 1 DEPESSEVGORFLAG FROM {MasterName}..TKULDEPARTMAN WITH(NOLOCK)
                                    WHERE DEPADI = T1.KULDEPARTMAN), 0) = 1
                            AND T1.KULSEVNO = @KulSevNo
                        )
                    ))"
                End If
            End If
            '==============================================================
            Dim komut As New SqlCommand()
            komut.Connection = Baglan
            ' The log join is a LEFT JOIN filtered by module, voucher topic and log type, so lines
            ' without a log row still appear with '' in the four log columns. KAPDOVKOD falls back
            ' to a single space and KAPDOVTUTAR to 0 when no matching total exists. The WHERE on
            ' TEKFISKAYNAK keeps only this module's offers, and the newest offer dates come first.
            komut.CommandText = $"SELECT *,
ISNULL(T2.SIRLOGILKKULKOD,'') AS EKLEYEN,
ISNULL(T2.SIRLOGILKTAR,'') AS EKLEMETARIHI,
ISNULL(T2.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
ISNULL(T2.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
(SELECT THTACIKLAMA1 FROM {SirketName}..TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU='{CInt(Params.TDepoAmbalaj)}') AS TEKHARAMBALAJ,
(SELECT THTSAYI1 FROM {SirketName}..TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU='{CInt(Params.TDepoAmbalajMik)}') AS TEKHARAMBALAJMIK,
ISNULL((SELECT TOP 1 TFTACIKLAMA1 FROM {SirketName}..TTEKFISTOPLAM  where TEKFISID=TFTREFNO AND TFTKONU='{CInt(Params.TFisTTeList)}'),' ') KAPDOVKOD,
ISNULL((SELECT TOP 1 TFTTUTAR FROM {SirketName}..TTEKFISTOPLAM  where TEKFISID=TFTREFNO AND TFTKONU='{CInt(Params.TFisTTeList)}'),0) KAPDOVTUTAR
FROM {SirketName}..TTEKHAR WITH(NOLOCK)
LEFT JOIN {SirketName}..TTEKFIS ON(TTEKHAR.TEKHARTEKFISID=TTEKFIS.TEKFISID)
LEFT JOIN  {SirketName}..SIRKETLOG T2 WITH(NOLOCK) ON(TTEKFIS.TEKFISID=T2.SIRLOGKYTREFNO And T2.SIRLOGMODUL='{CInt(Modul)}' AND T2.SIRLOGKONU='{CInt(Enums.LogKonular.Fis)}' AND T2.SIRLOGKYTTIPI='{CInt(Enums.LogKytTipleri.Loglar)}')
WHERE TEKFISKAYNAK='{CInt(Modul)}' {filtre}  ORDER BY TEKFISTAR DESC"
            ' The three parameters are added even when filtre is empty; SQL Server ignores
            ' parameters the text does not use. Null department or code values are sent as empty
            ' strings.
            komut.Parameters.AddWithValue("@KulDepartman", If(KulDepartman, ""))
            komut.Parameters.AddWithValue("@KulKod", If(KulKod, ""))
            komut.Parameters.AddWithValue("@KulSevNo", KulSevNo)
            Dim da As New SqlDataAdapter(komut)
            Dim dt As New DataTable
            da.Fill(dt)
            ' The grid binds columns by field name, so names such as TEKHARTEKFISID read on
            ' double-click must stay in the SELECT output.
            GridControl2.DataSource = dt

            If Baglan.State = ConnectionState.Open Then : Baglan.Close() : End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnDuzenle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDuzenle.ItemClick
        Try
            ' Reuses the double-click handler, so the button opens exactly the row that is
            ' focused.
            GridControl2_DoubleClick(sender, e)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridControl2_DoubleClick(sender As Object, e As EventArgs) Handles GridControl2.DoubleClick
        Try
            ' Negative handles mean no data row is focused, for example after the key handler
            ' below sets -1, so nothing opens.
            If HarKalTeklifGridView1.FocusedRowHandle >= 0 Then
                ' TEKHARTEKFISID is the line's header id, so the whole offer opens rather than a
                ' single line. A null or non-numeric value throws here and is swallowed by the
                ' empty catch.
                Dim TeklifID As Integer = CInt(HarKalTeklifGridView1.GetFocusedRowCellValue("TEKHARTEKFISID").ToString.Trim)
                Dim Frm As New FrmTeklif
                ' The id is passed through Eski before Show, and the form is shown modeless, so
                ' the list stays usable.
                Frm.Eski(TeklifID)
                Frm.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnYenile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYenile.ItemClick
        Try
            ' Reruns the full query with the current user's filter; the grid source is replaced by
            ' a new DataTable.
            Liste()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            ' The grid view is passed as it is, so hidden permission-restricted columns are handed
            ' over in their current state, with the given title.
            Dim DisaVer As New ObredexForms.FrmExport(HarKalTeklifGridView1, "Teklif Kalem Listesi")
            DisaVer.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridControl2_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl2.KeyDown
        Try
            ' Enter behaves like a double-click on the focused row, and Escape closes the list.
            If e.KeyCode = Keys.Enter Then GridControl2_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Me.Close()
            ' Pressing Up on the first row moves focus to handle -1, which the double-click
            ' handler treats as no row. Pressing Down on the last data row wraps focus back to row
            ' 0.
            If e.KeyCode = Keys.Up And HarKalTeklifGridView1.FocusedRowHandle = 0 Then HarKalTeklifGridView1.FocusedRowHandle = -1
            If e.KeyCode = Keys.Down And HarKalTeklifGridView1.FocusedRowHandle = HarKalTeklifGridView1.DataRowCount - 1 Then HarKalTeklifGridView1.FocusedRowHandle = 0
        Catch ex As Exception

        End Try
    End Sub
End Class
