' Stand-in for DevExpress WinForms XtraCharts: ChartControl keeps its series, their data sources and data members, diagram, legends and titles, and draws its titles and its XY series (line views as lines, bar views as bars) in their panes, axes scaled to the points.
Imports System.IO

Namespace DevExpress.XtraCharts

    ''' <summary>A chart renderer stand-in: holds what it is given and draws the points of its XY series.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
            Size = New Size(300, 200)
        End Sub

        Public ReadOnly Property Series As New SeriesCollection(Me)
        Public ReadOnly Property Legend As New Legend()
        Public ReadOnly Property Legends As New LegendCollection()
        Public ReadOnly Property Titles As New ChartTitleCollection()
        ''' <summary>
        ''' No crosshair is drawn, and these options, CrosshairLabelPattern and ToolTipPointPattern
        ''' are only stored. DevExpress shows a crosshair or tooltips when the pointer moves over
        ''' points.
        ''' </summary>
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions()
        Public ReadOnly Property BorderOptions As New BorderBase()
        Public ReadOnly Property PaletteRepository As New PaletteRepository()
        Public Property Diagram As Diagram
        Private _dataSource As Object

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        Public Property AppearanceNameSerializable As String
        Public Property PaletteName As String
        Public Property AutoLayout As Boolean = True
        ''' <summary>
        ''' AnimationStartMode and SelectionMode are stored but never acted on. No animation plays
        ''' and no element can be selected, unlike in DevExpress.
        ''' </summary>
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
            Draw_Series(e.Graphics, New Rectangle(0, y, Width, Height - y))
            If BorderOptions.Visibility <> DevExpress.Utils.DefaultBoolean.False Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
        End Sub

        ''' <summary>
        ''' BeginInit does nothing, so each property set during designer set-up redraws the chart at
        ''' once. DevExpress holds back updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

#Region "Drawing"
        Private Shared ReadOnly Series_Colors As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89), Color.FromArgb(128, 100, 162),
                                                           Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117), Color.FromArgb(119, 44, 42)}

        ''' <summary>The points of a series: each data row's argument and first value; rows whose value is no number are left out.</summary>
        Private Function Points_Of(s As SeriesBase) As List(Of KeyValuePair(Of Object, Double))
            Dim points As New List(Of KeyValuePair(Of Object, Double))
            Dim list = Rows_Of(s)
            If list Is Nothing OrElse String.IsNullOrEmpty(s.ValueDataMembers(0)) Then Return points
            For Each item In list
                Dim v As Double
                ' Only the first value data member is read. Series kinds that take more values per
                ' point, such as range or financial views, show just their first value here.
                If To_Number(FieldValue(item, s.ValueDataMembers(0)), v) Then points.Add(New KeyValuePair(Of Object, Double)(FieldValue(item, s.ArgumentDataMember), v))
            Next
            Return points
        End Function

        ''' <summary>The view's colour, else one of the palette by the series' place.</summary>
        Private Function Color_Of(s As Series) As Color
            If s.View IsNot Nothing AndAlso s.View.Color <> Color.Empty Then Return s.View.Color
            Return Series_Colors(Math.Max(0, Series.IndexOf(s)) Mod Series_Colors.Length)
        End Function

        Private Shared Function To_Number(value As Object, ByRef number As Double) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse TypeOf value Is Date Then Return False
            Return Double.TryParse(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number)
        End Function

        ''' <summary>A range padded when empty and widened to whole steps of a 1, 2 or 5 times ten step; returns the step.</summary>
        Private Shared Function Nice_Range(ByRef low As Double, ByRef high As Double) As Double
            If high <= low Then
                Dim pad = If(low = 0, 1, Math.Abs(low) * 0.1)
                low -= pad : high += pad
            End If
            Dim raw = (high - low) / 5
            Dim power = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim stepSize = power * If(raw / power <= 1, 1, If(raw / power <= 2, 2, If(raw / power <= 5, 5, 10)))
            low = Math.Floor(low / stepSize) * stepSize
            high = Math.Ceiling(high / stepSize) * stepSize
            Return stepSize
        End Function

        ''' <summary>
        ''' Draws the visible series that are not pie series: arguments on a shared X axis (numbers, or the
        ''' distinct texts in order as categories), each pane (the default one and those the views name) its
        ''' own Y axis; line views as lines with their points marked, other views as side-by-side bars.
        ''' </summary>
        Private Sub Draw_Series(g As Graphics, area As Rectangle)
            ' A SimpleDiagram chart draws nothing in its plot area, and pie views are skipped
            ' below. DevExpress XtraCharts draws pie and doughnut series in a SimpleDiagram.
            If TypeOf Diagram Is SimpleDiagram Then Return
            Dim shown = Series.Where(Function(s) s.Visible AndAlso Not TypeOf s.View Is PieSeriesViewBase).
                Select(Function(s) New With {.Series = s, .Points = Points_Of(s)}).Where(Function(p) p.Points.Count > 0).ToList()
            If shown.Count = 0 OrElse area.Width < 120 OrElse area.Height < 80 Then Return
            Dim xy = TryCast(Diagram, XYDiagram)
            Dim numeric = shown.All(Function(p) p.Series.ArgumentScaleType <> ScaleType.Qualitative AndAlso p.Points.All(Function(pt) To_Number(pt.Key, 0)))
            Dim categories = shown.SelectMany(Function(p) p.Points.Select(Function(pt) Convert.ToString(pt.Key))).Distinct().ToList()
            Dim X_Of = Function(arg As Object) As Double
                           Dim v As Double
                           If numeric Then To_Number(arg, v) Else v = categories.IndexOf(Convert.ToString(arg))
                           Return v
                       End Function
            Dim xs = shown.SelectMany(Function(p) p.Points.Select(Function(pt) X_Of(pt.Key))).ToList()
            Dim x_low = xs.Min(), x_high = xs.Max(), x_step As Double = 1
            ' Every view that is not a LineSeriesView counts as a bar here, so area, point, spline
            ' and similar views are drawn as side-by-side bars. DevExpress draws each view type in
            ' its own shape.
            Dim has_bars = shown.Any(Function(p) Not TypeOf p.Series.View Is LineSeriesView)
            If numeric Then
                Dim pad = If(has_bars AndAlso categories.Count > 1, (x_high - x_low) / (categories.Count - 1) / 2, 0)
                x_low -= pad : x_high += pad
                x_step = Nice_Range(x_low, x_high)
            Else
                x_low = -0.5 : x_high = categories.Count - 0.5
            End If
            ' Panes: the default pane and the diagram's panes, in that order, those with series drawn top to bottom.
            Dim pane_names As New List(Of String) From {""}
            If xy IsNot Nothing Then pane_names.AddRange(xy.Panes.Select(Function(p) p.Name))
            Dim Pane_Of = Function(s As SeriesBase) As Integer
                              Dim v = TryCast(s.View, XYDiagram2DSeriesViewBase)
                              Return If(v Is Nothing OrElse String.IsNullOrEmpty(v.PaneName), 0, Math.Max(0, pane_names.IndexOf(v.PaneName)))
                          End Function
            Dim panes = shown.Select(Function(p) Pane_Of(p.Series)).Distinct().OrderBy(Function(i) i).ToList()
            ' The legend on the right names the series drawn.
            Dim names = shown.Where(Function(p) Not String.IsNullOrEmpty(p.Series.Name)).ToList()
            ' The legend is drawn whenever some shown series has a name, and Legend, Legends,
            ' LegendName and LegendText are never read. In DevExpress those settings decide
            ' whether the legend appears, where it goes and what text it shows.
            Dim legend_width = If(names.Count = 0, 0, Math.Min(area.Width \ 4, names.Max(Function(p) TextRenderer.MeasureText(p.Series.Name, Font).Width) + 30))
            Dim x_title = If(xy IsNot Nothing AndAlso xy.AxisX.Title.Visibility = DevExpress.Utils.DefaultBoolean.True, xy.AxisX.Title.Text, "")
            Dim y_title = If(xy IsNot Nothing AndAlso xy.AxisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.True, xy.AxisY.Title.Text, "")
            Dim plot As New Rectangle(area.Left + 60 + If(String.IsNullOrEmpty(y_title), 0, Font.Height), area.Top + 8, 0, 0)
            plot.Width = area.Right - legend_width - 15 - plot.Left
            plot.Height = area.Bottom - 26 - If(String.IsNullOrEmpty(x_title), 0, Font.Height + 2) - plot.Top
            If plot.Width < 40 OrElse plot.Height < 40 Then Return
            Dim pane_height = (plot.Height - 16 * (panes.Count - 1)) \ panes.Count
            Dim Px = Function(r As Rectangle, x As Double) CSng(r.Left + (x - x_low) / (x_high - x_low) * r.Width)
            Using grid_pen As New Pen(Color.Gainsboro), axis_pen As New Pen(Color.Gray), text_brush As New SolidBrush(ForeColor)
                For pane_index = 0 To panes.Count - 1
                    Dim r As New Rectangle(plot.Left, plot.Top + pane_index * (pane_height + 16), plot.Width, pane_height)
                    Dim pane = panes(pane_index)
                    Dim in_pane = shown.Where(Function(p) Pane_Of(p.Series) = pane).ToList()
                    Dim bars = in_pane.Where(Function(p) Not TypeOf p.Series.View Is LineSeriesView).ToList()
                    Dim y_low = in_pane.Min(Function(p) p.Points.Min(Function(pt) pt.Value)), y_high = in_pane.Max(Function(p) p.Points.Max(Function(pt) pt.Value))
                    If bars.Count > 0 Then y_low = Math.Min(0, y_low) : y_high = Math.Max(0, y_high)
                    Dim y_step = Nice_Range(y_low, y_high)
                    Dim Py = Function(y As Double) CSng(r.Bottom - (y - y_low) / (y_high - y_low) * r.Height)
                    ' Y grid lines and labels.
                    For y = y_low To y_high + y_step / 2 Step y_step
                        g.DrawLine(grid_pen, r.Left, Py(y), r.Right, Py(y))
                        Dim label = Math.Round(y, 6).ToString("0.######")
                        Dim size = g.MeasureString(label, Font)
                        g.DrawString(label, Font, text_brush, r.Left - size.Width - 3, Py(y) - size.Height / 2)
                    Next
                    ' X grid lines; labels under the lowest pane, as many as fit.
                    Dim x_values As New List(Of Double)
                    If numeric Then
                        For x = x_low To x_high + x_step / 2 Step x_step
                            x_values.Add(x)
                        Next
                    Else
                        Dim every = Math.Max(1, CInt(Math.Ceiling(categories.Count * (categories.Max(Function(c) TextRenderer.MeasureText(c, Font).Width) + 8) / CDbl(r.Width))))
                        For i = 0 To categories.Count - 1 Step every
                            x_values.Add(i)
                        Next
                    End If
                    For Each x In x_values
                        If numeric Then g.DrawLine(grid_pen, Px(r, x), r.Top, Px(r, x), r.Bottom)
                        If pane_index = panes.Count - 1 Then
                            Dim label = If(numeric, Math.Round(x, 6).ToString("0.######"), categories(CInt(x)))
                            Dim size = g.MeasureString(label, Font)
                            g.DrawString(label, Font, text_brush, Px(r, x) - size.Width / 2, r.Bottom + 3)
                        End If
                    Next
                    g.DrawRectangle(axis_pen, r)
                    ' The series: bars first, lines over them.
                    Dim slot = CSng(r.Width / Math.Max(1, categories.Count) * 0.8)
                    For Each p In in_pane.OrderBy(Function(q) If(TypeOf q.Series.View Is LineSeriesView, 1, 0))
                        Dim pts = p.Points.Select(Function(pt) New PointF(Px(r, X_Of(pt.Key)), Py(pt.Value))).ToArray()
                        Using brush As New SolidBrush(Color_Of(p.Series)), pen As New Pen(Color_Of(p.Series), 2)
                            If TypeOf p.Series.View Is LineSeriesView Then
                                If pts.Length > 1 Then g.DrawLines(pen, pts)
                                If pts.Length <= 60 Then
                                    For Each pt In pts
                                        g.FillEllipse(brush, pt.X - 3, pt.Y - 3, 6, 6)
                                    Next
                                End If
                            Else
                                Dim width = slot / bars.Count
                                Dim left = -slot / 2 + bars.IndexOf(p) * width
                                For Each pt In pts
                                    Dim zero = Py(Math.Max(y_low, 0))
                                    g.FillRectangle(brush, pt.X + left, Math.Min(pt.Y, zero), Math.Max(1, width - 1), Math.Abs(zero - pt.Y))
                                Next
                            End If
                        End Using
                    Next
                Next
                ' Axis titles and the legend.
                If Not String.IsNullOrEmpty(x_title) Then
                    Dim size = g.MeasureString(x_title, Font)
                    g.DrawString(x_title, Font, text_brush, plot.Left + (plot.Width - size.Width) / 2, area.Bottom - size.Height - 2)
                End If
                If Not String.IsNullOrEmpty(y_title) Then
                    Dim size = g.MeasureString(y_title, Font)
                    g.TranslateTransform(area.Left + 2, plot.Top + (plot.Height + size.Width) / 2)
                    g.RotateTransform(-90)
                    g.DrawString(y_title, Font, text_brush, 0, 0)
                    g.ResetTransform()
                End If
                For i = 0 To names.Count - 1
                    Dim s = names(i).Series
                    Dim top = plot.Top + i * (Font.Height + 4)
                    Using brush As New SolidBrush(Color_Of(s))
                        g.FillRectangle(brush, plot.Right + 12, top + 2, 12, Font.Height - 4)
                    End Using
                    g.DrawString(s.Name, Font, text_brush, plot.Right + 28, top)
                Next
            End Using
        End Sub
#End Region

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
                Dim list = Rows_Of(s)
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

        ''' <summary>The data rows of a series: its own data source, else the chart's (a DataSet gives its first table).</summary>
        Private Function Rows_Of(s As SeriesBase) As IEnumerable
            Dim src As Object = If(s.DataSource, DataSource)
            If TypeOf src Is DataSet AndAlso DirectCast(src, DataSet).Tables.Count > 0 Then src = DirectCast(src, DataSet).Tables(0)
            If TypeOf src Is DataTable Then src = DirectCast(src, DataTable).DefaultView
            Return TryCast(src, IEnumerable)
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
            ' The options argument is ignored here, while DevExpress applies the XLS export
            ' options it is given.
            DevExpress.XtraPrinting.ExportWriter.WriteXls(ExportTable(), filePath)
        End Sub

        Public Sub ExportToCsv(filePath As String, options As DevExpress.XtraPrinting.CsvExportOptionsEx)
            ' The options argument is ignored and the separator is always a comma. DevExpress
            ' takes the separator and other settings from CsvExportOptionsEx.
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

    ''' <summary>The names of the data fields that hold a series' values; a change redraws the series' chart.</summary>
    Public Class ValueDataMemberCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)

        Private ReadOnly _owner As SeriesBase

        Public Sub New(owner As SeriesBase)
            _owner = owner
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As String)
            MyBase.SetItem(index, item)
            _owner.Redraw()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As String)
            MyBase.InsertItem(index, item)
            _owner.Redraw()
        End Sub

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

    ''' <summary>A series: its data source, argument and value data members, view and label; a change of its data redraws its chart.</summary>
    Public Class SeriesBase
        Inherits ChartElementNamed

        Private _dataSource As Object
        Private _argumentDataMember As String
        Private _visible As Boolean = True
        Friend Chart As ChartControl

        Public Sub New()
            ValueDataMembers = New ValueDataMemberCollection(Me)
        End Sub

        Friend Sub Redraw()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Redraw()
            End Set
        End Property

        Public Property ArgumentDataMember As String
            Get
                Return _argumentDataMember
            End Get
            Set(value As String)
                _argumentDataMember = value
                Redraw()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Redraw()
            End Set
        End Property

        Public ReadOnly Property ValueDataMembers As ValueDataMemberCollection
        Public Property ArgumentScaleType As ScaleType
        Public Property View As SeriesViewBase
        Public Property Label As SeriesLabelBase
        ''' <summary>
        ''' Point labels are never drawn, whatever this is set to. DevExpress draws a value label at
        ''' each point when it is True.
        ''' </summary>
        Public Property LabelsVisibility As DevExpress.Utils.DefaultBoolean
        Public Property LegendName As String
        Public Property LegendText As String
        Public Property LegendTextPattern As String
        Public Property CrosshairLabelPattern As String
        Public Property CrosshairLabelVisibility As DevExpress.Utils.DefaultBoolean
        Public Property CrosshairContentShowMode As CrosshairContentShowMode
        Public Property ToolTipPointPattern As String
    End Class

    Public Class Series
        Inherits SeriesBase

        Public Property SeriesID As Integer
    End Class

    ''' <summary>The series of a chart; a series added learns its chart.</summary>
    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)

        Private ReadOnly _chart As ChartControl

        Public Sub New(chart As ChartControl)
            _chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = _chart
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Series)
            item.Chart = _chart
            MyBase.SetItem(index, item)
            _chart.Invalidate()
        End Sub

        Public Sub AddRange(series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
    End Class

End Namespace
