Imports System.Drawing.Drawing2D

Namespace Global.MyHotspot

    ''' <summary>
    ''' Hotspot marker laid over the job picture (Order_Overview): a ring in HotspotTrueColor,
    ''' an optional gradient surface and a centre dot, with HotspotText in ForeColor in the
    ''' middle. While HotspotIsFlash is True the ring alternates with HotspotFlashColor every
    ''' HotspotFlashInterval ms; HotspotFlash is the current flash phase (True shows the flash
    ''' colour).
    ''' </summary>
    Public Class MyHotspot
        Inherits Control

        Private WithEvents Flash_Timer As System.Windows.Forms.Timer

        Private m_Color As Color = Color.Lime
        Private m_True_Color As Color = Color.Lime
        Private m_Center_Color As Color = Color.Transparent
        Private m_Flash_Color As Color = Color.Red
        Private m_Surface_Colors As Color() = {Color.Lime, Color.Transparent}
        Private m_Flash As Boolean
        Private m_Is_Flash As Boolean
        Private m_Is_High_Light As Boolean = True
        Private m_Line_Width As Integer = 5
        Private m_Radius As Integer = 5
        Private m_Text As String = ""

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            ForeColor = Color.White
            Size = New Size(60, 60)
            Flash_Timer = New System.Windows.Forms.Timer()
            Flash_Timer.Interval = 500
        End Sub

#Region "Properties"
        ''' <summary>Ring colour used when HotspotTrueColor is empty.</summary>
        Public Property HotspotColor As Color
            Get
                Return m_Color
            End Get
            Set(value As Color)
                m_Color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Ring colour showing the hotspot's state (start / OK / NG ...).</summary>
        Public Property HotspotTrueColor As Color
            Get
                Return m_True_Color
            End Get
            Set(value As Color)
                m_True_Color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Colour of the centre dot of radius HotspotRadius.</summary>
        Public Property HotspotCenterColor As Color
            Get
                Return m_Center_Color
            End Get
            Set(value As Color)
                m_Center_Color = value
                Invalidate()
            End Set
        End Property

        Public Property HotspotFlashColor As Color
            Get
                Return m_Flash_Color
            End Get
            Set(value As Color)
                m_Flash_Color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Surface gradient, edge colour first, centre colour last; drawn when HotspotIsHighLight.</summary>
        Public Property HotspotSurfaceColors As Color()
            Get
                Return m_Surface_Colors
            End Get
            Set(value As Color())
                m_Surface_Colors = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Current flash phase: True draws the ring in HotspotFlashColor.</summary>
        Public Property HotspotFlash As Boolean
            Get
                Return m_Flash
            End Get
            Set(value As Boolean)
                m_Flash = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Starts (True) or stops (False) flashing; stopping returns to the normal phase.</summary>
        Public Property HotspotIsFlash As Boolean
            Get
                Return m_Is_Flash
            End Get
            Set(value As Boolean)
                m_Is_Flash = value
                If value Then
                    Flash_Timer.Start()
                Else
                    Flash_Timer.Stop()
                    m_Flash = False
                End If
                Invalidate()
            End Set
        End Property

        Public Property HotspotFlashInterval As Integer
            Get
                Return Flash_Timer.Interval
            End Get
            Set(value As Integer)
                Flash_Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property HotspotIsHighLight As Boolean
            Get
                Return m_Is_High_Light
            End Get
            Set(value As Boolean)
                m_Is_High_Light = value
                Invalidate()
            End Set
        End Property

        Public Property HotspotLineWidth As Integer
            Get
                Return m_Line_Width
            End Get
            Set(value As Integer)
                m_Line_Width = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property HotspotRadius As Integer
            Get
                Return m_Radius
            End Get
            Set(value As Integer)
                m_Radius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property HotspotText As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                Invalidate()
            End Set
        End Property
#End Region

        Private Sub Flash_Timer_Tick(sender As Object, e As EventArgs) Handles Flash_Timer.Tick
            m_Flash = Not m_Flash
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias

            Dim Half As Single = m_Line_Width / 2.0F
            Dim Circle As New RectangleF(Half, Half, Width - m_Line_Width - 1, Height - m_Line_Width - 1)
            If Circle.Width <= 0 OrElse Circle.Height <= 0 Then Exit Sub

            ' Surface
            If m_Is_High_Light AndAlso m_Surface_Colors IsNot Nothing AndAlso m_Surface_Colors.Length > 0 Then
                Using Surface_Path As New GraphicsPath()
                    Surface_Path.AddEllipse(Circle)
                    Using Surface_Brush As New PathGradientBrush(Surface_Path)
                        Surface_Brush.SurroundColors = New Color() {m_Surface_Colors(0)}
                        Surface_Brush.CenterColor = m_Surface_Colors(m_Surface_Colors.Length - 1)
                        g.FillPath(Surface_Brush, Surface_Path)
                    End Using
                End Using
            End If

            ' Ring
            Dim Ring_Color As Color
            If m_Flash Then
                Ring_Color = m_Flash_Color
            ElseIf m_True_Color.IsEmpty Then
                Ring_Color = m_Color
            Else
                Ring_Color = m_True_Color
            End If
            Using Ring_Pen As New Pen(Ring_Color, m_Line_Width)
                g.DrawEllipse(Ring_Pen, Circle)
            End Using

            ' Centre dot
            If m_Radius > 0 AndAlso m_Center_Color.A > 0 Then
                Using Center_Brush As New SolidBrush(m_Center_Color)
                    g.FillEllipse(Center_Brush, Width / 2.0F - m_Radius, Height / 2.0F - m_Radius, m_Radius * 2, m_Radius * 2)
                End Using
            End If

            ' Text
            If m_Text <> "" Then
                Using Text_Brush As New SolidBrush(ForeColor)
                    Using Format As New StringFormat()
                        Format.Alignment = StringAlignment.Center
                        Format.LineAlignment = StringAlignment.Center
                        g.DrawString(m_Text, Font, Text_Brush, New RectangleF(0, 0, Width, Height), Format)
                    End Using
                End Using
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Flash_Timer IsNot Nothing Then
                Flash_Timer.Stop()
                Flash_Timer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
