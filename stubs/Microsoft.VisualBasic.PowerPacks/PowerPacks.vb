' Stand-in for Microsoft.VisualBasic.PowerPacks (Microsoft.VisualBasic.PowerPacks.Vs.dll): ShapeContainer, Shape, SimpleShape, OvalShape, ShapeCollection, FillStyle and FillGradientStyle, with the members that src/ uses.
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

#Region "Enums"
    ''' <summary>
    ''' Fill pattern. Only Solid fills the shape with FillColor; Transparent (the default) and any
    ''' other value leave the inside unpainted.
    ''' </summary>
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    ''' <summary>
    ''' Gradient of a Solid fill: from FillColor to FillGradientColor.
    ''' </summary>
    Public Enum FillGradientStyle
        None = 0
        Horizontal = 1
        Vertical = 2
        Central = 3
    End Enum
#End Region

#Region "Shape"
    ''' <summary>
    ''' A shape drawn by its ShapeContainer. The container paints it and raises its mouse events.
    ''' </summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _Parent As ShapeContainer
        Private _Visible As Boolean = True
        Private _BorderColor As Color = SystemColors.WindowText
        Private _BorderStyle As DashStyle = DashStyle.Solid
        Private _BorderWidth As Integer = 1

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Cursor As Cursor = Cursors.Default
        Public Property SelectionColor As Color = SystemColors.Highlight

        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseLeave As EventHandler

        ''' <summary>
        ''' The container that holds the shape, set when it is added to a ShapeCollection.
        ''' </summary>
        Friend ReadOnly Property Parent As ShapeContainer
            Get
                Return _Parent
            End Get
        End Property

        Friend Sub Set_Parent(ByVal Container As ShapeContainer)
            _Parent = Container
        End Sub

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                If _Visible <> value Then
                    _Visible = value
                    Invalidate()
                End If
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _BorderColor
            End Get
            Set(value As Color)
                _BorderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return _BorderStyle
            End Get
            Set(value As DashStyle)
                _BorderStyle = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _BorderWidth
            End Get
            Set(value As Integer)
                _BorderWidth = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Draws the shape last, over the other shapes of its container.
        ''' </summary>
        Public Sub BringToFront()
            If _Parent IsNot Nothing Then _Parent.Shapes.Move_To_Front(Me)
        End Sub

        ''' <summary>
        ''' Repaints the container at once.
        ''' </summary>
        Public Sub Refresh()
            If _Parent IsNot Nothing AndAlso Not _Parent.IsDisposed Then _Parent.Refresh()
        End Sub

        Friend Sub Invalidate()
            If _Parent IsNot Nothing AndAlso Not _Parent.IsDisposed Then _Parent.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Parent IsNot Nothing Then _Parent.Shapes.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Bounds in container pixels, for painting and hit testing.
        ''' </summary>
        Friend MustOverride Function Get_Bounds() As Rectangle
        Friend MustOverride Sub Paint_Shape(ByVal g As Graphics)
        Friend MustOverride Function Hit_Test(ByVal p As Point) As Boolean

        Friend Sub Raise_Click(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub Raise_MouseDown(ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Friend Sub Raise_MouseMove(ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub

        Friend Sub Raise_MouseUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Friend Sub Raise_MouseLeave(ByVal e As EventArgs)
            RaiseEvent MouseLeave(Me, e)
        End Sub
    End Class
#End Region

#Region "SimpleShape"
    ''' <summary>
    ''' A shape with a rectangle and a fill: the base of OvalShape.
    ''' </summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private _Bounds As New Rectangle(0, 0, 75, 23)
        Private _BackColor As Color = Color.Transparent
        Private _FillColor As Color = Color.Transparent
        ' The centre or far colour of a gradient fill (the library's default, light gray).
        Private ReadOnly _FillGradientColor As Color = Color.LightGray
        Private _FillStyle As FillStyle = FillStyle.Transparent
        Private _FillGradientStyle As FillGradientStyle = FillGradientStyle.None

#Region "Geometry"
        Public Property Left As Integer
            Get
                Return _Bounds.X
            End Get
            Set(value As Integer)
                Set_Bounds(New Rectangle(value, _Bounds.Y, _Bounds.Width, _Bounds.Height))
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return _Bounds.Y
            End Get
            Set(value As Integer)
                Set_Bounds(New Rectangle(_Bounds.X, value, _Bounds.Width, _Bounds.Height))
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _Bounds.Width
            End Get
            Set(value As Integer)
                Set_Bounds(New Rectangle(_Bounds.X, _Bounds.Y, value, _Bounds.Height))
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _Bounds.Height
            End Get
            Set(value As Integer)
                Set_Bounds(New Rectangle(_Bounds.X, _Bounds.Y, _Bounds.Width, value))
            End Set
        End Property

        Public Property Location As Point
            Get
                Return _Bounds.Location
            End Get
            Set(value As Point)
                Set_Bounds(New Rectangle(value, _Bounds.Size))
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _Bounds.Size
            End Get
            Set(value As Size)
                Set_Bounds(New Rectangle(_Bounds.Location, value))
            End Set
        End Property

        Private Sub Set_Bounds(ByVal r As Rectangle)
            _Bounds = r
            Invalidate()
        End Sub

        Friend Overrides Function Get_Bounds() As Rectangle
            Return _Bounds
        End Function
#End Region

#Region "Colours"
        ''' <summary>
        ''' Painted behind the fill unless transparent.
        ''' </summary>
        Public Property BackColor As Color
            Get
                Return _BackColor
            End Get
            Set(value As Color)
                _BackColor = value
                Invalidate()
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _FillColor
            End Get
            Set(value As Color)
                _FillColor = value
                Invalidate()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _FillStyle
            End Get
            Set(value As FillStyle)
                _FillStyle = value
                Invalidate()
            End Set
        End Property

        Public Property FillGradientStyle As FillGradientStyle
            Get
                Return _FillGradientStyle
            End Get
            Set(value As FillGradientStyle)
                _FillGradientStyle = value
                Invalidate()
            End Set
        End Property
#End Region

        ''' <summary>
        ''' The outline of the shape inside r.
        ''' </summary>
        Friend MustOverride Function Get_Path(ByVal r As Rectangle) As GraphicsPath

        Friend Overrides Sub Paint_Shape(ByVal g As Graphics)
            Dim r As Rectangle = _Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub

            ' The border is centred on the outline, so the outline is inset by half its width to
            ' keep the whole border inside the bounds.
            Dim Half As Integer = BorderWidth \ 2
            Dim Inner As New Rectangle(r.X + Half, r.Y + Half, Math.Max(1, r.Width - BorderWidth), Math.Max(1, r.Height - BorderWidth))

            Using Path As GraphicsPath = Get_Path(Inner)
                If _BackColor.A > 0 Then
                    Using b As New SolidBrush(_BackColor)
                        g.FillPath(b, Path)
                    End Using
                End If

                If _FillStyle = FillStyle.Solid Then
                    Select Case _FillGradientStyle
                        Case FillGradientStyle.Central
                            Using b As New PathGradientBrush(Path)
                                b.CenterColor = _FillGradientColor
                                b.SurroundColors = New Color() {_FillColor}
                                g.FillPath(b, Path)
                            End Using
                        Case FillGradientStyle.Horizontal, FillGradientStyle.Vertical
                            Dim Mode As LinearGradientMode = If(_FillGradientStyle = FillGradientStyle.Horizontal, LinearGradientMode.Horizontal, LinearGradientMode.Vertical)
                            Using b As New LinearGradientBrush(Inner, _FillColor, _FillGradientColor, Mode)
                                g.FillPath(b, Path)
                            End Using
                        Case Else
                            Using b As New SolidBrush(_FillColor)
                                g.FillPath(b, Path)
                            End Using
                    End Select
                End If

                Using p As New Pen(BorderColor, BorderWidth)
                    p.DashStyle = If(BorderStyle = DashStyle.Custom, DashStyle.Solid, BorderStyle)
                    g.DrawPath(p, Path)
                End Using
            End Using
        End Sub

        Friend Overrides Function Hit_Test(ByVal p As Point) As Boolean
            Dim r As Rectangle = _Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Return False
            Using Path As GraphicsPath = Get_Path(r)
                Return Path.IsVisible(p)
            End Using
        End Function
    End Class
#End Region

#Region "OvalShape"
    ''' <summary>
    ''' An ellipse filling its bounds.
    ''' </summary>
    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Function Get_Path(ByVal r As Rectangle) As GraphicsPath
            Dim Path As New GraphicsPath()
            Path.AddEllipse(r)
            Return Path
        End Function
    End Class
#End Region

#Region "ShapeCollection"
    ''' <summary>
    ''' The shapes of one container, in drawing order: the last one is drawn on top and is hit
    ''' first. A shape belongs to at most one container.
    ''' </summary>
    Public Class ShapeCollection
        Implements IEnumerable

        Private ReadOnly Owner As ShapeContainer
        Private ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal Container As ShapeContainer)
            Owner = Container
        End Sub

        ''' <summary>
        ''' Adding a shape that is already here leaves it where it is.
        ''' </summary>
        Public Sub Add(ByVal Value As Shape)
            If Value Is Nothing OrElse Items.Contains(Value) Then Exit Sub
            If Value.Parent IsNot Nothing Then Value.Parent.Shapes.Remove(Value)
            Items.Add(Value)
            Value.Set_Parent(Owner)
            Owner.Invalidate()
        End Sub

        Public Sub AddRange(ByVal Values As Shape())
            If Values Is Nothing Then Exit Sub
            For Each s As Shape In Values
                Add(s)
            Next
        End Sub

        Friend Sub Remove(ByVal Value As Shape)
            If Items.Remove(Value) Then
                Value.Set_Parent(Nothing)
                Owner.Forget_Shape(Value)
                Owner.Invalidate()
            End If
        End Sub

        Public Sub Clear()
            For Each s As Shape In Items.ToArray()
                Remove(s)
            Next
        End Sub

        Friend Sub Move_To_Front(ByVal Value As Shape)
            If Items.Remove(Value) Then
                Items.Add(Value)
                Owner.Invalidate()
            End If
        End Sub

        Friend Function To_Array() As Shape()
            Return Items.ToArray()
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function
    End Class
#End Region

#Region "ShapeContainer"
    ''' <summary>
    ''' A transparent control laid over its parent. It paints its visible shapes and passes the
    ''' mouse to the topmost visible shape under the pointer. A shape pressed with the mouse keeps
    ''' the mouse (MouseMove and MouseUp) until the button is released, so code that moves the
    ''' shape in MouseMove can drag it.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly _Shapes As ShapeCollection
        Private Hover_Shape As Shape
        Private Captured_Shape As Shape

        Public Sub New()
            _Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            MyBase.BackColor = Color.Transparent
            Me.Dock = DockStyle.None
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _Shapes
            End Get
        End Property

        Friend Sub Forget_Shape(ByVal s As Shape)
            If Hover_Shape Is s Then Hover_Shape = Nothing
            If Captured_Shape Is s Then Captured_Shape = Nothing
        End Sub

        ''' <summary>
        ''' The topmost visible shape at p, or Nothing.
        ''' </summary>
        Friend Function Shape_At(ByVal p As Point) As Shape
            Dim All As Shape() = _Shapes.To_Array()
            For i As Integer = All.Length - 1 To 0 Step -1
                If All(i).Visible AndAlso All(i).Hit_Test(p) Then Return All(i)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In _Shapes.To_Array()
                If s.Visible Then s.Paint_Shape(e.Graphics)
            Next
        End Sub

#Region "Mouse routing"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim s As Shape = Shape_At(e.Location)
            If s Is Nothing Then Exit Sub
            Captured_Shape = s
            s.Raise_MouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' While a button holds a shape, the moves go to that shape wherever the pointer is.
            If Captured_Shape IsNot Nothing Then
                Captured_Shape.Raise_MouseMove(e)
                Exit Sub
            End If

            Dim s As Shape = Shape_At(e.Location)
            If s IsNot Hover_Shape Then
                If Hover_Shape IsNot Nothing Then Hover_Shape.Raise_MouseLeave(EventArgs.Empty)
                Hover_Shape = s
            End If
            Me.Cursor = If(s IsNot Nothing, s.Cursor, Cursors.Default)
            If s IsNot Nothing Then s.Raise_MouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim s As Shape = Captured_Shape
            Captured_Shape = Nothing
            If s Is Nothing Then Exit Sub
            s.Raise_MouseUp(e)
            ' A click is a press and release on the same shape.
            If s.Visible AndAlso s.Hit_Test(e.Location) Then
                s.Raise_Click(e)
            End If
            Hover_Shape = s
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If Captured_Shape Is Nothing AndAlso Hover_Shape IsNot Nothing Then
                Dim s As Shape = Hover_Shape
                Hover_Shape = Nothing
                s.Raise_MouseLeave(e)
            End If
        End Sub
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _Shapes.Clear()
            MyBase.Dispose(disposing)
        End Sub
    End Class
#End Region

End Namespace
