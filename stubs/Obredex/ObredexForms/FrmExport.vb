' Stand-in for the maker's ObredexForms.FrmExport: writes the rows of a grid view, as shown, to a
' file that Excel opens (semicolon-separated text, UTF-8).
Imports DevExpress.XtraGrid.Views.Base

Namespace ObredexForms

    Public Class FrmExport
        Inherits DevExpress.XtraEditors.XtraForm

        Private ReadOnly _view As ColumnView
        Public ReadOnly txtDosya As New TextBox With {.Location = New Point(12, 30), .Width = 360}
        Public ReadOnly btnSec As New Button With {.Text = "...", .Location = New Point(378, 29), .Width = 30}
        Public ReadOnly btnDisaVer As New Button With {.Text = "Dışa Ver", .Location = New Point(252, 64), .Width = 75}
        Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(333, 64), .Width = 75, .DialogResult = DialogResult.Cancel}

        Public Sub New(view As ColumnView, baslik As String)
            _view = view
            Text = baslik & " - Dışa Ver"
            ClientSize = New Size(420, 100)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(New Label With {.Text = "Dosya (Excel)", .Location = New Point(12, 10), .AutoSize = True})
            Controls.AddRange({txtDosya, btnSec, btnDisaVer, btnKapat})
            txtDosya.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), baslik & ".csv")
            AddHandler btnSec.Click, AddressOf DosyaSec
            AddHandler btnDisaVer.Click, AddressOf DisaVer
            CancelButton = btnKapat
        End Sub

        Private Sub DosyaSec(sender As Object, e As EventArgs)
            Using dialog As New SaveFileDialog With {.Filter = "Excel (*.csv)|*.csv", .FileName = txtDosya.Text}
                If dialog.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = dialog.FileName
            End Using
        End Sub

        Private Sub DisaVer(sender As Object, e As EventArgs)
            Dim msg As New ObredexCommon.Obredex.Editors.Messages
            Try
                Dim columns = _view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList
                Dim text As New Text.StringBuilder
                text.AppendLine(String.Join(";", columns.Select(Function(c) Alan(c.Caption))))
                For row = 0 To _view.RowCount - 1
                    Dim handle = row
                    text.AppendLine(String.Join(";", columns.Select(Function(c) Alan(_view.GetRowCellDisplayText(handle, c)))))
                Next
                IO.File.WriteAllText(txtDosya.Text, text.ToString, New Text.UTF8Encoding(True))
                msg.Mesaj(_view.RowCount & " Satır Dışa Verildi ...", False)
                DialogResult = DialogResult.OK
            Catch ex As Exception
                msg.Hata(ex)
            End Try
        End Sub

        Private Shared Function Alan(value As String) As String
            If value Is Nothing Then Return ""
            If value.IndexOfAny({";"c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return value
            Return """" & value.Replace("""", """""") & """"
        End Function

    End Class

End Namespace
