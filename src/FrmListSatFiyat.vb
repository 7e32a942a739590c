' Loads the three price offers of one quotation line from the company database's TTEKSAT table
' into a grid, and fills the stock type and description boxes. When the form runs as a dialog,
' double-clicking a row or pressing Enter copies that row into Result and closes the form with OK.
' Escape closes it without a choice. One connection field is opened and closed again on each Liste
' call.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports ObredexCommon.Islemler
Imports ObredexCommon.Islemler.Command.Connection
Imports ObredexCommon.Obredex.Editors
Imports DevExpress.XtraGrid.Views.Grid

Public Class FrmListSatFiyat
    ''' <summary>
    ''' This connection is shared by every Liste call and is reopened for each query.
    ''' </summary>
    Dim Baglan As New SqlConnection(ConnectionString)
    Dim Id As Integer = 0
    Dim StkKod As String = ""
    Dim Msg As New Messages(ApplicationName)


    ''' <summary>
    ''' IResult carries the chosen offer back to the caller through Result. Its members are filled
    ''' from the focused grid row.
    ''' </summary>
    Public Class IResult

        Public Property FiyatTipi As Integer

        Public Property Fiyat As Decimal

        Public Property DovizKodu As String

        Public Property TerminTar As Date

        Public Property Carkod As String

        Public Property CarUnvan As String

    End Class

    ''' <summary>
    ''' Result gets one entry for each confirmed selection in dialog mode, and the caller reads it
    ''' after ShowDialog returns OK.
    ''' </summary>
    Public Result As New List(Of IResult)


    ''' <summary>
    ''' A selection is recorded and the form closed only when FormDialog is True. Otherwise
    ''' double-click and Enter do nothing.
    ''' </summary>
    Dim FormDialog As Boolean = False

    Public Sub New(_Id As Integer, _StkKod As String, _FormDialog As Boolean)

        ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlangıç bilgileri ekleyin.
        Id = _Id
        StkKod = _StkKod
        FormDialog = _FormDialog
    End Sub

    Public Sub Liste()
        Try
            ' SqlConnection.Open throws on a connection that is already open, so it is closed
            ' first.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Command As New SqlCommand
            Command.Connection = Baglan
            ' Each quotation line holds three offers, unpivoted into rows with FIYTIP 1, 2 and 3.
            ' Column names come from the first SELECT only, so the grid and the double-click
            ' handler read FIYAT, TEKSATDOVKOD and TEKSATCARKOD for all three rows. TL or
            ' empty-currency prices are divided by TEKSATTLUSD, and EURO prices are multiplied by
            ' TEKSATEURUSD, and those rows show USD. A NULL rate counts as 1. For example, 100 EURO
            ' at a rate of 1.08 gives 108.
            Command.CommandText = "DECLARE @ID INT, @STKKOD VARCHAR(40)
SET @ID = '" & Id & "'
SELECT 1 AS FIYTIP,
  CASE 
        WHEN TEKSATDOVKOD = '' OR TEKSATDOVKOD='TL' THEN TEKSATFIYAT / ISNULL(TEKSATTLUSD, 1)
        ELSE TEKSATFIYAT * CASE WHEN TEKSATDOVKOD = 'EURO' THEN ISNULL(TEKSATEURUSD, 1) ELSE 1 END 
    END AS FIYAT,
  CASE 
        WHEN TEKSATDOVKOD = '' OR TEKSATDOVKOD='TL' THEN 'USD'
        ELSE CASE WHEN TEKSATDOVKOD = 'EURO' THEN 'USD' ELSE TEKSATDOVKOD END 
    END AS TEKSATDOVKOD,
TEKSATCARKOD,TEKSATCARUNVAN,TEKSATTERMINTAR,
TEKSATACIKLAMA,TEKSATSTKCINS
FROM  " & SirketName & "..TTEKSAT WITH (NOLOCK) WHERE TEKSATHARID = @ID
UNION ALL
SELECT 2,  
    CASE 
        WHEN TEKSATDOVKOD2 = '' OR TEKSATDOVKOD2='TL' THEN TEKSATFIYAT2 / ISNULL(TEKSATTLUSD, 1)
        ELSE TEKSATFIYAT2 * CASE WHEN TEKSATDOVKOD2 = 'EURO' THEN ISNULL(TEKSATEURUSD, 1) ELSE 1 END 
    END AS FIYAT,
    CASE 
        WHEN TEKSATDOVKOD2 = '' OR TEKSATDOVKOD2='TL' THEN 'USD'
        ELSE CASE WHEN TEKSATDOVKOD2 = 'EURO' THEN 'USD' ELSE TEKSATDOVKOD2 END 
    END AS TEKSATDOVKOD2,TEKSATCARKOD2,TEKSATCARUNVAN2,TEKSATTERMINTAR2,TEKSATACIKLAMA,TEKSATSTKCINS
FROM " & SirketName & "..TTEKSAT WITH (NOLOCK)
WHERE TEKSATHARID = @ID
UNION ALL 
SELECT 3,  
    CASE 
        WHEN TEKSATDOVKOD3 = '' OR TEKSATDOVKOD3='TL' THEN TEKSATFIYAT3 / ISNULL(TEKSATTLUSD, 1)
        ELSE TEKSATFIYAT3 * CASE WHEN TEKSATDOVKOD3 = 'EURO' THEN ISNULL(TEKSATEURUSD, 1) ELSE 1 END 
    END AS FIYAT,
    CASE 
        WHEN TEKSATDOVKOD3 = '' OR TEKSATDOVKOD3='TL' THEN 'USD'
        ELSE CASE WHEN TEKSATDOVKOD3 = 'EURO' THEN 'USD' ELSE TEKSATDOVKOD3 END 
    END AS TEKSATDOVKOD3,TEKSATCARKOD3, TEKSATCARUNVAN3,TEKSATTERMINTAR3, TEKSATACIKLAMA, TEKSATSTKCINS
FROM " & SirketName & "..TTEKSAT WITH (NOLOCK) WHERE TEKSATHARID = @ID"
            Dim da As New SqlDataAdapter(Command)
            Dim dt As New DataTable()

            da.Fill(dt)
            dt.Columns.Add("STYLE", GetType(Integer))
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' Each matching record gives one row per SELECT, so a non-empty table holds a multiple
            ' of three rows and indexes 0 to 2 exist. A NULL price reads as DBNull, whose ToString
            ' is "", which maps to 0.
            If dt.Rows.Count > 0 Then
                Dim Fiyat1 As Decimal = If(dt(0)("FIYAT").ToString() = "" Or dt(0)("FIYAT") Is Nothing, 0, CDec(dt(0)("FIYAT").ToString))
                Dim Fiyat2 As Decimal = If(dt(1)("FIYAT").ToString() = "" Or dt(1)("FIYAT") Is Nothing, 0, CDec(dt(1)("FIYAT").ToString))
                Dim Fiyat3 As Decimal = If(dt(2)("FIYAT").ToString() = "" Or dt(2)("FIYAT") Is Nothing, 0, CDec(dt(2)("FIYAT").ToString))

                ' AcceptChanges marks the loaded rows as unchanged.
                dt.AcceptChanges()
                ' Each SELECT repeats TEKSATSTKCINS and TEKSATACIKLAMA, so the three rows of one
                ' record share them and row 0 is enough.
                txtStkCins.Text = dt(0)("TEKSATSTKCINS").ToString
                txtAciklama.Text = dt(0)("TEKSATACIKLAMA").ToString

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Liste catches and reports its own errors.
    ''' </summary>
    Private Sub FrmListSatFiyat_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Liste()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_RowStyle(sender As Object, e As RowStyleEventArgs) Handles GridView1.RowStyle

    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            Try
                ' A negative handle means no data row has focus, and then nothing happens.
                If GridView1.FocusedRowHandle >= 0 Then

                    Dim FiyatTipi As Integer = CInt(GridView1.GetFocusedRowCellValue("FIYTIP").ToString.Trim)
                    Dim Fiyat As Decimal = CDec(GridView1.GetFocusedRowCellValue("FIYAT").ToString.Trim)
                    Dim Dovizkodu As String = GridView1.GetFocusedRowCellValue("TEKSATDOVKOD").ToString.Trim
                    ' A NULL TEKSATTERMINTAR gives "", CDate("") throws, and the inner Catch
                    ' reports it, so nothing is added. The same holds for CDec when FIYAT is NULL.
                    Dim TerminTar As Date = CDate(GridView1.GetFocusedRowCellValue("TEKSATTERMINTAR").ToString.Trim)
                    Dim Carkod As String = GridView1.GetFocusedRowCellValue("TEKSATCARKOD").ToString.Trim
                    Dim CarUnvan As String = GridView1.GetFocusedRowCellValue("TEKSATCARUNVAN").ToString.Trim

                    If FormDialog Then
                        Result.Add(New IResult With {.FiyatTipi = FiyatTipi, .DovizKodu = Dovizkodu, .Fiyat = Fiyat, .TerminTar = TerminTar,
                                   .Carkod = Carkod, .CarUnvan = CarUnvan})
                        ' Setting DialogResult on a modally shown form closes it, and ShowDialog
                        ' returns OK.
                        DialogResult = Windows.Forms.DialogResult.OK
                    Else

                    End If

                End If
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter goes through the same path as a double-click.
                GridControl1_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then
                ' Escape closes the form without adding to Result.
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
