' Stand-in for the drop-down editors of DevExpress.XtraEditors: ComboBoxEdit, LookUpEdit, DateEdit
' and CalcEdit. Each is a ButtonEdit whose first button (or F4, Alt+Down) opens its drop-down: a
' list, a month calendar or a calculator (all drawn here, none takes the focus from the text), shown on the editor's form just below the editor. The
' keys Up, Down, Enter and Escape work the open list while the text keeps the focus.
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A ButtonEdit with a drop-down that its first button opens and closes.</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit

        Private _popup As Control

        ''' <summary>Raised when the drop-down closed because the focus went elsewhere.</summary>
        Friend Event PopupLostFocus As EventHandler

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function

        Friend ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _popup IsNot Nothing
            End Get
        End Property

        ''' <summary>The first button opens or closes the drop-down; ButtonClick is raised when it opens.</summary>
        Protected Overrides Sub OnButtonPressed(button As EditorButton)
            If button.Index <> 0 Then
                MyBase.OnButtonPressed(button)
            ElseIf IsPopupOpen Then
                ClosePopup()
            Else
                MyBase.OnButtonPressed(button)
                ShowPopup()
            End If
        End Sub

        Friend Sub ShowPopup()
            If IsPopupOpen Then Return
            Dim allowed = CType(Item, RepositoryItemPopupBase).AllowDropDownWhenReadOnly = DefaultBoolean.True
            If Item.ReadOnly AndAlso Not allowed Then Return
            Dim form = FindForm()
            If form Is Nothing Then Return
            Dim content = CreatePopupControl()
            If content Is Nothing Then Return
            content.Width = Math.Max(content.Width, Width)
            Dim below = form.PointToClient(Parent.PointToScreen(New Point(Left, Bottom)))
            Dim above = form.PointToClient(Parent.PointToScreen(New Point(Left, Top - content.Height)))
            Dim place = If(below.Y + content.Height > form.ClientSize.Height AndAlso above.Y >= 0, above, below)
            content.Location = New Point(Math.Max(0, Math.Min(place.X, form.ClientSize.Width - content.Width)), place.Y)
            AddHandler content.Leave, AddressOf PopupLeave
            _popup = content
            ' The drop-down becomes a child control of the editor's form in this stub, so it is
            ' clipped to the form's client area. DevExpress instead shows its drop-downs in a
            ' separate popup window that can extend past the form.
            form.Controls.Add(content)
            content.BringToFront()
        End Sub

        Friend Sub ClosePopup()
            Dim content = _popup
            If content Is Nothing Then Return
            _popup = Nothing
            RemoveHandler content.Leave, AddressOf PopupLeave
            If content.Parent IsNot Nothing Then content.Parent.Controls.Remove(content)
            content.Dispose()
        End Sub

        ''' <summary>Closes the drop-down after a choice and gives the focus back to the text.</summary>
        Protected Sub EndPopup()
            ClosePopup()
            If CanFocus Then Focus()
        End Sub

        ''' <summary>True while the mouse is pressed on the open drop-down (the focus may move there).</summary>
        Friend Function PopupHasMouse() As Boolean
            Return _popup IsNot Nothing AndAlso _popup.RectangleToScreen(_popup.ClientRectangle).Contains(Control.MousePosition)
        End Function

        Protected ReadOnly Property Popup As Control
            Get
                Return _popup
            End Get
        End Property

        ''' <summary>The drop-down's content; Nothing when there is nothing to show.</summary>
        Protected Overridable Function CreatePopupControl() As Control
            Return Nothing
        End Function

        ''' <summary>Handles a key for the open drop-down; True when used.</summary>
        Protected Overridable Function PopupKey(keyData As Keys) As Boolean
            Return False
        End Function

        Private Sub PopupLeave(sender As Object, e As EventArgs)
            If Focused Then Return
            ClosePopup()
            RaiseEvent PopupLostFocus(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If Not PopupHasMouse() Then ClosePopup()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = Keys.F4 OrElse keyData = (Keys.Alt Or Keys.Down) Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
                Return True
            End If
            If IsPopupOpen Then
                If keyData = Keys.Escape Then
                    ClosePopup()
                    Return True
                End If
                If PopupKey(keyData) Then Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not TextEditable AndAlso e.Button = MouseButtons.Left Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then ClosePopup()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A drawn list for drop-downs: optional header, rows of text cells, the chosen row
    ''' highlighted, a scroll bar drawn at the right. It never takes the focus.
    ''' </summary>
    Friend Class PopupList
        Inherits Control

        Friend Headers As String()
        Friend Widths As Integer()
        Friend ReadOnly Rows As New List(Of String())
        Private _selected As Integer = -1
        Private _top As Integer
        Private Const BarWidth As Integer = 12

        Friend Event Picked As EventHandler

        Friend Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            TabStop = False
        End Sub

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return If(Headers Is Nothing, 0, RowHeight)
            End Get
        End Property

        Private ReadOnly Property VisibleRows As Integer
            Get
                Return Math.Max(1, (Height - HeaderHeight - 2) \ RowHeight)
            End Get
        End Property

        ''' <summary>Sizes the list for its rows: up to ten rows high, columns as wide as their widest text.</summary>
        Friend Sub FitSize(minWidth As Integer)
            Dim count = If(Headers IsNot Nothing, Headers.Length, If(Rows.Count > 0, Rows(0).Length, 1))
            If Widths Is Nothing Then
                Widths = New Integer(count - 1) {}
                For c = 0 To count - 1
                    Dim w = If(Headers IsNot Nothing, TextRenderer.MeasureText(Headers(c), Font).Width, 0)
                    For Each r In Rows.Take(200)
                        If c < r.Length Then w = Math.Max(w, TextRenderer.MeasureText(r(c), Font).Width)
                    Next
                    Widths(c) = w + 10
                Next
            End If
            Dim total = Widths.Sum + BarWidth + 2
            If total < minWidth AndAlso Widths.Length > 0 Then Widths(Widths.Length - 1) += minWidth - total
            Size = New Size(Math.Max(total, minWidth), HeaderHeight + RowHeight * Math.Max(1, Math.Min(10, Rows.Count)) + 2)
        End Sub

        Friend Property SelectedIndex As Integer
            Get
                Return _selected
            End Get
            Set(value As Integer)
                _selected = Math.Max(-1, Math.Min(value, Rows.Count - 1))
                If _selected >= 0 AndAlso _selected < _top Then _top = _selected
                If _selected >= _top + VisibleRows Then _top = _selected - VisibleRows + 1
                Invalidate()
            End Set
        End Property

        Friend Sub MoveSelection(delta As Integer)
            SelectedIndex = Math.Max(0, If(_selected < 0, 0, _selected + delta))
        End Sub

        Private Sub ScrollBy(delta As Integer)
            _top = Math.Max(0, Math.Min(_top + delta, Rows.Count - VisibleRows))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            Dim y = 1
            If Headers IsNot Nothing Then
                g.FillRectangle(SystemBrushes.Control, 1, 1, Width - 2, RowHeight)
                DrawCells(g, Headers, y, SystemColors.ControlText)
                y += RowHeight
            End If
            For i = _top To Math.Min(Rows.Count - 1, _top + VisibleRows - 1)
                Dim chosen = (i = _selected)
                If chosen Then g.FillRectangle(SystemBrushes.Highlight, 1, y, Width - BarWidth - 2, RowHeight)
                DrawCells(g, Rows(i), y, If(chosen, SystemColors.HighlightText, SystemColors.WindowText))
                y += RowHeight
            Next
            If Rows.Count > VisibleRows Then
                Dim track = New Rectangle(Width - BarWidth - 1, HeaderHeight + 1, BarWidth, Height - HeaderHeight - 2)
                g.FillRectangle(SystemBrushes.Control, track)
                Dim thumbHeight = Math.Max(10, track.Height * VisibleRows \ Rows.Count)
                Dim thumbTop = track.Top + (track.Height - thumbHeight) * _top \ Math.Max(1, Rows.Count - VisibleRows)
                g.FillRectangle(SystemBrushes.ControlDark, track.Left + 2, thumbTop, BarWidth - 4, thumbHeight)
            End If
        End Sub

        Private Sub DrawCells(g As Graphics, cells As String(), y As Integer, color As Color)
            Dim x = 1
            For c = 0 To Math.Min(cells.Length, Widths.Length) - 1
                TextRenderer.DrawText(g, cells(c), Font, New Rectangle(x + 3, y, Widths(c) - 4, RowHeight), color, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                x += Widths(c)
            Next
        End Sub

        Private Function RowAt(y As Integer) As Integer
            If y < HeaderHeight + 1 Then Return -1
            Dim i = _top + (y - HeaderHeight - 1) \ RowHeight
            Return If(i < Rows.Count, i, -1)
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.X < Width - BarWidth - 1 AndAlso RowAt(e.Y) >= 0 AndAlso RowAt(e.Y) <> _selected Then SelectedIndex = RowAt(e.Y)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.X >= Width - BarWidth - 1 AndAlso Rows.Count > VisibleRows Then
                ScrollBy(If(e.Y < Height \ 2, -VisibleRows, VisibleRows))
            ElseIf RowAt(e.Y) >= 0 Then
                SelectedIndex = RowAt(e.Y)
                RaiseEvent Picked(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollBy(-3 * Math.Sign(e.Delta))
        End Sub
    End Class

    ''' <summary>A text editor with a list of Items; EditValue is the typed text or the chosen item.</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Public Event SelectedIndexChanged As EventHandler

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return CType(Item, RepositoryItemComboBox)
            End Get
        End Property

        ''' <summary>The index in Items of EditValue; -1 when it is none of them.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.Find(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value), Nothing)
            End Set
        End Property

        ''' <summary>The chosen item; only an item of Items can be set.</summary>
        Public Property SelectedItem As Object
            Get
                Dim index = SelectedIndex
                Return If(index >= 0, Properties.Items(index), EditValue)
            End Get
            Set(value As Object)
                If Properties.Items.Contains(value) Then EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged(e As EventArgs)
            MyBase.OnEditValueChanged(e)
            ' This stub raises SelectedIndexChanged on every EditValue change, including typed
            ' text that leaves SelectedIndex at -1. DevExpress raises it only when SelectedIndex
            ' actually changes.
            If Not Item.IsLoading Then RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Protected Overrides Function CreatePopupControl() As Control
            Dim list As New PopupList With {.Font = Font}
            For Each i In Properties.Items
                list.Rows.Add({If(i Is Nothing, "", i.ToString)})
            Next
            list.FitSize(Width)
            list.SelectedIndex = SelectedIndex
            AddHandler list.Picked, Sub()
                                        SelectedIndex = list.SelectedIndex
                                        EndPopup()
                                    End Sub
            Return list
        End Function

        Protected Overrides Function PopupKey(keyData As Keys) As Boolean
            Dim list = CType(Popup, PopupList)
            Select Case keyData
                Case Keys.Up : list.MoveSelection(-1)
                Case Keys.Down : list.MoveSelection(1)
                Case Keys.Enter
                    If list.SelectedIndex >= 0 Then SelectedIndex = list.SelectedIndex
                    EndPopup()
                Case Else : Return False
            End Select
            Return True
        End Function

        ''' <summary>Up and Down step through the items while the list is closed.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse InGrid OrElse IsPopupOpen OrElse Item.ReadOnly OrElse Properties.Items.Count = 0 Then Return
            If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                SelectedIndex = Math.Max(0, Math.Min(Properties.Items.Count - 1, SelectedIndex + If(e.KeyData = Keys.Down, 1, -1)))
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A lookup: EditValue is the key (ValueMember) of a row of the data source, Text its display
    ''' text (DisplayMember). Typing a row's display text, or picking a row from the list, sets
    ''' EditValue to its key.
    ''' </summary>
    Public Class LookUpEdit
        Inherits PopupBaseEdit

        Private _rows As List(Of DataRowView)

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(Item, RepositoryItemLookUpEdit)
            End Get
        End Property

        Private ReadOnly Property LookUp As RepositoryItemLookUpEditBase
            Get
                Return CType(Item, RepositoryItemLookUpEditBase)
            End Get
        End Property

        Protected Overrides Function CreatePopupControl() As Control
            Dim source = LookUp.GetRows()
            If source Is Nothing Then Return Nothing
            Dim columns = LookUp.GetListColumns()
            Dim list As New PopupList With {.Font = Font}
            Dim simple = TryCast(Item, RepositoryItemLookUpEdit)
            If simple Is Nothing OrElse simple.ShowHeader Then list.Headers = columns.Select(Function(c) If(c.Caption <> "", c.Caption, c.FieldName)).ToArray
            If simple IsNot Nothing AndAlso simple.Columns.Count > 0 Then list.Widths = columns.Select(Function(c) Math.Max(40, c.Width * 3)).ToArray
            ' Only rows of a DataView are handled here, because each row is cast to DataRowView.
            ' The DevExpress LookUpEdit also binds to lists of plain objects.
            _rows = source.Cast(Of DataRowView).ToList
            For Each row In _rows
                list.Rows.Add(columns.Select(Function(c) If(source.Table.Columns.Contains(c.FieldName), c.GetDisplayText(row(c.FieldName)), "")).ToArray)
            Next
            list.FitSize(Width)
            Dim current = LookUp.FindRow(EditValue)
            list.SelectedIndex = If(current Is Nothing, -1, _rows.IndexOf(current))
            AddHandler list.Picked, Sub() Pick(list.SelectedIndex)
            Return list
        End Function

        Private Sub Pick(index As Integer)
            If index >= 0 AndAlso index < _rows.Count Then EditValue = LookUp.KeyOf(_rows(index))
            EndPopup()
        End Sub

        Protected Overrides Function PopupKey(keyData As Keys) As Boolean
            Dim list = CType(Popup, PopupList)
            Select Case keyData
                Case Keys.Up : list.MoveSelection(-1)
                Case Keys.Down : list.MoveSelection(1)
                Case Keys.Enter : Pick(list.SelectedIndex)
                Case Else : Return False
            End Select
            Return True
        End Function

        ''' <summary>While the list is open, typing moves to the first row whose text starts with the typed text.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not IsPopupOpen OrElse _rows Is Nothing OrElse Text = "" Then Return
            Dim index = _rows.FindIndex(Function(r) LookUp.TextOf(r).StartsWith(Text, StringComparison.CurrentCultureIgnoreCase))
            If index >= 0 Then CType(Popup, PopupList).SelectedIndex = index
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso Not IsPopupOpen AndAlso Not InGrid AndAlso e.KeyData = Keys.Down Then
                ShowPopup()
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>A date editor: EditValue is a Date; the drop-down is a month calendar.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(Item, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides Function CreatePopupControl() As Control
            Dim calendar As New CalendarBox(If(TypeOf EditValue Is Date, CDate(EditValue), Date.Today)) With {.Font = Font}
            AddHandler calendar.Picked, Sub() Pick(calendar.Selected)
            Return calendar
        End Function

        Private Sub Pick(day As Date)
            EditValue = day.Date.Add(If(TypeOf EditValue Is Date, CDate(EditValue).TimeOfDay, TimeSpan.Zero))
            EndPopup()
        End Sub

        Protected Overrides Function PopupKey(keyData As Keys) As Boolean
            Dim calendar = CType(Popup, CalendarBox)
            Select Case keyData
                Case Keys.Left : calendar.Selected = calendar.Selected.AddDays(-1)
                Case Keys.Right : calendar.Selected = calendar.Selected.AddDays(1)
                Case Keys.Up : calendar.Selected = calendar.Selected.AddDays(-7)
                Case Keys.Down : calendar.Selected = calendar.Selected.AddDays(7)
                Case Keys.PageUp : calendar.Selected = calendar.Selected.AddMonths(-1)
                Case Keys.PageDown : calendar.Selected = calendar.Selected.AddMonths(1)
                Case Keys.Enter : Pick(calendar.Selected)
                Case Else : Return False
            End Select
            Return True
        End Function
    End Class

    ''' <summary>A drawn month calendar for DateEdit: arrows change the month, a click picks a day. It never takes the focus.</summary>
    Friend Class CalendarBox
        Inherits Control

        Private _selected As Date
        Friend Event Picked As EventHandler

        Friend Sub New(day As Date)
            _selected = day.Date
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            Size = New Size(7 * 28 + 2, 8 * 20 + 4)
        End Sub

        Friend Property Selected As Date
            Get
                Return _selected
            End Get
            Set(value As Date)
                _selected = value.Date
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property FirstShown As Date
            Get
                Dim first = New Date(_selected.Year, _selected.Month, 1)
                Dim offset = (CInt(first.DayOfWeek) - CInt(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek) + 7) Mod 7
                Return first.AddDays(-offset)
            End Get
        End Property

        Private Function CellOf(i As Integer) As Rectangle
            Return New Rectangle(1 + (i Mod 7) * 28, 2 + (2 + i \ 7) * 20, 28, 20)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim f = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            g.FillRectangle(SystemBrushes.Control, 1, 1, Width - 2, 20)
            TextRenderer.DrawText(g, "‹", Font, New Rectangle(1, 2, 28, 20), SystemColors.ControlText)
            TextRenderer.DrawText(g, "›", Font, New Rectangle(Width - 29, 2, 28, 20), SystemColors.ControlText)
            TextRenderer.DrawText(g, _selected.ToString("MMMM yyyy"), Font, New Rectangle(29, 2, Width - 58, 20), SystemColors.ControlText)
            For i = 0 To 6
                Dim name = f.AbbreviatedDayNames((i + CInt(f.FirstDayOfWeek)) Mod 7)
                TextRenderer.DrawText(g, name, Font, New Rectangle(1 + i * 28, 22, 28, 20), SystemColors.GrayText)
            Next
            Dim day = FirstShown
            For i = 0 To 41
                Dim cell = CellOf(i)
                If day = _selected Then g.FillRectangle(SystemBrushes.Highlight, cell)
                If day = Date.Today Then g.DrawRectangle(Pens.Red, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                Dim color = If(day = _selected, SystemColors.HighlightText, If(day.Month = _selected.Month, SystemColors.WindowText, SystemColors.GrayText))
                TextRenderer.DrawText(g, day.Day.ToString, Font, cell, color)
                day = day.AddDays(1)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Y < 22 Then
                If e.X < 29 Then Selected = _selected.AddMonths(-1)
                If e.X > Width - 29 Then Selected = _selected.AddMonths(1)
                Return
            End If
            For i = 0 To 41
                If CellOf(i).Contains(e.Location) Then
                    Selected = FirstShown.AddDays(i)
                    RaiseEvent Picked(Me, EventArgs.Empty)
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>A number editor (EditValue a Decimal) with a calculator drop-down.</summary>
    Public Class CalcEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCalcEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return CType(Item, RepositoryItemCalcEdit)
            End Get
        End Property

        ''' <summary>The calculator keys type into the editor; "=" works out the typed expression.</summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim pad As New TableLayoutPanel With {.ColumnCount = 4, .RowCount = 5, .Size = New Size(160, 130), .BackColor = SystemColors.Control, .BorderStyle = BorderStyle.FixedSingle}
            Dim sep = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            For Each key In {"7", "8", "9", "/", "4", "5", "6", "*", "1", "2", "3", "-", "0", sep, "=", "+", "C"}
                Dim k = key
                Dim button As New KeyButton With {.Text = k, .Dock = DockStyle.Fill, .Margin = New Padding(1)}
                AddHandler button.Click, Sub() PressKey(k)
                pad.Controls.Add(button)
            Next
            Return pad
        End Function

        Private Sub PressKey(key As String)
            Select Case key
                Case "C" : Text = ""
                Case "=" : Calculate()
                Case Else
                    Text &= key
                    SelectionStart = Text.Length
            End Select
        End Sub

        ''' <summary>Works out the typed expression (12*3+4) and shows the result.</summary>
        Private Sub Calculate()
            Dim f = NumberFormatInfo.CurrentInfo
            Dim expression = Text.Replace(f.NumberGroupSeparator, "").Replace(f.NumberDecimalSeparator, ".")
            If expression.Trim = "" Then Return
            Try
                Dim result = Convert.ToDecimal(New DataTable().Compute(expression, ""), CultureInfo.InvariantCulture)
                EditValue = Math.Round(result, 10)
                ShowValue()
            Catch ex As Exception When TypeOf ex Is EvaluateException OrElse TypeOf ex Is SyntaxErrorException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is DivideByZeroException
                System.Media.SystemSounds.Beep.Play()
            End Try
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If Text.IndexOfAny("+-*/()".ToCharArray, 1) > 0 Then Calculate()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Function PopupKey(keyData As Keys) As Boolean
            If keyData <> Keys.Enter Then Return False
            Calculate()
            EndPopup()
            Return True
        End Function

        ''' <summary>While the calculator is open, operators can be typed too.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If IsPopupOpen AndAlso "+-*/()".Contains(e.KeyChar) Then Return
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>A calculator key that leaves the focus in the editor.</summary>
        Private Class KeyButton
            Inherits Button
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
            End Sub
        End Class
    End Class

End Namespace
