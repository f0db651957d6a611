Partial Class Torque_Curve_Display
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Torque_Curve_Display))
        Dim XyDiagramPane1 As DevExpress.XtraCharts.XYDiagramPane = New DevExpress.XtraCharts.XYDiagramPane()
        Dim SecondaryAxisX3 As DevExpress.XtraCharts.SecondaryAxisX = New DevExpress.XtraCharts.SecondaryAxisX()
        Dim Legend1 As DevExpress.XtraCharts.Legend = New DevExpress.XtraCharts.Legend()
        Dim CustomLegendItem23 As DevExpress.XtraCharts.CustomLegendItem = New DevExpress.XtraCharts.CustomLegendItem()
        Dim CustomLegendItem24 As DevExpress.XtraCharts.CustomLegendItem = New DevExpress.XtraCharts.CustomLegendItem()
        Dim Series25 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series26 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series27 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView3 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series28 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView4 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series29 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView5 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series30 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView6 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series31 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView7 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series32 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView8 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series33 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView9 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series34 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView10 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series35 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView11 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series36 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView12 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series37 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView13 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series38 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView14 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series39 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView15 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series40 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView16 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series41 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView17 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series42 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView18 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series43 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView19 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series44 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim LineSeriesView20 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Me.Torque_Curve_ChartControl = New DevExpress.XtraCharts.ChartControl()
        CType(Me.Torque_Curve_ChartControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagramPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SecondaryAxisX3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Legend1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CustomLegendItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CustomLegendItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Torque_Curve_ChartControl
        '
        Me.Torque_Curve_ChartControl.AnimationStartMode = DevExpress.XtraCharts.ChartAnimationMode.OnDataChanged
        Me.Torque_Curve_ChartControl.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.Torque_Curve_ChartControl.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.Red
        Me.Torque_Curve_ChartControl.CrosshairOptions.ArgumentLineStyle.DXLineJoin = DevExpress.Drawing.DXLineJoin.Round
        Me.Torque_Curve_ChartControl.CrosshairOptions.ShowValueLine = True
        Me.Torque_Curve_ChartControl.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(162, Byte), Integer))
        XyDiagram1.AxisX.DateTimeScaleOptions.ScaleMode = DevExpress.XtraCharts.ScaleMode.Automatic
        XyDiagram1.AxisX.GridLines.Visible = True
        XyDiagram1.AxisX.NumericScaleOptions.ScaleMode = DevExpress.XtraCharts.ScaleMode.Automatic
        XyDiagram1.AxisX.Title.DXAlignment = DevExpress.Drawing.DXStringAlignment.Far
        XyDiagram1.AxisX.Title.Text = resources.GetString("XyDiagram1.AxisX.Title.Text")
        XyDiagram1.AxisX.Title.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.Title.DXAlignment = DevExpress.Drawing.DXStringAlignment.Far
        XyDiagram1.AxisY.Title.Text = resources.GetString("XyDiagram1.AxisY.Title.Text")
        XyDiagram1.AxisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisY.VisibleInPanesSerializable = "0"
        XyDiagram1.DefaultPane.EnableAxisXScrolling = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.DefaultPane.EnableAxisXZooming = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.DefaultPane.EnableAxisYScrolling = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.DefaultPane.EnableAxisYZooming = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.EnableAxisXScrolling = True
        XyDiagram1.EnableAxisXZooming = True
        XyDiagram1.EnableAxisYScrolling = True
        XyDiagram1.EnableAxisYZooming = True
        XyDiagramPane1.EnableAxisXScrolling = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagramPane1.EnableAxisXZooming = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagramPane1.EnableAxisYScrolling = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagramPane1.EnableAxisYZooming = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagramPane1.Name = "Pane 1"
        XyDiagramPane1.PaneID = 0
        XyDiagram1.Panes.AddRange(New DevExpress.XtraCharts.XYDiagramPane() {XyDiagramPane1})
        resources.ApplyResources(SecondaryAxisX3, "SecondaryAxisX3")
        SecondaryAxisX3.AxisID = 0
        SecondaryAxisX3.DateTimeScaleOptions.ScaleMode = DevExpress.XtraCharts.ScaleMode.Automatic
        SecondaryAxisX3.GridLines.Visible = True
        SecondaryAxisX3.Name = "Secondary AxisX 1"
        SecondaryAxisX3.NumericScaleOptions.ScaleMode = DevExpress.XtraCharts.ScaleMode.Automatic
        SecondaryAxisX3.Title.DXAlignment = DevExpress.Drawing.DXStringAlignment.Far
        SecondaryAxisX3.Title.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.[False]
        SecondaryAxisX3.Title.Text = resources.GetString("SecondaryAxisX3.Title.Text")
        SecondaryAxisX3.Title.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        SecondaryAxisX3.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        SecondaryAxisX3.VisibleInPanesSerializable = ""
        XyDiagram1.SecondaryAxesX.AddRange(New DevExpress.XtraCharts.SecondaryAxisX() {SecondaryAxisX3})
        Me.Torque_Curve_ChartControl.Diagram = XyDiagram1
        resources.ApplyResources(Me.Torque_Curve_ChartControl, "Torque_Curve_ChartControl")
        Me.Torque_Curve_ChartControl.Legend.MarkerMode = DevExpress.XtraCharts.LegendMarkerMode.CheckBox
        Me.Torque_Curve_ChartControl.Legend.Name = "Default Legend"
        Me.Torque_Curve_ChartControl.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        resources.ApplyResources(Legend1, "Legend1")
        CustomLegendItem23.CustomLegendItemID = 0
        resources.ApplyResources(CustomLegendItem23, "CustomLegendItem23")
        CustomLegendItem23.Name = "1"
        CustomLegendItem24.CustomLegendItemID = 1
        resources.ApplyResources(CustomLegendItem24, "CustomLegendItem24")
        CustomLegendItem24.Name = "2"
        Legend1.CustomItems.AddRange(New DevExpress.XtraCharts.CustomLegendItem() {CustomLegendItem23, CustomLegendItem24})
        Legend1.LegendID = 0
        Legend1.MarkerMode = DevExpress.XtraCharts.LegendMarkerMode.None
        Legend1.Name = "Legend 2"
        Legend1.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.Torque_Curve_ChartControl.Legends.AddRange(New DevExpress.XtraCharts.Legend() {Legend1})
        Me.Torque_Curve_ChartControl.Name = "Torque_Curve_ChartControl"
        Me.Torque_Curve_ChartControl.SelectionMode = DevExpress.XtraCharts.ElementSelectionMode.Multiple
        Series25.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        Series25.CrosshairContentShowMode = DevExpress.XtraCharts.CrosshairContentShowMode.[Default]
        Series25.CrosshairLabelPattern = "{V}"
        Series25.CrosshairLabelVisibility = DevExpress.Utils.DefaultBoolean.[True]
        PointSeriesLabel1.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.[True]
        Series25.Label = PointSeriesLabel1
        Series25.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series25.LegendName = "Default Legend"
        resources.ApplyResources(Series25, "Series25")
        Series25.SeriesID = 0
        Series25.ToolTipPointPattern = "{A}: {V}"
        LineSeriesView1.Color = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        LineSeriesView1.LineStyle.DXLineJoin = DevExpress.Drawing.DXLineJoin.Round
        LineSeriesView1.RangeControlOptions.ViewType = DevExpress.XtraCharts.RangeControlViewType.Area
        Series25.View = LineSeriesView1
        Series26.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        Series26.CrosshairLabelPattern = "{S}: {V}"
        Series26.CrosshairLabelVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series26.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        resources.ApplyResources(Series26, "Series26")
        Series26.SeriesID = 1
        Series26.ToolTipPointPattern = "{A}: {V}"
        LineSeriesView2.AxisXName = "Secondary AxisX 1"
        LineSeriesView2.PaneName = "Pane 1"
        Series26.View = LineSeriesView2
        resources.ApplyResources(Series27, "Series27")
        Series27.SeriesID = 2
        Series27.View = LineSeriesView3
        resources.ApplyResources(Series28, "Series28")
        Series28.SeriesID = 3
        LineSeriesView4.AxisXName = "Secondary AxisX 1"
        LineSeriesView4.PaneName = "Pane 1"
        Series28.View = LineSeriesView4
        resources.ApplyResources(Series29, "Series29")
        Series29.SeriesID = 4
        Series29.View = LineSeriesView5
        resources.ApplyResources(Series30, "Series30")
        Series30.SeriesID = 5
        LineSeriesView6.AxisXName = "Secondary AxisX 1"
        LineSeriesView6.PaneName = "Pane 1"
        Series30.View = LineSeriesView6
        resources.ApplyResources(Series31, "Series31")
        Series31.SeriesID = 6
        Series31.View = LineSeriesView7
        resources.ApplyResources(Series32, "Series32")
        Series32.SeriesID = 7
        LineSeriesView8.AxisXName = "Secondary AxisX 1"
        LineSeriesView8.PaneName = "Pane 1"
        Series32.View = LineSeriesView8
        resources.ApplyResources(Series33, "Series33")
        Series33.SeriesID = 8
        Series33.View = LineSeriesView9
        resources.ApplyResources(Series34, "Series34")
        Series34.SeriesID = 9
        LineSeriesView10.AxisXName = "Secondary AxisX 1"
        LineSeriesView10.PaneName = "Pane 1"
        Series34.View = LineSeriesView10
        resources.ApplyResources(Series35, "Series35")
        Series35.SeriesID = 10
        Series35.View = LineSeriesView11
        resources.ApplyResources(Series36, "Series36")
        Series36.SeriesID = 11
        LineSeriesView12.AxisXName = "Secondary AxisX 1"
        LineSeriesView12.PaneName = "Pane 1"
        Series36.View = LineSeriesView12
        resources.ApplyResources(Series37, "Series37")
        Series37.SeriesID = 12
        Series37.View = LineSeriesView13
        resources.ApplyResources(Series38, "Series38")
        Series38.SeriesID = 13
        LineSeriesView14.AxisXName = "Secondary AxisX 1"
        LineSeriesView14.PaneName = "Pane 1"
        Series38.View = LineSeriesView14
        resources.ApplyResources(Series39, "Series39")
        Series39.SeriesID = 14
        Series39.View = LineSeriesView15
        resources.ApplyResources(Series40, "Series40")
        Series40.SeriesID = 15
        LineSeriesView16.AxisXName = "Secondary AxisX 1"
        LineSeriesView16.PaneName = "Pane 1"
        Series40.View = LineSeriesView16
        resources.ApplyResources(Series41, "Series41")
        Series41.SeriesID = 16
        Series41.View = LineSeriesView17
        resources.ApplyResources(Series42, "Series42")
        Series42.SeriesID = 17
        LineSeriesView18.AxisXName = "Secondary AxisX 1"
        LineSeriesView18.PaneName = "Pane 1"
        Series42.View = LineSeriesView18
        resources.ApplyResources(Series43, "Series43")
        Series43.SeriesID = 18
        Series43.View = LineSeriesView19
        resources.ApplyResources(Series44, "Series44")
        Series44.SeriesID = 19
        LineSeriesView20.AxisXName = "Secondary AxisX 1"
        LineSeriesView20.PaneName = "Pane 1"
        Series44.View = LineSeriesView20
        Me.Torque_Curve_ChartControl.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series25, Series26, Series27, Series28, Series29, Series30, Series31, Series32, Series33, Series34, Series35, Series36, Series37, Series38, Series39, Series40, Series41, Series42, Series43, Series44}
        '
        'Torque_Curve_Display
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Torque_Curve_ChartControl)
        Me.IconOptions.Image = My.Resources.Resources.Torque_Curve
        Me.Name = "Torque_Curve_Display"
        CType(XyDiagramPane1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SecondaryAxisX3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CustomLegendItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CustomLegendItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Legend1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Torque_Curve_ChartControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Torque_Curve_ChartControl As DevExpress.XtraCharts.ChartControl

End Class
