' Stand-in for DevExpress.Utils, DevExpress.Data and DevExpress.LookAndFeel: appearance, format,
' tooltip and shortcut settings that the designers set, the numeric mask type, and the row
' deletion event data. Appearance is kept as plain properties; formats are applied to displayed
' text; a super tooltip becomes the plain tooltip text of what it is set on.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum ToolTipAnchor
        [Default] = 0
        BoundsCursor = 1
        Cursor = 2
        [Object] = 3
    End Enum

    Public Enum GroupElementLocation
        [Default] = 0
        BeforeText = 1
        AfterText = 2
    End Enum

    Public Enum GroupStyle
        [Default] = 0
        Title = 1
        Card = 2
        Light = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
    End Class

    ''' <summary>Colours and font; as in DevExpress, setting one also turns its Use... option on.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Private _foreColor, _backColor As Color

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = True
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Options.UseForeColor = True
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Options.UseBackColor = True
            End Set
        End Property

        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class ToolTipItemImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>A line of a super tooltip.</summary>
    Public Class BaseToolTipItem
        Public Property Text As String = ""
        Public ReadOnly Property ImageOptions As New ToolTipItemImageOptions
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    ''' <summary>A tooltip of several lines; shown as its lines joined, one under the other.</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of BaseToolTipItem)

        Friend Function GetText() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) If(TypeOf i Is ToolTipSeparatorItem, "", i.Text.Trim)))
        End Function
    End Class

    ''' <summary>A key combination that triggers an editor button or a bar item.</summary>
    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Display format of a column or editor: "n2", "d", "{0:n2}"...</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatString = "" OrElse FormatType = FormatType.None Then Return value.ToString
            Dim format As String = If(FormatString.Contains("{"), FormatString, "{0:" & FormatString & "}")
            Try
                Return String.Format(format, value)
            Catch ex As FormatException
                Return value.ToString
            End Try
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>A vector image as its SVG document; the resources hold it as bytes.</summary>
    <TypeConverter(GetType(SvgImageConverter))>
    Public Class SvgImage
        Friend ReadOnly Data As Byte()
        Friend Sub New(data As Byte())
            Me.Data = data
        End Sub
    End Class

    ''' <summary>Reads an SvgImage from the bytes a .resx entry holds.</summary>
    Public Class SvgImageConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            If TypeOf value Is Byte() Then Return New SvgImage(CType(value, Byte()))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    ''' <summary>Colours of the skin, by their use.</summary>
    Public Class DXSkinColors
        Public Class ForeColors
            Public Shared ReadOnly Property ControlText As Color = SystemColors.ControlText
            Public Shared ReadOnly Property Question As Color = Color.FromArgb(0, 102, 204)
        End Class
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Class RowDeletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property ListSourceIndex As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(rowHandle As Integer, listSourceIndex As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.ListSourceIndex = listSourceIndex
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub RowDeletedEventHandler(sender As Object, e As RowDeletedEventArgs)

    ''' <summary>Raised before a row is deleted; Cancel keeps it.</summary>
    Public Class RowDeletingEventArgs
        Inherits RowDeletedEventArgs
        Public Property Cancel As Boolean
        Public Sub New(rowHandle As Integer, listSourceIndex As Integer, row As Object)
            MyBase.New(rowHandle, listSourceIndex, row)
        End Sub
    End Class

    Public Delegate Sub RowDeletingEventHandler(sender As Object, e As RowDeletingEventArgs)

End Namespace

Namespace DevExpress.Data.Mask

    ''' <summary>Names the numeric mask in an editor's MaskSettings: the value is a Decimal.</summary>
    Public MustInherit Class NumericMaskManager
    End Class

End Namespace
