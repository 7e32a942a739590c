' Stand-in for the maker's library (ObredexComponents): XtraUserControl1, the tool strip above a
' grid (the payment plan's) with the row operations for that grid.
Imports DevExpress.XtraGrid.Views.Grid

Namespace ObredexComponents

    Public Class XtraUserControl1
        Inherits DevExpress.XtraEditors.XtraUserControl

        ''' <summary>Binds the strip's buttons to view.</summary>
        Public Sub Parameters(view As GridView)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
