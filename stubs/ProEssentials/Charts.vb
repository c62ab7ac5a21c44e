' Stand-in for ProEssentials: the four chart controls, Pego (graph), Pesgo (scientific graph),
' Pe3do (3-D) and Pepco (pie). They are Windows Forms controls that keep every value the program
' sets in one shared object model (ObjectModel.vb) and offer the charts' events for the program's
' handlers. No chart is rendered: a chart paints only its background, in its desk colour once one
' is set, so there is no menu item, point, annotation or title to click and no event is raised.
Imports Gigasoft.ProEssentials.EventArg

Namespace Gigasoft.ProEssentials

    Public Class PeControlBase
        Inherits Control

        Public Event PeCustomMenu(ByVal sender As Object, ByVal e As CustomMenuEventArgs)
        Public Event PeDataHotSpot(ByVal sender As Object, ByVal e As DataHotSpotEventArgs)
        Public Event PePointHotSpot(ByVal sender As Object, ByVal e As PointHotSpotEventArgs)
        Public Event PeGraphAnnotHotSpot(ByVal sender As Object, ByVal e As GraphAnnotHotSpotEventArgs)
        Public Event PeGraphAnnotationMoved(ByVal sender As Object, ByVal e As GraphAnnotationMovedEventArgs)
        Public Event PeTitleHotSpot(ByVal sender As Object, ByVal e As TitleHotSpotEventArgs)
        Public Event PeGridNumber(ByVal sender As Object, ByVal e As GridNumberEventArgs)

        Private _peAnnotation As PeAnnotation
        Private _peColor As PeColor
        Private _peConfigure As PeConfigure
        Private _peData As PeData
        Private _peFont As PeFont
        Private _peFonts As PeFont
        Private _peFunction As PeFunction
        Private _peGrid As PeGrid
        Private _peLegend As PeLegend
        Private _pePlot As PePlot
        Private _peSpecial As PeSpecial
        Private _peString As PeString
        Private _peTable As PeTable
        Private _peUserInterface As PeUserInterface

        Public Sub New()
            ResetObjects()
        End Sub

        ' Every object of the model starts anew, with its defaults (PeFunction.Reset).
        Friend Sub ResetObjects()
            _peAnnotation = New PeAnnotation
            _peColor = New PeColor
            _peConfigure = New PeConfigure
            _peData = New PeData
            _peFont = New PeFont
            _peFonts = New PeFont
            _peFunction = New PeFunction(Me)
            _peGrid = New PeGrid
            _peLegend = New PeLegend
            _pePlot = New PePlot
            _peSpecial = New PeSpecial(Me)
            _peString = New PeString
            _peTable = New PeTable
            _peUserInterface = New PeUserInterface
        End Sub

        Public ReadOnly Property PeAnnotation As PeAnnotation
            Get
                Return _peAnnotation
            End Get
        End Property

        Public ReadOnly Property PeColor As PeColor
            Get
                Return _peColor
            End Get
        End Property

        Public ReadOnly Property PeConfigure As PeConfigure
            Get
                Return _peConfigure
            End Get
        End Property

        Public ReadOnly Property PeData As PeData
            Get
                Return _peData
            End Get
        End Property

        Public ReadOnly Property PeFont As PeFont
            Get
                Return _peFont
            End Get
        End Property

        ' The pie chart's fonts.
        Public ReadOnly Property PeFonts As PeFont
            Get
                Return _peFonts
            End Get
        End Property

        Public ReadOnly Property PeFunction As PeFunction
            Get
                Return _peFunction
            End Get
        End Property

        Public ReadOnly Property PeGrid As PeGrid
            Get
                Return _peGrid
            End Get
        End Property

        Public ReadOnly Property PeLegend As PeLegend
            Get
                Return _peLegend
            End Get
        End Property

        Public ReadOnly Property PePlot As PePlot
            Get
                Return _pePlot
            End Get
        End Property

        Public ReadOnly Property PeSpecial As PeSpecial
            Get
                Return _peSpecial
            End Get
        End Property

        Public ReadOnly Property PeString As PeString
            Get
                Return _peString
            End Get
        End Property

        Public ReadOnly Property PeTable As PeTable
            Get
                Return _peTable
            End Get
        End Property

        Public ReadOnly Property PeUserInterface As PeUserInterface
            Get
                Return _peUserInterface
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If _peColor.Desk.IsEmpty Then
                MyBase.OnPaintBackground(e)
            Else
                e.Graphics.Clear(_peColor.Desk)
            End If
        End Sub

    End Class

    ' The graph: lines, bars and areas over points.
    Public Class Pego
        Inherits PeControlBase
    End Class

    ' The scientific graph: points at X and Y values, scatter and bubble charts.
    Public Class Pesgo
        Inherits PeControlBase
    End Class

    ' The 3-D chart.
    Public Class Pe3do
        Inherits PeControlBase
    End Class

    ' The pie chart.
    Public Class Pepco
        Inherits PeControlBase
    End Class

End Namespace
