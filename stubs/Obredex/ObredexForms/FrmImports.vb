' Stand-in for the maker's library (ObredexForms): FrmImports, the import window: reads lines
' (stock code and quantity, tab- or semicolon-separated, one a line) from a file into the blank rows
' of the given grid (more rows are added when they run out); the document's form then matches the
' codes.
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmImports
        Inherits DevExpress.XtraEditors.XtraForm

        Private ReadOnly _view As GridView
        Private Const KodAlani As String = "TEKHARSTKKOD", MiktarAlani As String = "TEKHARMIKTAR"
        Public ReadOnly txtDosya As New TextBox With {.Location = New Point(12, 30), .Width = 360}
        Public ReadOnly btnSec As New Button With {.Text = "...", .Location = New Point(378, 29), .Width = 30}
        Public ReadOnly btnAktar As New Button With {.Text = "Aktar", .Location = New Point(252, 64), .Width = 75}
        Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(333, 64), .Width = 75, .DialogResult = DialogResult.Cancel}

        ''' <summary>Imports lines into view for the module's document (a quotation's TEKHAR lines).</summary>
        Public Sub New(view As GridView, modul As Moduller)
            _view = view
            Text = "Dışarıdan Al"
            ClientSize = New Size(420, 100)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(New Label With {.Text = "Dosya (kod, miktar)", .Location = New Point(12, 10), .AutoSize = True})
            Controls.AddRange({txtDosya, btnSec, btnAktar, btnKapat})
            AddHandler btnSec.Click, AddressOf DosyaSec
            AddHandler btnAktar.Click, AddressOf Aktar
            CancelButton = btnKapat
        End Sub

        Private Sub DosyaSec(sender As Object, e As EventArgs)
            Using dialog As New OpenFileDialog With {.Filter = "Metin (*.txt;*.csv)|*.txt;*.csv", .FileName = txtDosya.Text}
                If dialog.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = dialog.FileName
            End Using
        End Sub

        ''' <summary>Writes each line's code and quantity into the next blank row's data (no cell events).</summary>
        Private Sub Aktar(sender As Object, e As EventArgs)
            Dim msg As New ObredexCommon.Obredex.Editors.Messages
            Try
                Dim tablo = _view.GetDataRow(0).Table
                Dim satir = 0, sayi = 0
                For Each metin In IO.File.ReadAllLines(txtDosya.Text)
                    Dim alan = metin.Split({ControlChars.Tab, ";"c})
                    If alan(0).Trim = "" Then Continue For
                    While satir < _view.DataRowCount AndAlso _view.GetRowCellValue(satir, KodAlani).ToString.Trim <> ""
                        satir += 1
                    End While
                    Dim hedef = If(satir < _view.DataRowCount, _view.GetDataRow(satir), tablo.Rows.Add())
                    hedef(KodAlani) = alan(0).Trim
                    hedef(MiktarAlani) = If(alan.Length > 1 AndAlso alan(1).Trim <> "", CDec(alan(1).Trim), 1D)
                    sayi += 1
                Next
                msg.Mesaj(sayi & " Satır Aktarıldı ...", False)
                DialogResult = DialogResult.OK
            Catch ex As Exception
                msg.Hata(ex)
            End Try
        End Sub

    End Class

End Namespace
