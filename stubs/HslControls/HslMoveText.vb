' Stand-in for HslControls.HslMoveText: a control whose Text scrolls from right to left.
Namespace HslControls

    ''' <summary>
    ''' Shows Text moving leftwards across the control; a timer moves it two pixels every
    ''' 30 ms and the text re-enters from the right once it has left on the left.
    ''' </summary>
    Public Class HslMoveText
        Inherits Control

        Private WithEvents Move_Timer As New Timer With {.Interval = 30}
        Private Text_Offset As Single

        ' Pixels moved per timer tick.
        Private Const MoveSpeed As Single = 2.0F

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Text_Offset = 0
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Text_Offset = Width
            Move_Timer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            Move_Timer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Text_Offset = Width
            Invalidate()
        End Sub

        Private Sub Move_Timer_Tick(sender As Object, e As EventArgs) Handles Move_Timer.Tick
            If Not Visible OrElse String.IsNullOrEmpty(Text) Then Return
            Text_Offset -= MoveSpeed
            Using g As Graphics = CreateGraphics()
                If Text_Offset < -g.MeasureString(Text, Font).Width Then Text_Offset = Width
            End Using
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If String.IsNullOrEmpty(Text) Then Return
            Dim size As SizeF = e.Graphics.MeasureString(Text, Font)
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.DrawString(Text, Font, brush, Text_Offset, (Height - size.Height) / 2)
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Move_Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
