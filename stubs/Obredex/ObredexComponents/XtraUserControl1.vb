' Stand-in for the maker's library (ObredexComponents): XtraUserControl1, the tool strip above a
' grid (the payment plan's) with the row operations for that grid: add a row, delete the focused one.
Imports DevExpress.XtraGrid.Views.Grid

Namespace ObredexComponents

    Public Class XtraUserControl1
        Inherits DevExpress.XtraEditors.XtraUserControl

        Public ReadOnly btnSatirEkle As New ToolStripButton("Satır Ekle")
        Public ReadOnly btnSatirSil As New ToolStripButton("Satır Sil")
        Private _view As GridView

        Public Sub New()
            Dim serit As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
            serit.Items.AddRange({btnSatirEkle, btnSatirSil})
            Controls.Add(serit)
            AddHandler btnSatirEkle.Click, Sub() If _view IsNot Nothing Then _view.AddNewRow()
            AddHandler btnSatirSil.Click, Sub() If _view IsNot Nothing Then _view.DeleteRow(_view.FocusedRowHandle)
        End Sub

        ''' <summary>Binds the strip's buttons to view.</summary>
        Public Sub Parameters(view As GridView)
            _view = view
        End Sub

    End Class

End Namespace
