' Stand-in for DevExpress WinForms XtraCharts: diagrams, axes, panes, legends, titles, views, labels, palettes and their enums, kept as plain settings.
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts

#Region "Enums"
    Public Enum AxisAlignment
        Near
        Far
        Zero
    End Enum

    Public Enum LegendAlignmentHorizontal
        LeftOutside
        Left
        Center
        Right
        RightOutside
    End Enum

    Public Enum LegendAlignmentVertical
        TopOutside
        Top
        Center
        Bottom
        BottomOutside
    End Enum

    Public Enum LegendDirection
        TopToBottom
        BottomToTop
        LeftToRight
        RightToLeft
    End Enum

    Public Enum LegendMarkerMode
        None
        Marker
        CheckBox
        CheckBoxAndMarker
        MarkerAndCheckBox
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
        TimeSpan
    End Enum

    Public Enum ScaleMode
        Manual
        Automatic
        Continuous
        Interval
    End Enum

    Public Enum ChartAnimationMode
        OnLoad
        OnDataChanged
        OnLoadAndDataChanged
    End Enum

    Public Enum CrosshairContentShowMode
        [Default]
        Legend
        Label
    End Enum

    Public Enum ElementSelectionMode
        None
        [Single]
        Multiple
        Extended
    End Enum

    Public Enum FillMode
        Empty
        Solid
        Gradient
        Hatch
    End Enum

    Public Enum MarkerKind
        Square
        Diamond
        Triangle
        InvertedTriangle
        Circle
        Plus
        Cross
        Star
        Pentagon
        Hexagon
    End Enum

    Public Enum PieExplodeMode
        None
        All
        MinValue
        MaxValue
        UsePoints
        UseFilters
        Others
    End Enum

    Public Enum PieSeriesLabelPosition
        Inside
        Outside
        TwoColumns
        Radial
        Tangent
        InsideAndOutside
    End Enum

    Public Enum BarSeriesLabelPosition
        Auto
        Top
        Center
        TopInside
        BottomInside
    End Enum

    Public Enum RangeControlViewType
        Line
        Area
        ScatterLine
    End Enum

    Public Enum ResolveOverlappingMode
        None
        [Default]
        HideOverlapped
        JustifyAroundPoint
        JustifyAllAroundPoint
    End Enum

    Public Enum PaletteScaleMode
        Repeat
        Extrapolate
    End Enum
#End Region

#Region "Shared parts"
    Public Class Shadow
        Public Property Visible As Boolean
        Public Property Size As Integer = 2
    End Class

    Public Class BorderBase
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class LineStyle
        Public Property DXLineJoin As DevExpress.Drawing.DXLineJoin
    End Class

    Public Class CrosshairOptions
        Public Property ArgumentLineColor As Color
        Public ReadOnly Property ArgumentLineStyle As New LineStyle()
        Public Property ShowValueLine As Boolean
        Public Property ValueLineColor As Color
    End Class

    Public Class FillStyle2D
        Public Property FillMode As FillMode
    End Class

    Public Class MarkerBase
        Inherits ChartElement

        Public Property Kind As MarkerKind
    End Class

    Public Class SimpleMarker
        Inherits MarkerBase

        Public Property Size As Integer = 8
    End Class

    Public Class RangeControlOptions
        Public Property ViewType As RangeControlViewType
    End Class
#End Region

#Region "Titles"
    Public Class TitleBase
        Inherits ChartElement

        Public Property Font As Font
        Public Property TextColor As Color = Color.Empty
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAntialiasing As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class Title
        Inherits TitleBase

        Public Property Text As String = ""
    End Class

    Public Class ChartTitle
        Inherits Title
    End Class

    Public Class AxisTitle
        Inherits Title

        Public Property Alignment As StringAlignment
        Public Property DXAlignment As DevExpress.Drawing.DXStringAlignment
        Public Property WordWrap As Boolean
    End Class

    Public Class ChartTitleCollection
        Inherits System.Collections.ObjectModel.Collection(Of ChartTitle)

        Public Sub AddRange(titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
    End Class
#End Region

#Region "Legends"
    Public Class LegendBase
        Inherits ChartElementNamed

        Public Property AlignmentHorizontal As LegendAlignmentHorizontal
        Public Property AlignmentVertical As LegendAlignmentVertical
        Public Property Direction As LegendDirection
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Shadow As New Shadow()
    End Class

    Public Class Legend
        Inherits LegendBase

        Public Property MarkerMode As LegendMarkerMode
        Public Property DockTargetName As String
        Public Property LegendID As Integer
        Public ReadOnly Property CustomItems As New CustomLegendItemCollection()
    End Class

    Public Class LegendCollection
        Inherits System.Collections.ObjectModel.Collection(Of Legend)

        Public Sub AddRange(legends As Legend())
            For Each l In legends
                Add(l)
            Next
        End Sub
    End Class

    Public Class CustomLegendItem
        Inherits ChartElementNamed

        Public Property CustomLegendItemID As Integer
    End Class

    Public Class CustomLegendItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CustomLegendItem)

        Public Sub AddRange(items As CustomLegendItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
#End Region

#Region "Palettes"
    Public Class PaletteEntry
        Public Sub New()
        End Sub

        Public Sub New(color As Color, color2 As Color)
            Me.Color = color
            Me.Color2 = color2
        End Sub

        Public Property Color As Color
        Public Property Color2 As Color
    End Class

    Public Class Palette
        Public Sub New(name As String, scaleMode As PaletteScaleMode, entries As PaletteEntry())
            Me.Name = name
            Me.ScaleMode = scaleMode
            Me.Entries = If(entries, New PaletteEntry() {})
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property ScaleMode As PaletteScaleMode
        Public ReadOnly Property Entries As PaletteEntry()
    End Class

    ''' <summary>
    ''' Add stores the palette in a private dictionary, a repeated name replacing the earlier entry,
    ''' and nothing here reads it back, unlike DevExpress's PaletteRepository, which returns a
    ''' palette by its name through an indexer.
    ''' </summary>
    Public Class PaletteRepository
        Private ReadOnly _palettes As New Dictionary(Of String, Palette)

        Public Sub Add(name As String, palette As Palette)
            _palettes(name) = palette
        End Sub
    End Class
#End Region

#Region "Axes and scales"
    Public Class ScaleGridOptionsBase
        Public Property AutoGrid As Boolean = True
        Public Property GridSpacing As Double = 1
    End Class

    Public Class NumericScaleOptions
        Inherits ScaleGridOptionsBase

        Public Property ScaleMode As ScaleMode
    End Class

    Public Class DateTimeScaleOptions
        Inherits ScaleGridOptionsBase

        Public Property ScaleMode As ScaleMode
    End Class

    Public Class QualitativeScaleOptions
        Inherits ScaleGridOptionsBase
    End Class

    Public Class GridLines
        Public Property Visible As Boolean
    End Class

    Public Class TickmarksBase
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class AxisBase
        Inherits ChartElementNamed

        Public ReadOnly Property GridLines As New GridLines()
        Public ReadOnly Property Tickmarks As New TickmarksBase()
        Public ReadOnly Property NumericScaleOptions As New NumericScaleOptions()
        Public ReadOnly Property DateTimeScaleOptions As New DateTimeScaleOptions()
        Public Property MinorCount As Integer = 2
        Public Property Interlaced As Boolean
    End Class

    Public Class Axis2D
        Inherits AxisBase

        Public ReadOnly Property Title As New AxisTitle()
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
        Public Property VisibleInPanesSerializable As String
        Public Property Alignment As AxisAlignment
    End Class

    Public Class AxisXBase
        Inherits Axis2D

        Public ReadOnly Property QualitativeScaleOptions As New QualitativeScaleOptions()
    End Class

    Public Class AxisYBase
        Inherits Axis2D
    End Class

    Public Class AxisX
        Inherits AxisXBase
    End Class

    Public Class AxisY
        Inherits AxisYBase
    End Class

    Public Class SecondaryAxisX
        Inherits AxisXBase

        Public Property AxisID As Integer
    End Class

    Public Class SecondaryAxisY
        Inherits AxisYBase

        Public Property AxisID As Integer
    End Class

    Public Class SecondaryAxisXCollection
        Inherits System.Collections.ObjectModel.Collection(Of SecondaryAxisX)

        Public Sub AddRange(axes As SecondaryAxisX())
            For Each a In axes
                Add(a)
            Next
        End Sub
    End Class

    Public Class SecondaryAxisYCollection
        Inherits System.Collections.ObjectModel.Collection(Of SecondaryAxisY)

        Public Sub AddRange(axes As SecondaryAxisY())
            For Each a In axes
                Add(a)
            Next
        End Sub
    End Class
#End Region

#Region "Diagrams and panes"
    Public Class XYDiagramPaneBase
        Inherits ChartElementNamed

        Public Property EnableAxisXScrolling As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAxisXZooming As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAxisYScrolling As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAxisYZooming As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Shadow As New Shadow()
    End Class

    Public Class XYDiagramDefaultPane
        Inherits XYDiagramPaneBase
    End Class

    Public Class XYDiagramPane
        Inherits XYDiagramPaneBase

        Public Property PaneID As Integer
    End Class

    Public Class XYDiagramPaneCollection
        Inherits System.Collections.ObjectModel.Collection(Of XYDiagramPane)

        Public Sub AddRange(panes As XYDiagramPane())
            For Each p In panes
                Add(p)
            Next
        End Sub
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class SimpleDiagram
        Inherits Diagram

        Public Property LabelsResolveOverlappingMinIndent As Integer
    End Class

    Public Class XYDiagram2D
        Inherits Diagram

        Public ReadOnly Property DefaultPane As New XYDiagramDefaultPane()
        Public ReadOnly Property Panes As New XYDiagramPaneCollection()
        Public Property EnableAxisXScrolling As Boolean
        Public Property EnableAxisXZooming As Boolean
        Public Property EnableAxisYScrolling As Boolean
        Public Property EnableAxisYZooming As Boolean
    End Class

    Public Class XYDiagram
        Inherits XYDiagram2D

        Public ReadOnly Property AxisX As New AxisX()
        Public ReadOnly Property AxisY As New AxisY()
        Public ReadOnly Property SecondaryAxesX As New SecondaryAxisXCollection()
        Public ReadOnly Property SecondaryAxesY As New SecondaryAxisYCollection()
    End Class
#End Region

#Region "Series views"
    Public Class SeriesViewBase
        Inherits ChartElement

        Public Property Color As Color = Color.Empty
    End Class

    Public Class XYDiagram2DSeriesViewBase
        Inherits SeriesViewBase

        Public Property PaneName As String
        Public Property AxisXName As String
        Public Property AxisYName As String
    End Class

    Public Class LineSeriesView
        Inherits XYDiagram2DSeriesViewBase

        Public ReadOnly Property LineMarkerOptions As New SimpleMarker()
        Public ReadOnly Property LineStyle As New LineStyle()
        Public ReadOnly Property RangeControlOptions As New RangeControlOptions()
    End Class

    Public Class BarSeriesView
        Inherits XYDiagram2DSeriesViewBase

        Public ReadOnly Property FillStyle As New FillStyle2D()
    End Class

    Public Class StackedBarSeriesView
        Inherits BarSeriesView
    End Class

    Public Class PieSeriesViewBase
        Inherits SeriesViewBase

        Public Property ExplodeMode As PieExplodeMode
    End Class

    Public Class PieSeriesView
        Inherits PieSeriesViewBase

        Public Sub New(explodedPointIds As Integer())
            Me.ExplodedPointIds = If(explodedPointIds, New Integer() {})
        End Sub

        Public ReadOnly Property ExplodedPointIds As Integer() = New Integer() {}
        Public Property ExplodedDistancePercentage As Double
        Public Property RuntimeExploding As Boolean
        Public Property MinAllowedSizePercentage As Double
    End Class
#End Region

#Region "Series labels"
    Public Class SeriesLabelBase
        Inherits ChartElement

        Public Property Font As Font
        Public Property LineLength As Integer
        Public Property LineVisibility As DefaultBoolean = DefaultBoolean.Default
        Public Property TextAlignment As StringAlignment
        Public Property TextPattern As String
        Public Property ResolveOverlappingMode As ResolveOverlappingMode
        Public Property EnableAntialiasing As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Shadow As New Shadow()
    End Class

    Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class BarSeriesLabel
        Inherits SeriesLabelBase

        Public Property Position As BarSeriesLabelPosition
    End Class

    Public Class StackedBarSeriesLabel
        Inherits BarSeriesLabel
    End Class

    Public Class PieSeriesLabel
        Inherits SeriesLabelBase

        Public Property Position As PieSeriesLabelPosition
        Public Property ColumnIndent As Integer
    End Class
#End Region

End Namespace
