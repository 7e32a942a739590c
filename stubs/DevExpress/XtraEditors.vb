' Stand-in for DevExpress.XtraEditors: forms, editors and containers, each on the nearest
' System.Windows.Forms control. An editor keeps its value in EditValue and raises the events that
' the program handles; its settings live in Properties (a repository item).
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class FormIconOptions
        Public Property Image As Image
        Public Property Icon As Icon
    End Class

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    ''' <summary>
    ''' A text editor. EditValue follows the typed text; setting EditValue shows its text. Both
    ''' raise EditValueChanged.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize

        Protected ReadOnly _properties As RepositoryItem
        Private _editValue As Object
        Private _syncing As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateRepositoryItem()
            _properties.OwnerEdit = Me
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(_properties, RepositoryItemTextEdit)
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Object.Equals(_editValue, value) Then Return
                _editValue = value
                _syncing = True
                Try
                    MyBase.Text = GetDisplayText(value)
                Finally
                    _syncing = False
                End Try
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The text shown for a value.</summary>
        Protected Overridable Function GetDisplayText(value As Object) As String
            Return _properties.DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>The value that typed text stands for.</summary>
        Protected Overridable Function ParseText(text As String) As Object
            Return text
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _syncing Then
                _editValue = ParseText(MyBase.Text)
                MyBase.OnTextChanged(e)
                OnEditValueChanged(EventArgs.Empty)
            Else
                MyBase.OnTextChanged(e)
            End If
        End Sub

        Protected Overridable Sub OnEditValueChanged(e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
            _properties.RaiseEditValueChanged(Me, e)
        End Sub

        ''' <summary>Applies the repository item's settings to the control.</summary>
        Friend Overridable Sub ApplyProperties()
            Dim item = TryCast(_properties, RepositoryItemTextEdit)
            MyBase.ReadOnly = _properties.ReadOnly
            If item IsNot Nothing AndAlso item.MaxLength > 0 Then MaxLength = item.MaxLength
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    ''' <summary>A text editor with buttons at its right edge; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttonPanel As New Panel With {.Dock = DockStyle.Right, .Width = 0}

        Public Sub New()
            Controls.Add(_buttonPanel)
            AddHandler Properties.Buttons.Changed, AddressOf BuildButtons
            BuildButtons(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(_properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
                Properties.RaiseButtonClick(sender, e)
            End RaiseEvent
        End Event

        ''' <summary>Presses one of the editor's buttons, as a click on it does.</summary>
        Public Sub PerformClick(button As EditorButton)
            Properties.RaiseButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub

        Private Sub BuildButtons(sender As Object, e As EventArgs)
            _buttonPanel.Controls.Clear()
            For Each b In Properties.Buttons.Reverse
                Dim editorButton = b
                Dim control As New EditorButtonBox With {.Text = If(editorButton.Caption <> "", editorButton.Caption, "…"), .Width = If(editorButton.Width > 0, editorButton.Width, 22), .Dock = DockStyle.Left, .Visible = editorButton.Visible, .Enabled = editorButton.Enabled}
                AddHandler control.Click, Sub() PerformClick(editorButton)
                _buttonPanel.Controls.Add(control)
            Next
            _buttonPanel.Width = Properties.Buttons.Where(Function(b) b.Visible).Sum(Function(b) If(b.Width > 0, b.Width, 22))
        End Sub

        ''' <summary>A drawn button inside the text box (real buttons are not drawn there).</summary>
        Private Class EditorButtonBox
            Inherits Control
            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                ControlPaint.DrawButton(e.Graphics, ClientRectangle, If(Enabled, ButtonState.Normal, ButtonState.Inactive))
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Sub
        End Class

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            For Each b In Properties.Buttons
                If b.Shortcut IsNot Nothing AndAlso b.Shortcut.Key <> Keys.None AndAlso b.Shortcut.Key = e.KeyData Then
                    e.Handled = True
                    PerformClick(b)
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>A group box with a caption and optional header buttons.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        Public ReadOnly Property CustomHeaderButtons As New ButtonsPanelControl.BaseButtonCollection
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property ShowCaption As Boolean = True

        Public Event CustomButtonClick As XtraBars.Docking2010.BaseButtonEventHandler

        Public Sub New()
            AddHandler CustomHeaderButtons.Changed, AddressOf BuildButtons
        End Sub

        ''' <summary>Presses a header button, as a click on it does.</summary>
        Public Sub PerformClick(button As ButtonPanel.IBaseButton)
            RaiseEvent CustomButtonClick(Me, New XtraBars.Docking2010.BaseButtonEventArgs(button))
        End Sub

        Private ReadOnly _headerButtons As New List(Of Button)

        Private Sub BuildButtons(sender As Object, e As EventArgs)
            For Each b In _headerButtons
                Controls.Remove(b)
            Next
            _headerButtons.Clear()
            Dim right = Width - 6
            For Each headerButton In CustomHeaderButtons
                Dim hb = headerButton
                Dim control As New Button With {.Text = hb.Caption, .AutoSize = True, .Height = 18, .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .TabStop = False, .Visible = hb.Visible}
                control.Width = TextRenderer.MeasureText(hb.Caption, Font).Width + 12
                right -= control.Width
                control.Location = New Point(right, 0)
                AddHandler control.Click, Sub() PerformClick(hb)
                _headerButtons.Add(control)
                Controls.Add(control)
                control.BringToFront()
            Next
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _headerButtons.Count > 0 Then BuildButtons(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupCaptionImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>One side of a SplitContainerControl.</summary>
    Public Class SplitGroupPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Two panels side by side (Horizontal) or one above the other.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        Public Shadows ReadOnly Property Panel1 As New SplitGroupPanel With {.Dock = DockStyle.Fill}
        Public Shadows ReadOnly Property Panel2 As New SplitGroupPanel With {.Dock = DockStyle.Fill}
        Private _position As Integer = -1

        Public Sub New()
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                _position = value
                ApplyPosition()
            End Set
        End Property

        Private Sub ApplyPosition()
            If _position < 0 Then Return
            Dim size = If(Orientation = Orientation.Vertical, Width, Height)
            If _position > Panel1MinSize AndAlso _position < size - Panel2MinSize - SplitterWidth Then SplitterDistance = _position
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplyPosition()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyPosition()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel

    ''' <summary>A button of a group's header.</summary>
    Public Interface IBaseButton
        ReadOnly Property Caption As String
        ReadOnly Property Visible As Boolean
    End Interface

End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl

    Public Class ButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class GroupBoxButton
        Implements ButtonPanel.IBaseButton

        Public ReadOnly Property Caption As String Implements ButtonPanel.IBaseButton.Caption
        Public ReadOnly Property Visible As Boolean Implements ButtonPanel.IBaseButton.Visible
        Public ReadOnly Property Tag As Object
        Public ReadOnly Property ImageOptions As ButtonImageOptions

        Public Sub New(caption As String, visible As Boolean, imageOptions As ButtonImageOptions, style As XtraBars.Docking2010.ButtonStyle, toolTip As String, groupIndex As Integer, enabled As Boolean, superTip As Object, useCaption As Boolean, isChecked As Boolean, visibleInHeader As Boolean, tag As Object, imageIndex As Integer)
            Me.Caption = caption
            Me.Visible = visible
            Me.ImageOptions = imageOptions
            Me.Tag = tag
        End Sub
    End Class

    Public Class BaseButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of ButtonPanel.IBaseButton)

        Public Event Changed As EventHandler

        Public Sub AddRange(buttons As ButtonPanel.IBaseButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ButtonPanel.IBaseButton)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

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

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>A button of a ButtonEdit; Tag and Kind tell the handler which one was pressed.</summary>
    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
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
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject, appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As Object, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.ImageOptions = If(imageOptions, New EditorButtonImageOptions)
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Event Changed As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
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

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' An editor's settings and events. A standalone editor owns one; a grid column shares one
    ''' among the cells it edits, and the events carry the editor as sender.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Friend OwnerEdit As TextEdit

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Public Event EditValueChanged As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                If OwnerEdit IsNot Nothing Then OwnerEdit.ApplyProperties()
            End Set
        End Property

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If OwnerEdit IsNot Nothing Then OwnerEdit.ApplyProperties()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _maxLength As Integer
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                If OwnerEdit IsNot Nothing Then OwnerEdit.ApplyProperties()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Event ButtonClick As ButtonPressedEventHandler

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

End Namespace
