Imports SD = System.Drawing.Color

Partial Friend NotInheritable Class MainForm9
    Inherits Form

    '*********************************|FREQUENCY LIST|**********************************************
    Private Sub RadButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        ' Handler for the start button. A grid with fewer than four columns cannot be analysed, so
        ' the button is disabled and nothing else runs.
        If DataGrid.ColumnCount < 4 Then
            MsgBox(EnvironmentProbe.dgh(-353965288), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
            CType(StartButton, Control).Enabled = False
            Exit Sub
        End If

        ' f holds the total number of series and ho the number that are checked. For example, 7 of
        ' 10 checked gives f = 10 and ho = 7.
        Dim i, f, ho As Integer
        StartButton.Border.BaseColor = SD.LightGray
        AppUtilities.IsChecked = True
        f = SeriesList.Items.Count
        ho = 0
        For i = 0 To f - 1
            If SeriesList.Items.Item(i).Checked Then
                ho += 1
            End If
        Next
        ' At least three checked series are required. With only 2 checked the handler stops and
        ' leaves every button as it was.
        If ho < 3 Then
            MsgBox(EnvironmentProbe.dgh(-353965402), MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------
        If ho = f Then
            ' With every series checked, no filtering is needed. The new table is only a
            ' placeholder, because LoadDataIntoGrid replaces it with the grid's own DataSource
            ' unless LastErrorCode is 101.
            Dim lfd1 As DataTable = New DataTable
            SeriesList.Enabled = False
            LoadDataIntoGrid(lfd1)
        Else
            '--------------------------------------------------------------------------------------------
            Dim lfd As DataTable

            ' The dialog reports the user's choice through LastErrorCode, so the code is reset
            ' first. Afterwards, 3 aborts and 1 loads all columns. Any other value, including an
            ' untouched 0, filters out the unchecked series.
            AppUtilities.LastErrorCode = 0
            SeriesLoadDialog.Text = AppUtilities.Messages(1049)
            ' The label combines the palette text, the total series count and message 980 without
            ' its last two characters. Str puts a leading space before a positive count, so 10
            ' becomes " 10".
            SeriesLoadDialog.rlab1.Text = EnvironmentProbe.dgh(-354106222) & PaletteCombo.Text & EnvironmentProbe.dgh(-354041183) & UCase(AppUtilities.Messages(1559)) & EnvironmentProbe.dgh(-354106222) & Str(f) & EnvironmentProbe.dgh(-353965475) & Strings.Left(AppUtilities.Messages(980), Len(AppUtilities.Messages(980)) - 2)
            SeriesLoadDialog.rbt1.Text = UCase(AppUtilities.Messages(1565))
            SeriesLoadDialog.rbt2.Text = UCase(AppUtilities.Messages(1566))
            SeriesLoadDialog.rbt3.Text = UCase(AppUtilities.Messages(1567))
            SeriesLoadDialog.rbt4.Text = UCase(AppUtilities.Messages(1568))
            SeriesLoadDialog.rlab1.Visible = True
            SeriesLoadDialog.rbt1.Visible = True
            SeriesLoadDialog.rbt2.Visible = True
            SeriesLoadDialog.rbt5.Text = AppUtilities.Messages(1255)
            SeriesLoadDialog.rbt3.Visible = True
            SeriesLoadDialog.rbt4.Visible = True
            SeriesLoadDialog.rbt5.Visible = True
            SeriesLoadDialog.rtxt11.Visible = True
            SeriesLoadDialog.rtx1.Visible = False
            ' ShowDialog is modal, so the code below runs only after the user has closed the
            ' dialog.
            SeriesLoadDialog.ShowDialog()
            AppUtilities.EndIndex = 3
            SeriesLoadDialog.Close()

            ' Aborting here also skips enabling the advanced, preview and repeat buttons at the
            ' end of the handler.
            If AppUtilities.LastErrorCode = 3 Then Exit Sub

            lfd = New DataTable

            ' Choice 1 loads the whole grid even though some series are unchecked.
            If AppUtilities.LastErrorCode = 1 Then
                LoadDataIntoGrid(lfd)
            Else
                ' PageCount records how many series were left unchecked. With f = 10 and ho = 7 it
                ' becomes 3.
                AppUtilities.PageCount = f - ho
                FilterCheckedColumns(lfd)

                AppUtilities.EndIndex = 3
            End If
        End If
        '----
        AdvancedButton.Enabled = True
        ' Reached on every path that did not exit early, so these buttons become usable only after
        ' a load or a filter.
        PreviewButton.Enabled = True
        CType(RepeatButton, Control).Enabled = True
    End Sub
    '*************************************************************************************************
    '*************************************************************************************************
    Private Sub LoadDataIntoGrid(ByRef lfd As DataTable)

        ' Prepares the analysis inputs in the database and runs the statistics report on the grid
        ' table. LastErrorCode 101 means lfd already holds a filtered table to bind. Otherwise lfd
        ' is replaced by the grid's current table.
        SeriesList.Enabled = False
        LogoBox.Visible = False
        Cursor.Current = Cursors.WaitCursor
        ' FileSizeBytes is zeroed before the scalar query, so a failed query leaves 0 and skips
        ' the preparation block. Only a count above 5 runs it, the same threshold ShowChart
        ' enforces with its "< 6" check.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354128930)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim captions As String
        Dim tb2, tb3, tb_ As DataTable
        Dim row_ As DataRow
        Dim Doc_name As Integer
        Dim w_number As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim NameArray() As String = Nothing
        Dim w1() As Single = Nothing
        Dim twrd(,) As Single = Nothing
        Dim ndoc As DataTable
        Dim tc As Integer
        '************************************************************************************************
        If w_number > 5 Then
            ' The length of the palette text, not the text alone, is embedded in the command built
            ' below.
            _textSetting10 = PaletteCombo.Text
            Doc_name = Len(_textSetting10)
            captions = EnvironmentProbe.dgh(-353965472)
            AppUtilities.RunConditionalUpdate(captions)
            '************************************************************************************************
            If PaletteCombo.Text <> EnvironmentProbe.dgh(-354029256) Then
                ' The comparison of Labels(1) with this string selects one of two command
                ' variants. The same test recurs at 117 and 157, so all three choices always
                ' agree.
                If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956874) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353965446) & CStr(Doc_name) & EnvironmentProbe.dgh(-353964773) & PaletteCombo.Text & EnvironmentProbe.dgh(-353964753)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353964826) & CStr(Doc_name) & EnvironmentProbe.dgh(-353964773) & PaletteCombo.Text & EnvironmentProbe.dgh(-353964753)
                End If
            Else
                If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956874) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353964153)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353964462)
                End If
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956874) Then
                ' These extra steps run only in the first Labels(1) variant. The command at 122
                ' embeds Labels(2) three times and Labels(3) once.
                captions = EnvironmentProbe.dgh(-353971938)
                AppUtilities.RunConditionalUpdate(captions)
                captions = EnvironmentProbe.dgh(-353971914)
                AppUtilities.RunConditionalUpdate(captions)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353972019) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353971976) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353972137) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353972105)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353971265)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353971329)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            captions = EnvironmentProbe.dgh(-353971539)
            AppUtilities.RunConditionalUpdate(captions)
            captions = EnvironmentProbe.dgh(-353971646)
            AppUtilities.RunConditionalUpdate(captions)
            '*********************************************************************
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353971621)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353971660)
            ' The row count of this result becomes the number of names. It is kept in both
            ' _intSetting21 and _intSetting09, the second serving as the array bound used later.
            tb_ = AppUtilities.FillDataTable(AppUtilities.CommandText)
            _intSetting21 = tb_.Rows.Count
            _intSetting09 = _intSetting21
            ' NameArray is 1-based and index 0 stays unused. With 3 rows the names fill indices 1
            ' to 3.
            ReDim NameArray(_intSetting09)
            tb2 = New DataTable
            ' Each tb2 row pairs a name from the first column of tb_ with its 1-based position,
            ' matching the NameArray index.
            tb2.Columns.Add(EnvironmentProbe.dgh(-354079288))
            tb2.Columns.Add(EnvironmentProbe.dgh(-353970766))

            For _rowIndex = 1 To _intSetting21
                row_ = tb2.NewRow()
                row_(EnvironmentProbe.dgh(-354079288)) = tb_.Rows(_rowIndex - 1).Item(0)
                row_(EnvironmentProbe.dgh(-353970766)) = _rowIndex
                NameArray(_rowIndex) = CStr(tb_.Rows(_rowIndex - 1).Item(0))
                tb2.Rows.Add(row_)
            Next
            ' The bulk copy targets the same key that was passed to RunConditionalUpdate at 132,
            ' so that step must come first.
            AppUtilities.BulkCopyValue(tb2, EnvironmentProbe.dgh(-353971539))
            '*************************************************************************************************
            ReDim w1(_intSetting09)
            ' The scalar query chosen here sets _intSetting08, the first dimension bound of twrd.
            ' The second query returns the cell data that fills it.
            If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-353956874) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353939895)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                _intSetting08 = CInt(AppUtilities.FileSizeBytes)
                '---
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353970879)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353971165)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                _intSetting08 = CInt(AppUtilities.FileSizeBytes)
                '---
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353970201)
            End If
            tb3 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' twrd has (_intSetting08 + 1) by (_intSetting09 + 1) cells. Cells that no row of tb3
            ' sets keep the value 0.
            ReDim twrd(_intSetting08, _intSetting09)

            For _rowIndex = 0 To tb3.Rows.Count - 1
                ' Each row of tb3 gives a first index, a second index and a value. A row (2, 5,
                ' 0.75) sets twrd(2, 5) = 0.75. An index beyond the bounds fixed above throws
                ' IndexOutOfRangeException.
                twrd(CInt(tb3.Rows(_rowIndex).Item(0)), CInt(tb3.Rows(_rowIndex).Item(1))) = CSng(tb3.Rows(_rowIndex).Item(2))
            Next
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354040668)
            ndoc = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' tc is the column count of ndoc minus four. A 10-column result gives tc = 6.
            tc = ndoc.Columns.Count - 4
            ' ReDim without Preserve yields a fresh zeroed array of _intSetting09 + 1 elements,
            ' which ComputeVariableWeights fills.
            ReDim w1(_intSetting09)
            Statistics.ComputeVariableWeights(_intSetting09, _intSetting08, w1, twrd, tc)
            captions = EnvironmentProbe.dgh(-353971539)
            ' Runs the same two keys as 132 and 134 again, now after the weights have been
            ' computed.
            AppUtilities.RunConditionalUpdate(captions)
            captions = EnvironmentProbe.dgh(-353971646)
            AppUtilities.RunConditionalUpdate(captions)
        End If

        ' Unless FilterCheckedColumns set 101, lfd is taken from the grid, and the grid's
        ' DataSource must be a DataTable. RowLabels is 1-based, so row 0's first column goes to
        ' RowLabels(1).
        If AppUtilities.LastErrorCode <> 101 Then
            lfd = TryCast(DataGrid.DataSource, DataTable)
            ReDim AppUtilities.RowLabels(lfd.Rows.Count)
            For _rowIndex = 0 To lfd.Rows.Count - 1
                AppUtilities.RowLabels(_rowIndex + 1) = CStr(lfd.Rows(_rowIndex).Item(0))
            Next
        Else
            ' DataGridView refuses Rows.Clear while it is data-bound, so the binding is removed
            ' first and the filtered table is bound afterwards.
            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()
            DataGrid.DataSource = lfd
        End If
        '--------------------------------------------------------------------------------------
        DataGrid.Refresh()
        captions = EnvironmentProbe.dgh(-353970530)
        ' When the preparation block was skipped, twrd, NameArray and w1 are still Nothing when
        ' passed here.
        StatisticsReport.RunAnalysis(lfd, twrd, NameArray, _intSetting09, w1, captions, False)
        AppUtilities.HasRunOnce = True
        ' lfd is ByRef, so the caller's variable refers to this same disposed table.
        lfd.Dispose()
        '--------------------------------------------------------------------------------------
        NotesBox.Visible = False
        '*************************************************************************************************
        ReportButton.Enabled = True
        WidthCombo.Enabled = True
        WidthCombo.Enabled = True

        AxisGroup.Visible = True
        PaletteGroup.Visible = True
        LegendGroup.Visible = True
        LabelGroup.Visible = True

        ZAxisCombo.Enabled = True
        LegendCombo.Enabled = True
        YAxisCombo.Enabled = True
        XAxisCombo.Enabled = True
        RemoveButton.Enabled = True
        ' Export is offered only when IsSorted is set.
        If AppUtilities.IsSorted = True Then
            ExportButton.Enabled = True
        End If
        ' This disables and greys the start button again, overriding the green, enabled state
        ' FilterCheckedColumns sets just before calling here.
        CType(StartButton, Control).Enabled = False
        StartButton.Border.BaseColor = SD.LightGray
        NameBox.Enabled = False

        Cursor.Current = Cursors.Default

        StyleCombo.Enabled = True

        ZAxisCombo.Items.Clear()
        LegendCombo.Items.Clear()
        StyleCombo.Items.Clear()
        ' Fills the three combos with 1 to ZoomLevel using Str, so each item carries a leading
        ' space, such as " 3". A ZoomLevel below 1 leaves them empty.
        For _rowIndex = 1 To AppUtilities.ZoomLevel
            ZAxisCombo.Items.Add(Str(_rowIndex))
            LegendCombo.Items.Add(Str(_rowIndex))
            StyleCombo.Items.Add(Str(_rowIndex))
        Next
        ZAxisCombo.Text = EnvironmentProbe.dgh(-354041232)
        LegendCombo.Text = EnvironmentProbe.dgh(-354041224)
        StyleCombo.Text = EnvironmentProbe.dgh(-354041232)
        YAxisCombo.Items.Clear()
        ' These four messages are the exact values OnChartTypeChanged matches in its Select Case.
        ' Message 1149 is the default, so the first case runs initially.
        YAxisCombo.Items.Add(AppUtilities.Messages(1149))
        YAxisCombo.Items.Add(AppUtilities.Messages(1247))
        YAxisCombo.Items.Add(AppUtilities.Messages(672))
        YAxisCombo.Items.Add(AppUtilities.Messages(667))
        YAxisCombo.Text = AppUtilities.Messages(1149)

        StyleCombo.Enabled = True
        ' Calling the handler directly draws the initial chart through Rbt_prs_Click, then
        ' OnChartTypeChanged, then ShowChart or UpdateAxisChart.
        Rbt_prs_Click(XAxisCombo, New EventArgs)
    End Sub
    '***********************************************************************************************************
    Private Sub FilterCheckedColumns(ByRef lfd As DataTable)

        ' ExcludedNames is 1-based with room for 250 names. A 251st unchecked series would throw
        ' IndexOutOfRangeException.
        ReDim AppUtilities.ExcludedNames(250)
        Dim i As Integer
        Dim tb2 As DataTable
        Dim nrec As Integer = 0
        Dim lastRow As Long
        Dim row_ As DataRow
        Dim result() As Integer

        For i = 0 To SeriesList.Items.Count - 1
            If SeriesList.Items.Item(i).Checked = False Then
                nrec += 1
                AppUtilities.ExcludedNames(nrec) = SeriesList.Items.Item(i).Text
            End If
        Next
        '---------------------------------------------------------------------------------------------------------
        lfd = TryCast(DataGrid.DataSource, DataTable)

        ' Columns are removed from the grid's own DataSource table, so the grid changes too. Each
        ' unchecked item's text must match a column name, or Remove throws.
        For i = 1 To nrec
            lfd.Columns.Remove(AppUtilities.ExcludedNames(i))
        Next
        '---------------------------------------------------------------
        ReDim result(lfd.Rows.Count)
        ' Despite its name, _columnIndex walks rows here. For each row, result keeps the last
        ' positive value found across columns 1 and up. A row 0, 3, 0 gives 3, and an all-zero row
        ' stays 0.
        For i = 1 To lfd.Columns.Count - 1
            For _columnIndex = 0 To lfd.Rows.Count - 1
                If lfd.Rows(_columnIndex).Item(i) > 0 Then result(_columnIndex) = CInt(lfd.Rows(_columnIndex).Item(i))
            Next
        Next
        '----------------------------------------------------------------
        For i = lfd.Rows.Count - 1 To 0 Step -1
            ' Rows are removed from the end so that RemoveAt does not shift rows not yet visited.
            If result(i) < 1 Then lfd.Rows.RemoveAt(i)
        Next
        '--------------------------------------------------------------------------
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069309))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353970528)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tb2 = New DataTable
        tb2.Columns.Add(EnvironmentProbe.dgh(-354079288))
        tb2.Columns.Add(EnvironmentProbe.dgh(-354091615))
        ' RowLabels is 1-based. Each kept row i stores its label at i + 1.
        ReDim AppUtilities.RowLabels(lfd.Rows.Count)
        lastRow = lfd.Rows.Count - 1
        For i = 0 To lastRow
            ' A VB For loop evaluates its upper bound only once. This guard stops the loop when
            ' removals have made lastRow smaller than the original bound.
            If i > lastRow Then Exit For
            _intSetting15 = 0
            For _columnIndex = 1 To lfd.Columns.Count - 1
                ' Sums columns 1 and up for the row. Values 2, 0 and 5 give 7. A positive sum
                ' keeps the row and adds it to tb2 with that total.
                _intSetting15 = CInt(_intSetting15 + lfd.Rows(i).Item(_columnIndex))
            Next
            If _intSetting15 > 0 Then
                AppUtilities.RowLabels(i + 1) = CStr(lfd.Rows(i).Item(0))
                row_ = tb2.NewRow()
                row_(EnvironmentProbe.dgh(-354079288)) = lfd.Rows(i).Item(0)
                row_(EnvironmentProbe.dgh(-354091615)) = _intSetting15
                tb2.Rows.Add(row_)
            Else
                lfd.Rows.RemoveAt(i)
                lfd.AcceptChanges()
                lastRow -= 1
            End If
        Next
        ' The bulk copy is followed by three commands run in this fixed order.
        AppUtilities.BulkCopyValue(tb2, EnvironmentProbe.dgh(-354069309))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353970576)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353970647)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353969666)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        CType(StartButton, Control).Visible = True
        CType(StartButton, Control).Enabled = True
        StartButton.Border.BaseColor = SD.Green
        NameBox.Enabled = True
        Cursor.Current = Cursors.Default
        '--------------------------------------------------------------------------
        AppUtilities.LastErrorCode = 101
        LoadDataIntoGrid(lfd)
        '--------------------------------------------------------------------------
    End Sub
    '***********************************************************************************************************
    Private Sub Rbt_prs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XAxisCombo.SelectionChangeCommitted
        ' IsLocked is cleared only when the X-axis text equals message 1495. The Y-axis handler
        ' then redraws using the new setting.
        If XAxisCombo.Text = AppUtilities.Messages(1495) Then
            AppUtilities.IsLocked = False
        Else
            AppUtilities.IsLocked = True
        End If
        OnChartTypeChanged(YAxisCombo, New EventArgs)
    End Sub

    ''' <summary>
    ''' IsChecked is set here and cleared again only by the two axis-chart cases. The grid stays
    ''' hidden while a chart is shown.
    ''' </summary>
    Private Sub OnChartTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YAxisCombo.SelectionChangeCommitted
        AppUtilities.IsChecked = True
        Dim found As Short
        Dim tableName As String = EnvironmentProbe.dgh(-354041672)
        AppUtilities.RunConditionalUpdate(tableName)
        CType(RepeatButton, Control).Enabled = False
        DataGrid.Visible = False
        Select Case YAxisCombo.Text
            ' The table's existence is recorded before RunConditionalUpdate runs on the other key.
            ' The follow-up command runs only if that table existed.
            Case AppUtilities.Messages(1149)
                AppUtilities.IsEnabled = True
                found = 0
                tableName = EnvironmentProbe.dgh(-354041272)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                tableName = EnvironmentProbe.dgh(-354041154)
                AppUtilities.RunConditionalUpdate(tableName)
                If found = 1 And AppUtilities.IsEnabled Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354047533)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ShowChart()
            ' Mirrors the case above with IsEnabled cleared and its own table and command.
            Case AppUtilities.Messages(1247)
                AppUtilities.IsEnabled = False
                found = 0
                tableName = EnvironmentProbe.dgh(-354041244)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                tableName = EnvironmentProbe.dgh(-354041154)
                AppUtilities.RunConditionalUpdate(tableName)
                If found = 1 And Not AppUtilities.IsEnabled Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354047588)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ShowChart()
            ' Both remaining choices use the axis chart with IsChecked cleared. Text matching none
            ' of the four messages only hides the grid.
            Case AppUtilities.Messages(672)
                AppUtilities.IsChecked = False
                UpdateAxisChart()
            Case AppUtilities.Messages(667)
                AppUtilities.IsChecked = False
                UpdateAxisChart()
        End Select
    End Sub

    Private Sub ShowChart()
        Dim wordCount As Integer
        ' The 1149 choice skips both checks. Any other choice requires EndIndex other than 1 and a
        ' count of at least 6 from the same query LoadDataIntoGrid uses.
        If YAxisCombo.Text = AppUtilities.Messages(1149) Then
        Else
            If AppUtilities.EndIndex = 1 Then
                MsgBox(AppUtilities.Messages(768), MsgBoxStyle.OkOnly, Nothing)
                ' Setting Text in code does not raise SelectionChangeCommitted, so the selection
                ' is reset without redrawing.
                YAxisCombo.Text = AppUtilities.Messages(1149)
                Exit Sub
            End If
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354128930)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            wordCount = CInt(AppUtilities.FileSizeBytes)
            ' A count of 5 is refused, matching the "> 5" threshold that decides whether
            ' LoadDataIntoGrid prepares data.
            If wordCount < 6 Then
                MsgBox(AppUtilities.Messages(768), MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
        End If
        Cursor.Current = Cursors.WaitCursor
        ' Code 75 selects LoadSelectedChart and afterwards clears Labels(60). Any other code uses
        ' LoadChart.
        If AppUtilities.LastErrorCode <> 75 Then
            LoadChart()
        Else
            LoadSelectedChart()
            AppUtilities.Labels(60) = String.Empty
        End If
        Cursor.Current = Cursors.Default
        ' StartIndex records which path drew last: 1 here, 2 in UpdateAxisChart.
        AppUtilities.StartIndex = 1
    End Sub

    Private Sub UpdateAxisChart()
        Cursor.Current = Cursors.WaitCursor
        ' The chart is not updated when the Z-axis and legend combos hold the same value after
        ' trimming the leading space that Str adds.
        If Trim(ZAxisCombo.Text) = Trim(LegendCombo.Text) Then
            Cursor.Current = Cursors.Default
        Else
            UpdateChart()
            WidthCombo.Visible = True
            WidthCombo.Refresh()
            Cursor.Current = Cursors.Default
            AppUtilities.StartIndex = 2
        End If
    End Sub
End Class
