Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Picker over the warehouse cards (TAMBARKART). In dialog mode a double-click or Enter returns the
''' focused card in IResult with DialogResult.OK.
''' </summary>
Public Class FrmListAmbar

    ''' <summary>
    ''' Set only by the constructor. When False, double-click and Enter add no result and leave
    ''' DialogResult unchanged.
    ''' </summary>
    Dim FormDialog As Boolean = False
    Public Class Result
        Public Property AMBARKODU As String
        Public Property AMBARUNVANI As String
        Public Property AMBARTELEFON As String
        Public Property AMBARYETKILI As String
    End Class
    Public IResult As New List(Of Result)
    ''' <summary>
    ''' A separate connection object built from the shared command's connection string; Load opens
    ''' it and closes it again on both success and failure.
    ''' </summary>
    Public Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public Msg As New Messages(ApplicationName)

    Public Sub New(ByVal _FormDialog As Boolean)
        InitializeComponent()
        FormDialog = _FormDialog
    End Sub

    Private Sub FrmListAmbar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            ' WITH(NOLOCK) reads without shared locks, so rows that other transactions are still
            ' changing can appear in the list.
            Dim komut As New SqlCommand("SELECT AMBARKODU,AMBARUNVANI,AMBARYETKILI,AMBARTEL FROM TAMBARKART WITH(NOLOCK) ORDER BY AMBARKODU", Baglan)
            Dim dt As New DataTable
            Dim adp As New SqlDataAdapter(komut)
            adp.Fill(dt)
            GridControl1.DataSource = dt
            Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row has focus, so nothing is picked.
            If GridView1.FocusedRowHandle < 0 Then Exit Sub
            If FormDialog Then
                ' A DBNull cell becomes an empty string here; the query's AMBARTEL column fills
                ' AMBARTELEFON.
                IResult.Add(New Result With {
                    .AMBARKODU = GridView1.GetFocusedRowCellValue("AMBARKODU").ToString.Trim,
                    .AMBARUNVANI = GridView1.GetFocusedRowCellValue("AMBARUNVANI").ToString.Trim,
                    .AMBARTELEFON = GridView1.GetFocusedRowCellValue("AMBARTEL").ToString.Trim,
                    .AMBARYETKILI = GridView1.GetFocusedRowCellValue("AMBARYETKILI").ToString.Trim})
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is marked handled so the grid does not process it too, then the double-click
            ' path does the pick.
            e.Handled = True
            GridControl1_DoubleClick(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes in either mode; a modal close this way adds nothing to IResult.
            Me.Close()
        End If
    End Sub
End Class
