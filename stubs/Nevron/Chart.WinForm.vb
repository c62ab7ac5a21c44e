' Stand-in for the Nevron library: namespace Nevron.Chart.WinForm (the chart control). The
' control keeps the chart document that the program builds (panels, charts, legends, tools)
' and draws only its background: no chart renderer stands behind it.
Imports Nevron.Chart
Imports Nevron.Chart.Windows

Namespace Nevron.Chart.WinForm

    ''' <summary>A saved chart state read from a form's resources; the stand-in restores nothing from it.</summary>
    Public Class NState
    End Class

    ''' <summary>The charts among the document's panels (at any depth), in order.</summary>
    Public Class NChartCollection

        Private _panels As NChartElementCollection

        Friend Sub New(ByVal panels As NChartElementCollection)
            _panels = panels
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As NChart
            Get
                Return FindAll(Of NChart)(_panels)(index)
            End Get
        End Property

    End Class

    ''' <summary>The legends among the document's panels (at any depth), in order.</summary>
    Public Class NLegendCollection

        Private _panels As NChartElementCollection

        Friend Sub New(ByVal panels As NChartElementCollection)
            _panels = panels
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As NLegend
            Get
                Return FindAll(Of NLegend)(_panels)(index)
            End Get
        End Property

        ''' <summary>Removes every legend from the document.</summary>
        Public Sub Clear()
            RemoveAll(Of NLegend)(_panels)
        End Sub

    End Class

    Friend Module PanelSearch

        Friend Function FindAll(Of T As NDockPanel)(ByVal panels As NChartElementCollection) As List(Of T)
            Dim found As New List(Of T)
            For Each panel As NDockPanel In panels
                If TypeOf panel Is T Then found.Add(DirectCast(panel, T))
                found.AddRange(FindAll(Of T)(panel.ChildPanels))
            Next
            Return found
        End Function

        Friend Sub RemoveAll(Of T As NDockPanel)(ByVal panels As NChartElementCollection)
            panels.RemoveAll(Function(p) TypeOf p Is T)
            For Each panel As NDockPanel In panels
                RemoveAll(Of T)(panel.ChildPanels)
            Next
        End Sub

    End Module

    Public Class NChartLabels

        Private _panels As NChartElementCollection

        Friend Sub New(ByVal panels As NChartElementCollection)
            _panels = panels
        End Sub

        ''' <summary>Adds a title label docked above the other panels.</summary>
        Public Sub AddHeader(ByVal text As String)
            Dim header As New NLabel(text)
            header.ContentAlignment = ContentAlignment.BottomCenter
            _panels.Insert(0, header)
        End Sub

    End Class

    Public Class NController

        Public ReadOnly Property Selection As New List(Of NChart)

        Public ReadOnly Property Tools As New List(Of NTool)

    End Class

    ''' <summary>Saves a picture of the chart control to a file that the user picks.</summary>
    Public Class NImageExporter

        Private _owner As Control

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Public Sub ShowDialog()
            Using dialog As New SaveFileDialog()
                dialog.Filter = "PNG|*.png|JPEG|*.jpg|Bitmap|*.bmp"
                If dialog.ShowDialog(_owner.FindForm()) <> DialogResult.OK Then Exit Sub
                Using picture As New Bitmap(Math.Max(1, _owner.Width), Math.Max(1, _owner.Height))
                    _owner.DrawToBitmap(picture, New Rectangle(0, 0, picture.Width, picture.Height))
                    Select Case dialog.FilterIndex
                        Case 2
                            picture.Save(dialog.FileName, Imaging.ImageFormat.Jpeg)
                        Case 3
                            picture.Save(dialog.FileName, Imaging.ImageFormat.Bmp)
                        Case Else
                            picture.Save(dialog.FileName, Imaging.ImageFormat.Png)
                    End Select
                End Using
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' The chart control. Its document starts with one cartesian chart and one legend; Charts and
    ''' Legends find those among the panels.
    ''' </summary>
    Public Class NChartControl
        Inherits Control

        Private _document As New NChartDocument()
        Private _charts As NChartCollection
        Private _legends As NLegendCollection
        Private _labels As NChartLabels
        Private _imageExporter As NImageExporter

        Public Sub New()
            Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            _document.Panels.Add(New NCartesianChart())
            _document.Panels.Add(New NLegend())
            _charts = New NChartCollection(_document.Panels)
            _legends = New NLegendCollection(_document.Panels)
            _labels = New NChartLabels(_document.Panels)
            _imageExporter = New NImageExporter(Me)
        End Sub

        Public Property AutoRefresh As Boolean
        Public Property InputKeys As Keys()
        Public Property State As NState

        Public ReadOnly Property Document As NChartDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property Panels As NChartElementCollection
            Get
                Return _document.Panels
            End Get
        End Property

        Public ReadOnly Property Charts As NChartCollection
            Get
                Return _charts
            End Get
        End Property

        Public ReadOnly Property Legends As NLegendCollection
            Get
                Return _legends
            End Get
        End Property

        Public ReadOnly Property Labels As NChartLabels
            Get
                Return _labels
            End Get
        End Property

        Public ReadOnly Property Controller As New NController()

        Public ReadOnly Property ImageExporter As NImageExporter
            Get
                Return _imageExporter
            End Get
        End Property

        ''' <summary>What the chart shows at a point of the control: nothing is drawn, so no heat map cell is ever hit.</summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As NHitTestResult
            Return New NHitTestResult(-1, -1)
        End Function

    End Class

End Namespace
