' Lists quotation headers of the module passed to the constructor in an upper grid, but only those
' whose latest activity status is one of three purchasing statuses, and shows the line items of
' the focused header in a lower grid. The constructor stores the dialog flag and module, and loads
' the list through Getir. It then sets up layout saving, the lookup sources, the special-code
' captions and the column visibility that depends on permissions. Focusing a header row reloads
' the line grid from TTEKHAR. The print, activity and pricing buttons all act on the focused row's
' TEKFISID. Every query step shares the form-level connection Baglan, closing it if it is open and
' then reopening it.
Imports System.Data
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Checks
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex
Imports ObredexForms
Imports ObredexComponents.Grdt.Comp
Imports ObredexCariForms
Imports ObredexStokForms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexOrderForms
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Alerter
Imports ObredexCrmForms
Imports IxbeTix.TeklifIslemler
Imports ObredexResources

Public Class FrmListSatinalmaTeklif
    ''' <summary>
    ''' One connection is built from the connection string of Islemler.Command and shared by Getir,
    ''' the focused-row handler, printing and the pricing button. Each of them closes it if it is
    ''' open and then reopens it, so no handler depends on the state another one left behind.
    ''' </summary>
    Public Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection().ConnectionString)
    ''' <summary>
    ''' Only the focused-row handler uses this command. btnYazdir and btnSatinalmaFiyat declare a
    ''' local komut that hides this field.
    ''' </summary>
    Public komut As New SqlCommand
    Public Msg As New Editors.Messages
    ''' <summary>
    ''' Set once in the constructor before Getir runs. It filters TEKFISKAYNAK, TEKAKTMODUL and
    ''' SIRLOGMODUL in the queries, and it is passed to FrmAktivite.
    ''' </summary>
    Dim Modul As Obredex.Enums.Moduller
    Dim Dt As New DataTable
    Public IResult As New List(Of Result)
    ''' <summary>
    ''' When True, the Load handler hides Bar1.
    ''' </summary>
    Dim FormDialog As Boolean = False
    Dim Con As New Obredex.Convert
    ''' <summary>
    ''' Permission checks use the logged-in user's authorization code together with the shared
    ''' command from Islemler.
    ''' </summary>
    Dim Yetki As New Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)

    ''' <summary>
    ''' Getir runs before the grids and lookups are configured. If the user lacks the
    ''' purchasing-quotations permission, Getir returns early and the grid stays unbound, but the
    ''' rest of the setup still runs.
    ''' </summary>
    Public Sub New(ByVal formDialog_ As Boolean, ByVal _Modul As Obredex.Enums.Moduller)
        InitializeComponent()
        FormDialog = formDialog_
        Modul = _Modul
        Getir()
        ' Both views register with the same form Name, under the layout path and user code from
        ' Islemler.
        Dim Save As New ObredexCommon.Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
        Save.EventObject(ListTeklifSatGridView1, Name)
        Save.EventObject(HarTeklifSatGridView1, Name)
        Dim Views As New Views.Grid(ListTeklifSatGridView1, BarManager1)
        Views.ListeAyar(50, True)
        Dim ViewsHar As New Views.Grid(HarTeklifSatGridView1, BarManager1)
        ViewsHar.ListeAyar(50, True)

        ' The approval lookup gets a data source only when either approval module flag is on.
        ' Getir checks the same two flags, and when both are off it returns a literal 0 for
        ' SONDURUM2 and TEKFISONAYMESAJ.
        If Islemler.Config(0).MdlTeklifOnay Or Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay Then
            Dim EnumTemp2 As New ObredexCommon.Obredex.Convert
            ' The table made from the TeklifOnayDurum enum is bound through its ID and NAME
            ' columns, so the stored approval flag is shown by its enum name.
            secOnay.DataSource = EnumTemp2.EnumToDatatable(GetType(Obredex.Enums.TeklifOnayDurum))
            secOnay.ValueMember = "ID"
            secOnay.DisplayMember = "NAME"
        Else
        End If

        ' The delivery-type column shows its value through the TeslimatTipGrid repository editor
        ' instead of the raw stored value.
        Dim Repo As New ObredexCommon.Obredex.Data.TTech.Repository.TeslimatTipGrid(Islemler.Command)
        colTEKFISTESLIMATSEKLI.ColumnEdit = Repo
        KaynakGetir()
        BaslikGetir()
        YetkiKontrol()
        PlasiyerGetir()
        KullaniciGetir()
    End Sub
    ''' <summary>
    ''' Binds the salesperson lookup to the table already held by Islemler. Rows store SATPLSKOD and
    ''' the grid shows SATPLSUNVAN.
    ''' </summary>
    Sub PlasiyerGetir()
        Try
            secPlasiyer.DataSource = Islemler.DtPlasiyerler
            secPlasiyer.ValueMember = "SATPLSKOD"
            secPlasiyer.DisplayMember = "SATPLSUNVAN"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the user lookup to Islemler.DtKullanicilar, storing KULKOD and showing KULADI.
    ''' </summary>
    Sub KullaniciGetir()
        Try
            secKullanici.DataSource = Islemler.DtKullanicilar
            secKullanici.ValueMember = "KULKOD"
            secKullanici.DisplayMember = "KULADI"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the captions of the three special-code columns from the titles defined for
    ''' Moduller.Teklif. It uses that module whatever Modul the form was opened with.
    ''' </summary>
    Sub BaslikGetir()
        Try
            Dim Title As New Obredex.Data.Eta.Titles(Islemler.Command, Moduller.Teklif)
            Dim Dt As ObredexCommon.Obredex.Data.Eta.Titles.IResult = Title.Islem(Data.Eta.Titles.Type.Title)
            colTEKFISOZKOD1.Caption = Dt.Saha1
            colTEKFISOZKOD2.Caption = Dt.Saha2
            colTEKFISOZKOD3.Caption = Dt.Saha3

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Two permissions decide the columns. One covers the header totals and currency columns, the
    ''' other the line price, discount, VAT and currency columns. Each column gets both Visible and
    ''' ShowInCustomizationForm, so a hidden column cannot be brought back through the column
    ''' chooser either.
    ''' </summary>
    Sub YetkiKontrol()
        Try
            If Yetki.Teklif(Obredex.Yetki.Teklif.Satis_Sipariş_Teklif_Toplamları, False) Then
                colTEKFISGENDOVTOP.Visible = True
                colTEKFISGENTOP.Visible = True
                colTEKFISINDTOP.Visible = True
                colTEKFISKDVMATRAHI.Visible = True
                colTEKFISKDVTUTARI.Visible = True
                colTEKFISMALTOP.Visible = True
                colTEKFISDOVKOD.Visible = True
                colTEKFISDOVKUR.Visible = True
                colTEKFISDOVTUR.Visible = True

                colTEKFISGENDOVTOP.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISGENTOP.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISINDTOP.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISKDVMATRAHI.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISKDVTUTARI.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISMALTOP.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISDOVKOD.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISDOVKUR.OptionsColumn.ShowInCustomizationForm = True
                colTEKFISDOVTUR.OptionsColumn.ShowInCustomizationForm = True
            Else
                colTEKFISGENDOVTOP.Visible = False
                colTEKFISGENTOP.Visible = False
                colTEKFISINDTOP.Visible = False
                colTEKFISKDVMATRAHI.Visible = False
                colTEKFISKDVTUTARI.Visible = False
                colTEKFISMALTOP.Visible = False
                colTEKFISDOVKOD.Visible = False
                colTEKFISDOVKUR.Visible = False
                colTEKFISDOVTUR.Visible = False

                colTEKFISGENDOVTOP.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISGENTOP.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISINDTOP.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISKDVMATRAHI.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISKDVTUTARI.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISMALTOP.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISDOVKOD.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISDOVKUR.OptionsColumn.ShowInCustomizationForm = False
                colTEKFISDOVTUR.OptionsColumn.ShowInCustomizationForm = False
            End If

            ' The second permission controls only the line-grid (TEKHAR) columns. Header
            ' visibility depends solely on the first check.
            If Yetki.Teklif(Obredex.Yetki.Teklif.Satis_Sipariş_Teklif_Stok_Hizmet_Detayları, False) Then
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
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the Moduller enum into an ID/NAME table so the integer in TEKFISKAYNAK is shown as a
    ''' module name.
    ''' </summary>
    Sub KaynakGetir()
        Try
            secKaynak.DataSource = Con.EnumToDatatable(GetType(Obredex.Enums.Moduller))
            secKaynak.ValueMember = "ID"
            secKaynak.DisplayMember = "NAME"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the header list. Without the permission (checked with True, unlike the False used in
    ''' YetkiKontrol), it returns before touching the connection, and the grid keeps whatever source
    ''' it had.
    ''' </summary>
    Sub Getir()
        Try
            If Yetki.Satinalma(Obredex.Yetki.Satinalma.Satinalma_SatinalmaTeklifleri, True) Then

            Else
                Return
            End If
            ' Closing first guarantees Open is called on a closed connection, whichever handler
            ' last used Baglan.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            ' Besides SONDURUM, the query adds four more things. From SIRKETLOG it adds the
            ' creating and updating user and time, which come out empty through LEFT JOIN and
            ' ISNULL when no log row matches. It adds SONDURUM2 and TEKFISONAYMESAJ from the
            ' newest TTEKFISONAY row. Finally it adds TEKFISBASFLAG2 cast to bit, so that
            ' btnYazdir can read it as a Boolean. The table prefix Islemler.SirketName selects the
            ' company database.
            Dim komut2 As New SqlCommand
            komut2.Connection = Baglan

            ' The inner query works out SONDURUM, the latest activity status under the list's module
            ' (the quotation's source, where FrmTeklif writes it) that is neither 'Oluşturuldu' nor
            ' 'Güncellendi', and falls back to 'Bekliyor'. The outer query keeps only the three
            ' purchasing statuses. This filter sits outside the derived table because SQL Server
            ' cannot use a SELECT alias in the WHERE clause of that same SELECT. A quotation with no
            ' qualifying activity becomes 'Bekliyor' and is never listed.
            komut2.CommandText = "
SELECT *
FROM (
Select *,
ISNULL(T2.SIRLOGILKKULKOD,'') AS EKLEYEN,
ISNULL(T2.SIRLOGILKTAR,'') AS EKLEMETARIHI,
ISNULL(T2.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
ISNULL(T2.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
ISNULL((SELECT top 1  TEKAKTDURUMU FROM TEKAKT WHERE TEKAKTMODUL=" & CType(Modul, Integer) & " And TEKAKTREFNO=TEKFISID  And TEKAKTDURUMU Not in ('Oluşturuldu','Güncellendi') order by TEKAKTTAR DESC),'Bekliyor') SONDURUM,
" & If(Islemler.Config(0).MdlTeklifOnay Or Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay, "ISNULL((select top 1 TEKFISONAYFLAG  from TTEKFISONAY with(nolock) where TEKFISONAYREFNO=TEKFISID ORDER BY TEKFISONAYTAR DESC),0)", "0") & " SONDURUM2,
" & If(Islemler.Config(0).MdlTeklifOnay Or Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay, "ISNULL((select top 1 TEKFISONAYMESAJ  from TTEKFISONAY with(nolock) where TEKFISONAYREFNO=TEKFISID ORDER BY TEKFISONAYTAR DESC),' ')", "0") & " TEKFISONAYMESAJ,
CAST(TTEKFIS.TEKFISBASFLAG As BIT) As TEKFISBASFLAG2
From " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK) 
LEFT JOIN  " & Islemler.SirketName & "..SIRKETLOG T2 WITH(NOLOCK) ON(TTEKFIS.TEKFISID=T2.SIRLOGKYTREFNO And T2.SIRLOGMODUL='" & Modul & "' AND T2.SIRLOGKONU='" & LogKonular.Fis & "' AND T2.SIRLOGKYTTIPI='" & LogKytTipleri.Loglar & "')
WHERE TEKFISKAYNAK ='" & Modul & "') AS SatınAlma WHERE SONDURUM IN ('Satınalma Talep Oluşturuldu','Satınalma Fiyat Araştırıldı','Satınalma Fiyat Bekliyor')  ORDER BY TEKFISID DESC"

            ' The connection is already open, so Fill leaves it open afterwards. The next handler
            ' that needs Baglan closes it first.
            Dim Dt As New SqlClient.SqlDataAdapter(komut2)
            Dim Tdt As New DataTable
            Dt.Fill(Tdt)
            ' A new DataTable replaces the previous source entirely, so rows that no longer
            ' qualify disappear on reload.
            GridControl1.DataSource = Tdt
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Non-negative handles are data rows. Any other handle disables the activity and print buttons
    ''' and leaves the line grid showing the rows it last loaded.
    ''' </summary>
    Private Sub ListTeklifSatGridView1_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles ListTeklifSatGridView1.FocusedRowObjectChanged
        Try
            If ListTeklifSatGridView1.FocusedRowHandle >= 0 Then

                btnAktivite.Enabled = True
                btnYazdir.Enabled = True

                Dim ID As Integer
                ' The cell text is converted implicitly to Integer. A value that cannot be
                ' converted throws, and the exception is reported through Msg.Hata.
                ID = ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                komut.Connection = Baglan
                ' Each TTEKHARTOPLAM subquery must return at most one row per line, or SQL Server
                ' raises an error. THTKONU Ambalaj supplies the text and AmbalajMiktari the number
                ' shown in the two Ambalaj columns.
                komut.CommandText = "select *,(SELECT THTACIKLAMA1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU='" & TekHarTopKonu.Ambalaj & "') AS TEKHARAMBALAJ,
(SELECT THTSAYI1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU='" & TekHarTopKonu.AmbalajMiktari & "') AS TEKHARAMBALAJMIK from  " & Islemler.SirketName & "..TTEKHAR WITH(NOLOCK) WHERE TEKHARTEKFISID='" & ID & "' ORDER BY TEKHARID"

                Dim Dt As New SqlClient.SqlDataAdapter(komut)
                Dim Tdt As New DataTable
                Dt.Fill(Tdt)
                GridControl2.DataSource = Tdt
                ' This is the only handler that closes Baglan after its query.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else

                btnAktivite.Enabled = False
                btnYazdir.Enabled = False
            End If
            ' Runs in both branches, so grouped line rows are expanded after each focus change.
            HarTeklifSatGridView1.ExpandAllGroups()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the activity form for the focused quotation in this form's module. An empty TEKFISID
    ''' becomes 0 before the conversion. Getir is not called afterwards, so a new activity changes
    ''' SONDURUM in the list only after BarButtonItem8 reloads it.
    ''' </summary>
    Private Sub btnAktivite_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAktivite.ItemClick
        Try
            If ListTeklifSatGridView1.FocusedRowHandle >= 0 Then
                Dim ID As Integer
                ID = If(ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString = "", 0, ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString())
                Dim Frm As New ObredexCrmForms.FrmAktivite(ID, "", Modul)
                Frm.Yeni_teklifduz_activite()
                Frm.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list. Getir reports its own errors, so the empty Catch here only covers anything
    ''' thrown outside it.
    ''' </summary>
    Private Sub BarButtonItem8_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Try
            Getir()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A dialog-mode form hides Bar1. The purchase-pricing button is shown only when the
    ''' MdlDisTicaret module flag is on.
    ''' </summary>
    Private Sub FrmListSatinalmaTeklif_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If FormDialog = True Then
                Bar1.Visible = False
            Else
                Bar1.Visible = True
            End If
            If Islemler.Config(0).MdlDisTicaret = True Then
                btnSatinalmaFiyat.Visibility = BarItemVisibility.Always
            Else
                btnSatinalmaFiyat.Visibility = BarItemVisibility.Never
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports the header grid view as currently laid out.
    ''' </summary>
    Private Sub btnFisDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFisDisaVer.ItemClick
        Try
            Dim frm As New FrmExport(ListTeklifSatGridView1, "Teklif Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub panelContainer1_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)
        Try
            Dim frm As New FrmExport(HarTeklifSatGridView1, "Kalem Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same line-grid export as panelContainer1_CustomButtonClick, except that errors are swallowed
    ''' instead of shown.
    ''' </summary>
    Private Sub DockPanel1_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)
        Try
            Dim frm As New FrmExport(HarTeklifSatGridView1, "Kalem Listesi")
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Three header date columns show blank for missing values and for any value whose year is
    ''' 1900. Other values are shown as they are. A value that CDate cannot convert throws, and the
    ''' empty Catch leaves the default text.
    ''' </summary>
    Private Sub ListTeklifSatGridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles ListTeklifSatGridView1.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "TEKFISVADETAR" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            End If
            If e.Column.FieldName = "TEKFISGECERLILIKSURE" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            End If
            If e.Column.FieldName = "TEKFISTESLIMATSURE" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the focused quotation with a design type chosen from its source. Moduller.Teklif maps
    ''' to SatiSTeklifi and Moduller.Servis to SatinalmaTalebi. Any other source keeps DesignTip at
    ''' 0. After a confirmed print of a row not yet marked, it offers to set TEKFISBASFLAG.
    ''' </summary>
    Private Sub btnYazdir_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            If Yetki.Teklif(Obredex.Yetki.Teklif.Yazdir, True) Then

            Else
                Return
            End If
            ' The connection is opened before the row check, so it is left open even when no row
            ' is focused.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            Dim DesignTip As Integer = 0
            If ListTeklifSatGridView1.FocusedRowHandle >= 0 Then
                Dim Kaynak As Integer
                Kaynak = ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISKAYNAK").ToString.Trim
                If Kaynak = Moduller.Teklif Then
                    DesignTip = Obredex.Enums.Design.Moduller.SatiSTeklifi
                ElseIf Kaynak = Moduller.Servis Then
                    DesignTip = Obredex.Enums.Design.Moduller.SatinalmaTalebi
                End If
                ' TEKFISBASFLAG2 comes from the CAST to BIT in Getir, so its text is "True" or
                ' "False" and converts to Boolean.
                Dim yazdirma As Boolean = ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISBASFLAG2").ToString
                Dim ID As Integer = ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString
                Dim Frm As New FrmListDizaynTip(DesignTip, ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim, "", "")
                If Frm.ShowDialog = DialogResult.OK Then
                    If yazdirma = True Then
                    Else
                        If Msg.Sor("Yazdırıldı Olarak İşaretlensin Mi ?", True) = DialogResult.OK Then
                            ' The flag is written only when the user confirms and the row was not
                            ' already marked. A marked row skips the question on later prints.
                            komut.CommandText = "UPDATE  " & Islemler.SirketName & "..TTEKFIS SET TEKFISBASFLAG=1 WHERE TEKFISID='" & ID & "'"
                            komut.ExecuteNonQuery()
                            ' Reloading refreshes TEKFISBASFLAG2 in the grid, so the next print of
                            ' this row does not ask again.
                            Getir()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the Onayla permission and then opens the approve/reject form with the focused
    ''' quotation's ID, the current time and its source.
    ''' </summary>
    Private Sub btnOnay_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try
            If Yetki.Teklif(Obredex.Yetki.Teklif.Onayla, True) Then

            Else
                Return
            End If
            If ListTeklifSatGridView1.FocusedRowHandle >= 0 Then


                Dim Frm As New FrmTeklifOnayRed(ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString, Now, ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISKAYNAK").ToString)
                Frm.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same blank-for-missing-or-year-1900 rule as the header grid, applied to the line due date.
    ''' </summary>
    Private Sub HarTeklifSatGridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles HarTeklifSatGridView1.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "TEKHARTERMINTAR" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This reads the latest activity status under the list's module without excluding
    ''' 'Oluşturuldu', unlike the list query. 'Satınalma Fiyat Bekliyor' opens the pricing form directly. 'Oluşturuldu'
    ''' only shows a message. Any other status calls Frm.Gizle before opening the form. If there is
    ''' no activity row, nothing happens.
    ''' </summary>
    Private Sub btnSatinalmaFiyat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSatinalmaFiyat.ItemClick
        Try
            If ListTeklifSatGridView1.FocusedRowHandle >= 0 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim komut As New SqlCommand
                komut.Connection = Baglan
                ' TEKAKTMODUL is compared with the module's integer value, the same way as the
                ' SONDURUM subquery in Getir.
                komut.CommandText = "select TOP 1 TEKAKTDURUMU from  " & Islemler.SirketName & "..TEKAKT  WHERE TEKAKTMODUL='" & CType(Modul, Integer) & "'
        AND TEKAKTREFNO=@TEKAKTREFNO ORDER BY TEKAKTTAR DESC"
                komut.Parameters.AddWithValue("@TEKAKTREFNO", ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim)
                Dim dr As SqlDataReader
                dr = komut.ExecuteReader()
                If dr.Read Then
                    Dim AktDurum As String
                    AktDurum = dr("TEKAKTDURUMU").ToString.Trim
                    ' The reader is closed in both branches before anything else runs on Baglan.
                    dr.Close()
                    ' The pricing form is created before the status is checked, so it is also
                    ' built for 'Oluşturuldu', where it is never shown.
                    Dim Frm As New FrmTekSatFiyat(ListTeklifSatGridView1.GetFocusedRowCellValue("TEKFISID").ToString.Trim)
                    If AktDurum = "Satınalma Fiyat Bekliyor" Then
                        Frm.ShowDialog()
                    Else
                        If AktDurum = "Oluşturuldu" Then
                            Msg.Mesaj("Lütfen Teklife Satınalma Fiyat Araştır Talimatı Oluşturun ...", True)
                            Exit Sub
                        Else
                            Frm.Gizle()
                            Frm.ShowDialog()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        End If
                    End If

                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both grids. Data rows get a 1-based number in the indicator (handle 0 shows "1",
    ''' handle 9 shows "10") aligned to the near side. Negative handles keep the default indicator.
    ''' </summary>
    Public Sub indicator(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs) Handles ListTeklifSatGridView1.CustomDrawRowIndicator, HarTeklifSatGridView1.CustomDrawRowIndicator
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If e.Info.IsRowIndicator = True And e.RowHandle >= 0 Then
                e.Info.DisplayText = (e.RowHandle + 1).ToString()

                Dim Durum As Boolean = False

                e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            End If
        Catch ex As Exception
            Msg.Mesaj(ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the line grid under the title "Teklif Kalem Listesi".
    ''' </summary>
    Private Sub btnKalListeDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKalListeDisaVer.ItemClick
        Try
            Dim frm As New FrmExport(HarTeklifSatGridView1, "Teklif Kalem Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form. Up on the first row sets the focused handle to -1. Down on the last
    ''' data row jumps to the first row: with five rows, Down on handle 4 goes to handle 0.
    ''' </summary>
    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            If e.KeyCode = Keys.Up And ListTeklifSatGridView1.FocusedRowHandle = 0 Then
                ListTeklifSatGridView1.FocusedRowHandle = -1
            End If
            If e.KeyCode = Keys.Down And ListTeklifSatGridView1.FocusedRowHandle = ListTeklifSatGridView1.DataRowCount - 1 Then
                ListTeklifSatGridView1.FocusedRowHandle = 0
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the preview section under each header row to match the check box. A sender that is
    ''' not a CheckEdit throws, and the empty Catch ignores it.
    ''' </summary>
    Private Sub checkAciklamaGoster_CheckedChanged(sender As Object, e As EventArgs) Handles checkAciklamaGoster.CheckedChanged
        Try
            Dim isChecked As DevExpress.XtraEditors.CheckEdit = TryCast(sender, DevExpress.XtraEditors.CheckEdit)
            If isChecked.Checked = True Then
                ListTeklifSatGridView1.OptionsView.ShowPreview = True
            Else
                ListTeklifSatGridView1.OptionsView.ShowPreview = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Element type of the public IResult list, holding only an Id.
    ''' </summary>
    Public Class Result
        Public Property Id As Integer
    End Class

End Class
