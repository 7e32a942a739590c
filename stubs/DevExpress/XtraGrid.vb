' Stand-in for DevExpress.XtraGrid: a GridControl (a DataGridView) shows the rows of its main
' view. The view works over the DataView of its DataSource: a row handle is the row's index in
' that DataView, and every read, write and event goes through it, shown or not.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class ControlNavigator
        Public Property Margin As Padding
    End Class

    Public Class ViewRepositoryCollection
        Inherits List(Of BaseView)
    End Class

    ''' <summary>Shows the main view's rows and columns, and passes edits and focus back to it.</summary>
    Public Class GridControl
        Inherits DataGridView

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Private _mainView As BaseView
        Private _dataSource As Object
        Friend Syncing As Boolean

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator

        Public Event EditorKeyDown As KeyEventHandler

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            MultiSelect = False
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
            End Set
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.SetDataSource(value)
                Bind()
            End Set
        End Property

        ''' <summary>Rebuilds the shown columns and rows from the main view.</summary>
        Friend Sub Bind()
            Dim view = TryCast(_mainView, ColumnView)
            Syncing = True
            Try
                MyBase.DataSource = Nothing
                Columns.Clear()
                If view Is Nothing Then Return
                Dim table = If(view.DataView IsNot Nothing, view.DataView.Table, Nothing)
                For Each column In view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                    Columns.Add(view.CreateShownColumn(column, table))
                Next
                RowHeadersVisible = view.ShowIndicator
                MyBase.DataSource = view.DataView
            Finally
                Syncing = False
            End Try
            view.ShowFocusedRow()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim view = TryCast(_mainView, ColumnView)
            If Syncing OrElse view Is Nothing OrElse CurrentCell Is Nothing Then Return
            view.FocusFromControl(CurrentCell.RowIndex, TryCast(Columns(CurrentCell.ColumnIndex).Tag, GridColumn))
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            Dim view = TryCast(_mainView, ColumnView)
            If Syncing OrElse view Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim column = TryCast(Columns(e.ColumnIndex).Tag, GridColumn)
            If column IsNot Nothing Then view.RaiseCellValueChanged(e.RowIndex, column, view.GetRowCellValue(e.RowIndex, column))
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Dim view = TryCast(_mainView, ColumnView)
            If view Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim column = TryCast(Columns(e.ColumnIndex).Tag, GridColumn)
            If column IsNot Nothing Then view.FormatCell(e, column)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            RemoveHandler e.Control.KeyDown, AddressOf EditorKeyDownRelay
            AddHandler e.Control.KeyDown, AddressOf EditorKeyDownRelay
        End Sub

        Private Sub EditorKeyDownRelay(sender As Object, e As KeyEventArgs)
            RaiseEvent EditorKeyDown(Me, e)
        End Sub
    End Class

    Public Class GridSummaryItem
        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
    End Class

    ''' <summary>A column of a view, bound to its DataSource by FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Private _visible As Boolean
        Private _visibleIndex As Integer = -1

        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Width As Integer = 75
        Public Property View As ColumnView
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If value AndAlso _visibleIndex < 0 AndAlso View IsNot Nothing Then _visibleIndex = View.Columns.Where(Function(c) c.Visible).Count
                If Not value Then _visibleIndex = -1
                If View IsNot Nothing Then View.ColumnsChanged()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                If View IsNot Nothing Then View.ColumnsChanged()
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = _view
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _view.ColumnsChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid control.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _gridControl As GridControl
        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                _gridControl = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        Friend MustOverride Sub SetDataSource(value As Object)

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub FocusedRowObjectChangedEventHandler(sender As Object, e As FocusedRowObjectChangedEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property DisplayText As String
        Public Sub New(column As GridColumn, value As Object, listSourceRowIndex As Integer, displayText As String)
            Me.Column = column
            Me.Value = value
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.DisplayText = displayText
        End Sub
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    ''' <summary>
    ''' A view with columns over a DataView. Handles are indexes into the DataView; values are read
    ''' and written through it, and every write raises CellValueChanged.
    ''' </summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private _focusedRowHandle As Integer = GridControl.InvalidRowHandle
        Private _focusedColumn As GridColumn
        Private _initializing As Boolean
        Friend DataView As DataView

        Public ReadOnly Property Columns As GridColumnCollection

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Friend Overridable ReadOnly Property ShowIndicator As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overridable ReadOnly Property Editable As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(DataView Is Nothing, 0, DataView.Count)
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Friend Overrides Sub SetDataSource(value As Object)
            Dim previous = _focusedRowHandle
            If TypeOf value Is DataTable Then
                DataView = CType(value, DataTable).DefaultView
            ElseIf TypeOf value Is DataView Then
                DataView = CType(value, DataView)
            ElseIf TypeOf value Is DataSet AndAlso CType(value, DataSet).Tables.Count > 0 Then
                DataView = CType(value, DataSet).Tables(0).DefaultView
            Else
                DataView = Nothing
            End If
            _focusedRowHandle = If(RowCount > 0, 0, GridControl.InvalidRowHandle)
            RaiseFocusChanged(previous)
        End Sub

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return DataView(rowHandle).Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focusedRowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If Not IsValidRowHandle(rowHandle) OrElse Not DataView.Table.Columns.Contains(fieldName) Then Return Nothing
            Return DataView(rowHandle)(fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        ''' <summary>The text a cell shows: its value in the column's display format.</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Dim value = GetRowCellValue(rowHandle, column)
            Dim args As New CustomColumnDisplayTextEventArgs(column, value, rowHandle, column.DisplayFormat.GetDisplayText(value))
            RaiseEvent CustomColumnDisplayText(Me, args)
            Return args.DisplayText
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focusedRowHandle, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(_focusedRowHandle, column)
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            If Not IsValidRowHandle(rowHandle) OrElse Not DataView.Table.Columns.Contains(fieldName) Then Return
            Dim column = Columns.ColumnByFieldName(fieldName)
            DataView(rowHandle)(fieldName) = If(value, DBNull.Value)
            RaiseCellValueChanged(rowHandle, column, value)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column IsNot Nothing Then SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(_focusedRowHandle, fieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(column As GridColumn, value As Object)
            SetRowCellValue(_focusedRowHandle, column, value)
        End Sub

        Friend Sub RaiseCellValueChanged(rowHandle As Integer, column As GridColumn, value As Object)
            If GridControl IsNot Nothing Then GridControl.InvalidateRow(rowHandle)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Return _focusedRowHandle
            End Get
            Set(value As Integer)
                If value = _focusedRowHandle Then Return
                Dim previous = _focusedRowHandle
                _focusedRowHandle = value
                ShowFocusedRow()
                RaiseFocusChanged(previous)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                _focusedColumn = value
                ShowFocusedRow()
            End Set
        End Property

        Private Sub RaiseFocusChanged(previous As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(previous, _focusedRowHandle))
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(_focusedRowHandle, If(IsValidRowHandle(_focusedRowHandle), DataView(_focusedRowHandle), Nothing)))
        End Sub

        ''' <summary>Focus moved by a click or a key in the shown grid.</summary>
        Friend Sub FocusFromControl(rowHandle As Integer, column As GridColumn)
            _focusedColumn = column
            If rowHandle = _focusedRowHandle Then Return
            Dim previous = _focusedRowHandle
            _focusedRowHandle = rowHandle
            RaiseFocusChanged(previous)
        End Sub

        ''' <summary>Moves the shown grid's current cell to the focused row and column.</summary>
        Friend Sub ShowFocusedRow()
            Dim grid = GridControl
            If grid Is Nothing OrElse grid.MainView IsNot Me OrElse Not IsValidRowHandle(_focusedRowHandle) OrElse _focusedRowHandle >= grid.Rows.Count OrElse grid.Columns.Count = 0 Then Return
            Dim index = 0
            For i = 0 To grid.Columns.Count - 1
                If grid.Columns(i).Tag Is _focusedColumn Then index = i
            Next
            grid.Syncing = True
            Try
                grid.CurrentCell = grid.Rows(_focusedRowHandle).Cells(index)
            Finally
                grid.Syncing = False
            End Try
        End Sub

        Friend Sub ColumnsChanged()
            If Not _initializing AndAlso GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.Bind()
        End Sub

        ''' <summary>The shown column for a view column.</summary>
        Friend Overridable Function CreateShownColumn(column As GridColumn, table As DataTable) As DataGridViewColumn
            Dim shown As DataGridViewColumn
            If table IsNot Nothing AndAlso table.Columns.Contains(column.FieldName) AndAlso table.Columns(column.FieldName).DataType Is GetType(Boolean) Then
                shown = New DataGridViewCheckBoxColumn
            Else
                shown = New DataGridViewTextBoxColumn
            End If
            If table IsNot Nothing AndAlso table.Columns.Contains(column.FieldName) Then shown.DataPropertyName = column.FieldName
            shown.Name = column.Name
            shown.HeaderText = column.Caption
            shown.Width = Math.Max(column.Width, 5)
            shown.ReadOnly = Not Editable OrElse Not column.OptionsColumn.AllowEdit OrElse column.OptionsColumn.ReadOnly
            shown.Tag = column
            Return shown
        End Function

        ''' <summary>The text of a shown cell: the column's format, then CustomColumnDisplayText.</summary>
        Friend Overridable Sub FormatCell(e As DataGridViewCellFormattingEventArgs, column As GridColumn)
            Dim value = e.Value
            Dim text = column.DisplayFormat.GetDisplayText(value)
            Dim args As New CustomColumnDisplayTextEventArgs(column, value, e.RowIndex, text)
            RaiseEvent CustomColumnDisplayText(Me, args)
            If TypeOf e.CellStyle Is DataGridViewCellStyle AndAlso Not TypeOf GridControl.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = args.DisplayText
                e.FormattingApplied = True
            End If
        End Sub

        Public Overrides Sub BeginInit()
            _initializing = True
        End Sub

        Public Overrides Sub EndInit()
            _initializing = False
            ColumnsChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property RowAutoHeight As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
    End Class

    ''' <summary>The table view of a grid.</summary>
    Public Class GridView
        Inherits ColumnView

        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public Property ColumnPanelRowHeight As Integer = -1

        Friend Overrides ReadOnly Property ShowIndicator As Boolean
            Get
                Return OptionsView.ShowIndicator
            End Get
        End Property

        Friend Overrides ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property
    End Class

End Namespace
