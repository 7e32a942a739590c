' Stand-in for the maker's library (ObredexComponents): userStokBakiye, the balances of a stock per
' depot, in a grid.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Namespace ObredexComponents

    Public Class userStokBakiye
        Inherits DevExpress.XtraEditors.XtraUserControl

        Private ReadOnly _view As New GridView
        Private ReadOnly _grid As New GridControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            _grid.MainView = _view
            Controls.Add(_grid)
        End Sub

        ''' <summary>Shows the balances of stock stkKod per depot ("" clears the grid).</summary>
        Public Sub Getir(stkKod As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
