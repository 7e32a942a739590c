' Stand-in for DevExpress.XtraGrid: a GridControl (a DataGridView, read-only to itself) shows the
' rows of its main view bound to the view's DataView: a row handle is the row's index in that
' DataView. Cells are edited in place by the editors their repository items make (ColumnEdit, or
' a text, date or check editor after the column's type), laid over the cell as DevExpress does;
' the grid posts the editor's value through the view, which raises CellValueChanged. Summaries
' are shown in a footer under their columns.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class ControlNavigator
        Public Property Margin As Padding
        Public Property AllowDrop As Boolean
    End Class

    Public Class ViewRepositoryCollection
        Inherits List(Of BaseView)
    End Class

    ''' <summary>Shows the main view's rows and columns, edits its cells and passes focus back to it.</summary>
    Public Class GridControl
        Inherits DataGridView

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Private _mainView As BaseView
        Private _dataSource As Object
        Private _footer As GridFooter
        Private _editor As Control
        Private _editRow As Integer
        Private _editColumn As GridColumn
        Private _closing As Boolean
        Private ReadOnly _editors As New Dictionary(Of RepositoryItem, Control)
        Private _paintPass As Integer
        Private ReadOnly _rowStyles As New Dictionary(Of Integer, AppearanceObject)
        Private _rowStylesPass As Integer = -1
        Friend Syncing As Boolean

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public Property MenuManager As Object

        ''' <summary>A key pressed in a cell's editor.</summary>
        Public Event EditorKeyDown As KeyEventHandler
        ''' <summary>A key pressed in the grid; the main view raises its KeyDown too.</summary>
        Public Shadows Event KeyDown As KeyEventHandler

        ''' <summary>
        ''' In this stub the grid derives from the WinForms DataGridView, which DevExpress's
        ''' GridControl does not, so members such as Rows, Columns, CurrentCell and the cell events
        ''' exist on it here that the library's grid lacks.
        ''' </summary>
        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            [ReadOnly] = True
            EnableHeadersVisualStyles = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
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

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                HideEditor()
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.SetDataSource(value)
                Bind()
            End Set
        End Property

        ''' <summary>Rebuilds the shown columns and rows from the main view.</summary>
        Friend Sub Bind()
            Dim view = Me.View
            CloseEditor(True)
            Syncing = True
            Try
                MyBase.DataSource = Nothing
                Columns.Clear()
                If view Is Nothing Then Return
                Dim table = If(view.DataView IsNot Nothing, view.DataView.Table, Nothing)
                For Each column In view.GetShownColumns()
                    Columns.Add(view.CreateShownColumn(column, table))
                Next
                view.ApplyLayout(Me)
                MyBase.DataSource = view.DataView
            Finally
                Syncing = False
            End Try
            view.ShowFocusedRow()
            UpdateFooter()
        End Sub

        ''' <summary>The shown column of a view column; -1 when it is hidden.</summary>
        Friend Function ShownIndexOf(column As GridColumn) As Integer
            For i = 0 To Columns.Count - 1
                If Columns(i).Tag Is column Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If Syncing OrElse View Is Nothing OrElse CurrentCell Is Nothing Then Return
            CloseEditor(True)
            View.FocusFromControl(CurrentCell.RowIndex, TryCast(Columns(CurrentCell.ColumnIndex).Tag, GridColumn))
        End Sub

        ''' <summary>A cell shows its value as the view formats it, in the row's and column's colours.</summary>
        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If View Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim column = TryCast(Columns(e.ColumnIndex).Tag, GridColumn)
            If column Is Nothing Then Return
            If TypeOf Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = RepositoryItemCheckEdit.ToBoolean(View.GetRowCellValue(e.RowIndex, column))
            Else
                e.Value = View.GetDisplayText(e.RowIndex, column)
            End If
            e.FormattingApplied = True
            Dim row = RowStyle(e.RowIndex)
            If row IsNot Nothing Then ApplyStyle(row, e.CellStyle)
            ApplyStyle(column.AppearanceCell, e.CellStyle)
        End Sub

        Private Shared Sub ApplyStyle(a As AppearanceObject, style As DataGridViewCellStyle)
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then style.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then style.ForeColor = a.ForeColor
            If a.Options.UseFont AndAlso a.Font IsNot Nothing Then style.Font = a.Font
        End Sub

        ''' <summary>The row's appearance from the view's RowStyle, asked once per row and paint.</summary>
        Private Function RowStyle(rowHandle As Integer) As AppearanceObject
            If _rowStylesPass <> _paintPass Then
                _rowStyles.Clear()
                _rowStylesPass = _paintPass
            End If
            Dim style As AppearanceObject = Nothing
            If Not _rowStyles.TryGetValue(rowHandle, style) Then
                style = View.GetRowStyle(rowHandle)
                _rowStyles(rowHandle) = style
            End If
            Return style
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _paintPass += 1
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Draws the indicator text (CustomDrawRowIndicator) and the preview line under the row.</summary>
        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            If View Is Nothing Then Return
            If RowHeadersVisible Then
                Dim appearance As AppearanceObject = Nothing
                Dim text = View.GetIndicatorText(e.RowIndex, appearance)
                If text <> "" Then
                    Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or If(appearance.TextOptions.HAlignment = HorzAlignment.Near, TextFormatFlags.Left, TextFormatFlags.Right)
                    TextRenderer.DrawText(e.Graphics, text, Font, New Rectangle(e.RowBounds.Left + 14, e.RowBounds.Top, RowHeadersWidth - 16, e.RowBounds.Height), SystemColors.ControlText, flags)
                End If
            End If
            Dim preview = View.GetPreviewText(e.RowIndex)
            If preview IsNot Nothing Then
                Dim left = e.RowBounds.Left + If(RowHeadersVisible, RowHeadersWidth, 0)
                Dim area As New Rectangle(left + 4, e.RowBounds.Bottom - Font.Height - 3, e.RowBounds.Right - left - 8, Font.Height + 2)
                TextRenderer.DrawText(e.Graphics, preview, Font, area, Color.SteelBlue, TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End If
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub

        ' ---- in-place editing ----

        ''' <summary>The editor open in the focused cell, or Nothing.</summary>
        Friend ReadOnly Property ActiveEditor As Control
            Get
                Return _editor
            End Get
        End Property

        ''' <summary>Opens the focused cell's editor, when the view and the column allow editing.</summary>
        Friend Function ShowEditor() As Boolean
            Dim view = Me.View
            If _editor IsNot Nothing OrElse view Is Nothing Then Return _editor IsNot Nothing
            Dim column = view.FocusedColumn, handle = view.FocusedRowHandle
            Dim shown = ShownIndexOf(column)
            If shown < 0 OrElse Not view.IsValidRowHandle(handle) OrElse handle >= Rows.Count OrElse Not view.CanEditCell(handle, column) Then Return False
            Dim item = view.GetCellItem(handle, column, True)
            If TypeOf item Is RepositoryItemCheckEdit Then Return False
            Dim editor As Control = Nothing
            If Not _editors.TryGetValue(item, editor) Then
                editor = item.CreateEditor()
                editor.Visible = False
                Dim text = TryCast(editor, TextEdit)
                If text IsNot Nothing Then
                    text.InGrid = True
                    text.AutoSize = False
                    text.BorderStyle = BorderStyle.None
                End If
                AddHandler editor.KeyDown, AddressOf EditorKeyDownRelay
                AddHandler editor.Leave, AddressOf EditorLeave
                Dim popup = TryCast(editor, PopupBaseEdit)
                If popup IsNot Nothing Then AddHandler popup.PopupLostFocus, AddressOf EditorLeave
                Controls.Add(editor)
                _editors(item) = editor
            End If
            _editor = editor
            _editRow = handle
            _editColumn = column
            Dim textEditor = TryCast(editor, TextEdit)
            If textEditor IsNot Nothing Then
                textEditor.LoadValue(view.GetRowCellValue(handle, column))
                Dim table = view.DataView.Table
                If TypeOf item Is RepositoryItemTextEdit AndAlso CType(item, RepositoryItemTextEdit).MaxLength = 0 AndAlso table.Columns.Contains(column.FieldName) AndAlso table.Columns(column.FieldName).MaxLength > 0 Then textEditor.MaxLength = table.Columns(column.FieldName).MaxLength
            End If
            PlaceEditor()
            editor.Visible = True
            editor.BringToFront()
            editor.Focus()
            If textEditor IsNot Nothing Then textEditor.SelectAll()
            Return True
        End Function

        Private Sub PlaceEditor()
            If _editor Is Nothing Then Return
            Dim shown = ShownIndexOf(_editColumn)
            If shown < 0 OrElse _editRow >= Rows.Count Then Return
            Dim area = GetCellDisplayRectangle(shown, _editRow, False)
            If area.IsEmpty Then
                _editor.Visible = False
            Else
                _editor.Bounds = New Rectangle(area.Left + 1, area.Top + 1, area.Width - 2, area.Height - 2)
            End If
        End Sub

        ''' <summary>Closes the open editor; with post, its changed value goes to the cell first. False when the value does not fit the column.</summary>
        Friend Function CloseEditor(post As Boolean) As Boolean
            If _editor Is Nothing OrElse _closing Then Return True
            _closing = True
            Try
                Dim editor = _editor
                Dim text = TryCast(editor, TextEdit)
                If post AndAlso text IsNot Nothing AndAlso text.EditModified AndAlso View IsNot Nothing Then
                    Dim value As Object = Nothing
                    If Not View.TryToColumnValue(_editColumn.FieldName, text.EditValue, value) Then
                        System.Media.SystemSounds.Beep.Play()
                        Return False
                    End If
                    text.EditModified = False
                    _editor = Nothing
                    View.SetRowCellValue(_editRow, _editColumn, value)
                End If
                _editor = Nothing
                Dim hadFocus = editor.ContainsFocus
                If hadFocus AndAlso Not Focused Then Focus()
                Dim popup = TryCast(editor, PopupBaseEdit)
                If popup IsNot Nothing Then popup.ClosePopup()
                editor.Visible = False
                Return True
            Finally
                _closing = False
            End Try
        End Function

        ''' <summary>Writes the open editor's changed value to the cell and keeps the editor open.</summary>
        Friend Sub PostEditor()
            Dim text = TryCast(_editor, TextEdit)
            If text Is Nothing OrElse Not text.EditModified OrElse View Is Nothing Then Return
            Dim value As Object = Nothing
            If Not View.TryToColumnValue(_editColumn.FieldName, text.EditValue, value) Then Return
            text.EditModified = False
            View.SetRowCellValue(_editRow, _editColumn, value)
        End Sub

        ''' <summary>Closes the open editor and drops its value.</summary>
        Friend Sub HideEditor()
            CloseEditor(False)
        End Sub

        ''' <summary>A value written to the cell being edited shows in its editor.</summary>
        Friend Sub CellWritten(rowHandle As Integer, column As GridColumn, value As Object)
            Dim text = TryCast(_editor, TextEdit)
            If text IsNot Nothing AndAlso rowHandle = _editRow AndAlso column Is _editColumn Then text.LoadValue(value)
            If rowHandle >= 0 AndAlso rowHandle < Rows.Count Then InvalidateRow(rowHandle)
            If _footer IsNot Nothing Then _footer.Invalidate()
        End Sub

        Private Sub EditorKeyDownRelay(sender As Object, e As KeyEventArgs)
            If Not IsNavigationKey(e.KeyData) Then RaiseEvent EditorKeyDown(Me, e)
        End Sub

        Private Sub EditorLeave(sender As Object, e As EventArgs)
            If sender IsNot _editor Then Return
            Dim popup = TryCast(_editor, PopupBaseEdit)
            If popup IsNot Nothing AndAlso popup.PopupHasMouse() Then Return
            If ContainsFocus AndAlso Not Focused AndAlso Not _editor.ContainsFocus Then Return
            CloseEditor(True)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Dim popup = TryCast(_editor, PopupBaseEdit)
            If popup Is Nothing OrElse Not popup.PopupHasMouse() Then CloseEditor(True)
            MyBase.OnLeave(e)
        End Sub

        Private Shared Function IsNavigationKey(keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Enter, Keys.Tab, Keys.Shift Or Keys.Tab, Keys.Escape, Keys.Up, Keys.Down
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Keys in an open editor: Enter and Tab post and move on, Escape drops the change, Up and
        ''' Down post and move rows. Keys in the grid: KeyDown first, then Enter, Tab, F2 and
        ''' Ctrl+Delete do what DevExpress does.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim view = Me.View
            If view IsNot Nothing AndAlso _editor IsNot Nothing AndAlso _editor.ContainsFocus Then
                If Not IsNavigationKey(keyData) Then Return MyBase.ProcessCmdKey(msg, keyData)
                Dim args As New KeyEventArgs(keyData)
                RaiseEvent EditorKeyDown(Me, args)
                If args.Handled OrElse _editor Is Nothing Then Return True
                Select Case keyData
                    Case Keys.Escape : HideEditor()
                    Case Keys.Enter : If CloseEditor(True) AndAlso view.EnterMovesNextColumn Then view.MoveColumn(1)
                    Case Keys.Tab : If CloseEditor(True) Then view.MoveColumn(1)
                    Case Keys.Shift Or Keys.Tab : If CloseEditor(True) Then view.MoveColumn(-1)
                    Case Keys.Up : If CloseEditor(True) Then view.MoveRow(-1)
                    Case Keys.Down : If CloseEditor(True) Then view.MoveRow(1)
                End Select
                Return True
            End If
            If view IsNot Nothing AndAlso Focused Then
                Select Case keyData
                    Case Keys.Enter, Keys.Tab, Keys.Shift Or Keys.Tab, Keys.F2, Keys.Control Or Keys.Delete
                        Dim args As New KeyEventArgs(keyData)
                        RaiseKeyDown(args)
                        If args.Handled Then Return True
                        Select Case keyData
                            Case Keys.Enter : If view.EnterMovesNextColumn Then view.MoveColumn(1) Else ShowEditor()
                            Case Keys.Tab : If Not view.MoveColumn(1) Then Return MyBase.ProcessCmdKey(msg, keyData)
                            Case Keys.Shift Or Keys.Tab : If Not view.MoveColumn(-1) Then Return MyBase.ProcessCmdKey(msg, keyData)
                            Case Keys.F2 : ShowEditor()
                            Case Keys.Control Or Keys.Delete : view.DeleteFocusedRowAsked()
                        End Select
                        Return True
                    Case Keys.Down
                        If view.FocusedRowHandle = view.RowCount - 1 AndAlso view.AddsRowsAtBottom Then
                            view.AddNewRow()
                            Return True
                        End If
                End Select
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
            If View IsNot Nothing Then View.RaiseKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            RaiseKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>Typing in a cell opens its editor with the typed character.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse _editor IsNot Nothing Then Return
            If ShowEditor() Then
                Dim text = TryCast(_editor, TextEdit)
                If text IsNot Nothing AndAlso Not text.ReadOnly AndAlso Not CType(text, TextBox).ReadOnly Then
                    text.Text = e.KeyChar
                    text.SelectionStart = text.Text.Length
                End If
                e.Handled = True
            End If
        End Sub

        ''' <summary>A click on a cell opens its editor; a click on a check cell turns it over.</summary>
        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If View Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return
            Dim column = TryCast(Columns(e.ColumnIndex).Tag, GridColumn)
            If column Is Nothing OrElse Not View.CanEditCell(e.RowIndex, column) Then Return
            If TypeOf View.GetCellItem(e.RowIndex, column, True) Is RepositoryItemCheckEdit Then
                View.ToggleCheck(e.RowIndex, column)
            Else
                ShowEditor()
            End If
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            CloseEditor(True)
            MyBase.OnColumnHeaderMouseClick(e)
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            PlaceEditor()
            If _footer IsNot Nothing Then _footer.Invalidate()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            Dim column = TryCast(e.Column.Tag, GridColumn)
            If column IsNot Nothing AndAlso Not Syncing Then column.ShownWidth = e.Column.Width
            PlaceEditor()
            If _footer IsNot Nothing Then _footer.Invalidate()
        End Sub

        ' ---- footer ----

        ''' <summary>Shows the footer when the view asks for one and has summaries; it sits under the grid.</summary>
        Friend Sub UpdateFooter()
            Dim wanted = View IsNot Nothing AndAlso View.HasFooter
            If Not wanted Then
                If _footer IsNot Nothing Then
                    _footer.Parent.Controls.Remove(_footer)
                    _footer.Dispose()
                    _footer = Nothing
                End If
                Return
            End If
            If Parent Is Nothing Then Return
            If _footer Is Nothing Then
                _footer = New GridFooter(Me)
                Parent.Controls.Add(_footer)
                If Dock = DockStyle.Fill Then
                    _footer.Dock = DockStyle.Bottom
                    Dim index = Parent.Controls.GetChildIndex(Me)
                    Parent.Controls.SetChildIndex(_footer, index)
                    Parent.Controls.SetChildIndex(Me, index)
                Else
                    Height -= _footer.Height
                    _footer.Bounds = New Rectangle(Left, Bottom, Width, _footer.Height)
                    _footer.Anchor = (Anchor And Not AnchorStyles.Top) Or AnchorStyles.Bottom
                End If
            End If
            _footer.Invalidate()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If _footer Is Nothing Then UpdateFooter()
        End Sub

        ''' <summary>The sums, counts... of the view's summaries, each under its column.</summary>
        Private Class GridFooter
            Inherits Control
            Private ReadOnly _grid As GridControl

            Public Sub New(grid As GridControl)
                _grid = grid
                SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
                SetStyle(ControlStyles.Selectable, False)
                BackColor = SystemColors.Control
                Height = grid.Font.Height + 10
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
                Dim view = _grid.View
                If view Is Nothing Then Return
                For i = 0 To _grid.Columns.Count - 1
                    Dim column = TryCast(_grid.Columns(i).Tag, GridColumn)
                    If column Is Nothing OrElse column.Summary.Count = 0 Then Continue For
                    Dim area = _grid.GetColumnDisplayRectangle(i, False)
                    If area.Width <= 0 Then Continue For
                    Dim x = area.Left + _grid.Left - Left
                    TextRenderer.DrawText(e.Graphics, view.GetSummaryText(column), Font, New Rectangle(x + 2, 2, area.Width - 4, Height - 4), SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Next
            End Sub
        End Class
    End Class

    Public Class GridSummaryItem
        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
            Me.New(DevExpress.Data.SummaryItemType.None, "", "")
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
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    ''' <summary>A column of a view, bound to its DataSource by FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Private _visible As Boolean
        Private _visibleIndex As Integer = -1
        Private _caption As String = ""
        Private _width As Integer = 75
        Private _columnEdit As RepositoryItem

        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property MinWidth As Integer
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property View As ColumnView
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        ''' <summary>The width the person gave the shown column (kept without rebuilding the grid).</summary>
        Friend WriteOnly Property ShownWidth As Integer
            Set(value As Integer)
                _width = value
            End Set
        End Property

        ''' <summary>The repository item whose editor edits (and whose format shows) the column's cells.</summary>
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If value AndAlso _visibleIndex < 0 AndAlso View IsNot Nothing Then _visibleIndex = View.Columns.Where(Function(c) c.Visible).Count
                If Not value Then _visibleIndex = -1
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub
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
