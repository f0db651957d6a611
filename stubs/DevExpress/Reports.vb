' Stand-in for DevExpress WinForms XtraReports: XtraReport loads the control names of a .repx layout, keeps texts, bindings and data, and prints them as text lines.
Imports System.IO
Imports System.Drawing.Printing

Namespace DevExpress.XtraReports.UI

    ''' <summary>A binding of a report control property to a data member.</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
        End Sub

        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)

        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String)
            Add(New XRBinding(propertyName, dataSource, dataMember))
        End Sub
    End Class

    ''' <summary>A control of a report layout: its name, text, alignment and bindings.</summary>
    Public Class XRControl
        Inherits Component

        Public Property Name As String
        Public Property Text As String = ""
        Public Property TextAlignment As DevExpress.XtraPrinting.TextAlignment
        Public ReadOnly Property DataBindings As New XRBindingCollection()
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRTableCell
        Inherits XRLabel
    End Class

    Public Class XRBarCode
        Inherits XRControl
    End Class

    ''' <summary>A report: LoadLayout reads the named controls of a .repx file; Print sends their texts, and the bound fields of each data row, to a printer.</summary>
    Public Class XtraReport
        Inherits Component

        Private ReadOnly _controls As New List(Of XRControl)

        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property PrinterName As String

        ''' <summary>Reads the controls (name and control type) declared in a .repx layout file.</summary>
        Public Sub LoadLayout(fileName As String)
            _controls.Clear()
            ' Unlike the library's LoadLayout, which restores the whole report with its bands,
            ' positions, bindings and scripts, this stub keeps only the Name, ControlType and Text
            ' attributes of any element; bindings in the file are not read, so only bindings added
            ' in code reach Lines.
            Dim doc = System.Xml.Linq.XDocument.Load(fileName)
            For Each el In doc.Descendants()
                Dim name = el.Attribute("Name")
                Dim type = el.Attribute("ControlType")
                If name Is Nothing OrElse type Is Nothing Then Continue For
                Dim c As XRControl
                Select Case type.Value.Split("."c).Last()
                    Case "XRTableCell" : c = New XRTableCell()
                    Case "XRLabel" : c = New XRLabel()
                    Case "XRBarCode" : c = New XRBarCode()
                    Case Else : c = New XRControl()
                End Select
                c.Name = name.Value
                Dim text = el.Attribute("Text")
                If text IsNot Nothing Then c.Text = text.Value
                _controls.Add(c)
            Next
        End Sub

        Public Function FindControl(name As String, ignoreCase As Boolean) As XRControl
            Dim cmp = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Return _controls.FirstOrDefault(Function(c) String.Equals(c.Name, name, cmp))
        End Function

        Private Function Rows() As IEnumerable(Of DataRow)
            Dim ds = TryCast(DataSource, DataSet)
            Dim table As DataTable = TryCast(DataSource, DataTable)
            If ds IsNot Nothing Then
                If Not String.IsNullOrEmpty(DataMember) AndAlso ds.Tables.Contains(DataMember) Then
                    table = ds.Tables(DataMember)
                ElseIf ds.Tables.Count > 0 Then
                    table = ds.Tables(0)
                End If
            End If
            If table Is Nothing Then Return Enumerable.Empty(Of DataRow)()
            Return table.Rows.Cast(Of DataRow)()
        End Function

        ''' <summary>The printed lines: unbound controls' texts, then a line per data row of the bound fields.</summary>
        Private Function Lines() As List(Of String)
            Dim result As New List(Of String)
            For Each c In _controls.Where(Function(x) x.DataBindings.Count = 0 AndAlso x.Text <> "")
                result.Add(c.Text)
            Next
            Dim bound = _controls.Where(Function(x) x.DataBindings.Count > 0).ToList()
            If bound.Count > 0 Then
                For Each r In Rows()
                    result.Add(String.Join(vbTab, bound.Select(Function(c)
                                                                   ' Only a control's first binding is used, and only
                                                                   ' the part of its data member after the last dot is
                                                                   ' looked up as a column of the row's table (for
                                                                   ' example "Orders.Total" reads column "Total"); a
                                                                   ' missing column gives an empty field rather than
                                                                   ' the library's path resolution against the data
                                                                   ' source.
                                                                   Dim m = c.DataBindings(0).DataMember
                                                                   If m.Contains(".") Then m = m.Substring(m.LastIndexOf("."c) + 1)
                                                                   Return If(r.Table.Columns.Contains(m), Convert.ToString(r(m)), "")
                                                               End Function)))
                Next
            End If
            Return result
        End Function

        ''' <summary>Prints on the named printer (the default printer when the name is empty).</summary>
        Public Sub Print(printerName As String)
            ' The library prints the report's rendered pages; this stub prints only the text from
            ' Lines in 10-point Tahoma, top to bottom within the margins.
            Dim lines = Me.Lines()
            Dim index = 0
            Using doc As New PrintDocument()
                Dim target = If(String.IsNullOrEmpty(printerName), Me.PrinterName, printerName)
                If Not String.IsNullOrEmpty(target) Then doc.PrinterSettings.PrinterName = target
                AddHandler doc.PrintPage,
                    Sub(s, e)
                        Using f As New Font("Tahoma", 10.0F)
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
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace
