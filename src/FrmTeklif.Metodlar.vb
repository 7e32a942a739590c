' Handles the quotation form's customer, currency and line-item lookups against SQL Server, along
' with its close and new-quotation commands. A typed customer or product code is resolved to one
' record when possible. Otherwise a picker list opens, and its choice goes back through the same
' loaders, CariGetir and UrunGetir. All queries share the form's one connection, Baglan, which is
' closed before each reopen and usually again before handing off to another loader or dialog.
' Islemler.Uygulama chooses between OneWare tables and the company-database tables reached through
' SirketName and MasterName.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Views
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid

#End Region
Partial Public Class FrmTeklif
    Inherits RibbonForm
#Region "Parçalı Sınıf - FrmTeklif - 16 . Bölüm"
#Region "Metodlar"
#Region "Cari Bulma "
    ''' <summary>
    ''' Looks up a customer when Enter is pressed in the code box. It counts the matches first.
    ''' Exactly one match is loaded straight through CariGetir. Zero or several matches open a
    ''' customer list prefilled with the search text. When the box is empty, any key clears every
    ''' customer-related field instead.
    ''' </summary>
    Private Sub txtCarKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCarKod.KeyDown
        Try
            Dim Say As Integer = 0
            Dim CariKod As String = ""
            Dim CariTip As String = ""
            If txtCarKod.Text.Trim <> "" Then
                If e.KeyCode = Keys.Enter Then
                    ' SqlConnection.Open throws if the connection is already open, so the shared
                    ' connection is closed first. The same pattern appears before every Open in
                    ' this file.
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim Komut As New SqlClient.SqlCommand
                    Komut.Connection = Baglan
                    ' OneWare searches TBLCASABIT on code plus a space plus name, and passes the
                    ' text case as typed. The other path upper-cases both sides. Both turn "*"
                    ' into the SQL LIKE wildcard and wrap the text in "%", so "AB*LTD" becomes
                    ' "%AB%LTD%" and matches any record containing "AB" followed later by "LTD".
                    If Islemler.Uygulama = Enums.Uygulama.OneWare Then
                        Komut.Parameters.AddWithValue("@Ara", Replace(txtCarKod.Text.Trim, "*", "%"))
                        Komut.CommandText = "select count(*) FROM TBLCASABIT WITH(NOLOCK) WHERE CARI_KOD + ' ' + CARI_ISIM LIKE '%' + @Ara +'%'"
                        Dim Sayc As Integer = Komut.ExecuteScalar
                        ' Only a count of exactly 1 is auto-selected. Zero and multiple hits both
                        ' fall through to the list form below.
                        If Sayc = 1 Then
                            '1 Cari Var.
                            Komut.CommandText = "select top 1 CARI_KOD FROM TBLCASABIT WITH(NOLOCK) WHERE CARI_KOD + ' ' + CARI_ISIM LIKE '%' + @Ara +'%'"
                            Dim DrCarOne As SqlClient.SqlDataReader = Komut.ExecuteReader
                            If DrCarOne.Read Then
                                CariKod = DrCarOne.Item("CARI_KOD").ToString()
                                DrCarOne.Close()
                                ' The connection is closed before CariGetir runs, so that call
                                ' starts with Baglan closed.
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                ' In the OneWare path the customer type passed on is whatever is
                                ' selected in txtMusteriTip, not a value read from the database.
                                CariGetir(CariKod, txtMusteriTip.SelectedItem)
                            Else
                                DrCarOne.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            End If
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Dim Frm As New ObredexCariForms.FrmListNCarKart(True)
                            Frm.txtAra.Text = txtCarKod.Text.ToUpper.Trim
                            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                CariGetir(Frm.Result(0).CARI_KOD, txtMusteriTip.SelectedItem)
                            End If
                        End If
                        ' Leaving here keeps the OneWare search from running into the second query
                        ' below, which would add @Ara to the same command a second time.
                        Exit Sub
                    End If
                    Dim Dr As SqlClient.SqlDataReader = Nothing
                    Komut.Parameters.AddWithValue("@Ara", txtCarKod.Text.ToUpper.Trim.Replace("*", "%"))
                    ' Counts over a union of registered customers (CARKART, narrowed by
                    ' CariKisit.Sorgu) and unregistered ones (SATKART), each tagged by a Tipi
                    ' column. CARKOD and CARUNVAN are joined with no separator, so a pattern can
                    ' span the end of the code and the start of the name.
                    Komut.CommandText = "select COUNT(*) AS SAY from (
select CARKOD,CARUNVAN,'Kayıtlı' as 'Tipi' from  " + SirketName + "..CARKART WHERE 1=1 " + CariKisit.Sorgu() + "
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM  " + SirketName + "..SATKART)a
where (UPPER(CARKOD) + UPPER(CARUNVAN)) LIKE '%' + @Ara + '%'"
                    Dr = Komut.ExecuteReader
                    If Dr.Read Then
                        ' The trimmed text of SAY is converted implicitly to Integer.
                        Say = Dr.Item("SAY").ToString.Trim
                        Dr.Close()
                    Else
                        Say = 0
                        Dr.Close()
                    End If
                    Dr.Close()
                    If Say = 1 Then
                        ' Runs the same union and filter as the count, so with a count of 1 this
                        ' returns that single row together with its Kayıtlı or Kayıtsız tag.
                        Komut.CommandText = "select top 1 * from (
select CARKOD,CARUNVAN,'Kayıtlı' as 'Tipi' from  " + SirketName + "..CARKART WHERE 1=1 " + CariKisit.Sorgu() + "
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM  " + SirketName + "..SATKART)a
where UPPER((CARKOD + CARUNVAN)) LIKE '%' + @Ara + '%'
order by a.CARKOD,a.[Tipi]"

                        Dim DrCarOne As SqlClient.SqlDataReader = Komut.ExecuteReader
                        If DrCarOne.Read Then
                            CariKod = DrCarOne.Item("CARKOD").ToString.Trim()
                            CariTip = DrCarOne.Item("Tipi").ToString.Trim()
                            DrCarOne.Close()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            ' CariTip carries the tag from the union, so CariGetir learns whether
                            ' the code came from CARKART or SATKART.
                            CariGetir(CariKod, CariTip)
                        End If
                    Else
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        ' The list form searches registered customers, so its choice is always
                        ' passed on as "Kayıtlı".
                        Dim Frm As New ObredexCariForms.FrmListCarKart(True)
                        Frm.txtAra.Text = txtCarKod.Text.ToUpper.Trim
                        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            CariGetir(Frm.Result(0).CarKod, "Kayıtlı")
                        End If
                    End If
                End If
            Else
                ' Reached for any key while the code box is blank. It wipes the dependent name,
                ' tax, contact, address and shipping fields so they cannot describe a customer who
                ' is no longer selected.
                txtcarunvan.Text = ""
                txtVerdaire.Text = ""
                txtVerHesNo.Text = ""
                txtcaryetkili.Text = ""
                txtadres.Text = ""
                txtAdres2.Text = ""
                txtAdres3.Text = ""
                txtTel.Text = ""
                txtTel2.Text = ""
                txtTel3.Text = ""
                txtEposta.Text = ""
                txtUlke.Text = ""
                txtIl.Text = ""
                txtIlce.Text = ""
                txtSevkCarKod.Text = ""
                txtSevkCarUnvan.Text = ""
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Kapat"

    ''' <summary>
    ''' Me.Close goes through FrmTeklif_FormClosing, which may still cancel the close.
    ''' </summary>
    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Formu Kapatma"

    Private Sub FrmTeklif_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' While Bekle is True, closing needs an OK to Msg.AskCloseSave. Any other answer sets
            ' e.Cancel and keeps the form open.
            If Bekle = True Then
                If Msg.Sor(Msg.AskCloseSave, True) = Windows.Forms.DialogResult.OK Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Döviz Getirme"

    ''' <summary>
    ''' Fills the exchange rate when focus leaves the currency code. Only "USD" and "EURO" are
    ''' recognised, and they use the selling rates from a new DovizKurlari. Any other code, or an
    ''' exception, sets the rate to 0. A blank code leaves the rate unchanged.
    ''' </summary>
    Private Sub txtDovKod_Leave(sender As Object, e As EventArgs) Handles txtDovKod.Leave
        Try
            Dim DovKod As String = txtDovKod.Text.Trim
            If DovKod = "" Then
                Exit Sub
            End If
            Dim DovKur As New DovizKurlari
            Select Case DovKod
                Case "USD"
                    txtDovKur.EditValue = DovKur.Detay.UsdSatis
                Case "EURO"
                    txtDovKur.EditValue = DovKur.Detay.EuroSatis
                Case Else
                    txtDovKur.EditValue = 0D
            End Select
        Catch ex As Exception
            txtDovKur.EditValue = 0D
            Msg.Hata(ex)
        End Try

    End Sub


#End Region
#Region "Dövis Seçme"

    Private Sub txtDovKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDovKod.ButtonClick
        Try
            ' Button 0 writes the chosen code into the box but does not set the rate itself; the
            ' rate is filled when the box loses focus. Button 1 hands the editor to Degistir.
            If e.Button.Index = 0 Then
                Dim Frm As New ObredexForms.FrmListDovizKod
                If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDovKod.Text = Frm.Result(0).DovKod
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Yeni Teklif Oluştur"

    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            ' While Bekle is True, Yeni runs only after an OK to Msg.AskNew. Otherwise nothing
            ' changes.
            If Bekle = True Then
                If Msg.Sor(Msg.AskNew, True) = Windows.Forms.DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If
            Yeni(txtKaynak.EditValue)


        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Stok Kodu Seç"

    Private Sub secstkkod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secstkkod.ButtonClick
        Try
            ' The code type comes from the focused row's TEKHARKODTIP. A blank value counts as
            ' Stok.
            Dim tip As Eta.KodTipi = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString.Trim = "", Eta.KodTipi.Stok, TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP"))
            ' OneWare has no picker here, so the button does nothing in that mode.
            If Islemler.Uygulama = Enums.Uygulama.OneWare Then
                Exit Sub
            End If

            If tip = Eta.KodTipi.Stok Then
                Dim frm As New ObredexStokForms.FrmListStk(True)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Saha is set to "-" before the code is written. UrunGetir later treats "-" as
                    ' a request to focus the quantity column when no other column was found.
                    ' Unlike the service branch, this branch only writes TEKHARSTKKOD and does not
                    ' call UrunGetir here.
                    Saha = "-"
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKKOD", frm.Result(0).StkKod.ToString.Trim)
                End If
            ElseIf tip = Eta.KodTipi.Hizmet Then
                Dim frm As New ObredexForms.FrmListHizmet(True)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    UrunGetir(frm.Result(0).HizKod, TeklifGridView1)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Ürün Getirme"

    ''' <summary>
    ''' Fills the focused grid row from a product or service code. It first tries an exact stock
    ''' code, then a barcode, then an Otomotik detail link, then a Benzer detail link, and finally a
    ''' stock list. Each alias found is stored in its own column, and the method calls itself again
    ''' with the real stock code. Cell writes are wrapped in YanBekle True/False. Stock codes also
    ''' get VAT, price type, balance and dimensions. At the end, focus moves to the column just
    ''' before quantity.
    ''' </summary>
    Public Sub UrunGetir(Kod As String, View As GridView)
        Try
            ' Example: TEKHARMIKTAR at visible index 4 gives 3, so the column shown just before
            ' quantity is focused at the end. An index of 0 stays 0.
            Dim SecVisIndex As Integer = TeklifGridView1.Columns("TEKHARMIKTAR").VisibleIndex
            If SecVisIndex > 0 Then SecVisIndex = SecVisIndex - 1

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open() : Dim Komut As New SqlCommand : Dim Dr As SqlDataReader = Nothing : Komut.Connection = Baglan
            FiltreLeri.BaglantiAc()
            Dim tip As Eta.KodTipi = If(TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP").ToString.Trim = "", Eta.KodTipi.Stok, TeklifGridView1.GetFocusedRowCellValue("TEKHARKODTIP"))
            ' The OneWare path takes only code, name, unit and VAT from TBLSTSABIT by exact code.
            ' It has no alias fallbacks and no dimension lookup.
            If Islemler.Uygulama = Enums.Uygulama.OneWare Then
                Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                Komut.CommandText = ("SELECT top 1 STOK_KODU AS STKKOD, dbo.TRK(STOK_ADI) AS STKCINSI, dbo.TRK(OLCU_BR1) STKBIRIM, dbo.TRK(KDV_ORANI) as STKKDV    FROM TBLSTSABIT WITH (NOLOCK) WHERE STOK_KODU=@Kod")
                Dr = Komut.ExecuteReader
                If Dr.Read Then
                    YanBekle = True
                    View.SetFocusedRowCellValue("TEKHARSTKKOD", Dr.Item("STKKOD").ToString)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKCINS", Dr.Item("STKCINSI").ToString)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKBRM", Dr.Item("STKBIRIM").ToString)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARKDVYUZ", Dr.Item("STKKDV"))
                    YanBekle = False
                End If
            Else

                If tip = Eta.KodTipi.Stok Then
                    'STOK KARTINDAN BAKIYOR İSE
                    Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                    Komut.CommandText = ("SELECT top 1 *,
ISNULL((SELECT KDVKISORAN FROM " & MasterName & "..KDVKISIM WHERE KDVKISNO=STKGENKDVNO),0) STKKDV
FROM  " + SirketName + "..STKKART WITH (NOLOCK) WHERE STKKOD=@Kod")
                    Dr = Komut.ExecuteReader
                    If Dr.Read Then
                        YanBekle = True
                        Kod = Dr.Item("STKKOD").ToString
                        View.SetFocusedRowCellValue("TEKHARSTKKOD", Kod)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKCINS", Dr.Item("STKCINSI").ToString)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKBRM", Dr.Item("STKBIRIM").ToString)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARKODTIP", Eta.KodTipi.Stok)
                        Dim StkOtoCikFiyTip As String = Dr.Item("STKOTOCIKFIY").ToString.Trim
                        Dim StkOtoGirFiyTip As String = Dr.Item("STKOTOGIRFIY").ToString.Trim

                        Dim StkGenKdvNo As Integer = Dr.Item("STKGENKDVNO")
                        ' The reader is closed before GetKdvOran reuses Komut, because the
                        ' connection can carry only one open reader at a time.
                        Dr.Close()
                        Dim KdvOran As Decimal = New Data.Eta.Genel(Komut).GetKdvOran(StkGenKdvNo, MasterName)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARKDVYUZ", KdvOran)

                        YanBekle = False
                        ' An empty customer automatic price number falls back to the stock card.
                        ' When txtgcflag is "1" the entry price type is used, otherwise the exit
                        ' price type. A non-empty customer value overrides both.
                        If txtCarOtoCikFiyNo.Text.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYTIP", If(txtgcflag.Text.Trim = "1", StkOtoGirFiyTip, StkOtoCikFiyTip))
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYTIP", txtCarOtoCikFiyNo.Text.Trim)
                        End If

                        Dr.Close()

                        YanBekle = False

                        ' The connection is closed before UserStokBakiye1.Getir loads the balance
                        ' for the resolved code.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        UserStokBakiye1.Getir(Kod)
                    Else
                        Dr.Close()
                        If Islemler.Uygulama = Enums.Uygulama.OneWare Then
                        Else
                            Dr.Close()
                            Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                            ' First fallback: the typed value is treated as a barcode. It is kept
                            ' in TEKHARBARKOD, and the row reloads from the stock code the barcode
                            ' points to.
                            Komut.CommandText = ("SELECT top 1 STKBARSTKKOD FROM  " + SirketName + "..STKBARKOD WITH(NOLOCK) WHERE STKBARKOD=@Kod")
                            Dr = Komut.ExecuteReader
                            If Dr.Read Then
                                Dim BarSTKKod As String = Dr.Item("STKBARSTKKOD").ToString.Trim
                                View.SetFocusedRowCellValue("TEKHARBARKOD", Kod)
                                Dr.Close()
                                Kod = BarSTKKod
                                UrunGetir(Kod, TeklifGridView1)
                            Else
                                Dr.Close()
                                'Otomotik
                                Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                                ' Second fallback: an Otomotik detail row maps the typed value
                                ' (STKDETBKOD) to a stock code (STKDETSKOD). The typed value is
                                ' kept in TEKHAROZDESKOD.
                                Komut.CommandText = "select TOP 1 STKDETSKOD from  " + SirketName + "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StkDetAna.Otomotik & "' and STKDETBKOD=@Kod"
                                Dr = Komut.ExecuteReader
                                If Dr.Read Then
                                    Dim OzDeseKodu As String = Dr.Item("STKDETSKOD").ToString.Trim
                                    Dr.Close()
                                    View.SetFocusedRowCellValue("TEKHAROZDESKOD", Kod)
                                    Kod = OzDeseKodu
                                    UrunGetir(Kod, TeklifGridView1)
                                Else
                                    Dr.Close()
                                    'BENZER ÜRÜNE BAKIYOR ise
                                    Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                                    ' Third fallback: a Benzer detail row maps the typed value in
                                    ' the same way, and the typed value is kept in
                                    ' TEKHARBENZERKOD.
                                    Komut.CommandText = "select TOP 1 STKDETSKOD from  " + SirketName + "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StkDetAna.Benzer & "' and STKDETBKOD=@Kod"
                                    Dr = Komut.ExecuteReader
                                    If Dr.Read Then
                                        Dim BenzerKod As String = Dr.Item("STKDETSKOD").ToString.Trim
                                        Dr.Close()
                                        View.SetFocusedRowCellValue("TEKHARBENZERKOD", Kod)
                                        Kod = BenzerKod
                                        UrunGetir(Kod, TeklifGridView1)
                                    Else
                                        ' Last resort: the stock list opens with the typed value
                                        ' as its search text. Cancelling leaves the row without
                                        ' product data.
                                        Dim Frm As New ObredexStokForms.FrmListStk(True)
                                        Frm.txtAra.Text = Kod
                                        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                            Kod = Frm.Result(0).StkKod
                                            UrunGetir(Kod, TeklifGridView1)
                                        End If
                                    End If
                                End If
                            End If
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        End If
                        Dr.Close()
                    End If
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    ' Reopened because every path above may have closed it. Kod has been replaced
                    ' by the resolved stock code when a fallback matched, so the dimensions come
                    ' from that code.
                    Baglan.Open()

                    Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                    ' Reads the first size row of the stock code. EBATMIK1–5 map to length, width,
                    ' height, volume and weight. When there is no row, all five are reset to 0 so
                    ' values from a previous product do not remain.
                    Komut.CommandText = "SELECT EBATMIK1,EBATMIK2,EBATMIK3,EBATMIK4,EBATMIK5,EBATMIK6,EBATMIK7 FROM EBATLAR WITH(NOLOCK) WHERE EBATMODUL='" & Enums.Moduller.StokKod & "' AND EBATKONU=1 AND EBATKOD=@Kod AND EBATSIRANO=1"
                    Dr = Komut.ExecuteReader
                    If Dr.Read Then
                        YanBekle = True
                        View.SetFocusedRowCellValue("TEKHAREN", Dr.Item("EBATMIK1"))
                        View.SetFocusedRowCellValue("TEKHARBOY", Dr.Item("EBATMIK2"))
                        View.SetFocusedRowCellValue("TEKHARYUKSEKLIK", Dr.Item("EBATMIK3"))
                        View.SetFocusedRowCellValue("TEKHARHACIM", Dr.Item("EBATMIK4"))
                        View.SetFocusedRowCellValue("TEKHARAGIRLIK", Dr.Item("EBATMIK5"))
                        YanBekle = False
                        Dr.Close()
                    Else
                        Dr.Close()
                        YanBekle = True
                        View.SetFocusedRowCellValue("TEKHAREN", 0D)
                        View.SetFocusedRowCellValue("TEKHARBOY", 0D)
                        View.SetFocusedRowCellValue("TEKHARYUKSEKLIK", 0D)
                        View.SetFocusedRowCellValue("TEKHARHACIM", 0D)
                        View.SetFocusedRowCellValue("TEKHARAGIRLIK", 0D)
                        YanBekle = False
                    End If
                ElseIf tip = Eta.KodTipi.Hizmet Then
                    Komut.Parameters.Clear() : Komut.Parameters.AddWithValue("@Kod", Kod)
                    ' Service lookup: fills name, unit, currency type and the five general
                    ' discounts. VAT comes from HIZGENKDVNO through GetKdvOran.
                    Komut.CommandText = "select TOP 1 * FROM  " + SirketName + "..HIZMET WITH(NOLOCK) WHERE HIZKOD=@Kod"
                    Dr = Komut.ExecuteReader
                    If Dr.Read Then
                        YanBekle = True
                        Dim DovKod As String = Dr.Item("HIZFIYDOVKOD").ToString.Trim
                        Dim DovTur As String = Dr.Item("HIZFIYDOVTUR").ToString.Trim
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKKOD", Kod)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKCINS", Dr.Item("HIZADI").ToString)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKBRM", Dr.Item("HIZBIRIM").ToString)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVTUR", DovTur)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ1", Dr.Item("HIZGENISK1"))
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ2", Dr.Item("HIZGENISK2"))
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ3", Dr.Item("HIZGENISK3"))
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ4", Dr.Item("HIZGENISK4"))
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ5", Dr.Item("HIZGENISK5"))
                        Dim HizGenKdvNo As Integer = Dr.Item("HIZGENKDVNO")
                        Dim HizBrmFiyat As Decimal = Dr.Item("HIZBRMFIYAT").ToString
                        Dim HizFiyTutar As Decimal = Dr.Item("HIZFIYTUTAR").ToString
                        Dim HizKatSayi As Decimal = Dr.Item("HIZKATSAYI").ToString
                        Dr.Close()
                        Dim KdvOran As Decimal = New Data.Eta.Genel(Komut).GetKdvOran(HizGenKdvNo, MasterName)
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARKDVYUZ", KdvOran)
                        YanBekle = False
                        Dr.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        ' Written after YanBekle is cleared, so that the line takes the currency's rate.
                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVKOD", DovKod)
                        ' A non-zero HIZKATSAYI becomes the quantity. Zero leaves the quantity the
                        ' user entered.
                        If HizKatSayi <> 0 Then TeklifGridView1.SetFocusedRowCellValue("TEKHARMIKTAR", HizKatSayi)
                        ' A blank service currency writes the price and total into the
                        ' local-currency columns. Otherwise they go into the foreign-currency
                        ' columns.
                        If DovKod = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", HizBrmFiyat)
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARTUTAR", HizFiyTutar)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", HizBrmFiyat)
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVTUTAR", HizFiyTutar)
                        End If
                    Else
                        Dr.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Dim Frm As New ObredexForms.FrmListHizmet(True)
                        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            UrunGetir(Frm.Result(0).HizKod, TeklifGridView1)
                        End If
                        ' The recursive call has already done the focus handling for the chosen
                        ' service, so this outer call stops here.
                        Exit Sub
                    End If
                End If
            End If

            Dr.Close()

            If Baglan.State = ConnectionState.Open Then Baglan.Close()


            ' Finds the column whose visible index equals SecVisIndex and keeps its field name in
            ' Saha for the focus change.
            For x As Integer = 0 To TeklifGridView1.Columns.Count - 1
                If TeklifGridView1.Columns(x).VisibleIndex = SecVisIndex Then
                    Saha = (TeklifGridView1.Columns(x).FieldName)
                End If
            Next

            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns(Saha)
            ' Saha still holds "-" only if the picker set it and no column matched above. In that
            ' case focus goes to the quantity column.
            If Saha = "-" Then
                If TeklifGridView1.FocusedColumn.FieldName <> "TEKHARMIKTAR" Then
                    TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARMIKTAR")
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a focused row, because FocusedRowHandle is negative when none is selected. The chosen
    ''' stock code goes to AmbalajGetir.
    ''' </summary>
    Private Sub secAmbalaj_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secAmbalaj.ButtonClick
        Try
            If TeklifGridView1.FocusedRowHandle < 0 Then Exit Sub
            Dim frm As New ObredexStokForms.FrmListStk(True)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                AmbalajGetir(frm.Result(0).StkKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#End Region
#End Region
End Class
