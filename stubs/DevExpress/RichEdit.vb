' Stand-in for DevExpress WinForms XtraRichEdit: RichEditControl on a RichTextBox loading RTF or text files, with the document calls src makes.
Imports System.IO
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit

    ''' <summary>
    ''' Imitates the editor on a RichTextBox: the options and view classes only hold values and
    ''' change nothing on screen, and Document edits the box's text by moving its selection and
    ''' replacing the selected text.
    ''' </summary>
    Public Enum DocumentCapability
        [Default]
        Disabled
        Enabled
        Hidden
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Class DocumentCapabilitiesOptions
        Public Property HeadersFooters As DocumentCapability
    End Class

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class

    Public Class PrintLayoutViewLayoutOptions
        Public Property AllowTablesToExtendIntoMargins As Boolean
        Public Property MatchHorizontalTableIndentsToTextEdge As Boolean
    End Class

    Public Class RichEditLayoutOptions
        Public ReadOnly Property PrintLayoutView As New PrintLayoutViewLayoutOptions()
    End Class

    Public Class DocumentSaveOptions
        Public Property CurrentFileName As String = ""
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property DocumentCapabilities As New DocumentCapabilitiesOptions()
        Public ReadOnly Property HorizontalRuler As New RulerOptions()
        Public ReadOnly Property VerticalRuler As New RulerOptions()
        Public ReadOnly Property Layout As New RichEditLayoutOptions()
        Public ReadOnly Property DocumentSaveOptions As New DocumentSaveOptions()
    End Class

    Public Class PrintLayoutView
        Public Property AdjustColorsToSkins As Boolean
        Public Property MaxHorizontalPageCount As Integer
    End Class

    Public Class SimpleView
        Public Property AdjustColorsToSkins As Boolean
        Public Property AllowDisplayLineNumbers As Boolean
    End Class

    Public Class RichEditViewRepository
        Public ReadOnly Property PrintLayoutView As New PrintLayoutView()
        Public ReadOnly Property SimpleView As New SimpleView()
    End Class

    ''' <summary>A rich text editor: loads .rtf as rich text and other files as plain text; other formats keep only the file name.</summary>
    Public Class RichEditControl
        Inherits RichTextBox

        Public Sub New()
            Document = New Document(Me)
        End Sub

        Public ReadOnly Property Options As New RichEditControlOptions()
        Public ReadOnly Property Views As New RichEditViewRepository()
        Public ReadOnly Property Document As Document
        Public Property MenuManager As Object

        Public Sub LoadDocument(fileName As String)
            Dim ext = Path.GetExtension(fileName).ToLowerInvariant()
            Select Case ext
                Case ".rtf"
                    LoadFile(fileName, RichTextBoxStreamType.RichText)
                Case ".doc", ".docx", ".pdf", ".odt", ".epub", ".mht", ".htm", ".html", ".xml"
                    ' Stand-in: no served package reads these formats; the editor shows nothing of them.
                    If Not File.Exists(fileName) Then Throw New FileNotFoundException(Nothing, fileName)
                    ' Unlike DevExpress, which reads these formats into the document, this stub
                    ' only checks that the file exists and then leaves the editor empty.
                    Clear()
                Case Else
                    Text = File.ReadAllText(fileName)
            End Select
            Options.DocumentSaveOptions.CurrentFileName = fileName
        End Sub

        ''' <summary>Stand-in: writes the text as a plain PDF.</summary>
        Public Sub ExportToPdf(fileName As String)
            ' DevExpress exports the laid-out, formatted document; here only the plain text lines
            ' reach the PDF.
            DevExpress.XtraPrinting.ExportWriter.WritePdf(Lines.ToList(), fileName)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.API.Native

    Public Class DocumentPosition
        Friend Sub New(offset As Integer)
            Me.ToInt = offset
        End Sub

        Friend ReadOnly ToInt As Integer
    End Class

    Public Class DocumentRange
        Friend Sub New(start As Integer, length As Integer)
            Me.Start = New DocumentPosition(start)
            Me.Length = length
        End Sub

        Public ReadOnly Property Start As DocumentPosition
        Public ReadOnly Property Length As Integer
    End Class

    ''' <summary>The text of a RichEditControl, addressed by positions and ranges.</summary>
    Public Class Document
        Private ReadOnly _box As RichTextBox

        Friend Sub New(box As RichTextBox)
            _box = box
        End Sub

        Public ReadOnly Property CaretPosition As DocumentPosition
            Get
                Return New DocumentPosition(_box.SelectionStart)
            End Get
        End Property

        Public ReadOnly Property Selection As DocumentRange
            Get
                Return New DocumentRange(_box.SelectionStart, _box.SelectionLength)
            End Get
        End Property

        Public Sub InsertText(position As DocumentPosition, text As String)
            _box.Select(Math.Min(position.ToInt, _box.TextLength), 0)
            _box.SelectedText = text
        End Sub

        Public Sub Delete(range As DocumentRange)
            _box.Select(Math.Min(range.Start.ToInt, _box.TextLength), range.Length)
            _box.SelectedText = ""
        End Sub
    End Class

End Namespace
