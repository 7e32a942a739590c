' Loads the supplier price rows of one quotation into a banded grid, lets the user assign up to
' three account or candidate cards per row with price, currency and delivery date, and writes
' every row back to TTEKSAT. Load sets up layout persistence, calls Liste to fill the grid and the
' two exchange-rate boxes, then BaslikGetir for the special-code captions. Editing a code cell
' runs CellValueChanged, then YanTopla to search the typed text, then CariGetir to write code and
' title into the same row. YanBekle mutes the change events raised by that write. Each query
' method closes and reopens the shared Baglan connection, and GizleDegisim, set by Gizle, blocks
' saving.
Imports ObredexCommon.Islemler
Imports ObredexCommon

Public Class FrmTekSatFiyat
    ''' <summary>
    ''' True only while CariGetir writes the code and title cells, so the CellValueChanged events
    ''' raised by those writes return early instead of starting a new search.
    ''' </summary>
    Dim YanBekle As Boolean = False
    ''' <summary>
    ''' One connection shared by every query method. Each method closes it if it is open and then
    ''' reopens it, so no method depends on the state another one left.
    ''' </summary>
    Dim Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)
    Dim Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)
    Dim con As New ObredexCommon.Obredex.Convert

    ''' <summary>
    ''' Quotation id set by the constructor. Liste filters on it through TEKSATTEKFISID, and
    ''' ArastirmaKaydet uses it as the activity reference number.
    ''' </summary>
    Dim TeklifId As Integer = 0

    ''' <summary>
    ''' Set only by Gizle. Once it is true, btnKaydet shows a message and refuses to save.
    ''' </summary>
    Dim GizleDegisim As Boolean = False

    ''' <summary>
    ''' The id must be stored here, before Load runs, because Liste reads it during Load.
    ''' </summary>
    Public Sub New(ByVal _TeklifId As Integer)
        InitializeComponent()
        TeklifId = _TeklifId
    End Sub


    Private Sub btnKapat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Locks the form for viewing: grid editing and both rate boxes are disabled, and the flag
    ''' makes any later save attempt stop with a message.
    ''' </summary>
    Sub Gizle()
        Try
            BandedGridViewSatinAlma.OptionsBehavior.Editable = False
            txteurusd.ReadOnly = True
            txtusdtl.ReadOnly = True

            GizleDegisim = True
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Reads the captions configured for the three special-code fields of this module and shows
    ''' them on the labels of the boxes that Liste fills from TEKFISOZKOD1-3.
    ''' </summary>
    Sub BaslikGetir()
        Try
            Dim bsl As New Obredex.Data.Eta.Titles(Islemler.Command, ObredexCommon.Obredex.Enums.Moduller.AlisTeklif)
            Dim bsldeger As Obredex.Data.Eta.Titles.IResult = bsl.Islem(ObredexCommon.Obredex.Data.Eta.Titles.Type.Sec)

            lblOzkod1.Text = bsldeger.Saha1
            lblOzkod2.Text = bsldeger.Saha2
            lblOzkod3.Text = bsldeger.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub btnKaydet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try

            ' A locked form never reaches the database.
            If GizleDegisim Then
                Msg.Mesaj("Satınalma Fiyatı Kaydedilmiş, Tekrar Kaydedilemez ...", True)
                Exit Sub
            End If

            ' Only an OK answer continues. Any other answer returns before the connection is
            ' opened.
            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then

            Else
                Exit Sub
            End If


            ' Moving focus off every row ends the cell edit in progress, so a value still being
            ' typed is in the DataRow before the loop reads it.
            BandedGridViewSatinAlma.FocusedRowHandle = -1

            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()

            ' One command is reused for every row. Its parameters are cleared at the start of each
            ' pass.
            Dim CmdG As New SqlClient.SqlCommand
            CmdG.Connection = Baglan

            ' DataRowCount covers data rows only. Each row gets its own UPDATE by TEKSATID, so if
            ' one row fails, the catch shows the error and the rows updated before it stay
            ' written.
            For i As Integer = 0 To BandedGridViewSatinAlma.DataRowCount - 1

                Dim row As System.Data.DataRow = BandedGridViewSatinAlma.GetDataRow(i)

                ' An empty price becomes 0. Otherwise the decimal is formatted in the current
                ' culture and commas become dots, so a value shown as "12,50" is sent as the
                ' string "12.50".
                Dim fiyat As String = If(row("TEKSATFIYAT").ToString = "", 0, CDec(row("TEKSATFIYAT").ToString).ToString.Replace(",", "."))
                Dim fiyat2 As String = If(row("TEKSATFIYAT2").ToString = "", 0, CDec(row("TEKSATFIYAT2").ToString).ToString.Replace(",", "."))
                Dim fiyat3 As String = If(row("TEKSATFIYAT3").ToString = "", 0, CDec(row("TEKSATFIYAT3").ToString).ToString.Replace(",", "."))

                ' Delivery dates are sent as yyyyMMdd strings. An empty cell sends an empty string
                ' rather than a null.
                Dim termintarih As String = If(row("TEKSATTERMINTAR").ToString = "", "", CDate(row("TEKSATTERMINTAR").ToString).ToString("yyyyMMdd"))
                Dim termintarih2 As String = If(row("TEKSATTERMINTAR2").ToString = "", "", CDate(row("TEKSATTERMINTAR2").ToString).ToString("yyyyMMdd"))
                Dim termintarih3 As String = If(row("TEKSATTERMINTAR3").ToString = "", "", CDate(row("TEKSATTERMINTAR3").ToString).ToString("yyyyMMdd"))

                CmdG.Parameters.Clear()
                ' The database name comes from Islemler.SirketName, and ".." selects its default
                ' schema. Every editable column of the row is rewritten on each save.
                CmdG.CommandText = "update " & Islemler.SirketName & "..TTEKSAT SET " & vbCrLf _
                & "[TEKSATTERMINTAR]=@TERMINTAR,[TEKSATTERMINTAR2]=@TERMINTAR2," & vbCrLf _
                & "[TEKSATTERMINTAR3]=@TERMINTAR3,[TEKSATACIKLAMA]=@ACIKLAMA," & vbCrLf _
                & "[TEKSATFIYAT]=@FIYAT, [TEKSATDOVKOD]=@DOVKOD,[TEKSATCARTIP]=@CARTIP," & vbCrLf _
                & "[TEKSATCARKOD]=@CARKOD,[TEKSATCARUNVAN]=@CARUNVAN," & vbCrLf _
                & "[TEKSATFIYAT2]=@FIYAT2," & vbCrLf _
                & "[TEKSATDOVKOD2]=@DOVKOD2,[TEKSATCARTIP2]=@CARTIP2,[TEKSATCARKOD2]=@CARKOD2," & vbCrLf _
                & "[TEKSATEURUSD]=@EURUSD,[TEKSATTLUSD]=@TLUSD," & vbCrLf _
                & "[TEKSATCARUNVAN2]=@CARUNVAN2,[TEKSATFIYAT3]=@FIYAT3,[TEKSATDOVKOD3]=@DOVKOD3,[TEKSATCARTIP3]=@CARTIP3,[TEKSATCARKOD3]=@CARKOD3," & vbCrLf _
                & "[TEKSATCARUNVAN3]=@CARUNVAN3 WHERE TEKSATID=@ID"

                CmdG.Parameters.AddWithValue("@TERMINTAR", termintarih)
                CmdG.Parameters.AddWithValue("@TERMINTAR2", termintarih2)
                CmdG.Parameters.AddWithValue("@TERMINTAR3", termintarih3)
                CmdG.Parameters.AddWithValue("@ACIKLAMA", row("TEKSATACIKLAMA").ToString)
                CmdG.Parameters.AddWithValue("@FIYAT", fiyat)
                CmdG.Parameters.AddWithValue("@DOVKOD", row("TEKSATDOVKOD").ToString)
                CmdG.Parameters.AddWithValue("@CARTIP", row("TEKSATCARTIP").ToString)
                CmdG.Parameters.AddWithValue("@CARKOD", row("TEKSATCARKOD").ToString)
                CmdG.Parameters.AddWithValue("@CARUNVAN", row("TEKSATCARUNVAN").ToString)
                CmdG.Parameters.AddWithValue("@FIYAT2", fiyat2)
                CmdG.Parameters.AddWithValue("@DOVKOD2", row("TEKSATDOVKOD2").ToString)
                CmdG.Parameters.AddWithValue("@CARTIP2", row("TEKSATCARTIP2").ToString)
                CmdG.Parameters.AddWithValue("@CARKOD2", row("TEKSATCARKOD2").ToString)
                ' Both rates come from the form-wide boxes, so every row receives the same EUR/USD
                ' and USD/TL values.
                CmdG.Parameters.AddWithValue("@EURUSD", con.DecimalToSting(txteurusd.EditValue.ToString))
                CmdG.Parameters.AddWithValue("@TLUSD", con.DecimalToSting(txtusdtl.EditValue.ToString))
                CmdG.Parameters.AddWithValue("@CARUNVAN2", row("TEKSATCARUNVAN2").ToString)
                CmdG.Parameters.AddWithValue("@FIYAT3", fiyat3)
                CmdG.Parameters.AddWithValue("@DOVKOD3", row("TEKSATDOVKOD3").ToString)
                CmdG.Parameters.AddWithValue("@CARTIP3", row("TEKSATCARTIP3").ToString)
                CmdG.Parameters.AddWithValue("@CARKOD3", row("TEKSATCARKOD3").ToString)
                CmdG.Parameters.AddWithValue("@CARUNVAN3", row("TEKSATCARUNVAN3").ToString)
                CmdG.Parameters.AddWithValue("@ID", row("TEKSATID").ToString)


                CmdG.ExecuteNonQuery()
            Next

            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

            Msg.Mesaj(Msg.Saved, False)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves text typed into a code cell to a card. The card type is read from the type column
    ''' that pairs with the focused column. If another column has focus, CarTip stays empty and the
    ''' search goes to SATKART.
    ''' </summary>
    Public Sub YanTopla(ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Try
            Dim field As String = e.Column.FieldName.ToString
            Dim CarTip As String = ""

            Dim odaktaki As String = BandedGridViewSatinAlma.FocusedColumn.FieldName.ToString
            If odaktaki = "TEKSATCARKOD" Then
                CarTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP").ToString.Trim
            ElseIf odaktaki = "TEKSATCARKOD2" Then
                CarTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP2").ToString.Trim
            ElseIf odaktaki = "TEKSATCARKOD3" Then
                CarTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP3").ToString.Trim
            End If

            ' Edits to any column other than the three code columns are ignored here.
            If field.StartsWith("TEKSATCARKOD") Then

                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
                Baglan.Open()

                Dim CmdG As New SqlClient.SqlCommand
                CmdG.Connection = Baglan

                ' Only the exact type "Cari" searches CARKART, limited by the CariKisit.Sorgu
                ' filter. Any other value, including empty, searches SATKART.
                If CarTip = "Cari" Then

                    ' Matches the typed text anywhere in code plus title, and '*' becomes a SQL
                    ' wildcard: typing "AB*LTD" builds the pattern '%AB%LTD%'.
                    CmdG.CommandText = "select count(*) from " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & CariKisit.Sorgu() & " AND CARKOD + '' + CARUNVAN LIKE '%' + @ara + '%'"
                    CmdG.Parameters.AddWithValue("@ara", e.Value.ToString.Trim.Replace("*", "%"))


                    ' Exactly one match is taken directly. Zero or several matches open the list
                    ' form, prefilled with the typed text.
                    Dim count As Integer = CmdG.ExecuteScalar
                    If count = 1 Then
                        CmdG.CommandText = "select top 1 CARKOD from " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & CariKisit.Sorgu() & " AND CARKOD + '' + CARUNVAN LIKE '%' + @ara + '%'"
                        ' The connection is closed first because CariGetir closes and reopens it
                        ' itself.
                        Dim CariKod As String = CmdG.ExecuteScalar.ToString.Trim
                        If Baglan.State = ConnectionState.Open Then
                            Baglan.Close()
                        End If
                        CariGetir(CariKod, field, CarTip)
                    Else
                        ' If the list form is cancelled, the cell keeps the text the user typed.
                        Dim frm As New ObredexCariForms.FrmListCarKart(True)
                        frm.txtAra.Text = e.Value.ToString.Trim
                        If frm.ShowDialog = DialogResult.OK Then
                            CariGetir(frm.Result(0).CarKod, field, CarTip)
                        End If
                    End If
                Else

                    ' Same search against the candidate card table, with no extra restriction.
                    CmdG.CommandText = "select count(*) from " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD + '' + SATUNVAN LIKE '%' + @ara + '%'"
                    CmdG.Parameters.AddWithValue("@ara", e.Value.ToString.Trim.Replace("*", "%"))

                    Dim count As Integer = CmdG.ExecuteScalar

                    If count = 1 Then
                        CmdG.CommandText = "select top 1 SATKOD from " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD + '' + SATUNVAN LIKE '%' + @ara + '%'"
                        Dim CariKod As String = CmdG.ExecuteScalar.ToString.Trim
                        If Baglan.State = ConnectionState.Open Then
                            Baglan.Close()
                        End If
                        CariGetir(CariKod, field, CarTip)
                    Else

                        ' A cancelled choice leaves the typed text in the cell.
                        Dim frm As New ObredexCariForms.FrmListPotKart(ObredexCariForms.FrmListPotKart.PotType.Teklif, True)
                        frm.txtAra.Text = e.Value.ToString.Trim
                        If frm.ShowDialog = DialogResult.OK Then
                            CariGetir(frm.Result(0).SatKod, field, CarTip)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a card by exact code and writes code and title into the set of columns chosen by
    ''' the field's trailing digit. If no card matches, it opens the list form and calls itself with
    ''' the chosen code and a fixed type of "Cari" or "Aday". The recursion ends when a code is
    ''' found or the user cancels.
    ''' </summary>
    Public Sub CariGetir(ByVal Kod As String, ByVal Field As String, ByVal Tip As String)
        Try
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()

            Dim CmdG As New SqlClient.SqlCommand
            CmdG.Connection = Baglan

            If Tip = "Cari" Then
                CmdG.CommandText = "select top 1 * from " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & CariKisit.Sorgu() & " AND CARKOD=@kod"
            Else
                ' The aliases let both branches read the result through the same CARKOD and
                ' CARUNVAN names.
                CmdG.CommandText = "SELECT TOP 1 SATKOD AS CARKOD,SATUNVAN AS CARUNVAN FROM  " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD=@kod"
            End If
            ' A Nothing code is sent as an empty string.
            CmdG.Parameters.AddWithValue("@kod", If(Kod, ""))

            Dim rdr As SqlClient.SqlDataReader = CmdG.ExecuteReader
            If rdr.Read Then
                ' Both values are copied before the reader closes, because the connection is
                ' closed next.
                Dim CARKOD As String = rdr("CARKOD").ToString.Trim
                Dim CARUNVAN As String = rdr("CARUNVAN").ToString.Trim
                rdr.Close()
                '//Bağlantıyı Kapat
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If

                YanBekle = True

                ' "TEKSATCARKOD2" selects the second set and "TEKSATCARKOD3" the third.
                ' "TEKSATCARKOD", or any other name, selects the first.
                If Field.EndsWith("2") Then
                    ' The code written is Kod as passed in. Only the title comes from the query.
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARKOD2", Kod)
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARUNVAN2", CARUNVAN)
                ElseIf Field.EndsWith("3") Then
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARKOD3", Kod)
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARUNVAN3", CARUNVAN)
                Else
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARKOD", Kod)
                    BandedGridViewSatinAlma.SetFocusedRowCellValue("TEKSATCARUNVAN", CARUNVAN)
                End If


                ' Cleared so that later user edits trigger lookups again.
                YanBekle = False

            Else
                rdr.Close()
                '//Bağlantıyı Kapat
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If

                ' Nothing matched the exact code, so the user picks from the list of the same card
                ' type.
                If Tip = "Cari" Then
                    Dim frm As New ObredexCariForms.FrmListCarKart(True)
                    frm.txtAra.Text = Kod
                    If frm.ShowDialog = DialogResult.OK Then
                        CariGetir(frm.Result(0).CarKod, Field, "Cari")
                    End If
                Else
                    Dim frm As New ObredexCariForms.FrmListPotKart(ObredexCariForms.FrmListPotKart.PotType.Teklif, True)
                    frm.txtAra.Text = Kod
                    If frm.ShowDialog = DialogResult.OK Then
                        CariGetir(frm.Result(0).SatKod, Field, "Aday")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Reset here so that a failure during the write does not leave the grid permanently
            ' muted.
            YanBekle = False
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BandedGridViewSatinAlma_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles BandedGridViewSatinAlma.CellValueChanged
        Try
            ' Skips lookups while CariGetir is filling cells; otherwise each write would start a
            ' new search.
            If YanBekle Then
                Exit Sub
            End If
            YanTopla(e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Puts the picked currency code into whichever column has focus, not into a fixed currency
    ''' column.
    ''' </summary>
    Private Sub GridDovKod_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles GridDovKod.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListDovizKod
            If frm.ShowDialog = DialogResult.OK Then
                BandedGridViewSatinAlma.SetFocusedRowCellValue(BandedGridViewSatinAlma.FocusedColumn, frm.Result(0).DovKod)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmTekSatFiyat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Binds layout saving and restoring of the grid to this form's name and the user's
            ' code before the data loads.
            Dim save As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            save.EventObject(BandedGridViewSatinAlma, Me.Name)
            Liste()
            BaslikGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the price rows to the quotation header (TTEKFIS) and lines (TTEKHAR) by header id,
    ''' line id and line order number, sorted by line order. Header-level values are taken from the
    ''' first returned row.
    ''' </summary>
    Sub Liste()
        Try
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

            Baglan.Open()

            Dim Cmd As New SqlClient.SqlCommand
            Cmd.Connection = Baglan
            Cmd.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TTEKSAT, " & Islemler.SirketName & "..TTEKFIS , " & Islemler.SirketName & "..TTEKHAR WHERE TEKSATTEKFISID=TTEKHAR.TEKHARTEKFISID AND" & vbCrLf _
            & " TEKSATTEKFISID=TTEKFIS.TEKFISID AND TTEKSAT.TEKSATHARID=TTEKHAR.TEKHARID AND TTEKSAT.TEKSATHARSIRANO=TTEKHAR.TEKHARSIRANO" & vbCrLf _
            & "AND TEKSATTEKFISID='" & TeklifId & "' ORDER BY TEKHARSIRANO"

            Dim da As New SqlClient.SqlDataAdapter(Cmd)
            Dim dt As New DataTable
            da.Fill(dt)

            GridControl1.DataSource = dt

            ' Stored rates from the first row. An empty value counts as 0, which triggers the
            ' fallback below.
            Dim _Euro As Decimal = If(dt(0)("TEKSATEURUSD").ToString.Trim.Length = 0 Or dt(0)("TEKSATEURUSD") Is Nothing, 0, CDec(dt(0)("TEKSATEURUSD").ToString))
            Dim _Usd As Decimal = If(dt(0)("TEKSATTLUSD").ToString.Trim.Length = 0 Or dt(0)("TEKSATEURUSD") Is Nothing, 0, CDec(dt(0)("TEKSATTLUSD").ToString))

            Dim Kurlar As New ObredexCommon.Obredex.Views.DovizKurlari
            ' A zero rate falls back to current exchange rates. EUR/USD is the Euro selling rate
            ' divided by the USD selling rate, for example 35 / 32 = 1.09375. USD/TL is the USD
            ' selling rate itself.
            If _Euro = 0 Then
                _Euro = Kurlar.Detay().EuroSatis / Kurlar.Detay().UsdSatis
            End If
            If _Usd = 0 Then
                _Usd = Kurlar.Detay().UsdSatis
            End If

            txteurusd.EditValue = _Euro
            txtusdtl.EditValue = _Usd


            txtOzkod1.Text = dt(0)("TEKFISOZKOD1").ToString.Trim
            txtOzkod2.Text = dt(0)("TEKFISOZKOD2").ToString.Trim
            txtOzkod3.Text = dt(0)("TEKFISOZKOD3").ToString.Trim
            ' The reference box shows the first row's TEKSATID.
            txtrefno.Text = dt(0)("TEKSATID").ToString.Trim

            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

        Catch ex As Exception
            ' Errors here only close the connection. No message is shown, and the grid keeps
            ' whatever was assigned before the failure.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens the card list for the focused code column, prefilled with its current text. The type
    ''' column decides which list opens: "Cari" or "Aday", and any other type does nothing. Writing
    ''' the chosen code raises CellValueChanged, which runs YanTopla on that code.
    ''' </summary>
    Private Sub secCari_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secCari.ButtonClick
        Try
            Dim KartTip As String = ""
            Dim odaktaki As String = BandedGridViewSatinAlma.FocusedColumn.FieldName.ToString
            If odaktaki = "TEKSATCARKOD" Then
                KartTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP").ToString.Trim
            ElseIf odaktaki = "TEKSATCARKOD2" Then
                KartTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP2").ToString.Trim
            ElseIf odaktaki = "TEKSATCARKOD3" Then
                KartTip = BandedGridViewSatinAlma.GetFocusedRowCellValue("TEKSATCARTIP3").ToString.Trim
            End If

            If KartTip = "Cari" Then
                Dim frm As New ObredexCariForms.FrmListCarKart(True)
                frm.txtAra.Text = BandedGridViewSatinAlma.GetFocusedRowCellValue(BandedGridViewSatinAlma.FocusedColumn).ToString.Trim
                If frm.ShowDialog = DialogResult.OK Then
                    BandedGridViewSatinAlma.SetFocusedRowCellValue(BandedGridViewSatinAlma.FocusedColumn, frm.Result(0).CarKod)
                End If
            ElseIf KartTip = "Aday" Then
                Dim frm As New ObredexCariForms.FrmListPotKart(ObredexCariForms.FrmListPotKart.PotType.Teklif, True)
                frm.txtAra.Text = BandedGridViewSatinAlma.GetFocusedRowCellValue(BandedGridViewSatinAlma.FocusedColumn).ToString.Trim
                If frm.ShowDialog = DialogResult.OK Then
                    BandedGridViewSatinAlma.SetFocusedRowCellValue(BandedGridViewSatinAlma.FocusedColumn, frm.Result(0).SatKod)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Logs a "researched" activity for this quotation under its source module. It does not
    ''' save the grid's prices; that is done only by btnKaydet.
    ''' </summary>
    Public Sub ArastirmaKaydet()
        Try
            ' Declining returns before the connection is opened, so the Finally block has nothing
            ' to close.
            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then

            Else
                Exit Sub
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan

            Dim manage As New Obredex.Data.PrileZo.Manage.ManageAktivite(cmd, Islemler.SirketName)

            'Aktivite Bilgisi
            Dim mdl As New Obredex.Data.PrileZo.MdlAktivite.Aktivite
            ' The activity is linked to the whole quotation. A line order number of 0 means no
            ' specific line.
            mdl.TEKAKTREFNO = TeklifId
            mdl.TEKAKTSIRANO = 0
            mdl.TEKAKTKOD = ""
            ' The quotation's source (sales or service), where the lists and SatinalmaManage read it.
            mdl.TEKAKTMODUL = BandedGridViewSatinAlma.GetRowCellValue(0, "TEKFISKAYNAK")
            ' Fixed status text that marks the purchase price as researched.
            mdl.TEKAKTDURUMU = "Satınalma Fiyat Araştırıldı"
            mdl.TEKAKTTAR = Now
            mdl.TEKAKTEKLEMETAR = Now
            mdl.TEKAKTGUNCELLEMETAR = Now
            mdl.TEKAKTEKLEYEN = Islemler.KulKod
            mdl.TEKAKTGUNCELLEYEN = Islemler.KulKod
            mdl.TEKAKTHATIRLAT = False
            mdl.TEKAKTHATNOT = ""
            mdl.TEKAKTHATTAR = Nothing
            mdl.TEKAKTTAMAM = False
            mdl.TEKAKTOKMESAJ = ""
            mdl.TEKAKTNEDEN = 0
            mdl.TEKAKTNOT = ""

            ' Writes through the shared connection. Any failure lands in the catch, and Finally
            ' closes the connection in every case.
            manage.InsertAktivite(mdl)
            Msg.Mesaj("Araştırma Başarıyla Tamamlandı ...", False)
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button that logs the research activity.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            ArastirmaKaydet()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as it is currently shown, with a fixed list title.
    ''' </summary>
    Private Sub btnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            Dim frm As New ObredexForms.FrmExport(BandedGridViewSatinAlma, "Satınalma Fiyat Araştırma Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
