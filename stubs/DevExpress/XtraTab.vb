' Stand-in for DevExpress.XtraTab: a tab control and its pages, on TabControl and TabPage. A page
' whose PageVisible is False leaves the tab row and comes back in its place when shown again.

Namespace DevExpress.XtraTab

    Public Enum TabHeaderLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public Class XtraTabPageImageOptions
        Public Property Image As Image
    End Class

    Public Class PageAppearance
        Public ReadOnly Property PageClient As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private _pageVisible As Boolean = True
        Friend Owner As XtraTabControl

        ''' <summary>
        ''' The image is kept but never drawn in this stub, unlike DevExpress, which shows it in the
        ''' page's tab header.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New XtraTabPageImageOptions
        Public ReadOnly Property Appearance As New PageAppearance

        ''' <summary>
        ''' A hidden page is taken out of TabPages in this stub and put back by ShowPages, unlike
        ''' DevExpress, where a hidden page stays in TabPages and only its header is hidden.
        ''' </summary>
        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(value As Boolean)
                _pageVisible = value
                If Owner IsNot Nothing Then Owner.ShowPages()
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Appearance.PageClient.Options.UseBackColor Then BackColor = Appearance.PageClient.BackColor
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _pages As New List(Of XtraTabPage)
        Private _initializing As Boolean
        Private _showing As Boolean
        Private _headerLocation As TabHeaderLocation
        Private _pendingSelection As XtraTabPage

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                _pendingSelection = Nothing
                If value Is Nothing OrElse TabPages.Contains(value) Then
                    SelectedTab = value
                Else
                    _pendingSelection = value
                End If
            End Set
        End Property

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return _headerLocation
            End Get
            Set(value As TabHeaderLocation)
                _headerLocation = value
                Alignment = CType([Enum].Parse(GetType(TabAlignment), value.ToString), TabAlignment)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, XtraTabPage)
            If page Is Nothing OrElse _showing Then Return
            page.Owner = Me
            If Not _pages.Contains(page) Then _pages.Add(page)
            If Not _initializing AndAlso Not page.PageVisible Then ShowPages()
            If page Is _pendingSelection Then SelectedTabPage = page
        End Sub

        ''' <summary>Puts exactly the visible pages in the tab row, in their first order.</summary>
        Friend Sub ShowPages()
            If _initializing OrElse _showing Then Return
            Dim wanted = _pages.Where(Function(p) p.PageVisible).ToList
            If wanted.SequenceEqual(TabPages.OfType(Of XtraTabPage)) Then Return
            Dim selected = SelectedTab
            _showing = True
            Try
                SuspendLayout()
                TabPages.Clear()
                TabPages.AddRange(wanted.ToArray)
                If selected IsNot Nothing AndAlso TabPages.Contains(selected) Then SelectedTab = selected
            Finally
                ResumeLayout()
                _showing = False
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ShowPages()
        End Sub
    End Class

End Namespace
