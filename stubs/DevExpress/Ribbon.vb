' Stand-in for DevExpress.XtraBars.Ribbon: the ribbon form and its ribbon. The ribbon is a strip of
' page tabs over the groups of the chosen page; each group shows its item links as buttons (large
' items with the picture above the caption) that raise ItemClick, sub-items as drop-downs, and
' item shortcuts work on the whole form.
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        MacOffice = 4
        TabletOffice = 5
        OfficeUniversal = 6
        Office2019 = 7
    End Enum

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm

        Private _ribbon As RibbonControl

        ''' <summary>The form's ribbon; its item shortcuts then work on the form.</summary>
        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value IsNot Nothing Then value.Manager.Form = Me
            End Set
        End Property
    End Class

    Public Class RibbonPageCategoryOptions
        Public Property ShowCaptions As Boolean = True
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonBarItems
        Inherits List(Of BarItem)
    End Class

    ''' <summary>The links of a group: items, each optionally starting a new section.</summary>
    Public Class RibbonPageGroupItemLinkCollection
        Inherits List(Of LinkPersistInfo)

        Public Overloads Sub Add(item As BarItem)
            Add(New LinkPersistInfo(item))
        End Sub

        Public Overloads Sub Add(item As BarItem, beginGroup As Boolean)
            Add(New LinkPersistInfo(item, beginGroup))
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property ItemLinks As New RibbonPageGroupItemLinkCollection
    End Class

    Public Class RibbonPageGroupCollection
        Inherits List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property Groups As New RibbonPageGroupCollection
    End Class

    Public Class RibbonPageCollection
        Inherits List(Of RibbonPage)
    End Class

    Public Class RibbonApplicationButtonImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>The ribbon: page tabs over a strip of the chosen page's groups.</summary>
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Top, .Height = 24}
        Private ReadOnly _strips As New Panel With {.Dock = DockStyle.Fill}
        Private _built As Boolean
        ''' <summary>Keeps the items, raises their ItemClick and works their shortcuts.</summary>
        Friend ReadOnly Manager As New BarManager

        Public ReadOnly Property Items As New RibbonBarItems
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem With {.Caption = "", .Visibility = BarItemVisibility.Never}
        Public ReadOnly Property OptionsPageCategories As New RibbonPageCategoryOptions
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property ApplicationButtonImageOptions As New RibbonApplicationButtonImageOptions
        Public Property ApplicationButtonText As String = ""
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property MaxItemId As Integer
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowPageHeadersInFormCaption As DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowQatLocationSelector As Boolean = True
        Public Property ShowToolbarCustomizeItem As Boolean = True

        Public Sub New()
            Dock = DockStyle.Top
            Controls.Add(_strips)
            Controls.Add(_tabs)
            AddHandler _tabs.SelectedIndexChanged, Sub() ShowPage()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _built = False
        End Sub

        ''' <summary>Builds a tab and a strip of group links for each page, and shows the first.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _built Then Return
            _built = True
            Manager.Items.Clear()
            Manager.Items.AddRange(Items)
            For Each item In Items
                item.Manager = Manager
            Next
            _tabs.TabPages.Clear()
            _strips.Controls.Clear()
            For Each page In Pages.Where(Function(p) p.Visible)
                Dim strip = CreateStrip(page)
                _strips.Controls.Add(strip)
                _tabs.TabPages.Add(New TabPage(page.Text) With {.Tag = strip})
            Next
            ' ShowOnMultiplePages shows the tabs here even when only one page is visible, and so
            ' does Default; DevExpress shows page headers in ShowOnMultiplePages mode only when
            ' there are several pages.
            _tabs.Visible = ShowPageHeadersMode <> ShowPageHeadersMode.Hide
            ShowPage()
        End Sub

        Private Shared Function CreateStrip(page As RibbonPage) As ToolStrip
            Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
            ' Group captions are not drawn here, and groups are only parted by a separator,
            ' whereas the DevExpress ribbon shows each group's Text under its links.
            For Each group In page.Groups.Where(Function(g) g.Visible)
                If strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                For Each info In group.ItemLinks
                    If info.BeginGroup AndAlso strip.Items.Count > 0 AndAlso Not TypeOf strip.Items(strip.Items.Count - 1) Is ToolStripSeparator Then strip.Items.Add(New ToolStripSeparator)
                    Dim link = info.Item.CreateLink(False)
                    If info.Item.RibbonStyle = RibbonItemStyles.Large Then
                        link.TextImageRelation = TextImageRelation.ImageAboveText
                        If info.Item.ImageOptions.LargeImage IsNot Nothing Then link.Image = info.Item.ImageOptions.LargeImage
                    ElseIf info.Item.ImageOptions.Image IsNot Nothing Then
                        link.Image = info.Item.ImageOptions.Image
                    End If
                    strip.Items.Add(link)
                Next
            Next
            Return strip
        End Function

        ''' <summary>Shows the strip of the chosen page.</summary>
        Private Sub ShowPage()
            Dim shown = If(_tabs.SelectedTab Is Nothing, Nothing, CType(_tabs.SelectedTab.Tag, ToolStrip))
            For Each strip As Control In _strips.Controls
                strip.Visible = strip Is shown
            Next
            Dim stripHeight = If(shown Is Nothing, 0, shown.PreferredSize.Height)
            ' Application button, quick access toolbar and minimize settings are never read, so
            ' none of them is drawn here, while DevExpress draws them depending on RibbonStyle.
            Height = If(_tabs.Visible, _tabs.Height, 0) + Math.Max(stripHeight, 40)
        End Sub
    End Class

End Namespace
