Imports Syncfusion.XlsIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Microsoft.VisualBasic.FileIO
Imports Code7248.word_reader

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a radar for one word. It picks the word, checks that it exists, resolves it against
    ''' the dictionary, loads up to 20 neighbours and places them around a circle, with each radius
    ''' growing as the neighbour's value falls below the first row's. It then overlays labelled
    ''' annotations. When LevelIndex is 4 and BlueValue is not 1, it opens SimilarityForm afterwards
    ''' and, on result 622, reloads the grid and may call itself again.
    ''' </summary>
    Private Sub BuildChart2()
        '========================================================================================
        'SIMILARITY-CHANGE RADAR
        '========================================================================================
        Dim chartWidth As Double, chartHeight As Double
        Dim quasiValue As Object
        Dim queryValue As Double
        Dim pointValue As Single
        Dim similaritiesText As String, changesText As String
        Dim rowCount, pointTotal, annotationCount As Integer
        Dim word As String
        Dim pointIndex As Integer
        Dim dictionaryTable, neighborsTable, reloadedTable As DataTable
        Dim xValues(), yValues() As Double
        Dim maxX, maxY As Single

        chartWidth = PrimaryChart.Width
        chartHeight = PrimaryChart.Height
        ' This is set before any early exit, so IsReady is True even when nothing is drawn.
        IsReady = True

        ' An empty Labels(4) falls back to the first cell of the grid's current row. If that is
        ' also empty, the method ends at ChartDone.
        If AppUtilities.Labels(4) = String.Empty Then
            AppUtilities.Labels(4) = ResultsGrid.CurrentRow.Cells(0).Value.ToString
        End If

        If AppUtilities.Labels(4) = String.Empty Then GoTo ChartDone
        Cursor.Current = Cursors.WaitCursor

        word = AppUtilities.Labels(4)
        ' Code 622 comes from the split-dialog path below, which stores the word in Labels(10)
        ' before calling this method again. The code is reset here, so only that one call takes
        ' its word from Labels(10).
        If AppUtilities.LastErrorCode = 622 Then
            word = AppUtilities.Labels(10)
            AppUtilities.LastErrorCode = 0
        End If

        AppUtilities.CommandText = pk(31) & word & pk(30)
        ' TotalBytes is zeroed and then read back as the row count that CountRows gives. Fewer
        ' than one row means the word is unknown, so the user is told and the chart is reset.
        AppUtilities.TotalBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
        rowCount = AppUtilities.TotalBytes

        If rowCount < 1 Then
            MsgBox(pk(36) & UCase(word) & AppUtilities.Messages(1324))
            Call InitializeChart2()
            Cursor.Current = Cursors.Default
            GoTo ChartDone
        End If

        AppUtilities.CommandText = pk(21) & word & pk(8)
        queryValue = 0
        ' This follows the same pattern with queryValue: a result of zero ends the method without
        ' drawing.
        AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, queryValue)
        quasiValue = queryValue

        If quasiValue = 0 Then GoTo ChartDone

        ' Labels(4) is cleared so the loop below keeps only the first dictionary row whose
        ' lowercased text starts with word. For example, "cas" matches "casa" if that row comes
        ' before "casale". The matched row's pk(38) column then replaces word.
        AppUtilities.Labels(4) = String.Empty
        AppUtilities.CommandText = pk(29)
        dictionaryTable = AppUtilities.FillDataTable(AppUtilities.CommandText) 'DICTIONARY

        rowCount = dictionaryTable.Rows.Count
        For _rowIndex = 0 To dictionaryTable.Rows.Count - 1
            If Strings.Left(LCase(dictionaryTable.Rows(_rowIndex).Item(0)), Len(word)) = word And AppUtilities.Labels(4) = String.Empty Then
                word = dictionaryTable.Rows(_rowIndex).Item(pk(38))
                AppUtilities.Labels(4) = word
            End If
        Next

        ' If no dictionary row starts with the word, the word is kept as typed.
        If AppUtilities.Labels(4) = String.Empty Then AppUtilities.Labels(4) = word

        AppUtilities.CommandText = pk(32) & word & pk(1) & word & pk(2) & word & pk(4) & word & pk(14)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        pointTotal = AppUtilities.FileSizeBytes

        ' Only slots 1 to 20 are filled, and slot 0 stays zero. Array.Clear needs _pointLabels to
        ' hold at least 501 entries.
        ReDim xValues(50) : ReDim yValues(50)
        Dim extraValues(500) As Double
        Array.Clear(_pointLabels, 0, 501)
        AppUtilities.CommandText = pk(32) & word & pk(1) & word & pk(3) & word & pk(6) & word & pk(5) & word & pk(14)
        neighborsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The row count of this second query replaces the count from CountRows above. The cap of
        ' 20 matches the 18-degree step below, since 20 × 18 = 360, one full turn.
        pointTotal = neighborsTable.Rows.Count
        If pointTotal > 20 Then pointTotal = 20
        ' Row 0's second column is the reference value r, and each radius is r × r / value. A row
        ' with half the reference sits twice as far out: r = 0.8 and value 0.4 give 1.6. Row 0
        ' gives r, and the second row (slot 2) is forced to r.
        AppUtilities.OutputPath = neighborsTable.Rows(0).Item(1)

        For _rowIndex = 0 To pointTotal - 1
            _pointLabels(_rowIndex + 1) = LCase(neighborsTable.Rows(_rowIndex).Item(0))
            xValues(_rowIndex + 1) = CType(AppUtilities.OutputPath, Double) * (CType(AppUtilities.OutputPath, Double) / neighborsTable.Rows(_rowIndex).Item(1))
            If _rowIndex = 1 Then xValues(_rowIndex + 1) = CType(AppUtilities.OutputPath, Double)
        Next

        maxX = -999999 : maxY = -999999 : pointIndex = 1
        For _columnIndex = 1 To pointTotal
            ' pointValue keeps the radius because xValues is overwritten with the cosine before
            ' the sine is taken. Point k lies at k × 18 degrees, so point 5 is at 90 degrees and
            ' point 20 is back at 0.
            pointValue = xValues(pointIndex)    'Drawing in Polar Coordinates
            xValues(pointIndex) = xValues(pointIndex) * Math.Cos(_columnIndex * 18 * Math.PI / 180)
            yValues(pointIndex) = pointValue * Math.Sin(_columnIndex * 18 * Math.PI / 180)

            ' maxX and maxY come from absolute values taken before the 0.03 substitution and
            ' before the aspect scaling below.
            If Not xValues(pointIndex) = 0 Then
                If Math.Abs(xValues(pointIndex)) > maxX Then maxX = Math.Abs(xValues(pointIndex))
            End If

            If Not Math.Abs(yValues(pointIndex)) = 0 Then
                If Math.Abs(yValues(pointIndex)) > maxY Then maxY = Math.Abs(yValues(pointIndex))
            End If

            ' Exact zeros become 0.03, so the normalisation loop below still rescales them like
            ' other points.
            If xValues(pointIndex) = 0 Then xValues(pointIndex) = 0.03
            If yValues(pointIndex) = 0 Then yValues(pointIndex) = 0.03
            ' x is multiplied by height/width after maxX was recorded, so after normalisation the
            ' widest point reaches height/width instead of 1. A 600×800 chart gives ±0.75 across
            ' and ±1 up and down.
            xValues(pointIndex) = xValues(pointIndex) * (chartHeight / chartWidth)
            pointIndex += 1
        Next
        ' Each coordinate is divided by the largest absolute value on its axis and keeps its sign,
        ' so the y values fall within ±1 and the x values within ±(height/width).
        For _rowIndex = 1 To pointTotal
            If Not xValues(_rowIndex) = 0 Then
                If xValues(_rowIndex) > 0 Then xValues(_rowIndex) = xValues(_rowIndex) / maxX
                If xValues(_rowIndex) < 0 Then xValues(_rowIndex) = Math.Abs(xValues(_rowIndex)) / Math.Abs(maxX) * -1
            End If
            If Not yValues(_rowIndex) = 0 Then
                If yValues(_rowIndex) > 0 Then yValues(_rowIndex) = yValues(_rowIndex) / maxY
                If yValues(_rowIndex) < 0 Then yValues(_rowIndex) = Math.Abs(yValues(_rowIndex)) / Math.Abs(maxY) * -1
            End If
        Next

        ' The chart is cleared before PlotLabeledPoints receives the labels, the coordinates and
        ' _pointCount.
        PrimaryChart.PeFunction.Reinitialize()
        PrimaryChart.PeFunction.ReinitializeResetImage()
        PrimaryChart.PeFunction.Reset()
        Dim chartOption As Short = 1
        _pointCount = pointTotal
        Mode = "f36"

        AppUtilities.ApplyStyleSetting(PrimaryChart)
        ChartHelpers.PlotLabeledPoints(PrimaryChart, _pointLabels, xValues, yValues, extraValues, _pointCount, chartOption, Mode)

        ' Fixed limits of ±1.2 leave a margin around the normalised points, whatever the data.
        Me.PrimaryChart.PeGrid.Configure.ManualScaleControlX = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
        Me.PrimaryChart.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax

        Me.PrimaryChart.PeGrid.Configure.ManualMaxX = 1.2
        Me.PrimaryChart.PeGrid.Configure.ManualMinX = -1.2
        Me.PrimaryChart.PeGrid.Configure.ManualMaxY = 1.2
        Me.PrimaryChart.PeGrid.Configure.ManualMinY = -1.2

        Me.PrimaryChart.PeGrid.Option.ShowRYAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly
        Me.PrimaryChart.PeGrid.Option.ShowTXAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly

        similaritiesText = UCase(AppUtilities.Messages(1540)) 'similarities
        changesText = UCase(AppUtilities.Messages(1541)) 'changes

        Me.PrimaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
        ' A BlueValue of 1 selects the longer subtitle and also skips the split dialog further
        ' down.
        If AppUtilities.BlueValue = 1 Then
            Me.PrimaryChart.PeString.SubTitle = pk(60) & AppUtilities.Messages(218) & pk(14) & AppUtilities.Messages(1115) & pk(14) & UCase(AppUtilities.Messages(801))
        Else
            Me.PrimaryChart.PeString.SubTitle = pk(60) & AppUtilities.Messages(218) & pk(14) & AppUtilities.Messages(1314)
        End If

        ' SortColumn values 1 to 5 append their caption, and any other value leaves the subtitle
        ' unchanged.
        Select Case AppUtilities.SortColumn
            Case 1 : Me.PrimaryChart.PeString.SubTitle += pk(54) & UCase(AppUtilities.Messages(328)) & pk(13)
            Case 2 : Me.PrimaryChart.PeString.SubTitle += pk(54) & UCase(AppUtilities.Messages(364)) & pk(13)
            Case 3 : Me.PrimaryChart.PeString.SubTitle += pk(54) & UCase(AppUtilities.Messages(602)) & pk(13)
            Case 4 : Me.PrimaryChart.PeString.SubTitle += pk(54) & similaritiesText & pk(13)
            Case 5 : Me.PrimaryChart.PeString.SubTitle += pk(54) & changesText & pk(13)
        End Select

        Me.PrimaryChart.PeFont.SubTitle.Font = pk(65)
        Me.PrimaryChart.PeFont.SubTitle.Bold = False
        Me.PrimaryChart.PeFont.MainTitle.Font = pk(65)
        Me.PrimaryChart.PeFont.SizeTitleCntl = 0.8
        Me.PrimaryChart.PeFont.MainTitle.Bold = True
        Me.PrimaryChart.PeGrid.Option.ShowRYAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly
        Me.PrimaryChart.PeGrid.Option.ShowTXAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly

        ' Reinitialize runs again once the titles and fonts have been set.
        Me.PrimaryChart.PeFunction.Reinitialize()
        Me.PrimaryChart.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Small
        Me.PrimaryChart.PeColor.BitmapGradientMode = True
        Me.PrimaryChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.LightNoBorder

        ' The background is light yellow here, and IsAnimated switches it to white below.
        Me.PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 224)
        Me.PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 224)

        Me.PrimaryChart.PeAnnotation.Show = True
        Me.PrimaryChart.PeFont.GraphAnnotationTextSize = 110
        Me.PrimaryChart.PeAnnotation.InFront = True

        Me.PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        Me.PrimaryChart.Visible = True
        _annotationIndex = 0

        ' Each point takes four annotation slots: a marker, a label, a second marker and one at
        ' the origin. pointTotal × 5 therefore leaves spare room. With 20 points, slots 0 to 79
        ' are used and slot 80 takes the centre word.
        annotationCount = pointTotal * 5
        ReDim _annotationTexts(annotationCount)
        For _rowIndex = 1 To pointTotal
            _annotationTexts(_annotationIndex) = String.Empty
            ' _annotationIndex advances before each later slot, so point k (counting from 1)
            ' starts at slot 4 × (k − 1). The first three slots share the point's normalised
            ' position.
            Me.PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex) : Me.PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
            Me.PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 5
            Me.PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(100, 0, 0, 255)
            Me.PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1

            _annotationIndex += 1 : _annotationTexts(_annotationIndex) = _pointLabels(_rowIndex)
            Me.PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex) : Me.PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
            Me.PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
            Me.PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 0)   'BLACK FONT
            Me.PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = _pointLabels(_rowIndex)
            Me.PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 2
            Me.PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 0.9
            Me.PrimaryChart.PeAnnotation.Graph.Bold(_annotationIndex) = True

            _annotationIndex += 1 : _annotationTexts(_annotationIndex) = String.Empty
            Me.PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(_rowIndex) : Me.PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(_rowIndex)
            Me.PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 41
            Me.PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)   'RED
            Me.PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
            Me.PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1

            _annotationIndex += 1 : _annotationTexts(_annotationIndex) = String.Empty
            ' The fourth slot of every point sits at the origin, the centre of the radar.
            Me.PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0 : Me.PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0
            Me.PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 184
            Me.PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)
            Me.PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
            Me.PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
            Me.PrimaryChart.PeAnnotation.Show = True
            Me.PrimaryChart.PePlot.Option.GraphDataLabels = False
            _annotationIndex += 1 : _annotationTexts(_annotationIndex) = String.Empty
        Next

        ' After the loop, _annotationIndex is 4 × pointTotal, the first free slot. It holds the
        ' resolved word at the centre in larger text.
        _annotationTexts(_annotationIndex) = String.Empty
        Me.PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0
        Me.PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0
        Me.PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
        Me.PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 255)
        Me.PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = UCase(AppUtilities.Labels(4))
        Me.PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        Me.PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 1.3
        Me.PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 2

        Me.PrimaryChart.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.DropShadow
        Me.PrimaryChart.PeColor.Text = Color.FromArgb(255, 0, 0, 0)
        Me.PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
        Me.PrimaryChart.PeAnnotation.Graph.Moveable = True

        Me.PrimaryChart.PeUserInterface.HotSpot.Data = True
        Me.PrimaryChart.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large
        Me.PrimaryChart.PeUserInterface.Menu.ShowAnnotations = Gigasoft.ProEssentials.Enums.MenuControl.Hide

        Me.PrimaryChart.Visible = True
        Me.ExportButton.Enabled = True

        Me.PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        Me.PrimaryChart.PeUserInterface.Menu.DataShadow = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Menu.DataPrecision = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Menu.MarkDataPoints = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Menu.ShowLegend = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Menu.GridLine = Gigasoft.ProEssentials.Enums.MenuControl.Hide
        Me.PrimaryChart.PeUserInterface.Cursor.PromptTracking = False

        Me.PrimaryChart.PeGrid.Option.ShowXAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly
        Me.PrimaryChart.PeGrid.Option.ShowYAxis = Gigasoft.ProEssentials.Enums.ShowAxis.LabelOnly

        ' With IsAnimated the background becomes white. The same settings are applied again after
        ' the split-dialog block.
        If AppUtilities.IsAnimated Then Me.PrimaryChart.PeColor.Desk = Color.White : Me.PrimaryChart.PeColor.GraphBackground = Color.White : Me.PrimaryChart.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.DropShadow
        Me.PrimaryChart.Refresh() : Me.PrimaryChart.Visible = True
        Me.ExportButton.Enabled = True
        Cursor.Current = Cursors.Default
        ' EndIndex and StartIndex are set once the chart is shown and before the optional split
        ' dialog.
        AppUtilities.EndIndex = 99 : AppUtilities.StartIndex = 1

        Cursor.Current = Cursors.WaitCursor
        ' Labels(10) carries the resolved word into SimilarityForm and into the repeated call made
        ' on code 622.
        If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue <> 1 Then
            AppUtilities.Labels(8) = pk(66)    'SUBDIVIDE WORD LIST
            AppUtilities.Labels(10) = AppUtilities.Labels(4)

            If AppUtilities.Labels(10) = String.Empty Then GoTo ChartDone

            Dim splitDialog As New SimilarityForm
            splitDialog.ShowDialog()
            ' Result 622 reloads the grid from a new query.
            If AppUtilities.LastErrorCode = 622 Then

                AppUtilities.CommandText = pk(67)    'RELOAD DICTIONARY
                reloadedTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                Me.ResultsGrid.DataSource = Nothing : Me.ResultsGrid.Rows.Clear()
                Me.ResultsGrid.DataSource = reloadedTable

                ' The columns take 75% and 20% of the grid width, so an 800-pixel grid gives 600
                ' and 160.
                Me.ResultsGrid.Columns(0).Width = Me.ResultsGrid.Width * 75 / 100
                Me.ResultsGrid.Columns(1).Width = Me.ResultsGrid.Width * 20 / 100
                Me.ResultsGrid.Columns(0).ReadOnly = True
                Me.ResultsGrid.Columns(1).ReadOnly = True
                Me.ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Me.ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.ResultsGrid.Cursor = Cursors.Hand
                ' A ConnectFailureCode of 98 copies Labels(12) into Labels(6) and rebuilds this
                ' chart. Any other value passes FormatBox to HandleActionClick.
                If AppUtilities.ConnectFailureCode = 98 Then
                    AppUtilities.Labels(6) = AppUtilities.Labels(12)
                    BuildChart2()
                Else
                    HandleActionClick(FormatBox, New EventArgs())
                End If
            End If
            ' This runs whether or not the dialog returned 622. Labels(6) takes Labels(12) before
            ' Labels(12) is cleared, so the order of these assignments matters.
            AppUtilities.Labels(10) = String.Empty : AppUtilities.Labels(6) = AppUtilities.Labels(12) : AppUtilities.Labels(12) = String.Empty
            AppUtilities.Labels(11) = String.Empty : AppUtilities.Labels(8) = String.Empty
        End If

        If AppUtilities.IsAnimated Then Me.PrimaryChart.PeColor.Desk = Color.White : Me.PrimaryChart.PeColor.GraphBackground = Color.White : Me.PrimaryChart.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.DropShadow
        Cursor.Current = Cursors.Default

ChartDone:
    End Sub

    ''' <summary>
    ''' Acts only in trial mode with the chart visible. It then calls RunConditionalUpdate,
    ''' QueueNewPair and InitializeChart2 in that order.
    ''' </summary>
    Private Sub SaveVisibleSettings(ByVal sender As Object, ByVal e As EventArgs) Handles ColumnBox.SelectedIndexChanged, PageSizeBox.SelectedIndexChanged
        If Not AppUtilities.IsTrialMode Then Exit Sub
        If Not Me.PrimaryChart.Visible Then Exit Sub
        AppUtilities.RunConditionalUpdate("www.gigasoft.com")
        QueueNewPair() : InitializeChart2()
    End Sub

    ''' <summary>
    ''' Takes the same steps as SaveVisibleSettings but has no Handles clause, so it runs only where
    ''' it is attached with AddHandler or called directly.
    ''' </summary>
    Private Sub SaveVisibleSettingsAgain(ByVal sender As Object, ByVal e As EventArgs)
        If Not AppUtilities.IsTrialMode Then Exit Sub
        If Not Me.PrimaryChart.Visible Then Exit Sub
        AppUtilities.RunConditionalUpdate("www.gigasoft.com")
        QueueNewPair() : InitializeChart2()
    End Sub

End Class
