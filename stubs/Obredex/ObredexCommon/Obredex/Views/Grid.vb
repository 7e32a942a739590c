' Stand-in for the maker's library (ObredexCommon.Obredex.Views): Grid, the settings and row
' operations the program's grid views share: data-entry grids (the quotation lines: rows in line
' order, moved, inserted and copied by value) and read-only list grids.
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

        ''' <summary>
        ''' Sets the view up as an editable data-entry grid: cells edit in place, Enter goes to the
        ''' next cell, rows stay in line order (no sorting, no grouping).
        ''' </summary>
        Public Sub EditSettings()
            _view.OptionsBehavior.Editable = True
            _view.OptionsBehavior.ReadOnly = False
            _view.OptionsNavigation.EnterMoveNextColumn = True
            _view.OptionsCustomization.AllowSort = False
            _view.OptionsCustomization.AllowGroup = False
            _view.OptionsView.ShowGroupPanel = False
        End Sub

        ''' <summary>Data-entry grid options: numbered rows in an indicator this wide.</summary>
        Public Sub VeriListeAyar(genislik As Integer)
            _view.OptionsView.ShowIndicator = True
            _view.IndicatorWidth = genislik
        End Sub

        ''' <summary>
        ''' List grid options: read-only rows focused as a whole, an indicator this wide, no group
        ''' panel; with menu, a right-click menu to choose the columns and fit their widths.
        ''' </summary>
        Public Sub ListeAyar(genislik As Integer, menu As Boolean)
            _view.OptionsBehavior.Editable = False
            _view.FocusRectStyle = DrawFocusRectStyle.RowFocus
            _view.OptionsView.ShowIndicator = True
            _view.OptionsView.ShowGroupPanel = False
            _view.IndicatorWidth = genislik
            If Not menu OrElse _view.GridControl Is Nothing Then Return
            Dim sag As New ContextMenuStrip
            sag.Items.Add("Kolon Seçimi", Nothing, Sub() _view.ShowCustomization())
            sag.Items.Add("Genişlikleri Düzenle", Nothing, Sub() _view.BestFitColumns())
            _view.GridControl.ContextMenuStrip = sag
        End Sub

        ''' <summary>Moves the focused row one up (it changes values with the row above).</summary>
        Public Sub UpRow()
            Dim satir = _view.FocusedRowHandle
            If satir < 1 OrElse Not _view.IsValidRowHandle(satir) Then Return
            Degistir(_view.GetDataRow(satir), _view.GetDataRow(satir - 1))
            _view.FocusedRowHandle = satir - 1
        End Sub

        ''' <summary>Moves the focused row one down (it changes values with the row below).</summary>
        Public Sub DownRow()
            Dim satir = _view.FocusedRowHandle
            If Not _view.IsValidRowHandle(satir + 1) OrElse satir < 0 Then Return
            Degistir(_view.GetDataRow(satir), _view.GetDataRow(satir + 1))
            _view.FocusedRowHandle = satir + 1
        End Sub

        ''' <summary>Inserts a copy of the focused row below it and focuses the copy.</summary>
        Public Shared Sub CopyRow(view As GridView)
            Dim satir = view.FocusedRowHandle
            If Not view.IsValidRowHandle(satir) Then Return
            Dim satirlar = AltaAc(view, satir + 1)
            satirlar(satir + 1).ItemArray = satirlar(satir).ItemArray
            view.FocusedRowHandle = satir + 1
        End Sub

        ''' <summary>Inserts an empty row at the focused place (the focused row moves one down).</summary>
        Public Shared Sub ArayaSatir(view As GridView)
            Dim satir = view.FocusedRowHandle
            If Not view.IsValidRowHandle(satir) Then Return
            Dim satirlar = AltaAc(view, satir)
            satirlar(satir).ItemArray = Enumerable.Repeat(Of Object)(DBNull.Value, satirlar(satir).Table.Columns.Count).ToArray
        End Sub

        ''' <summary>
        ''' Adds a row at the end and moves the values of the rows from yer on one row down, so row
        ''' yer is free; returns the rows in their order.
        ''' </summary>
        Private Shared Function AltaAc(view As GridView, yer As Integer) As List(Of DataRow)
            Dim satirlar = Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetDataRow(i)).ToList
            Dim tablo = satirlar(0).Table
            Dim yeni = tablo.NewRow
            tablo.Rows.Add(yeni)
            satirlar.Add(yeni)
            For i = satirlar.Count - 1 To yer + 1 Step -1
                satirlar(i).ItemArray = satirlar(i - 1).ItemArray
            Next
            Return satirlar
        End Function

        Private Shared Sub Degistir(a As DataRow, b As DataRow)
            Dim degerler = a.ItemArray
            a.ItemArray = b.ItemArray
            b.ItemArray = degerler
        End Sub

    End Class

End Namespace
