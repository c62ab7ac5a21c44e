' Builds a labelled scatter chart from a query result, moves a two-step workflow forward using the
' shared AppUtilities.GreenValue flag, and rebuilds a table of large scores. RenderPlot reads rows
' whose columns 1 and 2 give x and y and column 3 a value scaled by 100. It copies labels into the
' form's _pointLabels array and colours each point by the quadrant it falls in around the column
' means. AdvanceWorkflow runs preparation commands when GreenValue is 0 and sets it to 1. On the
' next call it either issues two commands built from ColumnBox and PageSizeBox or resets
' GreenValue to 0 and calls BuildResultsTable, which then takes its StatisticsReport branch.
Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does all of its work inside the first table check; when that table is absent it returns and
    ''' leaves the chart, the export button and the indices untouched.
    ''' </summary>
    Private Sub RenderPlot()

        Dim tableFound As Byte = 0
        Dim lab As String
        Dim nn As String

        lab = EnvironmentProbe.GetText(-354068812)
        If AppUtilities.TableExists(lab) = True Then tableFound = 1

        If tableFound = 1 Then

            ' Set before any plotting work starts; nothing later in this method changes it, so it
            ' keeps this value after a successful plot.
            AppUtilities.LastErrorCode = 68

            '---------------------------
            'CHECK FOR 2 VARIABLES
            '---------------------------
            nn = 0
            lab = EnvironmentProbe.GetText(-354041672)
            If AppUtilities.TableExists(lab) = True Then nn = 1

            Dim n1() As Double
            Dim n2() As Double
            Dim nlabels() As String
            ' Default capacity is slots 0..500; with slot 0 unused, up to 500 rows fit without
            ' resizing.
            ReDim n1(0 To 500)
            ReDim n2(0 To 500)
            ReDim nlabels(0 To 500)

            Dim kk As Integer
            Dim corr() As Double
            ReDim corr(0 To 500)

            Dim i1 As Short = 0
            Dim i2 As Short = 0
            Dim idx As Short = 0

            ' Clears indices 0..500, so _pointLabels must already hold at least 501 elements or
            ' Array.Clear throws.
            Array.Clear(_pointLabels, 0, 501)

            lab = EnvironmentProbe.GetText(-354101519)
            AppUtilities.RunConditionalUpdate(lab)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354099690)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim wrdTable As DataTable
            Dim wrdRows As Integer

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354106958)
            wrdTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            wrdRows = wrdTable.Rows.Count
            AppUtilities.TabIndex = wrdRows
            ' Plain ReDim discards contents, which is harmless because nothing has been filled
            ' yet. For example, 620 rows gives arrays 0..620, and slots 1..620 are used.
            If wrdRows > 500 Then
                ReDim n1(0 To wrdRows)
                ReDim n2(0 To wrdRows)
                ReDim nlabels(0 To wrdRows)
                ReDim corr(0 To wrdRows)
                ' Preserve keeps existing labels, but _pointLabels is grown only when it is
                ' shorter than the row count.
                If UBound(_pointLabels) < wrdRows Then ReDim Preserve _pointLabels(0 To wrdRows)
            End If

            Dim sumX As Single = 0
            Dim sumY As Single = 0
            Dim maxi1 As Single = -999999

            ' Sums x (column 1) and y (column 2) over every row, so the means cover all rows and
            ' not only the plotted ones.
            For _rowIndex = 0 To (wrdRows - 1)
                If wrdTable.Rows(_rowIndex)(3) > maxi1 Then
                    maxi1 = wrdTable.Rows(_rowIndex)(3)
                End If
                sumX = sumX + wrdTable.Rows(_rowIndex)(1)
                sumY = sumY + wrdTable.Rows(_rowIndex)(2)
            Next _rowIndex

            ' The division is floating-point, so with zero rows both means become NaN instead of
            ' throwing; every quadrant comparison against NaN is then false.
            Dim meanX As Single = sumX / wrdRows
            Dim meanY As Single = sumY / wrdRows

            '-------------------------
            ' CORRESPONDENCE ANALYSIS
            '-------------------------

            kk = 0

            ' Arrays are filled from index 1, so table row r-1 lands at slot r and slot 0 is
            ' unused. Slots run to at least 500, and further when there are more rows.
            For _rowIndex = 1 To wrdRows
                ' The label comes from column 0, passed through a late-bound call to a shared
                ' Microsoft.VisualBasic.Strings member whose name comes from GetText, and is then
                ' converted with CStr.
                nlabels(_rowIndex) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), New Object() {wrdTable.Rows(_rowIndex - 1)(0)}, Nothing, Nothing, Nothing))
                _pointLabels(_rowIndex) = nlabels(_rowIndex)
                n1(_rowIndex) = wrdTable.Rows(_rowIndex - 1)(1)
                n2(_rowIndex) = wrdTable.Rows(_rowIndex - 1)(2)
                ' Records the first 1-based slot whose column 0 equals the marker text. The And
                ' operator does not short-circuit, so the comparison is also evaluated on later
                ' rows. A marker at table row 4 gives kk = 5.
                If kk = 0 And wrdTable.Rows(_rowIndex - 1)(0) = EnvironmentProbe.GetText(-354028188) Then kk = _rowIndex

                ' Column 3 is scaled to a percentage, e.g. 0.37 becomes 37.
                corr(_rowIndex) = wrdTable.Rows(_rowIndex - 1)(3) * 100
                ' These three stay 0 throughout, so the annotation colour set further down is
                ' always opaque black.
                i1 = 0
                i2 = 0
                idx = 0

            Next _rowIndex

            '-----------------------
            '  POSITION NODE TEXT
            '-----------------------

            Dim nOption As Short = 1
            ' Only the points before the marker row are plotted: kk = 5 gives 4 points. When there
            ' is no marker (kk = 0), or the marker sits in the first row (kk = 1), all rows are
            ' plotted.
            If kk > 1 Then
                _pointCount = kk - 1
            Else : _pointCount = wrdRows
            End If

            ' Mode must be set before PlotLabeledPoints because it is passed to that call.
            Mode = EnvironmentProbe.GetText(-354097084)

            ' Clears the chart's previous state so the new plot does not inherit earlier data or
            ' settings.
            PrimaryChart.PeFunction.Reinitialize()
            PrimaryChart.PeFunction.ReinitializeResetImage()
            PrimaryChart.PeFunction.Reset()

            PrimaryChart.PeUserInterface.Dialog.Modal = False

            AppUtilities.ApplyStyleSetting(PrimaryChart)

            ' Receives arrays whose data start at index 1, together with the point count chosen
            ' above.
            ChartHelpers.PlotLabeledPoints(PrimaryChart, nlabels, n1, n2, corr, _pointCount, nOption, Mode)

            PrimaryChart.PeColor.QuickStyle = QuickStyle.LightLine
            PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
            PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax

            ' Despite the names, pX ends as the largest x, pY the smallest x, sX the largest y and
            ' sY the smallest y. All rows are scanned, not just the plotted count.
            Dim pX As Single = -9999
            Dim pY As Single = 9999
            Dim sX As Single = -9999
            Dim sY As Single = 9999
            For i As Integer = 1 To wrdRows
                If n1(i) > pX Then pX = n1(i)
                If n2(i) > sX Then sX = n2(i)
                If n1(i) < pY Then pY = n1(i)
                If n2(i) < sY Then sY = n2(i)
            Next i

            ' The x range always starts at -0.001 whatever the data: a largest x of 0.8 gives
            ' -0.001..0.81.
            PrimaryChart.PeGrid.Configure.ManualMaxX = pX + 0.01
            PrimaryChart.PeGrid.Configure.ManualMinX = -0.001

            ' The y range pads both ends by 0.05: y from 0.1 to 0.6 gives 0.05..0.65.
            PrimaryChart.PeGrid.Configure.ManualMaxY = sX + 0.05
            PrimaryChart.PeGrid.Configure.ManualMinY = sY - 0.05

            ' Annotations are zero-based, so the point in slot r becomes annotation r-1.
            For _rowIndex = 1 To wrdRows
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = n1(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = n2(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                ' Strict inequalities mean a point lying exactly on a mean gets no colour or text
                ' from these four tests. The text prefix depends only on whether y is above or
                ' below the mean; the colour depends on the quadrant. With means (0.3, 0.2), a
                ' point at (0.5, 0.1) gets cyan and the below-mean prefix.
                If n1(_rowIndex) > meanX And n2(_rowIndex) > meanY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 105, 180)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & nlabels(_rowIndex)
                End If

                If n1(_rowIndex) > meanX And n2(_rowIndex) < meanY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 0, 255, 255)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & nlabels(_rowIndex)
                End If

                If n1(_rowIndex) < meanX And n2(_rowIndex) > meanY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 124, 252, 0)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & nlabels(_rowIndex)
                End If

                If n1(_rowIndex) < meanX And n2(_rowIndex) < meanY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 215, 0)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & nlabels(_rowIndex)
                End If

                PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, i1, i2, idx)

                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)

                ' Set on every pass but overwritten with 90 further down, so 90 is the size that
                ' remains.
                PrimaryChart.PeFont.GraphAnnotationTextSize = 1
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
            Next _rowIndex

            ' A dash-dot line at x = meanX uses the x-axis slot 0, and one at y = meanY uses the
            ' y-axis slot 1. These are separate arrays, so the indices do not collide.
            PrimaryChart.PeAnnotation.Line.XAxis(0) = meanX
            PrimaryChart.PeAnnotation.Line.XAxisType(0) = LineAnnotationType.DashDot
            PrimaryChart.PeAnnotation.Line.XAxisColor(0) = System.Drawing.Color.FromArgb(255, 198, 0, 0)
            PrimaryChart.PeAnnotation.Line.XAxisText(0) = String.Empty
            PrimaryChart.PeAnnotation.Line.XAxisInFront(0) = CType(2, AnnotationInFront)

            PrimaryChart.PeAnnotation.Line.YAxis(1) = meanY
            PrimaryChart.PeAnnotation.Line.YAxisType(1) = LineAnnotationType.DashDot
            PrimaryChart.PeAnnotation.Line.YAxisColor(1) = System.Drawing.Color.FromArgb(255, 198, 0, 0)
            PrimaryChart.PeAnnotation.Line.YAxisText(1) = String.Empty
            PrimaryChart.PeAnnotation.Line.YAxisInFront(1) = CType(2, AnnotationInFront)

            '-----------------
            ' ASSIGN COLORS
            '-----------------
            lab = EnvironmentProbe.GetText(-354101519)
            ' Repeats the same conditional update that ran before the query.
            AppUtilities.RunConditionalUpdate(lab)

            PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
            PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
            PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)

            PrimaryChart.PePlot.Option.GraphDataLabels = False
            PrimaryChart.PeAnnotation.Show = True
            PrimaryChart.PeFont.GraphAnnotationTextSize = 90
            PrimaryChart.PeAnnotation.InFront = True
            PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
            PrimaryChart.PePlot.Option.GraphDataLabels = False
            ' Annotations are movable only while the chart is being configured; they are locked
            ' again after the refresh.
            PrimaryChart.PeAnnotation.Graph.Moveable = True

            PrimaryChart.PeAnnotation.Graph.BackColor = System.Drawing.Color.FromArgb(200, 255, 255, 255)

            ' Turned back on further down, so data hotspots end up enabled.
            PrimaryChart.PeUserInterface.HotSpot.Data = False
            PrimaryChart.PeFont.Label.Bold = True

            PrimaryChart.PeColor.GraphForeground = System.Drawing.Color.FromArgb(255, 0, 0, 0)
            PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True

            ' An empty Labels(11) is given the marker text first, so an empty value also selects
            ' the bubble method in the next test.
            If AppUtilities.Labels(11) = String.Empty Then AppUtilities.Labels(11) = EnvironmentProbe.GetText(-354026392)
            If AppUtilities.Labels(11) = EnvironmentProbe.GetText(-354026392) Then
                PrimaryChart.PePlot.Allow.Bubble = True
                PrimaryChart.PePlot.Method = CType(7, SGraphPlottingMethod)
            End If
            '------------------------------
            '  MENU OPTIONS
            '------------------------------

            Dim ic1 As String = (AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744))
            ' The menu entry joins three messages, separated by the same GetText text.
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = ic1

            PrimaryChart.PeUserInterface.HotSpot.Data = True
            PrimaryChart.PeString.MainTitle = AppUtilities.Messages(1313)
            PrimaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
            PrimaryChart.PeFont.SizeTitleCntl = 0.8
            PrimaryChart.PeFont.MainTitle.Bold = True

            PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
            PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
            PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
            PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
            PrimaryChart.PeUserInterface.Allow.Maximization = True

            PrimaryChart.Refresh()
            PrimaryChart.Visible = True
            ' Locks annotation positions now that the refreshed chart is shown.
            PrimaryChart.PeAnnotation.Graph.Moveable = False

            ' Export becomes available only after a plot has been completed.
            ExportButton.Enabled = True

            AppUtilities.EndIndex = 3
            AppUtilities.StartIndex = 3

        End If

    End Sub

    ''' <summary>
    ''' Acts as a two-state step driven by GreenValue: 0 prepares and moves to 1, and 1 either runs
    ''' the graph commands or builds results, returning to 0 in both cases. Any other value does
    ''' nothing.
    ''' </summary>
    Private Sub AdvanceWorkflow()

        Dim lab As String

        Select Case (AppUtilities.GreenValue)

            Case 1 ' GRAPH CASES

                Dim k0 As Short = 0

                ' ASSIGN VARIABLES
                k0 = 0
                ' When the first table is absent, one command runs only if a second table exists,
                ' and another command always follows.
                lab = EnvironmentProbe.GetText(-354068834)
                If AppUtilities.TableExists(lab) = True Then k0 = 1
                If k0 = 0 Then
                    lab = EnvironmentProbe.GetText(-354060321)
                    If AppUtilities.TableExists(lab) = True Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354107152)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354107215)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If

                lab = EnvironmentProbe.GetText(-354060321)
                AppUtilities.RunConditionalUpdate(lab) ' VOCABULARY TABLE

                lab = EnvironmentProbe.GetText(-354041315)
                AppUtilities.RunConditionalUpdate(lab)

                k0 = 0
                lab = EnvironmentProbe.GetText(-354028110)
                If AppUtilities.TableExists(lab) = True Then k0 = 1
                If k0 = 1 Then
                    ' The numbers come from the integer part of each box's text: Val gives 0 for
                    ' non-numeric text and Fix truncates, so " 3.7" becomes "3". The two commands
                    ' differ only in their final text.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354107273) & CStr(Fix(Val(Trim(ColumnBox.Text)))) & EnvironmentProbe.GetText(-354037834) & CStr(Fix(Val(Trim(PageSizeBox.Text)))) & EnvironmentProbe.GetText(-354107335) ' NETWORK GRAPH
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354107273) & CStr(Fix(Val(Trim(ColumnBox.Text)))) & EnvironmentProbe.GetText(-354037834) & CStr(Fix(Val(Trim(PageSizeBox.Text)))) & EnvironmentProbe.GetText(-354106388) ' BUBBLE PLOT
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.GreenValue = 0
                Else
                    ' Reset before the call so that BuildResultsTable takes its StatisticsReport
                    ' branch.
                    AppUtilities.GreenValue = 0
                    BuildResultsTable()
                End If

            Case 0 ' PREPARES PROCEDURE

                lab = EnvironmentProbe.GetText(-354060321)
                AppUtilities.RunConditionalUpdate(lab) ' VOCABULARY TABLE
                lab = EnvironmentProbe.GetText(-354041315)
                AppUtilities.RunConditionalUpdate(lab)

                lab = EnvironmentProbe.GetText(-354068834)
                If AppUtilities.TableExists(lab) = True Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354106474) ' ADDS TABLE
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354106541)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' Makes the next call take the graph branch.
                AppUtilities.GreenValue = 1

        End Select

    End Sub

    ''' <summary>
    ''' Loads a table and runs one of two analyses depending on GreenValue. Unless it exits early,
    ''' it then runs four commands, refills the three combo boxes and bulk-copies every score of
    ''' magnitude 1.96 or more into a target table.
    ''' </summary>
    Private Sub BuildResultsTable()

        Dim lab As String
        Dim wrdTable As DataTable
        Dim wrdRows As Integer
        Dim nrw As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        AppUtilities.ApplicationTitle = EnvironmentProbe.GetText(-354106595)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106585)
        wrdTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        wrdRows = wrdTable.Rows.Count

        If AppUtilities.GreenValue = 1 Then

            lab = EnvironmentProbe.GetText(-354106595)
            SimilarityAnalysis.RunAnalysis(lab)

        Else

            Dim dFactor(,) As Single
            Dim sFactor() As String
            Dim fFactor() As Single
            Dim KS As Boolean

            ' Minimal arrays with indices 0..1, handed to StatisticsReport.RunAnalysis along with
            ' the loaded table.
            ReDim dFactor(1, 1)
            ReDim sFactor(1)
            ReDim fFactor(1)

            KS = False

            lab = EnvironmentProbe.GetText(-354106595)
            Call StatisticsReport.RunAnalysis(wrdTable, dFactor, sFactor, 0, fFactor, lab, KS)

            AppUtilities.HasRunOnce = False

            ' When Labels(62) matches this text, the method returns before the commands, the box
            ' refill and the score copy, and the cursor is not reset here.
            If AppUtilities.Labels(62) = EnvironmentProbe.GetText(-354027394) Then Exit Sub

        End If

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106669)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106741)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106789)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106840)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' All three boxes are cleared before refilling.
        ZoomBox.Items.Clear()
        ColumnBox.Items.Clear()
        PageSizeBox.Items.Clear()
        ' Str adds a leading space to positive numbers, e.g. " 1"; AdvanceWorkflow trims before
        ' calling Val. If ZoomLevel is below 1, the boxes stay empty.
        For _rowIndex = 1 To AppUtilities.ZoomLevel
            ColumnBox.Items.Add(Str(_rowIndex))
            PageSizeBox.Items.Add(Str(_rowIndex))
            ZoomBox.Items.Add(Str(_rowIndex))
        Next _rowIndex

        ColumnBox.Text = EnvironmentProbe.GetText(-354041232)
        PageSizeBox.Text = EnvironmentProbe.GetText(-354041224)
        ZoomBox.Text = EnvironmentProbe.GetText(-354041232)

        ZoomBox.Visible = True

        nrw = AppUtilities.ZoomLevel

        ' DEACTIVATE EXCEPT SAVE
        lab = EnvironmentProbe.GetText(-354105863)
        AppUtilities.RunConditionalUpdate(lab)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354105976)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Dim wrdTable1 As DataTable
        wrdTable1 = New DataTable
        ' The three columns hold the score's column number, the row's column 0 value and the score
        ' itself.
        wrdTable1.Columns.Add(EnvironmentProbe.GetText(-354102683))
        wrdTable1.Columns.Add(EnvironmentProbe.GetText(-354029726))
        wrdTable1.Columns.Add(EnvironmentProbe.GetText(-354106024))

        Dim scoreTable As DataTable
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354106003)
        scoreTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Column 0 of each row identifies it and column 1 is skipped; columns 2 onward are scored.
        For _rowIndex = 0 To scoreTable.Rows.Count - 1

            For _columnIndex = 2 To scoreTable.Columns.Count - 1

                ' Both bounds are inclusive: -2.1 and 1.96 are kept, 1.5 is not. The Or does not
                ' short-circuit, so both comparisons run.
                Dim bvb As Boolean = CBool(scoreTable.Rows(_rowIndex)(_columnIndex) >= 1.96 Or scoreTable.Rows(_rowIndex)(_columnIndex) <= -1.96)

                If bvb = True Then

                    Dim _wd_Row As DataRow
                    _wd_Row = wrdTable1.NewRow

                    ' Stores the column index minus 1, so score column 2 is recorded as 1.
                    _wd_Row(EnvironmentProbe.GetText(-354102683)) = _columnIndex - 1
                    _wd_Row(EnvironmentProbe.GetText(-354029726)) = scoreTable.Rows(_rowIndex)(0)
                    _wd_Row(EnvironmentProbe.GetText(-354106024)) = scoreTable.Rows(_rowIndex)(_columnIndex)
                    wrdTable1.Rows.Add(_wd_Row)

                End If
            Next _columnIndex
        Next _rowIndex

        Dim targetName As String
        targetName = EnvironmentProbe.GetText(-354105863)
        ' The target is named by the same text used in the conditional update that precedes the
        ' table build.
        AppUtilities.BulkCopyValue(wrdTable1, targetName)

        lab = EnvironmentProbe.GetText(-354041315)
        AppUtilities.RunConditionalUpdate(lab)

        lab = EnvironmentProbe.GetText(-354060321)
        AppUtilities.RunConditionalUpdate(lab)

        ' Restores the cursor that was set to wait at the start; the early-exit path returns
        ' before reaching this line.
        Cursor.Current = Cursors.Default

    End Sub

End Class
