Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums
Imports ObredexCrmForms.Modules.Teklif
Imports ObredexCariForms
Imports ObredexComponents
Imports ObredexForms
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.Obredex
Imports ObredexOrderForms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Yetki
Imports ObredexCommon.Obredex.Editors
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmListTeklif
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three fields are Public, so any code holding a reference to the form can read or
    ''' replace them. A replaced connection or command is what every later read of the field sees,
    ''' including reads by this form's own code.
    ''' </summary>
    Public Baglan As SqlClient.SqlConnection
    Public komut As SqlClient.SqlCommand
    Public Msg As ObredexCommon.Obredex.Editors.Messages

#Region "Declare"
    ''' <summary>
    ''' Reference-type fields in this region start as Nothing and stay that way until something
    ''' assigns them. Code that uses them must run after that assignment.
    ''' </summary>
    Private Modul As Moduller
    Private Dt As DataTable
    ''' <summary>
    ''' IResult is Public and starts as Nothing. Code reading it from outside the form has to allow
    ''' for the case where no list was ever assigned.
    ''' </summary>
    Public IResult As List(Of Result)
    ''' <summary>
    ''' As a Boolean field, FormDialog is False until something sets it.
    ''' </summary>
    Private FormDialog As Boolean
    Private Con As ObredexCommon.Obredex.Convert
    Private Yetki As ObredexCommon.Obredex.Yetki.Controls
#End Region

    ''' <summary>
    ''' Sets up everything the rest of the form reads: the shared connection, message helper, empty
    ''' IResult, converter and permission checker all come from Islemler. formDialog_ decides
    ''' whether a double-click hands the quotation back to the caller or opens it. The constructor
    ''' loads no rows; in the shown code only BarButtonItem8 calls Getir.
    ''' </summary>
    Public Sub New(ByVal formDialog_ As Boolean, ByVal _Modul As Moduller)
        InitializeComponent()
        ' Only the connection string is taken from the shared command, so this form opens and
        ' closes a connection of its own.
        Baglan = New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)
        komut = New SqlClient.SqlCommand
        Msg = New Editors.Messages(Islemler.ApplicationName)
        IResult = New List(Of Result)
        Con = New Obredex.Convert
        Yetki = New Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
        FormDialog = formDialog_
        ' Modul is the quotation source (101 sales, 125 service): Getir filters on it.
        Modul = _Modul
        ' Grid layouts of both views are saved and restored per user code and per form Name, so
        ' each user keeps their own column setup.
        Dim Save As New Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
        Save.EventObject(ListTeklifGridView1, Name)
        Save.EventObject(HarTeklifGridView1, Name)
        Dim Views As New Obredex.Views.Grid(ListTeklifGridView1, BarManager1)
        Views.ListeAyar(50, True)
        Dim ViewsHar As New Obredex.Views.Grid(HarTeklifGridView1, BarManager1)
        ViewsHar.ListeAyar(50, True)
        ' The approval lookup is bound under the same Or condition that Getir uses to decide
        ' whether SONDURUM2 comes from the approval table; if the two conditions drift apart, the
        ' column shows codes with no lookup behind them.
        If Islemler.Config(0).MdlTeklifOnay Or Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay Then
            secOnay.DataSource = Con.EnumToDatatable(GetType(TeklifOnayDurum))
            secOnay.ValueMember = "ID"
            secOnay.DisplayMember = "NAME"
        End If
        colTEKFISTESLIMATSEKLI.ColumnEdit = New Obredex.Data.TTech.Repository.TeslimatTipGrid(Islemler.Command)
        secKaynak.DataSource = Con.EnumToDatatable(GetType(Moduller))
        secKaynak.ValueMember = "ID"
        secKaynak.DisplayMember = "NAME"
        secPlasiyer.DataSource = Islemler.DtPlasiyerler
        secPlasiyer.ValueMember = "SATPLSKOD"
        secPlasiyer.DisplayMember = "SATPLSUNVAN"
        secKullanici.DataSource = Islemler.DtKullanicilar
        secKullanici.ValueMember = "KULKOD"
        secKullanici.DisplayMember = "KULADI"
        ' Each of these two calls catches its own errors, so a failure in the titles does not stop
        ' the permission check or the constructor.
        BaslikGetir()
        YetkiKontrol()
    End Sub

    ''' <summary>
    ''' Gives the three special-code columns the titles defined for this Modul, so sales and service
    ''' lists can show different captions. On an exception the designer captions stay in place and
    ''' the error goes to Msg.Hata.
    ''' </summary>
    Sub BaslikGetir()
        Try
            Dim Title As New Obredex.Data.Eta.Titles(Islemler.Command, Modul)
            Dim Basliklar As Obredex.Data.Eta.Titles.IResult = Title.Islem(Obredex.Data.Eta.Titles.Type.Title)
            colTEKFISOZKOD1.Caption = Basliklar.Saha1
            colTEKFISOZKOD2.Caption = Basliklar.Saha2
            colTEKFISOZKOD3.Caption = Basliklar.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Amount columns are hidden, and left out of the column chooser, without the right.</summary>
    Sub YetkiKontrol()
        Try
            ' When the check returns False, every column in the array below is hidden. This covers
            ' header totals, tax base and currency.
            Dim Toplamlar As Boolean = Yetki.Teklif(Obredex.Yetki.Teklif.Satis_Sipariş_Teklif_Toplamları, False)
            For Each Kolon In {colTEKFISGENDOVTOP, colTEKFISGENTOP, colTEKFISINDTOP, colTEKFISKDVMATRAHI, colTEKFISKDVTUTARI, colTEKFISMALTOP, colTEKFISDOVKOD, colTEKFISDOVKUR, colTEKFISDOVTUR}
                Kolon.Visible = Toplamlar
                Kolon.OptionsColumn.ShowInCustomizationForm = Toplamlar
            Next
            ' The same rule applies to line-level prices, discounts, taxes and currency amounts in
            ' the lines grid.
            Dim Detaylar As Boolean = Yetki.Teklif(Obredex.Yetki.Teklif.Satis_Sipariş_Teklif_Stok_Hizmet_Detayları, False)
            For Each Kolon In {colTEKHARDOVFIYAT, colTEKHARDOVKUR, colTEKHARDOVKOD, colTEKHARDOVTUTAR, colTEKHARKDVYUZ, colTEKHARISKYUZ1, colTEKHARISKYUZ2, colTEKHARISKYUZ3, colTEKHARTUTAR, colTEKHARFIYAT, colTEKHARFIYTIP, colTEKHARINDTOP, colTEKHARKDVTUTAR}
                Kolon.Visible = Detaylar
                Kolon.OptionsColumn.ShowInCustomizationForm = Detaylar
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the quotations of the module with their latest activity, approval state (when the
    ''' approval module is licensed), record log and deposit.
    ''' </summary>
    Sub Getir()
        Try
            ' A Teklif module is checked against the quotation listing right, and any other Modul
            ' value against the service listing right. On refusal the method exits before the
            ' query, so the grid keeps whatever it showed before.
            If Modul = Moduller.Teklif Then
                If Not Yetki.Teklif(Obredex.Yetki.Teklif.Listeleme, True) Then Exit Sub
            ElseIf Not Yetki.Servis(Obredex.Yetki.Servis.Listeleme, True) Then
                Exit Sub
            End If
            ' Closing first means a connection left open by an earlier call that failed between
            ' Open and Close does not make Open throw.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Onay As Boolean = Islemler.Config(0).MdlTeklifOnay Or Islemler.Config(0).MdlSatisSonrasiDestekTeklifOnay
            Dim Komut As New SqlClient.SqlCommand With {.Connection = Baglan}
            ' Returns every TTEKFIS row whose source is Modul, newest ID first. The LEFT JOIN
            ' keeps quotations with no log row, which then get '' for the log fields. SONDURUM2
            ' and TEKFISONAYMESAJ fall back to the constants 0 and ' ' when approval is off, so
            ' the grid columns always exist. Only the company database name is concatenated into
            ' the text; all values go in as parameters.
            Komut.CommandText = "SELECT *,
ISNULL(T2.SIRLOGILKKULKOD,'') AS EKLEYEN,
ISNULL(T2.SIRLOGILKTAR,'') AS EKLEMETARIHI,
ISNULL(T2.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
ISNULL(T2.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
ISNULL((SELECT TOP 1 TEKAKTDURUMU FROM " & Islemler.SirketName & "..TEKAKT WHERE TEKAKTMODUL=@Modul AND TEKAKTREFNO=TEKFISID ORDER BY TEKAKTTAR DESC),'') SONDURUM,
" & If(Onay, "ISNULL((SELECT TOP 1 TEKFISONAYFLAG FROM " & Islemler.SirketName & "..TTEKFISONAY WHERE TEKFISONAYREFNO=TEKFISID ORDER BY TEKFISONAYTAR DESC),0)", "0") & " SONDURUM2,
" & If(Onay, "ISNULL((SELECT TOP 1 TEKFISONAYMESAJ FROM " & Islemler.SirketName & "..TTEKFISONAY WHERE TEKFISONAYREFNO=TEKFISID ORDER BY TEKFISONAYTAR DESC),' ')", "' '") & " TEKFISONAYMESAJ,
CAST(TTEKFIS.TEKFISBASFLAG AS BIT) AS TEKFISBASFLAG2,
ISNULL((SELECT TOP 1 TFTACIKLAMA1 FROM " & Islemler.SirketName & "..TTEKFISTOPLAM WHERE TFTREFNO=TEKFISID AND TFTKONU=@Kapora),' ') KAPDOVKOD,
ISNULL((SELECT TOP 1 TFTTUTAR FROM " & Islemler.SirketName & "..TTEKFISTOPLAM WHERE TFTREFNO=TEKFISID AND TFTKONU=@Kapora),0) KAPDOVTUTAR
FROM " & Islemler.SirketName & "..TTEKFIS WITH(NOLOCK)
LEFT JOIN " & Islemler.SirketName & "..SIRKETLOG T2 WITH(NOLOCK) ON(TTEKFIS.TEKFISID=T2.SIRLOGKYTREFNO AND T2.SIRLOGMODUL=@Modul AND T2.SIRLOGKONU=@LogKonu AND T2.SIRLOGKYTTIPI=@LogTip)
WHERE TEKFISKAYNAK=@Modul ORDER BY TEKFISID DESC"
            ' @Modul appears three times in the query (activity subquery, log join and WHERE), and
            ' this one parameter serves all of them.
            Komut.Parameters.AddWithValue("@Modul", CInt(Modul))
            Komut.Parameters.AddWithValue("@Kapora", CInt(Params.TFisTTeList))
            Komut.Parameters.AddWithValue("@LogKonu", CInt(LogKonular.Fis))
            Komut.Parameters.AddWithValue("@LogTip", CInt(LogKytTipleri.Loglar))
            ' A new table on every call means rows from earlier loads never pile up. The same
            ' table becomes the grid's source.
            Dt = New DataTable
            Dim Adp As New SqlClient.SqlDataAdapter(Komut)
            Adp.Fill(Dt)
            GridControl1.DataSource = Dt
            Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>The lines of the focused quotation, with their packaging.</summary>
    Private Sub ListTeklifGridView1_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles ListTeklifGridView1.FocusedRowObjectChanged
        Try
            ' A negative handle means no data row is focused, for example after an empty load, so
            ' the lines grid is emptied instead of queried.
            If ListTeklifGridView1.FocusedRowHandle < 0 Then
                GridControl2.DataSource = Nothing
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand With {.Connection = Baglan}
            ' The packaging subqueries have no ISNULL, so lines without a packaging row show NULL.
            ' Ordering by sequence number and then ID keeps lines that share a sequence number in
            ' insertion order.
            Komut.CommandText = "SELECT *,
(SELECT TOP 1 THTACIKLAMA1 FROM " & Islemler.SirketName & "..TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU=@Ambalaj) AS TEKHARAMBALAJ,
(SELECT TOP 1 THTSAYI1 FROM " & Islemler.SirketName & "..TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTKONU=@AmbalajMik) AS TEKHARAMBALAJMIK
FROM " & Islemler.SirketName & "..TTEKHAR WITH(NOLOCK) WHERE TEKHARTEKFISID=@Id ORDER BY TEKHARSIRANO, TEKHARID"
            Komut.Parameters.AddWithValue("@Ambalaj", CInt(TekHarTopKonu.Ambalaj))
            Komut.Parameters.AddWithValue("@AmbalajMik", CInt(TekHarTopKonu.AmbalajMiktari))
            ' The lines are tied to the header through the focused row's TEKFISID, read as text
            ' and converted to Integer.
            Komut.Parameters.AddWithValue("@Id", CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString))
            Dim Tdt As New DataTable
            Dim Adp As New SqlClient.SqlDataAdapter(Komut)
            Adp.Fill(Tdt)
            GridControl2.DataSource = Tdt
            Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' As a picker (FormDialog) the focused quotation goes back to the caller in IResult; otherwise
    ''' it opens in the quotation form.
    ''' </summary>
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            If ListTeklifGridView1.FocusedRowHandle < 0 Then Exit Sub
            Dim Id As Integer = CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString)
            ' In picker mode each double-click appends one Result, and IResult is never cleared
            ' here. Setting DialogResult to OK closes a form shown with ShowDialog, after which
            ' the caller reads IResult.
            If FormDialog Then
                IResult.Add(New Result With {.Id = Id})
                Me.DialogResult = DialogResult.OK
            Else
                ' The quotation opens modeless, so the list is not reloaded after edits;
                ' BarButtonItem8 refreshes it.
                Dim Frm As New FrmTeklif
                Frm.Eski(Id)
                Frm.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnEdit.ItemClick
        ' The edit button takes the same path as a double-click, including the picker behaviour.
        GridControl1_DoubleClick(sender, e)
    End Sub

    Private Sub BarButtonItem20_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem20.ItemClick
        Try
            Dim Frm As New FrmTeklif
            ' The new quotation is created for this list's Modul, so it appears here on the next
            ' Getir.
            Frm.Yeni(Modul)
            Frm.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem8_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        ' This is the path that loads or reloads the header grid through Getir.
        Getir()
    End Sub

    Private Sub btnAktive_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAktive.ItemClick
        Try
            If ListTeklifGridView1.FocusedRowHandle < 0 Then Exit Sub
            ' The activity form gets the focused header's TEKFISID, an empty string and Modul, and
            ' it opens modally.
            Dim Frm As New ObredexCrmForms.FrmAktivite(CInt(ListTeklifGridView1.GetFocusedRowCellValue("TEKFISID").ToString), "", Modul)
            Frm.Yeni_teklifduz_activite()
            Frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        ' In picker mode, closing this way adds nothing to IResult, and a form shown with
        ' ShowDialog ends with Cancel rather than OK.
        Me.Close()
    End Sub

    Private Sub FrmListTeklif_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The pricing button belongs to the foreign trade module (designer default: Never).
        btnSatinalmaFiyat.Visibility = If(Islemler.Config(0).MdlDisTicaret, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub


End Class
