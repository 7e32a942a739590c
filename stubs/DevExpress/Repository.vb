' Stand-in for DevExpress.XtraEditors.Repository, .Controls and .Mask: the settings and events of
' the editors (repository items), editor buttons, lookup columns, radio items and masks. A
' standalone editor owns one item; a grid column or a bar item shares one among the editors it
' creates, and the item's events carry that editor as sender. An item knows how to show a value
' as text, how to read typed text back into a value, and which editor edits it.
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        OK = 6
        Plus = 7
        Minus = 8
        Undo = 9
        Redo = 10
        Delete = 11
        Search = 12
        Clear = 13
        SpinUp = 14
        SpinDown = 15
        SpinRight = 16
        SpinLeft = 17
        Ellipsis = 18
        Combo = 19
        DropDown = 20
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    Public Enum StyleIndeterminate
        Grayed = 0
        Unchecked = 1
        Inactive = 2
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        StretchHorizontal = 3
        StretchVertical = 4
        Squeeze = 5
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto = 0
        Always = 1
        Never = 2
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>A button of a ButtonEdit; Index, Tag and Kind tell the handler which one was pressed.</summary>
    Public Class EditorButton
        Private _kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Friend Collection As EditorButtonCollection

        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public ReadOnly Property ImageOptions As EditorButtonImageOptions

        Public Sub New()
            ImageOptions = New EditorButtonImageOptions
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.New()
            _kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject, appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            ' The appearance, hovered, pressed and disabled appearances and the tool-tip anchor
            ' are ignored in this stub, and a super tip only supplies text when toolTip is empty;
            ' DevExpress keeps all of these on the button.
            _kind = kind
            _caption = caption
            Me.Width = width
            _enabled = enabled
            _visible = visible
            Me.IsLeft = isLeft
            Me.ImageOptions = If(imageOptions, New EditorButtonImageOptions)
            Me.Shortcut = shortcut
            Me.ToolTip = If(toolTip <> "", toolTip, If(superTip IsNot Nothing, superTip.GetText, ""))
            Me.Tag = tag
        End Sub

        ''' <summary>The button's position in its editor's Buttons.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property

        Public Property Kind As ButtonPredefines
            Get
                Return _kind
            End Get
            Set(value As ButtonPredefines)
                _kind = value
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If Collection IsNot Nothing Then Collection.OnChanged()
        End Sub

        ''' <summary>What the drawn button shows: its caption, or a sign for its kind.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                ' In this stub a button with no caption is drawn as a text sign chosen by its
                ' kind, whereas DevExpress draws a skinned glyph image for predefined kinds.
                If _caption <> "" Then Return _caption
                Select Case _kind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▾"
                    Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "▴"
                    Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "›"
                    Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "‹"
                    Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "×"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "-"
                    Case ButtonPredefines.OK : Return "✓"
                    Case ButtonPredefines.Search : Return "?"
                    Case ButtonPredefines.Redo : Return "↷"
                    Case ButtonPredefines.Undo : Return "↶"
                    Case Else : Return "…"
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Event Changed As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Collection = Nothing
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                b.Collection = Nothing
            Next
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    ''' <summary>A column of a lookup editor's drop-down list.</summary>
    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
            Me.New("", "")
        End Sub

        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment, sortOrder As DevExpress.Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.New(fieldName, caption)
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
            Me.SortOrder = sortOrder
            Me.AllowSort = allowSort
        End Sub

        Friend Function GetDisplayText(value As Object) As String
            Return New FormatInfo With {.FormatType = FormatType, .FormatString = FormatString}.GetDisplayText(value)
        End Function
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
    End Class

    ''' <summary>An option of a RadioGroup: the value it stands for and its text.</summary>
    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True

        Public Sub New()
            Me.New(Nothing, "")
        End Sub

        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)

        Friend Event Changed As EventHandler

        Public Sub AddRange(items As RadioGroupItem())
            For Each i In items
                MyBase.InsertItem(Count, i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The items of a ComboBoxEdit's list.</summary>
    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Public Sub AddRange(items As Object())
            For Each i In items
                Add(i)
            Next
        End Sub

        ''' <summary>The index of the item equal to a value, or whose text is the value's text.</summary>
        Friend Function Find(value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return -1
            Dim index = IndexOf(value)
            If index >= 0 Then Return index
            For i = 0 To Count - 1
                If Me(i) IsNot Nothing AndAlso String.Equals(Me(i).ToString.Trim, value.ToString.Trim, StringComparison.CurrentCultureIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Class MaskProperties
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

    ''' <summary>
    ''' The mask of an editor as the designer sets it: MaskManagerType (the numeric mask makes the
    ''' value a Decimal), "mask" (its format: n2, P, dd.MM.yyyy...) and MaskManagerSignature
    ''' (allowNull=False makes an empty numeric editor read 0).
    ''' </summary>
    Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub [Set](name As String, value As Object)
            _values(name) = value
        End Sub

        Friend ReadOnly Property IsNumeric As Boolean
            Get
                Return _values.ContainsKey("MaskManagerType") AndAlso Object.Equals(_values("MaskManagerType"), GetType(DevExpress.Data.Mask.NumericMaskManager))
            End Get
        End Property

        Friend ReadOnly Property MaskExpression As String
            Get
                Return If(_values.ContainsKey("mask"), CStr(_values("mask")), "")
            End Get
        End Property

        Friend ReadOnly Property AllowNull As Boolean
            Get
                Return Not (_values.ContainsKey("MaskManagerSignature") AndAlso CStr(_values("MaskManagerSignature")).Replace(" ", "").ToLowerInvariant.Contains("allownull=false"))
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' An editor's settings and events. Changes that matter to the editors that use the item
    ''' (read-only, length, buttons, list) raise Changed once initialisation has ended.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Private _loading As Integer

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property NullText As String = ""
        Public Property AccessibleRole As AccessibleRole
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Public Event EditValueChanged As EventHandler
        Friend Event Changed As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnChanged()
            End Set
        End Property

        ''' <summary>True between BeginInit and EndInit: editors raise no events then.</summary>
        Friend ReadOnly Property IsLoading As Boolean
            Get
                Return _loading > 0
            End Get
        End Property

        Friend Sub OnChanged()
            If _loading = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        ''' <summary>The text shown for a value.</summary>
        Friend Overridable Function GetDisplayText(value As Object) As String
            Return DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>Reads typed text; False when the text stands for no value yet.</summary>
        Friend Overridable Function TryParse(text As String, ByRef value As Object) As Boolean
            value = text
            Return True
        End Function

        ''' <summary>A new editor that works with this item (in a grid cell or on a bar): a text editor unless the item is one with its own.</summary>
        Friend Overridable Function CreateEditor() As Control
            Dim editor As New TextEdit
            editor.UseItem(Me)
            Return editor
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _loading += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _loading > 0 Then _loading -= 1
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _maxLength As Integer
        Public Property UseAdvancedMode As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Mask As New MaskProperties
        Public ReadOnly Property MaskSettings As New MaskSettings

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                OnChanged()
            End Set
        End Property

        Public Property UseMaskAsDisplayFormat As Boolean
            Get
                Return Mask.UseMaskAsDisplayFormat
            End Get
            Set(value As Boolean)
                Mask.UseMaskAsDisplayFormat = value
            End Set
        End Property

        Friend Overridable ReadOnly Property IsNumeric As Boolean
            Get
                Return MaskSettings.IsNumeric
            End Get
        End Property

        Friend Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If DisplayFormat.FormatType <> FormatType.None AndAlso DisplayFormat.FormatString <> "" Then Return DisplayFormat.GetDisplayText(value)
            Dim mask = MaskSettings.MaskExpression
            ' In this stub a numeric mask formats the shown text whether or not
            ' UseMaskAsDisplayFormat is set; DevExpress uses the mask for display text only when
            ' that flag is true.
            If IsNumeric AndAlso mask <> "" AndAlso IsNumber(value) Then Return FormatNumber(value, mask)
            Return value.ToString
        End Function

        Friend Overrides Function TryParse(text As String, ByRef value As Object) As Boolean
            If Not IsNumeric Then Return MyBase.TryParse(text, value)
            Dim plain = text.Replace("%", "").Trim
            If plain = "" Then
                value = If(MaskSettings.AllowNull, Nothing, CObj(0D))
                Return True
            End If
            Dim number As Decimal
            If Not Decimal.TryParse(plain, NumberStyles.Number Or NumberStyles.AllowCurrencySymbol, CultureInfo.CurrentCulture, number) Then Return False
            value = number
            Return True
        End Function

        Friend Shared Function IsNumber(value As Object) As Boolean
            Return TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse TypeOf value Is Byte
        End Function

        Friend Shared Function FormatNumber(value As Object, format As String) As String
            Try
                Return String.Format(CultureInfo.CurrentCulture, "{0:" & format & "}", value)
            Catch ex As FormatException
                Return value.ToString
            End Try
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New MemoEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private _textEditStyle As TextEditStyles
        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.Changed, Sub() OnChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(value As TextEditStyles)
                _textEditStyle = value
                OnChanged()
            End Set
        End Property

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New ButtonEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    ''' <summary>The time part of a DateEdit's calendar.</summary>
    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    ''' <summary>An editor with a drop-down; its first button opens it.</summary>
    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property AllowDropDownWhenReadOnly As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>
    ''' This stub gives the item no list of checkable items and inherits the ButtonEdit editor, so
    ''' its editor has no drop-down; the DevExpress editor drops down a checked list.
    ''' </summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Public ReadOnly Property Items As New ComboBoxItemCollection

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New ComboBoxEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    ''' <summary>
    ''' A lookup: its value is the ValueMember of a row of DataSource, its text the DisplayMember of
    ''' that row. Keys are matched as values, then as text ("1" finds 1).
    ''' </summary>
    Public MustInherit Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase

        Private _dataSource As Object
        Private _valueMember As String = ""
        Private _displayMember As String = ""

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                OnChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                OnChanged()
            End Set
        End Property

        ''' <summary>The rows of the data source.</summary>
        Friend Function GetRows() As DataView
            ' Only a DataTable, a DataView or the first table of a DataSet give rows in this stub;
            ' any other source, such as a list or a BindingSource, gives Nothing here, while
            ' DevExpress binds those too.
            If TypeOf _dataSource Is DataTable Then Return CType(_dataSource, DataTable).DefaultView
            If TypeOf _dataSource Is DataView Then Return CType(_dataSource, DataView)
            If TypeOf _dataSource Is DataSet AndAlso CType(_dataSource, DataSet).Tables.Count > 0 Then Return CType(_dataSource, DataSet).Tables(0).DefaultView
            Return Nothing
        End Function

        Friend Function KeyOf(row As DataRowView) As Object
            Return FieldOf(row, If(_valueMember <> "", _valueMember, _displayMember))
        End Function

        Friend Function TextOf(row As DataRowView) As String
            Dim value = FieldOf(row, If(_displayMember <> "", _displayMember, _valueMember))
            Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString)
        End Function

        Private Shared Function FieldOf(row As DataRowView, field As String) As Object
            If field <> "" AndAlso row.DataView.Table.Columns.Contains(field) Then Return row(field)
            Return row(0)
        End Function

        ''' <summary>The row whose key is the value.</summary>
        Friend Function FindRow(value As Object) As DataRowView
            Dim rows = GetRows()
            If rows Is Nothing OrElse value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            For Each row As DataRowView In rows
                If Object.Equals(KeyOf(row), value) Then Return row
            Next
            For Each row As DataRowView In rows
                Dim key = KeyOf(row)
                If key IsNot Nothing AndAlso Not IsDBNull(key) AndAlso String.Equals(key.ToString.Trim, value.ToString.Trim, StringComparison.CurrentCultureIgnoreCase) Then Return row
            Next
            Return Nothing
        End Function

        ''' <summary>The row whose display text is the text.</summary>
        Friend Function FindRowByText(text As String) As DataRowView
            Dim rows = GetRows()
            If rows Is Nothing OrElse text.Trim = "" Then Return Nothing
            For Each row As DataRowView In rows
                If String.Equals(TextOf(row).Trim, text.Trim, StringComparison.CurrentCultureIgnoreCase) Then Return row
            Next
            Return Nothing
        End Function

        ''' <summary>The columns the drop-down list shows.</summary>
        Friend Overridable Function GetListColumns() As List(Of LookUpColumnInfo)
            Dim result As New List(Of LookUpColumnInfo)
            Dim rows = GetRows()
            If rows Is Nothing Then Return result
            If _displayMember <> "" AndAlso rows.Table.Columns.Contains(_displayMember) Then
                result.Add(New LookUpColumnInfo(_displayMember, _displayMember))
            Else
                For Each column As DataColumn In rows.Table.Columns
                    result.Add(New LookUpColumnInfo(column.ColumnName, column.ColumnName))
                Next
            End If
            Return result
        End Function

        ''' <summary>The display text of the row whose key is the value; the value itself when there is no list.</summary>
        Friend Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim row = FindRow(value)
            If row IsNot Nothing Then Return TextOf(row)
            Return If(GetRows() Is Nothing, value.ToString, "")
        End Function

        ''' <summary>Typed text stands for the row that shows it.</summary>
        Friend Overrides Function TryParse(text As String, ByRef value As Object) As Boolean
            If text.Trim = "" Then
                value = Nothing
                Return True
            End If
            Dim row = FindRowByText(text)
            If row Is Nothing Then Return False
            value = KeyOf(row)
            Return True
        End Function

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New LookUpEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True

        Friend Overrides Function GetListColumns() As List(Of LookUpColumnInfo)
            If Columns.Count = 0 Then Return MyBase.GetListColumns()
            Return Columns.Where(Function(c) c.Visible).ToList
        End Function
    End Class

    ''' <summary>A lookup whose drop-down shows the visible columns of PopupView.</summary>
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public Property PopupView As DevExpress.XtraGrid.Views.Grid.GridView

        Friend Overrides Function GetListColumns() As List(Of LookUpColumnInfo)
            If PopupView Is Nothing OrElse Not PopupView.Columns.Any(Function(c) c.Visible) Then Return MyBase.GetListColumns()
            Return PopupView.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Select(Function(c) New LookUpColumnInfo(c.FieldName, c.Caption)).ToList
        End Function
    End Class

    ''' <summary>A date editor: the value is a Date; the text follows the mask or DisplayFormat.</summary>
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Property CalendarTimeEditing As DefaultBoolean = DefaultBoolean.Default

        Private ReadOnly Property Format As String
            Get
                If DisplayFormat.FormatType <> FormatType.None AndAlso DisplayFormat.FormatString <> "" Then Return DisplayFormat.FormatString
                If MaskSettings.MaskExpression <> "" Then Return MaskSettings.MaskExpression
                Return "d"
            End Get
        End Property

        Friend Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If TypeOf value Is Date Then Return CDate(value).ToString(Format, CultureInfo.CurrentCulture)
            Return value.ToString
        End Function

        Friend Overrides Function TryParse(text As String, ByRef value As Object) As Boolean
            If text.Trim = "" Then
                value = Nothing
                Return True
            End If
            Dim d As Date
            If Date.TryParseExact(text.Trim, Format, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse Date.TryParse(text.Trim, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                value = d
                Return True
            End If
            Return False
        End Function

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New DateEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    ''' <summary>A numeric editor with a calculator drop-down; the value is a Decimal.</summary>
    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase

        Friend Overrides ReadOnly Property IsNumeric As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New CalcEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _caption As String = ""
        Public Property NullStyle As StyleIndeterminate = StyleIndeterminate.Grayed

        Public Event CheckedChanged As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                OnChanged()
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub

        Friend Overrides Function GetDisplayText(value As Object) As String
            Return If(ToBoolean(value), "✓", "")
        End Function

        Friend Shared Function ToBoolean(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            If Boolean.TryParse(value.ToString, b) Then Return b
            Dim n As Decimal
            Return Decimal.TryParse(value.ToString, n) AndAlso n <> 0
        End Function

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New CheckEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _sizeMode As PictureSizeMode
        Public Property AllowFocused As Boolean = True
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property ShowMenu As Boolean = True

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value
                OnChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New PictureEdit
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property GlyphAlignment As HorzAlignment

        Public Sub New()
            AddHandler Items.Changed, Sub() OnChanged()
        End Sub

        Friend Overrides Function GetDisplayText(value As Object) As String
            For Each i In Items
                If Object.Equals(i.Value, value) Then Return i.Description
            Next
            Return MyBase.GetDisplayText(value)
        End Function

        Friend Overrides Function CreateEditor() As Control
            Dim editor As New RadioGroup
            editor.UseItem(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

End Namespace
