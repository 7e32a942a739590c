' Shows the distinct delivery addresses and shipping details from orders of one account code (rows
' with SIPFISKESINFLAG = 1) and hands the picked row back to the caller. The constructor stores
' the account code and whether the form runs as a dialog. Load queries the order table,
' left-joined to the delivery table, and binds the rows to the grid. A double-click, or Enter on a
' data row, reads the focused row. In dialog mode it appends one Result to IResult and sets
' DialogResult to OK, then closes the form.
Imports System
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Editors
Public Class FrmSecAdres

    Dim CarKod As String
    Dim FormDialog As Boolean = False
    ''' <summary>
    ''' Carries one picked row back to the caller; ULKE is not read from the grid but is set to a
    ''' fixed value when a row is chosen.
    ''' </summary>
    Public Class Result
        Public Property SIPFISADRES1 As String
        Public Property SIPFISADRES2 As String
        Public Property SIPFISADRES3 As String
        Public Property SIPFISIL As String
        Public Property SIPFISILCE As String
        Public Property TEKFISTESLIMATTIPI As String
        Public Property TEKFISSEVKCARKOD As String
        Public Property TEKFISSEVKCARUNVAN As String
        Public Property TEKFISSEVKCARYETKILI As String
        Public Property ULKE As String
    End Class
    ''' <summary>
    ''' Filled only in dialog mode, with one entry for each confirmed pick; the caller reads it
    ''' after ShowDialog returns OK.
    ''' </summary>
    Public IResult As New List(Of Result)
    Public Baglan As New SqlClient.SqlConnection(Command.Connection.ConnectionString)
    Public komut As New SqlClient.SqlCommand
    Public Msg As New Messages
    Public Sub New(ByVal _CarKod As String, ByVal _FormDialog As Boolean)
        InitializeComponent()
        CarKod = _CarKod
        FormDialog = _FormDialog
    End Sub

    Private Sub FrmSecAdres_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The connection is closed first so that Open does not throw if an earlier call left
            ' it open.
            If (Baglan.State = ConnectionState.Open) Then
                Baglan.Close()
            End If
            Baglan.Open()


            Dim komut As New SqlClient.SqlCommand
            komut.Connection = Baglan
            ' Orders with no TTEKFIS row stay in the result; ISNULL then uses the order's own
            ' account code and title, or an empty string. SirketName is concatenated in as the
            ' database name, while CarKod goes in as a parameter.
            komut.CommandText =
"SELECT distinct ISNULL(TEKFISTESLIMATSEKLI,'')TEKFISTESLIMATTIPI,
ISNULL(TEKFISSEVKCARKOD,SIPFISCARKOD) TEKFISSEVKCARKOD,
ISNULL(TEKFISSEVKCARUNVAN,SIPFISCARUNVAN) TEKFISSEVKCARUNVAN,ISNULL(TEKFISSEVKYETKILI,'')TEKFISSEVKCARYETKILI,SIPFISADRES1,SIPFISADRES2,SIPFISADRES3,SIPFISIL,SIPFISILCE FROM  " & SirketName & "..SIPFIS
LEFT JOIN  " & SirketName & "..TTEKFIS ON TEKFISSIPREFNO=SIPFISREFNO
 WHERE SIPFISKESINFLAG=1 AND SIPFISCARKOD=@CarKod"
            ' A null CarKod is sent as an empty string, so the parameter always holds a value and
            ' no rows match.
            komut.Parameters.AddWithValue("@CarKod", If(CarKod, String.Empty))


            Dim adapter As New SqlClient.SqlDataAdapter(komut)
            Dim ds As New DataTable()
            adapter.Fill(ds)
            GridControl1.DataSource = ds
            If (Baglan.State = ConnectionState.Open) Then
                Baglan.Close()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            ' Runs on success and on failure alike, so the connection is never left open after
            ' Load.
            Baglan.Close()
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            Try
                ' A negative handle means no data row is focused, so nothing is added, but the
                ' form still closes below.
                If Not GridView1.FocusedRowHandle < 0 Then
                    ' Address columns are not wrapped in ISNULL, so a database null reaches
                    ' ToString here and becomes an empty string.
                    Dim SIPFISADRES1 = GridView1.GetFocusedRowCellValue("SIPFISADRES1").ToString.Trim
                    Dim SIPFISADRES2 = GridView1.GetFocusedRowCellValue("SIPFISADRES2").ToString.Trim
                    Dim SIPFISADRES3 = GridView1.GetFocusedRowCellValue("SIPFISADRES3").ToString.Trim
                    Dim SIPFISIL = GridView1.GetFocusedRowCellValue("SIPFISIL").ToString.Trim
                    Dim SIPFISILCE = GridView1.GetFocusedRowCellValue("SIPFISILCE").ToString.Trim
                    Dim TEKFISTESLIMATTIPI = GridView1.GetFocusedRowCellValue("TEKFISTESLIMATTIPI").ToString.Trim
                    Dim TEKFISSEVKCARKOD = GridView1.GetFocusedRowCellValue("TEKFISSEVKCARKOD").ToString.Trim
                    Dim TEKFISSEVKCARUNVAN = GridView1.GetFocusedRowCellValue("TEKFISSEVKCARUNVAN").ToString.Trim
                    Dim TEKFISSEVKCARYETKILI = GridView1.GetFocusedRowCellValue("TEKFISSEVKCARYETKILI").ToString.Trim
                    Dim ULKE = "TÜRKİYE"
                    If FormDialog Then
                        IResult.Add(New Result With {.SIPFISADRES1 = SIPFISADRES1, .SIPFISADRES2 = SIPFISADRES2, .SIPFISADRES3 = SIPFISADRES3,
                                .SIPFISIL = SIPFISIL, .SIPFISILCE = SIPFISILCE, .TEKFISSEVKCARKOD = TEKFISSEVKCARKOD, .TEKFISSEVKCARUNVAN = TEKFISSEVKCARUNVAN,
                                .TEKFISSEVKCARYETKILI = TEKFISSEVKCARYETKILI, .TEKFISTESLIMATTIPI = TEKFISTESLIMATTIPI, .ULKE = ULKE})
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else

                    End If
                Else

                End If

            Catch ex As Exception
                Msg.Hata(ex)
            End Try
            ' Runs whether or not a row was taken, so the form also closes without a result.
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown
        Try
            If e.KeyCode = Keys.Enter AndAlso GridView1.FocusedRowHandle >= 0 Then
                ' Enter on a data row takes the same path as a double-click.
                GridControl1_DoubleClick(sender, e)
            End If

            If e.KeyCode = Keys.Escape Then


            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
