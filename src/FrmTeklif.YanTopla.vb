' Recalculates one quote line in the grid each time one of its cells changes. YanTopla reads the
' edited row's cells into form-level fields and fills blank currency, delivery date and depot
' cells from the header controls. It then acts on the edited column. Code, barcode, lot and
' alternate-code columns find a product through database lookups or pick lists and hand it to
' UrunGetir, while price, rate, profit and quantity columns derive one another. Finally it picks a
' discount mode, runs Calculate.Toplamlar, writes the results back into the row and calls
' AltToplam, opening and closing the form-level Baglan around each lookup.
Imports ObredexStokForms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Accessibility
Imports ObredexCrmForms
Imports ObredexOrderForms
Imports ObredexCariForms
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Islemler

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Handles a cell change on the quote grid. The row is found by e.RowHandle and always read and
    ''' written through TeklifGridView1. Everything runs inside one Try, so a failing lookup,
    ''' conversion or dialog stops the rest of the recalculation for this change and is reported by
    ''' Msg.Hata.
    ''' </summary>
    Public Sub YanTopla(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Try
            ' The new cell value as text. The stock code Case searches with it, and the service
            ' branch replaces it with the matched service code before loading that service.
            Dim val As String = e.Value.ToString()
            Dim grid = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Each cell is read as trimmed text, and a blank falls back to a default: the stock
            ' code type here, zero for the numeric columns below. A DBNull cell also gives a blank
            ' through ToString. The values land in form-level fields that the Cases and the final
            ' calculation read, so they show the row as it stands after the edit.
            TEKHARKODTIP = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKODTIP").ToString().Trim = "", Eta.KodTipi.Stok, CInt(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKODTIP").ToString().Trim))
            TEKHARMIKTAR = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR").ToString().Trim))
            TEKHARMIKTAR2 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR2").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR2").ToString().Trim))
            TEKHARMIKTAR3 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR3").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR3").ToString().Trim))
            TEKHARFIYAT = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARFIYAT").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARFIYAT").ToString().Trim))
            TEKHARKDVYUZ = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVYUZ").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVYUZ").ToString().Trim))
            TEKHARKDVTUTAR = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVTUTAR").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVTUTAR").ToString().Trim))
            TEKHARTUTAR = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARTUTAR").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARTUTAR").ToString().Trim))
            TEKHARISKYUZ1 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ1").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ1").ToString().Trim))
            TEKHARISKYUZ2 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ2").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ2").ToString().Trim))
            TEKHARISKYUZ3 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ3").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ3").ToString().Trim))
            TEKHARISKYUZ4 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ4").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ4").ToString().Trim))
            TEKHARISKYUZ5 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ5").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYUZ5").ToString().Trim))
            TEKHARISKYTUT1 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT1").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT1").ToString().Trim))
            TEKHARISKYTUT2 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT2").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT2").ToString().Trim))
            TEKHARISKYTUT3 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT3").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT3").ToString().Trim))
            TEKHARISKYTUT4 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT4").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT4").ToString().Trim))
            TEKHARISKYTUT5 = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT5").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARISKYTUT5").ToString().Trim))
            ' Currency code and type, stock code, depot and delivery date stay as plain text, so
            ' an empty string means not set and is filled from the header further down.
            TEKHARDOVKOD = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVKOD").ToString().Trim
            TEKHARDOVTUR = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVTUR").ToString().Trim
            TEKHARDOVFIYAT = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT").ToString().Trim))
            TEKHARDOVKUR = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVKUR").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVKUR").ToString().Trim))
            TEKHARINDTOP = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARINDTOP").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARINDTOP").ToString().Trim))
            TEKHARSTKKOD = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARSTKKOD").ToString().Trim
            TEKHARDEPOKOD = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDEPOKOD").ToString().Trim
            TEKHARTERMINTAR = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARTERMINTAR").ToString().Trim
            TEKHARALISFIYAT = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARALISFIYAT").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARALISFIYAT").ToString().Trim))
            TEKHARKARYUZ = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKARYUZ").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKARYUZ").ToString().Trim))
            TEKHARGENINDYUZ = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARGENINDYUZ").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARGENINDYUZ").ToString().Trim))
            TEKHARGENINDTOP = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARGENINDTOP").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARGENINDTOP").ToString().Trim))
            TEKHARKDVMATRAH = If(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVMATRAH").ToString().Trim = "", 0, CDec(TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARKDVMATRAH").ToString().Trim))

            ' A row without a rate takes the header rate from txtDovKur, both in the field and in
            ' the cell. An empty header leaves the rate at zero, so the price derivations below
            ' either skip or yield zero.
            If TEKHARDOVKUR = 0 Then
                If txtDovKur.EditValue Is Nothing Then
                Else
                    ' YanBekle is True only while this method writes into the row, and it is set
                    ' back to False right after each batch of writes.
                    YanBekle = True
                    TEKHARDOVKUR = CDec(txtDovKur.EditValue)
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVKUR", CDec(txtDovKur.EditValue))
                    YanBekle = False
                End If
            End If

            ' The currency code and then the currency type are copied from the header in the same
            ' way when the row has none.
            If TEKHARDOVKOD = "" Then
                If txtDovKod.Text = "" Then
                Else
                    YanBekle = True
                    TEKHARDOVKOD = txtDovKod.Text
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVKOD", txtDovKod.Text)
                    YanBekle = False
                End If
            End If

            If TEKHARDOVTUR = "" Then
                If txtDovTur.Text = "" Then
                Else
                    YanBekle = True
                    TEKHARDOVTUR = txtDovTur.Text
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVTUR", txtDovTur.Text)
                    YanBekle = False
                End If
            End If


            ' A blank quantity cell is set to 1. The check reads the cell directly; TEKHARMIKTAR
            ' was already read as 0 above and is not changed here.
            If TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARMIKTAR").ToString().Trim().Length = 0 Then
                YanBekle = True
                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR", 1D)
                YanBekle = False
            End If

            ' Alan is the edited column's field name and picks which derivation runs. Columns not
            ' listed go straight on to the discount mode and the total calculation.
            Dim Alan As String = e.Column.FieldName
            Dim Hesapla As Calculate.Toplamlar
            Dim Sonuc As Calculate.Toplamlar.IResult
            Select Case Alan
                Case "TEKHARSTKKOD"

                    ' Stock code text is matched as a substring of "code name", with * turned into
                    ' %. For example, "vida*m8" becomes the pattern %VIDA%M8%. Only a single match
                    ' loads the product directly. Zero or several matches fall through to the
                    ' barcode, identical code and similar code lookups, and finally to the stock list.
                    If val <> "" And TEKHARKODTIP = Eta.KodTipi.Stok Then
                        ' komut is a form-level command, so it is pointed at Baglan and its
                        ' parameters are cleared before use. @ara stays bound for the second query
                        ' when exactly one row matches.
                        If Baglan.State = ConnectionState.Closed Then
                            Baglan.Open()
                        End If
                        komut.Connection = Baglan
                        ' The count compares code and description, joined by a space and
                        ' upper-cased, against the pattern anywhere inside the joined text.
                        komut.CommandText = "Select COUNT(*) from  " & SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD) + ' ' + UPPER(STKCINSI) LIKE '%' + @ara + '%'"
                        komut.Parameters.Clear()
                        komut.Parameters.AddWithValue("@ara", Replace(val.ToUpper, "*", "%"))
                        Dim cnt As Integer = CInt(komut.ExecuteScalar)
                        ' Exactly one match: its code is fetched with the same @ara, the
                        ' connection is closed, and UrunGetir fills the row from that stock.
                        If cnt = 1 Then
                            komut.CommandText = "Select top 1 STKKOD from  " & SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD + ' ' + UPPER(STKCINSI) LIKE '%' + @ara + '%'"
                            Dim STOKKODUM As String = CStr(komut.ExecuteScalar)
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            UrunGetir(STOKKODUM, TeklifGridView1)
                        Else
                            ' Not a unique match: the connection is reopened and the raw trimmed
                            ' value is tried, in order, as a barcode, an identical code and a
                            ' similar code. The first hit only writes the value into that column's
                            ' cell, whose own Case below resolves the stock.
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Baglan.Open()
                            komut.Connection = Baglan
                            Dim oku As SqlClient.SqlDataReader = Nothing
                            ' The barcode query binds the trimmed value as @kod. The two detail
                            ' queries that follow reuse that binding, because the parameters are
                            ' not cleared between them.
                            komut.CommandText = "SELECT top 1 STKBARSTKKOD FROM  " & SirketName & "..STKBARKOD WITH(NOLOCK) WHERE STKBARKOD=@kod"
                            komut.Parameters.Clear()
                            komut.Parameters.AddWithValue("@kod", e.Value.ToString.Trim)
                            oku = komut.ExecuteReader
                            If oku.Read Then
                                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARBARKOD", e.Value.ToString)
                                oku.Close()
                            Else
                                oku.Close()
                                ' STKDETAY rows link an entered code in STKDETBKOD to a stock in
                                ' STKDETSKOD, and the detail type separates identical codes from
                                ' similar ones.
                                komut.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StokDetayTip.OzdesKod & "' and STKDETBKOD=@kod"
                                oku = komut.ExecuteReader
                                If oku.Read Then
                                    oku.Close()
                                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHAROZDESKOD", e.Value.ToString)
                                Else
                                    oku.Close()
                                    komut.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StokDetayTip.Benzer & "' and STKDETBKOD=@kod"
                                    oku = komut.ExecuteReader
                                    If oku.Read Then
                                        oku.Close()
                                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARBENZERKOD", e.Value.ToString)
                                    Else
                                        oku.Close()
                                        ' Nothing matched, so the stock list opens with the typed
                                        ' text in its search box, and the first selected entry is
                                        ' loaded.
                                        If TEKHARKODTIP = Eta.KodTipi.Stok Then
                                            Dim fr As New FrmListStk(True)
                                            fr.txtAra.Text = e.Value.ToString.Trim
                                            If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                                                UrunGetir(fr.Result(0).StkKod, TeklifGridView1)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ElseIf TEKHARKODTIP = Eta.KodTipi.Hizmet Then
                        ' Service lines search the service table in a similar way, but code and
                        ' name are joined without a space and the blank check does not apply. An
                        ' empty value gives the pattern %%, which counts every service, so with
                        ' exactly one service defined that service is loaded. kmtn is a new
                        ' command, so it starts with no parameters.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim kmtn As New SqlClient.SqlCommand
                        kmtn.Connection = Baglan
                        kmtn.CommandText = "select COUNT(*) from " & SirketName & "..HIZMET WITH(NOLOCK) WHERE UPPER(HIZKOD) + UPPER(HIZADI) LIKE '%' + @ara + '%'"
                        kmtn.Parameters.AddWithValue("@ara", Replace(e.Value.ToString().Trim(), "*", "%").ToUpper)
                        Dim h As Integer = CInt(kmtn.ExecuteScalar)
                        ' One match is read into val and loaded. No match or several matches open
                        ' the service list, and the first selected service is loaded.
                        If h = 1 Then
                            kmtn.CommandText = "select top 1 HIZKOD from " & SirketName & "..HIZMET WITH(NOLOCK) WHERE UPPER(HIZKOD) + UPPER(HIZADI) LIKE '%' + @ara + '%'"
                            Dim dr As SqlClient.SqlDataReader = kmtn.ExecuteReader
                            If dr.Read Then
                                val = dr("HIZKOD").ToString.Trim
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                UrunGetir(val, TeklifGridView1)
                            Else
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            End If
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Dim frmHizmet As New ObredexForms.FrmListHizmet(True)
                            If frmHizmet.ShowDialog = Windows.Forms.DialogResult.OK Then
                                UrunGetir(frmHizmet.Result(0).HizKod, TeklifGridView1)
                            End If
                        End If
                    End If

                ' A price type chosen on a row with a stock code fetches that stock's sale price
                ' for the type through FiyatGetir. The purchase price number below does the same
                ' with the purchase price type.
                Case "TEKHARFIYTIP"

                    If e.Value.ToString() <> "" And TEKHARSTKKOD <> "" Then
                        FiyatGetir(e.Value.ToString().Trim(), TEKHARSTKKOD.ToString(), FiyatTip.Satis)
                    End If


                Case "TEKHARALISFIYNO"

                    If e.Value.ToString() <> "" And TEKHARSTKKOD <> "" Then
                        FiyatGetir(e.Value.ToString().Trim(), TEKHARSTKKOD.ToString(), FiyatTip.Alis)
                    End If

                ' A main-unit quantity is converted by MiktarConvert into all three quantity
                ' columns for the row's stock, and the three results are written together. Service
                ' lines and rows without a stock code skip the conversion.
                Case "TEKHARMIKTAR"

                    If e.Value.ToString() <> "" And TEKHARSTKKOD <> "" And TEKHARKODTIP = Eta.KodTipi.Stok Then
                        Dim Hsb As New Calculate.Hesapla
                        Dim cVrm As New Calculate.Hesapla.Miktars
                        cVrm = Hsb.MiktarConvert(Calculate.Hesapla.MiktarType.Mal, TEKHARMIKTAR, TEKHARSTKKOD, Islemler.Command)
                        YanBekle = True
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR", cVrm.Miktar)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR2", cVrm.Miktar2)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR3", cVrm.Miktar3)
                        YanBekle = False
                    End If

                ' The second quantity is converted from the square metre type. TEKHARMIKTAR is
                ' updated from the result, so the totals at the end use the converted main
                ' quantity.
                Case "TEKHARMIKTAR2"

                    If e.Value.ToString() <> "" And TEKHARSTKKOD <> "" And TEKHARKODTIP = Eta.KodTipi.Stok Then
                        Dim Hsb As New Calculate.Hesapla
                        Dim cVrm As New Calculate.Hesapla.Miktars
                        cVrm = Hsb.MiktarConvert(Calculate.Hesapla.MiktarType.KareMetre, TEKHARMIKTAR2, TEKHARSTKKOD, Islemler.Command)
                        TEKHARMIKTAR = cVrm.Miktar
                        YanBekle = True
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR", cVrm.Miktar)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR2", cVrm.Miktar2)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARMIKTAR3", cVrm.Miktar3)
                        YanBekle = False
                    End If

                ' A barcode is looked up in the barcode table, and a hit sets TEKHARSTKKOD and
                ' loads that stock. A miss opens the barcode list and writes the chosen barcode
                ' into this cell without raising YanBekle.
                Case "TEKHARBARKOD"
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    ' This komut is a new command local to this Case and hides the form-level one,
                    ' so it needs no Clear.
                    Dim komut As New SqlClient.SqlCommand
                    komut.Connection = Baglan
                    Dim oku As SqlClient.SqlDataReader = Nothing
                    komut.CommandText = "select TOP 1 STKBARSTKKOD from  " & SirketName & "..STKBARKOD WHERE STKBARKOD=@kod"
                    komut.Parameters.AddWithValue("@kod", e.Value.ToString.Trim)


                    oku = komut.ExecuteReader
                    If oku.Read Then
                        TEKHARSTKKOD = oku("STKBARSTKKOD").ToString.Trim
                        oku.Close()
                        UrunGetir(TEKHARSTKKOD, TeklifGridView1)
                    Else
                        oku.Close()
                        Dim fr As New FrmListStkBarkod(True)

                        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                            TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, fr.Result(0).BarkodKod)
                        End If
                    End If
                ' Lot numbers are resolved against PARTI rows recorded under the ParnotKart
                ' program type. A blank lot ends the Case with no lookup.
                Case "TEKHARPARTINO"
                    Dim prt As String = e.Value.ToString.Trim
                    If prt = "" Then
                        Exit Select
                    End If
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim komut As New SqlClient.SqlCommand
                    komut.Connection = Baglan
                    ' Without a stock on the row, the lot alone finds the stock. A hit stores the
                    ' stock code, rewrites the lot cell with YanBekle raised and loads the stock,
                    ' and Exit Select skips the list. A miss opens the unfiltered lot list and
                    ' writes the chosen lot into this cell without YanBekle.
                    If TEKHARSTKKOD = "" Then
                        komut.CommandText = "select PARTIKAYKOD FROM " & SirketName & "..PARTI WHERE  PARTIKAYPROG='" & Eta.PartiKayit.ParnotKart & "' AND  PARTIKOD=@parti"
                        komut.Parameters.AddWithValue("@parti", prt)
                        Dim oku As SqlClient.SqlDataReader = komut.ExecuteReader
                        If oku.Read Then
                            TEKHARSTKKOD = oku("PARTIKAYKOD").ToString.Trim
                            oku.Close()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            YanBekle = True
                            TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, e.Value.ToString)
                            YanBekle = False
                            UrunGetir(TEKHARSTKKOD, TeklifGridView1)
                            Exit Select
                        End If
                        oku.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Dim fr As New FrmListParti("", True)
                        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                            TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, fr.Result(0).PartiKod.ToString())
                        End If
                    Else
                        ' With a stock already on the row, the lot must belong to that stock; if
                        ' it does, nothing changes. Otherwise the lot list opens filtered to this
                        ' stock, and the pick is written with YanBekle raised.
                        komut.CommandText = "select PARTIKAYKOD FROM " & SirketName & "..PARTI WHERE PARTIKAYPROG='" & Eta.PartiKayit.ParnotKart & "' and PARTIKAYKOD=@stkkod AND PARTIKOD=@parti"
                        komut.Parameters.AddWithValue("@stkkod", TEKHARSTKKOD)
                        komut.Parameters.AddWithValue("@parti", prt)
                        Dim oku As SqlClient.SqlDataReader = komut.ExecuteReader
                        If oku.Read Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Dim fr As New FrmListParti(TEKHARSTKKOD, True)
                            If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                                YanBekle = True
                                TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, fr.Result(0).PartiKod.ToString())
                                YanBekle = False
                            End If
                        End If
                    End If
                Case "TEKHAROZDESKOD"
                    ' BulunanStkKod starts as the row's current stock code and is replaced by the
                    ' stock found for the entered identical code.
                    Dim BulunanStkKod As String = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARSTKKOD").ToString.Trim
                    ' An empty code does nothing. A known identical code loads its stock. For an
                    ' unknown one, the code picked from the identical code list is written into this
                    ' cell, which runs this Case again.
                    If e.Value.ToString.Trim = "" Then
                        Exit Select
                    End If
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    ' This Case uses the form-level komut, so Clear removes any parameters left
                    ' from earlier queries before @kod is bound.
                    komut.Connection = Baglan
                    Dim oku As SqlClient.SqlDataReader = Nothing
                    komut.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StokDetayTip.OzdesKod & "' and STKDETBKOD=@kod"
                    komut.Parameters.Clear()
                    komut.Parameters.AddWithValue("@kod", e.Value.ToString)
                    oku = komut.ExecuteReader
                    If oku.Read Then
                        BulunanStkKod = oku("STKDETSKOD").ToString.Trim
                        oku.Close()
                        UrunGetir(BulunanStkKod, TeklifGridView1)
                    Else
                        oku.Close()
                        ' An unknown identical code opens the list of identical code details, and
                        ' the first pick is written back.
                        Dim fr As New FrmListStkDet(Eta.StokDetayTip.OzdesKod, True)
                        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                            TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, fr.Result(0).DetayKod)
                        End If
                    End If
                Case "TEKHARBENZERKOD"
                    ' BulunanStkKod starts as the row's stock code and is replaced when the
                    ' similar code lookup finds a stock.
                    Dim BulunanStkKod As String = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARSTKKOD").ToString.Trim
                    ' This works the same as the identical code Case, using the similar code detail
                    ' type.
                    If e.Value.ToString.Trim = "" Then
                        Exit Select
                    End If
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    komut.Connection = Baglan
                    Dim oku As SqlClient.SqlDataReader = Nothing
                    komut.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Eta.StokDetayTip.Benzer & "' and STKDETBKOD=@kod"
                    komut.Parameters.Clear()
                    komut.Parameters.AddWithValue("@kod", e.Value.ToString)
                    oku = komut.ExecuteReader
                    If oku.Read Then
                        BulunanStkKod = oku("STKDETSKOD").ToString.Trim
                        oku.Close()
                        UrunGetir(BulunanStkKod, TeklifGridView1)
                    Else
                        oku.Close()
                        ' An unknown similar code opens the list of similar code details instead.
                        Dim fr As New FrmListStkDet(Eta.StokDetayTip.Benzer, True)
                        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
                            TeklifGridView1.SetRowCellValue(e.RowHandle, e.Column, fr.Result(0).DetayKod)
                        End If
                    End If

                ' A new currency code recomputes the local price only when the rate and the
                ' foreign price are both non-zero. For example, foreign price 10 at rate 30 gives
                ' price 300, and quantity 5 gives foreign amount 50. The rate used is the one read
                ' before this change; the rate for the new code is written after the Select.
                Case "TEKHARDOVKOD"
                    TEKHARDOVKOD = e.Value.ToString

                    If TEKHARDOVKOD <> "" And TEKHARDOVKUR <> 0 And TEKHARDOVFIYAT <> 0 Then
                        TEKHARFIYAT = TEKHARDOVFIYAT * TEKHARDOVKUR
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARFIYAT", TEKHARFIYAT)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVTUTAR", TEKHARDOVFIYAT * TEKHARMIKTAR)

                    End If

                ' An edited rate always recomputes price and foreign amount, even at 0, which sets
                ' the price to 0. For example, foreign price 10 at rate 32 gives price 320. A
                ' blank value keeps the rate read earlier from the row or the header.
                Case "TEKHARDOVKUR"
                    If e.Value.ToString() <> "" Then
                        If e.Value Is Nothing Or IsDBNull(e.Value) Then
                            TEKHARDOVKUR = 0
                        Else
                            TEKHARDOVKUR = CDec(e.Value)
                        End If
                    End If

                    YanBekle = True
                    TEKHARFIYAT = TEKHARDOVFIYAT * TEKHARDOVKUR
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARFIYAT", TEKHARFIYAT)
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVTUTAR", TEKHARDOVFIYAT * TEKHARMIKTAR)
                    YanBekle = False


                ' A new foreign price gives price as foreign price times rate and foreign amount
                ' as foreign price times quantity. With a purchase price set, the profit
                ' percentage comes from the foreign price: 12 against a purchase price of 10 gives
                ' (12 − 10) × 100 / 10 = 20.
                Case "TEKHARDOVFIYAT"


                    If e.Value.ToString() <> "" Then
                        TEKHARDOVFIYAT = CDec(e.Value.ToString())
                        YanBekle = True

                        TEKHARFIYAT = TEKHARDOVFIYAT * TEKHARDOVKUR
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARFIYAT", TEKHARFIYAT)
                        TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVTUTAR", TEKHARDOVFIYAT * TEKHARMIKTAR)
                        If TEKHARALISFIYAT <> 0 Then TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARKARYUZ", ((TEKHARDOVFIYAT - TEKHARALISFIYAT) * 100) / TEKHARALISFIYAT)
                        YanBekle = False
                    End If

                ' A profit percentage needs a non-zero purchase price and is applied to it to give
                ' the foreign price. Purchase price 10 at 20 percent gives 10 + 10 × 20 / 100 =
                ' 12. These writes to TEKHARDOVFIYAT are made without YanBekle.
                Case "TEKHARKARYUZ"
                    If e.Value.ToString() <> "" Then
                        TEKHARKARYUZ = CDec(e.Value.ToString())
                        If TEKHARKARYUZ <> 0 And TEKHARALISFIYAT <> 0 Then
                            If TEKHARDOVKOD <> "" And TEKHARDOVKUR <> 0 Then
                                TEKHARDOVFIYAT = TEKHARALISFIYAT + ((TEKHARALISFIYAT * TEKHARKARYUZ) / 100)

                                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT", TEKHARDOVFIYAT)
                            Else
                                TEKHARDOVFIYAT = TEKHARALISFIYAT + ((TEKHARALISFIYAT * TEKHARKARYUZ) / 100)
                                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT", TEKHARDOVFIYAT)
                            End If
                        End If
                    End If

                ' A new purchase price, with a profit percentage already set, rebuilds the foreign
                ' price by the same formula as the profit Case.
                Case "TEKHARALISFIYAT"
                    If e.Value.ToString() <> "" Then
                        TEKHARALISFIYAT = CDec(e.Value.ToString())
                        If TEKHARKARYUZ <> 0 And TEKHARALISFIYAT <> 0 Then
                            If TEKHARDOVKOD <> "" And TEKHARDOVKUR <> 0 Then
                                TEKHARDOVFIYAT = TEKHARALISFIYAT + ((TEKHARALISFIYAT * TEKHARKARYUZ) / 100)

                                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT", TEKHARDOVFIYAT)
                            Else
                                TEKHARDOVFIYAT = TEKHARALISFIYAT + ((TEKHARALISFIYAT * TEKHARKARYUZ) / 100)
                                TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT", TEKHARDOVFIYAT)
                            End If


                        End If

                    End If

                ' A price edit on a row whose purchase price and price are both non-zero
                ' recomputes the profit percentage. It uses the foreign price when there is one,
                ' otherwise this price, so price 15 on purchase 10 gives 50. A non-zero rate then
                ' derives the foreign price back from the price, for example 300 / 30 = 10.
                Case "TEKHARFIYAT"


                    If e.Value.ToString() <> "" Then
                        If TEKHARALISFIYAT <> 0 And TEKHARFIYAT <> 0 Then
                            TEKHARFIYAT = CDec(e.Value.ToString())
                            If TEKHARDOVFIYAT <> 0 Then
                                TEKHARKARYUZ = (((TEKHARDOVFIYAT - TEKHARALISFIYAT) / TEKHARALISFIYAT) * 100)
                            ElseIf TEKHARFIYAT <> 0 Then
                                TEKHARKARYUZ = (((TEKHARFIYAT - TEKHARALISFIYAT) / TEKHARALISFIYAT) * 100)
                            End If
                            YanBekle = True
                            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARKARYUZ", TEKHARKARYUZ)
                            YanBekle = False
                        End If
                        If TEKHARFIYAT <> 0 And TEKHARDOVKUR <> 0 Then
                            TEKHARDOVFIYAT = TEKHARFIYAT / TEKHARDOVKUR
                            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVFIYAT", TEKHARDOVFIYAT)
                        End If
                    End If

                ' Editing any percentage discount switches the line to percentage mode, and
                ' editing any amount discount switches it to amount mode. The ranges compare field
                ' names as strings, so the five numbered columns of each group fall inside them.
                ' IskYuz and IskTutar are form-level and not reset here, so a mode lasts until the
                ' other group is edited.
                Case "TEKHARISKYUZ1" To "TEKHARISKYUZ5"
                    IskYuz = True
                    IskTutar = False

                Case "TEKHARISKYTUT1" To "TEKHARISKYTUT5"
                    IskTutar = True
                    IskYuz = False
            End Select
            ' If no mode is set yet, the row's own values decide it, and any non-zero percentage
            ' wins over amounts. A row with neither leaves both flags False, so no discount is
            ' passed to the calculation.
            If Not IskYuz And Not IskTutar Then
                If TEKHARISKYUZ1 <> 0 Or TEKHARISKYUZ2 <> 0 Or TEKHARISKYUZ3 <> 0 Or TEKHARISKYUZ4 <> 0 Or TEKHARISKYUZ5 <> 0 Then
                    IskYuz = True
                    IskTutar = False
                ElseIf TEKHARISKYTUT1 <> 0 Or TEKHARISKYTUT2 <> 0 Or TEKHARISKYTUT3 <> 0 Or TEKHARISKYTUT4 <> 0 Or TEKHARISKYTUT5 <> 0 Then
                    IskTutar = True
                    IskYuz = False
                End If
            End If
            ' After a currency code change, the selling rate comes from DovizKurlari for USD and
            ' EURO, and any other code sets the rate to 0. This write is not wrapped in YanBekle.
            If e.Column.FieldName = "TEKHARDOVKOD" Then
                Dim dovKod As String = TeklifGridView1.GetRowCellValue(e.RowHandle, "TEKHARDOVKOD").ToString
                If dovKod <> "" Then
                    Dim kurlar As New ObredexCommon.Obredex.Views.DovizKurlari
                    Select Case dovKod
                        Case "USD" : TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVKUR", kurlar.Detay().UsdSatis)
                        Case "EURO" : TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVKUR", kurlar.Detay().EuroSatis)
                        Case Else : TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVKUR", 0D)
                    End Select
                End If
            End If
            ' Blank delivery date and depot cells are filled from the header controls, in the same
            ' way as the currency fields at the start.
            If TEKHARTERMINTAR = "" Then

                If txttermintarihi.EditValue Is Nothing Then
                Else
                    YanBekle = True
                    TEKHARTERMINTAR = CStr(txttermintarihi.EditValue)
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARTERMINTAR", txttermintarihi.EditValue)
                    YanBekle = False
                End If

            End If
            If TEKHARDEPOKOD = "" Then
                If txtDepo.Text = "" Then
                Else
                    YanBekle = True
                    TEKHARDEPOKOD = txtDepo.Text.Trim
                    TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDEPOKOD", txtDepo.Text.Trim)
                    YanBekle = False
                End If
            End If
            ' The calculation receives price, foreign price, quantity, KdvYuz and rate, with
            ' KdvDahil True and OtvYuz and TevkifatYuz at 0. Only the discount group of the
            ' current mode is passed, and the other group goes in as zeros.
            Hesapla = New Calculate.Toplamlar
            Sonuc = Hesapla.Calculate(New Calculate.Toplamlar.Values With {.Fiyat = TEKHARFIYAT,
                                                          .DovFiyat = TEKHARDOVFIYAT,
                                                          .IskYuz1 = If(IskYuz, TEKHARISKYUZ1, 0),
                                                          .IskYuz2 = If(IskYuz, TEKHARISKYUZ2, 0),
                                                          .IskYuz3 = If(IskYuz, TEKHARISKYUZ3, 0),
                                                          .KdvYuz = TEKHARKDVYUZ,
                                                          .Miktar = TEKHARMIKTAR,
                                                          .KdvDahil = True,
                                                          .IskYuz4 = If(IskYuz, TEKHARISKYUZ4, 0),
                                                          .IskYuz5 = If(IskYuz, TEKHARISKYUZ5, 0),
                                                          .IskTut1 = If(IskTutar, TEKHARISKYTUT1, 0),
                                                          .IskTut2 = If(IskTutar, TEKHARISKYTUT2, 0),
                                                          .IskTut3 = If(IskTutar, TEKHARISKYTUT3, 0),
                                                          .IskTut4 = If(IskTutar, TEKHARISKYTUT4, 0),
                                                          .IskTut5 = If(IskTutar, TEKHARISKYTUT5, 0),
                                                          .OtvYuz = 0,
                                                          .TevkifatYuz = 0,
                                                          .DovKur = TEKHARDOVKUR})
            ' The foreign amount is recomputed here from quantity and foreign price, for example 5
            ' × 10 = 50, rather than taken from Sonuc.
            TEKHARDOVTUTAR = TEKHARMIKTAR * TEKHARDOVFIYAT

            ' All results go back into the row in one batch under YanBekle. Both discount groups
            ' are written from Sonuc, so the group not in use is overwritten with what the
            ' calculation returns for it.
            YanBekle = True
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARNETFIYAT", Sonuc.NetFiyat)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARTUTAR", Sonuc.Tutar)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARINDTOP", Sonuc.ToplamIskonto)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARKDVTUTAR", Sonuc.KdvTutari)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYUZ1", Sonuc.IskontoYuz1)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYUZ2", Sonuc.IskontoYuz2)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYUZ3", Sonuc.IskontoYuz3)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYUZ4", Sonuc.IskontoYuz4)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYUZ5", Sonuc.IskontoYuz5)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYTUT1", Sonuc.IskontoTutari1)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYTUT2", Sonuc.IskontoTutari2)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYTUT3", Sonuc.IskontoTutari3)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYTUT4", Sonuc.IskontoTutari4)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARISKYTUT5", Sonuc.IskontoTutari5)
            TeklifGridView1.SetRowCellValue(e.RowHandle, "TEKHARDOVTUTAR", TEKHARDOVTUTAR)
            YanBekle = False
            ' AltToplam runs last, once the row holds its final values.
            AltToplam()
        Catch ex As Exception
            ' The error is shown through Msg.Hata, and YanBekle is cleared, because a failure
            ' inside a batch of writes would otherwise leave it True.
            Msg.Hata(ex)
            YanBekle = False
        End Try

    End Sub
End Class
