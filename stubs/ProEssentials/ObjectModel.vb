' Stand-in for ProEssentials: the object model that the four charts (Pego, Pesgo, Pe3do, Pepco)
' share: data, labels, colours, fonts, annotations, grid, legend, plot, menus and settings. Each
' object keeps every value that the program sets, so that what was set reads back; nothing here
' draws. Indexed properties take Integer indexes (Short, Single, Long and Object indexes convert)
' and keep any number of values.
Imports Gigasoft.ProEssentials.Enums

Namespace Gigasoft.ProEssentials

    ' PeAnnotation: the annotations drawn over the graph.
    Public Class PeAnnotation
        Public Property Show As Boolean
        Public Property InFront As Boolean
        Public ReadOnly Property Graph As New PeGraphAnnotation
        Public ReadOnly Property Table As New PeTableAnnotation
        Public ReadOnly Property Line As New PeLineAnnotation
    End Class

    ' PeAnnotation.Graph: text and symbols placed at graph coordinates, one per index.
    Public Class PeGraphAnnotation
        Private ReadOnly _x As New PeValues(Of Double)
        Private ReadOnly _y As New PeValues(Of Double)
        Private ReadOnly _type As New PeValues(Of Integer)
        Private ReadOnly _text As New PeValues(Of String)("")
        Private ReadOnly _color As New PeValues(Of Color)(System.Drawing.Color.Empty)
        Private ReadOnly _inFront As New PeValues(Of AnnotationInFront)
        Private ReadOnly _bold As New PeValues(Of Boolean)
        Private ReadOnly _underline As New PeValues(Of Boolean)
        Private ReadOnly _font As New PeValues(Of String)("")
        Private ReadOnly _fontSize As New PeValues(Of Double)
        Private ReadOnly _subsetObstacles As New PeValues(Of Boolean)

        Public Property Show As Boolean
        Public Property Moveable As Boolean
        Public Property OnSurfaces As Boolean
        Public Property BackColor As Color
        Public Property TextDodge As Integer
        Public Property TextSize As Integer

        Public Property X(ByVal index As Integer) As Double
            Get
                Return _x(index)
            End Get
            Set(ByVal value As Double)
                _x(index) = value
            End Set
        End Property

        Public Property Y(ByVal index As Integer) As Double
            Get
                Return _y(index)
            End Get
            Set(ByVal value As Double)
                _y(index) = value
            End Set
        End Property

        Public Property [Type](ByVal index As Integer) As Integer
            Get
                Return _type(index)
            End Get
            Set(ByVal value As Integer)
                _type(index) = value
            End Set
        End Property

        Public Property Text(ByVal index As Integer) As String
            Get
                Return _text(index)
            End Get
            Set(ByVal value As String)
                _text(index) = value
            End Set
        End Property

        Public Property Color(ByVal index As Integer) As Color
            Get
                Return _color(index)
            End Get
            Set(ByVal value As Color)
                _color(index) = value
            End Set
        End Property

        Public Property InFront(ByVal index As Integer) As AnnotationInFront
            Get
                Return _inFront(index)
            End Get
            Set(ByVal value As AnnotationInFront)
                _inFront(index) = value
            End Set
        End Property

        Public Property Bold(ByVal index As Integer) As Boolean
            Get
                Return _bold(index)
            End Get
            Set(ByVal value As Boolean)
                _bold(index) = value
            End Set
        End Property

        Public Property Underline(ByVal index As Integer) As Boolean
            Get
                Return _underline(index)
            End Get
            Set(ByVal value As Boolean)
                _underline(index) = value
            End Set
        End Property

        Public Property Font(ByVal index As Integer) As String
            Get
                Return _font(index)
            End Get
            Set(ByVal value As String)
                _font(index) = value
            End Set
        End Property

        Public Property FontSize(ByVal index As Integer) As Double
            Get
                Return _fontSize(index)
            End Get
            Set(ByVal value As Double)
                _fontSize(index) = value
            End Set
        End Property

        Public Property SubsetObstacles(ByVal subset As Integer) As Boolean
            Get
                Return _subsetObstacles(subset)
            End Get
            Set(ByVal value As Boolean)
                _subsetObstacles(subset) = value
            End Set
        End Property
    End Class

    ' PeAnnotation.Table: a table of texts placed on the chart, by row and column.
    Public Class PeTableAnnotation
        Private ReadOnly _text As New PeValues(Of String)("")
        Private ReadOnly _color As New PeValues(Of Color)(System.Drawing.Color.Empty)
        Private ReadOnly _justification As New PeValues(Of TAJustification)

        Public Property Show As Boolean
        Public Property Rows As Integer
        Public Property Columns As Integer
        Public Property HeaderRows As Integer
        Public Property Location As Integer
        Public Property Working As Integer
        Public Property X As Integer
        Public Property Y As Integer
        Public Property BackColor As Color
        Public Property ForeColor As Color

        Public Property Text(ByVal row As Integer, ByVal column As Integer) As String
            Get
                Return _text(row, column)
            End Get
            Set(ByVal value As String)
                _text(row, column) = value
            End Set
        End Property

        Public Property Color(ByVal row As Integer, ByVal column As Integer) As Color
            Get
                Return _color(row, column)
            End Get
            Set(ByVal value As Color)
                _color(row, column) = value
            End Set
        End Property

        Public Property Justification(ByVal row As Integer, ByVal column As Integer) As TAJustification
            Get
                Return _justification(row, column)
            End Get
            Set(ByVal value As TAJustification)
                _justification(row, column) = value
            End Set
        End Property
    End Class

    ' PeAnnotation.Line: lines across the graph at X or Y axis values, one per index.
    Public Class PeLineAnnotation
        Private ReadOnly _xAxis As New PeValues(Of Single)
        Private ReadOnly _xAxisColor As New PeValues(Of Color)(System.Drawing.Color.Empty)
        Private ReadOnly _xAxisInFront As New PeValues(Of AnnotationInFront)
        Private ReadOnly _xAxisText As New PeValues(Of String)("")
        Private ReadOnly _xAxisType As New PeValues(Of LineAnnotationType)
        Private ReadOnly _yAxis As New PeValues(Of Single)
        Private ReadOnly _yAxisColor As New PeValues(Of Color)(System.Drawing.Color.Empty)
        Private ReadOnly _yAxisInFront As New PeValues(Of AnnotationInFront)
        Private ReadOnly _yAxisText As New PeValues(Of String)("")
        Private ReadOnly _yAxisType As New PeValues(Of LineAnnotationType)

        Public Property XAxis(ByVal index As Integer) As Single
            Get
                Return _xAxis(index)
            End Get
            Set(ByVal value As Single)
                _xAxis(index) = value
            End Set
        End Property

        Public Property XAxisColor(ByVal index As Integer) As Color
            Get
                Return _xAxisColor(index)
            End Get
            Set(ByVal value As Color)
                _xAxisColor(index) = value
            End Set
        End Property

        Public Property XAxisInFront(ByVal index As Integer) As AnnotationInFront
            Get
                Return _xAxisInFront(index)
            End Get
            Set(ByVal value As AnnotationInFront)
                _xAxisInFront(index) = value
            End Set
        End Property

        Public Property XAxisText(ByVal index As Integer) As String
            Get
                Return _xAxisText(index)
            End Get
            Set(ByVal value As String)
                _xAxisText(index) = value
            End Set
        End Property

        Public Property XAxisType(ByVal index As Integer) As LineAnnotationType
            Get
                Return _xAxisType(index)
            End Get
            Set(ByVal value As LineAnnotationType)
                _xAxisType(index) = value
            End Set
        End Property

        Public Property YAxis(ByVal index As Integer) As Single
            Get
                Return _yAxis(index)
            End Get
            Set(ByVal value As Single)
                _yAxis(index) = value
            End Set
        End Property

        Public Property YAxisColor(ByVal index As Integer) As Color
            Get
                Return _yAxisColor(index)
            End Get
            Set(ByVal value As Color)
                _yAxisColor(index) = value
            End Set
        End Property

        Public Property YAxisInFront(ByVal index As Integer) As AnnotationInFront
            Get
                Return _yAxisInFront(index)
            End Get
            Set(ByVal value As AnnotationInFront)
                _yAxisInFront(index) = value
            End Set
        End Property

        Public Property YAxisText(ByVal index As Integer) As String
            Get
                Return _yAxisText(index)
            End Get
            Set(ByVal value As String)
                _yAxisText(index) = value
            End Set
        End Property

        Public Property YAxisType(ByVal index As Integer) As LineAnnotationType
            Get
                Return _yAxisType(index)
            End Get
            Set(ByVal value As LineAnnotationType)
                _yAxisType(index) = value
            End Set
        End Property
    End Class

    ' PeColor: the chart's colours.
    Public Class PeColor
        Private ReadOnly _subsetColors As New PeValues(Of Color)(System.Drawing.Color.Empty)
        Private ReadOnly _pointColors As New PeValues(Of Color)(System.Drawing.Color.Empty)

        Public Property Desk As Color
        Public Property DeskGradientStyle As GradientStyle
        Public Property GraphBackground As Color
        Public Property GraphForeground As Color
        Public Property Text As Color
        Public Property XZBackColor As Color
        Public Property YBackColor As Color
        Public Property BitmapGradientMode As Boolean
        Public Property QuickStyle As QuickStyle
        Public Property ViewingStyle As ViewingStyle

        Public Property SubsetColors(ByVal subset As Integer) As Color
            Get
                Return _subsetColors(subset)
            End Get
            Set(ByVal value As Color)
                _subsetColors(subset) = value
            End Set
        End Property

        Public Property PointColors(ByVal subset As Integer, ByVal point As Integer) As Color
            Get
                Return _pointColors(subset, point)
            End Get
            Set(ByVal value As Color)
                _pointColors(subset, point) = value
            End Set
        End Property
    End Class

    ' PeConfigure: how the chart builds its image.
    Public Class PeConfigure
        Public Property AntiAliasGraphics As Boolean
        Public Property AntiAliasText As Boolean
        Public Property BorderTypes As TABorder
        Public Property CacheBmp As Boolean
        Public Property ImageAdjustBottom As Integer
        Public Property ImageAdjustLeft As Integer
        Public Property ImageAdjustRight As Integer
        Public Property PrepareImages As Boolean
        Public Property RenderEngine As RenderEngine
        Public Property TextShadows As TextShadows
    End Class

    ' PeData: the values, by subset and point.
    Public Class PeData
        Private ReadOnly _x As New PeValues(Of Double)
        Private ReadOnly _y As New PeValues(Of Double)
        Private ReadOnly _z As New PeValues(Of Double)

        Public Property Subsets As Integer
        Public Property Points As Integer
        Public Property Precision As DataPrecision

        Public Property X(ByVal subset As Integer, ByVal point As Integer) As Double
            Get
                Return _x(subset, point)
            End Get
            Set(ByVal value As Double)
                _x(subset, point) = value
            End Set
        End Property

        Public Property Y(ByVal subset As Integer, ByVal point As Integer) As Double
            Get
                Return _y(subset, point)
            End Get
            Set(ByVal value As Double)
                _y(subset, point) = value
            End Set
        End Property

        Public Property Z(ByVal subset As Integer, ByVal point As Integer) As Double
            Get
                Return _z(subset, point)
            End Get
            Set(ByVal value As Double)
                _z(subset, point) = value
            End Set
        End Property
    End Class

    ' PeFont (PeFonts on the pie chart): the fonts of the titles, labels and annotations.
    Public Class PeFont
        Public Property Fixed As Boolean
        Public Property FontSize As FontSize
        Public Property GraphAnnotationTextSize As Integer
        Public Property LineAnnotationTextSize As Integer
        Public Property SizeGlobalCntl As Double
        Public Property SizeTitleCntl As Double
        Public ReadOnly Property MainTitle As New PeFontItem
        Public ReadOnly Property SubTitle As New PeFontItem
        Public ReadOnly Property Label As New PeFontItem
    End Class

    ' PeFont.MainTitle, .SubTitle, .Label: one font.
    Public Class PeFontItem
        Public Property Font As String = ""
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
    End Class

    ' PeFunction: what the program asks the chart to do.
    Public Class PeFunction
        Private ReadOnly _chart As PeControlBase

        Friend Sub New(ByVal chart As PeControlBase)
            _chart = chart
        End Sub

        Public ReadOnly Property Dialog As New PeFunctionDialog

        ' The settings are taken in: the stand-in has no image to rebuild, so it only repaints
        ' its background.
        Public Sub Reinitialize()
            _chart.Invalidate()
        End Sub

        Public Sub ReinitializeResetImage()
            _chart.Invalidate()
        End Sub

        ''' <summary>
        ''' Width and height are ignored here, whereas in ProEssentials ResetImage resizes the
        ''' chart's image to them.
        ''' </summary>
        Public Sub ResetImage(ByVal width As Integer, ByVal height As Integer)
            _chart.Invalidate()
        End Sub

        ' Every setting, value and label goes back to its default.
        Public Sub Reset()
            _chart.ResetObjects()
            _chart.Invalidate()
        End Sub

        ' The area of the graph within the control: the stand-in lays nothing out around the
        ' graph, so it is the whole client area.
        Public Function GetRectGraph() As Rectangle
            Return _chart.ClientRectangle
        End Function
    End Class

    ' PeFunction.Dialog: the chart's own dialogs. The stand-in has no export dialog or popup menu
    ' to show.
    Public Class PeFunctionDialog

        Public Sub Export()
        End Sub

        Public Sub PopupMenu(ByVal x As Integer, ByVal y As Integer)
        End Sub
    End Class

    ' PeGrid: the grid, the axes' scale and their options.
    Public Class PeGrid
        Public Property InFront As Boolean
        Public Property LineControl As GridLineControl
        Public Property Style As GridStyle
        Public ReadOnly Property Configure As New PeGridConfigure
        Public ReadOnly Property [Option] As New PeGridOption
    End Class

    ' PeGrid.Configure: the axes' scale.
    Public Class PeGridConfigure
        Public Property AltFreqThreshold As Integer
        Public Property AutoMinMaxPadding As Integer
        Public Property ManualMinX As Double
        Public Property ManualMaxX As Double
        Public Property ManualMinY As Double
        Public Property ManualMaxY As Double
        Public Property ManualMinZ As Double
        Public Property ManualMaxZ As Single
        Public Property ManualScaleControlX As ManualScaleControl
        Public Property ManualScaleControlY As ManualScaleControl
        Public Property ManualScaleControlZ As ManualScaleControl
        Public Property ManualXAxisLine As Integer
        Public Property ManualYAxisLine As Integer
        Public Property ManualXAxisTicknLine As Boolean
        Public Property ManualYAxisTicknLine As Boolean
        Public Property ManualZAxisTicknLine As Boolean
        Public Property TargetPointsToTable As Integer
        Public Property YAxisWholeNumbers As Boolean
    End Class

    ' PeGrid.Option: which axes show and how.
    Public Class PeGridOption
        Public Property AxisFormatX As Boolean
        Public Property ForceRightYAxis As Boolean
        Public Property ForceTopXAxis As Boolean
        Public Property GridAspect As Integer
        Public Property MultiAxisStyle As MultiAxisStyle
        Public Property ShowXAxis As ShowAxis
        Public Property ShowYAxis As ShowAxis
        Public Property ShowRYAxis As ShowAxis
        Public Property ShowTXAxis As ShowAxis
        Public Property YAxisOnRight As Boolean
    End Class

    ' PeLegend: the legend of the subsets.
    Public Class PeLegend
        Private ReadOnly _subsetLineTypes As New PeValues(Of LineType)
        Private ReadOnly _subsetPointTypes As New PeValues(Of PointType)
        Private ReadOnly _subsetsToLegend As New PeValues(Of Integer)

        Public Property Show As Boolean
        Public Property Location As LegendLocation
        Public Property Style As LegendStyle
        Public Property SimpleLine As Boolean
        Public Property SimplePoint As Boolean

        Public Property SubsetLineTypes(ByVal subset As Integer) As LineType
            Get
                Return _subsetLineTypes(subset)
            End Get
            Set(ByVal value As LineType)
                _subsetLineTypes(subset) = value
            End Set
        End Property

        Public Property SubsetPointTypes(ByVal subset As Integer) As PointType
            Get
                Return _subsetPointTypes(subset)
            End Get
            Set(ByVal value As PointType)
                _subsetPointTypes(subset) = value
            End Set
        End Property

        Public Property SubsetsToLegend(ByVal index As Integer) As Integer
            Get
                Return _subsetsToLegend(index)
            End Get
            Set(ByVal value As Integer)
                _subsetsToLegend(index) = value
            End Set
        End Property
    End Class

    ' PePlot: how the data are plotted.
    Public Class PePlot
        ' The plotting method of the chart: the line, bar, scatter and 3-D charts each name their
        ' methods with their own enum, and the number is kept.
        Public Property Method As GraphPlottingMethod
        Public Property DataShadows As DataShadows
        Public Property PointSize As PointSize
        Public Property PolyMode As PolyMode
        Public Property Show3DShadow As Boolean
        Public ReadOnly Property Allow As New PePlotAllow
        Public ReadOnly Property [Option] As New PePlotOption
    End Class

    ' PePlot.Allow: the plotting methods that the user may choose.
    Public Class PePlotAllow
        Public Property Area As Boolean
        Public Property Bar As Boolean
        Public Property BestFitCurve As Boolean
        Public Property BestFitLine As Boolean
        Public Property Bubble As Boolean
        Public Property PointsPlusSpline As Boolean
        Public Property Spline As Boolean
    End Class

    ' PePlot.Option: plotting options.
    Public Class PePlotOption
        Public Property AllowDataLabels As AllowDataLabels
        Public Property BubbleSize As BubbleSize
        Public Property GradientBars As Integer
        Public Property GraphDataLabels As Boolean
        Public Property LineShadows As Boolean
        Public Property ZDistance As Single
    End Class

    ' PeSpecial: the chart's resolution and the handle by which Api reaches it.
    Public Class PeSpecial
        Private ReadOnly _chart As PeControlBase

        Friend Sub New(ByVal chart As PeControlBase)
            _chart = chart
        End Sub

        Public Property DpiX As Integer
        Public Property DpiY As Integer

        ' The chart's window handle: Api finds the chart again from it.
        Public ReadOnly Property HObject As IntPtr
            Get
                Return _chart.Handle
            End Get
        End Property

        ' The raw values that Api.PEvsetW set, by property number.
        Friend ReadOnly Property RawValues As New Dictionary(Of Integer, Single())
    End Class

    ' PeString: the titles and labels.
    Public Class PeString
        Private ReadOnly _pointLabels As New PeValues(Of String)("")
        Private ReadOnly _subsetLabels As New PeValues(Of String)("")
        Private ReadOnly _dataPointLabels As New PeValues(Of String)("")

        Public Property MainTitle As String = ""
        Public Property SubTitle As String = ""
        Public Property XAxisLabel As String = ""
        Public Property YAxisLabel As String = ""
        Public Property ZAxisLabel As String = ""
        Public Property RYAxisLabel As String = ""
        Public Property TXAxisLabel As String = ""
        Public Property TextShadows As TextShadows

        Public Property PointLabels(ByVal point As Integer) As String
            Get
                Return _pointLabels(point)
            End Get
            Set(ByVal value As String)
                _pointLabels(point) = value
            End Set
        End Property

        Public Property SubsetLabels(ByVal subset As Integer) As String
            Get
                Return _subsetLabels(subset)
            End Get
            Set(ByVal value As String)
                _subsetLabels(subset) = value
            End Set
        End Property

        Public Property DataPointLabels(ByVal subset As Integer, ByVal point As Integer) As String
            Get
                Return _dataPointLabels(subset, point)
            End Get
            Set(ByVal value As String)
                _dataPointLabels(subset, point) = value
            End Set
        End Property
    End Class

    ' PeTable: the data table shown with the graph.
    Public Class PeTable
        Public Property Show As GraphPlusTable
    End Class

    ' PeUserInterface: what the user may do with the chart.
    Public Class PeUserInterface
        Public Property AutoExplode As AutoExplode
        Public Property RotationDetail As RotationDetail
        Public ReadOnly Property Allow As New PeUserInterfaceAllow
        Public ReadOnly Property Cursor As New PeUserInterfaceCursor
        Public ReadOnly Property Dialog As New PeUserInterfaceDialog
        Public ReadOnly Property HotSpot As New PeUserInterfaceHotSpot
        Public ReadOnly Property Menu As New PeUserInterfaceMenu
        Public ReadOnly Property Scrollbar As New PeUserInterfaceScrollbar
    End Class

    ' PeUserInterface.Allow: the interactions allowed.
    Public Class PeUserInterfaceAllow
        Public Property Customization As Boolean
        Public Property FocalRect As Boolean
        Public Property Maximization As Boolean
        Public Property Popup As Boolean
        Public Property Rotation As Boolean
        Public Property UserInterface As AllowUserInterface
        Public Property Zooming As AllowZooming
        Public Property ZoomStyle As ZoomStyle
    End Class

    ' PeUserInterface.Cursor: the cursor and its prompt.
    Public Class PeUserInterfaceCursor
        Public Property MouseCursorControl As Boolean
        Public Property PromptLocation As CursorPromptLocation
        Public Property PromptStyle As CursorPromptStyle
        Public Property PromptTracking As Boolean
    End Class

    ' PeUserInterface.Dialog: the customization and export dialogs' settings.
    Public Class PeUserInterfaceDialog
        Public Property ExportTypeDef As ExportTypeDef
        Public Property MaxPointsToGraph As Integer
        Public Property Modal As Boolean
        Public Property PlotCustomization As Boolean
        Public Property RandomPointsToExport As Boolean
    End Class

    ' PeUserInterface.HotSpot: the parts of the chart that answer a click.
    Public Class PeUserInterfaceHotSpot
        Public Property Data As Boolean
        Public Property GraphAnnotation As Boolean
        Public Property GridNumberX As Boolean
        Public Property Point As Boolean
        Public Property Size As HotSpotSize
        Public Property Title As Boolean
    End Class

    ' PeUserInterface.Menu: the items of the chart's popup menu, its own and the program's.
    Public Class PeUserInterfaceMenu
        Private ReadOnly _customMenuText As New PeValues(Of String)("")
        Private ReadOnly _customMenu As New PeValues(Of Enums.CustomMenu)

        Public Property AnnotationControl As Boolean
        Public Property DataPrecision As MenuControl
        Public Property DataShadow As MenuControl
        Public Property GraphPlusTable As MenuControl
        Public Property GridLine As MenuControl
        Public Property IncludeDataLabels As MenuControl
        Public Property MarkDataPoints As MenuControl
        Public Property Maximize As MenuControl
        Public Property PlotMethod As MenuControl
        Public Property QuickStyle As MenuControl
        Public Property ShowAnnotations As MenuControl
        Public Property ShowLegend As MenuControl
        Public Property ShowTableAnnotations As MenuControl
        Public Property ViewingStyle As MenuControl

        ' The text of the program's menu item.
        Public Property CustomMenuText(ByVal menuIndex As Integer) As String
            Get
                Return _customMenuText(menuIndex)
            End Get
            Set(ByVal value As String)
                _customMenuText(menuIndex) = value
            End Set
        End Property

        ' The state of a program's menu item and its submenu items.
        Public Property CustomMenu(ByVal menuIndex As Integer, ByVal submenuIndex As Integer) As Enums.CustomMenu
            Get
                Return _customMenu(menuIndex, submenuIndex)
            End Get
            Set(ByVal value As Enums.CustomMenu)
                _customMenu(menuIndex, submenuIndex) = value
            End Set
        End Property
    End Class

    ' PeUserInterface.Scrollbar: scrolling and the 3-D view.
    Public Class PeUserInterfaceScrollbar
        Public Property DegreeOfRotation As Integer
        Public Property PointsToGraph As Integer
        Public Property ScrollingHorzZoom As Boolean
        Public Property ScrollingVertZoom As Boolean
        Public Property ViewingHeight As Integer
    End Class

End Namespace
