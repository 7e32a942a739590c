' Sets up a ribbon form whose grid holds priced line items, and supplies helpers that fill its
' lists and rows from SQL Server. The constructor runs in a fixed order: grid column formats and
' editors, unit and address lookups (their source depends on the application mode), delivery
' types, code types, layout save/restore, the feature table, payment options and ribbon
' visibility. ListToGrid copies stored part records into grid rows and then recomputes totals.
' FarkliKaydet clears the document numbers while keeping the lines, and GetirOzellik loads feature
' headings for the focused line. Every database helper shares the Baglan connection, closing it if
' it is open and then reopening it before use.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.TTech

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shared connection built from the common command's connection string; each method here closes
    ''' and reopens it rather than relying on its earlier state.
    ''' </summary>
    Dim Baglan As New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    ''' <summary>
    ''' ListToGrid and GetirOzellik declare a local komut that hides this field.
    ''' </summary>
    Dim komut As New SqlCommand
    Dim Genel As New Genel(Islemler.Command)
    Dim Msg As New Editors.Messages(Islemler.ApplicationName)
    Dim Yetki As New ObredexCommon.Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
    ''' <summary>
    ''' State flags for the form. In this part, ListToGrid raises YanBekle only while it writes a
    ''' row's cells, FarkliKaydet clears Bekle, and ListToGrid sets Servis once its rows are loaded.
    ''' </summary>
    Dim AdrBekle As Boolean = False
    Dim YanBekle As Boolean = False
    Dim IhracBekle As Boolean = False
    Dim Bekle As Boolean = False
    Dim Servis As Boolean = False
    Dim GridDegisim As Boolean = False
    Dim Con As New ObredexCommon.Obredex.Convert
    Dim Kod As String = ""
    ''' <summary>
    ''' Gets seven text columns in the constructor: a feature name, five value slots and a stock
    ''' code.
    ''' </summary>
    Dim DtOzellik As New DataTable

    ''' <summary>
    ''' Holders named after the TEKHAR line columns, starting as empty strings or zero.
    ''' </summary>
    Dim TEKHARSTKKOD As String = ""
    Dim TEKHARSTKCINS As String = ""
    Dim TEKHARSTKBRM As String = ""
    Dim TEKHARMIKTAR As Decimal = 0
    Dim TEKHARMIKTAR2 As Decimal = 0
    Dim TEKHARMIKTAR3 As Decimal = 0
    Dim TEKHARFIYAT As Decimal = 0
    Dim TEKHARKDVYUZ As Decimal = 0
    Dim TEKHARKDVTUTAR As Decimal = 0
    Dim TEKHARTUTAR As Decimal = 0
    Dim TEKHARISKYUZ1 As Decimal = 0
    Dim TEKHARISKYUZ2 As Decimal = 0
    Dim TEKHARISKYUZ3 As Decimal = 0
    Dim TEKHARISKYUZ4 As Decimal = 0
    Dim TEKHARISKYUZ5 As Decimal = 0
    Dim TEKHARISKYTUT1 As Decimal = 0
    Dim TEKHARISKYTUT2 As Decimal = 0
    Dim TEKHARISKYTUT3 As Decimal = 0
    Dim TEKHARISKYTUT4 As Decimal = 0
    Dim TEKHARISKYTUT5 As Decimal = 0
    Dim TEKHARDOVNETFIYAT As Decimal = 0
    Dim TEKHARDEPOKOD As String = ""
    Dim TEKHAROZKOD As String = ""
    Dim TEKHARINDTOP As Decimal = 0
    Dim TEKHARACIKLAMA As String = ""
    Dim TEKHARACIKLAMA2 As String = ""
    Dim TEKHARACIKLAMA3 As String = ""
    Dim TEKHARTERMINTAR As String = ""
    Dim TEKHARFIYTIP As String = ""
    Dim TEKHARDOVFIYAT As Decimal = 0
    Dim TEKHARDOVTUTAR As Decimal = 0
    Dim TEKHARDOVKUR As Decimal = 0
    Dim TEKHARDOVKOD As String = ""
    Dim TEKHARDOVTUR As String = ""
    Dim TEKHAREN As Decimal = 0
    Dim TEKHARBOY As Decimal = 0
    Dim TEKHARHACIM As Decimal = 0
    Dim TEKHARYUKSEKLIK As Decimal = 0
    Dim TEKHARAGIRLIK As Decimal = 0
    Dim TEKHARBARKOD As String = ""
    Dim TEKHARBENZERKOD As String = ""
    Dim TEKHAROZDESKOD As String = ""
    Dim TEKHARNETFIYAT As Decimal = 0
    Dim TEKHARALISFIYAT As Decimal = 0
    Dim TEKHARALISDOVKOD As String = ""
    Dim TEKHARALISFIYNO As String = ""
    Dim TEKHARKARYUZ As Decimal = 0
    Dim TEKHARGENINDYUZ As Decimal = 0
    Dim TEKHARGENINDTOP As Decimal = 0
    Dim TEKHARKDVMATRAH As Decimal = 0
    ''' <summary>
    ''' Holders named after the TEKSAT columns, with three repeating code, title, price, currency
    ''' and type groups.
    ''' </summary>
    Dim TEKSATID As Integer = 0
    Dim TEKSATTEKFISID As Integer = 0
    Dim TEKSATSTKKOD As String = ""
    Dim TEKSATSTKCINS As String = ""
    Dim TEKSATSTKBRM As String = ""
    Dim TEKSATMIKTAR As Decimal = 0
    Dim TEKSATTERMINTAR As String = ""
    Dim TEKSATACIKLAMA As String = ""
    Dim TEKSATFIYAT As Decimal = 0
    Dim TEKSATDOVKOD As String = ""
    Dim TEKSATCARKOD As String = ""
    Dim TEKSATCARUNVAN As String = ""
    Dim TEKSATFIYAT2 As Decimal = 0
    Dim TEKSATDOVKOD2 As String = ""
    Dim TEKSATCARKOD2 As String = ""
    Dim TEKSATCARUNVAN2 As String = ""
    Dim TEKSATFIYAT3 As Decimal = 0
    Dim TEKSATDOVKOD3 As String = ""
    Dim TEKSATCARKOD3 As String = ""
    Dim TEKSATCARUNVAN3 As String = ""
    Dim TEKSATTERMINTAR2 As String = ""
    Dim TEKSATTERMINTAR3 As String = ""
    Dim TEKSATEURUSD As Decimal = 0
    Dim TEKSATTLUSD As Decimal = 0
    Dim TEKSATCARTIP3 As String = ""
    Dim TEKSATCARTIP2 As String = ""
    Dim TEKSATCARTIP As String = ""
    Dim TEKSATHARID As Integer = 0
    Dim TEKSATHARSIRANO As Integer = 0
    Dim TEKHARPARTINO As String = ""
    Dim Saha As String = ""
    Dim StkCins As String = ""
    Dim StkBirim As String = ""
    Dim StkKdv As Decimal = 0
    Dim IskTutar As Boolean = False
    Dim IskYuz As Boolean = False

    ''' <summary>
    ''' Steps run in order inside one Try, so an exception shows a message through Msg.Hata and
    ''' skips every later step, while the form itself is still created.
    ''' </summary>
    Public Sub New()
        Try
            ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
            InitializeComponent()

            ' InitializeComponent() çağrısından sonra başlangıç işlemlerinizi ekleyin.
            Dim VG As New Views.Grid(TeklifGridView1)
            ' Applies the shared edit settings to the line grid before any column is configured.
            VG.EditSettings()

            XtraUserControl11.Parameters(UserOdemePlan1.GridViewOdemePlan)

            ' Ties each numeric column to a shared precision setting: quantity columns use Miktar,
            ' currency columns use DovizTutar, DovizFiyat or DovizKur, and the rest use Fiyat.
            ' Only colAlisFiyat asks for a Calc button.
            Editors.HaneBoy.Column(colTEKHARMIKTAR, Islemler.HaneBoy.Miktar, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARMIKTAR2, Islemler.HaneBoy.Miktar, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARMIKTAR3, Islemler.HaneBoy.Miktar, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colKar, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colDovTutar, Islemler.HaneBoy.DovizTutar, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARDOVFIYAT, Islemler.HaneBoy.DovizFiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colAlisFiyat, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.Calc)
            Editors.HaneBoy.Column(colDovkur, Islemler.HaneBoy.DovizKur, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARDOVKUR, Islemler.HaneBoy.DovizKur, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARDOVTUTAR, Islemler.HaneBoy.DovizTutar, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARDOVNETFIYAT, Islemler.HaneBoy.DovizFiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARNETFIYAT, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYUZ1, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYUZ2, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYUZ3, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYUZ4, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYUZ5, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYTUT1, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYTUT2, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYTUT3, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYTUT4, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARISKYTUT5, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHAREN, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARBOY, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARAGIRLIK, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARHACIM, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            Editors.HaneBoy.Column(colTEKHARYUKSEKLIK, Islemler.HaneBoy.Fiyat, Editors.HaneBoy.ButtonType.None)
            ' These editor assignments run after the HaneBoy calls, so they decide which
            ' repository editor the price and purchase price columns use; secFiyTip is then given
            ' the Fiyat setting itself.
            colTEKHARFIYAT.ColumnEdit = secFiyTip
            colAlisFiyat.ColumnEdit = CalcEditN2
            Editors.HaneBoy.Column(secFiyTip, Islemler.HaneBoy.Fiyat)


            ' In TTech mode the unit list comes from the distinct non-null OLCU_BR1 values of
            ' TBLSTSABIT; otherwise it comes from STKBIRIM. Both branches load the same BASLIKTAN
            ' lookup.
            If Islemler.Uygulama = Enums.Uygulama.TTech Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim komutx As New SqlCommand
                komutx.Connection = Baglan
                komutx.CommandText = "select DISTINCT OLCU_BR1 as STKBIRIMKOD from TBLSTSABIT WITH(NOLOCK) WHERE OLCU_BR1 IS NOT NULL"
                Dim AdaptorX As New SqlDataAdapter(komutx)
                Dim STKBIRIM2 As New DataTable
                AdaptorX.Fill(STKBIRIM2)

                ' The adapter keeps a reference to komutx, so changing CommandText before the
                ' second Fill runs the new query. The company database name is joined into the
                ' text. A row with BASITEMNO 3 and BASKOD "A" displays as "3-A", and 3 is stored
                ' as the value.
                komutx.CommandText = "select BASITEMNO,cast(BASITEMNO as varchar) + '-' + BASKOD as BASKOD from  " & Islemler.SirketName & "..BASLIKTAN WITH(NOLOCK) " & vbCrLf & "WHERE BASMODUL=2 AND BASKONU=41 ORDER BY BASITEMNO"
                Dim DT As New DataTable
                AdaptorX.Fill(DT)
                txtAdresNoFat.Properties.DataSource = DT
                txtAdresNoFat.Properties.ValueMember = "BASITEMNO"
                txtAdresNoFat.Properties.DisplayMember = "BASKOD"

                Dim Z As Integer
                ' Adds every unit as text in query order; in the non-TTech branch the query has no
                ' DISTINCT, so repeated codes are added again.
                For Z = 0 To STKBIRIM2.Rows.Count - 1
                    secBrm.Items.Add(STKBIRIM2(Z)(0).ToString)
                Next
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim komutx As New SqlCommand
                komutx.Connection = Baglan
                komutx.CommandText = "select STKBIRIMKOD from STKBIRIM WITH(NOLOCK)"
                Dim AdaptorX As New SqlDataAdapter(komutx)
                Dim STKBIRIM2 As New DataTable
                AdaptorX.Fill(STKBIRIM2)

                komutx.CommandText = "select BASITEMNO,cast(BASITEMNO as varchar) + '-' + BASKOD as BASKOD from  " & Islemler.SirketName & "..BASLIKTAN WITH(NOLOCK) " & vbCrLf & "WHERE BASMODUL=2 AND BASKONU=41 ORDER BY BASITEMNO"
                Dim DT As New DataTable
                AdaptorX.Fill(DT)

                txtAdresNoFat.Properties.DataSource = DT
                txtAdresNoFat.Properties.ValueMember = "BASITEMNO"
                txtAdresNoFat.Properties.DisplayMember = "BASKOD"

                Dim Z As Integer
                For Z = 0 To STKBIRIM2.Rows.Count - 1
                    secBrm.Items.Add(STKBIRIM2(Z)(0).ToString)
                Next
                If Baglan.State = ConnectionState.Open Then Baglan.Close()

            End If

            ' The instance is not kept; only its construction, which receives txtteslimatsekli,
            ' takes effect.
            Dim TeslimatTipleri As New ObredexCommon.Obredex.Data.TTech.Repository.TeslimatTip(Islemler.Command, txtteslimatsekli)

            KaynakGetir()

            Dim rep As New ObredexCommon.Obredex.Data.Eta.Repository.KodTipGrid
            colTEKHARKODTIP.ColumnEdit = rep

            ' Registers the line grid, GridView2 and the payment plan grid for layout
            ' save/restore, keyed by the layout path, the user code and this form's Name.
            Dim SR As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            SR.EventObject(TeklifGridView1, Name)
            SR.EventObject(GridView2, Name)
            SR.EventObject(UserOdemePlan1.GridViewOdemePlan, Name)

            Dim VG2 As New Views.Grid(TeklifGridView1)
            VG2.VeriListeAyar(50)

            ' Has its own Try so that a failure while adding columns still lets OdemeGetir and
            ' ModulGizleGoster run. DataColumnCollection.Add(name) creates String columns.
            Try
                DtOzellik.Columns.Add("STKHAROZELLIK")
                DtOzellik.Columns.Add("STKHARDEGER")
                DtOzellik.Columns.Add("STKHARDEGER2")
                DtOzellik.Columns.Add("STKHARDEGER3")
                DtOzellik.Columns.Add("STKHARDEGER4")
                DtOzellik.Columns.Add("STKHARDEGER5")
                DtOzellik.Columns.Add("STKHAROZSTKKOD")

            Catch ex As Exception
            End Try

            OdemeGetir()
            ModulGizleGoster()

        Catch ex As Exception

            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills txtodemesekli with the trimmed ODEMEACIKLAMA of every payment row, skipping NULLs. A
    ''' failure is shown through Msg.Hata.
    ''' </summary>
    Sub OdemeGetir()
        Try

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim komuts As New SqlCommand
            komuts.Connection = Baglan
            komuts.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TTANODEME WITH(NOLOCK)"
            Dim DtOdeme As New DataTable
            Dim Adaptor As New SqlDataAdapter(komuts)
            Adaptor.Fill(DtOdeme)
            txtodemesekli.Properties.Items.Clear()
            ' The empty first entry lets the payment method stay blank.
            txtodemesekli.Properties.Items.Add("")
            For Each Dr As DataRow In DtOdeme.Rows
                If Not IsDBNull(Dr.Item("ODEMEACIKLAMA")) Then
                    txtodemesekli.Properties.Items.Add(Dr.Item("ODEMEACIKLAMA").ToString.Trim)
                End If
            Next
            ' The blank entry added above means the count is at least one here, so index 0, the
            ' blank choice, is always selected.
            If txtodemesekli.Properties.Items.Count > 0 Then txtodemesekli.SelectedIndex = 0
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the product and service ribbon groups and buttons from the first
    ''' configuration entry. Any exception is swallowed, which can leave one group updated and the
    ''' other not.
    ''' </summary>
    Sub ModulGizleGoster()
        Try
            If Islemler.Config(0).MdlUrun = True Then
                BarUrunYonetimi.Visibility = BarItemVisibility.Always
                btnYeniUrunKarti.Visibility = BarItemVisibility.Always
                btnBarUrunBilgi.Visibility = BarItemVisibility.Always
            Else
                BarUrunYonetimi.Visibility = BarItemVisibility.Never
                btnYeniUrunKarti.Visibility = BarItemVisibility.Never
                btnBarUrunBilgi.Visibility = BarItemVisibility.Never
            End If

            If Islemler.Config(0).MdlHizmet = True Then
                BarHizmetYonetimi.Visibility = BarItemVisibility.Always
                btnYeniHizmetKart.Visibility = BarItemVisibility.Always
                btnBarHizmetBilgi.Visibility = BarItemVisibility.Always
            Else
                BarHizmetYonetimi.Visibility = BarItemVisibility.Never
                btnYeniHizmetKart.Visibility = BarItemVisibility.Never
                btnBarHizmetBilgi.Visibility = BarItemVisibility.Never
            End If



        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the titles defined for the current txtKaynak value and places the three field captions
    ''' on the special-code labels.
    ''' </summary>
    Public Sub BaslikGetir()

        Try
            Dim Bas As New Titles(Islemler.Command, txtKaynak.EditValue)
            Dim TitlesResult = Bas.Islem(Titles.Type.Oku)
            lblOzkod1.Text = TitlesResult.Saha1
            lblOzkod2.Text = TitlesResult.Saha2
            lblOzkod3.Text = TitlesResult.Saha3


        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' For each id in ParcaList, reads one TSERVISHARPAR row, writes it into grid row X, and then
    ''' moves X on and starts a new row. Ids with no record add nothing and do not advance X. For
    ''' example, with ids {5, 9, 12} where 9 is missing, rows 0 and 1 are filled and X ends at 2.
    ''' Totals, the second document number and Servis are set only after the loop.
    ''' </summary>
    Sub ListToGrid(Kaynak As Integer, EvrNo As String, Carkod As String, ParcaList As List(Of Integer))
        Try

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim X As Integer = 0

            Dim komut As New SqlClient.SqlCommand
            Dim Dr As SqlClient.SqlDataReader = Nothing
            komut.Connection = Baglan


            For Each Par In ParcaList

                komut.CommandText = "SELECT * FROM  " & Islemler.SirketName & "..TSERVISHARPAR WHERE SERHARPARID=@SERHARPARID"
                komut.Parameters.Clear()
                ' The id is sent as a string parameter.
                komut.Parameters.AddWithValue("@SERHARPARID", CStr(Par))
                Dr = komut.ExecuteReader
                If Dr.Read() Then
                    YanBekle = True
                    TeklifGridView1.SetRowCellValue(X, "TEKHARSTKKOD", Dr("SERHARPARKOD").ToString.Trim)
                    TeklifGridView1.SetRowCellValue(X, "TEKHARKODTIP", Dr("SERHARPARKODTIP").ToString.Trim)
                    TeklifGridView1.SetRowCellValue(X, "TEKHARSTKCINS", Dr("SERHARPARCINS").ToString.Trim)
                    TeklifGridView1.SetRowCellValue(X, "TEKHARSTKBRM", Dr("SERHARPARBIRIM").ToString.Trim)
                    ' CDec on the text of a NULL quantity, price or amount receives an empty
                    ' string and throws, so the outer Catch ends the loop at that part.
                    TeklifGridView1.SetRowCellValue(X, "TEKHARMIKTAR", CDec(Dr("SERHARPARMIKTAR").ToString))
                    TeklifGridView1.SetRowCellValue(X, "TEKHARFIYAT", CDec(Dr("SERHARPARFIYAT").ToString))
                    TeklifGridView1.SetRowCellValue(X, "TEKHARTUTAR", CDec(Dr("SERHARPARTUTAR").ToString))
                    ' A NULL currency code becomes an empty string, and an empty currency rate
                    ' becomes 0.
                    TeklifGridView1.SetRowCellValue(X, "TEKHARDOVKOD", If(IsDBNull(Dr("SERHARPARDOVKOD")), "", Dr("SERHARPARDOVKOD").ToString.Trim))
                    TeklifGridView1.SetRowCellValue(X, "TEKHARDOVKUR", If(Dr("SERHARPARDOVKUR").ToString = "", 0, CDec(Dr("SERHARPARDOVKUR").ToString)))
                    YanBekle = False
                    Dr.Close()
                    X += 1
                    TeklifGridView1.AddNewRow()
                Else
                    Dr.Close()
                End If
                ' The reader must be closed before the next ExecuteReader on the same connection;
                ' closing an already closed SqlDataReader does nothing.
                Dr.Close()
            Next

            If Dr IsNot Nothing Then Dr.Close()

            AltToplam()
            txtevrakno2.Text = EvrNo
            Servis = True

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the reference, order reference, both document numbers and the request number while
    ''' keeping the header fields and grid lines. It then focuses the code type cell of the first
    ''' row, makes the seller code editable with its first button enabled, and clears Bekle.
    ''' </summary>
    Sub FarkliKaydet()
        Try

            txtrefno.Text = ""
            txtsipfisrefno.Text = ""
            txtevrakno.Text = ""
            txtevrakno2.Text = ""
            txtTalepNo.Text = ""
            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARKODTIP")
            TeklifGridView1.Focus()
            TeklifGridView1.FocusedRowHandle = 0
            txtSaticiKodu.ReadOnly = False
            txtSaticiKodu.Enabled = True
            txtSaticiKodu.Properties.Buttons.Item(0).Enabled = True
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the feature headings stored for the focused line's stock code in comboUrunOzellik. The
    ''' combo is cleared first, so an error leaves it empty. With no focused row the cell value is
    ''' Nothing, ToString throws, and the Catch shows the message.
    ''' </summary>
    Sub GetirOzellik()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan

            comboUrunOzellik.Items.Clear()

            ' GROUP BY on the single selected column returns each heading once.
            komut.CommandText = "select STKBASLIK FROM " & Islemler.SirketName & "..STKOZELLIKLER WITH(NOLOCK) WHERE STKOZSTKKOD=@STKOZSTKKOD   group by STKBASLIK"
            komut.Parameters.AddWithValue("@STKOZSTKKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim)
            Dim Adaptor As New SqlDataAdapter(komut)
            Dim stoktable As New DataTable
            Adaptor.Fill(stoktable)

            Dim Z As Integer
            For Z = 0 To stoktable.Rows.Count - 1
                comboUrunOzellik.Items.Add(stoktable(Z)(0).ToString)
            Next
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
