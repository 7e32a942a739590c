' Stand-in for DevExpress.XtraEditors: forms, editors and containers, each on the nearest
' System.Windows.Forms control. An editor keeps its value in EditValue and raises the events that
' the program handles; its settings live in Properties (a repository item, see Repository.vb).
' Editors raise no events while their Properties are being initialised by the designer.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Class FormIconOptions
        Public Property Image As Image
        Public Property Icon As Icon
        Public Property SvgImage As Svg.SvgImage
    End Class

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New AppearanceObject

        Protected Overrides Sub OnLoad(e As EventArgs)
            ' Only IconOptions.Icon reaches the form, and only once at load; IconOptions.Image and
            ' SvgImage are stored but never shown. DevExpress uses them as the form's icon.
            If IconOptions.Icon IsNot Nothing Then Icon = IconOptions.Icon
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

    ''' <summary>Applies the settings of an appearance to a control.</summary>
    Friend Module AppearanceApply
        Friend Sub Apply(a As AppearanceObject, control As Control)
            If a.Options.UseFont AndAlso a.Font IsNot Nothing Then control.Font = a.Font
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then control.ForeColor = a.ForeColor
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then control.BackColor = a.BackColor
        End Sub

        Friend Function ToTextAlign(h As HorzAlignment) As HorizontalAlignment
            Select Case h
                Case HorzAlignment.Far : Return HorizontalAlignment.Right
                Case HorzAlignment.Center : Return HorizontalAlignment.Center
                Case Else : Return HorizontalAlignment.Left
            End Select
        End Function
    End Module

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ' The label's Appearance is copied onto it once, when its handle is first created, so
            ' later changes to font or colors do not show. DevExpress repaints a label when its
            ' Appearance changes.
            AppearanceApply.Apply(Appearance, Me)
        End Sub
    End Class

    ''' <summary>
    ''' A text editor. EditValue follows the typed text (a Decimal with a numeric mask); setting
    ''' EditValue shows its text in the item's format. Both raise EditValueChanged and TextChanged.
    ''' Text that stands for no value yet (a half-typed number or date) leaves EditValue as it
    ''' was, and leaving the editor shows the value's text again.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize

        Private _item As RepositoryItem
        Private _editValue As Object
        Private _syncing As Boolean
        ''' <summary>Set when the value changes; the grid posts an in-place editor's value when set.</summary>
        Friend EditModified As Boolean
        ''' <summary>True when the editor edits a grid cell: Enter then belongs to the grid.</summary>
        Friend InGrid As Boolean

        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object
        ''' <summary>
        ''' SuperTip is only stored and never shown in this stub, while DevExpress shows a super
        ''' tool tip when the mouse hovers over the editor.
        ''' </summary>
        Public Property SuperTip As SuperToolTip

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            UseItem(CreateRepositoryItem())
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(_item, RepositoryItemTextEdit)
            End Get
        End Property

        Friend ReadOnly Property Item As RepositoryItem
            Get
                Return _item
            End Get
        End Property

        ''' <summary>Makes the editor work with an item (its own, or a grid column's).</summary>
        Friend Sub UseItem(item As RepositoryItem)
            If _item IsNot Nothing Then RemoveHandler _item.Changed, AddressOf ItemChanged
            _item = item
            AddHandler _item.Changed, AddressOf ItemChanged
            ApplyProperties()
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return _item.ReadOnly
            End Get
            Set(value As Boolean)
                _item.ReadOnly = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If SameValue(_editValue, value) Then Return
                _editValue = value
                EditModified = True
                ShowValue()
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            Return Object.Equals(a, b) AndAlso (a Is Nothing OrElse a.GetType Is b.GetType)
        End Function

        ''' <summary>Sets the value without raising events (a grid cell loading into its editor).</summary>
        Friend Sub LoadValue(value As Object)
            _editValue = value
            ShowValue()
            EditModified = False
        End Sub

        ''' <summary>Shows the text of the value.</summary>
        Friend Sub ShowValue()
            Dim text = _item.GetDisplayText(_editValue)
            If MyBase.Text = text Then Return
            _syncing = True
            Try
                MyBase.Text = text
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _syncing Then
                Dim value As Object = Nothing
                If _item.TryParse(MyBase.Text, value) AndAlso Not SameValue(_editValue, value) Then
                    _editValue = value
                    EditModified = True
                    If Not _item.IsLoading Then MyBase.OnTextChanged(e)
                    OnEditValueChanged(EventArgs.Empty)
                    Return
                End If
            End If
            If Not _item.IsLoading Then MyBase.OnTextChanged(e)
        End Sub

        Protected Overridable Sub OnEditValueChanged(e As EventArgs)
            If _item.IsLoading Then Return
            RaiseEvent EditValueChanged(Me, e)
            _item.RaiseEditValueChanged(Me, e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            ShowValue()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim item = TryCast(_item, RepositoryItemTextEdit)
            If item IsNot Nothing AndAlso item.IsNumeric AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
                Dim f = Globalization.NumberFormatInfo.CurrentInfo
                If Not (e.KeyChar = "-"c OrElse e.KeyChar = "%"c OrElse f.NumberDecimalSeparator.Contains(e.KeyChar) OrElse f.NumberGroupSeparator.Contains(e.KeyChar)) Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso Not InGrid AndAlso EnterMoveNextControl AndAlso e.KeyData = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                Dim container As Control = FindForm()
                If container IsNot Nothing Then container.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        ''' <summary>Whether text can be typed (ButtonEdit's TextEditStyle can forbid it).</summary>
        Protected Overridable ReadOnly Property TextEditable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>Applies the repository item's settings to the control.</summary>
        Friend Overridable Sub ApplyProperties()
            Dim item = TryCast(_item, RepositoryItemTextEdit)
            MyBase.ReadOnly = _item.ReadOnly OrElse Not TextEditable
            ' A MaxLength of 0 or less becomes the TextBox default of 32767 characters, so longer
            ' text is cut off in this stub. DevExpress treats 0 as no limit.
            MaxLength = If(item IsNot Nothing AndAlso item.MaxLength > 0, item.MaxLength, 32767)
            Dim a = _item.Appearance, ro = _item.AppearanceReadOnly
            TextAlign = If(a.Options.UseTextOptions, ToTextAlign(a.TextOptions.HAlignment), HorizontalAlignment.Left)
            BackColor = If(_item.ReadOnly AndAlso ro.Options.UseBackColor, ro.BackColor, If(a.Options.UseBackColor, a.BackColor, SystemColors.Window))
            ForeColor = If(_item.ReadOnly AndAlso ro.Options.UseForeColor, ro.ForeColor, If(a.Options.UseForeColor, a.ForeColor, SystemColors.WindowText))
            If _item.ReadOnly AndAlso ro.Options.UseFont AndAlso ro.Font IsNot Nothing Then
                Font = ro.Font
            ElseIf a.Options.UseFont AndAlso a.Font IsNot Nothing Then
                Font = a.Font
            End If
            ShowValue()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _item.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _item.EndInit()
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(Item, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A text editor with buttons at its right edge; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttonPanel As New Panel With {.Dock = DockStyle.Right, .Width = 0}

        Public Sub New()
            Controls.Add(_buttonPanel)
            BuildButtons()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(Item, RepositoryItemButtonEdit)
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
            If button.Enabled Then OnButtonPressed(button)
        End Sub

        ''' <summary>A button was pressed: raises ButtonClick with this editor as sender.</summary>
        Protected Overridable Sub OnButtonPressed(button As EditorButton)
            Properties.RaiseButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub

        Protected Overrides ReadOnly Property TextEditable As Boolean
            Get
                Return Properties.TextEditStyle = TextEditStyles.Standard
            End Get
        End Property

        ''' <summary>Also rebuilds the buttons. Text cannot flow around them, so it keeps to the left of them.</summary>
        Friend Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If _buttonPanel Is Nothing Then Return
            BuildButtons()
            If _buttonPanel.Width > 0 Then TextAlign = HorizontalAlignment.Left
        End Sub

        Private Sub BuildButtons()
            _buttonPanel.Controls.Clear()
            Dim width = 0
            For Each b In Properties.Buttons.Reverse
                If Not b.Visible Then Continue For
                Dim editorButton = b
                Dim w = If(editorButton.Width > 0, editorButton.Width, 20)
                Dim control As New EditorButtonBox With {.Text = editorButton.DisplayText, .Width = w, .Dock = DockStyle.Left, .Enabled = editorButton.Enabled, .Cursor = Cursors.Default}
                AddHandler control.Click, Sub()
                                              If CanFocus AndAlso Not Focused Then Focus()
                                              PerformClick(editorButton)
                                          End Sub
                _buttonPanel.Controls.Add(control)
                width += w
            Next
            _buttonPanel.Width = width
        End Sub

        ''' <summary>A drawn button inside the text box; it takes no focus from the text.</summary>
        Private Class EditorButtonBox
            Inherits Control
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                SetStyle(ControlStyles.ResizeRedraw, True)
            End Sub
            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                ControlPaint.DrawButton(e.Graphics, ClientRectangle, If(Enabled, ButtonState.Normal, ButtonState.Inactive))
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Sub
        End Class

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            For Each b In Properties.Buttons
                If b.Visible AndAlso b.Shortcut IsNot Nothing AndAlso b.Shortcut.Key <> Keys.None AndAlso b.Shortcut.Key = e.KeyData Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    PerformClick(b)
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>A check box; Checked and EditValue (a Boolean) go together.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize

        Private _item As RepositoryItemCheckEdit
        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            UseItem(New RepositoryItemCheckEdit)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _item
            End Get
        End Property

        Friend Sub UseItem(item As RepositoryItemCheckEdit)
            If _item IsNot Nothing Then RemoveHandler _item.Changed, AddressOf ItemChanged
            _item = item
            AddHandler _item.Changed, AddressOf ItemChanged
            ItemChanged(item, EventArgs.Empty)
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            Text = _item.Caption
            AutoCheck = Not _item.ReadOnly
        End Sub

        Public Property EditValue As Object
            Get
                ' EditValue is always the Boolean Checked state here, and the indeterminate check
                ' state is not represented. DevExpress returns the item's ValueChecked,
                ' ValueUnchecked or ValueGrayed, so a grayed box gives null there.
                Return Checked
            End Get
            Set(value As Object)
                Checked = RepositoryItemCheckEdit.ToBoolean(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If _item.IsLoading Then Return
            MyBase.OnCheckedChanged(e)
            _item.RaiseCheckedChanged(Me, e)
            RaiseEvent EditValueChanged(Me, e)
            _item.RaiseEditValueChanged(Me, e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso EnterMoveNextControl AndAlso e.KeyData = Keys.Enter AndAlso FindForm() IsNot Nothing Then
                e.Handled = True
                FindForm.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _item.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _item.EndInit()
        End Sub
    End Class

    ''' <summary>Options as radio buttons; EditValue is the Value of the chosen item.</summary>
    Public Class RadioGroup
        Inherits Panel
        Implements ISupportInitialize

        Private _item As RepositoryItemRadioGroup
        Private _editValue As Object
        Private _building As Boolean
        Public Property EnterMoveNextControl As Boolean
        Public Property SuperTip As SuperToolTip

        Public Event SelectedIndexChanged As EventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            UseItem(New RepositoryItemRadioGroup)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return _item
            End Get
        End Property

        Friend Sub UseItem(item As RepositoryItemRadioGroup)
            If _item IsNot Nothing Then RemoveHandler _item.Changed, AddressOf ItemChanged
            _item = item
            AddHandler _item.Changed, AddressOf ItemChanged
            ItemChanged(item, EventArgs.Empty)
        End Sub

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Object.Equals(_editValue, value) Then Return
                _editValue = value
                ShowSelection()
                If _item.IsLoading Then Return
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                _item.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The index of the item whose Value is EditValue (compared as text when the types differ).</summary>
        Public Property SelectedIndex As Integer
            Get
                For i = 0 To _item.Items.Count - 1
                    If Object.Equals(_item.Items(i).Value, _editValue) Then Return i
                Next
                For i = 0 To _item.Items.Count - 1
                    If _editValue IsNot Nothing AndAlso _item.Items(i).Value IsNot Nothing AndAlso _item.Items(i).Value.ToString = _editValue.ToString Then Return i
                Next
                Return -1
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < _item.Items.Count, _item.Items(value).Value, Nothing)
            End Set
        End Property

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            _building = True
            Try
                Controls.Clear()
                For i = 0 To _item.Items.Count - 1
                    Dim index = i
                    Dim button As New RadioButton With {.Text = _item.Items(i).Description, .Enabled = _item.Items(i).Enabled AndAlso Not _item.ReadOnly, .AutoSize = False}
                    AddHandler button.CheckedChanged, Sub()
                                                          If button.Checked AndAlso Not _building Then SelectedIndex = index
                                                      End Sub
                    Controls.Add(button)
                Next
                BorderStyle = If(_item.BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
                If _item.Appearance.Options.UseBackColor Then BackColor = _item.Appearance.BackColor
                LayoutButtons()
            Finally
                _building = False
            End Try
            ShowSelection()
        End Sub

        Private Sub ShowSelection()
            Dim index = SelectedIndex
            _building = True
            Try
                For i = 0 To Controls.Count - 1
                    CType(Controls(i), RadioButton).Checked = (i = index)
                Next
            Finally
                _building = False
            End Try
        End Sub

        ''' <summary>Items side by side when they fit, else one under another.</summary>
        Private Sub LayoutButtons()
            Dim n = Controls.Count
            If n = 0 Then Return
            Dim area = ClientRectangle
            Dim sideBySide = area.Width \ n >= 60 AndAlso area.Height < 24 * n
            For i = 0 To n - 1
                Controls(i).Bounds = If(sideBySide, New Rectangle(area.Left + i * area.Width \ n, area.Top, area.Width \ n, area.Height), New Rectangle(area.Left, area.Top + i * area.Height \ n, area.Width, Math.Max(area.Height \ n, 18)))
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutButtons()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _item.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _item.EndInit()
        End Sub
    End Class

    ''' <summary>An image box; EditValue is the Image (bytes are read as an image).</summary>
    Public Class PictureEdit
        Inherits PictureBox
        Implements ISupportInitialize

        Private _item As RepositoryItemPictureEdit
        Private _editValue As Object
        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            UseItem(New RepositoryItemPictureEdit)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _item
            End Get
        End Property

        Friend Sub UseItem(item As RepositoryItemPictureEdit)
            If _item IsNot Nothing Then RemoveHandler _item.Changed, AddressOf ItemChanged
            _item = item
            AddHandler _item.Changed, AddressOf ItemChanged
            ItemChanged(item, EventArgs.Empty)
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            Select Case _item.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                Case Else : SizeMode = PictureBoxSizeMode.Normal
            End Select
            BorderStyle = If(_item.BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            If _item.Appearance.Options.UseBackColor Then BackColor = _item.Appearance.BackColor
        End Sub

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                If TypeOf value Is Image Then
                    MyBase.Image = CType(value, Image)
                ElseIf TypeOf value Is Byte() AndAlso CType(value, Byte()).Length > 0 Then
                    MyBase.Image = Drawing.Image.FromStream(New IO.MemoryStream(CType(value, Byte())))
                Else
                    MyBase.Image = Nothing
                End If
                If _item.IsLoading Then Return
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                _item.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _item.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _item.EndInit()
        End Sub
    End Class

    Public Class SimpleButtonImageOptions
        Private ReadOnly _owner As SimpleButton
        Private _alignment As ImageAlignToText

        Friend Sub New(owner As SimpleButton)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _owner.ShownImage
            End Get
            Set(value As Image)
                _owner.ShownImage = value
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return _alignment
            End Get
            Set(value As ImageAlignToText)
                _alignment = value
                Select Case value
                    Case ImageAlignToText.TopLeft, ImageAlignToText.TopCenter, ImageAlignToText.TopRight : _owner.TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageAlignToText.BottomLeft, ImageAlignToText.BottomCenter, ImageAlignToText.BottomRight : _owner.TextImageRelation = TextImageRelation.TextAboveImage
                    Case ImageAlignToText.RightTop, ImageAlignToText.RightCenter, ImageAlignToText.RightBottom : _owner.TextImageRelation = TextImageRelation.TextBeforeImage
                    Case ImageAlignToText.None : _owner.TextImageRelation = TextImageRelation.Overlay
                    Case Else : _owner.TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Friend Property ShownImage As Image
            Get
                Return Image
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property
    End Class

    ''' <summary>A panel with a border unless BorderStyle is NoBorder.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _borderStyle As BorderStyles

        Public Sub New()
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

    ''' <summary>A horizontal line across the middle of its area, inside its Padding.</summary>
    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area = New Rectangle(Padding.Left, Padding.Top, Math.Max(0, Width - Padding.Horizontal), Math.Max(0, Height - Padding.Vertical))
            Dim y = area.Top + area.Height \ 2
            e.Graphics.DrawLine(SystemPens.ControlDark, area.Left, y, area.Right, y)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

    ''' <summary>A group box with a caption and optional header buttons.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        ''' <summary>
        ''' CaptionImageOptions, CustomHeaderButtonsLocation, CaptionLocation and GroupStyle are
        ''' stored only and change nothing in this stub. Header buttons always sit at the top right
        ''' and the caption stays where GroupBox puts it, while DevExpress draws the caption image
        ''' and lays out caption and buttons by these settings.
        ''' </summary>
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        Public ReadOnly Property CustomHeaderButtons As New ButtonsPanelControl.BaseButtonCollection
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property CaptionLocation As Locations
        Public Property GroupStyle As GroupStyle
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

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
            If Not ShowCaption Then Text = ""
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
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
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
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

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            MyBase.BeginInit()
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            MyBase.EndInit()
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

        ''' <summary>
        ''' Only caption, visibility, image options and tag are kept, and the image is never drawn.
        ''' The enabled flag, tool tip, checked state and the other arguments are ignored, so a
        ''' button created disabled still raises CustomButtonClick here, unlike DevExpress.
        ''' </summary>
        Public Sub New(caption As String, visible As Boolean, imageOptions As ButtonImageOptions, style As XtraBars.Docking2010.ButtonStyle, toolTip As String, groupIndex As Integer, enabled As Boolean, superTip As SuperToolTip, useCaption As Boolean, isChecked As Boolean, visibleInHeader As Boolean, tag As Object, imageIndex As Integer)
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
