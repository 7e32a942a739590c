' Stand-in for the maker's library (ObredexCommon.Obredex.Views): Grid, the settings and row
' operations the program's grid views share (data entry and list grids).
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Namespace ObredexCommon.Obredex.Views

    Public Class Grid

        Private ReadOnly _view As GridView
        Private ReadOnly _barManager As BarManager

        Public Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>The view's form also has a bar manager (for the grid's menu).</summary>
        Public Sub New(view As GridView, barManager As BarManager)
            _view = view
            _barManager = barManager
        End Sub

        ''' <summary>Sets the view up as an editable data-entry grid.</summary>
        Public Sub EditSettings()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Data-entry grid options (genislik: e.g. the row indicator's width).</summary>
        Public Sub VeriListeAyar(genislik As Integer)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>List grid options (genislik: e.g. the row indicator's width).</summary>
        Public Sub ListeAyar(genislik As Integer, menu As Boolean)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Moves the focused row one up.</summary>
        Public Sub UpRow()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Moves the focused row one down.</summary>
        Public Sub DownRow()
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Inserts a copy of the focused row below it.</summary>
        Public Shared Sub CopyRow(view As GridView)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Inserts an empty row above the focused row.</summary>
        Public Shared Sub ArayaSatir(view As GridView)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
