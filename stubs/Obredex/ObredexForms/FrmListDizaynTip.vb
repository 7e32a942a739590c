' Stand-in for the maker's library (ObredexForms): FrmListDizaynTip, the report design picker: lists
' the designs of a design type (TDIZAYN) for a record; "Yazdır", a double-click or Enter prints the
' record with the focused design and closes with OK. The report engine is not part of the
' stand-in: choosing a design stands for printing with it.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexForms

    Public Class FrmListDizaynTip
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
        Public ReadOnly GridView1 As New GridView
        Public ReadOnly btnYazdir As New Button With {.Text = "Yazdır", .Location = New Point(252, 8), .Width = 75}
        Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(333, 8), .Width = 75, .DialogResult = DialogResult.Cancel}

        ''' <summary>Lists the designs of dizaynTip (module number followed by 01) for record refNo (ek1, ek2: further keys of the record).</summary>
        Public Sub New(dizaynTip As Integer, refNo As String, ek1 As String, ek2 As String)
            Text = "Dizayn Seçimi - Kayıt No " & refNo
            ClientSize = New Size(420, 260)
            StartPosition = FormStartPosition.CenterParent
            GridControl1.MainView = GridView1
            GridView1.OptionsBehavior.Editable = False
            GridView1.FocusRectStyle = DrawFocusRectStyle.RowFocus
            GridView1.OptionsView.ShowGroupPanel = False
            GridView1.Columns.Add(New GridColumn With {.Name = "colDIZADI", .FieldName = "DIZADI", .Caption = "Dizayn", .Visible = True})
            Dim alt As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
            alt.Controls.AddRange({btnYazdir, btnKapat})
            Controls.Add(GridControl1)
            Controls.Add(alt)
            CancelButton = btnKapat
            GridControl1.DataSource = Vt.Tablo(Islemler.Command, "SELECT DIZID, DIZADI FROM " & Islemler.SirketName & "..TDIZAYN WHERE DIZTIP=@p0 ORDER BY DIZID", dizaynTip)
            AddHandler btnYazdir.Click, AddressOf Yazdir
            AddHandler GridControl1.DoubleClick, AddressOf Yazdir
            AddHandler GridView1.KeyDown, Sub(sender, e) If e.KeyCode = Keys.Enter Then e.Handled = True : Yazdir(sender, e)
        End Sub

        ''' <summary>Prints with the focused design: closes with OK; without a design it tells so.</summary>
        Private Sub Yazdir(sender As Object, e As EventArgs)
            If GridView1.FocusedRowHandle < 0 Then
                Call New Obredex.Editors.Messages(Islemler.ApplicationName).Mesaj("Lütfen Bir Dizayn Seçiniz ...", True)
                Return
            End If
            DialogResult = DialogResult.OK
            Close()
        End Sub

    End Class

End Namespace
