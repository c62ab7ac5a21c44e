' Builds a stacked percentage bar chart on TitledChart from a table of counts and, when the
' application is not locked, stores per-cell z-scores with a derived value. BuildChart3 runs a
' command through AppUtilities, loads the result into a DataTable and turns blank cells into
' zeros. It then totals each row and column, computes statistics, writes a long-format result
' table and configures the chart. State passes through shared AppUtilities members such as
' CommandText, LastErrorCode and IsLocked. A custom menu handler on CustomMenuChart sets
' AppUtilities.IsEnabled and rebuilds through BuildChart2.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials.EventArg

Partial Public NotInheritable Class ChartForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 of the loaded table holds each row's label and columns 1 onward hold counts. A
    ''' table with more than 30 rows only produces a message box, and no chart is drawn.
    ''' </summary>
    Private Sub BuildChart3()

        Dim i, j As Integer
        Dim data, resultTable As DataTable
        Dim rowCount, colCount As Integer
        Dim newRow As DataRow
        Dim labelPrefix As String = AppUtilities.Labels(4)
        Dim rowTotals() As Integer
        Dim pointCount, subsetCount As Integer
        Dim zValues(,) As Single
        Dim columnTotals() As Integer
        Dim counts(,) As Integer
        Dim columnNames() As String
        Dim updateKey As String
        Dim prefixLength As Integer = Len(labelPrefix)

        updateKey = EnvironmentProbe.GetText(-354068779)
        AppUtilities.RunConditionalUpdate(updateKey)

        Dim percentage As Double
        Dim savedErrorCode As Short
        Dim piValue, exponent As Double
        Dim labelLength As Integer
        Dim graphTop, graphLeft, graphRight, graphBottom As Short
        Dim flagResult As Boolean
        Dim graphRect As System.Drawing.Rectangle
        Dim tableName As String

        ' The command text is chosen in three ways: a ColumnCount of exactly 10 uses one middle
        ' fragment around the prefix; otherwise the IsLocked flag and LastErrorCode 577 decide
        ' between a second prefix-built text and a fixed text.
        If AppUtilities.ColumnCount <> 10 Then
            If Not AppUtilities.IsLocked And AppUtilities.LastErrorCode <> 577 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354284193) & labelPrefix & EnvironmentProbe.GetText(-354284168) & labelPrefix & EnvironmentProbe.GetText(-354284384)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354284479)
            End If
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354284193) & labelPrefix & EnvironmentProbe.GetText(-354283527) & labelPrefix & EnvironmentProbe.GetText(-354284384)
        End If
        ' The command runs before the values are loaded and filled from FooterText below.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
        data = AppUtilities.FillDataTable(AppUtilities.FooterText)

        ' Column 0 is skipped because it is the label. Convert.ToString turns DBNull into an empty
        ' string, so null cells also become 0, which keeps the comparisons and sums below numeric.
        For i = 0 To data.Rows.Count - 1
            For j = 1 To data.Columns.Count - 1
                If Convert.ToString(data.Rows(i)(j)) = String.Empty Then
                    data.Rows(i)(j) = 0
                End If
            Next j
        Next i

        updateKey = EnvironmentProbe.GetText(-354068779)
        AppUtilities.RunConditionalUpdate(updateKey)

        rowCount = data.Rows.Count
        colCount = data.Columns.Count

        ' Exactly 30 rows still proceeds; 31 or more stops here.
        If rowCount > 30 Then
            MsgBox(AppUtilities.Messages(647) & UCase(tableName) & AppUtilities.Messages(146) & Str(rowCount) & EnvironmentProbe.GetText(-353931665) & AppUtilities.Messages(527), MsgBoxStyle.OkOnly)
        Else
            ' counts is indexed as (column, row), and column slot 0 stays unused because j starts
            ' at 1.
            ReDim rowTotals(rowCount)
            ReDim columnTotals(colCount - 1)
            ReDim counts(colCount - 1, rowCount)

            For i = 0 To rowCount - 1
                For j = 1 To colCount - 1
                    ' Only positive cells are added to the totals and counts, so zero cells leave
                    ' counts at 0. Example: a row of 3, 0, 5 gives rowTotals 8, counts(1,i)=3 and
                    ' counts(3,i)=5.
                    If data.Rows(i)(j) > 0 Then
                        rowTotals(i) = CInt(rowTotals(i) + data.Rows(i)(j))
                        counts(j, i) = CInt(data.Rows(i)(j))
                        columnTotals(j) = CInt(columnTotals(j) + data.Rows(i)(j))
                    End If
                Next j
            Next i

            ' The statistics and result table are produced only when not locked; the chart below
            ' is built in both cases.
            If Not AppUtilities.IsLocked Then
                pointCount = rowCount
                subsetCount = colCount - 1
                flagResult = False
                ' LastErrorCode is held at 1911 only while ComputeZScores runs, then restored to
                ' its earlier value.
                savedErrorCode = AppUtilities.LastErrorCode
                AppUtilities.LastErrorCode = 1911

                ' Both dimensions of zValues are used from 1, so row j of the data lands at point
                ' j+1. For example, counts(2,0) becomes zValues(2,1), and index 0 stays zero.
                ReDim zValues(subsetCount, pointCount)
                For i = 1 To subsetCount
                    For j = 0 To pointCount - 1
                        zValues(i, j + 1) = counts(i, j)
                    Next j
                Next i

                ' The z-scores are read back from zValues below, so the same array is passed in
                ' and then read at (j, i+1).
                Statistics.ComputeZScores(columnTotals, zValues, pointCount, subsetCount, flagResult)
                AppUtilities.LastErrorCode = savedErrorCode

                updateKey = EnvironmentProbe.GetText(-354067751)
                AppUtilities.RunConditionalUpdate(updateKey)

                piValue = 3.14159265358979

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354283745)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' The result table is long format, with one row per data row and count column
                ' pair. The same GetText keys name the columns here and index them when the rows
                ' are filled, so they must stay identical.
                resultTable = New DataTable()
                resultTable.Columns.Add(EnvironmentProbe.GetText(-354121106))
                resultTable.Columns.Add(EnvironmentProbe.GetText(-354283882))
                resultTable.Columns.Add(EnvironmentProbe.GetText(-354084187))
                resultTable.Columns.Add(EnvironmentProbe.GetText(-354283867))
                resultTable.Columns.Add(EnvironmentProbe.GetText(-354283864))

                ' columnNames is filled from index 1 to line up with the data column numbers.
                ReDim columnNames(colCount - 1)
                For i = 1 To data.Columns.Count - 1
                    columnNames(i) = data.Columns(i).ColumnName.ToString()
                Next i

                For i = 0 To pointCount - 1
                    For j = 1 To colCount - 1
                        newRow = resultTable.NewRow()
                        newRow(EnvironmentProbe.GetText(-354121106)) = data.Rows(i)(0)
                        newRow(EnvironmentProbe.GetText(-354283882)) = columnNames(j)
                        newRow(EnvironmentProbe.GetText(-354084187)) = data.Rows(i)(j)
                        newRow(EnvironmentProbe.GetText(-354283867)) = zValues(j, i + 1)
                        ' The exponent is -z²/2, and the stored value is exp(-z²/2)/(2π)×2.15. For
                        ' z=0 this gives about 0.3422, and for z=1 about 0.2075.
                        exponent = Math.Pow(zValues(j, i + 1), 2) * -1 / 2
                        newRow(EnvironmentProbe.GetText(-354283864)) = 1 / (2 * piValue) * Math.Exp(exponent) * 2.15
                        resultTable.Rows.Add(newRow)
                    Next j
                Next i

                ' The destination is named by the same key used for the conditional update above.
                ' LastErrorCode is then set to 888.
                AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.GetText(-354067751))
                AppUtilities.LastErrorCode = 888
            End If

            ' The charts are hidden and TitledChart is reset before ResizeControls runs, and it is
            ' reinitialised afterwards so that the layout starts clean.
            TitledChart.Visible = False
            PepcoChart.Visible = False
            CustomMenuChart.Visible = False

            TitledChart.PeFunction.Reset()
            ResizeControls(Me, New EventArgs())
            TitledChart.PeFunction.Reinitialize()
            TitledChart.PeFunction.ReinitializeResetImage()
            TitledChart.PeFunction.Reset()

            ' Each count column becomes a subset and each data row becomes a point.
            TitledChart.PeData.Subsets = colCount - 1
            TitledChart.PeData.Points = rowCount

            For i = 1 To colCount - 1
                For j = 0 To rowCount - 1
                    labelLength = Len(data.Rows(j)(0))
                    TitledChart.PeString.PointLabels(j) = Mid(CStr(data.Rows(j)(0)), prefixLength + 2, labelLength)
                    TitledChart.PeString.PointLabels(j) = CStr(data.Rows(j)(0))
                    ' Each Y value is the cell divided by its row total. For the row 3, 0, 5,
                    ' subset 0 gets 3/8 = 0.375. The subset index is i-1 because the chart counts
                    ' subsets from 0 while the data columns start at 1.
                    percentage = CDbl(data.Rows(j)(i) / rowTotals(j))
                    TitledChart.PeData.Y(i - 1, j) = CSng(percentage)
                Next j
                TitledChart.PeString.SubsetLabels(i - 1) = data.Columns(i).ColumnName.ToString()
            Next i

            ' Style and defaults are applied and reinitialised before the plot method and colours
            ' are set, so the settings that follow are not replaced by them.
            AppUtilities.ApplyStyleSetting(TitledChart)
            ChartHelpers.ApplyChartDefaults(TitledChart)
            TitledChart.PeFunction.Reinitialize()

            ' BarStackedPercent scales each stacked bar to full height, so the fractions above
            ' show as shares of the row.
            TitledChart.PePlot.Method = GraphPlottingMethod.BarStackedPercent

            ' Fixed colours cover subsets 0 through 15.
            TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 255, 0, 0)
            TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(255, 0, 255, 0)
            TitledChart.PeColor.SubsetColors(2) = Color.FromArgb(255, 255, 255, 0)
            TitledChart.PeColor.SubsetColors(3) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeColor.SubsetColors(4) = Color.FromArgb(255, 255, 0, 255)
            TitledChart.PeColor.SubsetColors(5) = Color.FromArgb(255, 0, 255, 255)
            TitledChart.PeColor.SubsetColors(6) = Color.FromArgb(255, 192, 192, 192)
            TitledChart.PeColor.SubsetColors(7) = Color.FromArgb(255, 148, 0, 0)
            TitledChart.PeColor.SubsetColors(8) = Color.FromArgb(255, 0, 148, 0)
            TitledChart.PeColor.SubsetColors(9) = Color.FromArgb(255, 148, 148, 0)
            TitledChart.PeColor.SubsetColors(10) = Color.FromArgb(255, 0, 148, 148)
            TitledChart.PeColor.SubsetColors(11) = Color.FromArgb(255, 0, 122, 122)
            TitledChart.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0)
            TitledChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
            TitledChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
            TitledChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)

            TitledChart.PeLegend.Style = LegendStyle.OneLine
            TitledChart.PeLegend.Location = LegendLocation.Top
            TitledChart.PeConfigure.ImageAdjustBottom = 50
            TitledChart.PeString.XAxisLabel = EnvironmentProbe.GetText(-354032587)
            TitledChart.PeString.YAxisLabel = EnvironmentProbe.GetText(-354032587)
            TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset
            TitledChart.PeGrid.LineControl = GridLineControl.None
            TitledChart.PeUserInterface.Cursor.PromptTracking = False
            TitledChart.PeGrid.InFront = False
            TitledChart.PeFunction.ReinitializeResetImage()

            ' The graph rectangle is read after ReinitializeResetImage so it reflects the final
            ' layout. The annotation table is then placed 150 units left of its right edge and 25
            ' below its top.
            graphRect = TitledChart.PeFunction.GetRectGraph()
            graphTop = CShort(graphRect.Top)
            graphLeft = CShort(graphRect.Left)
            graphRight = CShort(graphRect.Right)
            graphBottom = CShort(graphRect.Bottom)

            TitledChart.PeAnnotation.Table.X = graphRight - 150
            TitledChart.PeAnnotation.Table.Y = graphTop + 25

            If Not AppUtilities.IsLocked Then
                ' FileTypeCode values 1 to 4 each pick a title prefix; any other code assigns no
                ' title here. Underline and the title hotspot are set for every unlocked case.
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        TitledChart.PeString.MainTitle = EnvironmentProbe.GetText(-354284701) & AppUtilities.Messages(1474) & EnvironmentProbe.GetText(-354060343)
                    Case 2
                        TitledChart.PeString.MainTitle = EnvironmentProbe.GetText(-354283843) & AppUtilities.Messages(1474) & EnvironmentProbe.GetText(-354060343)
                    Case 3
                        TitledChart.PeString.MainTitle = EnvironmentProbe.GetText(-354283947) & AppUtilities.Messages(1474) & EnvironmentProbe.GetText(-354060343)
                    Case 4
                        TitledChart.PeString.MainTitle = EnvironmentProbe.GetText(-354283927) & AppUtilities.Messages(1474) & EnvironmentProbe.GetText(-354060343)
                End Select
                TitledChart.PeFont.MainTitle.Underline = True
                TitledChart.PeUserInterface.HotSpot.Title = True
            Else
                ' When locked, the title is cleared and no hotspot is enabled.
                TitledChart.PeString.MainTitle = String.Empty
            End If

            TitledChart.PePlot.[Option].GradientBars = 8
            TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional
            TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
            TitledChart.PeFont.SizeTitleCntl = 0.8F
            TitledChart.PeFont.MainTitle.Bold = True
            TitledChart.PeUserInterface.Dialog.PlotCustomization = True
            TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
            TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
            TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
            TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Show
            TitledChart.PeTable.Show = GraphPlusTable.Graph

            ' Only TitledChart is left visible. The buttons are hidden and the status label is
            ' moved to the left edge.
            PepcoChart.Visible = False
            CustomMenuChart.Visible = False
            FirstButton.Visible = False
            SecondButton.Visible = False
            ExportButton.Visible = False
            StatusLabel.Left = 1
            TitledChart.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The handler acts only on menu index 0, and only when the first two characters of the title
    ''' differ from the given text. Submenu 1 sets IsEnabled to True and any other submenu sets it
    ''' to False; both then rebuild through BuildChart2.
    ''' </summary>
    Private Sub OnCustomMenuClicked(sender As Object, e As CustomMenuEventArgs) Handles CustomMenuChart.PeCustomMenu
        If e.MenuIndex = 0 And Strings.Left(CustomMenuChart.PeString.MainTitle, 2) <> EnvironmentProbe.GetText(-354086563) Then
            If e.SubmenuIndex = 1 Then
                AppUtilities.IsEnabled = True
                BuildChart2()
            Else
                AppUtilities.IsEnabled = False
                BuildChart2()
            End If
        End If
    End Sub

End Class
