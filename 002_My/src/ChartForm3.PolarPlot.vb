' Builds a polar-style scatter chart on a ProEssentials chart control from rows returned by SQL
' queries, and resets shared application state when the form closes. Each query sets
' AppUtilities.CommandText, zeroes an output field, then calls an AppUtilities routine that writes
' its count back into that field, so the result is read from the field right after the call. Rows
' go from a DataTable into radii measured against the first row and onto angles of 18 degrees per
' point. The points are then normalized to about ±1 and passed to ChartHelpers.PlotScatterSeries.
' Per-point annotations and custom menu texts are layered on top afterward. State is shared
' through AppUtilities fields and through form fields such as _pointLabels, _displayCount and
' _annotationTexts.
Imports System.Data.SqlClient
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Resets the AppUtilities counters, flags and Labels slots 1 to 50 so that the next chart
    ''' opened from the main window starts from the same shared state, then gives control back to
    ''' the main window.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppUtilities.LevelIndex = 0 : AppUtilities.ActiveIndex = 0
        AppUtilities.IsTimedOut = False : AppUtilities.IsHighlighted = False : AppUtilities.IsStopped = False
        For _rowIndex = 1 To 50 : AppUtilities.Labels(_rowIndex) = String.Empty : Next
        ' Dispose comes first; the main window is then shown through My.Forms, not through this
        ' form.
        Dispose() : My.Forms.MainForm.Visible = True
        My.Forms.MainForm.ShowInTaskbar = True
    End Sub

    ''' <summary>
    ''' Reads point data with SQL queries, turns each row into a polar point and configures
    ''' PrimaryChart with points, annotations and menu texts. It returns without touching the chart
    ''' when the table check fails or the count query yields no rows.
    ''' </summary>
    Private Sub BuildPolarPlot()
        Dim tableFlag As Int16 : Dim xValues(), yValues() As Double : Dim frequencyTable As DataTable
        Dim chartWidth As Double = PrimaryChart.Width : Dim chartHeight As Double = PrimaryChart.Height
        Dim row As DataRow : Dim args() As Object : Dim copyBack() As Boolean
        Dim extraTable As DataTable : Dim minHeight As Double = chartWidth * 30 / 100
        ' When the chart is flatter than 30 percent of its width, the height used for the aspect
        ' ratio becomes 60 percent of the width; e.g. width 1000 and height 250: 250 < 300, so
        ' chartHeight becomes 600. chartHeight is used later only in the ratio chartHeight /
        ' chartWidth.
        If chartHeight < minHeight Then chartHeight = chartWidth * 60 / 100

        ' The sort and format box texts are stored in shared Labels slots 5 and 7, where other
        ' code reading AppUtilities can pick them up.
        AppUtilities.Labels(5) = SortBox.Text : AppUtilities.Labels(7) = FormatBox.Text
        SecondaryChart.Visible = False
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354066954) : AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) ' conta gli elementi del file: frequenze
        ' The export button is enabled only from 10 rows up; the decision is taken again with the
        ' second count, which replaces this one when the table check passes.
        If AppUtilities.FileSizeBytes >= 10 Then
            ExportButton.Enabled = True
        Else
            ExportButton.Enabled = False
        End If
        AppUtilities.StartIndex = 1 : AppUtilities.EndIndex = 0
        ' Arrays run 0 to 50, but points use indices 1 to _displayCount, so slot 0 is never
        ' plotted.
        ReDim xValues(50) : ReDim yValues(50)
        DragButton.Visible = True
        ' tableFlag starts at 0 as an Int16, so it becomes 1 only when the table check passes;
        ' otherwise only the default cursor is restored and the chart stays as it was.
        If AppUtilities.TableExists(EnvironmentProbe.GetText(-354052725)) Then tableFlag = 1
        If tableFlag < 1 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354067105) : AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' With no rows there is nothing to plot, so a warning naming Labels(4) is shown and
            ' the method exits before the chart is reset.
            If AppUtilities.FileSizeBytes <= 0 Then
                MsgBox(EnvironmentProbe.GetText(-354067230) + AppUtilities.Labels(4) + EnvironmentProbe.GetText(-354041183), MsgBoxStyle.Exclamation, EnvironmentProbe.GetText(-354033533))
                Exit Sub
            End If
            _displayCount = AppUtilities.FileSizeBytes
            If _displayCount >= 10 Then
                ExportButton.Enabled = True
            Else
                ExportButton.Enabled = False
            End If
            ' Slots 1 to 50 are cleared so that values from an earlier build with more points
            ' cannot remain in the arrays or labels.
            For _rowIndex = 1 To 50 : xValues(_rowIndex) = 0.0 : yValues(_rowIndex) = 0.0 : _pointLabels(_rowIndex) = String.Empty : Next
            Dim adapter As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            ' The column 5 value of the first row is kept in AppUtilities.OutputPath as the
            ' reference for every radius computed below.
            frequencyTable = New DataTable : adapter.Fill(frequencyTable) : AppUtilities.OutputPath = frequencyTable.Rows(0).Item(5)
            For _rowIndex = 1 To _displayCount
                ' Each point label comes from column 1, passed through a Strings member called
                ' late-bound by name; the row cell is rewritten only when the call reports the
                ' argument as changed by reference.
                row = frequencyTable.Rows(_rowIndex - 1) : args = New Object() {row.Item(1)} : copyBack = New Boolean() {True}
                _pointLabels(_rowIndex) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), args, Nothing, Nothing, copyBack))
                If copyBack(0) Then row.Item(1) = args(0)
                ' Radius = ref * (ref / value), which is ref squared divided by the row's column 5
                ' value, so larger values give shorter radii; e.g. ref 440 and value 880 give 440
                ' * 0.5 = 220. Row 1 is set straight to ref, the same result without dividing by
                ' its own value.
                xValues(_rowIndex) = AppUtilities.OutputPath * (AppUtilities.OutputPath / frequencyTable.Rows(_rowIndex - 1).Item(5)) : If _rowIndex = 1 Then xValues(_rowIndex) = AppUtilities.OutputPath
            Next : _maxAbsX = -999999.0 : _maxAbsY = -999999.0 : _pointIndex = 1
            ' Point k sits at 18 * k degrees, so points 1 to 20 go once round the circle (k = 5 is
            ' 90 degrees, k = 20 is 360) and later points land on the same angles again.
            ' _lineSpacing keeps the radius because xValues is overwritten with the cosine part
            ' before the sine part is computed. _pointIndex moves in step with _columnIndex.
            For _columnIndex = 1 To _displayCount : _lineSpacing = xValues(_pointIndex)
                ' Math.Cos and Math.Sin take radians, so the angle of 18*k degrees for point k
                ' is converted to radians first.
                xValues(_pointIndex) = xValues(_pointIndex) * Math.Cos(_columnIndex * 18 * Math.PI / 180)
                yValues(_pointIndex) = _lineSpacing * Math.Sin(_columnIndex * 18 * Math.PI / 180)
                ' The -999999 starting maxima let the first nonzero magnitude win. Exact zeros are
                ' skipped so that they cannot become a divisor. Both maxima are taken before the
                ' 0.03 replacement and before the aspect scaling.
                If xValues(_pointIndex) <> 0 Then If Math.Abs(xValues(_pointIndex)) > _maxAbsX Then _maxAbsX = Math.Abs(xValues(_pointIndex))
                If Math.Abs(yValues(_pointIndex)) <> 0 Then If Math.Abs(yValues(_pointIndex)) > _maxAbsY Then _maxAbsY = Math.Abs(yValues(_pointIndex))
                ' Exact zeros become 0.03 after the maxima are taken, so they never change the
                ' divisors; e.g. a zero radius yields x = y = 0.03 before scaling.
                If xValues(_pointIndex) = 0 Then xValues(_pointIndex) = 0.03
                If yValues(_pointIndex) = 0 Then yValues(_pointIndex) = 0.03
                ' x is scaled by height / width after _maxAbsX was taken from the unscaled values,
                ' so after normalization the widest x reaches the ratio rather than 1. For
                ' example, a ratio of 0.6 with a largest |x| of 220 gives 220 * 0.6 / 220 = 0.6.
                xValues(_pointIndex) = xValues(_pointIndex) * (chartHeight / chartWidth) ' tra parentesi: quoziente di variazione schermo
                _pointIndex = _pointIndex + 1
            Next
            ' Both axes are divided by their largest magnitude while keeping the sign, so |y| is
            ' at most 1. The negative branch gives the same value as x / max for a positive max.
            For _rowIndex = 1 To _displayCount
                If xValues(_rowIndex) <> 0 Then
                    If xValues(_rowIndex) > 0 Then xValues(_rowIndex) = xValues(_rowIndex) / _maxAbsX
                    If xValues(_rowIndex) < 0 Then xValues(_rowIndex) = (Math.Abs(xValues(_rowIndex)) / Math.Abs(_maxAbsX)) * -1
                End If
                If yValues(_rowIndex) <> 0 Then
                    If yValues(_rowIndex) > 0 Then yValues(_rowIndex) = yValues(_rowIndex) / _maxAbsY
                    If yValues(_rowIndex) < 0 Then yValues(_rowIndex) = (Math.Abs(yValues(_rowIndex)) / Math.Abs(_maxAbsY)) * -1
                End If
            Next

            ' The chart is reinitialized and reset before the style setting and the series are
            ' applied, so settings from an earlier build do not carry over.
            PrimaryChart.PeFunction.Reinitialize() : PrimaryChart.PeFunction.ReinitializeResetImage()
            PrimaryChart.PeFunction.Reset()
            _firstPoint = 1 : _pointCount = _displayCount : Mode = EnvironmentProbe.GetText(-354061919)
            AppUtilities.ApplyStyleSetting(PrimaryChart)
            ' Points 1 to _pointCount go to ChartHelpers.PlotScatterSeries with their labels and a
            ' zero-filled 501-element array as the extra data argument.
            ChartHelpers.PlotScatterSeries(PrimaryChart, _pointLabels, xValues, yValues, New Double(500) {}, _pointCount, _firstPoint, Mode)

            PrimaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
            PrimaryChart.PeString.SubTitle = EnvironmentProbe.GetText(-354067317) + AppUtilities.Messages(218) + EnvironmentProbe.GetText(-354033111)
            PrimaryChart.PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512)
            PrimaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
            PrimaryChart.PeFont.SizeTitleCntl = 0.8
            ' A manual scale of -1.2 to 1.2 on both axes keeps the normalized points, at most 1 in
            ' magnitude, inside the plot with a 0.2 margin. It also keeps the same scale from one
            ' build to the next.
            PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
            PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
            PrimaryChart.PeGrid.Configure.ManualMaxX = 1.2
            PrimaryChart.PeGrid.Configure.ManualMinX = -1.2
            PrimaryChart.PeGrid.Configure.ManualMaxY = 1.2
            PrimaryChart.PeGrid.Configure.ManualMinY = -1.2
            PrimaryChart.PeGrid.Option.ShowRYAxis = CType(5, ShowAxis)
            PrimaryChart.PeGrid.Option.ShowTXAxis = CType(5, ShowAxis)
            PrimaryChart.PePlot.Option.BubbleSize = CType(2, BubbleSize)
            PrimaryChart.PeFont.FontSize = CType(0, FontSize)

            ' le parole:
            PrimaryChart.PeColor.BitmapGradientMode = True : PrimaryChart.PeColor.QuickStyle = CType(3, QuickStyle)
            ' This background is overwritten by the later Desk and GraphBackground assignments
            ' before the chart is refreshed.
            PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 224)
            PrimaryChart.PeAnnotation.Show = True : PrimaryChart.PeFont.GraphAnnotationTextSize = 110
            PrimaryChart.PeAnnotation.InFront = True
            PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
            _annotationIndex = 0 ' _annotationIndex controlla l'indice nella serie per le annotazioni

            ' Slots run from 0 to 5 * _displayCount, while each point uses four and the title one,
            ' so 4 * _displayCount + 1 are filled; e.g. 10 points fill 41 of 51. Only each point's
            ' text annotation, at index 4 * (r - 1) + 1, gets a nonempty entry.
            ReDim _annotationTexts((_displayCount * 5)) ' _annotationTexts serve solo ad identificare il tipo di annotazione nella serie
            ' Each point gets four annotations in a fixed order: a translucent blue one at the
            ' point, a bold black text label at the point, a red one at the point with no text and
            ' a red one at the origin. _annotationIndex advances by exactly four per point.
            For _rowIndex = 1 To _displayCount
                _annotationTexts(_annotationIndex) = String.Empty : PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex) ' primo punto
                PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 5
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(100, 0, 0, 255)
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(1, AnnotationInFront) : _annotationIndex = _annotationIndex + 1
                _annotationTexts(_annotationIndex) = _pointLabels(_rowIndex) : PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = _pointLabels(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(2, AnnotationInFront)
                PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 0.9
                PrimaryChart.PeAnnotation.Graph.Bold(_annotationIndex) = True
                _annotationIndex = _annotationIndex + 1
                _annotationTexts(_annotationIndex) = String.Empty : PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 42
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(1, AnnotationInFront)
                _annotationIndex = _annotationIndex + 1 : _annotationTexts(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0.0 : PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0.0
                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 184
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(1, AnnotationInFront)
                PrimaryChart.PePlot.Option.GraphDataLabels = False
                _annotationIndex = _annotationIndex + 1
            Next
            ' titolo grafico
            _annotationTexts(_annotationIndex) = String.Empty : PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0.0
            PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0.0
            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 255)
            PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = UCase(AppUtilities.Labels(4))
            PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
            PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 1.3
            PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(2, AnnotationInFront)
            PrimaryChart.PeConfigure.BorderTypes = CType(2, TABorder)
            PrimaryChart.PeColor.Text = Color.FromArgb(255, 0, 0, 0)

            ' Annotations can be clicked and moved by the user, while most built-in menu entries
            ' are hidden below.
            PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
            PrimaryChart.PeAnnotation.Graph.Moveable = True
            PrimaryChart.PeUserInterface.HotSpot.Data = True
            PrimaryChart.PeGrid.Option.AxisFormatX = False
            PrimaryChart.PeUserInterface.Menu.ShowTableAnnotations = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Allow.UserInterface = CType(1, AllowUserInterface)
            PrimaryChart.PeUserInterface.Allow.Popup = True
            PrimaryChart.PeUserInterface.Menu.DataShadow = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.DataPrecision = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.MarkDataPoints = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.ShowLegend = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.GridLine = CType(0, MenuControl)
            PrimaryChart.PeUserInterface.Menu.PlotMethod = CType(0, MenuControl)
            ' The annotation menu control switched on earlier is turned off here; this later
            ' assignment is the one in force at refresh.
            PrimaryChart.PeUserInterface.Menu.AnnotationControl = False
            PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
            PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
            ' The first custom menu text is a header followed by each plotted label, each joined
            ' with the separator text from EnvironmentProbe.
            _chartMenuText = AppUtilities.Messages(429) + EnvironmentProbe.GetText(-354032587) + LCase(AppUtilities.Messages(601))
            For _rowIndex = 1 To _displayCount : _chartMenuText = _chartMenuText + EnvironmentProbe.GetText(-354044570) + _pointLabels(_rowIndex) : Next
            ' Two counts decide the second menu text: _recordCountA comes from a scalar query and
            ' _recordCountB from a row count. Extra labels are listed only when A exceeds B.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354067309) : AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes) ' AppUtilities.TotalBytes esce indice del n corrente
            _recordCountA = AppUtilities.TotalBytes : AppUtilities.CommandText = EnvironmentProbe.GetText(-354067391) : AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) ' AppUtilities.FileSizeBytes esce il numero dei file
            _recordCountB = AppUtilities.FileSizeBytes
            If _recordCountA > _recordCountB Then
                _footerText = AppUtilities.Messages(1456) + EnvironmentProbe.GetText(-354032587) + LCase(AppUtilities.Messages(601))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354067411) : Dim extraAdapter As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                extraTable = New DataTable : extraAdapter.Fill(extraTable)
                For _rowIndex = 0 To extraTable.Rows.Count - 1
                    ' Extra labels are stored after the plotted ones in _pointLabels, and the loop
                    ' stops once _displayCount + _rowIndex passes 50; e.g. with 45 plotted points,
                    ' rows 0 to 5 are read and row 6 ends the loop.
                    If (_displayCount + _rowIndex) > 50 Then Exit For
                    row = extraTable.Rows(_rowIndex) : args = New Object() {row.Item(0)} : copyBack = New Boolean() {True}
                    _pointLabels(_displayCount + _rowIndex + 1) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), args, Nothing, Nothing, copyBack))
                    If copyBack(0) Then row.Item(0) = args(0)
                    _footerText = _footerText + EnvironmentProbe.GetText(-354044570) + _pointLabels(_displayCount + _rowIndex + 1)
                Next
            Else
                _footerText = AppUtilities.Messages(1456) + EnvironmentProbe.GetText(-354032587) + LCase(AppUtilities.Messages(601))
            End If
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = _chartMenuText
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(1) = _footerText
            ' The second custom menu item is given CustomMenu value 1 only in the branch where no
            ' extra labels were listed.
            If _recordCountA <= _recordCountB Then PrimaryChart.PeUserInterface.Menu.CustomMenu(1, 0) = CType(1, CustomMenu)
            ' _footerText is reused for the third menu text, built only from fixed messages and
            ' the separator.
            _footerText = AppUtilities.Messages(1550) : _footerText = _footerText + AppUtilities.Messages(953) + EnvironmentProbe.GetText(-354044570) + AppUtilities.Messages(744)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = _footerText
            PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
            PrimaryChart.PeGrid.Option.ShowXAxis = CType(5, ShowAxis) ' asse X
            PrimaryChart.PeGrid.Option.ShowYAxis = CType(5, ShowAxis) ' asse Y
            PrimaryChart.PePlot.Method = SGraphPlottingMethod.Line

            PrimaryChart.Refresh()
            ' The chart is shown only when IsTrialMode is already True. Because the flag is set to
            ' True at the end, the first completed build leaves PrimaryChart hidden and later
            ' builds show it, unless other code clears the flag.
            If AppUtilities.IsTrialMode = True Then
                PrimaryChart.Visible = True
            Else
                PrimaryChart.Visible = False
            End If
            ' When IsAnimated is set, white replaces the pale yellow desk and background, and a
            ' second refresh draws the change.
            If AppUtilities.IsAnimated = True Then
                PrimaryChart.PeColor.Desk = Color.White
                PrimaryChart.PeColor.GraphBackground = Color.White
                PrimaryChart.PeConfigure.BorderTypes = CType(2, TABorder)
                PrimaryChart.Refresh()
            End If
            AppUtilities.IsTrialMode = True
            ' These values mark a completed build; every early exit leaves EndIndex at the 0 set
            ' at the start.
            AppUtilities.EndIndex = 9 : AppUtilities.IsDiagnosticMode = True
        End If
        Return
    End Sub

End Class
