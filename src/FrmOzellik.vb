' Shows and edits the attribute rows of one stock code inside a DataTable owned by the caller,
' suggesting values read from the STKOZELLIKLER and TSTKGENOZELLIK tables. The constructor filters
' the caller's table to the given code, seeds it from STKOZELLIKLER when that code has no rows
' yet, then fills the heading lookup and the attribute list. Grid events refill the value combo
' boxes for the focused row's attribute, and picking a heading appends that heading's attributes
' as blank rows. The database methods share one connection, closing it if it is open and reopening
' it before each query, and row loads, additions and deletions are followed by AcceptChanges.
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors

Public Class FrmOzellik
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Receives the stored attributes read in the constructor; only the constructor uses it.
    ''' </summary>
    Dim Dt As New DataTable
    ''' <summary>
    ''' Single connection shared by every query in the form, built from the shared command's
    ''' connection string.
    ''' </summary>
    Dim Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Dim Msg As New Messages(ApplicationName)
    ''' <summary>
    ''' Reference to the caller's table, so that choosing a heading can append rows after
    ''' construction.
    ''' </summary>
    Dim DtOzellik As DataTable

    Public Sub New(_dt As DataTable, _stokKodu As String, _stokcins As String)
        InitializeComponent()

        txtStkKod.Text = _stokKodu
        txtStkCins.Text = _stokcins

        ' The new DataView is replaced at once by the table's DefaultView, which is the view a
        ' grid bound to the table displays, so the filter below also limits the grid to this stock
        ' code's rows.
        Dim dv As New DataView
        dv = _dt.DefaultView
        ' Single quotes are doubled for the filter expression, so a code O'A becomes
        ' STKHAROZSTKKOD='O''A'.
        dv.RowFilter = "STKHAROZSTKKOD='" & Replace(_stokKodu, "'", "''") & "'"

        StokOzellikGridControl.DataSource = _dt
        ' The database is read only when the caller's table holds no rows yet for this code; rows
        ' already present are kept as they are.
        If dv.Count = 0 Then
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "SELECT STKOZELLIK AS STKHAROZELLIK,STKDEGER AS STKHARDEGER,STKDEGER2 AS STKHARDEGER2," & vbNewLine &
                "STKDEGER3 AS STKHARDEGER3,STKDEGER4 AS STKHARDEGER4,STKDEGER5 AS STKHARDEGER5 FROM " & SirketName & "..STKOZELLIKLER WITH(NOLOCK) WHERE STKOZSTKKOD=@StokKod ORDER BY STKOZSIRANO"
            ' A Nothing stock code is sent as an empty string.
            Komut.Parameters.AddWithValue("@StokKod", If(_stokKodu, ""))
            Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
            Tablo_Adaptor.Fill(Dt)
            For i = 0 To Dt.Rows.Count - 1
                ' Values are added by position, so the caller's table must have its columns in
                ' this order: attribute, the five values, then the stock code.
                _dt.Rows.Add(Dt(i)("STKHAROZELLIK"), Dt(i)("STKHARDEGER"), Dt(i)("STKHARDEGER2"), Dt(i)("STKHARDEGER3"), Dt(i)("STKHARDEGER4"), Dt(i)("STKHARDEGER5"), _stokKodu)
            Next
        End If
        ' Marks loaded rows as unchanged, so the caller sees no pending inserts.
        _dt.AcceptChanges()

        OzellikGetir()
        StokOzellikYukle()

        DtOzellik = _dt

    End Sub

    ''' <summary>
    ''' Fills the attribute combo with each distinct attribute name stored for any stock, not just
    ''' this one.
    ''' </summary>
    Sub StokOzellikYukle()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            secOzellik.Items.Clear()
            Komut.CommandText = "select STKOZELLIK FROM " & SirketName & "..STKOZELLIKLER WITH(NOLOCK)  group by STKOZELLIK"
            Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
            Dim Tablo As New DataTable
            Tablo_Adaptor.Fill(Tablo)
            For i = 0 To Tablo.Rows.Count - 1
                secOzellik.Items.Add(Tablo(i).Item(0).ToString)
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the stored STKDEGER values for the focused row's attribute; any error is caught and
    ''' leaves the list as far as it got.
    ''' </summary>
    Private Sub StokOzellikGridView_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles StokOzellikGridView.FocusedRowObjectChanged
        Try
            ' Negative handles mean there is no data row to read an attribute from.
            If StokOzellikGridView.FocusedRowHandle < 0 Then Exit Sub
            secDeger.Items.Clear()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "SELECT STKDEGER FROM " & SirketName & "..STKOZELLIKLER WITH(NOLOCK) WHERE STKOZELLIK=@Ozellik GROUP BY STKDEGER"
            ' Trim makes the lookup ignore trailing spaces in the grid value.
            Komut.Parameters.AddWithValue("@Ozellik", StokOzellikGridView.GetFocusedRowCellValue("STKHAROZELLIK").ToString.Trim)
            Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
            Dim Tablo As New DataTable
            Tablo_Adaptor.Fill(Tablo)
            For i = 0 To Tablo.Rows.Count - 1
                secDeger.Items.Add(Tablo(i).Item(0).ToString)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills a value combo with the distinct values of the sutun column for the row's attribute, an
    ''' empty entry, and the sutun2 column of matching general attributes, all returned under the
    ''' alias sutun3.
    ''' </summary>
    Private Sub FillComboBoxItems(sutun As String, sutun2 As String, sutun3 As String, _comboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox, rowHandle As Integer)
        Try
            _comboBox.Items.Clear()

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            ' With a negative row handle no command text is set, so Fill raises an error that the
            ' catch absorbs and the combo stays empty.
            If rowHandle >= 0 Then
                ' Column names are joined into the text while the attribute goes in as a
                ' parameter; the outer GROUP BY merges duplicates from both sources, leaving one
                ' empty entry.
                Komut.CommandText = " " &
                        "SELECT * FROM (" &
                        " select * from (" & vbNewLine &
                        " select " & sutun & " AS " & sutun3 & "  FROM " & SirketName & "..STKOZELLIKLER WITH(NOLOCK)" & vbNewLine &
                        " WHERE STKOZELLIK=@Ozellik)SS group by SS." & sutun3 & vbNewLine &
                        vbNewLine &
                        " UNION ALL" & vbNewLine &
                        vbNewLine & vbNewLine &
                        " SELECT '' AS " & sutun3 & " " & vbNewLine &
                        "    UNION ALL" & vbNewLine &
                        "    SELECT " & sutun2 & " AS " & sutun3 & " " & vbNewLine &
                        "    FROM  " & SirketName & "..TSTKGENOZELLIK WITH(NOLOCK) " & vbNewLine &
                        "    WHERE STKGENOZELLIK=@Ozellik GROUP BY " & sutun2 & ") DD" &
                        " GROUP BY DD." & sutun3 & ""
                Komut.Parameters.AddWithValue("@Ozellik", StokOzellikGridView.GetRowCellValue(rowHandle, "STKHAROZELLIK").ToString.Trim)
            End If
            Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
            Dim Tablo As New DataTable
            Tablo_Adaptor.Fill(Tablo)
            For Each row As DataRow In Tablo.Rows
                _comboBox.Items.Add(row(sutun3).ToString)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refills the combo for the column being edited each time its editor opens, for example
    ''' STKHARDEGER3 reads STKDEGER3 and STKGENOZDEGER3 into secdeger3.
    ''' </summary>
    Private Sub StokOzellikGridView_CustomRowCellEditForEditing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles StokOzellikGridView.CustomRowCellEditForEditing
        Try
            If StokOzellikGridView.FocusedColumn.FieldName = "STKHARDEGER" Then FillComboBoxItems("STKDEGER", "STKGENOZDEGER", "STKHARDEGER", secDeger, StokOzellikGridView.FocusedRowHandle)
            If StokOzellikGridView.FocusedColumn.FieldName = "STKHARDEGER2" Then FillComboBoxItems("STKDEGER2", "STKGENOZDEGER2", "STKHARDEGER2", secdeger2, StokOzellikGridView.FocusedRowHandle)
            If StokOzellikGridView.FocusedColumn.FieldName = "STKHARDEGER3" Then FillComboBoxItems("STKDEGER3", "STKGENOZDEGER3", "STKHARDEGER3", secdeger3, StokOzellikGridView.FocusedRowHandle)
            If StokOzellikGridView.FocusedColumn.FieldName = "STKHARDEGER4" Then FillComboBoxItems("STKDEGER4", "STKGENOZDEGER4", "STKHARDEGER4", secdeger4, StokOzellikGridView.FocusedRowHandle)
            If StokOzellikGridView.FocusedColumn.FieldName = "STKHARDEGER5" Then FillComboBoxItems("STKDEGER5", "STKGENOZDEGER5", "STKHARDEGER5", secdeger5, StokOzellikGridView.FocusedRowHandle)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub FrmOzellik_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            StokOzellikGridView.Focus()
            ' Focusing the first row raises FocusedRowObjectChanged, which loads secDeger for it.
            StokOzellikGridView.FocusedRowHandle = 0
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub secSil_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secSil.ButtonClick
        Try
            StokOzellikGridView.DeleteRow(StokOzellikGridView.FocusedRowHandle)
            ' Accepting after DeleteRow removes the row from the caller's table instead of leaving
            ' it marked Deleted.
            TryCast(StokOzellikGridControl.DataSource, DataTable).AcceptChanges()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the heading lookup to the distinct STKGENOZBASLIK values, using each as both value and
    ''' display text.
    ''' </summary>
    Sub OzellikGetir()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "SELECT STKGENOZBASLIK FROM " & SirketName & "..TSTKGENOZELLIK WITH(NOLOCK) GROUP BY STKGENOZBASLIK"
            Dim _DT As New DataTable
            Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
            Tablo_Adaptor.Fill(_DT)
            txtStokOzellik.Properties.DataSource = _DT
            txtStokOzellik.Properties.ValueMember = "STKGENOZBASLIK"
            txtStokOzellik.Properties.DisplayMember = "STKGENOZBASLIK"
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row with five empty values for each attribute stored under the chosen heading.
    ''' </summary>
    Private Sub txtStokOzellik_EditValueChanged(sender As Object, e As EventArgs) Handles txtStokOzellik.EditValueChanged
        Try
            ' CStr of Nothing gives an empty string, so a cleared lookup adds nothing.
            Dim _ozellik As String = CStr(txtStokOzellik.EditValue)
            If _ozellik <> "" Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim Komut As New SqlClient.SqlCommand
                Komut.Connection = Baglan
                Komut.CommandText = "SELECT STKGENOZELLIK AS STKHAROZELLIK FROM  " & SirketName & "..TSTKGENOZELLIK WITH(NOLOCK) WHERE STKGENOZBASLIK = @Baslik GROUP BY STKGENOZELLIK"
                Komut.Parameters.AddWithValue("@Baslik", _ozellik)
                Dim Tablo As New DataTable
                Dim Tablo_Adaptor As New SqlClient.SqlDataAdapter(Komut)
                Tablo_Adaptor.Fill(Tablo)
                For i = 0 To Tablo.Rows.Count - 1
                    ' Rows carry the trimmed code from the text box, and the grid's row filter
                    ' shows them only while that matches the stock code used in the constructor.
                    DtOzellik.Rows.Add(Tablo(i).Item("STKHAROZELLIK"), "", "", "", "", "", txtStkKod.Text.Trim)
                Next
                DtOzellik.AcceptChanges()
                ' Clearing the lookup raises this event again, and the empty-value check above
                ' makes that second run do nothing.
                txtStokOzellik.EditValue = Nothing
                StokOzellikGridView.Focus()
                ' Leaves no row focused after the new rows are appended.
                StokOzellikGridView.FocusedRowHandle = -1
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
