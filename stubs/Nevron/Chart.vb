' Stand-in for the Nevron library: namespace Nevron.Chart (the chart model: panels, charts,
' axes, scale configurators, custom labels, series, legends, gauges, style sheets). The model
' holds what the program puts into it; no chart is drawn from it.
Imports Nevron.GraphicsCore
Imports Nevron.Chart.Windows

Namespace Nevron.Chart

#Region "Panels"

    Public Class NChartElementCollection
        Inherits List(Of NDockPanel)
    End Class

    ''' <summary>A panel of the chart document; charts, labels, legends and gauges are panels.</summary>
    Public Class NDockPanel

        Public Property BoundsMode As BoundsMode
        Public Property ContentAlignment As ContentAlignment
        Public Property DockMode As PanelDockMode
        Public Property Location As NPointL
        Public Property Margins As NMarginsL
        Public Property Size As NSizeL
        Public Property UseAutomaticSize As Boolean = True

        Public ReadOnly Property ChildPanels As New NChartElementCollection()

    End Class

    Public Class NLabel
        Inherits NDockPanel

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Property Text As String

        Public ReadOnly Property TextStyle As New NTextStyle()

    End Class

    Public Class NChartDocument

        Public ReadOnly Property Panels As New NChartElementCollection()

        Private _styleSheet As NStyleSheet

        Friend Sub ApplyStyleSheet(ByVal styleSheet As NStyleSheet)
            _styleSheet = styleSheet
        End Sub

    End Class

#End Region

#Region "Charts"

    Public Class NLabelLayout

        Public Property EnableInitialPositioning As Boolean
        Public Property RemoveOverlappedLabels As Boolean

    End Class

    Public Class NLightModel

        Private _predefined As PredefinedLightModel

        Public Property EnableLighting As Boolean

        Public Sub SetPredefinedLightModel(ByVal model As PredefinedLightModel)
            ' The stub only stores the chosen model and sets up no light sources, unlike Nevron,
            ' where choosing a predefined light model configures the chart's lights.
            _predefined = model
        End Sub

    End Class

    Public Class NSeriesCollection
        Inherits List(Of NSeries)

        ''' <summary>Creates a series of the given type, adds it and returns it.</summary>
        Public Overloads Function Add(ByVal seriesType As SeriesType) As NSeries
            Dim series As NSeries
            Select Case seriesType
                Case SeriesType.Bubble
                    series = New NBubbleSeries()
                Case Else
                    series = New NBarSeries()
            End Select
            MyBase.Add(series)
            Return series
        End Function

    End Class

    Public Class NChart
        Inherits NDockPanel

        Private _axes As New Dictionary(Of StandardAxis, NAxis)
        Private _chartStyle As PredefinedChartStyle

        Public Property BorderStyle As NStrokeStyle = New NStrokeStyle()
        Public Property Depth As Single = 50
        Public Property Enable3D As Boolean
        Public Property Height As Single = 50
        Public Property Width As Single = 50

        ''' <summary>The chart's axis of that kind; the X and depth axes start with an ordinal scale, the Y axis with a linear one.</summary>
        Public Function Axis(ByVal standardAxis As StandardAxis) As NAxis
            Dim result As NAxis = Nothing
            If Not _axes.TryGetValue(standardAxis, result) Then
                result = New NAxis()
                If standardAxis = StandardAxis.PrimaryY Then
                    result.ScaleConfigurator = New NLinearScaleConfigurator()
                Else
                    result.ScaleConfigurator = New NOrdinalScaleConfigurator()
                End If
                _axes(standardAxis) = result
            End If
            Return result
        End Function

        Public ReadOnly Property LabelLayout As New NLabelLayout()

        Public ReadOnly Property LightModel As New NLightModel()

        Public ReadOnly Property Projection As New NProjection()

        Public ReadOnly Property Series As New NSeriesCollection()

        Public Sub SetPredefinedChartStyle(ByVal style As PredefinedChartStyle)
            ' The stub only stores the style and changes nothing about the chart's axes or
            ' projection, unlike Nevron, where a predefined chart style such as a horizontal one
            ' changes the chart's layout.
            _chartStyle = style
        End Sub

    End Class

    Public Class NRangeSelection

        Public Property HorizontalAxisId As Integer
        Public Property VerticalAxisId As Integer

    End Class

    Public Class NCartesianChart
        Inherits NChart

        Public Property DisableContentAreaPixelSnapping As Boolean
        Public Property Fit2DAxisContentMode As Fit2DAxisContentMode
        Public Property UsePlotAspect As Boolean

        Public ReadOnly Property RangeSelections As New List(Of NRangeSelection)

    End Class

#End Region

#Region "Axes"

    Public Class NAxisAnchor
    End Class

    Public Class NDockAxisAnchor
        Inherits NAxisAnchor

        Public DockZone As AxisDockZone
        Public AllowLabelsToSpill As Boolean
        Public BeginPercent As Single
        Public EndPercent As Single

        Public Sub New(ByVal dockZone As AxisDockZone, ByVal allowLabelsToSpill As Boolean, ByVal beginPercent As Single, ByVal endPercent As Single)
            Me.DockZone = dockZone
            Me.AllowLabelsToSpill = allowLabelsToSpill
            Me.BeginPercent = beginPercent
            Me.EndPercent = endPercent
        End Sub

    End Class

    Public Class NDockGaugeAxisAnchor
        Inherits NAxisAnchor

        Public DockZone As GaugeAxisDockZone
        Public AllowLabelsToSpill As Boolean
        Public BeginPercent As Single
        Public EndPercent As Single

        Public Sub New(ByVal dockZone As GaugeAxisDockZone, ByVal allowLabelsToSpill As Boolean, ByVal rulerOrientation As RulerOrientation, ByVal beginPercent As Single, ByVal endPercent As Single)
            Me.DockZone = dockZone
            Me.AllowLabelsToSpill = allowLabelsToSpill
            Me.RulerOrientation = rulerOrientation
            Me.BeginPercent = beginPercent
            Me.EndPercent = endPercent
        End Sub

        Public Property RulerOrientation As RulerOrientation

    End Class

    Public Class NAxisConstLine

        Public Property FillStyle As NFillStyle
        Public Property Mode As ConstLineMode
        Public Property Value As Double

    End Class

    Public Class NAxisConstLineCollection
        Inherits List(Of NAxisConstLine)

        Public Sub RemoveAllChildren()
            Me.Clear()
        End Sub

    End Class

    Public Class NAxisCursor

        Private _value As Double

        Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Property BeginEndAxis As Integer
        Public Property SynchronizeOnMouseAction As MouseAction
        Public Property ValueSnapper As Object

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal value As Double)
                If value = _value Then Exit Property
                _value = value
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

    Public Class NScrollBarButton

        Public Property Visible As Boolean = True

    End Class

    Public Class NAxisScrollBar

        Public Property Visible As Boolean

        Public ReadOnly Property ResetButton As New NScrollBarButton()

    End Class

    Public Class NNumericAxisPagingView

        Public Range As NRange1DD

        Public Sub New(ByVal range As NRange1DD)
            Me.Range = range
        End Sub

    End Class

    Public Class NRangeAxisView

        Public Range As NRange1DD
        Public BeginValueIsFixed As Boolean
        Public EndValueIsFixed As Boolean

        Public Sub New(ByVal range As NRange1DD, ByVal beginValueIsFixed As Boolean, ByVal endValueIsFixed As Boolean)
            Me.Range = range
            Me.BeginValueIsFixed = beginValueIsFixed
            Me.EndValueIsFixed = endValueIsFixed
        End Sub

    End Class

    Public Class NAxis

        Public Property Anchor As NAxisAnchor
        Public Property PagingView As NNumericAxisPagingView
        Public Property ScaleConfigurator As NScaleConfigurator
        Public Property View As NRangeAxisView

        Public ReadOnly Property ConstLines As New NAxisConstLineCollection()

        Public ReadOnly Property Cursors As New List(Of NAxisCursor)

        Public ReadOnly Property ScrollBar As New NAxisScrollBar()

    End Class

    ''' <summary>An axis of a gauge: it starts docked at the top with a linear scale.</summary>
    Public Class NGaugeAxis
        Inherits NAxis

        Public Sub New()
            MyBase.Anchor = New NDockGaugeAxisAnchor(GaugeAxisDockZone.Top, True, RulerOrientation.Left, 0, 100)
            Me.ScaleConfigurator = New NLinearScaleConfigurator()
        End Sub

        Public Shadows Property Anchor As NDockGaugeAxisAnchor
            Get
                Return DirectCast(MyBase.Anchor, NDockGaugeAxisAnchor)
            End Get
            Set(ByVal value As NDockGaugeAxisAnchor)
                MyBase.Anchor = value
            End Set
        End Property

        Public Property Range As NRange1DD

    End Class

#End Region

#Region "Scales"

    Public Class NScaleLabelAngle

        Public Mode As ScaleLabelAngleMode
        Public CustomAngle As Single

        Public Sub New(ByVal mode As ScaleLabelAngleMode, ByVal customAngle As Single)
            Me.Mode = mode
            Me.CustomAngle = customAngle
        End Sub

    End Class

    Public Class NCustomLabelStyle

        Public Property Angle As NScaleLabelAngle
        Public Property KeepInsideRuler As Boolean = True
        Public Property TickMode As RangeLabelTickMode
        Public Property WrapText As Boolean = True

        Public ReadOnly Property StrokeStyle As New NStrokeStyle()

        Public ReadOnly Property TextStyle As New NTextStyle()

    End Class

    Public Class NCustomLabel

        Public Property Text As String

        Public ReadOnly Property Style As New NCustomLabelStyle()

    End Class

    Public Class NCustomValueLabel
        Inherits NCustomLabel

        Public Property Value As Double

        Public Sub New(ByVal value As Double, ByVal text As String)
            Me.Value = value
            Me.Text = text
        End Sub

    End Class

    Public Class NCustomRangeLabel
        Inherits NCustomLabel

        Public Property Range As NRange1DD

        Public Sub New(ByVal range As NRange1DD, ByVal text As String)
            Me.Range = range
            Me.Text = text
        End Sub

    End Class

    Public Class NTickStyle

        Public Property FillStyle As NFillStyle
        Public Property Visible As Boolean = True

    End Class

    Public Class NScaleTitle

        Public Property Text As String = ""

    End Class

    Public Class NScaleLabelStyle

        Private _textStyle As New NTextStyle()

        Public Property ContentAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property KeepInsideRuler As Boolean
        Public Property VisibilityMode As ScaleLabelVisibilityMode

        Public Property TextStyle As NTextStyle
            Get
                Return _textStyle
            End Get
            Set(ByVal value As NTextStyle)
                _textStyle = value
            End Set
        End Property

    End Class

    Public Class NScaleConfigurator

        Public Property CreateNewLevelForCustomLabels As Boolean
        Public Property CustomLabelFitModes As LabelFitMode()
        Public Property Invert As Boolean

        Public ReadOnly Property CustomLabels As New List(Of NCustomLabel)

        Public ReadOnly Property InnerMajorTickStyle As New NTickStyle()

        Public ReadOnly Property Title As New NScaleTitle()

    End Class

    Public Class NStandardScaleConfigurator
        Inherits NScaleConfigurator

        Public Property AutoLabels As Boolean = True
        Public Property LabelFitModes As LabelFitMode()
        Public Property MinorTickCount As Integer
        Public Property NumberOfTicksPerLabel As Integer = 1

        Public ReadOnly Property LabelStyle As New NScaleLabelStyle()

    End Class

    Public Class NScaleGridStyle

        Private _walls As New List(Of ChartWallType)

        Public ReadOnly Property LineStyle As New NStrokeStyle()

        ''' <summary>Shows or hides the grid lines on one wall of the chart.</summary>
        Public Sub SetShowAtWall(ByVal wall As ChartWallType, ByVal show As Boolean)
            _walls.Remove(wall)
            If show Then _walls.Add(wall)
        End Sub

    End Class

    Public Class NScaleRulerStyle

        Public Property FillStyle As NFillStyle

    End Class

    Public Class NScaleSectionStyle

        Public Property LabelTextStyle As NTextStyle
        Public Property MajorTickStrokeStyle As NStrokeStyle
        Public Property Range As NRange1DD

    End Class

    Public Class NScaleStripStyle

        Private _walls As New List(Of ChartWallType)

        Public FillStyle As NFillStyle
        Public StrokeStyle As NStrokeStyle
        Public [From] As Integer
        Public [To] As Integer
        Public Repeat As Integer
        Public Length As Integer

        Public Sub New(ByVal fillStyle As NFillStyle, ByVal strokeStyle As NStrokeStyle, ByVal interlaced As Boolean, ByVal [from] As Integer, ByVal [to] As Integer, ByVal repeat As Integer, ByVal length As Integer)
            Me.FillStyle = fillStyle
            Me.StrokeStyle = strokeStyle
            Me.Interlaced = interlaced
            Me.From = [from]
            Me.To = [to]
            Me.Repeat = repeat
            Me.Length = length
        End Sub

        Public Property Interlaced As Boolean

        ''' <summary>Shows or hides the strips on one wall of the chart.</summary>
        Public Sub SetShowAtWall(ByVal wall As ChartWallType, ByVal show As Boolean)
            _walls.Remove(wall)
            If show Then _walls.Add(wall)
        End Sub

    End Class

    Public Class NLinearScaleConfigurator
        Inherits NStandardScaleConfigurator

        Private _scaleStyle As PredefinedScaleStyle

        Public ReadOnly Property MajorGridStyle As New NScaleGridStyle()

        Public ReadOnly Property OuterMajorTickStyle As New NTickStyle()

        Public ReadOnly Property RulerStyle As New NScaleRulerStyle()

        Public ReadOnly Property Sections As New List(Of NScaleSectionStyle)

        Public ReadOnly Property StripStyles As New List(Of NScaleStripStyle)

        Public Sub SetPredefinedScaleStyle(ByVal style As PredefinedScaleStyle)
            _scaleStyle = style
        End Sub

    End Class

    Public Class NOrdinalScaleConfigurator
        Inherits NStandardScaleConfigurator

        Public Property MajorTickMode As MajorTickMode

        Public ReadOnly Property Labels As New List(Of String)

    End Class

#End Region

#Region "Series"

    Public Class NDataLabelStyle

        Public Property Format As String = "<value>"
        Public Property VertAlign As Nevron.VertAlign
        Public Property Visible As Boolean = True

        Public ReadOnly Property TextStyle As New NTextStyle()

    End Class

    Public Class NDataPoint

        Public Value As Double
        Public Label As String

        Public Sub New(ByVal value As Double, ByVal label As String)
            Me.Value = value
            Me.Label = label
        End Sub

    End Class

    ''' <summary>Values kept by data point index; a point without its own value uses the series' default.</summary>
    Public Class NIndexedDataSeries

        Private _values As New Dictionary(Of Integer, Object)

        Public Sub Add(ByVal index As Integer, ByVal value As Object)
            _values(index) = value
        End Sub

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Dim value As Object = Nothing
                _values.TryGetValue(index, value)
                Return value
            End Get
            Set(ByVal value As Object)
                _values(index) = value
            End Set
        End Property

    End Class

    Public Class NDataSeriesDouble
        Inherits List(Of Double)
    End Class

    Public Class NDataSeriesString
        Inherits List(Of String)
    End Class

    Public Class NSeries

        Public ReadOnly Property DataLabelStyle As New NDataLabelStyle()

        Public ReadOnly Property Values As New NDataSeriesDouble()

        Public ReadOnly Property Labels As New NDataSeriesString()

        Public ReadOnly Property FillStyles As New NIndexedDataSeries()

    End Class

    Public Class NBarSeries
        Inherits NSeries

        Public Property FillStyle As NFillStyle

        Public ReadOnly Property BorderStyle As New NStrokeStyle()

        Public Sub AddDataPoint(ByVal dataPoint As NDataPoint)
            Me.Values.Add(dataPoint.Value)
            Me.Labels.Add(dataPoint.Label)
        End Sub

    End Class

    Public Class NSeriesLegend

        Public Property Mode As SeriesLegendMode

    End Class

    Public Class NBubbleSeries
        Inherits NSeries

        Public Property BubbleShape As PointShape
        Public Property InflateMargins As Boolean
        Public Property MaxSize As NLength
        Public Property MinSize As NLength
        Public Property UseXValues As Boolean
        Public Property UseZValues As Boolean

        Public ReadOnly Property Legend As New NSeriesLegend()

        Public ReadOnly Property Sizes As New NDataSeriesDouble()

        Public ReadOnly Property XValues As New NDataSeriesDouble()

        Public ReadOnly Property ZValues As New NDataSeriesDouble()

    End Class

    ''' <summary>The grid of values of a heat map, x by y.</summary>
    Public Class NHeatMapData

        Private _values(-1, -1) As Double

        Public Sub SetGridSize(ByVal sizeX As Integer, ByVal sizeY As Integer)
            ReDim _values(sizeX - 1, sizeY - 1)
        End Sub

        Public Sub SetValue(ByVal x As Integer, ByVal y As Integer, ByVal value As Double)
            _values(x, y) = value
        End Sub

    End Class

    ''' <summary>The colours of a heat map: entries of value and colour, or colours picked automatically.</summary>
    Public Class NHeatMapPalette

        Private _entries As New List(Of KeyValuePair(Of Double, Color))

        Public Property AutoPaletteColors As NArgbColorValue()
        Public Property Mode As PaletteMode
        Public Property PositiveColor As Color
        Public Property SmoothPalette As Boolean
        Public Property ZeroColor As Color

        Public Sub Add(ByVal value As Double, ByVal color As Color)
            _entries.Add(New KeyValuePair(Of Double, Color)(value, color))
        End Sub

        Public Sub Clear()
            _entries.Clear()
        End Sub

    End Class

    Public Class NHeatMapSeries
        Inherits NSeries

        Public ReadOnly Property Data As New NHeatMapData()

        Public ReadOnly Property Palette As New NHeatMapPalette()

    End Class

#End Region

#Region "Legends"

    Public Class NLegendHeader

        Public Property Text As String = ""

        Public ReadOnly Property TextStyle As New NTextStyle()

    End Class

    Public Class NLegendItemCellData

        Public Property BackgroundFillStyle As NFillStyle
        Public Property MarkFillStyle As NFillStyle
        Public Property MarkShape As LegendMarkShape
        Public Property Text As String = ""

        Public ReadOnly Property MarkLineStyle As New NStrokeStyle()

    End Class

    Public Class NLegendData

        Public Property ColCount As Integer
        Public Property ExpandMode As LegendExpandMode

        Public ReadOnly Property Items As New List(Of NLegendItemCellData)

    End Class

    Public Class NLegend
        Inherits NDockPanel

        Public Property Mode As LegendMode

        Public ReadOnly Property Data As New NLegendData()

        Public ReadOnly Property Header As New NLegendHeader()

    End Class

#End Region

#Region "Gauges"

    Public Class NNeedleValueIndicator

        Public Property OffsetFromScale As NLength
        Public Property OffsetOriginMode As IndicatorOffsetOriginMode
        Public Property Value As Double

    End Class

    ''' <summary>A round gauge; it starts with one axis.</summary>
    Public Class NRadialGaugePanel
        Inherits NDockPanel

        Private _axes As New List(Of NAxis)

        Public Sub New()
            _axes.Add(New NGaugeAxis())
        End Sub

        Public Property BackgroundFillStyle As NFillStyle
        Public Property BeginAngle As Single
        Public Property BorderStyle As NEdgeBorderStyle
        Public Property PaintEffect As NGlassEffectStyle
        Public Property SweepAngle As Single = 360

        Public ReadOnly Property Axes As List(Of NAxis)
            Get
                Return _axes
            End Get
        End Property

        Public ReadOnly Property Indicators As New List(Of NNeedleValueIndicator)

    End Class

#End Region

#Region "Style sheets"

    ''' <summary>A set of fills and strokes for a chart document. Its effect shows only in drawing, which the stand-in does not do.</summary>
    Public Class NStyleSheet

        Private _predefined As PredefinedStyleSheet
        Private _fillsConfigured As Boolean
        Private _strokesConfigured As Boolean

        Public Shared Function CreatePredefinedStyleSheet(ByVal predefined As PredefinedStyleSheet) As NStyleSheet
            Dim sheet As New NStyleSheet()
            sheet._predefined = predefined
            Return sheet
        End Function

        Public Sub Apply(ByVal document As NChartDocument)
            ' Applying only hands the sheet to the document, which keeps a reference to it. No
            ' series or panel style is changed, unlike Nevron, where applying a style sheet sets
            ' the fills and strokes of the document's elements.
            document.ApplyStyleSheet(Me)
        End Sub

        Friend Sub ConfigureFills()
            _fillsConfigured = True
        End Sub

        Friend Sub ConfigureStrokes()
            _strokesConfigured = True
        End Sub

    End Class

    Public Class NFillStyleSheetConfigurator

        Public Sub ConfigureSheet(ByVal sheet As NStyleSheet)
            sheet.ConfigureFills()
        End Sub

    End Class

    Public Class NStrokeStyleSheetConfigurator

        Public Sub ConfigureSheet(ByVal sheet As NStyleSheet)
            sheet.ConfigureStrokes()
        End Sub

    End Class

#End Region

#Region "Editor and preview controls"

    Public Class NChartPreviewControl
        Inherits Control
    End Class

    Public Class NChartControlEditorUC
        Inherits UserControl
    End Class

#End Region

    Public Class NHitTestResult

        Private _x As Integer
        Private _y As Integer

        Friend Sub New(ByVal x As Integer, ByVal y As Integer)
            _x = x
            _y = y
        End Sub

        ''' <summary>The heat map cell column under the point, negative when no cell is there.</summary>
        Public ReadOnly Property HeatMapDataPointX As Integer
            Get
                Return _x
            End Get
        End Property

        ''' <summary>The heat map cell row under the point, negative when no cell is there.</summary>
        Public ReadOnly Property HeatMapDataPointY As Integer
            Get
                Return _y
            End Get
        End Property

    End Class

    Public Enum AxisDockZone
        FrontLeft = 0
    End Enum

    Public Enum ChartWallType
        Floor = 0
        Left = 1
        Back = 4
    End Enum

    Public Enum ConstLineMode
        Line = 0
        Plane = 1
    End Enum

    ''' <summary>The program only reads it; an enum needs one named value.</summary>
    Public Enum Fit2DAxisContentMode
        None = 0
    End Enum

    Public Enum GaugeAxisDockZone
        Top = 0
    End Enum

    Public Enum IndicatorOffsetOriginMode
        ScaleMiddle = 0
    End Enum

    Public Enum LabelFitMode
        ShowAll = 0
        AllowWordBreak = 2
        Rotate90 = 8
    End Enum

    Public Enum LegendExpandMode
        RowsFixed = 0
    End Enum

    Public Enum LegendMarkShape
        Symbol = 0
    End Enum

    Public Enum LegendMode
        Manual = 0
    End Enum

    Public Enum MajorTickMode
        AutoMinDistance = 0
        ManualAll = 1
    End Enum

    Public Enum PaletteMode
        Custom = 0
        AutoMinMaxColor = 2
    End Enum

    Public Enum PanelDockMode
        None = 0
        Left = 1
        Right = 2
        Bottom = 3
        Fill = 4
    End Enum

    Public Enum PointShape
        Sphere = 0
    End Enum

    Public Enum PredefinedChartStyle
        HorizontalLeft = 0
        HorizontalRight = 1
    End Enum

    Public Enum PredefinedScaleStyle
        PresentationNoStroke = 1
    End Enum

    ''' <summary>The style sheets that a style list offers, by name, in this order.</summary>
    Public Enum PredefinedStyleSheet
        [Default] = 0
        Plain = 1
        Grayscale = 2
        Blue = 3
        Green = 4
        Red = 5
        Orange = 6
        Purple = 7
        Brown = 8
        Teal = 9
        Olive = 10
        Pastel = 11
        Bright = 12
        Dark = 13
        Warm = 14
        Cool = 15
        Earth = 16
        Ocean = 17
        Forest = 18
        Sunset = 19
        Autumn = 20
        Spring = 21
        Summer = 22
        Winter = 23
        Neon = 24
        Monochrome = 25
    End Enum

    Public Enum RangeLabelTickMode
        BothEnds = 0
    End Enum

    Public Enum RulerOrientation
        Left = 0
    End Enum

    Public Enum ScaleLabelAngleMode
        Scale = 1
    End Enum

    Public Enum ScaleLabelVisibilityMode
        All = 0
    End Enum

    Public Enum SeriesLegendMode
        None = 0
    End Enum

    Public Enum SeriesType
        Bar = 0
        Bubble = 1
    End Enum

    Public Enum StandardAxis
        PrimaryY = 0
        PrimaryX = 1
        Depth = 2
    End Enum

End Namespace
