' Builds a scatter-style chart of two chosen groups on the form's ProEssentials graph sheet. It
' first checks the group numbers typed into two combo boxes and runs a chain of AppUtilities
' commands that prepare and fill working tables. Next it finds, for each row, the column holding
' its largest value and writes the results back. It then loads one subset per file index, either
' as data points or as annotations whose font size grows with frequency, and sets scale, styling,
' titles and custom menus. AppUtilities.CommandText is reused by every step, and
' AppUtilities.FileSizeBytes holds the point count first and a row count later. Every table is
' written before a later step reads it, so the order of the steps matters.
Imports Gigasoft.ProEssentials.Enums

Partial Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole chart on each call. The graph sheet is reset and refilled, so no state
    ''' from an earlier chart survives.
    ''' </summary>
    Private Sub BuildChart()
        Dim red, green, blue As Short, menuCaption As String
        Dim groupCount, rowCount, pointCount, colorRange, column, subsetRows, annotationIndex, point As Integer
        Dim hasFirstTable, hasSecondTable, bestColumn, typeIndex As Short
        Dim firstMenuText, secondMenuText, thirdMenuText, tableName, emptyLabel As String
        Dim zValues() As Double, pointTypes() As Short
        Dim cellValue, maxX, minX, maxY, minY, maxZ, minZ As Single
        Dim maxFrequency, minFrequency, fontScale As Double
        Dim sourceTable, copyTable, trainingTable, resultTable, frequencyTable, totalsTable As System.Data.DataTable
        Dim pointsTable, rangeTable, subsetTable, couplesTable As System.Data.DataTable
        Dim newRow As System.Data.DataRow
        ' The panel and grid are hidden before the early exit below, so they end up hidden even
        ' when no chart is rebuilt.
        GetInfoPanel().Visible = False
        GetDataGridView1().Visible = False
        ' Skips the rebuild when the chart is not marked dirty and Labels(7) already holds text.
        If AppUtilities.IsDirty = False AndAlso AppUtilities.Labels(7) <> String.Empty Then Exit Sub
        GetInfoPanel().Visible = False
        ' The group count is the upper bound for both group numbers checked below.
        groupCount = AppUtilities.ZoomLevel
        Dim firstGroup, secondGroup As Integer
        ' NumberStyles.None accepts only bare digits, with no sign, decimal point or group
        ' separator. With a group count of 5, "3" passes, while "+3", "3.0", "0" and "6" are
        ' rejected, the last two by the range test.
        If Not Integer.TryParse(Trim(GetComboBox7().Text), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, firstGroup) OrElse firstGroup < 1 OrElse firstGroup > groupCount Then
            ' On bad input the method shows a message, puts focus back on the box at fault and
            ' calls FileClose(2). It then leaves before any command runs.
            MsgBox(AppUtilities.Messages(835)) : GetComboBox7().Focus() : FileClose(2) : Exit Sub
        ElseIf Not Integer.TryParse(Trim(GetComboBox8().Text), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, secondGroup) OrElse secondGroup < 1 OrElse secondGroup > groupCount Then
            MsgBox(AppUtilities.Messages(919)) : GetComboBox8().Focus() : FileClose(2) : Exit Sub
        End If
        ' Clears the statistics state and both graph images before any new data is produced.
        Statistics.Initialize()
        GetGraphSheet().PeFunction.Reinitialize()
        GetGraphSheet().PeFunction.ReinitializeResetImage()
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354400611)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' RunConditionalUpdate is called with one table name, then the existence of a second name
        ' sets a 0/1 flag. The same pattern repeats for the second flag.
        tableName = EnvironmentProbe.GetText(-354041315)
        AppUtilities.RunConditionalUpdate(tableName)
        hasFirstTable = 0
        tableName = EnvironmentProbe.GetText(-354041672)
        If AppUtilities.TableExists(tableName) Then hasFirstTable = 1
        tableName = EnvironmentProbe.GetText(-354041298)
        AppUtilities.RunConditionalUpdate(tableName)
        hasSecondTable = 0
        tableName = EnvironmentProbe.GetText(-354041272)
        If AppUtilities.TableExists(tableName) Then hasSecondTable = 1
        ' The trimmed combo box texts, already checked to be plain digits, are joined between
        ' fixed text pieces to build the command.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354399806) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354399975) &
            Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354400059)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' Runs only for the chart title held in Messages(1248). IsLocked and the second-table flag
        ' together pick one of four queries.
        If GetTitleLabel().Text = AppUtilities.Messages(1248) Then
            If AppUtilities.IsLocked Then
                If hasSecondTable = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354044829) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354044378)
            Else
                If hasSecondTable = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354044045) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354043512)
            End If
            ' Copies the first two columns of the query result into a new two-column table. The
            ' loop is 1-based, so each row is read at _rowIndex - 1. An empty result gives an
            ' empty copy.
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = sourceTable.Rows.Count
            copyTable = New System.Data.DataTable
            copyTable.Columns.Add(EnvironmentProbe.GetText(-354028207))
            copyTable.Columns.Add(EnvironmentProbe.GetText(-354028210))
            For _rowIndex = 1 To rowCount
                newRow = copyTable.NewRow
                newRow(EnvironmentProbe.GetText(-354028207)) = sourceTable.Rows(_rowIndex - 1)(0)
                newRow(EnvironmentProbe.GetText(-354028210)) = sourceTable.Rows(_rowIndex - 1)(1)
                copyTable.Rows.Add(newRow)
            Next
            ' The bulk copy targets the same table name passed to RunConditionalUpdate above, so
            ' that table is prepared before it is filled.
            AppUtilities.BulkCopyValue(copyTable, EnvironmentProbe.GetText(-354041298))
            sourceTable.Dispose() : copyTable.Dispose()
        End If
        ' IsLocked chooses between two parallel sets of command texts, and the first-table flag
        ' chooses between a single combined command and a base command. Under the Messages(1248)
        ' title, that base command is followed by a second one that depends on the second-table
        ' flag.
        If AppUtilities.IsLocked Then
            If Not hasFirstTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354039154) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                    Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354039198) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                    Trim(GetComboBox8().Text)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354038369) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                    Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354038432)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' And, unlike AndAlso, evaluates both sides, so the title label is read even when
                ' the flag is 0.
                If hasSecondTable = 1 And GetTitleLabel().Text = AppUtilities.Messages(1248) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354042146) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354038626) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354042232) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354042293) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                        Trim(GetComboBox8().Text)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ElseIf GetTitleLabel().Text = AppUtilities.Messages(1248) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354038557) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354038626) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354038612) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354038680) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354039223) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354043021)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
        Else
            ' Mirrors the locked branch above but uses its own separator and tail texts between
            ' the two group numbers.
            If Not hasFirstTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354037784) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                    Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354037942) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                    Trim(GetComboBox8().Text)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354038130) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                    Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354038184)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If hasSecondTable = 1 And GetTitleLabel().Text = AppUtilities.Messages(1248) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354042146) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354038626) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354049771) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354049831) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                        Trim(GetComboBox8().Text)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ElseIf GetTitleLabel().Text = AppUtilities.Messages(1248) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354038557) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354038626) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354042473) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354042751) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354037834) &
                        Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354042783)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
        End If
        ' The second-table flag is reused to record whether the table in _filePaths(1) exists, and
        ' that result is handed to CheckTrialState.
        hasSecondTable = 0
        If AppUtilities.TableExists(_filePaths(1)) Then hasSecondTable = 1
        AppUtilities.CheckTrialState(hasSecondTable)
        ' The array has 301 slots, indices 0 through 300.
        zValues = New Double(300) {}
        GetGraphControl().Visible = False : GetChartControl().Visible = False : GetPepcoControl().Visible = False : GetGraphSheet().Visible = False
        tableName = EnvironmentProbe.GetText(-354400030)
        AppUtilities.RunConditionalUpdate(tableName)
        ' Calling Rnd with a negative argument just before Randomize with a number makes the VB
        ' random sequence repeat. Any later Rnd-based picks therefore come out the same on every
        ' build.
        Rnd(-1)
        Randomize(0)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354400015)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354400192)
        ' For each row, finds the column from 1 to FileIndex with the largest value. Column 0 is
        ' the key. Because the test is strictly greater, ties keep the first column: with
        ' FileIndex 3, a row (k, 0.2, 0.7, 0.7) gives best column 2 and value 0.7. If every value
        ' is at or below -99999, the best column stays 0.
        trainingTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        resultTable = New System.Data.DataTable
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354079288))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354400214))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354400193))
        For _rowIndex = 0 To trainingTable.Rows.Count - 1
            cellValue = -99999 : bestColumn = 0
            For column = 1 To AppUtilities.FileIndex
                ' The row holds Object values, so the comparison is late-bound. Only the winning
                ' value is converted to Single.
                If trainingTable.Rows(_rowIndex)(column) > cellValue Then cellValue = CSng(trainingTable.Rows(_rowIndex)(column)) : bestColumn = CShort(column)
            Next
            newRow = resultTable.NewRow
            newRow(EnvironmentProbe.GetText(-354079288)) = trainingTable.Rows(_rowIndex)(0)
            newRow(EnvironmentProbe.GetText(-354400214)) = bestColumn
            newRow(EnvironmentProbe.GetText(-354400193)) = cellValue
            resultTable.Rows.Add(newRow)
        Next
        ' Writes the key, best column and best value into the table prepared through
        ' RunConditionalUpdate above.
        AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.GetText(-354400030))
        ' Frequency mode. When Labels(1) differs from the fixed text, only one command is run.
        ' Otherwise a totals table is built first, and a different command runs after it.
        If AppUtilities.IsChecked Then
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetText(-354341835) Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354399294)
            Else
                tableName = EnvironmentProbe.GetText(-354399399)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354399384)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354368029)
                frequencyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                totalsTable = New System.Data.DataTable
                totalsTable.Columns.Add(EnvironmentProbe.GetText(-354079288))
                totalsTable.Columns.Add(EnvironmentProbe.GetText(-354400193))
                ' Sums columns 1 to FileIndex for each row. For example, (k, 2, 3, 5) with
                ' FileIndex 3 gives a total of 10. The total goes under the same value column name
                ' used in the best-column table.
                For _rowIndex = 0 To frequencyTable.Rows.Count - 1
                    cellValue = 0
                    For column = 1 To AppUtilities.FileIndex : cellValue += frequencyTable.Rows(_rowIndex)(column) : Next
                    newRow = totalsTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354079288)) = frequencyTable.Rows(_rowIndex)(0)
                    newRow(EnvironmentProbe.GetText(-354400193)) = cellValue
                    totalsTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(totalsTable, EnvironmentProbe.GetText(-354399399))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354399441)
            End If
            ' Runs whichever command the branch above left in CommandText.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        ' Resets the graph again after all table work, so the data loaded below starts from a
        ' clean object.
        GetGraphSheet().PeFunction.Reinitialize()
        GetGraphSheet().PeFunction.ReinitializeResetImage()
        GetGraphSheet().PeFunction.Reset()
        ' Starting bounds for the coordinate scan. With no point rows they keep these values.
        maxX = -9999 : minX = 9999 : maxY = -9999 : minY = 9999
        ' There is one subset per file index, and every subset gets the same point count, read
        ' into FileSizeBytes.
        GetGraphSheet().PeData.Subsets = AppUtilities.FileIndex
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354399589)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        GetGraphSheet().PeData.Points = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354045776)
        pointsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Columns 2 and 3 hold X and Y. Their extremes set the manual axis range.
        For _rowIndex = 0 To pointsTable.Rows.Count - 1
            If pointsTable.Rows(_rowIndex)(2) > maxX Then maxX = CSng(pointsTable.Rows(_rowIndex)(2))
            If pointsTable.Rows(_rowIndex)(2) < minX Then minX = CSng(pointsTable.Rows(_rowIndex)(2))
            If pointsTable.Rows(_rowIndex)(3) > maxY Then maxY = CSng(pointsTable.Rows(_rowIndex)(3))
            If pointsTable.Rows(_rowIndex)(3) < minY Then minY = CSng(pointsTable.Rows(_rowIndex)(3))
        Next
        pointsTable.Dispose()
        GetGraphSheet().PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax : GetGraphSheet().PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        ' Pads each axis by 0.25 on both sides. X values from 1.0 to 4.0 give an axis from 0.75 to
        ' 4.25.
        GetGraphSheet().PeGrid.Configure.ManualMaxX = maxX + 0.25 : GetGraphSheet().PeGrid.Configure.ManualMinX = minX - 0.25
        GetGraphSheet().PeGrid.Configure.ManualMaxY = maxY + 0.25 : GetGraphSheet().PeGrid.Configure.ManualMinY = minY - 0.25
        GetGraphSheet().PePlot.Option.AllowDataLabels = AllowDataLabels.DataValuesAndPointLabels : annotationIndex = 0 : GetGraphSheet().PeAnnotation.Graph.TextDodge = 100
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354398732)
        rangeTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Finds the frequency range over all rows. It drives the annotation font scaling below.
        maxFrequency = -99999 : minFrequency = 99999
        For Each frequencyRow As DataRow In rangeTable.Rows
            Dim frequency = frequencyRow.Field(Of Double)(EnvironmentProbe.GetText(-354400193))
            minFrequency = Math.Min(minFrequency, frequency) : maxFrequency = Math.Max(maxFrequency, frequency)
        Next frequencyRow : annotationIndex = 0
        ' Runs one query per subset, splicing in the 1-based subset number together with both
        ' group numbers.
        For _rowIndex = 0 To AppUtilities.FileIndex - 1
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354398830) & Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354398893) &
                Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354398860) & CStr(_rowIndex + 1) & EnvironmentProbe.GetText(-354398994) &
                Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354398893) & Trim(GetComboBox8().Text) & EnvironmentProbe.GetText(-354399052)
            subsetTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Subset labels are cleared and each subset is set as an annotation obstacle.
            subsetRows = subsetTable.Rows.Count : GetGraphSheet().PeString.SubsetLabels(_rowIndex) = String.Empty
            GetGraphSheet().PeLegend.SubsetsToLegend(0) = 9999 : GetGraphSheet().PeAnnotation.Graph.SubsetObstacles(_rowIndex) = True
            ' Pads subsets with fewer rows than the shared point count using zero points and empty
            ' labels. With 10 points and 7 rows, points 7 to 9 are blanked.
            If subsetRows < AppUtilities.FileSizeBytes Then
                For point = subsetRows To AppUtilities.FileSizeBytes - 1
                    GetGraphSheet().PeData.X(_rowIndex, point) = 0 : GetGraphSheet().PeData.Y(_rowIndex, point) = 0 : GetGraphSheet().PeData.Z(_rowIndex, point) = 0
                    emptyLabel = String.Empty
                    GetGraphSheet().PeString.DataPointLabels(_rowIndex, point) = emptyLabel
                Next
            End If
            ' Without frequency mode, each row becomes a data point: columns 2 and 3 are the
            ' coordinates and the uppercased column 1 is the label.
            If Not AppUtilities.IsChecked Then
                For column = 0 To subsetRows - 1
                    GetGraphSheet().PeData.X(_rowIndex, column) = subsetTable.Rows(column)(2)
                    GetGraphSheet().PeData.Y(_rowIndex, column) = subsetTable.Rows(column)(3)
                    GetGraphSheet().PeString.DataPointLabels(_rowIndex, column) = UCase(subsetTable.Rows(column)(1))
                Next
            Else
                ' In frequency mode, each row becomes an annotation instead. annotationIndex runs
                ' across all subsets, so later subsets append rather than overwrite.
                For column = 0 To subsetRows - 1
                    GetGraphSheet().PeAnnotation.Graph.X(annotationIndex) = subsetTable.Rows(column)(2)
                    GetGraphSheet().PeAnnotation.Graph.Y(annotationIndex) = subsetTable.Rows(column)(3)
                    ' Maps column 4 linearly from the frequency range onto a font scale from 0.9
                    ' to 3.0. With a range of 2 to 10, a frequency of 6 gives 0.5 × 2.1 + 0.9 =
                    ' 1.95. When all frequencies are equal, the scale is 0.9.
                    fontScale = If(maxFrequency > minFrequency, CDbl((subsetTable.Rows(column)(4) - minFrequency) / (maxFrequency - minFrequency)), 0.0) * 2.1 + 0.9
                    GetGraphSheet().PeAnnotation.Graph.Type(annotationIndex) = 37
                    GetGraphSheet().PeAnnotation.Graph.Text(annotationIndex) = UCase(subsetTable.Rows(column)(1))
                    GetGraphSheet().PeAnnotation.Graph.InFront(annotationIndex) = AnnotationInFront.Top
                    GetGraphSheet().PeAnnotation.Graph.FontSize(annotationIndex) = CSng(fontScale)
                    GetGraphSheet().PeAnnotation.Show = True : annotationIndex += 1
                Next
            End If
            subsetTable.Dispose()
        Next
        ' In a single-line If, every statement after Then applies only when the condition holds.
        If AppUtilities.IsChecked Then GetGraphSheet().PePlot.Option.GraphDataLabels = False : GetGraphSheet().PeUserInterface.Menu.AnnotationControl = True
        pointTypes = New Short(5) {}
        ' Only slots 1 to 5 of the array are used. typeIndex is raised before use and reset after
        ' 5, so seven subsets get types from slots 1, 2, 3, 4, 5, 1, 2.
        pointTypes(1) = 3 : pointTypes(2) = 5 : pointTypes(3) = 7 : pointTypes(4) = 9 : pointTypes(5) = 11 : colorRange = AppUtilities.FileIndex - 1 : typeIndex = 0
        If Not AppUtilities.IsChecked Then
            For _rowIndex = 0 To AppUtilities.FileIndex - 1
                typeIndex += 1
                ' Each subset's color comes from the red, green and blue values filled by
                ' PickUniqueRandomValues, given FileIndex - 1.
                ChartHelpers.PickUniqueRandomValues(colorRange, red, green, blue)
                GetGraphSheet().PeColor.SubsetColors(_rowIndex) = System.Drawing.Color.FromArgb(255, red, green, blue)
                GetGraphSheet().PeLegend.SubsetPointTypes(_rowIndex) = CType(pointTypes(typeIndex), PointType)
                If typeIndex = 5 Then typeIndex = 0
            Next
        End If
        ' General look and interaction settings, applied after the data so they hold for both
        ' modes.
        GetGraphSheet().PePlot.Option.GraphDataLabels = True : GetGraphSheet().PeString.SubTitle = String.Empty : GetGraphSheet().PeUserInterface.Allow.FocalRect = False : GetGraphSheet().PeConfigure.PrepareImages = True
        GetGraphSheet().PeConfigure.CacheBmp = True : GetGraphSheet().PePlot.Method = SGraphPlottingMethod.Line
        GetGraphSheet().PeGrid.LineControl = GridLineControl.Both : GetGraphSheet().PeGrid.Style = GridStyle.Dot
        GetGraphSheet().PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert : GetGraphSheet().PeUserInterface.Allow.ZoomStyle = ZoomStyle.FramedRect
        GetGraphSheet().PeString.YAxisLabel = EnvironmentProbe.GetText(-354038825) : GetGraphSheet().PeString.XAxisLabel = EnvironmentProbe.GetText(-354038810)
        GetGraphSheet().PeFont.Fixed = True : GetGraphSheet().PeLegend.SimplePoint = True : GetGraphSheet().PeLegend.SimpleLine = True : GetGraphSheet().PeLegend.Style = LegendStyle.OneLine
        GetGraphSheet().PeGrid.Option.MultiAxisStyle = MultiAxisStyle.GroupAllAxes : GetGraphSheet().PeUserInterface.Cursor.MouseCursorControl = True
        GetGraphSheet().PeUserInterface.HotSpot.Data = True : GetGraphSheet().PeUserInterface.Cursor.PromptTracking = True
        GetGraphSheet().PeUserInterface.Cursor.PromptStyle = CursorPromptStyle.XYValues
        GetGraphSheet().PeUserInterface.Cursor.PromptLocation = CursorPromptLocation.ToolTip
        GetGraphSheet().PeUserInterface.HotSpot.Size = HotSpotSize.Large : GetGraphSheet().PeAnnotation.Graph.Moveable = True
        GetGraphSheet().PeColor.BitmapGradientMode = True : GetGraphSheet().PeString.TextShadows = TextShadows.BoldText
        GetGraphSheet().PeFont.MainTitle.Bold = True : GetGraphSheet().PeFont.SubTitle.Bold = True : GetGraphSheet().PeFont.Label.Bold = True
        GetGraphSheet().PePlot.Option.LineShadows = True : GetGraphSheet().PeFont.FontSize = FontSize.Medium
        GetGraphSheet().PeUserInterface.Scrollbar.ScrollingHorzZoom = True
        GetGraphSheet().PeData.Precision = DataPrecision.OneDecimal
        GetGraphSheet().PeSpecial.DpiX = 600
        GetGraphSheet().PeSpecial.DpiY = 600
        GetGraphSheet().PeConfigure.RenderEngine = RenderEngine.GdiPlus
        GetGraphSheet().PeConfigure.AntiAliasGraphics = True
        GetGraphSheet().PeConfigure.AntiAliasText = True
        ' Point replaces the Line method set above, so the subsets draw as markers.
        GetGraphSheet().PePlot.Method = SGraphPlottingMethod.Point
        GetGraphSheet().PeUserInterface.HotSpot.Data = True
        GetGraphSheet().PeUserInterface.HotSpot.Size = HotSpotSize.Large
        GetGraphSheet().PePlot.Allow.Spline = False
        GetGraphSheet().PePlot.Allow.PointsPlusSpline = False
        GetGraphSheet().PePlot.Allow.BestFitLine = False
        GetGraphSheet().PePlot.Allow.BestFitCurve = False
        GetGraphSheet().PePlot.Allow.Area = False
        GetGraphSheet().PeColor.BitmapGradientMode = True
        ' The last QuickStyle assignment in each branch is the one in force until it is set again
        ' further down.
        If Not AppUtilities.IsChecked Then
            GetGraphSheet().PeColor.QuickStyle = QuickStyle.DarkLine
            GetGraphSheet().PeColor.QuickStyle = QuickStyle.LightShadow
        Else
            GetGraphSheet().PeColor.ViewingStyle = ViewingStyle.Color
            GetGraphSheet().PeColor.QuickStyle = QuickStyle.LightLine
        End If
        GetGraphSheet().PeGrid.Option.GridAspect = 0
        GetGraphSheet().PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax : GetGraphSheet().PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        GetGraphSheet().PeGrid.Configure.ManualYAxisTicknLine = True : GetGraphSheet().PeGrid.Configure.ManualXAxisTicknLine = True
        GetGraphSheet().PeGrid.Configure.ManualXAxisLine = 100 : GetGraphSheet().PeGrid.Configure.ManualYAxisLine = 100
        GetGraphSheet().PeGrid.Option.ForceTopXAxis = True : GetGraphSheet().PeGrid.Option.ForceRightYAxis = True
        GetGraphSheet().PeString.TXAxisLabel = String.Empty : GetGraphSheet().PeString.RYAxisLabel = String.Empty
        ' Reapplies the padded manual bounds after the styling settings.
        GetGraphSheet().PeGrid.Configure.ManualMaxX = maxX + 0.25 : GetGraphSheet().PeGrid.Configure.ManualMinX = minX - 0.25
        GetGraphSheet().PeGrid.Configure.ManualMaxY = maxY + 0.25 : GetGraphSheet().PeGrid.Configure.ManualMinY = minY - 0.25
        GetGraphSheet().PePlot.Option.BubbleSize = BubbleSize.Medium
        GetGraphSheet().PeUserInterface.Dialog.ExportTypeDef = ExportTypeDef.Bmp
        maxZ = -9999
        ' Scans Z slots 1 to colorRange only, so slot 0 is never considered.
        For _rowIndex = 1 To colorRange : If zValues(_rowIndex) > maxZ Then maxZ = CSng(zValues(_rowIndex))
        Next
        minZ = 9999
        For _rowIndex = 1 To colorRange : If zValues(_rowIndex) < minZ Then minZ = CSng(zValues(_rowIndex))
        Next
        GetGraphSheet().PeGrid.Configure.ManualMinZ = -minZ : GetGraphSheet().PeGrid.Configure.ManualMaxZ = maxZ
        GetGraphSheet().PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax : GetGraphSheet().PeGrid.Configure.AutoMinMaxPadding = 20
        ' Under the Messages(1248) title, each query row becomes a text annotation at the point
        ' given by columns 2 and 3, showing column 1.
        If GetTitleLabel().Text = AppUtilities.Messages(1248) Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354399166)
            couplesTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : pointCount = couplesTable.Rows.Count
            GetGraphSheet().PeAnnotation.Show = True : GetGraphSheet().PeFont.GraphAnnotationTextSize = 90
            GetGraphSheet().PeAnnotation.InFront = True : GetGraphSheet().PeUserInterface.Menu.AnnotationControl = True
            For _rowIndex = 0 To pointCount - 1
                GetGraphSheet().PeAnnotation.Graph.X(_rowIndex) = couplesTable.Rows(_rowIndex)(2)
                GetGraphSheet().PeAnnotation.Graph.Y(_rowIndex) = couplesTable.Rows(_rowIndex)(3)
                GetGraphSheet().PeAnnotation.Graph.Type(_rowIndex) = 37
                GetGraphSheet().PeAnnotation.Graph.Text(_rowIndex) = couplesTable.Rows(_rowIndex)(1)
                GetGraphSheet().PeAnnotation.Graph.InFront(_rowIndex) = AnnotationInFront.Top
                ' Column 0 matching the fixed text picks the red-toned color and first font. Every
                ' other row gets blue and the second font. Both branches set the same global
                ' annotation text size.
                If couplesTable.Rows(_rowIndex)(0) = EnvironmentProbe.GetText(-354028188) Then
                    GetGraphSheet().PeAnnotation.Graph.Color(_rowIndex) = System.Drawing.Color.FromArgb(255, 207, 0, 51)
                    GetGraphSheet().PeFont.GraphAnnotationTextSize = 130
                    GetGraphSheet().PeAnnotation.Graph.Font(_rowIndex) = EnvironmentProbe.GetText(-354030512) : GetGraphSheet().PeAnnotation.Graph.InFront(_rowIndex) = AnnotationInFront.Top
                Else
                    GetGraphSheet().PeAnnotation.Graph.Color(_rowIndex) = System.Drawing.Color.FromArgb(255, 0, 0, 255)
                    GetGraphSheet().PeFont.GraphAnnotationTextSize = 130
                    GetGraphSheet().PeAnnotation.Graph.Font(_rowIndex) = EnvironmentProbe.GetText(-354029936) : GetGraphSheet().PeAnnotation.Graph.InFront(_rowIndex) = AnnotationInFront.Top
                End If
            Next
        End If
        GetGraphSheet().PeUserInterface.HotSpot.Data = True : GetGraphSheet().PeUserInterface.HotSpot.GraphAnnotation = True
        ' An alpha of 200 makes the annotation background partly see-through white.
        GetGraphSheet().PeAnnotation.Graph.BackColor = System.Drawing.Color.FromArgb(200, 255, 255, 255) : GetGraphSheet().PeAnnotation.Graph.Moveable = True
        If AppUtilities.IsDirty Then GetGraphSheet().PeString.MainTitle = GetTitleLabel().Text
        ' FileSizeBytes is reused to hold a row count, which becomes the number shown in the main
        ' title.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354399207)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        pointCount = CInt(AppUtilities.FileSizeBytes)
        ' Str puts a leading space before positive numbers, so 42 appears as " 42" after the fixed
        ' prefix.
        GetGraphSheet().PeString.MainTitle = EnvironmentProbe.GetText(-353991385) & Str(pointCount) & UCase(AppUtilities.Messages(1623))
        ' The subtitle shows each group number with its SearchTerms entry, formatted through a
        ' fixed format text. The combo texts are known to be digits at this point, so CDbl and
        ' CInt succeed.
        GetGraphSheet().PeString.SubTitle = EnvironmentProbe.GetText(-354039756) & Str(CDbl(GetComboBox7().Text)) & EnvironmentProbe.GetText(-354044420) &
                               String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(GetComboBox7().Text)))) &
                               EnvironmentProbe.GetText(-354044524) &
                               Str(CDbl(GetComboBox8().Text)) &
                               EnvironmentProbe.GetText(-354044420) &
                               String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(GetComboBox8().Text)))) &
                               EnvironmentProbe.GetText(-354044511)
        GetGraphSheet().PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512) : GetGraphSheet().PeFont.SubTitle.Bold = False : GetGraphSheet().PeFont.FontSize = FontSize.Medium
        GetGraphSheet().PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354029936) : GetGraphSheet().PeFont.MainTitle.Bold = False
        GetGraphSheet().PeUserInterface.Cursor.PromptTracking = False
        GetGraphSheet().PeUserInterface.Menu.DataShadow = MenuControl.Show : GetGraphSheet().PeUserInterface.Menu.DataPrecision = MenuControl.Show
        GetGraphSheet().PeUserInterface.Menu.IncludeDataLabels = MenuControl.Show : GetGraphSheet().PeUserInterface.Menu.MarkDataPoints = MenuControl.Show
        GetGraphSheet().PeUserInterface.Menu.ShowLegend = MenuControl.Show : GetGraphSheet().PeUserInterface.Menu.PlotMethod = MenuControl.Show
        If Not AppUtilities.IsChecked Then
            GetGraphSheet().PeColor.QuickStyle = QuickStyle.MediumInset
            GetGraphSheet().PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 204)
            GetGraphSheet().PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 204)
            GetGraphSheet().PeColor.GraphForeground = System.Drawing.Color.FromArgb(255, 0, 0, 0)
        End If
        GetGraphSheet().PeFont.Label.Font = EnvironmentProbe.GetText(-354029936) : GetGraphSheet().Visible = True
        ' Each custom menu caption is several message texts joined by the same separator text.
        firstMenuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(174) : GetGraphSheet().PeUserInterface.Menu.CustomMenuText(0) = firstMenuText
        GetChartControl().Visible = False : secondMenuText = EnvironmentProbe.GetText(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744) : GetGraphSheet().PeUserInterface.Menu.CustomMenuText(1) = secondMenuText
        If GetTitleLabel().Text = AppUtilities.Messages(672) Then thirdMenuText = AppUtilities.Messages(1455) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744) : GetGraphSheet().PeUserInterface.Menu.CustomMenuText(2) = thirdMenuText
        ' The two entries under custom menu 1 are hidden when the first group is not below the
        ' second, or when the second equals the group count. With groups 3 and 2 they are hidden.
        ' Together with the title check below, they show only under the Messages(672) title with
        ' an ascending pair that stops short of the last group.
        If Val(Trim(GetComboBox7().Text)) >= Val(Trim(GetComboBox8().Text)) Or GetComboBox8().Text = AppUtilities.ZoomLevel Then
            GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 1) = CustomMenu.Hide : GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 2) = CustomMenu.Hide
        End If
        If GetTitleLabel().Text <> AppUtilities.Messages(672) Then
            GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 1) = CustomMenu.Hide : GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 2) = CustomMenu.Hide
        End If
        ' The animated setting switches both backgrounds to white and adds a drop-shadow border.
        If AppUtilities.IsAnimated Then GetGraphSheet().PeColor.Desk = System.Drawing.Color.White : GetGraphSheet().PeColor.GraphBackground = System.Drawing.Color.White : GetGraphSheet().PeConfigure.BorderTypes = TABorder.DropShadow
        ' The caption for custom menu 3 is read from menuCaption after Statistics.Initialize is
        ' given it.
        If GetTitleLabel().Text = AppUtilities.Messages(672) Then Statistics.Initialize(menuCaption) : GetGraphSheet().PeUserInterface.Menu.CustomMenuText(3) = menuCaption
        ' Refreshes and shows the sheet with the legend hidden.
        GetGraphSheet().Refresh() : GetGraphSheet().Visible = True : GetGraphSheet().PeLegend.Show = False
        ' Runs RunConditionalUpdate on the name of the table that received the totals above.
        tableName = EnvironmentProbe.GetText(-354399399)
        AppUtilities.RunConditionalUpdate(tableName)
        ' Shows the statistics report only under the Messages(672) title and when Labels(62) holds
        ' the fixed text.
        If GetTitleLabel().Text = AppUtilities.Messages(672) And AppUtilities.Labels(62) = EnvironmentProbe.GetText(-354039647) Then
            Dim reportTitle As String = EnvironmentProbe.GetText(-354029587), reportTable As New System.Data.DataTable
            ' The report reorders the source columns: its five columns take source columns 3, 4,
            ' 1, 0 and 2 in that order.
            reportTable.Columns.Add(EnvironmentProbe.GetText(-354029687)) : reportTable.Columns.Add(EnvironmentProbe.GetText(-354029677)) : reportTable.Columns.Add(EnvironmentProbe.GetText(-354029659))
            reportTable.Columns.Add(EnvironmentProbe.GetText(-354029656)) : reportTable.Columns.Add(EnvironmentProbe.GetText(-354029636))
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354398224)
            Dim statTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim reportRow As System.Data.DataRow
            For _rowIndex = 1 To statTable.Rows.Count
                reportRow = reportTable.NewRow
                reportRow(EnvironmentProbe.GetText(-354029687)) = statTable.Rows(_rowIndex - 1)(3)
                reportRow(EnvironmentProbe.GetText(-354029677)) = statTable.Rows(_rowIndex - 1)(4)
                reportRow(EnvironmentProbe.GetText(-354029659)) = statTable.Rows(_rowIndex - 1)(1)
                reportRow(EnvironmentProbe.GetText(-354029656)) = statTable.Rows(_rowIndex - 1)(0)
                reportRow(EnvironmentProbe.GetText(-354029636)) = statTable.Rows(_rowIndex - 1)(2)
                reportTable.Rows.Add(reportRow)
            Next
            ' Stores a message text that includes the uppercased domain name in LastError.
            AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-353943429)
            ' The table is shown only while the form is visible. Labels(62) is cleared either way,
            ' so the report does not reappear on the next rebuild unless Labels(62) is set again.
            If Me.Visible Then Statistics.ShowTable(reportTable, reportTitle)
            AppUtilities.Labels(62) = String.Empty
        End If
    End Sub

End Class
