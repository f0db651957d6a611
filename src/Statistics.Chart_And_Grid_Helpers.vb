' Most helpers take an untyped Object, cast it with CType to one charting, grid, layout, editor,
' data or threading type, and then read or write a single member or call a single method. Getters
' hand back nested parts such as an axis, pane, legend, appearance or options object. That
' returned Object becomes the first argument of a matching setter, so setting up a chart or grid
' runs as chains of get-then-set calls. A wrong runtime type makes CType throw
' InvalidCastException, and a Nothing first argument casts to Nothing, so any member access on it
' raises NullReferenceException.
Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works on an axis's tick-mark object. How many minor marks fall between major ones is set
    ''' separately on the axis through SetAxisMinorCount.
    ''' </summary>
    Friend Shared Sub SetTickmarksMinorVisible(ByVal c As Object, ByVal e As Boolean)
        CType(c, DevExpress.XtraCharts.TickmarksBase).MinorVisible = e
    End Sub

    ''' <summary>
    ''' Declared without a return type, so the AxisTitle comes back as Object. That value is the
    ''' first argument for SetAxisTitleAlignment, SetAxisTitleVisibility and SetAxisTitleWordWrap,
    ''' and, through its TitleBase ancestry, for SetTitleFont and SetTitleTextColor.
    ''' </summary>
    Friend Shared Function GetAxisTitle(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.Axis2D).Title
    End Function

    ''' <summary>
    ''' Near, Center and Far place the title at the start, middle or end of the axis length.
    ''' </summary>
    Friend Shared Sub SetAxisTitleAlignment(ByVal c As Object, ByVal e As System.Drawing.StringAlignment)
        CType(c, DevExpress.XtraCharts.AxisTitle).Alignment = e
    End Sub

    ''' <summary>
    ''' CType to String is a Visual Basic conversion rather than a plain reference cast, so a boxed
    ''' number such as 12 arrives as the text "12".
    ''' </summary>
    Friend Shared Sub SetTitleText(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.Title).Text = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' The cast targets XYDiagram, so a chart whose Diagram is a pie or other non-XY diagram throws
    ''' InvalidCastException here. The returned axis feeds GetAxisTitle, SetAxisVisibility,
    ''' SetAxisAlignment and the other axis helpers.
    ''' </summary>
    Friend Shared Function GetDiagramAxisY(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.XYDiagram).AxisY
    End Function

    ''' <summary>
    ''' DefaultBoolean has three states. True and False force the title on or off, and Default
    ''' leaves the choice to the chart.
    ''' </summary>
    Friend Shared Sub SetAxisTitleVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.AxisTitle).Visibility = e
    End Sub

    ''' <summary>
    ''' Same three-state rule as SetAxisTitleVisibility, but it acts on the axis as a whole rather
    ''' than only on its title.
    ''' </summary>
    Friend Shared Sub SetAxisVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.Axis2D).Visibility = e
    End Sub

    ''' <summary>
    ''' Writes the string-serialized form of the axis's per-pane visibility in one assignment
    ''' instead of setting it pane by pane.
    ''' </summary>
    Friend Shared Sub SetAxisVisibleInPanes(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.Axis2D).VisibleInPanesSerializable = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Number of minor ticks between two neighbouring major ticks. For example, 4 divides each
    ''' major interval into five equal parts.
    ''' </summary>
    Friend Shared Sub SetAxisMinorCount(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.AxisBase).MinorCount = e
    End Sub

    ''' <summary>
    ''' Accepts any title derived from TitleBase, chart titles and axis titles alike. e must be a
    ''' Font or Nothing, otherwise the cast throws.
    ''' </summary>
    Friend Shared Sub SetTitleFont(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.TitleBase).Font = CType(e, System.Drawing.Font)
    End Sub

    Friend Shared Sub SetTitleTextColor(ByVal c As Object, ByVal e As System.Drawing.Color)
        CType(c, DevExpress.XtraCharts.TitleBase).TextColor = e
    End Sub

    Friend Shared Sub SetAxisTitleWordWrap(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraCharts.AxisTitle).WordWrap = e
    End Sub

    ''' <summary>
    ''' Returns the diagram's built-in pane, which is separate from the extra panes reached through
    ''' GetDiagramPanes and AddPanes. The result feeds GetPaneShadow and the SetPane scrolling and
    ''' zooming setters.
    ''' </summary>
    Friend Shared Function GetDefaultPane(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.XYDiagram2D).DefaultPane
    End Function

    ''' <summary>
    ''' Pane and legend shadows share the Shadow type, so an object from here or from
    ''' GetLegendShadow goes into SetShadowVisible and SetShadowSize.
    ''' </summary>
    Friend Shared Function GetPaneShadow(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.XYDiagramPaneBase).Shadow
    End Function

    Friend Shared Sub SetShadowVisible(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraCharts.Shadow).Visible = e
    End Sub

    ''' <summary>
    ''' Diagram-wide switch taking a plain Boolean. The pane-level SetPaneAxisXScrolling takes a
    ''' DefaultBoolean, whose Default value defers to the diagram setting.
    ''' </summary>
    Friend Shared Sub SetDiagramAxisXScrolling(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraCharts.XYDiagram2D).EnableAxisXScrolling = e
    End Sub

    Friend Shared Sub SetDiagramAxisXZooming(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraCharts.XYDiagram2D).EnableAxisXZooming = e
    End Sub

    ''' <summary>
    ''' Docking lets the parent lay out the control. With Fill, for example, a Location or Size set
    ''' through SetControlLocation or SetControlSize is overridden by the parent's layout.
    ''' </summary>
    Friend Shared Sub SetControlDock(ByVal c As Object, ByVal e As System.Windows.Forms.DockStyle)
        CType(c, System.Windows.Forms.Control).Dock = e
    End Sub

    ''' <summary>
    ''' Returns the chart's primary legend. Further legends come from GetChartLegends and
    ''' AddLegends.
    ''' </summary>
    Friend Shared Function GetChartLegend(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.ChartControl).Legend
    End Function

    Friend Shared Sub SetLegendMarkerMode(ByVal c As Object, ByVal e As DevExpress.XtraCharts.LegendMarkerMode)
        CType(c, DevExpress.XtraCharts.Legend).MarkerMode = e
    End Sub

    ''' <summary>
    ''' Names chart elements such as panes, secondary axes and legends. SetViewPaneName,
    ''' SetViewAxisYName, SetLegendDockTargetName and SetSeriesLegendName refer to them by these
    ''' strings, so the spellings must match exactly for a link to hold.
    ''' </summary>
    Friend Shared Sub SetChartElementName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartElementNamed).Name = CType(e, System.String)
    End Sub

    Friend Shared Function GetLegendShadow(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.LegendBase).Shadow
    End Function

    Friend Shared Sub SetControlLocation(ByVal c As Object, ByVal e As System.Drawing.Point)
        CType(c, System.Windows.Forms.Control).Location = e
    End Sub

    ''' <summary>
    ''' Tells the series how to read point arguments. Qualitative treats each argument as a category
    ''' label, while Numerical and DateTime place arguments on a continuous scale.
    ''' </summary>
    Friend Shared Sub SetSeriesArgumentScaleType(ByVal c As Object, ByVal e As DevExpress.XtraCharts.ScaleType)
        CType(c, DevExpress.XtraCharts.SeriesBase).ArgumentScaleType = e
    End Sub

    ''' <summary>
    ''' Only a BarSeriesLabel passes the cast. A label taken from a pie or line view throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetBarLabelPosition(ByVal c As Object, ByVal e As DevExpress.XtraCharts.BarSeriesLabelPosition)
        CType(c, DevExpress.XtraCharts.BarSeriesLabel).Position = e
    End Sub

    ''' <summary>
    ''' Replaces the series' label object. A BarSeriesLabel goes with a bar view and a
    ''' PieSeriesLabel with a pie view, matching what SetBarLabelPosition and SetPieLabelPosition
    ''' cast to.
    ''' </summary>
    Friend Shared Sub SetSeriesLabel(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesBase).Label = CType(e, DevExpress.XtraCharts.SeriesLabelBase)
    End Sub

    Friend Shared Sub SetSeriesLegendText(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesBase).LegendText = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Fill style is read from a bar view, and its result goes to SetFillMode, which expects a
    ''' FillStyle2D.
    ''' </summary>
    Friend Shared Function GetBarFillStyle(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.BarSeriesView).FillStyle
    End Function

    Friend Shared Sub SetFillMode(ByVal c As Object, ByVal e As DevExpress.XtraCharts.FillMode)
        CType(c, DevExpress.XtraCharts.FillStyle2D).FillMode = e
    End Sub

    ''' <summary>
    ''' The view fixes the series kind. It is also the object passed on to SetViewPaneName,
    ''' SetViewAxisYName, GetBarFillStyle, GetLineMarkerOptions and the pie setters.
    ''' </summary>
    Friend Shared Sub SetSeriesView(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesBase).View = CType(e, DevExpress.XtraCharts.SeriesViewBase)
    End Sub

    Friend Shared Sub SetSeriesLabelsVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.SeriesBase).LabelsVisibility = e
    End Sub

    Friend Shared Sub SetControlSize(ByVal c As Object, ByVal e As System.Drawing.Size)
        CType(c, System.Windows.Forms.Control).Size = e
    End Sub

    ''' <summary>
    ''' TabIndex orders keyboard focus among sibling controls, with lower numbers receiving focus
    ''' first.
    ''' </summary>
    Friend Shared Sub SetControlTabIndex(ByVal c As Object, ByVal e As System.Int32)
        CType(c, System.Windows.Forms.Control).TabIndex = e
    End Sub

    Friend Shared Function GetChartTitles(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.ChartControl).Titles
    End Function

    ''' <summary>
    ''' AddRange needs an array whose runtime type is ChartTitle(). An Object() array that merely
    ''' holds ChartTitle items fails the CType cast, because .NET array casts check the array's own
    ''' element type.
    ''' </summary>
    Friend Shared Sub AddChartTitles(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartTitleCollection).AddRange(CType(e, DevExpress.XtraCharts.ChartTitle()))
    End Sub

    ''' <summary>
    ''' Same array rule as AddChartTitles: e must be created as an XtraTabPage() array.
    ''' </summary>
    Friend Shared Sub AddTabPages(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraTab.XtraTabPageCollection).AddRange(CType(e, DevExpress.XtraTab.XtraTabPage()))
    End Sub

    Friend Shared Sub SetTabPageSize(ByVal c As Object, ByVal e As System.Drawing.Size)
        CType(c, DevExpress.XtraTab.XtraTabPage).Size = e
    End Sub

    Friend Shared Function GetLayoutOptionsPrint(ByVal c As Object)
        Return CType(c, DevExpress.XtraLayout.LayoutControl).OptionsPrint
    End Function

    ''' <summary>
    ''' Chooses between the layout control's older and current printing paths. It is applied to the
    ''' object returned by GetLayoutOptionsPrint.
    ''' </summary>
    Friend Shared Sub SetLayoutOldPrinting(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraLayout.OptionsPrintControl).OldPrinting = e
    End Sub

    ''' <summary>
    ''' For a form or tab page, Text is the caption. Numbers convert to text the same way as in
    ''' SetTitleText.
    ''' </summary>
    Friend Shared Sub SetControlText(ByVal c As Object, ByVal e As Object)
        CType(c, System.Windows.Forms.Control).Text = CType(e, System.String)
    End Sub

    Friend Shared Sub SetLayoutBackColor(ByVal c As Object, ByVal e As System.Drawing.Color)
        CType(c, DevExpress.XtraLayout.LayoutControl).BackColor = e
    End Sub

    Friend Shared Function GetLabelAppearance(ByVal c As Object)
        Return CType(c, DevExpress.XtraEditors.LabelControl).Appearance
    End Function

    ''' <summary>
    ''' Reads Options from the appearance object returned by GetLabelAppearance, so the two calls
    ''' run in sequence, with the first result passed into the second.
    ''' </summary>
    Friend Shared Function GetLabelAppearanceOptions(ByVal c As Object)
        Return CType(c, DevExpress.XtraEditors.LabelControlAppearanceObject).Options
    End Function

    ''' <summary>
    ''' Decides whether the label grows horizontally, vertically or not at all to fit its text. This
    ''' bears on any fixed size given through SetControlSize.
    ''' </summary>
    Friend Shared Sub SetLabelAutoSizeMode(ByVal c As Object, ByVal e As DevExpress.XtraEditors.LabelAutoSizeMode)
        CType(c, DevExpress.XtraEditors.LabelControl).AutoSizeMode = e
    End Sub

    Friend Shared Sub SetLabelText(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraEditors.LabelControl).Text = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Sets the appearance by its serialized name string, which has to match an appearance name the
    ''' chart knows.
    ''' </summary>
    Friend Shared Sub SetChartAppearanceName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartControl).AppearanceNameSerializable = CType(e, System.String)
    End Sub

    Friend Shared Function GetChartBorderOptions(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.ChartControl).BorderOptions
    End Function

    ''' <summary>
    ''' Applied to the result of GetChartBorderOptions. Default again defers to the chart's own
    ''' choice.
    ''' </summary>
    Friend Shared Sub SetBorderVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.BorderBase).Visibility = e
    End Sub

    Friend Shared Sub SetChartDataBindings(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartControl).DataBindings = e
    End Sub

    ''' <summary>
    ''' Together with SetLegendAlignmentVertical and SetLegendDirection, this places the legend and
    ''' orders its entries.
    ''' </summary>
    Friend Shared Sub SetLegendAlignmentHorizontal(ByVal c As Object, ByVal e As DevExpress.XtraCharts.LegendAlignmentHorizontal)
        CType(c, DevExpress.XtraCharts.LegendBase).AlignmentHorizontal = e
    End Sub

    Friend Shared Sub SetChartPaletteName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartControl).PaletteName = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Returns the chart's palette repository. AddPalette stores a Palette in it under a name, and
    ''' that same name can then be given to SetChartPaletteName.
    ''' </summary>
    Friend Shared Function GetChartPaletteRepository(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.ChartControl).PaletteRepository
    End Function

    Friend Shared Sub AddPalette(ByVal c As Object, ByVal e As Object, ByVal o As Object)
        CType(c, DevExpress.XtraCharts.PaletteRepository).Add(CType(e, System.String), CType(o, DevExpress.XtraCharts.Palette))
    End Sub

    Friend Shared Sub SetSeriesLabelFont(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesLabelBase).Font = CType(e, System.Drawing.Font)
    End Sub

    ''' <summary>
    ''' LineLength and LineVisibility act together: the connector length from label to point matters
    ''' only while that line is shown.
    ''' </summary>
    Friend Shared Sub SetSeriesLabelLineLength(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.SeriesLabelBase).LineLength = e
    End Sub

    Friend Shared Sub SetSeriesLabelLineVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.SeriesLabelBase).LineVisibility = e
    End Sub

    ''' <summary>
    ''' Only a PieSeriesLabel passes the cast. Outside placements draw the connector line governed
    ''' by the two helpers above.
    ''' </summary>
    Friend Shared Sub SetPieLabelPosition(ByVal c As Object, ByVal e As DevExpress.XtraCharts.PieSeriesLabelPosition)
        CType(c, DevExpress.XtraCharts.PieSeriesLabel).Position = e
    End Sub

    Friend Shared Sub SetSeriesLabelTextAlignment(ByVal c As Object, ByVal e As System.Drawing.StringAlignment)
        CType(c, DevExpress.XtraCharts.SeriesLabelBase).TextAlignment = e
    End Sub

    ''' <summary>
    ''' Braced placeholders are filled per point, {A} with the argument and {V} with the value. For
    ''' example, "{A}: {V}" shows "Mon: 12" for argument Mon and value 12.
    ''' </summary>
    Friend Shared Sub SetSeriesLabelTextPattern(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesLabelBase).TextPattern = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Uses the same placeholder syntax for the series' legend entry. SetSeriesLegendText is the
    ''' plain fixed-text counterpart.
    ''' </summary>
    Friend Shared Sub SetSeriesLegendTextPattern(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesBase).LegendTextPattern = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Needs a full Series, whereas the SeriesBase setters also accept a series template.
    ''' </summary>
    Friend Shared Sub SetSeriesName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.Series).Name = CType(e, System.String)
    End Sub

    Friend Shared Sub SetPieExplodeMode(ByVal c As Object, ByVal e As DevExpress.XtraCharts.PieExplodeMode)
        CType(c, DevExpress.XtraCharts.PieSeriesViewBase).ExplodeMode = e
    End Sub

    ''' <summary>
    ''' Needs a PieSeriesView or a type derived from it, while SetPieExplodeMode accepts the broader
    ''' PieSeriesViewBase.
    ''' </summary>
    Friend Shared Sub SetPieMinAllowedSizePercentage(ByVal c As Object, ByVal e As System.Double)
        CType(c, DevExpress.XtraCharts.PieSeriesView).MinAllowedSizePercentage = e
    End Sub

    ''' <summary>
    ''' Decides which side of the pane the axis sits on, for example left or right for a Y axis.
    ''' </summary>
    Friend Shared Sub SetAxisAlignment(ByVal c As Object, ByVal e As DevExpress.XtraCharts.AxisAlignment)
        CType(c, DevExpress.XtraCharts.Axis2D).Alignment = e
    End Sub

    Friend Shared Function GetAxisGridLines(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.AxisBase).GridLines
    End Function

    ''' <summary>
    ''' Needs an X axis, since the cast is to AxisXBase. The options it returns derive from
    ''' ScaleGridOptionsBase and can therefore be passed to SetScaleGridSpacing.
    ''' </summary>
    Friend Shared Function GetAxisQualitativeScaleOptions(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.AxisXBase).QualitativeScaleOptions
    End Function

    Friend Shared Sub SetScaleGridSpacing(ByVal c As Object, ByVal e As System.Double)
        CType(c, DevExpress.XtraCharts.ScaleGridOptionsBase).GridSpacing = e
    End Sub

    ''' <summary>
    ''' The pane-level DefaultBoolean overrides the diagram's Boolean switch only when set to True
    ''' or False. The three helpers below follow the same rule for the Y axis and for zooming.
    ''' </summary>
    Friend Shared Sub SetPaneAxisXScrolling(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.XYDiagramPaneBase).EnableAxisXScrolling = e
    End Sub

    Friend Shared Sub SetPaneAxisYScrolling(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.XYDiagramPaneBase).EnableAxisYScrolling = e
    End Sub

    Friend Shared Sub SetPaneAxisYZooming(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.XYDiagramPaneBase).EnableAxisYZooming = e
    End Sub

    Friend Shared Sub SetShadowSize(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.Shadow).Size = e
    End Sub

    Friend Shared Sub SetPaneAxisXZooming(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.XYDiagramPaneBase).EnableAxisXZooming = e
    End Sub

    ''' <summary>
    ''' PaneID and AxisID are numeric identifiers separate from the Name string that SetViewPaneName
    ''' and SetViewAxisYName match on.
    ''' </summary>
    Friend Shared Sub SetPaneId(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.XYDiagramPane).PaneID = e
    End Sub

    Friend Shared Function GetDiagramPanes(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.XYDiagram2D).Panes
    End Function

    ''' <summary>
    ''' Adds the panes to the collection returned by GetDiagramPanes. e must be an XYDiagramPane()
    ''' array, as in AddChartTitles.
    ''' </summary>
    Friend Shared Sub AddPanes(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.XYDiagramPaneCollection).AddRange(CType(e, DevExpress.XtraCharts.XYDiagramPane()))
    End Sub

    Friend Shared Sub SetSecondaryAxisId(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.SecondaryAxisY).AxisID = e
    End Sub

    ''' <summary>
    ''' Returns the diagram's collection of secondary Y axes, which holds axes carrying an id from
    ''' SetSecondaryAxisId.
    ''' </summary>
    Friend Shared Function GetSecondaryAxesY(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.XYDiagram).SecondaryAxesY
    End Function

    ''' <summary>
    ''' GetDiagramAxisY and GetDefaultPane read from whichever diagram object they are given, so
    ''' axes or panes fetched from an earlier diagram do not belong to the one assigned here.
    ''' </summary>
    Friend Shared Sub SetChartDiagram(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.ChartControl).Diagram = CType(e, DevExpress.XtraCharts.Diagram)
    End Sub

    Friend Shared Sub SetLegendAlignmentVertical(ByVal c As Object, ByVal e As DevExpress.XtraCharts.LegendAlignmentVertical)
        CType(c, DevExpress.XtraCharts.LegendBase).AlignmentVertical = e
    End Sub

    Friend Shared Sub SetLegendDirection(ByVal c As Object, ByVal e As DevExpress.XtraCharts.LegendDirection)
        CType(c, DevExpress.XtraCharts.LegendBase).Direction = e
    End Sub

    ''' <summary>
    ''' Names the element, typically a pane named through SetChartElementName, that the legend is
    ''' docked into.
    ''' </summary>
    Friend Shared Sub SetLegendDockTargetName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.Legend).DockTargetName = CType(e, System.String)
    End Sub

    Friend Shared Sub SetLegendVisibility(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraCharts.LegendBase).Visibility = e
    End Sub

    Friend Shared Function GetChartLegends(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.ChartControl).Legends
    End Function

    ''' <summary>
    ''' Extra legends need a name from SetChartElementName so that SetSeriesLegendName can route a
    ''' series to them. The array rule of AddChartTitles applies.
    ''' </summary>
    Friend Shared Sub AddLegends(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.LegendCollection).AddRange(CType(e, DevExpress.XtraCharts.Legend()))
    End Sub

    Friend Shared Sub SetSeriesLegendName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.SeriesBase).LegendName = CType(e, System.String)
    End Sub

    Friend Shared Sub SetMarkerKind(ByVal c As Object, ByVal e As DevExpress.XtraCharts.MarkerKind)
        CType(c, DevExpress.XtraCharts.MarkerBase).Kind = e
    End Sub

    ''' <summary>
    ''' Returns the marker of a line view. SetMarkerKind accepts any MarkerBase, while SetMarkerSize
    ''' needs the narrower SimpleMarker type.
    ''' </summary>
    Friend Shared Function GetLineMarkerOptions(ByVal c As Object)
        Return CType(c, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions
    End Function

    Friend Shared Sub SetMarkerSize(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraCharts.SimpleMarker).Size = e
    End Sub

    ''' <summary>
    ''' Places a series on a named pane. The view must be an XY 2D view, so a pie view throws
    ''' InvalidCastException here and in SetViewAxisYName.
    ''' </summary>
    Friend Shared Sub SetViewPaneName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.XYDiagram2DSeriesViewBase).PaneName = CType(e, System.String)
    End Sub

    Friend Shared Sub SetViewAxisYName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraCharts.XYDiagram2DSeriesViewBase).AxisYName = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Text is the caption shown beside the layout item. CustomizationFormText, set by the next
    ''' helper, is what the layout customization form lists.
    ''' </summary>
    Friend Shared Sub SetLayoutItemText(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraLayout.BaseLayoutItem).Text = CType(e, System.String)
    End Sub

    Friend Shared Sub SetLayoutItemCustomizationText(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraLayout.BaseLayoutItem).CustomizationFormText = CType(e, System.String)
    End Sub

    Friend Shared Sub SetSeparatorSize(ByVal c As Object, ByVal e As System.Drawing.Size)
        CType(c, DevExpress.XtraLayout.SimpleSeparator).Size = e
    End Sub

    ''' <summary>
    ''' With AutoHeight on, the editor's height follows its content and font, so switching it off is
    ''' what lets a fixed height apply.
    ''' </summary>
    Friend Shared Sub SetRepositoryItemAutoHeight(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraEditors.Repository.RepositoryItem).AutoHeight = e
    End Sub

    ''' <summary>
    ''' Sets the grid's top-level view. Detail views hang below it through level nodes and
    ''' SetLevelTemplate.
    ''' </summary>
    Friend Shared Sub SetGridMainView(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.GridControl).MainView = CType(e, DevExpress.XtraGrid.Views.Base.BaseView)
    End Sub

    Friend Shared Sub AddRepositoryItems(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraEditors.Repository.RepositoryItemCollection).AddRange(CType(e, DevExpress.XtraEditors.Repository.RepositoryItem()))
    End Sub

    ''' <summary>
    ''' The grid matches this name against a DataRelation in its data source. It has to equal the
    ''' name of a relation added through AddRelations for the level's view to show child rows.
    ''' </summary>
    Friend Shared Sub SetLevelRelationName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.GridLevelNode).RelationName = CType(e, System.String)
    End Sub

    Friend Shared Sub SetLevelTemplate(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.GridLevelNode).LevelTemplate = CType(e, DevExpress.XtraGrid.Views.Base.BaseView)
    End Sub

    Friend Shared Function GetLevelNodes(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.GridLevelNode).Nodes
    End Function

    ''' <summary>
    ''' Adds child levels under the collection from GetLevelNodes. e must be a GridLevelNode()
    ''' array.
    ''' </summary>
    Friend Shared Sub AddLevelNodes(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.GridLevelNodeCollection).AddRange(CType(e, DevExpress.XtraGrid.GridLevelNode()))
    End Sub

    ''' <summary>
    ''' Views used as level templates are kept in the grid's view collection and each is tied to its
    ''' grid through SetViewGridControl.
    ''' </summary>
    Friend Shared Sub AddViews(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.Repository.ViewRepositoryCollection).AddRange(CType(e, DevExpress.XtraGrid.Views.Base.BaseView()))
    End Sub

    Friend Shared Sub SetViewGridControl(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.Views.Base.BaseView).GridControl = CType(e, DevExpress.XtraGrid.GridControl)
    End Sub

    Friend Shared Function GetAppearanceEvenRow(ByVal c As Object)
        ' EvenRow styling takes effect only once SetViewEnableAppearanceEvenRow turns it on.
        ' OddRow pairs with SetViewEnableAppearanceOddRow in the same way.
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).EvenRow
    End Function

    Friend Shared Function GetGridViewAppearance(ByVal c As Object)
        ' Returns the GridViewAppearances object that GetAppearanceEvenRow, GetAppearanceOddRow,
        ' GetAppearanceRow and the other appearance getters below take as input.
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridView).Appearance
    End Function

    Friend Shared Function GetAppearanceHeaderPanel(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).HeaderPanel
    End Function

    Friend Shared Function GetAppearanceOddRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).OddRow
    End Function

    Friend Shared Function GetAppearanceFocusedCell(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).FocusedCell
    End Function

    ''' <summary>
    ''' Returns a fixed named color without any cast, and the result is typed as Color rather than
    ''' Object.
    ''' </summary>
    Friend Shared Function GetLightYellow() As System.Drawing.Color
        Return System.Drawing.Color.LightYellow
    End Function

    Friend Shared Function GetAppearanceFocusedRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).FocusedRow
    End Function

    Friend Shared Function GetAppearanceRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).Row
    End Function

    Friend Shared Function GetAppearanceViewCaption(ByVal c As Object)
        ' ViewCaption is declared on ColumnViewAppearances, the base of GridViewAppearances, so
        ' the object from GetGridViewAppearance fits here too.
        Return CType(c, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).ViewCaption
    End Function

    Friend Shared Function GetAppearanceDetailTip(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewAppearances).DetailTip
    End Function

    Friend Shared Function GetGridViewAppearancePrint(ByVal c As Object)
        ' Print appearances are separate from on-screen ones. Their EvenRow and OddRow take effect
        ' only when SetPrintEnableAppearanceEvenRow and SetPrintEnableAppearanceOddRow are on.
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridView).AppearancePrint
    End Function

    Friend Shared Function GetPrintAppearanceEvenRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewPrintAppearances).EvenRow
    End Function

    Friend Shared Function GetPrintAppearanceOddRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewPrintAppearances).OddRow
    End Function

    Friend Shared Function GetPrintAppearanceRow(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewPrintAppearances).Row
    End Function

    Friend Shared Function GetPrintAppearancePreview(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridViewPrintAppearances).Preview
    End Function

    Friend Shared Sub SetAllowDeleteRows(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        ' Takes a DefaultBoolean, with Default leaving the decision to the view, like AllowAddRows
        ' in SetAllowAddRows.
        CType(c, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).AllowDeleteRows = e
    End Sub

    Friend Shared Sub SetEditable(ByVal c As Object, ByVal e As System.Boolean)
        ' Editable off stops cell editors from opening. ReadOnly, set by the next helper, lets
        ' editors open while still blocking changes to values.
        CType(c, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = e
    End Sub

    Friend Shared Sub SetReadOnly(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).ReadOnly = e
    End Sub

    Friend Shared Sub SetAllowRowSizing(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsCustomization).AllowRowSizing = e
    End Sub

    Friend Shared Sub SetShowGroupSortSummaryItems(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsMenu).ShowGroupSortSummaryItems = e
    End Sub

    Friend Shared Function GetGridViewOptionsPrint(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridView).OptionsPrint
    End Function

    Friend Shared Sub SetPrintAutoWidth(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsPrint).AutoWidth = e
    End Sub

    Friend Shared Sub SetPrintEnableAppearanceEvenRow(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsPrint).EnableAppearanceEvenRow = e
    End Sub

    Friend Shared Sub SetPrintEnableAppearanceOddRow(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsPrint).EnableAppearanceOddRow = e
    End Sub

    ''' <summary>
    ''' Prints every group expanded, whatever its collapsed state on screen.
    ''' </summary>
    Friend Shared Sub SetPrintExpandAllGroups(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsPrint).ExpandAllGroups = e
    End Sub

    ''' <summary>
    ''' Lets a tall cell break across a page boundary instead of moving the whole row to the next
    ''' page.
    ''' </summary>
    Friend Shared Sub SetPrintSplitDataCellAcrossPages(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsPrint).SplitDataCellAcrossPages = e
    End Sub

    Friend Shared Sub SetViewBestFitMode(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.GridBestFitMode)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).BestFitMode = e
    End Sub

    ''' <summary>
    ''' Lets header height grow to fit wrapped captions. Default leaves this to the view.
    ''' </summary>
    Friend Shared Sub SetViewColumnHeaderAutoHeight(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).ColumnHeaderAutoHeight = e
    End Sub

    Friend Shared Sub SetViewEnableAppearanceEvenRow(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).EnableAppearanceEvenRow = e
    End Sub

    Friend Shared Sub SetViewEnableAppearanceOddRow(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).EnableAppearanceOddRow = e
    End Sub

    Friend Shared Sub SetViewShowDetailButtons(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).ShowDetailButtons = e
    End Sub

    Friend Shared Sub SetViewShowGroupExpandCollapseButtons(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).ShowGroupExpandCollapseButtons = e
    End Sub

    Friend Shared Function GetGridViewOptionsDetail(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.Views.Grid.GridView).OptionsDetail
    End Function

    ''' <summary>
    ''' DetailMode and SmartDetailExpandButtonMode both act on the object returned by
    ''' GetGridViewOptionsDetail.
    ''' </summary>
    Friend Shared Sub SetDetailMode(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.DetailMode)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsDetail).DetailMode = e
    End Sub

    Friend Shared Sub SetSmartDetailExpandButtonMode(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.DetailExpandButtonMode)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsDetail).SmartDetailExpandButtonMode = e
    End Sub

    Friend Shared Sub SetGridViewRowHeight(ByVal c As Object, ByVal e As System.Int32)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridView).RowHeight = e
    End Sub

    Friend Shared Sub SetViewCaption(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.Views.Base.BaseView).ViewCaption = CType(e, System.String)
    End Sub

    ''' <summary>
    ''' Names the grid level whose relation supplies this view's child rows, matching a level set up
    ''' through SetLevelRelationName.
    ''' </summary>
    Friend Shared Sub SetChildGridLevelName(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridView).ChildGridLevelName = CType(e, System.String)
    End Sub

    Friend Shared Function GetLightGray() As System.Drawing.Color
        Return System.Drawing.Color.LightGray
    End Function

    Friend Shared Sub SetAllowSort(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsCustomization).AllowSort = e
    End Sub

    Friend Shared Sub SetViewColumnAutoWidth(ByVal c As Object, ByVal e As System.Boolean)
        ' With ColumnAutoWidth on, columns are stretched or shrunk to the view's width, which
        ' overrides exact widths from SetColumnWidth.
        CType(c, DevExpress.XtraGrid.Views.Grid.GridOptionsView).ColumnAutoWidth = e
    End Sub

    Friend Shared Sub AddViewDoubleClickHandler(ByVal c As Object, ByVal e As Object)
        ' e must already be an EventHandler delegate. A delegate of another type fails the cast
        ' even when its signature matches. Adding the same handler twice makes it run twice per
        ' double-click.
        AddHandler CType(c, DevExpress.XtraGrid.Views.Base.BaseView).DoubleClick, CType(e, System.EventHandler)
    End Sub

    Friend Shared Sub SetColumnAllowEdit(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Columns.OptionsColumn).AllowEdit = e
    End Sub

    Friend Shared Sub SetColumnVisible(ByVal c As Object, ByVal e As System.Boolean)
        CType(c, DevExpress.XtraGrid.Columns.GridColumn).Visible = e
    End Sub

    Friend Shared Sub SetColumnVisibleIndex(ByVal c As Object, ByVal e As System.Int32)
        ' Position among visible columns, with 0 being the first one shown.
        CType(c, DevExpress.XtraGrid.Columns.GridColumn).VisibleIndex = e
    End Sub

    Friend Shared Sub SetColumnCaption(ByVal c As Object, ByVal e As Object)
        CType(c, DevExpress.XtraGrid.Columns.GridColumn).Caption = CType(e, System.String)
    End Sub

    Friend Shared Sub SetAllowAddRows(ByVal c As Object, ByVal e As DevExpress.Utils.DefaultBoolean)
        CType(c, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).AllowAddRows = e
    End Sub

    Friend Shared Sub AddTabPage(ByVal c As Object, ByVal e As Object)
        ' Single-page counterpart to AddTabPages.
        CType(c, DevExpress.XtraTab.XtraTabPageCollection).Add(CType(e, DevExpress.XtraTab.XtraTabPage))
    End Sub

    Friend Shared Sub ResumeControlLayout(ByVal c As Object)
        ' The parameterless ResumeLayout also performs any layout left pending while layout was
        ' suspended on that control.
        CType(c, System.Windows.Forms.Control).ResumeLayout()
    End Sub

    Friend Shared Function GetWeekday(ByVal c As System.DateTime, ByVal e As Microsoft.VisualBasic.FirstDayOfWeek) As Int32
        ' Returns 1 to 7, counted from e. A Monday gives 1 with FirstDayOfWeek.Monday and 2 with
        ' FirstDayOfWeek.Sunday.
        Return Weekday(c, e)
    End Function

    Friend Shared Function GetDateEditText(ByVal c As Object)
        ' Reads the formatted display text rather than the DateTime edit value, so the result
        ' follows the editor's display format.
        Return CType(c, DevExpress.XtraEditors.DateEdit).Text
    End Function

    Friend Shared Function ConcatStrings(ByVal c As Object)
        ' Joins the array in order, treating Nothing elements as empty: {"a", Nothing, "b"} gives
        ' "ab". A Nothing array makes String.Concat throw ArgumentNullException.
        Return String.Concat(CType(c, System.String()))
    End Function

    Friend Shared Function GetCheckedComboItems(ByVal c As Object)
        ' Returns whatever GetCheckedItems produces for the checked combo's repository item, as
        ' Object.
        Return CType(c, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).GetCheckedItems()
    End Function

    Friend Shared Function ReplaceText(ByVal c As Object, ByVal e As Object, ByVal o As Object)
        ' Replaces every match, not just the first: "a,b,c" with "," to ";" gives "a;b;c". Nothing
        ' as the replacement deletes the matches.
        Return CType(c, System.String).Replace(CType(e, System.String), CType(o, System.String))
    End Function

    Friend Shared Function GetWorkArgument(ByVal c As Object)
        ' Argument carries the value given to BackgroundWorker.RunWorkerAsync, read inside the
        ' DoWork handler on the worker thread.
        Return CType(c, System.ComponentModel.DoWorkEventArgs).Argument
    End Function

    Friend Shared Sub SetTableName(ByVal c As Object, ByVal e As Object)
        ' One DataSet refuses two tables of the same name with DuplicateNameException, so names
        ' set here must differ before AddTables.
        CType(c, System.Data.DataTable).TableName = CType(e, System.String)
    End Sub

    Friend Shared Sub SleepThread(ByVal c As System.Int32)
        ' Blocks the calling thread for c milliseconds. On the thread that owns the form, the form
        ' stops responding for that time.
        Global.System.Threading.Thread.Sleep(c)
    End Sub

    Friend Shared Function CopyTable(ByVal c As Object)
        ' Copy duplicates both schema and rows, whereas CloneTable copies only the schema and
        ' yields an empty table.
        Return CType(c, System.Data.DataTable).Copy()
    End Function

    Friend Shared Sub AddTables(ByVal c As Object, ByVal e As Object)
        ' A table already held by another DataSet throws ArgumentException when added. e must be a
        ' DataTable() array.
        CType(c, System.Data.DataTableCollection).AddRange(CType(e, System.Data.DataTable()))
    End Sub

    Friend Shared Function GetColumnAt(ByVal c As Object, ByVal e As Int32)
        ' Zero-based index. An index outside the collection throws.
        Return CType(c, System.Data.DataColumnCollection).Item(e)
    End Function

    Friend Shared Function GetRelations(ByVal c As Object)
        Return CType(c, System.Data.DataSet).Relations
    End Function

    Friend Shared Sub AddRelations(ByVal c As Object, ByVal e As Object)
        ' Relations link columns of tables in one DataSet, so AddTables has to run before this.
        CType(c, System.Data.DataRelationCollection).AddRange(CType(e, System.Data.DataRelation()))
    End Sub

    Friend Shared Function BeginInvokeOnControl(ByVal c As Object, ByVal e As Object, ByVal o As Object)
        ' Queues delegate e on the thread owning the control's handle and returns an IAsyncResult
        ' at once. o is the argument array the delegate receives. The control's handle must
        ' already exist.
        Return CType(c, System.Windows.Forms.Control).BeginInvoke(CType(e, System.Delegate), CType(o, System.Object()))
    End Function

    Friend Shared Function GetGridMainView(ByVal c As Object)
        Return CType(c, DevExpress.XtraGrid.GridControl).MainView
    End Function

    Friend Shared Function GetViewAt(ByVal c As Object, ByVal e As Int32)
        ' Zero-based lookup in the grid's view collection filled by AddViews.
        Return CType(c, DevExpress.XtraGrid.Repository.ViewRepositoryCollection).Item(e)
    End Function

    Friend Shared Function GetGridColumnByName(ByVal c As Object, ByVal e As Object)
        ' Looks the column up by a string key rather than by position, as GetGridColumnAt does.
        Return CType(c, DevExpress.XtraGrid.Columns.GridColumnCollection).Item(CType(e, System.String))
    End Function

    Friend Shared Function GetColumnBestWidth(ByVal c As Object) As Int32
        ' Measures without applying. A caller can adjust the result, for example 120 plus 10
        ' giving 130, before passing it to SetColumnWidth, whereas BestFitColumn measures and
        ' applies in one step.
        Return CType(c, DevExpress.XtraGrid.Columns.GridColumn).GetBestWidth()
    End Function

    Friend Shared Sub SetColumnWidth(ByVal c As Object, ByVal e As Int32)
        CType(c, DevExpress.XtraGrid.Columns.GridColumn).Width = e
    End Sub

    Friend Shared Function GetGridColumnAt(ByVal c As Object, ByVal e As Int32)
        Return CType(c, DevExpress.XtraGrid.Columns.GridColumnCollection).Item(e)
    End Function

    Friend Shared Sub BestFitColumn(ByVal c As Object)
        CType(c, DevExpress.XtraGrid.Columns.GridColumn).BestFit()
    End Sub

    Friend Shared Function GetViewSelectedRows(ByVal c As Object)
        ' Returns grid row handles, not data-source indices. In a grouped view, group rows have
        ' negative handles.
        Return CType(c, DevExpress.XtraGrid.Views.Base.ColumnView).GetSelectedRows()
    End Function

    Friend Shared Function GetFocusedRowHandle(ByVal c As Object) As Int32
        ' Typed as Int32. A negative handle marks a group row or other non-data row rather than a
        ' data row.
        Return CType(c, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle
    End Function

    Friend Shared Function CloneTable(ByVal c As Object)
        Return CType(c, System.Data.DataTable).Clone()
    End Function

    Friend Shared Sub SetColumnDataType(ByVal c As Object, ByVal e As System.Type)
        ' A column's DataType can change only while its table holds no data. A schema from
        ' CloneTable has no rows, so it accepts the change.
        CType(c, System.Data.DataColumn).DataType = e
    End Sub

    Friend Shared Function GetRowsEnumerator(ByVal c As Object)
        ' Pair with MoveNextItem and GetEnumeratorCurrent. Adding rows to this same table during
        ' the walk invalidates the enumerator, so rows go into a different table, such as a clone.
        Return CType(c, System.Data.DataRowCollection).GetEnumerator()
    End Function

    Friend Shared Function GetEnumeratorCurrent(ByVal c As Object)
        ' Valid only after MoveNextItem has returned True. Before the first move or after the end,
        ' Current is undefined.
        Return CType(c, System.Collections.IEnumerator).Current
    End Function

    Friend Shared Function NewTableRow(ByVal c As Object)
        ' The new row follows the table's schema but stays detached until AddRow adds it.
        Return CType(c, System.Data.DataTable).NewRow()
    End Function

    Friend Shared Function GetValue(ByVal c As Object)
        ' Returns its argument unchanged, with no cast.
        Return c
    End Function

    Friend Shared Function GetRowItem(ByVal c As Object, ByVal e As Object)
        ' Reads by column name. A name the row's table lacks throws ArgumentException.
        Return CType(c, System.Data.DataRow).Item(CType(e, System.String))
    End Function

    Friend Shared Sub SetRowItem(ByVal c As Object, ByVal e As Object, ByVal o As Object)
        ' Writes by column name, so o must suit that column's DataType.
        CType(c, System.Data.DataRow).Item(CType(e, System.String)) = o
    End Sub

    Friend Shared Sub AddRow(ByVal c As Object, ByVal e As Object)
        ' The row must come from NewTableRow on this same table. A row belonging to another table
        ' throws ArgumentException.
        CType(c, System.Data.DataRowCollection).Add(CType(e, System.Data.DataRow))
    End Sub

    Friend Shared Function MoveNextItem(ByVal c As Object) As Boolean
        ' Returns False once the rows are exhausted, which ends the enumeration loop.
        Return CType(c, System.Collections.IEnumerator).MoveNext()
    End Function

    Friend Shared Sub DisposeObject(ByVal c As Object)
        ' After Dispose the object must not be used again.
        CType(c, System.IDisposable).Dispose()
    End Sub

    Friend Shared Function GetSeriesAt(ByVal c As Object, ByVal e As Int32)
        ' Zero-based index into the chart's series collection. A position outside the collection
        ' throws.
        Return CType(c, DevExpress.XtraCharts.SeriesCollection).Item(e)
    End Function

End Class
