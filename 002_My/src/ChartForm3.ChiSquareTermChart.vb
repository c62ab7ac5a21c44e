' Builds a bubble-style scatter chart of up to 500 labelled points from the "Rs_ChiFirst" query
' and shows it maximised. Each row gives a label, an x and a y coordinate and a weight. The chart
' is reset and styled, the points are handed to ChartHelpers.PlotWeightedPoints, and then every
' point gets a movable text annotation whose size follows its weight and whose colour follows its
' quadrant. Titles come from AppUtilities state and the form's text boxes, and the subtitle
' wording depends on a row count taken from Tab_chi. The axis ranges are widened and the layout is
' adjusted before the form is shown.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    Sub InitializeChart()
        Me.IsReady = False
        Dim tableName As String
        tableName = "ekh"
        AppUtilities.TableExists(tableName)

        ' Data is stored 1-based, at indices 1 to rowCount, so slot 0 of each array stays unused
        ' and 500 is the highest usable index.
        Dim xValues() As Double, yValues() As Double, labels() As String, weights() As Double
        ReDim xValues(500), yValues(500), labels(500), weights(500)

        ' Clears all 501 slots, 0 to 500, so labels from an earlier, longer load do not survive.
        Array.Clear(_pointLabels, 0, 501)

        Dim rowCount As Integer, table As DataTable, maxValue As Single
        Try
            AppUtilities.CommandText = "Rs_ChiFirst"
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' AppUtilities.TabIndex receives the full row count before the cap below is applied,
            ' so it can exceed 500.
            rowCount = table.Rows.Count : AppUtilities.TabIndex = rowCount
            If rowCount > 500 Then rowCount = 500
            maxValue = -999999
            For _rowIndex = 0 To rowCount - 1
                If table.Rows(_rowIndex).Item(4) > maxValue Then maxValue = table.Rows(_rowIndex).Item(4)
            Next

            ' Row r of the table fills index r+1; columns 1, 2, 3 and 4 are the label, x, y and
            ' weight.
            For _rowIndex = 1 To rowCount
                labels(_rowIndex) = LTrim(table.Rows(_rowIndex - 1).Item(1))
                _pointLabels(_rowIndex) = labels(_rowIndex)
                xValues(_rowIndex) = table.Rows(_rowIndex - 1).Item(2)
                yValues(_rowIndex) = table.Rows(_rowIndex - 1).Item(3)
                ' Zero coordinates become 0.001, so every point is strictly positive or negative
                ' on both axes and matches exactly one of the quadrant colour tests further down.
                If xValues(_rowIndex) = 0 Then xValues(_rowIndex) = 0.001
                If yValues(_rowIndex) = 0 Then yValues(_rowIndex) = 0.001
                ' Example: a weight column of 0.35 stores 35.
                weights(_rowIndex) = table.Rows(_rowIndex - 1).Item(4) * 100
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

        Dim seriesFlag As Short, minWeight As Single, maxWeight As Single
        Dim titleGap As Object

        seriesFlag = 1 : _pointCount = rowCount : Mode = "TUTTI"

        ' Clears any previous chart configuration before the settings below are applied, so
        ' nothing carries over from an earlier load.
        PrimaryChart.PeFunction.Reinitialize() : PrimaryChart.PeFunction.ReinitializeResetImage() : PrimaryChart.PeFunction.Reset()

        PrimaryChart.PeUserInterface.Dialog.Modal = False

        AppUtilities.ApplyStyleSetting(PrimaryChart)

        Mode = "TUTTI"
        ' Passes the 1-based arrays together with _pointCount, which holds the capped row count.
        ChartHelpers.PlotWeightedPoints(PrimaryChart, labels, xValues, yValues, weights, _pointCount, seriesFlag, Mode)

        PrimaryChart.PeColor.QuickStyle = CType(3, QuickStyle)

        maxWeight = -9999
        minWeight = 9999

        ' Finds the weight range used for the font scaling below; with no rows, the bounds stay at
        ' 9999 and -9999.
        For _rowIndex = 1 To rowCount
            If weights(_rowIndex) > maxWeight Then maxWeight = weights(_rowIndex)
            If weights(_rowIndex) < minWeight Then minWeight = weights(_rowIndex)
        Next

        ' Reseeds Visual Basic's Rnd generator to a fixed starting point, so later Rnd calls
        ' produce a repeatable sequence.
        Rnd(-1) : Randomize(0)
        ReDim _annotationTexts(rowCount)
        For _rowIndex = 1 To rowCount

            ' Annotation slots are 0-based, so point r goes into slot r-1.
            PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)

            Dim fontSize As Single
            If AppUtilities.LevelIndex = 3 Then
                fontSize = CSng(1)
            ElseIf maxWeight = minWeight Then
                fontSize = CSng(9)
            Else
                ' Sizes scale linearly from 9 to 11.1. Example: with weights 20, 50 and 80, the
                ' point weighing 50 gets (30/60)*2.1+9 = 10.05.
                fontSize = CSng((weights(_rowIndex) - minWeight) / (maxWeight - minWeight) * 2.1 + 9)
            End If

            PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
            PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = labels(_rowIndex).ToUpper
            PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)

            PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = fontSize
            PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True

            PrimaryChart.PeAnnotation.Show = True

            Dim red As Int16, green As Int16, blue As Int16

            ' The sign tests pick a colour per quadrant: red for x>0,y>0, royal blue for x>0,y<0,
            ' green for x<0,y>0, and orange for x<0,y<0.
            If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                red = 255 : green = 0 : blue = 0
            End If
            If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                red = 65 : green = 105 : blue = 225
            End If
            If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                red = 0 : green = 102 : blue = 0
            End If
            If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                red = 204 : green = 102 : blue = 0
            End If

            PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, red, green, blue)

            ' The markers are painted white, the same as the graph and desk backgrounds set after
            ' the loop, so the annotation text is what stands out.
            PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(255, 255, 255, 255)

            PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = False
            PrimaryChart.PeAnnotation.Graph.Font(_rowIndex - 1) = "Arial"
        Next
        PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PePlot.Option.GraphDataLabels = False

        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeAnnotation.InFront = True
        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        PrimaryChart.PePlot.Option.GraphDataLabels = False
        ' AnnotationControl and Moveable let the user reposition labels that overlap.
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        AppUtilities.Labels(7) = "NOT"
        If AppUtilities.Labels(7) <> "NOT" Then
            For _rowIndex = 1 To rowCount
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37

                If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "   " & labels(_rowIndex)
                End If
                If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "   " & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "   " & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "   " & labels(_rowIndex)
                End If

                PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, 0, 0, 0)
                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                PrimaryChart.PeFont.GraphAnnotationTextSize = 1
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
                _annotationTexts(_rowIndex) = labels(_rowIndex)
            Next
            PrimaryChart.PeFont.GraphAnnotationTextSize = 90
            PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
            PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        End If
        PrimaryChart.PeUserInterface.HotSpot.Data = False
        PrimaryChart.PeFont.Label.Bold = True
        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)
        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
        ' An empty Labels(11) is treated as "NOT".
        If AppUtilities.Labels(11) = "" Then AppUtilities.Labels(11) = "NOT"

        If AppUtilities.Labels(11) = "NOT" And AppUtilities.Labels(7) <> "NOT" Then
            PrimaryChart.PePlot.Allow.Bubble = True
            PrimaryChart.PePlot.Method = CType(7, SGraphPlottingMethod)
        End If

        If AppUtilities.GreenValue = 1 Then
            PrimaryChart.PeString.MainTitle = "TUTTI"
        Else
            ' Puts AppUtilities.Messages(771), titleGap and the trimmed contents of ColumnBox and
            ' PageSizeBox into the title.
            PrimaryChart.PeString.MainTitle = AppUtilities.Messages(771) + titleGap + "termini dal   " + Trim(ColumnBox.Text) + "    al    " + Trim(PageSizeBox.Text) + "   CHI QUADRO  χ²"
        End If

        Dim firstYear As String
        ' Val turns non-numeric text into 0, and the invariant-culture ToString writes a '.'
        ' decimal, so only a number reaches the SQL text.
        firstYear = Val(AppUtilities.Labels(19)).ToString(Globalization.CultureInfo.InvariantCulture)
        AppUtilities.CommandText = "Select * from Tab_chi where anno>=" & firstYear & " group by anno order by anno"
        ' FileSizeBytes is zeroed before CountRows and read afterwards; when it is above 100, the
        ' subtitle ends in "docs" instead of "whfly". It is zeroed again afterwards.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        PrimaryChart.PeString.SubTitle = "Link analysis for last   " & AppUtilities.Labels(19) & "   whfly"
        If AppUtilities.FileSizeBytes > 100 Then PrimaryChart.PeString.SubTitle = "Link analysis for last   " & AppUtilities.Labels(19) & "   docs"
        AppUtilities.FileSizeBytes = 0

        PrimaryChart.PeFont.SubTitle.Font = "Courier New"
        PrimaryChart.PeFont.MainTitle.Font = "Courier New"
        PrimaryChart.PeFont.SizeTitleCntl = 1.0F
        PrimaryChart.PeFont.MainTitle.Bold = True
        PrimaryChart.PeFont.SubTitle.Bold = True

        PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide

        PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide

        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        ' Widens the Y range that the earlier calls left. The minimum is shifted using the already
        ' enlarged maximum. Example: with max 10 and min -5, max becomes 11 and min becomes -5 -
        ' 1.1 = -6.1.
        PrimaryChart.PeGrid.Configure.ManualMaxY += PrimaryChart.PeGrid.Configure.ManualMaxY / 10
        PrimaryChart.PeGrid.Configure.ManualMinY -= PrimaryChart.PeGrid.Configure.ManualMaxY / 10

        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        ' The X range is widened in the same order and by the same rule as Y.
        PrimaryChart.PeGrid.Configure.ManualMaxX += PrimaryChart.PeGrid.Configure.ManualMaxX / 10
        PrimaryChart.PeGrid.Configure.ManualMinX -= PrimaryChart.PeGrid.Configure.ManualMaxX / 10

        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
        PrimaryChart.PeUserInterface.Allow.Maximization = True

        ' The form is maximised before AdjustLayout runs, so the layout is computed for the final
        ' window size.
        Me.WindowState = FormWindowState.Maximized

        AdjustLayout(Me, New System.EventArgs)

        PrimaryChart.Refresh() : PrimaryChart.Visible = True
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        ExportButton.Enabled = True

        PrimaryChart.Refresh() : PrimaryChart.Visible = True

        ' Resets the chart's cached image after the refreshes, so the drawing that follows uses
        ' the final settings.
        PrimaryChart.PeFunction.ReinitializeResetImage()

        Me.Visible = True : Me.Refresh()
        ' DragButton and ExportButton are enabled only once the chart has been built.
        DragButton.Enabled = True
        MarginPanel.Visible = False
        PrimaryChart.Visible = True : PrimaryChart.Refresh()
    End Sub
End Class
