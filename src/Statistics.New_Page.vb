' Builds a new results tab on the Statistics form at run time, choosing what to build from an
' integer view type. Type 0 hands the work to New_Job_Process_Data_View. Type 1 adds a yield page
' holding one stacked-bar chart with two series. Type 2 adds a torque page whose layout control
' arranges a pie chart, a column of nine caption-and-value label pairs, and a two-pane line chart
' with eight series. Each build wraps its controls in BeginInit/EndInit and
' SuspendLayout/ResumeLayout, and numbers its page from a form-level counter that it then advances
' by one.
Imports System.Data.SQLite


Imports DevExpress.XtraPrinting

Imports DevExpress.XtraPrinting.BarCode

Imports DevExpress.XtraBars

Imports DevExpress.XtraCharts

Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraEditors.Filtering.Templates


Imports System.ComponentModel


Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Screen Size Controls"

    ''' <summary>
    ''' Each call adds one page and never removes or reuses earlier ones, so repeated calls pile up
    ''' pages on the target tab control. Every control is a local variable. Once the method returns,
    ''' the only way to reach one is through the tab control's TabPages and each page's Controls
    ''' collection. A View_Type other than 0, 1 or 2 matches no Case, so the call does nothing and
    ''' leaves both page counters unchanged.
    ''' </summary>
    Private Sub New_Page(ByVal View_Type As Integer)

        Select Case View_Type

            Case 0  '=========================Defects============================

                ' Case 0 builds nothing in this method and does not advance either page counter.
                ' Everything it does is decided by New_Job_Process_Data_View.
                New_Job_Process_Data_View()

            Case 1  '=========================Yield Analysis============================

                'Create XY Diagram, Series And Tab Page For Yield Analysis Chart
                Dim yieldDiagram As New XYDiagram()
                ' Each series is paired with its own StackedBarSeriesLabel and
                ' StackedBarSeriesView. A series added later needs its own label, its own view,
                ' and matching BeginInit/EndInit calls in both blocks below.
                Dim yieldSeries1 As New Series()
                Dim yieldSeries1Label As New StackedBarSeriesLabel()
                Dim yieldSeries1View As New StackedBarSeriesView()
                Dim yieldSeries2 As New Series()
                Dim yieldSeries2Label As New StackedBarSeriesLabel()
                Dim yieldSeries2View As New StackedBarSeriesView()
                Dim yieldChartTitle As New ChartTitle()
                Dim yieldPage As New DevExpress.XtraTab.XtraTabPage()
                Dim yieldChart As New ChartControl()

                ' ISupportInitialize marks each object as being initialized until its EndInit is
                ' called, and SuspendLayout holds back layout passes. Together they let all the
                ' property assignments below apply as one batch. Each of the nine BeginInit calls
                ' here has a matching EndInit in the closing block, and each SuspendLayout has a
                ' matching ResumeLayout.
                CType(Statistics_View_Yield_Analysis_XtraTabControl, ISupportInitialize).BeginInit()
                Statistics_View_Yield_Analysis_XtraTabControl.SuspendLayout()
                yieldPage.SuspendLayout()
                CType(yieldChart, ISupportInitialize).BeginInit()
                CType(yieldDiagram, ISupportInitialize).BeginInit()
                CType(yieldSeries1, ISupportInitialize).BeginInit()
                CType(yieldSeries1Label, ISupportInitialize).BeginInit()
                CType(yieldSeries1View, ISupportInitialize).BeginInit()
                CType(yieldSeries2, ISupportInitialize).BeginInit()
                CType(yieldSeries2Label, ISupportInitialize).BeginInit()
                CType(yieldSeries2View, ISupportInitialize).BeginInit()

                'Add New Yield Analysis Tab Page
                Statistics_View_Yield_Analysis_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {yieldPage})

                ' The chart goes onto the page before any of its properties are set. This is
                ' harmless only because the chart is still inside BeginInit and the page's layout
                ' is suspended.
                yieldPage.Controls.Add(yieldChart)
                ' The page copies the tab control's current width and height. The chart is docked
                ' to Fill further down, so once layout resumes it takes the page's client area
                ' rather than the explicit 1062x606 size set later.
                yieldPage.Size = New Size(Statistics_View_Yield_Analysis_XtraTabControl.Width, Statistics_View_Yield_Analysis_XtraTabControl.Height)

                'Write Yield Analysis XtraTab Page Name
                yieldPage.Name = "Yield_Analysis_Page_" & (Yield_Analysis_Search_Page_Index + 1).ToString

                'Write Yield Analysis XtraTab Page Name Text
                yieldPage.Text = rm.GetString("Yield_Analysis_Search_Chart_Page.Text") & (Yield_Analysis_Search_Page_Index + 1).ToString

                ' The counter is incremented only after both the Name and the Text have used Index
                ' + 1, so both carry the same number. If the counter is 2 on entry, the page is
                ' named Yield_Analysis_Page_3, its caption ends in 3, and the counter leaves as 3
                ' for the next call. Moving this line between the two assignments would make the
                ' name and the caption disagree by one.
                Yield_Analysis_Search_Page_Index += 1

                '=====================Yield Analysis Chart=================

                yieldChart.AutoLayout = False
                ' No data source is bound, and neither series receives any points in this method.
                ' The page therefore shows empty axes until points are added to the two series.
                yieldChart.DataBindings = Nothing
                yieldDiagram.AxisX.GridLines.Visible = True
                yieldDiagram.AxisX.Interlaced = True
                yieldDiagram.AxisX.Tickmarks.MinorVisible = False
                yieldDiagram.AxisX.Title.Alignment = StringAlignment.Far
                yieldDiagram.AxisX.Title.Font = New Font("Tahoma", 10.5F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' Both axis titles come from rm.GetString calls with these keys. The X title is
                ' right-aligned (Far) and set in 10.5-point Tahoma; the Y title gets the same font
                ' a few lines below.
                yieldDiagram.AxisX.Title.Text = rm.GetString("Yield_Analysis_AxisX_Title.Text")
                yieldDiagram.AxisY.Title.Text = rm.GetString("Yield_Analysis_AxisY_Title.Text")
                yieldDiagram.AxisX.Title.Visibility = DevExpress.Utils.DefaultBoolean.True
                yieldDiagram.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.True
                yieldDiagram.AxisX.VisibleInPanesSerializable = "-1"
                ' MinorCount 4 draws four minor tick positions between each pair of major ticks on
                ' the Y axis. On X, minor tickmarks are hidden by the setting above.
                yieldDiagram.AxisY.MinorCount = 4
                yieldDiagram.AxisY.Title.Alignment = StringAlignment.Far
                yieldDiagram.AxisY.Title.Font = New Font("Tahoma", 10.5F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                yieldDiagram.AxisY.Title.TextColor = Color.FromArgb(0, 0, 0)
                yieldDiagram.AxisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.True
                yieldDiagram.AxisY.Title.WordWrap = True
                yieldDiagram.AxisY.VisibleInPanesSerializable = "-1"
                yieldDiagram.DefaultPane.Shadow.Size = 4
                yieldDiagram.DefaultPane.Shadow.Visible = True
                ' Scrolling and zooming are switched on only for the X axis. A long run of
                ' category arguments can be panned and zoomed while the Y axis keeps its range.
                yieldDiagram.EnableAxisXScrolling = True
                yieldDiagram.EnableAxisXZooming = True
                yieldChart.Diagram = yieldDiagram
                yieldChart.Dock = DockStyle.Fill
                ' CheckBox legend markers let the user click a legend entry to show or hide that
                ' series without changing the series themselves.
                yieldChart.Legend.MarkerMode = LegendMarkerMode.CheckBox
                yieldChart.Legend.Name = "Default Legend"
                yieldChart.Legend.Shadow.Size = 4
                yieldChart.Legend.Shadow.Visible = True
                yieldChart.Location = New Point(0, 0)
                ' Every yield page's chart gets this same Name. A search by control name has to be
                ' limited to one page, because a search across the whole tab control can match any
                ' of them.
                yieldChart.Name = "Yield_Analysis_ChartControl"

                ' A Qualitative argument scale treats each argument as a separate category, placed
                ' in the order points arrive, rather than on a numeric or date scale. The second
                ' series uses the same scale, so bars for equal arguments line up in the same
                ' slot.
                yieldSeries1.ArgumentScaleType = ScaleType.Qualitative
                yieldSeries1Label.Position = BarSeriesLabelPosition.Top
                yieldSeries1.Label = yieldSeries1Label
                yieldSeries1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                ' The legend text pattern and the series name come from rm.GetString with
                ' series-specific keys. The second series below uses its own pair of keys.
                yieldSeries1.LegendTextPattern = rm.GetString("Yield_Analysis_Series_1.LegendTextPattern")
                yieldSeries1.Name = rm.GetString("Yield_Analysis_Series_1.Name")
                ' A Solid fill mode paints each bar in one flat color instead of a gradient or
                ' hatch.
                yieldSeries1View.FillStyle.FillMode = FillMode.Solid
                yieldSeries1.View = yieldSeries1View

                yieldSeries2.ArgumentScaleType = ScaleType.Qualitative
                yieldSeries2Label.Position = BarSeriesLabelPosition.Top
                yieldSeries2.Label = yieldSeries2Label
                yieldSeries2.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                yieldSeries2.LegendTextPattern = rm.GetString("Yield_Analysis_Series_2.LegendTextPattern")
                yieldSeries2.Name = rm.GetString("Yield_Analysis_Series_2.Name")
                yieldSeries2View.FillStyle.FillMode = FillMode.Solid
                yieldSeries2.View = yieldSeries2View

                ' Both series use stacked-bar views on the same diagram. For any argument present
                ' in both, their bars are stacked in one column, following the order of this
                ' array.
                yieldChart.SeriesSerializable = New Series() {yieldSeries1, yieldSeries2}
                ' This explicit size matters only until layout resumes. After that, Dock = Fill
                ' sizes the chart to the page.
                yieldChart.Size = New Size(1062, 606)
                yieldChart.TabIndex = 0
                yieldChartTitle.Font = New Font("Tahoma", 18.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' The title uses the same key as the page caption but has no number appended.
                ' Every yield chart therefore shows the same title, while their tabs are told
                ' apart by the number in the tab text.
                yieldChartTitle.Text = rm.GetString("Yield_Analysis_Search_Chart_Page.Text")
                yieldChartTitle.TextColor = Color.FromArgb(0, 0, 0)
                yieldChart.Titles.AddRange(New ChartTitle() {yieldChartTitle})

                ' Initialization ends with the tab control, then the page. The chart's parts
                ' finish next (diagram, labels, views, then each series), and the chart itself
                ' finishes last, after every object it holds has completed.
                CType(Statistics_View_Yield_Analysis_XtraTabControl, ISupportInitialize).EndInit()
                Statistics_View_Yield_Analysis_XtraTabControl.ResumeLayout(False)
                yieldPage.ResumeLayout(False)
                CType(yieldDiagram, ISupportInitialize).EndInit()
                CType(yieldSeries1Label, ISupportInitialize).EndInit()
                CType(yieldSeries1View, ISupportInitialize).EndInit()
                CType(yieldSeries1, ISupportInitialize).EndInit()
                CType(yieldSeries2Label, ISupportInitialize).EndInit()
                CType(yieldSeries2View, ISupportInitialize).EndInit()
                CType(yieldSeries2, ISupportInitialize).EndInit()
                CType(yieldChart, ISupportInitialize).EndInit()

            Case 2  '=========================Torque Analysis============================

                'New Tab Page For Torque Analysis
                Dim torquePage As New DevExpress.XtraTab.XtraTabPage()
                ' Every element on the torque page is one of these locals. The line chart, the pie
                ' chart and valueLabel1 to valueLabel9 are controls. Each is placed by a
                ' LayoutControlItem with the same number (lineChartItem, pieChartItem, valueItem1
                ' to valueItem9), and all of the items sit in torqueLayoutGroup.
                Dim torqueLineChart As New ChartControl()
                Dim torqueLayoutControl As New DevExpress.XtraLayout.LayoutControl()
                Dim torquePieChart As New ChartControl()
                Dim torqueLayoutGroup As New DevExpress.XtraLayout.LayoutControlGroup()
                Dim lineChartItem As New DevExpress.XtraLayout.LayoutControlItem()
                Dim pieChartItem As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueLabel1 As New DevExpress.XtraEditors.LabelControl()
                Dim valueItem1 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueLabel2 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel3 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel4 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel5 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel6 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel7 As New DevExpress.XtraEditors.LabelControl()
                Dim valueItem2 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem3 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem4 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem5 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem6 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem7 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueLabel8 As New DevExpress.XtraEditors.LabelControl()
                Dim valueLabel9 As New DevExpress.XtraEditors.LabelControl()
                Dim valueItem8 As New DevExpress.XtraLayout.LayoutControlItem()
                Dim valueItem9 As New DevExpress.XtraLayout.LayoutControlItem()
                ' The empty space item and the separator host no control. They only fill the parts
                ' of the root group's grid that the other items leave open.
                Dim emptySpaceItem As New DevExpress.XtraLayout.EmptySpaceItem()
                Dim separatorItem As New DevExpress.XtraLayout.SimpleSeparator()
                Dim pieDiagram As New SimpleDiagram()
                Dim pieSeries As New Series()
                Dim pieSeriesLabel As New PieSeriesLabel()
                ' The view is built with New Integer(-1) {}, an Integer array with no elements, so
                ' it starts with no point IDs listed.
                Dim pieSeriesView As New PieSeriesView(New Integer(-1) {})
                ' The line chart gets a second pane and a secondary Y axis in addition to the
                ' diagram's default pane and primary axis. Series 5 to 8 are routed onto them by
                ' name further down.
                Dim lineDiagram As New XYDiagram()
                Dim linePane As New XYDiagramPane()
                Dim secondaryAxisY As New SecondaryAxisY()
                Dim lineLegend As New Legend()
                ' There are eight line series, each with its own LineSeriesView. The first four
                ' plot against the primary Y axis in the default pane; the last four plot against
                ' secondaryAxisY in linePane.
                Dim lineSeries1 As New Series()
                Dim lineSeries1View As New LineSeriesView()
                Dim lineSeries2 As New Series()
                Dim lineSeries2View As New LineSeriesView()
                Dim lineSeries3 As New Series()
                Dim lineSeries3View As New LineSeriesView()
                Dim lineSeries4 As New Series()
                Dim lineSeries4View As New LineSeriesView()
                Dim lineSeries5 As New Series()
                Dim lineSeries5View As New LineSeriesView()
                Dim lineSeries6 As New Series()
                Dim lineSeries6View As New LineSeriesView()
                Dim lineSeries7 As New Series()
                Dim lineSeries7View As New LineSeriesView()
                Dim lineSeries8 As New Series()
                Dim lineSeries8View As New LineSeriesView()

                ' The BeginInit and SuspendLayout block follows the same pattern as the yield
                ' case, covering the tab control, the layout control, both charts with all their
                ' parts, and every layout item. The label controls receive no BeginInit here. Each
                ' call in this block has a matching EndInit or ResumeLayout in the closing block.
                CType(Statistics_View_Torque_XtraTabControl, ISupportInitialize).BeginInit()
                Statistics_View_Torque_XtraTabControl.SuspendLayout()
                torquePage.SuspendLayout()
                CType(torqueLayoutControl, ISupportInitialize).BeginInit()
                torqueLayoutControl.SuspendLayout()
                CType(torquePieChart, ISupportInitialize).BeginInit()
                CType(pieDiagram, ISupportInitialize).BeginInit()
                CType(pieSeries, ISupportInitialize).BeginInit()
                CType(pieSeriesLabel, ISupportInitialize).BeginInit()
                CType(pieSeriesView, ISupportInitialize).BeginInit()
                CType(torqueLineChart, ISupportInitialize).BeginInit()
                CType(lineDiagram, ISupportInitialize).BeginInit()
                CType(linePane, ISupportInitialize).BeginInit()
                CType(secondaryAxisY, ISupportInitialize).BeginInit()
                CType(lineSeries1, ISupportInitialize).BeginInit()
                CType(lineSeries1View, ISupportInitialize).BeginInit()
                CType(lineSeries2, ISupportInitialize).BeginInit()
                CType(lineSeries2View, ISupportInitialize).BeginInit()
                CType(lineSeries3, ISupportInitialize).BeginInit()
                CType(lineSeries3View, ISupportInitialize).BeginInit()
                CType(lineSeries4, ISupportInitialize).BeginInit()
                CType(lineSeries4View, ISupportInitialize).BeginInit()
                CType(lineSeries5, ISupportInitialize).BeginInit()
                CType(lineSeries5View, ISupportInitialize).BeginInit()
                CType(lineSeries6, ISupportInitialize).BeginInit()
                CType(lineSeries6View, ISupportInitialize).BeginInit()
                CType(lineSeries7, ISupportInitialize).BeginInit()
                CType(lineSeries7View, ISupportInitialize).BeginInit()
                CType(lineSeries8, ISupportInitialize).BeginInit()
                CType(lineSeries8View, ISupportInitialize).BeginInit()
                CType(torqueLayoutGroup, ISupportInitialize).BeginInit()
                CType(lineChartItem, ISupportInitialize).BeginInit()
                CType(pieChartItem, ISupportInitialize).BeginInit()
                CType(emptySpaceItem, ISupportInitialize).BeginInit()
                CType(valueItem1, ISupportInitialize).BeginInit()
                CType(valueItem2, ISupportInitialize).BeginInit()
                CType(valueItem3, ISupportInitialize).BeginInit()
                CType(valueItem4, ISupportInitialize).BeginInit()
                CType(valueItem5, ISupportInitialize).BeginInit()
                CType(valueItem6, ISupportInitialize).BeginInit()
                CType(valueItem7, ISupportInitialize).BeginInit()
                CType(valueItem8, ISupportInitialize).BeginInit()
                CType(valueItem9, ISupportInitialize).BeginInit()
                CType(separatorItem, ISupportInitialize).BeginInit()

                'Add New Torque Analysis Tab Page
                Statistics_View_Torque_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {torquePage})

                ' The layout control is placed on the page before the page is passed to
                ' Add_Torque_Capability_Panel.
                torquePage.Controls.Add(torqueLayoutControl)
                Add_Torque_Capability_Panel(torquePage)
                ' The page's size is copied from XtraTabControl6's current width and height. The
                ' layout control inside it is docked to Fill, so its fixed 1275x723 size below is
                ' replaced when layout resumes.
                torquePage.Size = New Size(XtraTabControl6.Width, XtraTabControl6.Height)

                'Write Torque Analysis XtraTab Page Name Index
                torquePage.Name = "Torque_Analysis_Page_" & (Torque_Analysis_Search_Page_Index + 1).ToString

                'Write Torque Analysis XtraTab Page Name Text
                torquePage.Text = rm.GetString("Torque_Analysis_Search_Page.Text") & (Torque_Analysis_Search_Page_Index + 1).ToString

                ' This counter works like the yield counter: it is read twice as Index + 1 and
                ' then raised by one. It is separate from Yield_Analysis_Search_Page_Index, so
                ' building one kind of page never changes the other kind's numbering.
                Torque_Analysis_Search_Page_Index += 1

                '===============Torque Analysis Layout Control=================

                torqueLayoutControl.AllowCustomization = False
                ' Every control shown on the page is added to the layout control's Controls
                ' collection here. Its position on screen comes from the LayoutControlItem whose
                ' Control property points to it, assigned further down.
                torqueLayoutControl.Controls.Add(valueLabel1)
                torqueLayoutControl.Controls.Add(torquePieChart)
                torqueLayoutControl.Controls.Add(torqueLineChart)
                torqueLayoutControl.Controls.Add(valueLabel2)
                torqueLayoutControl.Controls.Add(valueLabel3)
                torqueLayoutControl.Controls.Add(valueLabel4)
                torqueLayoutControl.Controls.Add(valueLabel5)
                torqueLayoutControl.Controls.Add(valueLabel6)
                torqueLayoutControl.Controls.Add(valueLabel7)
                torqueLayoutControl.Controls.Add(valueLabel8)
                torqueLayoutControl.Controls.Add(valueLabel9)
                torqueLayoutControl.Dock = DockStyle.Fill
                torqueLayoutControl.Location = New Point(0, 0)
                torqueLayoutControl.Name = "Torque_Analysis_LayoutControl"
                torqueLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New Rectangle(316, 454, 450, 400)
                torqueLayoutControl.OptionsView.UseDefaultDragAndDropRendering = True
                ' The root group is the container for every layout item below. Its 1275x723 size
                ' matches the control's size, which is split into a top row of 252 and a bottom
                ' row of 471 (252 + 471 = 723).
                torqueLayoutControl.Root = torqueLayoutGroup
                torqueLayoutControl.Size = New Size(1275, 723)
                torqueLayoutControl.TabIndex = 1
                torqueLayoutControl.Text = "Torque_Analysis_LayoutControl"
                torqueLayoutControl.BackColor = Color.White

                '===============Value Label 1=================

                valueLabel1.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel1.Appearance.ForeColor = Color.Black
                valueLabel1.Appearance.BackColor = Color.White
                valueLabel1.Appearance.Options.UseFont = True
                valueLabel1.Appearance.Options.UseForeColor = True
                valueLabel1.Appearance.Options.UseTextOptions = True
                valueLabel1.Appearance.Options.UseBackColor = True
                valueLabel1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                ' With AutoSizeMode None, the label stays at its fixed 115x20 size instead of
                ' resizing to its text, so the value column keeps a constant width whatever text
                ' is written into it.
                valueLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' The position follows from valueItem1's geometry. x 919 = item x 847 + left
                ' padding 2 + caption width 50 + caption-to-control distance 20. y 10 = item y 0 +
                ' top padding 10. Width 115 = item width 189 - 2 - 2 - 50 - 20, and height 20 =
                ' item height 32 - top padding 10 - bottom padding 2.
                valueLabel1.Location = New Point(919, 10)
                valueLabel1.Name = "Torque_Value_Label_1"
                valueLabel1.Size = New Size(115, 20)
                ' Using the layout control as the style controller ties the label's base
                ' appearance to the layout control's look. Only the properties enabled above
                ' override it.
                valueLabel1.StyleController = torqueLayoutControl
                valueLabel1.TabIndex = 14
                ' Each value label starts blank and is the only text holder in its row; the
                ' caption beside it is drawn by its layout item.
                valueLabel1.Text = ""

                '===============Torque Analysis Pie Chart=================

                torquePieChart.AppearanceNameSerializable = "Nature Colors"
                torquePieChart.AutoLayout = False
                torquePieChart.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False
                torquePieChart.DataBindings = Nothing
                ' When slice labels overlap and are moved apart, they are kept at least 20 units
                ' apart.
                pieDiagram.LabelsResolveOverlappingMinIndent = 20
                torquePieChart.Diagram = pieDiagram
                torquePieChart.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.LeftOutside
                torquePieChart.Legend.Name = "Default Legend"
                torquePieChart.Location = New Point(2, 2)
                torquePieChart.Name = "Torque_Analysis_Pie_ChartControl"
                ' PaletteName must match the name registered in PaletteRepository on the next
                ' line, character for character, or the chart cannot resolve the custom palette.
                torquePieChart.PaletteName = "Torque Palette"
                ' The palette has twelve entries, each giving two colors. Its scale mode is
                ' Repeat, so colors cycle once the slices run out of entries: the 13th slice takes
                ' the first entry's colors again, the 14th the second's, and so on.
                torquePieChart.PaletteRepository.Add("Torque Palette", New Palette("Torque Palette", PaletteScaleMode.Repeat, New PaletteEntry() {
                    New PaletteEntry(Color.FromArgb(133, 206, 89), Color.FromArgb(133, 206, 89)),
                    New PaletteEntry(Color.FromArgb(42, 132, 190), Color.FromArgb(67, 160, 220)),
                    New PaletteEntry(Color.FromArgb(238, 189, 58), Color.FromArgb(243, 217, 105)),
                    New PaletteEntry(Color.FromArgb(220, 99, 78), Color.FromArgb(220, 99, 78)),
                    New PaletteEntry(Color.FromArgb(143, 204, 244), Color.FromArgb(200, 234, 255)),
                    New PaletteEntry(Color.FromArgb(234, 132, 65), Color.FromArgb(251, 163, 104)),
                    New PaletteEntry(Color.FromArgb(145, 113, 184), Color.FromArgb(170, 140, 209)),
                    New PaletteEntry(Color.FromArgb(172, 172, 172), Color.FromArgb(227, 227, 227)),
                    New PaletteEntry(Color.FromArgb(85, 189, 219), Color.FromArgb(112, 221, 238)),
                    New PaletteEntry(Color.FromArgb(47, 215, 161), Color.FromArgb(65, 238, 160)),
                    New PaletteEntry(Color.FromArgb(198, 170, 126), Color.FromArgb(228, 196, 145)),
                    New PaletteEntry(Color.FromArgb(205, 131, 198), Color.FromArgb(219, 172, 224))}))
                ' On the pie, each distinct argument becomes one slice, and the order of the
                ' slices follows the order in which points are added.
                pieSeries.ArgumentScaleType = ScaleType.Qualitative
                pieSeriesLabel.ColumnIndent = 50
                pieSeriesLabel.Font = New Font("Tahoma", 10.5F, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                pieSeriesLabel.LineLength = 30
                pieSeriesLabel.LineVisibility = DevExpress.Utils.DefaultBoolean.True
                pieSeriesLabel.Position = PieSeriesLabelPosition.TwoColumns
                pieSeriesLabel.ResolveOverlappingMode = ResolveOverlappingMode.Default
                pieSeriesLabel.Shadow.Visible = True
                pieSeriesLabel.TextAlignment = StringAlignment.Near
                ' {A} prints the point's argument and {VP:P1} prints its share of the series total
                ' as a percent with one decimal. A slice worth 30 out of a total of 120 is
                ' labelled "name: 25.0%". The legend pattern below prints only the argument.
                pieSeriesLabel.TextPattern = "{A}: {VP:P1}"
                pieSeries.Label = pieSeriesLabel
                pieSeries.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                pieSeries.LegendTextPattern = "{A}"
                pieSeries.Name = rm.GetString("Torque_Analysis_Pie_Series.Name")
                ' UsePoints explodes only the points listed in the view, and the list was empty at
                ' construction. No slice is pulled out at first. RuntimeExploding lets the user
                ' drag a slice out, up to 80 percent of the exploded distance.
                pieSeriesView.ExplodeMode = PieExplodeMode.UsePoints
                pieSeriesView.ExplodedDistancePercentage = 80.0R
                pieSeriesView.RuntimeExploding = True
                pieSeries.View = pieSeriesView
                ' The pie chart holds just this one series, and its name comes from rm.GetString.
                torquePieChart.SeriesSerializable = New Series() {pieSeries}
                ' The pie chart sits at (2,2) with size 843x248, which fits inside the 847x252 pie
                ' item with 2 units on each side. The pie item's padding is left unset, unlike the
                ' line chart item, whose zero padding makes the chart and the item both exactly
                ' 1275x471.
                torquePieChart.Size = New Size(843, 248)
                torquePieChart.TabIndex = 4

                '===============Torque Analysis Line Chart=================

                torqueLineChart.AppearanceNameSerializable = "Nature Colors"
                torqueLineChart.AutoLayout = False
                torqueLineChart.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False
                torqueLineChart.DataBindings = Nothing
                ' AxisAlignment.Zero draws the X axis where the Y value is zero rather than at the
                ' bottom edge of the pane.
                lineDiagram.AxisX.Alignment = AxisAlignment.Zero
                lineDiagram.AxisX.GridLines.Visible = True
                lineDiagram.AxisX.Interlaced = True
                ' With AutoGrid off, the X axis uses the fixed GridSpacing of 2 set on the next
                ' line instead of choosing its own spacing.
                lineDiagram.AxisX.NumericScaleOptions.AutoGrid = False
                lineDiagram.AxisX.NumericScaleOptions.GridSpacing = 2.0R
                lineDiagram.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.True
                lineDiagram.AxisX.VisibleInPanesSerializable = ""
                lineDiagram.AxisY.Title.Alignment = StringAlignment.Far
                lineDiagram.AxisY.Title.Font = New Font("Tahoma", 10.5F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' The " (Y1)" suffix on the primary axis title matches the suffix on the names of
                ' series 1 to 4, which plot against this axis. The secondary axis and series 5 to
                ' 8 use " (Y2)" in the same way.
                lineDiagram.AxisY.Title.Text = rm.GetString("Torque_Analysis_AxisY_Title.Text") & " (Y1)"
                lineDiagram.AxisY.Title.TextColor = Color.FromArgb(0, 0, 0)
                lineDiagram.AxisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.True
                lineDiagram.AxisY.VisibleInPanesSerializable = "-1"
                ' In both panes, scrolling and zooming are enabled on X and disabled on Y, so a
                ' user can pan through arguments while each pane's value range stays put.
                lineDiagram.DefaultPane.EnableAxisXScrolling = DevExpress.Utils.DefaultBoolean.True
                lineDiagram.DefaultPane.EnableAxisXZooming = DevExpress.Utils.DefaultBoolean.True
                lineDiagram.DefaultPane.EnableAxisYScrolling = DevExpress.Utils.DefaultBoolean.False
                lineDiagram.DefaultPane.EnableAxisYZooming = DevExpress.Utils.DefaultBoolean.False
                lineDiagram.DefaultPane.Shadow.Size = 4
                lineDiagram.DefaultPane.Shadow.Visible = True
                lineDiagram.EnableAxisXScrolling = True
                lineDiagram.EnableAxisXZooming = True
                linePane.EnableAxisXScrolling = DevExpress.Utils.DefaultBoolean.True
                linePane.EnableAxisXZooming = DevExpress.Utils.DefaultBoolean.True
                linePane.EnableAxisYScrolling = DevExpress.Utils.DefaultBoolean.False
                linePane.EnableAxisYZooming = DevExpress.Utils.DefaultBoolean.False
                linePane.Name = "Pane 1"
                ' PaneID 0 is the value that secondaryAxisY.VisibleInPanesSerializable names
                ' ("0"), so the secondary axis appears in this pane. The pane's Name "Pane 1" is
                ' matched by lineLegend.DockTargetName and by the PaneName of series 5 to 8, so
                ' renaming it means changing all five references.
                linePane.PaneID = 0
                linePane.Shadow.Size = 4
                linePane.Shadow.Visible = True
                ' After this call the diagram has two panes: the default pane, which holds series
                ' 1 to 4 because they set no PaneName, and Pane 1, which holds series 5 to 8.
                lineDiagram.Panes.AddRange(New XYDiagramPane() {linePane})
                secondaryAxisY.Alignment = AxisAlignment.Near
                secondaryAxisY.AxisID = 0
                secondaryAxisY.GridLines.Visible = True
                ' Series 5 to 8 reach this axis through AxisYName = "Secondary AxisY 1". The Name
                ' and those four strings must stay identical.
                secondaryAxisY.Name = "Secondary AxisY 1"
                secondaryAxisY.Title.Alignment = StringAlignment.Far
                secondaryAxisY.Title.Font = New Font("Tahoma", 10.5F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                secondaryAxisY.Title.Text = rm.GetString("Torque_Analysis_Secondary_AxisY_Title.Text") & " (Y2)"
                secondaryAxisY.Title.TextColor = Color.FromArgb(0, 0, 0)
                secondaryAxisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.True
                secondaryAxisY.VisibleInPanesSerializable = "0"
                lineDiagram.SecondaryAxesY.AddRange(New SecondaryAxisY() {secondaryAxisY})
                torqueLineChart.Diagram = lineDiagram
                ' The default legend is docked to the default pane, sits above it (TopOutside) and
                ' runs left to right. lineLegend below gets the same placement but is docked to
                ' Pane 1, so each pane shows its own row of series.
                torqueLineChart.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.Left
                torqueLineChart.Legend.AlignmentVertical = LegendAlignmentVertical.TopOutside
                torqueLineChart.Legend.Direction = LegendDirection.LeftToRight
                torqueLineChart.Legend.DockTargetName = "Default Pane"
                torqueLineChart.Legend.MarkerMode = LegendMarkerMode.CheckBox
                torqueLineChart.Legend.Name = "Default Legend"
                torqueLineChart.Legend.Shadow.Visible = True
                torqueLineChart.Legend.Visibility = DevExpress.Utils.DefaultBoolean.True
                lineLegend.AlignmentHorizontal = LegendAlignmentHorizontal.Left
                lineLegend.AlignmentVertical = LegendAlignmentVertical.TopOutside
                lineLegend.Direction = LegendDirection.LeftToRight
                lineLegend.DockTargetName = "Pane 1"
                lineLegend.MarkerMode = LegendMarkerMode.CheckBox
                lineLegend.Name = "Legend 1"
                lineLegend.Shadow.Visible = True
                lineLegend.Visibility = DevExpress.Utils.DefaultBoolean.True
                ' lineLegend is found by its Name "Legend 1", which series 5 to 8 use as their
                ' LegendName.
                torqueLineChart.Legends.AddRange(New Legend() {lineLegend})
                ' The location (0,252) matches lineChartItem's location, placing the line chart
                ' directly under the 252-high top row.
                torqueLineChart.Location = New Point(0, 252)
                torqueLineChart.Name = "Torque_Analysis_Line_ChartControl"
                torqueLineChart.PaletteName = "Nature Colors"

                lineSeries1.ArgumentScaleType = ScaleType.Qualitative
                lineSeries1.LegendName = "Default Legend"
                lineSeries1.Name = rm.GetString("Torque_Analysis_Value_1.Text") & " (Y1)"
                ' Only series 1 sets a marker kind and size (hexagons, size 5). The other seven
                ' series keep their views' default markers.
                lineSeries1View.LineMarkerOptions.Kind = MarkerKind.Hexagon
                lineSeries1View.LineMarkerOptions.Size = 5
                lineSeries1.View = lineSeries1View

                ' Series 2 to 4 set no LegendName, unlike series 1, which names "Default Legend"
                ' explicitly. Series 3 also turns its point labels off explicitly.
                lineSeries2.ArgumentScaleType = ScaleType.Qualitative
                lineSeries2.Name = rm.GetString("Torque_Analysis_Value_2.Text") & " (Y1)"
                lineSeries2.View = lineSeries2View

                lineSeries3.ArgumentScaleType = ScaleType.Qualitative
                lineSeries3.LabelsVisibility = DevExpress.Utils.DefaultBoolean.False
                lineSeries3.Name = rm.GetString("Torque_Analysis_Value_3.Text") & " (Y1)"
                lineSeries3.View = lineSeries3View

                lineSeries4.ArgumentScaleType = ScaleType.Qualitative
                lineSeries4.Name = rm.GetString("Torque_Analysis_Value_4.Text") & " (Y1)"
                lineSeries4.View = lineSeries4View

                lineSeries5.ArgumentScaleType = ScaleType.Qualitative
                ' Series 5 to 8 each carry three links by name: LegendName "Legend 1", AxisYName
                ' "Secondary AxisY 1" and PaneName "Pane 1". All three must match the objects
                ' configured above for the series to land on the second pane, the secondary axis
                ' and the second legend.
                lineSeries5.LegendName = "Legend 1"
                lineSeries5.Name = rm.GetString("Torque_Analysis_Value_5.Text") & " (Y2)"
                lineSeries5View.AxisYName = "Secondary AxisY 1"
                lineSeries5View.PaneName = "Pane 1"
                lineSeries5.View = lineSeries5View

                lineSeries6.ArgumentScaleType = ScaleType.Qualitative
                lineSeries6.LegendName = "Legend 1"
                lineSeries6.Name = rm.GetString("Torque_Analysis_Value_6.Text") & " (Y2)"
                lineSeries6View.AxisYName = "Secondary AxisY 1"
                lineSeries6View.PaneName = "Pane 1"
                lineSeries6.View = lineSeries6View

                lineSeries7.ArgumentScaleType = ScaleType.Qualitative
                lineSeries7.LegendName = "Legend 1"
                lineSeries7.Name = rm.GetString("Torque_Analysis_Value_7.Text") & " (Y2)"
                lineSeries7View.AxisYName = "Secondary AxisY 1"
                lineSeries7View.PaneName = "Pane 1"
                lineSeries7.View = lineSeries7View

                lineSeries8.ArgumentScaleType = ScaleType.Qualitative
                lineSeries8.LegendName = "Legend 1"
                lineSeries8.Name = rm.GetString("Torque_Analysis_Value_8.Text") & " (Y2)"
                lineSeries8View.AxisYName = "Secondary AxisY 1"
                lineSeries8View.PaneName = "Pane 1"
                lineSeries8.View = lineSeries8View

                ' This array fixes the order of the Series collection. Index 0 to 3 hold the Y1
                ' series and index 4 to 7 the Y2 series, which any code reaching series by
                ' position depends on.
                torqueLineChart.SeriesSerializable = New Series() {lineSeries1, lineSeries2, lineSeries3, lineSeries4, lineSeries5, lineSeries6, lineSeries7, lineSeries8}
                ' This size equals lineChartItem's 1275x471, since that item's padding is zero.
                torqueLineChart.Size = New Size(1275, 471)
                torqueLineChart.TabIndex = 0

                '===============Value Label 2=================

                valueLabel2.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel2.Appearance.ForeColor = Color.Black
                valueLabel2.Appearance.BackColor = Color.White
                valueLabel2.Appearance.Options.UseFont = True
                valueLabel2.Appearance.Options.UseForeColor = True
                valueLabel2.Appearance.Options.UseTextOptions = True
                valueLabel2.Appearance.Options.UseBackColor = True
                valueLabel2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 37 = valueItem2's top of 32 + its top padding of 5. The x, width and height
                ' follow the same arithmetic as valueLabel1.
                valueLabel2.Location = New Point(919, 37)
                valueLabel2.Name = "Torque_Value_Label_2"
                valueLabel2.Size = New Size(115, 20)
                valueLabel2.StyleController = torqueLayoutControl
                valueLabel2.TabIndex = 14
                valueLabel2.Text = ""

                '===============Value Label 3=================

                valueLabel3.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel3.Appearance.ForeColor = Color.Black
                valueLabel3.Appearance.BackColor = Color.White
                valueLabel3.Appearance.Options.UseFont = True
                valueLabel3.Appearance.Options.UseForeColor = True
                valueLabel3.Appearance.Options.UseTextOptions = True
                valueLabel3.Appearance.Options.UseBackColor = True
                valueLabel3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 64 = valueItem3's top of 59 + top padding 5.
                valueLabel3.Location = New Point(919, 64)
                valueLabel3.Name = "Torque_Value_Label_3"
                valueLabel3.Size = New Size(115, 20)
                valueLabel3.StyleController = torqueLayoutControl
                valueLabel3.TabIndex = 14
                valueLabel3.Text = ""

                '===============Value Label 4=================

                valueLabel4.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel4.Appearance.ForeColor = Color.Black
                valueLabel4.Appearance.BackColor = Color.White
                valueLabel4.Appearance.Options.UseFont = True
                valueLabel4.Appearance.Options.UseForeColor = True
                valueLabel4.Appearance.Options.UseTextOptions = True
                valueLabel4.Appearance.Options.UseBackColor = True
                valueLabel4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 172 = valueItem4's top of 167 + top padding 5. This label sits below labels 5
                ' to 7 on screen even though its number comes before theirs.
                valueLabel4.Location = New Point(919, 172)
                valueLabel4.Name = "Torque_Value_Label_4"
                valueLabel4.Size = New Size(115, 20)
                valueLabel4.StyleController = torqueLayoutControl
                valueLabel4.TabIndex = 14
                valueLabel4.Text = ""

                '===============Value Label 5=================

                valueLabel5.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel5.Appearance.ForeColor = Color.Black
                valueLabel5.Appearance.BackColor = Color.White
                valueLabel5.Appearance.Options.UseFont = True
                valueLabel5.Appearance.Options.UseForeColor = True
                valueLabel5.Appearance.Options.UseTextOptions = True
                valueLabel5.Appearance.Options.UseBackColor = True
                valueLabel5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 91 = valueItem5's top of 86 + top padding 5, so this is the fourth row from
                ' the top.
                valueLabel5.Location = New Point(919, 91)
                valueLabel5.Name = "Torque_Value_Label_5"
                valueLabel5.Size = New Size(115, 20)
                valueLabel5.StyleController = torqueLayoutControl
                valueLabel5.TabIndex = 14
                valueLabel5.Text = ""

                '===============Value Label 6=================

                valueLabel6.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel6.Appearance.ForeColor = Color.Black
                valueLabel6.Appearance.BackColor = Color.White
                valueLabel6.Appearance.Options.UseFont = True
                valueLabel6.Appearance.Options.UseForeColor = True
                valueLabel6.Appearance.Options.UseTextOptions = True
                valueLabel6.Appearance.Options.UseBackColor = True
                valueLabel6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 118 = valueItem6's top of 113 + top padding 5.
                valueLabel6.Location = New Point(919, 118)
                valueLabel6.Name = "Torque_Value_Label_6"
                valueLabel6.Size = New Size(115, 20)
                valueLabel6.StyleController = torqueLayoutControl
                valueLabel6.TabIndex = 14
                valueLabel6.Text = ""

                '===============Value Label 7=================

                valueLabel7.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel7.Appearance.ForeColor = Color.Black
                valueLabel7.Appearance.BackColor = Color.White
                valueLabel7.Appearance.Options.UseFont = True
                valueLabel7.Appearance.Options.UseForeColor = True
                valueLabel7.Appearance.Options.UseTextOptions = True
                valueLabel7.Appearance.Options.UseBackColor = True
                valueLabel7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 145 = valueItem7's top of 140 + top padding 5.
                valueLabel7.Location = New Point(919, 145)
                valueLabel7.Name = "Torque_Value_Label_7"
                valueLabel7.Size = New Size(115, 20)
                valueLabel7.StyleController = torqueLayoutControl
                valueLabel7.TabIndex = 14
                valueLabel7.Text = ""

                '===============Value Label 8=================

                valueLabel8.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel8.Appearance.ForeColor = Color.Black
                valueLabel8.Appearance.BackColor = Color.White
                valueLabel8.Appearance.Options.UseFont = True
                valueLabel8.Appearance.Options.UseForeColor = True
                valueLabel8.Appearance.Options.UseTextOptions = True
                valueLabel8.Appearance.Options.UseBackColor = True
                valueLabel8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 199 = valueItem8's top of 194 + top padding 5.
                valueLabel8.Location = New Point(919, 199)
                valueLabel8.Name = "Torque_Value_Label_8"
                valueLabel8.Size = New Size(115, 20)
                valueLabel8.StyleController = torqueLayoutControl
                valueLabel8.TabIndex = 14
                valueLabel8.Text = ""

                '===============Value Label 9=================

                valueLabel9.Appearance.Font = New Font("Tahoma", 9.0F, FontStyle.Italic, GraphicsUnit.Point, CType(134, Byte))
                valueLabel9.Appearance.ForeColor = Color.Black
                valueLabel9.Appearance.BackColor = Color.White
                valueLabel9.Appearance.Options.UseFont = True
                valueLabel9.Appearance.Options.UseForeColor = True
                valueLabel9.Appearance.Options.UseTextOptions = True
                valueLabel9.Appearance.Options.UseBackColor = True
                valueLabel9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                valueLabel9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                valueLabel9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                ' y 226 = valueItem9's top of 221 + top padding 5. Height 20 = item height 31 -
                ' top padding 5 - bottom padding 6.
                valueLabel9.Location = New Point(919, 226)
                valueLabel9.Name = "Torque_Value_Label_9"
                valueLabel9.Size = New Size(115, 20)
                valueLabel9.StyleController = torqueLayoutControl
                valueLabel9.TabIndex = 14
                valueLabel9.Text = ""

                '===============Torque Analysis Layout Group=================

                torqueLayoutGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
                torqueLayoutGroup.GroupBordersVisible = False
                ' In this array, valueItem4 comes after valueItem7, matching its on-screen row
                ' below items 5, 6 and 7.
                torqueLayoutGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lineChartItem, pieChartItem, emptySpaceItem, valueItem1, valueItem2, valueItem3, valueItem5, valueItem6, valueItem7, valueItem4, valueItem8, valueItem9, separatorItem})
                torqueLayoutGroup.Location = New Point(0, 0)
                torqueLayoutGroup.Name = "Root"
                ' Zero padding on the root lets its items start at (0,0) and run the full 1275
                ' width with no margin.
                torqueLayoutGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
                torqueLayoutGroup.Size = New Size(1275, 723)
                torqueLayoutGroup.TextVisible = False

                lineChartItem.Control = torqueLineChart
                ' The line chart item fills the bottom row: it starts at y 252 and its height of
                ' 471 ends it at 723, the root's full height.
                lineChartItem.Location = New Point(0, 252)
                lineChartItem.Name = "Line_Chart_Item"
                lineChartItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
                lineChartItem.Size = New Size(1275, 471)
                lineChartItem.TextSize = New Size(0, 0)
                lineChartItem.TextVisible = False

                pieChartItem.Control = torquePieChart
                pieChartItem.Location = New Point(0, 0)
                pieChartItem.Name = "Pie_Chart_Item"
                ' The pie item fills the left part of the top row, 847 wide and 252 high. The
                ' value column begins at x 847.
                pieChartItem.Size = New Size(847, 252)
                pieChartItem.TextSize = New Size(0, 0)
                pieChartItem.TextVisible = False

                '===============Value Item 1=================

                valueItem1.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                valueItem1.AppearanceItemCaption.ForeColor = Color.Black
                valueItem1.AppearanceItemCaption.Options.UseFont = True
                valueItem1.AppearanceItemCaption.Options.UseForeColor = True
                valueItem1.Control = valueLabel1
                valueItem1.Location = New Point(847, 0)
                valueItem1.Name = "Torque_Value_Item_1"
                ' A top padding of 10 (the other items use 5) gives the first row extra space
                ' above it, and the height of 32 = 10 + label height 20 + bottom padding 2.
                valueItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 10, 2)
                valueItem1.Size = New Size(189, 32)
                ' This item's caption comes from the Torque_Analysis_Value_2 key, and valueItem2's
                ' caption from the Torque_Analysis_Value_1 key.
                valueItem1.Text = rm.GetString("Torque_Analysis_Value_2.Text")
                valueItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem1.TextSize = New Size(50, 20)
                valueItem1.TextToControlDistance = 20

                '===============Value Item 2=================

                valueItem2.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem2.AppearanceItemCaption.ForeColor = Color.Black
                valueItem2.AppearanceItemCaption.Options.UseFont = True
                valueItem2.AppearanceItemCaption.Options.UseForeColor = True
                valueItem2.Control = valueLabel2
                valueItem2.CustomizationFormText = rm.GetString("Torque_Analysis_Value_1.Text")
                ' y 32 = valueItem1's top of 0 + its height of 32. Each following row adds 27 =
                ' top padding 5 + label 20 + bottom padding 2.
                valueItem2.Location = New Point(847, 32)
                valueItem2.Name = "Torque_Value_Item_2"
                valueItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem2.Size = New Size(189, 27)
                valueItem2.Text = rm.GetString("Torque_Analysis_Value_1.Text")
                valueItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem2.TextSize = New Size(50, 20)
                valueItem2.TextToControlDistance = 20

                '===============Value Item 3=================

                valueItem3.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem3.AppearanceItemCaption.ForeColor = Color.Black
                valueItem3.AppearanceItemCaption.Options.UseFont = True
                valueItem3.AppearanceItemCaption.Options.UseForeColor = True
                valueItem3.Control = valueLabel3
                valueItem3.CustomizationFormText = rm.GetString("Torque_Analysis_Value_4.Text")
                ' y 59 = 32 + 27.
                valueItem3.Location = New Point(847, 59)
                valueItem3.Name = "Torque_Value_Item_3"
                valueItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem3.Size = New Size(189, 27)
                valueItem3.Text = rm.GetString("Torque_Analysis_Value_4.Text")
                valueItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem3.TextSize = New Size(50, 20)
                valueItem3.TextToControlDistance = 20

                '===============Value Item 4=================

                valueItem4.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem4.AppearanceItemCaption.ForeColor = Color.Black
                valueItem4.AppearanceItemCaption.Options.UseFont = True
                valueItem4.AppearanceItemCaption.Options.UseForeColor = True
                valueItem4.Control = valueLabel4
                ' This caption and its customization text are literal strings rather than
                ' rm.GetString lookups, as are those of items 6 to 9.
                valueItem4.CustomizationFormText = "Value 10"
                ' y 167 = valueItem7's top of 140 + 27, which places this item below items 5, 6
                ' and 7.
                valueItem4.Location = New Point(847, 167)
                valueItem4.Name = "Torque_Value_Item_4"
                valueItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem4.Size = New Size(189, 27)
                valueItem4.Text = "Value 10"
                valueItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem4.TextSize = New Size(50, 20)
                valueItem4.TextToControlDistance = 20

                '===============Value Item 5=================

                valueItem5.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem5.AppearanceItemCaption.ForeColor = Color.Black
                valueItem5.AppearanceItemCaption.Options.UseFont = True
                valueItem5.AppearanceItemCaption.Options.UseForeColor = True
                valueItem5.Control = valueLabel5
                valueItem5.CustomizationFormText = rm.GetString("Torque_Analysis_Value_9.Text")
                ' y 86 = valueItem3's top of 59 + 27.
                valueItem5.Location = New Point(847, 86)
                valueItem5.Name = "Torque_Value_Item_5"
                valueItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem5.Size = New Size(189, 27)
                valueItem5.Text = rm.GetString("Torque_Analysis_Value_9.Text")
                valueItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem5.TextSize = New Size(50, 20)
                valueItem5.TextToControlDistance = 20

                '===============Value Item 6=================

                valueItem6.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem6.AppearanceItemCaption.ForeColor = Color.Black
                valueItem6.AppearanceItemCaption.Options.UseFont = True
                valueItem6.AppearanceItemCaption.Options.UseForeColor = True
                valueItem6.Control = valueLabel6
                valueItem6.CustomizationFormText = "Value 11"
                ' y 113 = 86 + 27.
                valueItem6.Location = New Point(847, 113)
                valueItem6.Name = "Torque_Value_Item_6"
                valueItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem6.Size = New Size(189, 27)
                valueItem6.Text = "Value 11"
                valueItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem6.TextSize = New Size(50, 20)
                valueItem6.TextToControlDistance = 20

                '===============Value Item 7=================

                valueItem7.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem7.AppearanceItemCaption.ForeColor = Color.Black
                valueItem7.AppearanceItemCaption.Options.UseFont = True
                valueItem7.AppearanceItemCaption.Options.UseForeColor = True
                valueItem7.Control = valueLabel7
                valueItem7.CustomizationFormText = "Value 12"
                ' y 140 = 113 + 27.
                valueItem7.Location = New Point(847, 140)
                valueItem7.Name = "Torque_Value_Item_7"
                valueItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem7.Size = New Size(189, 27)
                valueItem7.Text = "Value 12"
                valueItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem7.TextSize = New Size(50, 20)
                valueItem7.TextToControlDistance = 20

                '===============Value Item 8=================

                valueItem8.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem8.AppearanceItemCaption.ForeColor = Color.Black
                valueItem8.AppearanceItemCaption.Options.UseFont = True
                valueItem8.AppearanceItemCaption.Options.UseForeColor = True
                valueItem8.Control = valueLabel8
                valueItem8.CustomizationFormText = "Value 13"
                ' y 194 = valueItem4's top of 167 + 27.
                valueItem8.Location = New Point(847, 194)
                valueItem8.Name = "Torque_Value_Item_8"
                valueItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
                valueItem8.Size = New Size(189, 27)
                valueItem8.Text = "Value 13"
                valueItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem8.TextSize = New Size(50, 20)
                valueItem8.TextToControlDistance = 20

                '===============Value Item 9=================

                valueItem9.AppearanceItemCaption.Font = New Font("Tahoma", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                valueItem9.AppearanceItemCaption.ForeColor = Color.Black
                valueItem9.AppearanceItemCaption.Options.UseFont = True
                valueItem9.AppearanceItemCaption.Options.UseForeColor = True
                valueItem9.Control = valueLabel9
                valueItem9.CustomizationFormText = "Value 14"
                ' y 221 = 194 + 27. With a height of 31 (top padding 5 + label 20 + bottom padding
                ' 6), the column ends at 221 + 31 = 252, the same height as the pie item.
                valueItem9.Location = New Point(847, 221)
                valueItem9.Name = "Torque_Value_Item_9"
                valueItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 6)
                valueItem9.Size = New Size(189, 31)
                valueItem9.Text = "Value 14"
                valueItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                valueItem9.TextSize = New Size(50, 20)
                valueItem9.TextToControlDistance = 20

                emptySpaceItem.AllowHotTrack = False
                ' The empty space starts at x 1036 = 847 + 189, right after the value column. Its
                ' width of 239 brings the top row to 1036 + 239 = 1275, and its height of 252
                ' fills the rest of that row.
                emptySpaceItem.Location = New Point(1036, 0)
                emptySpaceItem.Name = "EmptySpaceItem1"
                emptySpaceItem.Size = New Size(239, 252)
                emptySpaceItem.TextSize = New Size(0, 0)

                separatorItem.AllowHotTrack = False
                ' The one-unit separator starts at y 252 and spans the full 1275 width, at the
                ' boundary between the top row and the line chart.
                separatorItem.Location = New Point(0, 252)
                separatorItem.Name = "SimpleSeparator1"
                separatorItem.Size = New Size(1275, 1)

                ' Initialization ends with the tab control, the page and the layout control first.
                ' Then the pie chart's parts finish, followed by the pie chart itself. The line
                ' chart's pane, axis, diagram and each series (view before series) come next, then
                ' the line chart. The root group and all layout items finish last.
                CType(Statistics_View_Torque_XtraTabControl, ISupportInitialize).EndInit()
                Statistics_View_Torque_XtraTabControl.ResumeLayout(False)
                torquePage.ResumeLayout(False)
                CType(torqueLayoutControl, ISupportInitialize).EndInit()
                torqueLayoutControl.ResumeLayout(False)
                CType(pieDiagram, ISupportInitialize).EndInit()
                CType(pieSeriesLabel, ISupportInitialize).EndInit()
                CType(pieSeriesView, ISupportInitialize).EndInit()
                CType(pieSeries, ISupportInitialize).EndInit()
                CType(torquePieChart, ISupportInitialize).EndInit()
                CType(linePane, ISupportInitialize).EndInit()
                CType(secondaryAxisY, ISupportInitialize).EndInit()
                CType(lineDiagram, ISupportInitialize).EndInit()
                CType(lineSeries1View, ISupportInitialize).EndInit()
                CType(lineSeries1, ISupportInitialize).EndInit()
                CType(lineSeries2View, ISupportInitialize).EndInit()
                CType(lineSeries2, ISupportInitialize).EndInit()
                CType(lineSeries3View, ISupportInitialize).EndInit()
                CType(lineSeries3, ISupportInitialize).EndInit()
                CType(lineSeries4View, ISupportInitialize).EndInit()
                CType(lineSeries4, ISupportInitialize).EndInit()
                CType(lineSeries5View, ISupportInitialize).EndInit()
                CType(lineSeries5, ISupportInitialize).EndInit()
                CType(lineSeries6View, ISupportInitialize).EndInit()
                CType(lineSeries6, ISupportInitialize).EndInit()
                CType(lineSeries7View, ISupportInitialize).EndInit()
                CType(lineSeries7, ISupportInitialize).EndInit()
                CType(lineSeries8View, ISupportInitialize).EndInit()
                CType(lineSeries8, ISupportInitialize).EndInit()
                CType(torqueLineChart, ISupportInitialize).EndInit()
                CType(torqueLayoutGroup, ISupportInitialize).EndInit()
                CType(lineChartItem, ISupportInitialize).EndInit()
                CType(pieChartItem, ISupportInitialize).EndInit()
                CType(valueItem1, ISupportInitialize).EndInit()
                CType(valueItem2, ISupportInitialize).EndInit()
                CType(valueItem3, ISupportInitialize).EndInit()
                CType(valueItem4, ISupportInitialize).EndInit()
                CType(valueItem5, ISupportInitialize).EndInit()
                CType(valueItem6, ISupportInitialize).EndInit()
                CType(valueItem7, ISupportInitialize).EndInit()
                CType(valueItem8, ISupportInitialize).EndInit()
                CType(valueItem9, ISupportInitialize).EndInit()
                CType(emptySpaceItem, ISupportInitialize).EndInit()
                CType(separatorItem, ISupportInitialize).EndInit()

        End Select

    End Sub


#End Region

End Class
