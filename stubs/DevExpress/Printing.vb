' Stand-in for DevExpress WinForms XtraPrinting: export options and the writers behind the grid and chart ExportTo* calls.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports OfficeOpenXml

Namespace DevExpress.XtraPrinting

    Public Class XlsExportOptionsEx
        Public Property ExportMode As XlsExportMode
        Public Property ExportType As DevExpress.Export.ExportType
        Public Property ShowGridLines As Boolean
        Public Property FitToPrintedPageWidth As Boolean
    End Class

    Public Class XlsxExportOptionsEx
        Public Property ExportMode As XlsxExportMode
        Public Property ExportType As DevExpress.Export.ExportType
        Public Property ShowGridLines As Boolean
        Public Property FitToPrintedPageWidth As Boolean
    End Class

    Public Class CsvExportOptionsEx
        Public Property ExportType As DevExpress.Export.ExportType
    End Class

    Public Enum XlsExportMode
        SingleFile
        SingleFilePageByPage
        DifferentFiles
    End Enum

    Public Enum XlsxExportMode
        SingleFile
        SingleFilePageByPage
        DifferentFiles
    End Enum

    Public Enum TextAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 4
        MiddleLeft = 16
        MiddleCenter = 32
        MiddleRight = 64
        BottomLeft = 256
        BottomCenter = 512
        BottomRight = 1024
    End Enum

    ''' <summary>Column captions and row values collected for an export.</summary>
    Friend Class ExportTable
        Public ReadOnly Headers As New List(Of String)
        Public ReadOnly Rows As New List(Of Object())

        Public Shared Function Text(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return Convert.ToString(v)
        End Function

        Public Function ToLines() As List(Of String)
            Dim lines As New List(Of String)
            lines.Add(String.Join(vbTab, Headers))
            For Each r In Rows
                lines.Add(String.Join(vbTab, r.Select(Function(v) Text(v))))
            Next
            Return lines
        End Function
    End Class

    ''' <summary>Writes export files: xlsx through EPPlus, csv, text and html as text.
    ''' No served package writes xls or pdf: xls is a plain stand-in (tab-separated text under the
    ''' .xls name) and pdf a plain one-font text page list.</summary>
    Friend Module ExportWriter

        ''' <summary>
        ''' Unlike the library's grid export, which carries cell appearance, grouping and summaries
        ''' into the workbook, this stub writes one sheet named Sheet1 with a bold caption row and
        ''' raw values; only DateTime cells get a number format, and null or DBNull cells stay
        ''' empty.
        ''' </summary>
        Public Sub WriteXlsx(t As ExportTable, filePath As String, showGridLines As Boolean, Optional fitToPageWidth As Boolean = False)
            If File.Exists(filePath) Then File.Delete(filePath)
            Using pkg As New ExcelPackage(New FileInfo(filePath))
                Dim ws = pkg.Workbook.Worksheets.Add("Sheet1")
                ws.View.ShowGridLines = showGridLines
                If fitToPageWidth Then
                    ws.PrinterSettings.FitToPage = True
                    ws.PrinterSettings.FitToWidth = 1
                    ws.PrinterSettings.FitToHeight = 0
                End If
                For c = 0 To t.Headers.Count - 1
                    ws.Cells(1, c + 1).Value = t.Headers(c)
                    ws.Cells(1, c + 1).Style.Font.Bold = True
                Next
                For r = 0 To t.Rows.Count - 1
                    For c = 0 To t.Rows(r).Length - 1
                        Dim v = t.Rows(r)(c)
                        If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                        ws.Cells(r + 2, c + 1).Value = v
                        If TypeOf v Is DateTime Then ws.Cells(r + 2, c + 1).Style.Numberformat.Format = "yyyy-mm-dd hh:mm:ss"
                    Next
                Next
                If t.Headers.Count > 0 AndAlso ws.Dimension IsNot Nothing Then ws.Cells(ws.Dimension.Address).AutoFitColumns()
                pkg.Save()
            End Using
        End Sub

        ''' <summary>Stand-in: no served package writes the binary xls format, so the rows go out as tab-separated text.</summary>
        Public Sub WriteXls(t As ExportTable, filePath As String)
            File.WriteAllLines(filePath, t.ToLines(), New UTF8Encoding(True))
        End Sub

        Public Sub WriteCsv(t As ExportTable, filePath As String, separator As String)
            If String.IsNullOrEmpty(separator) Then separator = ","
            Dim q = Function(s As String) As String
                        If s.Contains(separator) OrElse s.Contains("""") OrElse s.Contains(vbCr) OrElse s.Contains(vbLf) Then
                            Return """" & s.Replace("""", """""") & """"
                        End If
                        Return s
                    End Function
            Dim lines As New List(Of String)
            lines.Add(String.Join(separator, t.Headers.Select(Function(h) q(If(h, "")))))
            For Each r In t.Rows
                lines.Add(String.Join(separator, r.Select(Function(v) q(ExportTable.Text(v)))))
            Next
            File.WriteAllLines(filePath, lines, New UTF8Encoding(True))
        End Sub

        Public Sub WriteText(t As ExportTable, filePath As String)
            File.WriteAllLines(filePath, t.ToLines(), New UTF8Encoding(True))
        End Sub

        Public Sub WriteHtml(t As ExportTable, filePath As String)
            Dim enc = Function(s As String) System.Net.WebUtility.HtmlEncode(If(s, ""))
            Dim sb As New StringBuilder()
            sb.AppendLine("<!DOCTYPE html><html><head><meta charset=""utf-8""></head><body><table border=""1"" cellspacing=""0"">")
            sb.Append("<tr>")
            For Each h In t.Headers
                sb.Append("<th>").Append(enc(h)).Append("</th>")
            Next
            sb.AppendLine("</tr>")
            For Each r In t.Rows
                sb.Append("<tr>")
                For Each v In r
                    sb.Append("<td>").Append(enc(ExportTable.Text(v))).Append("</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table></body></html>")
            File.WriteAllText(filePath, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Stand-in: a plain PDF of text lines (Helvetica, 50 lines a page); characters outside Latin-1 show as '?'.</summary>
        Public Sub WritePdf(lines As IList(Of String), filePath As String)
            Const perPage As Integer = 50
            Dim pages As New List(Of List(Of String))
            For i = 0 To Math.Max(lines.Count, 1) - 1 Step perPage
                pages.Add(lines.Skip(i).Take(perPage).ToList())
            Next
            Dim latin = Encoding.GetEncoding("ISO-8859-1")
            Dim esc = Function(s As String) s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)").Replace(vbTab, "    ")
            Dim objects As New List(Of String)
            ' 1 catalog, 2 pages, 3 font, then a page and a content object per page.
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids = String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (4 + i * 2).ToString() & " 0 R"))
            objects.Add("<< /Type /Pages /Kids [" & kids & "] /Count " & pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>")
            For i = 0 To pages.Count - 1
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 842 595] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + i * 2) & " 0 R >>")
                Dim content As New StringBuilder("BT /F1 9 Tf 11 TL 30 565 Td" & vbLf)
                For Each l In pages(i)
                    content.Append("(").Append(esc(If(l, ""))).Append(") '").Append(vbLf)
                Next
                content.Append("ET")
                Dim body = content.ToString()
                objects.Add("<< /Length " & latin.GetByteCount(body) & " >>" & vbLf & "stream" & vbLf & body & vbLf & "endstream")
            Next
            Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                Dim offsets As New List(Of Long)
                Dim write = Sub(s As String)
                                Dim b = latin.GetBytes(s)
                                fs.Write(b, 0, b.Length)
                            End Sub
                write("%PDF-1.4" & vbLf)
                For i = 0 To objects.Count - 1
                    offsets.Add(fs.Position)
                    write((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
                Next
                Dim xref = fs.Position
                write("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            End Using
        End Sub

        ''' <summary>Prints text lines on the default printer, or shows them in a print preview.</summary>
        Public Sub PrintLines(lines As IList(Of String), preview As Boolean)
            Dim index = 0
            Using doc As New PrintDocument()
                AddHandler doc.BeginPrint, Sub(s, e) index = 0
                AddHandler doc.PrintPage,
                    Sub(s, e)
                        Using f As New Font("Tahoma", 9.0F)
                            Dim y As Single = e.MarginBounds.Top
                            Dim h = f.GetHeight(e.Graphics)
                            While index < lines.Count AndAlso y + h <= e.MarginBounds.Bottom
                                e.Graphics.DrawString(lines(index).Replace(vbTab, "    "), f, Brushes.Black, e.MarginBounds.Left, y)
                                y += h
                                index += 1
                            End While
                        End Using
                        e.HasMorePages = index < lines.Count
                    End Sub
                ' Without an installed printer the print system answers with its own message.
                Try
                    ' The library's print preview shows the control as laid out, in its own
                    ' preview window; here only the plain lines, each tab widened to four spaces,
                    ' go to a standard WinForms PrintPreviewDialog.
                    If preview Then
                        Using dlg As New PrintPreviewDialog()
                            dlg.Document = doc
                            dlg.ShowDialog()
                        End Using
                    Else
                        doc.Print()
                    End If
                Catch ex As InvalidPrinterException
                    MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End Using
        End Sub

        ''' <summary>Prints an image (a chart's drawing) on one page.</summary>
        Public Sub PrintImage(img As Image)
            Using doc As New PrintDocument()
                AddHandler doc.PrintPage,
                    Sub(s, e)
                        Dim r = e.MarginBounds
                        Dim scale = Math.Min(r.Width / Math.Max(1, img.Width), r.Height / Math.Max(1, img.Height))
                        e.Graphics.DrawImage(img, r.Left, r.Top, CSng(img.Width * scale), CSng(img.Height * scale))
                    End Sub
                doc.Print()
            End Using
        End Sub
    End Module

End Namespace
