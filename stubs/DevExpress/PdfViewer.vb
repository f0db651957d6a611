' Stand-in for DevExpress WinForms XtraPdfViewer: PdfViewer keeps the loaded file's path and draws a blank page area.
Namespace DevExpress.XtraPdfViewer

    Public Enum PdfCursorMode
        SelectTool
        HandTool
        MarqueeZoom
        Custom
    End Enum

    Public Enum PdfNavigationPanePageVisibility
        [Default]
        None
        All
        Bookmarks
        Thumbnails
    End Enum

    Public Enum PdfZoomMode
        Custom
        ActualSize
        PageLevel
        FitToWidth
        FitToVisible
    End Enum

    ''' <summary>A PDF viewer stand-in: holds the document path; renders no pages.</summary>
    Public Class PdfViewer
        Inherits Control

        Private _path As String

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public Property CursorMode As PdfCursorMode
        Public Property NavigationPanePageVisibility As PdfNavigationPanePageVisibility
        Public Property [ReadOnly] As Boolean
        Public Property ZoomMode As PdfZoomMode

        ''' <summary>Path of the shown document; Nothing when no document is loaded.</summary>
        Public Property DocumentFilePath As String
            Get
                Return _path
            End Get
            Set(value As String)
                If Not String.IsNullOrEmpty(value) AndAlso Not IO.File.Exists(value) Then Throw New IO.FileNotFoundException(Nothing, value)
                _path = value
                Invalidate()
            End Set
        End Property

        Public Sub LoadDocument(filePath As String)
            DocumentFilePath = filePath
        End Sub

        Public Sub CloseDocument()
            _path = Nothing
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If String.IsNullOrEmpty(_path) Then Return
            ' A blank page with the file name: the stand-in renders no PDF content.
            Dim h = Math.Max(0, Height - 20)
            Dim w = Math.Min(Math.Max(0, Width - 20), CInt(h / 1.414))
            Dim page As New Rectangle((Width - w) \ 2, 10, w, h)
            e.Graphics.FillRectangle(Brushes.White, page)
            TextRenderer.DrawText(e.Graphics, IO.Path.GetFileName(_path), Font, page, Color.Gray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.Top)
        End Sub
    End Class

End Namespace
