' Stand-in for the maker's library (ObredexCommon.Obredex.Editors): SaveRestore, which keeps each
' user's grid layouts (columns, widths, order) under the layout folder.
Imports DevExpress.XtraGrid.Views.Base

Namespace ObredexCommon.Obredex.Editors

    Public Class SaveRestore

        Private ReadOnly _layoutPath As String
        Private ReadOnly _kulKod As String

        Public Sub New(layoutPath As String, kulKod As String)
            _layoutPath = layoutPath
            _kulKod = kulKod
        End Sub

        ''' <summary>
        ''' Restores the layout saved for this view, user and form, and saves it again when the view
        ''' or its form closes.
        ''' </summary>
        Public Sub EventObject(view As ColumnView, formName As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
