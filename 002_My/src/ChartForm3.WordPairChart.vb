Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Text
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the three-subset comparison chart for the word pair held in NextButton2.Text and
    ''' PreviousButton.Text. It counts and loads the rows the pair query returns and plots up to 20
    ''' of them on SecondaryChart. It then fills the chart's custom menus, and unless diagnostic
    ''' mode is on it shows SimilarityForm. ProcessCode calls it as its last step, so both button
    ''' texts are already set when it runs.
    ''' </summary>
    Private Sub LoadChartData2()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The row-count query wraps both selected words in fixed fragments. CountRows reports its
        ' result through FileSizeBytes, which is zeroed first so the value read next always comes
        ' from this call.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080973) & NextButton2.Text _
        & EnvironmentProbe.GetString(-354081053) & PreviousButton.Text & EnvironmentProbe.GetString(-354081030)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' The chart is capped at 20 points. For example, 35 matching rows give 20 points, 7 rows
        ' give 7, and 0 rows give 0, which takes the early return below.
        Dim pointCount As Integer = 20
        If AppUtilities.FileSizeBytes <= 20 Then pointCount = AppUtilities.FileSizeBytes
        ' With no rows, the pair is discarded. RetryCount goes back to 0, so the next word the
        ' user picks starts a new pair instead of completing this one.
        If pointCount < 1 Then

            MsgBox(AppUtilities.Messages(344), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
            NextButton2.Text = String.Empty
            PreviousButton.Text = String.Empty
            AppUtilities.RetryCount = 0
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return
        End If

        NextButton2.Visible = False
        PreviousButton.Visible = False

        SecondaryChart.Visible = False
        ' The control is reset before any data is set, so subsets, labels and styles from an
        ' earlier chart do not carry over into this one.
        Me.SecondaryChart.PeFunction.Reinitialize()
        Me.SecondaryChart.PeFunction.ReinitializeResetImage()
        Me.SecondaryChart.PeFunction.Reset()

        Cursor.Current = Cursors.WaitCursor

        ' The arrays use indices 1..50 and leave index 0 unused. The chart is 0-based, so one is
        ' subtracted when the values are copied into it.
        Dim firstValues(50) As Single, secondValues(50) As Single, sharedValues(50) As Single

        ' All 50 slots are cleared, including the shared _pointLabels field. That field is reused
        ' further down for the second menu list, so stale words from an earlier pair must not
        ' survive.
        _rowIndex = 1
        Do
            firstValues(_rowIndex) = 0
            secondValues(_rowIndex) = 0
            sharedValues(_rowIndex) = 0
            _pointLabels(_rowIndex) = String.Empty
            _rowIndex += 1
        Loop Until _rowIndex > 50

        ' The data is fetched with the same CommandText the row count used, so the rows loaded
        ' match the count that set pointCount.
        Dim adapter As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)

        Dim dt As New DataTable
        adapter.Fill(dt)

        ' Labels(10) holds the lowercased first word of the first row only while this method runs;
        ' it is cleared again after the similarity dialog closes.
        AppUtilities.Labels(10) = LCase(dt.Rows(0).Item(0))
        ' Store to the first array the original words corresponding to normalized lemmas 
        For _rowIndex = 0 To Math.Min(dt.Rows.Count, 50) - 1
            ' At most 50 rows are copied, each shifted up one slot so that row 0 lands in slot 1.
            _pointLabels(_rowIndex + 1) = LCase(dt.Rows(_rowIndex).Item(0))

            ' Column 3 is subtracted from columns 1 and 2, leaving the amounts unique to each
            ' word. For example, a row 12, 9, 4 yields first 8, second 5 and shared 4.
            firstValues(_rowIndex + 1) = dt.Rows(_rowIndex).Item(1) - dt.Rows(_rowIndex).Item(3)
            secondValues(_rowIndex + 1) = dt.Rows(_rowIndex).Item(2) - dt.Rows(_rowIndex).Item(3)
            sharedValues(_rowIndex + 1) = dt.Rows(_rowIndex).Item(3)
        Next

        Me.SecondaryChart.Visible = False
        Me.SecondaryChart.PeFunction.Reinitialize()
        Me.SecondaryChart.PeFunction.ReinitializeResetImage()
        Me.SecondaryChart.PeFunction.Reset()

        ' Subset 0 holds the first word's exclusive value, subset 1 the shared value and subset 2
        ' the second word's exclusive value. The two outer legends carry the uppercased words.
        Me.SecondaryChart.PeData.Subsets = 3
        Me.SecondaryChart.PeData.Points = pointCount
        Me.SecondaryChart.PeString.SubsetLabels(0) = EnvironmentProbe.GetString(-354081270) & UCase(NextButton2.Text)
        Me.SecondaryChart.PeString.SubsetLabels(1) = EnvironmentProbe.GetString(-354081249)
        Me.SecondaryChart.PeString.SubsetLabels(2) = EnvironmentProbe.GetString(-354081246) & UCase(PreviousButton.Text)


        Me.SecondaryChart.Visible = False
        ' Only the first pointCount of the up-to-50 loaded rows reach the chart; any rows beyond
        ' that stay in the arrays unused.
        For _rowIndex = 1 To pointCount
            Me.SecondaryChart.PeString.PointLabels(_rowIndex - 1) = _pointLabels(_rowIndex)
            Me.SecondaryChart.PeData.Y(0, _rowIndex - 1) = firstValues(_rowIndex)
            Me.SecondaryChart.PeData.Y(1, _rowIndex - 1) = sharedValues(_rowIndex)
            Me.SecondaryChart.PeData.Y(2, _rowIndex - 1) = secondValues(_rowIndex)
        Next


        ' Mode is a form-level value set to a fixed string once the pair chart's data is loaded.
        Mode = EnvironmentProbe.GetString(-354074382)

        ' The shared style and default helpers run before the settings below, so every colour,
        ' legend and plot setting assigned afterwards overrides what they set.
        AppUtilities.ApplyStyleSetting(Me.SecondaryChart)
        ChartHelpers.ApplyChartDefaults(Me.SecondaryChart)

        Me.SecondaryChart.PeFunction.Reinitialize()
        Me.SecondaryChart.PeFunction.ReinitializeResetImage()
        ' The plotting method is set through its numeric enum value, and the legend and bottom
        ' margin are adjusted to fit it.
        Me.SecondaryChart.PePlot.Method = CType(18, GraphPlottingMethod)
        Me.SecondaryChart.PeLegend.Style = LegendStyle.TwoLine
        Me.SecondaryChart.PeLegend.Location = LegendLocation.Top
        Me.SecondaryChart.PeConfigure.ImageAdjustBottom = 50

        Me.SecondaryChart.PeString.XAxisLabel = EnvironmentProbe.GetString(-354032587)
        Me.SecondaryChart.PeString.YAxisLabel = EnvironmentProbe.GetString(-354032587)

        Me.SecondaryChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        Me.SecondaryChart.PeColor.Desk = Color.FromArgb(255, 255, 248, 220)
        Me.SecondaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 248, 220)
        Me.SecondaryChart.PeColor.GraphForeground = Color.FromArgb(255, 76, 61, 139)


        ' The first custom menu entry starts with a header message and then appends each plotted
        ' label after a fixed separator, in chart order.
        Dim menuText As String = AppUtilities.Messages(429) & EnvironmentProbe.GetString(-354032587) _
            & LCase(AppUtilities.Messages(601))

        For _rowIndex = 1 To pointCount
            menuText = menuText & EnvironmentProbe.GetString(-354044570) & _pointLabels(_rowIndex)
        Next

        ' Two further counts are read through the same FileSizeBytes channel. Each count is zeroed
        ' first and copied out before the next query overwrites it.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354081225)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim rowCount As Integer = AppUtilities.FileSizeBytes

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080355)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim otherCount As Integer = AppUtilities.FileSizeBytes

        Dim extraMenuText As String = ""
        Dim labelOffset As Integer

        ' The second menu list is built only when the first count is larger. For example, counts
        ' of 12 and 12 or 5 and 9 skip it, while 12 and 5 build it.
        If rowCount > otherCount Then
            extraMenuText = AppUtilities.Messages(1456) & EnvironmentProbe.GetString(-354032587) _
            & LCase(AppUtilities.Messages(601))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080413)
            Dim extraTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' labelOffset is never assigned and stays 0. The extra words are therefore written
            ' into _pointLabels from slot 1, after the first menu text has already been built from
            ' those slots. The loop stops at 50, the last usable slot.
            For _rowIndex = 1 To extraTable.Rows.Count
                If labelOffset + _rowIndex > 50 Then Exit For
                _pointLabels(labelOffset + _rowIndex) = LCase(extraTable.Rows(_rowIndex - 1).Item(0))
                extraMenuText = extraMenuText & EnvironmentProbe.GetString(-354044570) & _pointLabels(labelOffset + _rowIndex)
            Next
        End If


        Me.SecondaryChart.PeUserInterface.Menu.CustomMenuText(0) = menuText
        ' Menu slot 1 is filled under the same condition that built extraMenuText. Otherwise the
        ' slot is left untouched.
        If rowCount > otherCount Then Me.SecondaryChart.PeUserInterface.Menu.CustomMenuText(1) = extraMenuText
        Me.SecondaryChart.PeGrid.LineControl = GridLineControl.YAxis
        Me.SecondaryChart.PeGrid.InFront = False
        Me.SecondaryChart.PeFunction.ReinitializeResetImage()


        ' The annotation table is placed relative to the current graph rectangle, 150 pixels left
        ' of its right edge and 25 below its top. The rectangle is only valid after the
        ' ReinitializeResetImage just above.
        Dim graphRect As Rectangle = Me.SecondaryChart.PeFunction.GetRectGraph()
        Dim graphTop, graphLeft, graphRight, graphBottom As Short
        graphTop = graphRect.Top : graphLeft = graphRect.Left : graphRight = graphRect.Right : graphBottom = graphRect.Bottom
        Me.SecondaryChart.PeAnnotation.Table.X = graphRight - 150
        Me.SecondaryChart.PeAnnotation.Table.Y = graphTop + 25
        Me.SecondaryChart.PeUserInterface.HotSpot.Point = True
        ' The three subsets get red, green and blue with alpha 180. DispatchCommand later compares
        ' SubsetColors(1) against a different colour to decide which FormatBox entry to select.
        Me.SecondaryChart.PeColor.SubsetColors(0) = Color.FromArgb(180, 255, 0, 0)
        Me.SecondaryChart.PeColor.SubsetColors(1) = Color.FromArgb(180, 0, 255, 0)
        Me.SecondaryChart.PeColor.SubsetColors(2) = Color.FromArgb(180, 0, 0, 255)
        Me.SecondaryChart.PeString.MainTitle = UCase(AppUtilities.Messages(322))
        Me.SecondaryChart.PeFont.SizeTitleCntl = 0.8
        Me.SecondaryChart.PePlot.Option.GradientBars = 8
        Me.SecondaryChart.PePlot.DataShadows = DataShadows.ThreeDimensional


        ' When LastErrorCode is 1, the Y axis is capped manually at 0.999 instead of being
        ' auto-scaled.
        If AppUtilities.LastErrorCode = 1 Then
            Me.SecondaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.Max
            Me.SecondaryChart.PeGrid.Configure.ManualMaxY = 0.999
        End If

        Me.SecondaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        Me.SecondaryChart.PeUserInterface.Dialog.PlotCustomization = True
        Me.SecondaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Show
        Me.SecondaryChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Show
        Me.SecondaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Show
        Me.SecondaryChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Show

        ' Reinitialize applies all the property changes above before the control repaints.
        Me.SecondaryChart.PeFunction.Reinitialize()
        Me.SecondaryChart.Refresh()

        ' In animated mode the desk and graph backgrounds are switched to white. This happens
        ' after the refresh above, so the cream colours set earlier were used for that render.
        If AppUtilities.IsAnimated Then
            SecondaryChart.PeColor.Desk = Color.White
            SecondaryChart.PeColor.GraphBackground = Color.White
        End If

        StatusLabel.Visible = False
        TitleLabel.Visible = False
        Me.SecondaryChart.Visible = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ExportButton.Enabled = True
        DragButton.Enabled = True
        ' Labels(5) and Labels(6) record the pair now on screen. DispatchCommand ignores a SortBox
        ' selection equal to Labels(5).
        AppUtilities.Labels(5) = NextButton2.Text
        AppUtilities.Labels(6) = PreviousButton.Text
        MarginPanel.Visible = True

        ' And evaluates both sides. The similarity dialog is shown only when the chart is visible
        ' and diagnostic mode is off; otherwise the diagnostic flag is cleared, so it suppresses
        ' the dialog for a single call.
        If Me.SecondaryChart.Visible = True And Not AppUtilities.IsDiagnosticMode Then
            PrimaryChart.Visible = False
            ' Labels(8) is the channel for talking to SimilarityForm. It is set before the dialog
            ' opens, and its value afterwards decides whether the new-entry dialog follows.
            AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080545)
            AppUtilities.Labels(5) = NextButton2.Text
            AppUtilities.Labels(6) = PreviousButton.Text
            Dim dialog As New SimilarityForm
            dialog.Height = 250
            dialog.GetResultList.Height = 200

            ' ShowDialog blocks until the user closes the form, which is then closed and disposed,
            ' so no instance outlives this call.
            dialog.ShowDialog() : dialog.Close() : dialog.Dispose()
            If AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080532) Then
                ShowNewEntryDialog() : AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080525)
            End If

            ' Both labels are cleared so the values left by this run cannot reach the next dialog.
            AppUtilities.Labels(10) = "" : AppUtilities.Labels(8) = ""

        Else
            AppUtilities.IsDiagnosticMode = False
        End If

    End Sub

    ''' <summary>
    ''' Routes a selection in SortBox to the matching loader or analysis. At LevelIndex 3 it picks a
    ''' grid, report or export by caption. At any other level it handles matrix sources: it checks
    ''' the word count, builds the weight and score matrices if their table is missing, then refills
    ''' FormatBox and runs the analysis.
    ''' </summary>
    Private Sub DispatchCommand(ByVal onSender As System.Object, ByVal onArgs As System.EventArgs)

        Dim lookupName As String
        Dim wordCount As Integer
        Dim tableFound As Short
        Dim scaleFactor As Single
        Dim baseMatrix(,) As Double

        ' LastErrorCode 1111 suppresses exactly one dispatch: it is reset to 0 and the handler
        ' returns without acting.
        If AppUtilities.LastErrorCode = 1111 Then AppUtilities.LastErrorCode = 0 : Exit Sub
        ' Or evaluates both tests. The handler acts only while IsTrialMode is True and SortBox
        ' differs from the word stored in Labels(5).
        If Not AppUtilities.IsTrialMode Or SortBox.Text = AppUtilities.Labels(5) Then Exit Sub

        If AppUtilities.LevelIndex = 3 Then

            If AppUtilities.LevelIndex = 3 And SortBox.Text = SecondOption Then

                lookupName = EnvironmentProbe.GetString(-354070462)
                ' The export runs only if the named table exists; otherwise a message is shown and
                ' nothing is exported.
                If AppUtilities.TableExists(lookupName) = False Then
                    MsgBox(EnvironmentProbe.GetString(-354080639))
                Else
                    ExportMatrixToFile()
                End If

            ElseIf SortBox.Text = UCase(FirstOption) Then
                LoadStatisticsGrid()
            Else
                ' Every caption except ButtonCaptions(1) fills the form with the data grid and
                ' hides the help browser before its loader runs.
                If Not SortBox.Text = ButtonCaptions(1) Then
                    DataGrid.Dock = DockStyle.Fill
                    HelpBrowser.Visible = False
                End If

                If SortBox.Text = ButtonCaptions(1) Then
                    LoadSummaryGrid()
                ElseIf SortBox.Text = ButtonCaptions(12) Then
                    ShowProgressReport()
                    Exit Sub
                ElseIf SortBox.Text = ButtonCaptions(4) Then
                    PopulateGrid(ButtonCaptions(8))
                    Exit Sub
                ElseIf SortBox.Text = ButtonCaptions(5) Then
                    LoadReport()
                ElseIf SortBox.Text = ButtonCaptions(2) Then
                    LoadHighlightedGrid()
                ElseIf SortBox.Text = ButtonCaptions(3) Then
                    RunAnalysis(Me, New System.EventArgs)
                ElseIf SortBox.Text = ButtonCaptions(6) Then
                    ExportRowsToFile()
                ElseIf SortBox.Text = ButtonCaptions(9) Then
                    If AppUtilities.InputLength <> 0 Then
                        MsgBox(EnvironmentProbe.GetString(-354080704))
                    Else
                        LoadFormattedTable()
                    End If
                    Exit Sub
                ElseIf SortBox.Text = ButtonCaptions(13) Then
                    LoadTableGrid()
                ElseIf SortBox.Text = ButtonCaptions(16) Then
                    LoadMatrix()
                End If

                ' A loader can set 1111 to stop the layout change that follows; the code is
                ' consumed here too.
                If AppUtilities.LastErrorCode = 1111 Then AppUtilities.LastErrorCode = 0 : Exit Sub

                PrimaryChart.Visible = False
                MarginPanel.Visible = True
            End If

        Else
            ' StateCodes(25) becomes 0 when both combo boxes still match the stored Labels(5) and
            ' Labels(7), and 5 when either differs.
            If AppUtilities.Labels(5) = SortBox.Text And AppUtilities.Labels(7) = FormatBox.Text Then
                AppUtilities.StateCodes(25) = 0
            Else
                AppUtilities.StateCodes(25) = 5
            End If

            ' A fixed two-character prefix on the selection chooses the matrix path (ColumnCount
            ' 2); any other selection uses ColumnCount 1.
            If Strings.Left(SortBox.Text, 2) = EnvironmentProbe.GetString(-354080643) Then

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
                AppUtilities.TotalBytes = 0
                ' The word count comes back through TotalBytes, which is zeroed before the query.
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                wordCount = AppUtilities.TotalBytes
                ' Only counts from 50 through 3000 continue. For example, 49 and 3001 are both
                ' refused with a message, while 50 and 3000 proceed.
                If wordCount < 50 Then
                    ' The last eight characters of Messages(1306) are cut off before the count and
                    ' further text are appended.
                    MsgBox(Strings.Left(AppUtilities.Messages(1306), Strings.Len(AppUtilities.Messages(1306)) - 8) & EnvironmentProbe.GetString(-354080722) & AppUtilities.Messages(630) & Str(wordCount) & EnvironmentProbe.GetString(-354080709) & AppUtilities.Messages(672), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                    Exit Sub
                End If

                If wordCount > 3000 Then
                    MsgBox(AppUtilities.Messages(699) & Str(3000) & AppUtilities.Messages(76), MsgBoxStyle.Exclamation, AppUtilities.Messages(772) & Str(wordCount) & EnvironmentProbe.GetString(-354079796))
                    Exit Sub
                End If

                AppUtilities.ColumnCount = 2

                lookupName = EnvironmentProbe.GetString(-354059588)
                ' tableFound stays 0 unless the table exists, so the matrices are rebuilt only
                ' when it is missing.
                If AppUtilities.TableExists(lookupName) Then tableFound = 1

                If Not tableFound = 1 Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    wordCount = AppUtilities.TotalBytes
                    Dim gridRows As Integer = ResultsGrid.RowCount
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' ReDim gives indices 0..wordCount in both dimensions. For example, 120 words
                    ' give a 121 by 121 matrix, and resultMatrix is sized the same way.
                    ReDim AppUtilities.WeightMatrix(wordCount, wordCount)
                    Dim resultMatrix(wordCount, wordCount) As Double
                    lookupName = UCase(SortBox.Text)
                    ' scaleFactor and baseMatrix start as 0 and Nothing and are handed to
                    ' LoadWeightMatrix, then passed on to ComputeScoreMatrix, which fills
                    ' ScoreMatrix.
                    Statistics.LoadWeightMatrix(lookupName, scaleFactor, baseMatrix, AppUtilities.WeightMatrix)
                    ' StateCodes(38) is 38 only while the score matrix is computed and goes back
                    ' to 0 straight after.
                    AppUtilities.StateCodes(38) = 38
                    Statistics.ComputeScoreMatrix(scaleFactor, baseMatrix, AppUtilities.WeightMatrix, resultMatrix, AppUtilities.ScoreMatrix)
                    AppUtilities.StateCodes(38) = 0
                    My.Forms.ProgressForm.Close()
                    MsgBox(AppUtilities.Messages(1551) & EnvironmentProbe.GetString(-354064331) & UCase(AppUtilities.Labels(4)), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                End If
            Else
                AppUtilities.ColumnCount = 1
            End If

            ' While IsTrialMode is False, any re-entry into this handler returns at the guard
            ' above. This covers the FormatBox item and text changes, until the flag is set back
            ' to True.
            AppUtilities.IsTrialMode = False
            FormatBox.Items.Clear()
            FormatBox.Items.Add(AppUtilities.Messages(363))
            FormatBox.Items.Add(SortBox.Text)
            FormatBox.Items.Add(UCase(AppUtilities.Messages(322)))
            FormatBox.Items.Add(AppUtilities.Messages(1309))
            ' StateCodes(47) is set to 33 each time FormatBox is repopulated here.
            AppUtilities.StateCodes(47) = 33

            ' With the primary chart hidden, the subset colour decides the selection. After
            ' LoadChartData2, SubsetColors(1) is (180, 0, 255, 0), which is not equal to (100,
            ' 173, 255, 47), so the uppercased Messages(322) entry is chosen. That entry is the
            ' same text used as the pair chart's title.
            If Not PrimaryChart.Visible Then
                If Me.SecondaryChart.PeColor.SubsetColors(1).Equals(Color.FromArgb(100, 173, 255, 47)) Then
                    FormatBox.Text = SortBox.Text
                Else
                    FormatBox.Text = UCase(AppUtilities.Messages(322))
                End If
            Else
                FormatBox.Text = AppUtilities.Messages(363)
            End If

            AppUtilities.IsTrialMode = True

            ' When ColumnCount is 3 it is set back to 1 and the analysis is skipped. Any other
            ' value runs RunAnalysis on Labels(4).
            If AppUtilities.ColumnCount = 3 Then
                AppUtilities.ColumnCount = 1
            Else
                RunAnalysis(AppUtilities.Labels(4))
            End If

        End If

    End Sub

End Class
