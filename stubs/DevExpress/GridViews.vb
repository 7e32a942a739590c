' Stand-in for DevExpress.XtraGrid.Views (.Base, .Grid, .BandedGrid): the views of a grid. A
' ColumnView works over the DataView of its DataSource: a row handle is the row's index in that
' DataView; values are read and written through it, and every write through the view raises
' CellValueChanged. A GridView adds the table settings and the events that style and number its
' rows; a BandedGridView groups its columns in bands and shows them band after band.
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid control.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _gridControl As GridControl
        Public Property Name As String = ""
        Public Property Tag As Object

        ''' <summary>A key pressed while the view's grid has the focus.</summary>
        Public Event KeyDown As KeyEventHandler

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                _gridControl = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        ''' <summary>True when this view is the one its grid shows.</summary>
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _gridControl IsNot Nothing AndAlso _gridControl.MainView Is Me
            End Get
        End Property

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        ''' <summary>Gives the view's grid the focus.</summary>
        Public Sub Focus()
            If _gridControl IsNot Nothing AndAlso _gridControl.CanFocus Then _gridControl.Focus()
        End Sub

        Friend MustOverride Sub SetDataSource(value As Object)

        Public MustOverride Sub BeginInit() Implements ISupportInitialize.BeginInit

        Public MustOverride Sub EndInit() Implements ISupportInitialize.EndInit
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property OldValue As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.New(rowHandle, column, value, Nothing)
        End Sub
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object, oldValue As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
            Me.OldValue = oldValue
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

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    ''' <summary>
    ''' A view with columns over a DataView. Handles are indexes into the DataView; values are read
    ''' and written through it, and every write raises CellValueChanged.
    ''' </summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private _focusedRowHandle As Integer = GridControl.InvalidRowHandle
        Private _focusedColumn As GridColumn
        Private _initializing As Boolean
        Private ReadOnly _defaultItems As New Dictionary(Of GridColumn, RepositoryItem)
        Private _changingRows As Boolean
        Friend DataView As DataView

        Public ReadOnly Property Columns As GridColumnCollection

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event RowDeleting As DevExpress.Data.RowDeletingEventHandler
        Public Event RowDeleted As DevExpress.Data.RowDeletedEventHandler
        Public Event InitNewRow As InitNewRowEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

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
            If DataView IsNot Nothing Then RemoveHandler DataView.ListChanged, AddressOf DataChanged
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
            If DataView IsNot Nothing Then AddHandler DataView.ListChanged, AddressOf DataChanged
            _focusedRowHandle = If(RowCount > 0, 0, GridControl.InvalidRowHandle)
            RaiseFocusChanged(previous)
        End Sub

        ''' <summary>Rows came or went in the data source: the footer follows, and focus stays on a row that exists.</summary>
        Private Sub DataChanged(sender As Object, e As ListChangedEventArgs)
            If IsShown Then GridControl.UpdateFooter()
            If _changingRows OrElse _focusedRowHandle < RowCount OrElse _focusedRowHandle < 0 Then Return
            Dim previous = _focusedRowHandle
            _focusedRowHandle = If(RowCount > 0, RowCount - 1, GridControl.InvalidRowHandle)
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
            Return DataView(rowHandle).Row(fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focusedRowHandle, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(_focusedRowHandle, column)
        End Function

        ''' <summary>The text a cell shows: its editor's text for the value (a lookup's display text), or the column's format, then CustomColumnDisplayText.</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return GetDisplayText(rowHandle, column)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, Columns.ColumnByFieldName(fieldName))
        End Function

        Friend Function GetDisplayText(rowHandle As Integer, column As GridColumn) As String
            Dim value = GetRowCellValue(rowHandle, column)
            Dim item = GetCellItem(rowHandle, column, False)
            Dim text As String
            If column.DisplayFormat.FormatType <> FormatType.None AndAlso column.DisplayFormat.FormatString <> "" AndAlso Not TypeOf item Is RepositoryItemLookUpEditBase Then
                text = column.DisplayFormat.GetDisplayText(value)
            Else
                text = item.GetDisplayText(value)
            End If
            Dim listIndex = If(IsValidRowHandle(rowHandle), DataView.Table.Rows.IndexOf(DataView(rowHandle).Row), rowHandle)
            Dim args As New CustomColumnDisplayTextEventArgs(column, value, listIndex, text)
            RaiseEvent CustomColumnDisplayText(Me, args)
            Return args.DisplayText
        End Function

        ''' <summary>
        ''' Writes a cell and raises CellValueChanged. As in DevExpress, it does nothing for an invalid
        ''' handle or a field that no column of the view shows. The value is converted to the
        ''' column's type (text is read in the current culture; empty text is DBNull).
        ''' </summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim column = Columns.ColumnByFieldName(fieldName)
            If column Is Nothing OrElse Not IsValidRowHandle(rowHandle) OrElse Not DataView.Table.Columns.Contains(fieldName) Then Return
            Dim stored As Object = Nothing
            If Not TryToColumnValue(fieldName, value, stored) Then stored = value
            Dim row = DataView(rowHandle).Row
            Dim old = row(fieldName)
            row(fieldName) = stored
            RaiseCellValueChanged(rowHandle, column, row(fieldName), old)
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

        ''' <summary>The value as the column's type stores it; False when it cannot be.</summary>
        Friend Function TryToColumnValue(fieldName As String, value As Object, ByRef result As Object) As Boolean
            result = If(value, DBNull.Value)
            If DataView Is Nothing OrElse Not DataView.Table.Columns.Contains(fieldName) OrElse IsDBNull(result) Then Return True
            Dim type = DataView.Table.Columns(fieldName).DataType
            If type.IsInstanceOfType(value) OrElse type Is GetType(Object) Then Return True
            Dim text = TryCast(value, String)
            If text IsNot Nothing AndAlso text.Trim = "" AndAlso type IsNot GetType(String) Then
                result = DBNull.Value
                Return True
            End If
            Try
                If text IsNot Nothing AndAlso (type Is GetType(Decimal) OrElse type Is GetType(Double) OrElse type Is GetType(Single)) Then
                    result = Convert.ChangeType(Decimal.Parse(text.Trim, NumberStyles.Number, CultureInfo.CurrentCulture), type, CultureInfo.CurrentCulture)
                ElseIf text IsNot Nothing AndAlso type Is GetType(Boolean) Then
                    result = RepositoryItemCheckEdit.ToBoolean(text)
                ElseIf type Is GetType(Boolean) Then
                    result = RepositoryItemCheckEdit.ToBoolean(value)
                Else
                    result = Convert.ChangeType(value, type, CultureInfo.CurrentCulture)
                End If
                Return True
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function

        Friend Sub RaiseCellValueChanged(rowHandle As Integer, column As GridColumn, value As Object, oldValue As Object)
            If IsShown Then GridControl.CellWritten(rowHandle, column, value)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value, oldValue))
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Return _focusedRowHandle
            End Get
            Set(value As Integer)
                If value = _focusedRowHandle Then Return
                If IsShown AndAlso Not GridControl.CloseEditor(True) Then Return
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
                If value IsNot _focusedColumn AndAlso IsShown AndAlso Not GridControl.CloseEditor(True) Then Return
                _focusedColumn = value
                ShowFocusedRow()
            End Set
        End Property

        ''' <summary>The shown columns, in the order they are shown.</summary>
        Public ReadOnly Property VisibleColumns As ObjectModel.ReadOnlyCollection(Of GridColumn)
            Get
                Return GetShownColumns().ToList.AsReadOnly
            End Get
        End Property

        Friend Overridable Function GetShownColumns() As IEnumerable(Of GridColumn)
            Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList
        End Function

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
            If Not IsShown OrElse grid.Columns.Count = 0 Then Return
            grid.Syncing = True
            Try
                If Not IsValidRowHandle(_focusedRowHandle) OrElse _focusedRowHandle >= grid.Rows.Count Then
                    grid.CurrentCell = Nothing
                    Return
                End If
                Dim index = Math.Max(0, grid.ShownIndexOf(_focusedColumn))
                grid.CurrentCell = grid.Rows(_focusedRowHandle).Cells(index)
            Finally
                grid.Syncing = False
            End Try
        End Sub

        ''' <summary>Moves the focus to the next (or previous) shown column, across rows; False at either end.</summary>
        Friend Function MoveColumn(delta As Integer) As Boolean
            Dim shown = GetShownColumns().Where(Function(c) c.OptionsColumn.AllowFocus).ToList
            If shown.Count = 0 OrElse Not IsValidRowHandle(_focusedRowHandle) Then Return False
            Dim index = shown.IndexOf(_focusedColumn) + delta
            Dim row = _focusedRowHandle
            If index >= shown.Count Then
                If row + 1 >= RowCount Then Return False
                row += 1
                index = 0
            ElseIf index < 0 Then
                If row = 0 Then Return False
                row -= 1
                index = shown.Count - 1
            End If
            FocusedColumn = shown(index)
            FocusedRowHandle = row
            Return True
        End Function

        Friend Sub MoveRow(delta As Integer)
            If delta > 0 AndAlso _focusedRowHandle = RowCount - 1 AndAlso AddsRowsAtBottom Then
                AddNewRow()
            ElseIf RowCount > 0 Then
                FocusedRowHandle = Math.Max(0, Math.Min(RowCount - 1, _focusedRowHandle + delta))
            End If
        End Sub

        Public Sub MoveFirst()
            If RowCount > 0 Then FocusedRowHandle = 0
        End Sub

        Public Sub MovePrev()
            If _focusedRowHandle > 0 Then FocusedRowHandle = _focusedRowHandle - 1
        End Sub

        Public Sub MoveNext()
            If _focusedRowHandle < RowCount - 1 Then FocusedRowHandle = _focusedRowHandle + 1
        End Sub

        Public Sub MoveLast()
            If RowCount > 0 Then FocusedRowHandle = RowCount - 1
        End Sub

        ''' <summary>The selected rows: the focused one (a row at a time is selected).</summary>
        Public Function GetSelectedRows() As Integer()
            Return If(IsValidRowHandle(_focusedRowHandle), {_focusedRowHandle}, New Integer() {})
        End Function

        ''' <summary>Adds a row to the data source, focuses it and raises InitNewRow.</summary>
        Public Sub AddNewRow()
            If DataView Is Nothing Then Return
            If IsShown AndAlso Not GridControl.CloseEditor(True) Then Return
            Dim row = DataView.Table.NewRow()
            _changingRows = True
            Try
                DataView.Table.Rows.Add(row)
            Finally
                _changingRows = False
            End Try
            ' The row is added to the table at once, and its handle is its index in the DataView.
            ' In DevExpress, a row added by AddNewRow has the handle GridControl.NewItemRowHandle
            ' until it is committed, and InitNewRow gets that handle.
            Dim handle = -1
            For i = DataView.Count - 1 To 0 Step -1
                If DataView(i).Row Is row Then
                    handle = i
                    Exit For
                End If
            Next
            If handle < 0 Then Return
            FocusedRowHandle = handle
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(handle))
        End Sub

        ''' <summary>Deletes a row after RowDeleting (which can cancel), then raises RowDeleted.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            If Not IsValidRowHandle(rowHandle) Then Return
            If IsShown Then GridControl.HideEditor()
            Dim rowView = DataView(rowHandle)
            Dim listIndex = DataView.Table.Rows.IndexOf(rowView.Row)
            Dim deleting As New DevExpress.Data.RowDeletingEventArgs(rowHandle, listIndex, rowView)
            RaiseEvent RowDeleting(Me, deleting)
            If deleting.Cancel Then Return
            Dim row = rowView.Row
            _changingRows = True
            Try
                row.Delete()
            Finally
                _changingRows = False
            End Try
            RaiseEvent RowDeleted(Me, New DevExpress.Data.RowDeletedEventArgs(rowHandle, listIndex, rowView))
            Dim previous = _focusedRowHandle
            If _focusedRowHandle >= RowCount Then _focusedRowHandle = If(RowCount > 0, RowCount - 1, GridControl.InvalidRowHandle)
            ShowFocusedRow()
            RaiseFocusChanged(previous)
        End Sub

        ''' <summary>Ctrl+Delete: deletes the focused row once the person agrees.</summary>
        Friend Sub DeleteFocusedRowAsked()
            If Not Editable OrElse Not AllowsDeleting OrElse Not IsValidRowHandle(_focusedRowHandle) Then Return
            If MessageBox.Show("Kayıt silinsin mi?", "Onay", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then DeleteRow(_focusedRowHandle)
        End Sub

        ' ---- editing ----

        Public Sub ShowEditor()
            If IsShown Then
                Focus()
                GridControl.ShowEditor()
            End If
        End Sub

        Public Sub HideEditor()
            If IsShown Then GridControl.HideEditor()
        End Sub

        Public Sub CloseEditor()
            If IsShown Then GridControl.CloseEditor(True)
        End Sub

        Public Function PostEditor() As Boolean
            If IsShown Then GridControl.PostEditor()
            ' Always True here, even when no editor is open. In DevExpress, PostEditor returns
            ' False when the editor's value fails validation and is not posted.
            Return True
        End Function

        ''' <summary>The editor open in the focused cell, or Nothing.</summary>
        Public ReadOnly Property ActiveEditor As Control
            Get
                Return If(IsShown, GridControl.ActiveEditor, Nothing)
            End Get
        End Property

        ''' <summary>Ends the pending edit of the focused row's data (the grid writes each cell at once).</summary>
        Public Function UpdateCurrentRow() As Boolean
            CloseEditor()
            Dim row = GetFocusedDataRow()
            If row IsNot Nothing AndAlso row.HasVersion(DataRowVersion.Proposed) Then row.EndEdit()
            ' Always True here. DevExpress returns False when validating the row fails and the row
            ' stays in edit.
            Return True
        End Function

        Friend Overridable ReadOnly Property Editable As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overridable ReadOnly Property AllowsDeleting As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overridable ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overridable ReadOnly Property AddsRowsAtBottom As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Function CanEditCell(rowHandle As Integer, column As GridColumn) As Boolean
            Return Editable AndAlso column IsNot Nothing AndAlso column.OptionsColumn.AllowEdit AndAlso column.OptionsColumn.AllowFocus AndAlso Not column.OptionsColumn.ReadOnly AndAlso IsValidRowHandle(rowHandle) AndAlso Not GetCellItem(rowHandle, column, True).ReadOnly
        End Function

        ''' <summary>The repository item of a cell: ColumnEdit, or one after the column's type.</summary>
        Friend Overridable Function GetCellItem(rowHandle As Integer, column As GridColumn, forEditing As Boolean) As RepositoryItem
            If column.ColumnEdit IsNot Nothing Then Return column.ColumnEdit
            Dim item As RepositoryItem = Nothing
            If _defaultItems.TryGetValue(column, item) Then Return item
            Dim type = If(DataView IsNot Nothing AndAlso DataView.Table.Columns.Contains(column.FieldName), DataView.Table.Columns(column.FieldName).DataType, GetType(String))
            If type Is GetType(Boolean) Then
                item = New RepositoryItemCheckEdit
            ElseIf type Is GetType(Date) Then
                item = New RepositoryItemDateEdit
            Else
                item = New RepositoryItemTextEdit
            End If
            _defaultItems(column) = item
            Return item
        End Function

        ''' <summary>Turns a check cell over and raises the check item's CheckedChanged.</summary>
        Friend Sub ToggleCheck(rowHandle As Integer, column As GridColumn)
            Dim item = TryCast(GetCellItem(rowHandle, column, True), RepositoryItemCheckEdit)
            Dim value = Not RepositoryItemCheckEdit.ToBoolean(GetRowCellValue(rowHandle, column))
            FocusedColumn = column
            SetRowCellValue(rowHandle, column, value)
            If item IsNot Nothing Then item.RaiseCheckedChanged(New DevExpress.XtraEditors.CheckEdit With {.Checked = value}, EventArgs.Empty)
        End Sub

        ' ---- painting ----

        ''' <summary>The row's own appearance (RowStyle), or Nothing.</summary>
        Friend Overridable Function GetRowStyle(rowHandle As Integer) As AppearanceObject
            Return Nothing
        End Function

        ''' <summary>The text of the row's indicator cell (CustomDrawRowIndicator).</summary>
        Friend Overridable Function GetIndicatorText(rowHandle As Integer, ByRef appearance As AppearanceObject) As String
            appearance = New AppearanceObject
            Return ""
        End Function

        ''' <summary>The preview text under the row, or Nothing when the view shows none.</summary>
        Friend Overridable Function GetPreviewText(rowHandle As Integer) As String
            Return Nothing
        End Function

        Friend Overridable ReadOnly Property HasFooter As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The footer text of a column: each of its summaries worked out over the rows.</summary>
        Friend Function GetSummaryText(column As GridColumn) As String
            Dim parts As New List(Of String)
            For Each item In column.Summary
                Dim field = If(item.FieldName <> "", item.FieldName, column.FieldName)
                Dim value = ComputeSummary(item.SummaryType, field)
                If value Is Nothing Then Continue For
                Dim format = If(item.DisplayFormat <> "", If(item.DisplayFormat.Contains("{"), item.DisplayFormat, "{0:" & item.DisplayFormat & "}"), "{0}")
                Try
                    parts.Add(String.Format(CultureInfo.CurrentCulture, format, value))
                Catch ex As FormatException
                    parts.Add(value.ToString)
                End Try
            Next
            Return String.Join(" ", parts)
        End Function

        Private Function ComputeSummary(type As DevExpress.Data.SummaryItemType, field As String) As Object
            If DataView Is Nothing Then Return Nothing
            If type = DevExpress.Data.SummaryItemType.Count Then Return RowCount
            If Not DataView.Table.Columns.Contains(field) Then Return Nothing
            Dim values As New List(Of Decimal)
            For Each row As DataRowView In DataView
                Dim v = row.Row(field)
                Dim d As Decimal
                If Not IsDBNull(v) AndAlso Decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then values.Add(d)
            Next
            Select Case type
                Case DevExpress.Data.SummaryItemType.Sum : Return values.Sum
                Case DevExpress.Data.SummaryItemType.Min : Return If(values.Count > 0, CObj(values.Min), Nothing)
                Case DevExpress.Data.SummaryItemType.Max : Return If(values.Count > 0, CObj(values.Max), Nothing)
                Case DevExpress.Data.SummaryItemType.Average : Return If(values.Count > 0, CObj(values.Average), Nothing)
                Case Else : Return Nothing
            End Select
        End Function

        ' ---- layout ----

        Friend Sub ColumnsChanged()
            If Not _initializing AndAlso IsShown Then GridControl.Bind()
        End Sub

        ''' <summary>The shown column for a view column: a check box for true/false values, else text.</summary>
        Friend Overridable Function CreateShownColumn(column As GridColumn, table As DataTable) As DataGridViewColumn
            Dim shown As DataGridViewColumn
            Dim bound = table IsNot Nothing AndAlso table.Columns.Contains(column.FieldName)
            If TypeOf column.ColumnEdit Is RepositoryItemCheckEdit OrElse (column.ColumnEdit Is Nothing AndAlso bound AndAlso table.Columns(column.FieldName).DataType Is GetType(Boolean)) Then
                shown = New DataGridViewCheckBoxColumn
            Else
                shown = New DataGridViewTextBoxColumn
            End If
            If bound Then shown.DataPropertyName = column.FieldName
            shown.Name = column.Name
            shown.HeaderText = column.Caption
            shown.ToolTipText = column.ToolTip
            shown.Width = Math.Max(column.Width, Math.Max(column.MinWidth, 5))
            shown.MinimumWidth = Math.Max(column.MinWidth, 5)
            shown.Tag = column
            Dim header = column.AppearanceHeader
            If header.Options.UseFont AndAlso header.Font IsNot Nothing Then shown.HeaderCell.Style.Font = header.Font
            If header.Options.UseForeColor AndAlso Not header.ForeColor.IsEmpty Then shown.HeaderCell.Style.ForeColor = header.ForeColor
            If header.Options.UseBackColor AndAlso Not header.BackColor.IsEmpty Then shown.HeaderCell.Style.BackColor = header.BackColor
            If header.Options.UseTextOptions Then shown.HeaderCell.Style.Alignment = ToCellAlignment(header.TextOptions.HAlignment)
            If IsNumericColumn(column, table) Then shown.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Return shown
        End Function

        Private Shared Function IsNumericColumn(column As GridColumn, table As DataTable) As Boolean
            If table Is Nothing OrElse Not table.Columns.Contains(column.FieldName) Then Return False
            Dim t = table.Columns(column.FieldName).DataType
            Return t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short)
        End Function

        Friend Shared Function ToCellAlignment(h As HorzAlignment) As DataGridViewContentAlignment
            Select Case h
                Case HorzAlignment.Far : Return DataGridViewContentAlignment.MiddleRight
                Case HorzAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

        ''' <summary>Gives the shown grid the view's settings (indicator, heights, colours...).</summary>
        Friend Overridable Sub ApplyLayout(grid As GridControl)
            grid.RowHeadersVisible = False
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

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFixedGroups As DefaultBoolean = DefaultBoolean.Default
        Public Property SummariesIgnoreNullValues As Boolean
    End Class

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property RowAutoHeight As Boolean
        Public Property ShowFooter As Boolean
        ''' <summary>
        ''' Not read by this stub, which never shows a group panel. DevExpress shows the group panel
        ''' above the column headers while this is True, which is its default.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Private _showPreview As Boolean
        ''' <summary>Raised when a setting that changes the rows' layout changes.</summary>
        Friend Event LayoutChanged As Action

        ''' <summary>Changing it lays the rows out again at once.</summary>
        Public Property ShowPreview As Boolean
            Get
                Return _showPreview
            End Get
            Set(value As Boolean)
                If value = _showPreview Then Return
                _showPreview = value
                RaiseEvent LayoutChanged()
            End Set
        End Property
        Public Property ShowPreviewRowLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
    End Class

    Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
    End Class

    Public Class GridOptionsLayout
        Public Property StoreAppearance As Boolean
        Public Property StoreFormatRules As Boolean
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowConditionalFormattingItem As Boolean
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Class GridOptionsPrint
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ExpandAllDetails As Boolean
        Public Property PrintPreview As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    ''' <summary>What is being drawn in the row indicator; DisplayText is drawn there.</summary>
    Public Class IndicatorObjectInfoArgs
        Public Property DisplayText As String = ""
        Public ReadOnly Property IsRowIndicator As Boolean
        Public Property ImageIndex As Integer = -1
        Friend Sub New(isRowIndicator As Boolean)
            Me.IsRowIndicator = isRowIndicator
        End Sub
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As IndicatorObjectInfoArgs
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Handled As Boolean
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
            Info = New IndicatorObjectInfoArgs(True)
        End Sub
    End Class

    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property RepositoryItem As RepositoryItem
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, repositoryItem As RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.RepositoryItem = repositoryItem
        End Sub
    End Class

    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    ''' <summary>The table view of a grid.</summary>
    Public Class GridView
        Inherits Base.ColumnView

        Private _previewFieldName As String = ""
        Private _customization As Form
        Private ReadOnly _appearance As GridViewAppearances

        Public Sub New()
            _appearance = CreateAppearances()
            AddHandler OptionsView.LayoutChanged, AddressOf ColumnsChanged
        End Sub

        Friend Overridable Function CreateAppearances() As GridViewAppearances
            Return New GridViewAppearances
        End Function

        Public ReadOnly Property Appearance As GridViewAppearances
            Get
                Return _appearance
            End Get
        End Property
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsFind As New GridOptionsFind
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property IndicatorWidth As Integer = -1
        Public Property RowHeight As Integer = -1
        Public Property RowSeparatorHeight As Integer
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property CustomizationFormBounds As Rectangle

        Public Event RowStyle As RowStyleEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event CustomRowCellEditForEditing As CustomRowCellEditEventHandler

        ''' <summary>The field whose text shows under each row when ShowPreview is on.</summary>
        Public Property PreviewFieldName As String
            Get
                Return _previewFieldName
            End Get
            Set(value As String)
                _previewFieldName = If(value, "")
            End Set
        End Property

        Friend Overrides ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Friend Overrides ReadOnly Property AllowsDeleting As Boolean
            Get
                Return OptionsBehavior.AllowDeleteRows <> DefaultBoolean.False
            End Get
        End Property

        Friend Overrides ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return OptionsNavigation.EnterMoveNextColumn
            End Get
        End Property

        Friend Overrides ReadOnly Property AddsRowsAtBottom As Boolean
            Get
                ' Top counts here as well, so the new row still goes after the last row. In
                ' DevExpress, Top puts the new item row above the data rows.
                Return Editable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False
            End Get
        End Property

        Friend Overrides ReadOnly Property HasFooter As Boolean
            Get
                ' The stub shows a footer only when some column has a summary. DevExpress shows
                ' the footer panel whenever ShowFooter is on, even if no column has a summary.
                Return OptionsView.ShowFooter AndAlso Columns.Any(Function(c) c.Summary.Count > 0)
            End Get
        End Property

        ''' <summary>CustomRowCellEdit (and, for editing, CustomRowCellEditForEditing) may choose another item.</summary>
        Friend Overrides Function GetCellItem(rowHandle As Integer, column As GridColumn, forEditing As Boolean) As RepositoryItem
            Dim item = MyBase.GetCellItem(rowHandle, column, forEditing)
            Dim args As New CustomRowCellEditEventArgs(rowHandle, column, GetRowCellValue(rowHandle, column), item)
            RaiseEvent CustomRowCellEdit(Me, args)
            If forEditing Then RaiseEvent CustomRowCellEditForEditing(Me, args)
            Return If(args.RepositoryItem, item)
        End Function

        Friend Overrides Function GetRowStyle(rowHandle As Integer) As AppearanceObject
            Dim appearance As New AppearanceObject
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, appearance))
            Return appearance
        End Function

        Friend Overrides Function GetIndicatorText(rowHandle As Integer, ByRef appearance As AppearanceObject) As String
            Dim args As New RowIndicatorCustomDrawEventArgs(rowHandle)
            RaiseEvent CustomDrawRowIndicator(Me, args)
            appearance = args.Appearance
            Return args.Info.DisplayText
        End Function

        Friend Overrides Function GetPreviewText(rowHandle As Integer) As String
            If Not OptionsView.ShowPreview OrElse _previewFieldName = "" Then Return Nothing
            Dim value = GetRowCellValue(rowHandle, _previewFieldName)
            Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString)
        End Function

        Friend Overrides Sub ApplyLayout(grid As GridControl)
            grid.RowHeadersVisible = OptionsView.ShowIndicator
            If IndicatorWidth > 0 Then grid.RowHeadersWidth = Math.Max(IndicatorWidth, 20)
            grid.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            ' Columns that fill the width never scroll sideways (as in the real grid); with a
            ' horizontal bar as well, Mono's grid can show and hide its bars on every paint.
            grid.ScrollBars = If(OptionsView.ColumnAutoWidth, ScrollBars.Vertical, ScrollBars.Both)
            If ColumnPanelRowHeight > 0 Then
                grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
                grid.ColumnHeadersHeight = ColumnPanelRowHeight
            ElseIf OptionsView.ColumnHeaderAutoHeight = DefaultBoolean.True Then
                grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            End If
            Dim previewHeight = If(OptionsView.ShowPreview AndAlso _previewFieldName <> "", grid.Font.Height + 4, 0)
            grid.RowTemplate.Height = If(RowHeight > 0, RowHeight, grid.Font.Height + 9) + previewHeight
            grid.DefaultCellStyle.Padding = New Padding(0, 0, 0, previewHeight)
            grid.DefaultCellStyle.Alignment = If(previewHeight > 0, DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.MiddleLeft)
            grid.SelectionMode = If(Editable AndAlso FocusRectStyle <> DrawFocusRectStyle.RowFullFocus, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            grid.BorderStyle = If(BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            Dim header = Appearance.HeaderPanel
            If header.Options.UseFont AndAlso header.Font IsNot Nothing Then grid.ColumnHeadersDefaultCellStyle.Font = header.Font
            If header.Options.UseForeColor AndAlso Not header.ForeColor.IsEmpty Then grid.ColumnHeadersDefaultCellStyle.ForeColor = header.ForeColor
            If header.Options.UseTextOptions Then grid.ColumnHeadersDefaultCellStyle.Alignment = ToCellAlignment(header.TextOptions.HAlignment)
            grid.AlternatingRowsDefaultCellStyle.BackColor = If(OptionsView.EnableAppearanceOddRow AndAlso Appearance.OddRow.Options.UseBackColor, Appearance.OddRow.BackColor, Color.Empty)
            For Each shown As DataGridViewColumn In grid.Columns
                shown.SortMode = If(OptionsCustomization.AllowSort, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                If OptionsView.ShowPreview AndAlso _previewFieldName <> "" Then shown.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            Next
        End Sub

        ''' <summary>Widens each shown column to its content.</summary>
        Public Sub BestFitColumns()
            If Not IsShown Then Return
            Dim grid = GridControl
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            grid.ScrollBars = ScrollBars.Both
            grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        ''' <summary>Rows are never grouped here, so every row is shown: this makes sure the focused one is in sight.</summary>
        Public Sub ExpandAllGroups()
            ShowFocusedRow()
        End Sub

        Public Sub ClearColumnsFilter()
            ' The stub clears RowFilter on the DataView itself, and every other user of that
            ' DataView (such as a table's DefaultView) sees the change. DevExpress clears only the
            ' view's own column filter and leaves the data source's RowFilter as it was.
            If DataView IsNot Nothing Then DataView.RowFilter = ""
        End Sub

        Public Sub ClearFindFilter()
            ' As in ClearColumnsFilter, the stub clears the DataView's RowFilter. DevExpress
            ' clears only the text of the find panel.
            If DataView IsNot Nothing Then DataView.RowFilter = ""
        End Sub

        ''' <summary>Opens the column chooser: a list of the columns to tick on or off.</summary>
        Public Sub ShowCustomization()
            If _customization IsNot Nothing AndAlso Not _customization.IsDisposed Then
                _customization.Activate()
                Return
            End If
            Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .IntegralHeight = False}
            Dim choices = Columns.Where(Function(c) c.OptionsColumn.ShowInCustomizationForm).ToList
            For Each c In choices
                list.Items.Add(If(c.Caption <> "", c.Caption, c.FieldName), c.Visible)
            Next
            AddHandler list.ItemCheck, Sub(s, e) choices(e.Index).Visible = (e.NewValue = CheckState.Checked)
            _customization = New Form With {.Text = "Sütun Seçimi", .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual}
            _customization.Bounds = If(CustomizationFormBounds.Width > 0, CustomizationFormBounds, New Rectangle(Control.MousePosition, New Size(250, 400)))
            _customization.Controls.Add(list)
            _customization.Show(If(GridControl IsNot Nothing, GridControl.FindForm(), Nothing))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridViewAppearances
        Inherits GridViewAppearances
        Public ReadOnly Property BandPanel As New AppearanceObject
    End Class

    ''' <summary>A column of a banded view.</summary>
    Public Class BandedGridColumn
        Inherits GridColumn
        Public Property OwnerBand As GridBand
    End Class

    Public Class BandedGridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)

        Private ReadOnly _band As GridBand

        Friend Sub New(band As GridBand)
            _band = band
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            MyBase.InsertItem(index, item)
            item.OwnerBand = _band
        End Sub
    End Class

    ''' <summary>A header over a group of columns; its columns are shown together.</summary>
    Public Class GridBand
        Inherits Component
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property VisibleIndex As Integer
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Public ReadOnly Property Columns As BandedGridColumnCollection

        Public Sub New()
            Columns = New BandedGridColumnCollection(Me)
        End Sub
    End Class

    Public Class GridBandCollection
        Inherits List(Of GridBand)
    End Class

    ''' <summary>A grid view whose columns are grouped in bands: shown band after band.</summary>
    Public Class BandedGridView
        Inherits GridView

        Public ReadOnly Property Bands As New GridBandCollection

        Friend Overrides Function CreateAppearances() As GridViewAppearances
            Return New BandedGridViewAppearances
        End Function

        Public Shadows ReadOnly Property Appearance As BandedGridViewAppearances
            Get
                Return CType(MyBase.Appearance, BandedGridViewAppearances)
            End Get
        End Property

        ''' <summary>The columns of the visible bands in band order (each band's in its own order), then columns in no band.</summary>
        Friend Overrides Function GetShownColumns() As IEnumerable(Of GridColumn)
            Dim result As New List(Of GridColumn)
            For Each band In Bands.Where(Function(b) b.Visible).OrderBy(Function(b) b.VisibleIndex)
                result.AddRange(band.Columns.Where(Function(c) c.Visible AndAlso Columns.Contains(c)).Select(Function(c, i) New With {c, i}).OrderBy(Function(x) If(x.c.VisibleIndex >= 0, x.c.VisibleIndex, Integer.MaxValue)).ThenBy(Function(x) x.i).Select(Function(x) CType(x.c, GridColumn)))
            Next
            result.AddRange(MyBase.GetShownColumns().Where(Function(c) Not result.Contains(c) AndAlso (TryCast(c, BandedGridColumn)?.OwnerBand Is Nothing)))
            Return result
        End Function

        Friend Overrides Function CreateShownColumn(column As GridColumn, table As DataTable) As DataGridViewColumn
            Dim shown = MyBase.CreateShownColumn(column, table)
            Dim band = TryCast(column, BandedGridColumn)?.OwnerBand
            ' The stub draws no band header row, so a band's caption shows only in its columns'
            ' tooltips. DevExpress draws band captions in a panel above their columns.
            If band IsNot Nothing AndAlso band.Caption <> "" Then shown.ToolTipText = band.Caption & If(shown.ToolTipText <> "", " - " & shown.ToolTipText, "")
            Return shown
        End Function
    End Class

End Namespace
