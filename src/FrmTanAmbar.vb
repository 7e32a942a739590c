' Maintains warehouse cards in the TAMBARKART table. A grid lists the cards, filtered by the
' search box, and the editors on the right panel load, insert, update or delete one card at a
' time. Two pieces of form state decide how the editors behave. The bekle flag records unsaved
' edits and is checked before the form closes, before a grid row is loaded and before the editors
' are cleared. The text of txtdurum, either "Yeni" or "Eski", chooses between INSERT and UPDATE
' and locks the code field. Each database step opens the shared Baglan connection and closes it
' when done.
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraVerticalGrid
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Constants.SqlSorgular
Imports ObredexForms
Imports ObredexOrderForms
Imports ObredexStokForms


Public Class FrmTanAmbar
    ''' <summary>
    ''' True once any of the five editor fields changes, through txtkod_TextChanged. It is reset to
    ''' False after loading, clearing, saving or deleting.
    ''' </summary>
    Private bekle As Boolean = False
    ''' <summary>
    ''' Shared by every query method. Each method opens it just before its command and closes it on
    ''' both the success and the error path.
    ''' </summary>
    Public Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public komut As New SqlCommand
    Public Msg As New Messages(ApplicationName)


    ''' <summary>
    ''' Fills the grid when the form opens. Any failure here is ignored, so the form still shows,
    ''' with an empty grid.
    ''' </summary>
    Private Sub FrmTanAmbar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            liste()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prepares the editors for a new card. Only controls whose exact type is TextEdit and that sit
    ''' directly in Panel2 are blanked, so nested editors and TextEdit subclasses keep their values.
    ''' </summary>
    Sub yeni_ambar()
        Try
            For Each ctrl As Object In SplitContainerControl1.Panel2.Controls
                If ctrl.GetType = GetType(TextEdit) Then
                    CType(ctrl, TextEdit).Text = ""
                End If
            Next
            ' Setting "Yeni" unlocks txtkod through txtdurum_EditValueChanged, and it also fires
            ' TextChanged, which sets bekle. The reset below must therefore come after it.
            txtdurum.Text = "Yeni"

            bekle = False
            txtkod.Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the card whose code equals Kod into the editors. If no row matches, the editors are
    ''' left as they were.
    ''' </summary>
    Sub Eski(Kod As String)
        Try
            ' Closing first keeps Open from throwing when the shared connection was left open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            komut.CommandText = "SELECT * FROM TAMBARKART WITH(NOLOCK) WHERE AMBARKODU=@kod"
            komut.Parameters.AddWithValue("@kod", Kod)
            Dim rd As SqlDataReader
            rd = komut.ExecuteReader
            If rd.Read Then
                txtkod.Text = rd("AMBARKODU").ToString.Trim
                txtunvan.Text = rd("AMBARUNVANI").ToString.Trim
                txtyetkili.Text = rd("AMBARYETKILI").ToString.Trim
                txttelefon.Text = rd("AMBARTEL").ToString.Trim
                ' The reader is closed before the status text changes, because handlers fired by
                ' that change may reuse the connection.
                rd.Close()

                txtdurum.Text = "Eski"
                bekle = False
                txtkod.Focus()
            Else
                rd.Close()
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the grid to a fresh DataTable on every call, matching the search text against code
    ''' or title. For example, "01" becomes "%01%" and matches "A01" and "010". An empty search
    ''' becomes "%%", which matches every non-null code or title.
    ''' </summary>
    Sub liste()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            Dim adp As SqlDataAdapter
            Dim dt As New DataTable
            komut.Connection = Baglan
            komut.CommandText = "select * from TAMBARKART  WITH(NOLOCK) WHERE AMBARKODU LIKE @ara OR AMBARUNVANI LIKE @ara"
            komut.Parameters.AddWithValue("@ara", "%" & txtara.Text.Trim & "%")
            adp = New SqlDataAdapter(komut)
            adp.Fill(dt)
            ' The adapter has already copied the rows into dt, so the connection can close before
            ' binding.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            GridControl1.DataSource = dt
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtara_EditValueChanged(sender As Object, e As EventArgs) Handles txtara.EditValueChanged
        Try
            ' An empty box shows a Clear button and a non-empty one shows a Delete button.
            ' txtara_ButtonClick relies on this difference.
            If txtara.Text.Trim = "" Then
                txtara.Properties.Buttons(0).Kind = ButtonPredefines.Clear

            Else
                txtara.Properties.Buttons(0).Kind = ButtonPredefines.Delete

            End If
            ' The list shows the cards whose code or title holds the search text.
            liste()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' With an empty box the click just reloads the list. Otherwise blanking the text fires
    ''' EditValueChanged, which reloads the list itself.
    ''' </summary>
    Private Sub txtara_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtara.ButtonClick
        Try
            If txtara.Text.Trim = "" Then
                liste()
            Else
                txtara.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A single handler for all five editors, so programmatic assignments also mark the form as
    ''' dirty.
    ''' </summary>
    Private Sub txtkod_TextChanged(sender As Object, e As EventArgs) Handles txtyetkili.TextChanged, txtdurum.TextChanged, txtkod.TextChanged, txttelefon.TextChanged, txtunvan.TextChanged
        Try
            bekle = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any status other than "Yeni" makes the code read-only. A saved card keeps its key, which the
    ''' UPDATE and DELETE statements use in their WHERE clause.
    ''' </summary>
    Private Sub txtdurum_EditValueChanged(sender As Object, e As EventArgs) Handles txtdurum.EditValueChanged
        Try
            If txtdurum.Text.Trim = "Yeni" Then
                txtkod.Properties.ReadOnly = False
            Else
                txtkod.Properties.ReadOnly = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmTanAmbar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If bekle Then
                ' Only OK lets the form close with unsaved changes.
                If Msg.Sor(Msg.AskCloseSave, False) = DialogResult.OK Then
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

    Private Sub GroupControl1_CustomButtonClick(sender As Object, e As Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonClick
        Try
            Using yeni As New FrmExport(GridView1, "Ambar Listesi")
                yeni.ShowDialog()
            End Using
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused grid row into the editors instead of querying the database. DBNull cells
    ''' become empty strings. A Nothing cell makes ToString throw, and the empty Catch then leaves
    ''' the earlier fields filled.
    ''' </summary>
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            If bekle Then
                If Msg.Sor(Msg.AskNew, False) = DialogResult.OK Then
                Else
                    Exit Sub
                End If

            End If

            txtkod.Text = GridView1.GetFocusedRowCellValue("AMBARKODU").ToString.Trim
            txtunvan.Text = GridView1.GetFocusedRowCellValue("AMBARUNVANI").ToString.Trim
            txtyetkili.Text = GridView1.GetFocusedRowCellValue("AMBARYETKILI").ToString.Trim
            txttelefon.Text = GridView1.GetFocusedRowCellValue("AMBARTEL").ToString.Trim
            txtdurum.Text = "Eski"
            ' Cleared after the assignments above, since each of them set bekle through
            ' TextChanged.
            bekle = False
            txtkod.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the editors after checking that the code and title are filled and the user confirms.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try
            If txtkod.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Ambar Kodunu Giriniz ...", True)
                txtkod.Focus()
                Exit Sub
            End If
            If txtunvan.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Ambar Ünvanı Giriniz ...", True)
                txtunvan.Focus()
                Exit Sub
            End If
            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then
            Else
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            ' A timeout of zero lets the command wait without limit.
            komut.CommandTimeout = 0
            ' The parameters are added before the SQL is chosen, so the same set serves the
            ' UPDATE, the COUNT check and the INSERT.
            komut.Parameters.AddWithValue("@kod", txtkod.Text.Trim)
            komut.Parameters.AddWithValue("@unvan", txtunvan.Text.Trim)
            komut.Parameters.AddWithValue("@yetkili", txtyetkili.Text.Trim)
            komut.Parameters.AddWithValue("@tel", txttelefon.Text.Trim)
            If txtdurum.Text.Trim = "Eski" Then
                komut.CommandText = "update TAMBARKART SET
AMBARUNVANI=@unvan,
AMBARYETKILI=@yetkili,
AMBARTEL=@tel WHERE AMBARKODU=@kod"
            Else
                komut.CommandText = "select COUNT(*) from TAMBARKART where AMBARKODU=@kod"
                ' For a new card, a count of 1 or more means the code is taken. For example,
                ' entering "A01" while "A01" exists shows the message and writes nothing.
                Dim sonuc As Integer = komut.ExecuteScalar
                If sonuc >= 1 Then
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Msg.Mesaj("Belirtmiş Olduğunuz Ambar Kodu Daha Önce Tanımlanmış ...", True)
                    Exit Sub
                Else
                    komut.CommandText = "INSERT INTO TAMBARKART(AMBARKODU,AMBARUNVANI,AMBARYETKILI,AMBARTEL)
VALUES(@kod,@unvan,@yetkili,@tel)"
                End If

            End If
            komut.ExecuteNonQuery()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' Switching to "Eski" makes the next save an UPDATE and locks the code. bekle is reset
            ' afterwards because this assignment set it.
            txtdurum.Text = "Eski"
            bekle = False
            Msg.Mesaj("Ekrandaki Bilgi Başarıyla Kayıt Edildi ...", False)

            liste()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before discarding unsaved edits, then blanks the editors.
    ''' </summary>
    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            If bekle Then
                If Msg.Sor(Msg.AskNew, True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If

            yeni_ambar()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the card whose code is in txtkod, then clears the editors and reloads the grid.
    ''' </summary>
    Private Sub btnSil_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            If txtkod.Text.Trim = "" Then
                Msg.Mesaj("Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
            If Msg.Sor(Msg.AskDelete, False) = DialogResult.OK Then
            Else
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            komut.CommandText = "DELETE FROM TAMBARKART WHERE AMBARKODU=@kod"
            komut.Parameters.AddWithValue("@kod", txtkod.Text.Trim)
            komut.ExecuteNonQuery()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj("Ambar Kartı Başarıyla Silindi ...", False)

            yeni_ambar()
            liste()
            ' Set last because yeni_ambar and liste ran after the delete and its status change.
            bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing goes through FrmTanAmbar_FormClosing, so unsaved edits still trigger the prompt.
    ''' </summary>
    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens FrmListAmbar as a modal dialog, and errors are ignored.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try
            Dim yeni As New FrmListAmbar(True)
            yeni.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
End Class
