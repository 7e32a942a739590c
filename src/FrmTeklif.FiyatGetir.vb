' Fills the price fields of the focused line in TeklifGridView1 and opens the customer card and
' export forms from the quotation screen. FiyatGetir is the main price path. A letter code in
' Fiyno runs an aggregate over STKHAR stock movements. A numeric code reads a price-list row from
' STKFIYAT, removes VAT when the row says the price includes it, and then lets a customer price
' list in CARFIYAT override the discounts. FiyatGetir shares the form-level connection Baglan with
' other code: it closes and reopens Baglan before querying and closes it again at the end. The
' other handlers only check module and application settings and hand any exception to Msg.Hata.
Imports ObredexCommon
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports ObredexForms
Imports ObredexCariForms
Imports ObredexOrderForms


Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Lets the user choose a past sales price for the focused line's stock and customer from a
    ''' picker dialog. It works only on a real data row that already has a stock code.
    ''' </summary>
    Private Sub secFiyTip_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secFiyTip.ButtonClick
        Try
            ' Negative row handles are not data rows, so there are no cells to read or write.
            If TeklifGridView1.FocusedRowHandle < 0 Then Exit Sub
            Dim carkod As String = txtCarKod.Text.Trim
            Dim stkkod As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKKOD").ToString.Trim
            Dim stkcins As String = TeklifGridView1.GetFocusedRowCellValue("TEKHARSTKCINS").ToString.Trim
            If stkkod = "" Then
                Msg.Mesaj("Lütfen Önce Stok Seçimi Yapınız ...", True)
                Exit Sub
            End If
            ' The picker is skipped entirely for one application type checked on
            ' Islemler.Uygulama. For that type the button does nothing.
            If ObredexCommon.Islemler.Uygulama <> Obredex.Enums.Uygulama.Logo Then
                ' The dialog is opened in sales mode and filtered by the customer code in
                ' txtCarKod and the line's stock code.
                Dim secstokKart As New ObredexStokForms.FrmStkSonFiyat(FiyatTip.Satis, carkod, stkkod)
                If secstokKart.ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Only the first result is used. It sets the local price, the currency price
                    ' of a movement in currency, and the currency code.
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", secstokKart.IResult.Item(0).STKHARFIYAT)
                    ' The currency price is copied only when the chosen movement has a currency
                    ' code, but the row's currency code is always replaced. A local-currency pick
                    ' therefore blanks TEKHARDOVKOD and leaves any earlier TEKHARDOVFIYAT as it
                    ' was.
                    If secstokKart.IResult.Item(0).STKHARDOVKOD <> "" Then TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", secstokKart.IResult.Item(0).STKHARDOVFIYAT)
                    TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVKOD", secstokKart.IResult.Item(0).STKHARDOVKOD)

                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid behind GridView2 through FrmExport. The form is opened modelessly, so the
    ''' quotation screen stays usable.
    ''' </summary>
    Private Sub GroupControl6_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl6.CustomButtonClick
        Try

            Dim export As New ObredexForms.FrmExport(Me.GridView2, "Döviz Listesi")
            export.Show()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a price for stock Stkkod into the focused grid row, using the price source named by
    ''' Fiyno; tip decides whether sales or purchase columns are filled on the numeric path. Letter
    ''' codes pick an STKHAR statistic: YO average, EU cheapest, EP most expensive, S last. The
    ''' trailing A uses STKHARGCFLAG 1 and the trailing S uses flag 2. Any other numeric code is a
    ''' price-list number.
    ''' </summary>
    Sub FiyatGetir(ByVal Fiyno As String, ByVal Stkkod As String, ByVal tip As FiyatTip)
        Try
            Dim STOKFIYAT As Decimal = 0
            Dim DOVKODD As String
            Dim DOVTURR As String
            Dim kdvflag As Integer
            Dim istut As Decimal
            Dim stkkdv As Decimal
            ' An empty price code or stock code skips every query, and the method only closes the
            ' connection.
            If Fiyno <> "" And Stkkod <> "" Then
                ' Baglan is forced closed and reopened so each call starts from a fresh open
                ' connection, whatever state earlier code left it in.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim SQLCommand = New SqlCommand
                SQLCommand.Connection = Baglan
                ' These two parameters stay on the command for every later query in this call,
                ' including the CARFIYAT lookup that reuses @PSTKKOD.
                SQLCommand.Parameters.AddWithValue("@PSTKKOD", Stkkod)
                SQLCommand.Parameters.AddWithValue("@PFIYNO", Fiyno)
                ' Every letter case follows one pattern. The row's own TEKHARDOVKOD picks both
                ' which movements count and which column is read. With an empty code, movements
                ' with an empty currency give STKHARFIYAT, and the result goes to TEKHARFIYAT.
                ' With a code such as a foreign currency, only movements in that currency count,
                ' STKHARDOVFIYAT is used, and the result goes to TEKHARDOVFIYAT.
                Select Case Fiyno
                    Case "YOA"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        ' ISNULL turns "no matching movements" into 0, so the price cell is
                        ' overwritten with 0 rather than left unchanged. Example: flag-1 movements
                        ' priced 10, 20 and 30 with an empty currency give an average of 20.
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                        vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                        vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                        vbCrLf & "SET @FIYAT= ISNULL((select AVG(CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END) from STKHAR" &
                                                        vbCrLf & "WHERE STKHARSTKKOD=@PSTKKOD AND STKHARGCFLAG=1 AND STKHARDOVKOD=@DOVKOD),0)" &
                                                        vbCrLf & "SELECT @FIYAT"
                        ' ExecuteScalar returns the single SELECT @FIYAT value, and it is
                        ' converted to Decimal here. Because of the ISNULL above it is never
                        ' DBNull.
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    Case "YOS"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                       vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                       vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                       vbCrLf & "SET @FIYAT= ISNULL((select AVG(CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END) from STKHAR" &
                                                       vbCrLf & "WHERE STKHARSTKKOD=@PSTKKOD AND STKHARGCFLAG=2 AND STKHARDOVKOD=@DOVKOD),0)" &
                                                       vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    ' Uses the same filters as YOA but takes MIN instead of AVG; for the 10, 20,
                    ' 30 example it gives 10. TOP 1 has no effect because the aggregate already
                    ' yields one row.
                    Case "EUA"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MIN(STKHARFIYAT) ELSE MIN(STKHARDOVFIYAT) END  --EN UCUZ ALIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    Case "EUS"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MIN(STKHARFIYAT) ELSE MIN(STKHARDOVFIYAT) END  --EN UCUZ SATIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    ' Takes MAX over flag-1 movements; for the 10, 20, 30 example it gives 30.
                    Case "EPA"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MAX(STKHARFIYAT) ELSE MAX(STKHARDOVFIYAT) END  --EN PAHALI ALIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    Case "EPS"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MAX(STKHARFIYAT) ELSE MAX(STKHARDOVFIYAT) END  --EN PAHALI SATIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    ' Takes the most recent single movement, with no aggregate. Rows are ordered
                    ' by STKHARTAR newest first, and movements on the same date are decided by the
                    ' higher STKHARREFNO.
                    Case "SA"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END  --SON ALIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD ORDER BY STKHARTAR DESC,STKHARREFNO DESC),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    ' Works like SA but over flag-2 movements.
                    Case "SS"
                        SQLCommand.Parameters.AddWithValue("@PDOVKOD", TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim)
                        SQLCommand.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," &
                                                      vbCrLf & "@DOVKOD AS VARCHAR(40)" &
                                                      vbCrLf & "SET @DOVKOD=@PDOVKOD" &
                                                      vbCrLf & "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END  --SON SATIŞ" &
                                                          vbCrLf & "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD ORDER BY STKHARTAR DESC,STKHARREFNO DESC),0)" &
                                                          vbCrLf & "SELECT @FIYAT"
                        STOKFIYAT = SQLCommand.ExecuteScalar
                        If TeklifGridView1.GetFocusedRowCellValue("TEKHARDOVKOD").ToString.Trim = "" Then
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", STOKFIYAT)
                        Else
                            TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", STOKFIYAT)
                        End If
                    ' A non-numeric code that matches no letter case falls through with no query
                    ' and no change to the row.
                    Case Else
                        If IsNumeric(Fiyno) Then
                            ' Database names from Islemler.SirketName and Islemler.MasterName are
                            ' joined into the SQL text, so the price list and the VAT table can
                            ' live in different databases. STKKDV falls back to 0 when the price
                            ' row's VAT number has no KDVKISIM entry.
                            SQLCommand.CommandText = "select TOP 1  STKFIYKDVFLAG,STKFIYTUTAR,STKFIYDOVKOD,STKFIYDOVTUR,STKFIYISKYUZ1,STKFIYISKYUZ2,STKFIYISKYUZ3,STKFIYISKYUZ4,STKFIYISKYUZ5," &
                              vbCrLf & "(SELECT TOP 1 STKGRUPKOD FROM  " & Islemler.SirketName & "..STKKART WHERE STKKOD=@PSTKKOD) AS STKGRUPKOD," &
                              vbCrLf & "ISNULL((SELECT KDVKISORAN FROM " & Islemler.MasterName & "..KDVKISIM WHERE KDVKISNO=STKFIYKDVNO),0) STKKDV" &
                              vbCrLf & "from  " & Islemler.SirketName & "..STKFIYAT WITH(NOLOCK) WHERE STKFIYSTKKOD=@PSTKKOD AND STKFIYNO=@PFIYNO"
                            Dim fiyat As SqlDataReader = SQLCommand.ExecuteReader
                            ' Only the first matching price-list row is used; a missing row leads
                            ' to the not-found message below.
                            If fiyat.Read Then
                                DOVKODD = fiyat.Item("STKFIYDOVKOD").ToString.Trim
                                DOVTURR = fiyat.Item("STKFIYDOVTUR").ToString.Trim
                                stkkdv = CDec(fiyat.Item("STKKDV"))
                                ' The flag goes through Integer, then String, and is then stored
                                ' back into an Integer. The test below compares it with 1.
                                kdvflag = CInt(fiyat.Item("STKFIYKDVFLAG")).ToString.Trim
                                istut = fiyat.Item("STKFIYTUTAR").ToString.Trim
                                ' A flag of 1 means the list price includes VAT, so the net price
                                ' is recovered by dividing. Example: 118 with 18 percent VAT gives
                                ' 118 / 1.18 = 100. With STKKDV 0 the division is by 1 and the
                                ' price is unchanged.
                                If kdvflag = 1 Then
                                    istut = istut / (1 + (stkkdv / 100))
                                End If
                                ' Sales mode copies the list's five discount rates and then places
                                ' the net price by currency. With a currency code, it fills the
                                ' currency price, code and type. Without one, it fills the local
                                ' price and writes the empty code and type, which clears any
                                ' currency the row had before.
                                If tip = FiyatTip.Satis Then
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ1", fiyat.Item("STKFIYISKYUZ1").ToString.Trim)
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ2", fiyat.Item("STKFIYISKYUZ2").ToString.Trim)
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ3", fiyat.Item("STKFIYISKYUZ3").ToString.Trim)
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ4", fiyat.Item("STKFIYISKYUZ4").ToString.Trim)
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ5", fiyat.Item("STKFIYISKYUZ5").ToString.Trim)
                                    If DOVKODD <> "" Then
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVFIYAT", istut)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVKOD", DOVKODD)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVTUR", DOVTURR)
                                    Else
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARFIYAT", istut)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVKOD", DOVKODD)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARDOVTUR", DOVTURR)
                                    End If
                                End If
                                ' Purchase mode touches only the purchase price and purchase
                                ' currency columns, and leaves discounts and sales prices as they
                                ' are.
                                If tip = FiyatTip.Alis Then
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARALISFIYAT", istut)
                                    TeklifGridView1.SetFocusedRowCellValue("TEKHARALISDOVKOD", DOVKODD)
                                End If

                                ' The first reader must be closed before the same command and
                                ' connection run the next ExecuteReader.
                                fiyat.Close()
                                ' When the quotation has a customer price list, its discounts for
                                ' this stock replace the ones just copied from STKFIYAT. This runs
                                ' for either tip, and only if the price-list row was found.
                                If txtCarFiyList.Text.Trim <> "" Then
                                    SQLCommand.Parameters.AddWithValue("@PCARFIYKOD", txtCarFiyList.Text.Trim)
                                    ' CARFIYSTKTIP=2 limits the match to one entry type of the
                                    ' customer list. With no match the five discount cells keep
                                    ' the values set above.
                                    SQLCommand.CommandText = "select TOP 1 CARFIYISKYUZ1,CARFIYISKYUZ2,CARFIYISKYUZ3,CARFIYISKYUZ4,CARFIYISKYUZ5 from  " & Islemler.SirketName & "..CARFIYAT WITH(NOLOCK)" &
                                    vbCrLf & "where CARFIYKOD=@PCARFIYKOD AND CARFIYSTKTIP=2 AND CARFIYSTKKOD=@PSTKKOD"
                                    fiyat = SQLCommand.ExecuteReader
                                    If fiyat.Read Then
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ1", fiyat.Item("CARFIYISKYUZ1").ToString.Trim)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ2", fiyat.Item("CARFIYISKYUZ2").ToString.Trim)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ3", fiyat.Item("CARFIYISKYUZ3").ToString.Trim)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ4", fiyat.Item("CARFIYISKYUZ4").ToString.Trim)
                                        TeklifGridView1.SetFocusedRowCellValue("TEKHARISKYUZ5", fiyat.Item("CARFIYISKYUZ5").ToString.Trim)
                                        fiyat.Close()
                                    Else
                                        fiyat.Close()
                                    End If
                                End If
                            Else
                                ' Here the connection is closed before the message is shown, so
                                ' nothing stays open while the message is on screen. The close at
                                ' the end of the method then finds it already closed.
                                fiyat.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Msg.Mesaj(Fiyno.ToString & " Nolu Fiyat Bulunamadı ...", True)
                            End If
                        End If
                End Select
            End If


            ' This is the normal exit for every path that ran without an exception, including the
            ' skipped-query case.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens an empty customer card in the accounting module, but only when the customer module is
    ''' on in Islemler.Config(0) and the application type is not the excluded one.
    ''' </summary>
    Private Sub btnBarYeniMusteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBarYeniMusteri.ItemClick
        Try
            If Islemler.Config(0).MdlCari = True Then
                If ObredexCommon.Islemler.Uygulama <> Obredex.Enums.Uygulama.Logo Then
                    ' This inner Try catches anything thrown while building or showing the card,
                    ' so such errors never reach Msg.Hata.
                    Try
                        ' Yeni_carkart must be called before Show so the card opens ready for a
                        ' new record.
                        Dim FrmCarKart As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.Muhasebe_Cari, FrmCariKart.PotType.Musteri)


                        FrmCarKart.Yeni_carkart()
                        FrmCarKart.Show()
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens an empty card for a prospective customer in the sales module. Unlike the button above,
    ''' it checks only the customer-module setting.
    ''' </summary>
    Private Sub btnBarYeniMusteriAdayi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBarYeniMusteriAdayi.ItemClick
        Try
            If Islemler.Config(0).MdlCari = True Then
                Dim FrmCarKart As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.SatisMusteri, FrmCariKart.PotType.Musteri)
                FrmCarKart.Yeni_carkart()
                FrmCarKart.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the card for the customer already on the quotation. The module and party type depend
    ''' on whether the customer is registered.
    ''' </summary>
    Private Sub btnBarMusteriBilgileri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBarMusteriBilgileri.ItemClick
        Try
            If Islemler.Config(0).MdlCari = True Then
                If ObredexCommon.Islemler.Uygulama <> Obredex.Enums.Uygulama.Logo Then

                    Try
                        ' An empty customer code stops here with a message, and no form is
                        ' created.
                        If Not txtCarKod.Text.Trim = "" Then
                            ' The literal "Kayıtlı" in txtMusteriTip selects the accounting-module
                            ' card. Any other text is treated as a prospect.
                            If txtMusteriTip.Text = "Kayıtlı" Then
                                Dim FrmCarKart As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.Muhasebe_Cari, FrmCariKart.PotType.Musteri)
                                FrmCarKart.Eski_carkart(txtCarKod.Text.Trim)
                                FrmCarKart.Show()
                            Else
                                ' For prospects, txtgcflag "1" opens the card as a supplier, and
                                ' any other value opens it as a customer. Eski_carkart then loads
                                ' the existing record by code.
                                Dim FrmCarKart As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.SatisMusteri, If(txtgcflag.Text.Trim = "1", FrmCariKart.PotType.Tedarikci, FrmCariKart.PotType.Musteri))
                                FrmCarKart.Eski_carkart(txtCarKod.Text.Trim)
                                FrmCarKart.Show()
                            End If
                        Else
                            Msg.Mesaj("Lütfen Müşteri Seçiniz ...", True)
                            Exit Sub
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
