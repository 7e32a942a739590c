' Stand-in for DevExpress.XtraBars (and .Docking, .Docking2010): bar managers, bars and bar items.
' Each bar is shown as a ToolStrip in its dock control (or its standalone dock control); each
' linked item is a button that raises ItemClick, a sub-item is a drop-down of its links, a header
' is a label, an edit item hosts the editor its repository item makes; item shortcuts work on the
' whole form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 2
        Width = 4
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As Object
        Public Sub New(item As BarItem, link As Object)
            Me.Item = item
            Me.Link = link
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>A command of a bar or ribbon. Its links are the buttons that show it.</summary>
    Public Class BarItem
        Inherits Component

        Private _caption As String = ""
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _enabled As Boolean = True
        Friend ReadOnly Links As New List(Of ToolStripItem)

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Hint As String = ""
        Public Property ItemShortcut As BarShortcut
        Public Property ShowItemShortcut As DefaultBoolean = DefaultBoolean.Default
        Public Property Alignment As BarItemLinkAlignment
        Public Property RibbonStyle As Ribbon.RibbonItemStyles = Ribbon.RibbonItemStyles.All
        Public Property VisibleInSearchMenu As Boolean = True
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public Property Manager As BarManager

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                For Each link In Links
                    link.Text = value
                Next
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                For Each link In Links
                    ' OnlyInCustomizing leaves the link visible here, since only Never hides it;
                    ' in DevExpress such an item shows only while the bars are being customized.
                    link.Visible = value <> BarItemVisibility.Never
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each link In Links
                    link.Enabled = value
                Next
            End Set
        End Property

        ''' <summary>Clicks the item as a person would: only when it is enabled.</summary>
        Public Sub PerformClick()
            If Not Enabled Then Return
            Dim e As New ItemClickEventArgs(Me, Nothing)
            RaiseEvent ItemClick(Me, e)
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
        End Sub

        ''' <summary>A new link of the item: a button on a bar, a menu item in a drop-down.</summary>
        Friend Overridable Function CreateLink(inMenu As Boolean) As ToolStripItem
            ' Links carry the caption only: the item's ImageOptions and its shortcut text are not
            ' shown on a bar or in a menu here, though DevExpress can show both.
            Dim link As ToolStripItem = If(inMenu, New ToolStripMenuItem(Caption), CType(New ToolStripButton(Caption), ToolStripItem))
            AddHandler link.Click, Sub() PerformClick()
            Return AddLink(link)
        End Function

        ''' <summary>Gives a new link the item's state and keeps it in step from then on.</summary>
        Friend Function AddLink(link As ToolStripItem) As ToolStripItem
            link.Visible = Visibility <> BarItemVisibility.Never
            link.Enabled = Enabled
            ' Hint is never read, so an item without a SuperTip gets no tooltip here; DevExpress
            ' shows Hint as the link's tooltip.
            If SuperTip IsNot Nothing Then link.ToolTipText = SuperTip.GetText
            If Alignment = BarItemLinkAlignment.Right Then link.Alignment = ToolStripItemAlignment.Right
            Links.Add(link)
            Return link
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A drop-down of its own links.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public Property ShowNavigationHeader As DefaultBoolean = DefaultBoolean.Default

        Friend Overrides Function CreateLink(inMenu As Boolean) As ToolStripItem
            Dim link As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(Caption), CType(New ToolStripDropDownButton(Caption), ToolStripDropDownItem))
            For Each info In LinksPersistInfo
                If info.BeginGroup AndAlso link.DropDownItems.Count > 0 Then link.DropDownItems.Add(New ToolStripSeparator)
                link.DropDownItems.Add(info.Item.CreateLink(True))
            Next
            Return AddLink(link)
        End Function
    End Class

    ''' <summary>A caption between links: a bold label.</summary>
    Public Class BarHeaderItem
        Inherits BarItem

        Friend Overrides Function CreateLink(inMenu As Boolean) As ToolStripItem
            Dim label As New ToolStripLabel(Caption)
            label.Font = New Font(label.Font, FontStyle.Bold)
            Return AddLink(label)
        End Function
    End Class

    ''' <summary>
    ''' An editor on a bar: the one its repository item (Edit) makes, with the item's caption. A
    ''' check editor is a checkable menu item (or toggle button) whose changes go through its
    ''' CheckEdit, so CheckedChanged comes with that editor as sender.
    ''' </summary>
    Public Class BarEditItem
        Inherits BarItem

        Public Property Edit As RepositoryItem

        Friend Overrides Function CreateLink(inMenu As Boolean) As ToolStripItem
            If Edit Is Nothing Then Return MyBase.CreateLink(inMenu)
            Dim editor = Edit.CreateEditor()
            Dim check = TryCast(editor, DevExpress.XtraEditors.CheckEdit)
            If check Is Nothing Then Return AddLink(New ToolStripControlHost(editor) With {.Text = Caption})
            Dim link As ToolStripItem
            If inMenu Then
                Dim menuItem As New ToolStripMenuItem(Caption) With {.CheckOnClick = True}
                ' The link starts unchecked and only pushes its state to the CheckEdit, never the
                ' reverse, whereas a DevExpress BarEditItem shows and updates its EditValue.
                AddHandler menuItem.CheckedChanged, Sub() check.Checked = menuItem.Checked
                link = menuItem
            Else
                Dim button As New ToolStripButton(Caption) With {.CheckOnClick = True}
                AddHandler button.CheckedChanged, Sub() check.Checked = button.Checked
                link = button
            End If
            Return AddLink(link)
        End Function
    End Class

    ''' <summary>The link of an item on a bar, as the designer persists it.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.New(item)
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, visible As Boolean, mostRecentlyUsed As Boolean, width As Integer, image As Image, paintStyle As BarItemPaintStyle)
            ' Caption, visible, width, image and paintStyle are dropped, so the per-link overrides
            ' that userDefine turns on in DevExpress have no effect here.
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DrawBorder As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property MinHeight As Integer
    End Class

    ''' <summary>A toolbar: a ToolStrip of its linked items.</summary>
    Public Class Bar
        Public Property BarName As String = ""
        ''' <summary>
        ''' DockCol and DockRow are not read here, so bars that share a dock are not arranged by row
        ''' and column as they are in DevExpress.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property Text As String = ""
        Public Property FloatLocation As Point
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Friend Strip As ToolStrip

        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Strip IsNot Nothing Then Strip.Visible = value
            End Set
        End Property

        Friend Function CreateStrip() As ToolStrip
            Strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = System.Windows.Forms.DockStyle.Fill, .Visible = _visible}
            For Each info In LinksPersistInfo
                If info.BeginGroup AndAlso Strip.Items.Count > 0 Then Strip.Items.Add(New ToolStripSeparator)
                Strip.Items.Add(info.Item.CreateLink(False))
            Next
            If OptionsBar.MinHeight > 0 Then Strip.MinimumSize = New Size(0, OptionsBar.MinHeight)
            Return Strip
        End Function
    End Class

    Public Class Bars
        Inherits List(Of Bar)
    End Class

    Public Class BarItems
        Inherits List(Of BarItem)
    End Class

    ''' <summary>The area of a form's edge where bars dock.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    ''' <summary>A dock area placed anywhere on the form, for bars docked Standalone.</summary>
    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    Public Class BarDockControls
        Inherits List(Of BarDockControl)
    End Class

    ''' <summary>Owns the bars and items of a form; shows them when initialisation ends.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property DockManager As Docking.DockManager
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property DockControls As New BarDockControls
        Private _form As Control
        Private _built As Boolean

        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                Dim f = TryCast(value, System.Windows.Forms.Form)
                If f IsNot Nothing Then
                    f.KeyPreview = True
                    RemoveHandler f.KeyDown, AddressOf FormKeyDown
                    AddHandler f.KeyDown, AddressOf FormKeyDown
                End If
            End Set
        End Property

        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
            For Each item In Items
                If item.ItemShortcut IsNot Nothing AndAlso item.ItemShortcut.Key = e.KeyData AndAlso item.Visibility <> BarItemVisibility.Never AndAlso item.Enabled Then
                    e.Handled = True
                    item.PerformClick()
                    Return
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _built Then Return
            _built = True
            For Each item In Items
                item.Manager = Me
            Next
            For Each bar In Bars
                Dim dock = If(bar.StandaloneBarDockControl, DockControls.Find(Function(d) Not TypeOf d Is StandaloneBarDockControl AndAlso d.Dock = ToDock(bar.DockStyle)))
                If dock Is Nothing AndAlso bar.DockStyle = BarDockStyle.Standalone Then dock = DockControls.Find(Function(d) TypeOf d Is StandaloneBarDockControl)
                Dim strip = bar.CreateStrip()
                If dock IsNot Nothing Then
                    dock.Controls.Add(strip)
                    If dock.Dock = DockStyle.Top OrElse dock.Dock = DockStyle.Bottom Then dock.Height = strip.PreferredSize.Height
                ElseIf _form IsNot Nothing Then
                    strip.Dock = ToDock(bar.DockStyle)
                    _form.Controls.Add(strip)
                End If
            Next
        End Sub

        Private Shared Function ToDock(style As BarDockStyle) As DockStyle
            Select Case style
                Case BarDockStyle.Left : Return DockStyle.Left
                Case BarDockStyle.Right : Return DockStyle.Right
                Case BarDockStyle.Bottom : Return DockStyle.Bottom
                ' None also falls to Top, so a floating bar is docked at the top here, unlike
                ' DevExpress, where None makes the bar float at FloatLocation.
                Case Else : Return DockStyle.Top
            End Select
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    ''' <summary>Owns a form's dock panels; the program's forms have none, so it keeps their settings.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Property Form As ContainerControl
        Public Property MenuManager As Object
        Public ReadOnly Property TopZIndexControls As New List(Of String)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            TopZIndexControls.Clear()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form IsNot Nothing Then Form.PerformLayout()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010

    Public Enum ButtonStyle
        PushButton = 0
        CheckButton = 1
    End Enum

    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
        Public Sub New(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub BaseButtonEventHandler(sender As Object, e As BaseButtonEventArgs)

    ''' <summary>A header button of a dock panel was pressed.</summary>
    Public Class ButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
        Public Sub New(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
    End Class

End Namespace
