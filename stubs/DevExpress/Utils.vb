' Stand-in for DevExpress WinForms: DevExpress.Utils appearance objects, enums, context items, SVG images, LookAndFeel and Skins.
Imports System.IO

Namespace DevExpress.Utils

#Region "Enums"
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

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum

    Public Enum HKeyPrefix
        [Default] = 0
        None = 1
        Show = 2
        Hide = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Left = 1
        Right = 2
        Top = 3
        Bottom = 4
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Enum ToolTipIconType
        None = 0
        Application = 1
        Asterisk = 2
        [Error] = 3
        Exclamation = 4
        Hand = 5
        Information = 6
        Question = 7
        Warning = 8
        WindLogo = 9
    End Enum

    Public Enum SvgImageColorizationMode
        [Default] = 0
        None = 1
        CommonPalette = 2
        Full = 3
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

    Public Enum ContextItemAlignment
        TopNear = 0
        TopFar = 1
        BottomNear = 2
        BottomFar = 3
        Center = 4
        NearCenter = 5
        FarCenter = 6
        CenterFar = 7
        CenterNear = 8
    End Enum

    Public Enum ContextItemVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum
#End Region

#Region "Appearance"
    ''' <summary>Which appearance settings are in force.</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
    End Class

    ''' <summary>Colours and font of an element; raises Changed so that a control can take them over.</summary>
    Public Class AppearanceObject
        Private _Back_Color As Color = Color.Empty
        Private _Fore_Color As Color = Color.Empty
        Private _Font As Font

        Public Event Changed As EventHandler

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BorderColor As Color = Color.Empty
        Public Property Image As Image
        Public Property FontSizeDelta As Integer

        Public Property BackColor As Color
            Get
                Return _Back_Color
            End Get
            Set(value As Color)
                ' Setting BackColor, ForeColor or Font here leaves the matching Options flag
                ' (UseBackColor, UseForeColor, UseFont) unchanged. The real AppearanceObject
                ' switches that flag on when the property is set.
                _Back_Color = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _Fore_Color
            End Get
            Set(value As Color)
                _Fore_Color = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Font As Font
            Get
                If _Font Is Nothing Then Return Control.DefaultFont
                Return _Font
            End Get
            Set(value As Font)
                _Font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>True once a font was set.</summary>
        Public ReadOnly Property HasFont As Boolean
            Get
                Return _Font IsNot Nothing
            End Get
        End Property

        ''' <summary>Puts the set colours and font on a control.</summary>
        Public Sub ApplyTo(target As Control)
            If target Is Nothing Then Return
            If _Font IsNot Nothing Then target.Font = _Font
            If Not _Fore_Color.IsEmpty Then target.ForeColor = _Fore_Color
            If Not _Back_Color.IsEmpty Then
                Try
                    target.BackColor = _Back_Color
                Catch ex As ArgumentException
                    ' a control that takes no transparent back colour keeps its own
                End Try
            End If
        End Sub

        ''' <summary>Puts only the back colour on a container (font and fore colour would pass on to its controls).</summary>
        Public Sub ApplyBackColorTo(target As Control)
            If target Is Nothing OrElse _Back_Color.IsEmpty Then Return
            Try
                target.BackColor = _Back_Color
            Catch ex As ArgumentException
            End Try
        End Sub

        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            ' This stub's Assign copies only the back colour, fore colour and font. The real
            ' Assign also copies the border colour, the Options flags, TextOptions and the other
            ' appearance settings.
            _Back_Color = source._Back_Color
            _Fore_Color = source._Fore_Color
            _Font = source._Font
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Reset()
            _Back_Color = Color.Empty
            _Fore_Color = Color.Empty
            _Font = Nothing
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Appearance of an element in its normal, hovered, pressed and disabled states.</summary>
    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            End If
            Return value.ToString()
        End Function
    End Class
#End Region

#Region "Tool tips and shortcuts"
    Public Class KeyShortcut
        Public Sub New()
            Me.New(Keys.None)
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut(Keys.None)
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
    End Class
#End Region

#Region "Context items"
    Public Class ContextItem
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Visibility As ContextItemVisibility

        Public Property Visible As Boolean
            Get
                Return Visibility <> ContextItemVisibility.Hidden
            End Get
            Set(value As Boolean)
                Visibility = If(value, ContextItemVisibility.Visible, ContextItemVisibility.Hidden)
            End Set
        End Property
        Public Property Alignment As ContextItemAlignment
        Public Property Caption As String = ""
        Public Property ToolTip As String = ""
        Public Property Glyph As Image
        Public Property Id As Guid = Guid.NewGuid()
    End Class

    Public Class CheckContextButton
        Inherits ContextItem
        Public Property Checked As Boolean
    End Class

    Public Class ContextItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ContextItem)
        Public Sub AddRange(items As ContextItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class ContextItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As ContextItem, data As Object)
            Me.Item = item
            Me.DataItem = data
        End Sub
        Public ReadOnly Property Item As ContextItem
        Public ReadOnly Property DataItem As Object
    End Class

    Public Delegate Sub ContextItemClickEventHandler(sender As Object, e As ContextItemClickEventArgs)
#End Region

#Region "Image collections"
    ''' <summary>Named SVG images that a designer file fills.</summary>
    Public Class SvgImageCollection
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _Images As New List(Of KeyValuePair(Of String, Svg.SvgImage))

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub


        Public Sub Add(name As String, image As Svg.SvgImage)
            _Images.Add(New KeyValuePair(Of String, Svg.SvgImage)(name, image))
        End Sub

        Public Sub Add(image As Svg.SvgImage)
            Add("", image)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Images.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Svg.SvgImage
            Get
                Return _Images(index).Value
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Svg.SvgImage
            Get
                For Each p In _Images
                    If p.Key = name Then Return p.Value
                Next
                Return Nothing
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
#End Region

End Namespace

Namespace DevExpress.Utils.Svg
    ''' <summary>An SVG picture as bytes; it is kept, not drawn. Made from a bitmap, it keeps that bitmap to show.</summary>
    Public Class SvgImage
        Private ReadOnly _Data As Byte()
        Private _Picture As Image

        Public Sub New()
            _Data = New Byte() {}
        End Sub

        Public Sub New(stream As Stream)
            Using ms As New MemoryStream()
                If stream IsNot Nothing Then stream.CopyTo(ms)
                _Data = ms.ToArray()
            End Using
        End Sub

        Public Sub New(data As Byte())
            _Data = If(data, New Byte() {})
        End Sub

        Public ReadOnly Property Data As Byte()
            Get
                Return _Data
            End Get
        End Property

        ''' <summary>The picture to show: the bitmap it was made from, else a blank square.</summary>
        Public Function Render(size As Size) As Image
            ' This stub never draws SVG content: Render returns the bitmap the image was converted
            ' from, or else a blank bitmap of the requested size (at least 1 by 1). The real
            ' SvgImage renders its SVG data.
            If _Picture IsNot Nothing Then Return _Picture
            Return New Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height))
        End Function

        ''' <summary>An icon handle of the picture (as Bitmap.GetHicon gives).</summary>
        Public Function GetHicon() As IntPtr
            Using bmp As New Bitmap(Render(New Size(32, 32)), New Size(32, 32))
                Return bmp.GetHicon()
            End Using
        End Function

        Public Shared Widening Operator CType(picture As Image) As SvgImage
            If picture Is Nothing Then Return Nothing
            Return New SvgImage() With {._Picture = picture}
        End Operator

        ''' <summary>The bitmap it was made from; Nothing for a plain SVG (nothing is drawn).</summary>
        Public Shared Widening Operator CType(svg As SvgImage) As Image
            If svg Is Nothing Then Return Nothing
            Return svg._Picture
        End Operator

        ''' <summary>An icon of the bitmap it was made from; Nothing for a plain SVG (the default icon stays).</summary>
        Public Shared Widening Operator CType(svg As SvgImage) As Icon
            If svg Is Nothing OrElse svg._Picture Is Nothing Then Return Nothing
            Using bmp As New Bitmap(svg.Render(New Size(32, 32)), New Size(32, 32))
                Return Icon.FromHandle(bmp.GetHicon())
            End Using
        End Operator

        Public Shared Function FromStream(stream As Stream) As SvgImage
            Return New SvgImage(stream)
        End Function

        Public Shared Function FromFile(path As String) As SvgImage
            Return New SvgImage(File.ReadAllBytes(path))
        End Function

        Public Function Save(stream As Stream) As Boolean
            stream.Write(_Data, 0, _Data.Length)
            Return True
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Win
    Public Enum PopupToolWindowAnchor
        Manual = 0
        Center = 1
        Left = 2
        Top = 3
        Right = 4
        Bottom = 5
        TopLeft = 6
        TopRight = 7
        BottomLeft = 8
        BottomRight = 9
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    ''' <summary>Skin settings: kept, not drawn.</summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin

        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Private Sub New()
        End Sub
        Public Shared Property FormSkinsEnabled As Boolean
        Public Shared Sub EnableFormSkins()
            ' This stub only sets a flag; the real EnableFormSkins makes forms draw skinned title
            ' bars and borders.
            FormSkinsEnabled = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        [DateTime] = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum
End Namespace

Namespace DevExpress.Drawing
    Public Enum DXLineJoin
        Miter = 0
        Bevel = 1
        Round = 2
        MiterClipped = 3
    End Enum

    Public Enum DXStringAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum

    ''' <summary>An image file format; made from a System.Drawing format.</summary>
    Public Class DXImageFormat
        Public Sub New(format As System.Drawing.Imaging.ImageFormat)
            Me.Format = format
        End Sub
        Public ReadOnly Property Format As System.Drawing.Imaging.ImageFormat
        Public Shared ReadOnly Property Png As New DXImageFormat(System.Drawing.Imaging.ImageFormat.Png)
        Public Shared ReadOnly Property Bmp As New DXImageFormat(System.Drawing.Imaging.ImageFormat.Bmp)
        Public Shared ReadOnly Property Jpeg As New DXImageFormat(System.Drawing.Imaging.ImageFormat.Jpeg)
        Public Shared Widening Operator CType(format As System.Drawing.Imaging.ImageFormat) As DXImageFormat
            Return New DXImageFormat(format)
        End Operator
        Public Shared Widening Operator CType(format As DXImageFormat) As System.Drawing.Imaging.ImageFormat
            Return If(format Is Nothing, Nothing, format.Format)
        End Operator
    End Class
End Namespace

Namespace DevExpress.Export
    Public Enum ExportType
        [Default] = 0
        DataAware = 1
        WYSIWYG = 2
    End Enum
End Namespace
