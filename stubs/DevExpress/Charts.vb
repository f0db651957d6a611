' Stand-in for DevExpress WinForms XtraCharts (part B): ChartControl keeps its series, their data sources and data members, diagram, legends and titles, and draws a blank area with its titles.
Imports System.IO

Namespace DevExpress.XtraCharts

    ''' <summary>A chart renderer stand-in: holds what it is given and paints a blank area.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
            Size = New Size(300, 200)
        End Sub

        Public ReadOnly Property Series As New SeriesCollection()
        Public ReadOnly Property Legend As New Legend()
        Public ReadOnly Property Legends As New LegendCollection()
        Public ReadOnly Property Titles As New ChartTitleCollection()
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions()
        Public ReadOnly Property BorderOptions As New BorderBase()
        Public ReadOnly Property PaletteRepository As New PaletteRepository()
        Public Property Diagram As Diagram
        Public Property DataSource As Object
        Public Property AppearanceNameSerializable As String
        Public Property PaletteName As String
        Public Property AutoLayout As Boolean = True
        Public Property AnimationStartMode As ChartAnimationMode
        Public Property SelectionMode As ElementSelectionMode

        ''' <summary>Designer code clears this; the chart binds through its series, not through control bindings.</summary>
        Public Shadows Property DataBindings As Object

        ''' <summary>The series as the designer hands them over.</summary>
        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                If value IsNot Nothing Then Series.AddRange(value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y = 4
            For Each t In Titles
                If String.IsNullOrEmpty(t.Text) Then Continue For
                Dim f = If(t.Font, Font)
                Dim sz = TextRenderer.MeasureText(t.Text, f)
                TextRenderer.DrawText(e.Graphics, t.Text, f, New Point(Math.Max(0, (Width - sz.Width) \ 2), y), If(t.TextColor = Color.Empty, ForeColor, t.TextColor))
                y += sz.Height + 2
            Next
            If BorderOptions.Visibility <> DevExpress.Utils.DefaultBoolean.False Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

#Region "Export and print"
        ''' <summary>The series' data: one row per data row of each series (series name, argument, values).</summary>
        Private Function ExportTable() As DevExpress.XtraPrinting.ExportTable
            Dim t As New DevExpress.XtraPrinting.ExportTable()
            Dim maxValues = Math.Max(1, Series.Select(Function(s) s.ValueDataMembers.Count).DefaultIfEmpty(1).Max())
            t.Headers.Add("Series")
            t.Headers.Add("Argument")
            For i = 1 To maxValues
                t.Headers.Add(If(maxValues = 1, "Value", "Value" & i))
            Next
            For Each s In Series
                Dim src As Object = If(s.DataSource, DataSource)
                If TypeOf src Is DataSet AndAlso DirectCast(src, DataSet).Tables.Count > 0 Then src = DirectCast(src, DataSet).Tables(0)
                If TypeOf src Is DataTable Then src = DirectCast(src, DataTable).DefaultView
                Dim list = TryCast(src, IEnumerable)
                If list Is Nothing Then Continue For
                For Each item In list
                    Dim row As New List(Of Object) From {s.Name, FieldValue(item, s.ArgumentDataMember)}
                    For Each m In s.ValueDataMembers
                        row.Add(FieldValue(item, m))
                    Next
                    t.Rows.Add(row.ToArray())
                Next
            Next
            Return t
        End Function

        Private Shared Function FieldValue(item As Object, member As String) As Object
            If String.IsNullOrEmpty(member) Then Return Nothing
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then Return If(drv.Row.Table.Columns.Contains(member), drv(member), Nothing)
            Dim pd = TypeDescriptor.GetProperties(item).Find(member, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(item))
        End Function

        Private Function Snapshot() As Bitmap
            Dim w = Math.Max(1, Width)
            Dim h = Math.Max(1, Height)
            Dim bmp As New Bitmap(w, h)
            DrawToBitmap(bmp, New Rectangle(0, 0, w, h))
            Return bmp
        End Function

        Public Sub ExportToImage(filePath As String, format As DevExpress.Drawing.DXImageFormat)
            Using bmp = Snapshot()
                Dim f As System.Drawing.Imaging.ImageFormat = format
                bmp.Save(filePath, If(f, System.Drawing.Imaging.ImageFormat.Png))
            End Using
        End Sub

        Public Sub ExportToXlsx(filePath As String, options As DevExpress.XtraPrinting.XlsxExportOptionsEx)
            DevExpress.XtraPrinting.ExportWriter.WriteXlsx(ExportTable(), filePath, options Is Nothing OrElse options.ShowGridLines, options IsNot Nothing AndAlso options.FitToPrintedPageWidth)
        End Sub

        Public Sub ExportToXls(filePath As String, options As DevExpress.XtraPrinting.XlsExportOptionsEx)
            DevExpress.XtraPrinting.ExportWriter.WriteXls(ExportTable(), filePath)
        End Sub

        Public Sub ExportToCsv(filePath As String, options As DevExpress.XtraPrinting.CsvExportOptionsEx)
            DevExpress.XtraPrinting.ExportWriter.WriteCsv(ExportTable(), filePath, ",")
        End Sub

        ''' <summary>Stand-in: a plain PDF listing the series' data (no drawing of the chart).</summary>
        Public Sub ExportToPdf(filePath As String, options As Object)
            Dim lines = ExportTable().ToLines()
            For Each t In Titles
                lines.Insert(0, t.Text)
            Next
            DevExpress.XtraPrinting.ExportWriter.WritePdf(lines, filePath)
        End Sub

        Public Sub Print()
            Using bmp = Snapshot()
                DevExpress.XtraPrinting.ExportWriter.PrintImage(bmp)
            End Using
        End Sub
#End Region
    End Class

    ''' <summary>Something a chart is made of; designer code brackets its set-up with BeginInit/EndInit.</summary>
    Public Class ChartElement
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartElementNamed
        Inherits ChartElement

        Public Property Name As String = ""
    End Class

    ''' <summary>The names of the data fields that hold a series' values.</summary>
    Public Class ValueDataMemberCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)

        Default Public Overloads Property Item(index As Integer) As String
            Get
                If index >= Count Then Return Nothing
                Return MyBase.Item(index)
            End Get
            Set(value As String)
                While Count <= index
                    Add(Nothing)
                End While
                MyBase.Item(index) = value
            End Set
        End Property

        Public Sub AddRange(members As String())
            For Each m In members
                Add(m)
            Next
        End Sub
    End Class

    ''' <summary>A series: its data source, argument and value data members, view and label.</summary>
    Public Class SeriesBase
        Inherits ChartElementNamed

        Public Property DataSource As Object
        Public Property ArgumentDataMember As String
        Public ReadOnly Property ValueDataMembers As New ValueDataMemberCollection()
        Public Property ArgumentScaleType As ScaleType
        Public Property View As SeriesViewBase
        Public Property Label As SeriesLabelBase
        Public Property LabelsVisibility As DevExpress.Utils.DefaultBoolean
        Public Property LegendName As String
        Public Property LegendText As String
        Public Property LegendTextPattern As String
        Public Property CrosshairLabelPattern As String
        Public Property CrosshairLabelVisibility As DevExpress.Utils.DefaultBoolean
        Public Property CrosshairContentShowMode As CrosshairContentShowMode
        Public Property ToolTipPointPattern As String
        Public Property Visible As Boolean = True
    End Class

    Public Class Series
        Inherits SeriesBase

        Public Property SeriesID As Integer
    End Class

    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)

        Public Sub AddRange(series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
    End Class

End Namespace
