Partial Friend Class MainForm12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reacts to a tab change only while AppUtilities.IsTrialMode is True and the busy indicator is
    ''' hidden. The first tab is always allowed. Any other tab is allowed only after ComputeMetrics
    ''' has set IsRecording; otherwise a message is shown and the first tab is selected again. The
    ''' ImageIndex pair marks which of the first two pages is current.
    ''' </summary>
    Private Sub OnTabSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MainTabControl.SelectedIndexChanged
        Dim renderer As Nevron.UI.WinForm.Controls.NTabControlRenderer
        If AppUtilities.IsTrialMode Then
            If GetBusyIndicator().Visible Then
                Exit Sub
            End If
            If GetTabControl().SelectedIndex = 0 Then
                GetFirstTabPage().ImageIndex = 1
                GetSecondTabPage().ImageIndex = 0
            Else
                ' Which message appears depends on RadioButton5, and both cases end by returning
                ' to the first tab.
                If Not AppUtilities.IsRecording Then
                    If Not GetRadioButton5().Checked Then
                        MsgBox(EnvironmentProbe.dgh(-353580394) & UCase(AppUtilities.Messages(1412)) & EnvironmentProbe.dgh(-354032587) & UCase(AppUtilities.Messages(1134)) & EnvironmentProbe.dgh(-353580479))
                    Else
                        MsgBox(EnvironmentProbe.dgh(-353580449))
                    End If
                    ' After this bounce back, the first page gets ImageIndex 0 and the second gets
                    ' 1, the same pair the allowed case sets.
                    GetTabControl().SelectedIndex = 0
                    GetFirstTabPage().ImageIndex = 0
                    GetSecondTabPage().ImageIndex = 1
                Else
                    GetFirstTabPage().ImageIndex = 0
                    GetSecondTabPage().ImageIndex = 1
                    ' With IsRecording set, the switch is kept and the result grid is shown.
                    GetResultGrid().Visible = True
                End If
            End If
            Try
                ' Binder is applied as the tab renderer only when it is not already the current
                ' one. Any error while doing so is ignored.
                renderer = Binder
                If renderer IsNot Nothing AndAlso Not renderer Is GetTabControl().Renderer Then
                    GetTabControl().Renderer = renderer
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the classification analysis on the source grid's data. The result grid gets a
    ''' contingency table, and the metrics grid gets overall and per-class scores. The analysis is
    ''' refused when the first count is below 10. Whenever the user declines a confirmation, the
    ''' four RunConditionalUpdate texts used during preparation run again before the method leaves.
    ''' </summary>
    Private Sub ComputeMetrics(ByVal sender As Object, ByVal e As EventArgs) Handles AnalysisButton.Click
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353580502)
        Dim i As Integer
        Dim command As String
        Dim classMetrics As Single(,)
        Dim totals As Single()
        Dim classCounts As Single(,)
        Dim metricNames As String()
        Dim detailTable As DataTable
        Dim correctCount As Integer
        Dim resultTable, sourceTable As DataTable
        Dim labeledCount, categoryCount, unclassifiedCount, itemCount As Integer
        Dim contingencyTable As DataTable
        Dim totalCount, classCount As Integer
        Dim rowCount As Integer = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, rowCount)
        Dim row As DataRow
        Dim classTable As DataTable
        Dim classRow As DataRow
        Dim gridTable As DataTable
        Dim wrongCount As Integer
        Dim classNames As String()
        Dim answer As Short
        ' Fewer than 10 rows only shows the count, and none of the steps below run.
        If rowCount < 10 Then
            MsgBox(EnvironmentProbe.dgh(-354208687) & Str(rowCount) & EnvironmentProbe.dgh(-354208649))
        Else
            If GetModeOption().Checked Then
                ' Labels(38) records which option was chosen for this run. It is cleared again
                ' after RunClusterAnalysis.
                AppUtilities.Labels(38) = EnvironmentProbe.dgh(-354370728)
            Else
                AppUtilities.Labels(38) = EnvironmentProbe.dgh(-353579561)
            End If
            sourceTable = CType(GetSourceGrid().DataSource, DataTable)
            command = EnvironmentProbe.dgh(-354354963)
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353579546)
            ' The statement lists source columns 1 to Count - 1 and skips column 0. The loop ends
            ' with i one past its limit, so the statement after it adds the last column with a
            ' different suffix. With 5 columns, columns 1 to 3 take the first suffix and column 4
            ' the second.
            For i = 1 To sourceTable.Columns.Count - 2
                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(sourceTable.Columns(i).ColumnName.ToString()) & EnvironmentProbe.dgh(-354077894)
            Next
            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(sourceTable.Columns(i).ColumnName.ToString()) & EnvironmentProbe.dgh(-354025791)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The source table is bulk-copied under the same name passed to RunConditionalUpdate
            ' just before.
            AppUtilities.BulkCopyValue(sourceTable, EnvironmentProbe.dgh(-354354963))
            command = EnvironmentProbe.dgh(-354355049)
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353579622)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353579743)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Four variants prepare the data, chosen by whether _filterText differs from a fixed
            ' text and by the category option. In each, two RunConditionalUpdate calls come before
            ' two statements, and only the category variants embed _filterText, twice.
            If _filterText <> EnvironmentProbe.dgh(-354029256) Then
                If GetCategoryOption().Checked Then
                    command = EnvironmentProbe.dgh(-354355031)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353579936)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    command = EnvironmentProbe.dgh(-354355068)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353579252) & _filterText & EnvironmentProbe.dgh(-353579326) & _filterText & EnvironmentProbe.dgh(-353579406)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    command = EnvironmentProbe.dgh(-354355031)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353579496)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    command = EnvironmentProbe.dgh(-354355068)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353586926)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            Else
                If GetCategoryOption().Checked Then
                    command = EnvironmentProbe.dgh(-354355031)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353587039)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    command = EnvironmentProbe.dgh(-354355068)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353586411) & _filterText & EnvironmentProbe.dgh(-353586485) & _filterText & EnvironmentProbe.dgh(-353579406)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    command = EnvironmentProbe.dgh(-354355031)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353586565)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    command = EnvironmentProbe.dgh(-354355068)
                    AppUtilities.RunConditionalUpdate(command)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353585793)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
            ' Three counts follow, each reset to 0 before ExecuteScalarInt fills it: items,
            ' labelled items and categories. They only feed the confirmation prompts below.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354361954)
            itemCount = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, itemCount)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353586034)
            labeledCount = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, labeledCount)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353585987)
            categoryCount = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, categoryCount)
            ' The prompt depends on the same two conditions. With the category option, a different
            ' wording is used when itemCount and labeledCount differ. Each No answer runs
            ' RunConditionalUpdate on the four preparation texts and leaves.
            If _filterText <> EnvironmentProbe.dgh(-354029256) Then
                If GetCategoryOption().Checked Then
                    If itemCount <> labeledCount Then
                        answer = CShort(MsgBox(EnvironmentProbe.dgh(-354208687) & Str(itemCount) & EnvironmentProbe.dgh(-353586079) & Str(categoryCount) & EnvironmentProbe.dgh(-353586155) & Str(labeledCount) & EnvironmentProbe.dgh(-353585159), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
                        If answer = MsgBoxResult.No Then
                            command = EnvironmentProbe.dgh(-354354963)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355049)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355031)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355068)
                            AppUtilities.RunConditionalUpdate(command)
                            Exit Sub
                        End If
                    Else
                        answer = CShort(MsgBox(EnvironmentProbe.dgh(-354208687) & Str(itemCount) & EnvironmentProbe.dgh(-353586079) & Str(categoryCount) & EnvironmentProbe.dgh(-353585244), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
                        If answer = MsgBoxResult.No Then
                            command = EnvironmentProbe.dgh(-354354963)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355049)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355031)
                            AppUtilities.RunConditionalUpdate(command)
                            command = EnvironmentProbe.dgh(-354355068)
                            AppUtilities.RunConditionalUpdate(command)
                            Exit Sub
                        End If
                    End If
                Else
                    answer = CShort(MsgBox(EnvironmentProbe.dgh(-353585334) & Str(labeledCount) & EnvironmentProbe.dgh(-353586079) & Str(categoryCount) & EnvironmentProbe.dgh(-353585296) & Str(labeledCount) & EnvironmentProbe.dgh(-353585159), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
                    If answer = MsgBoxResult.No Then
                        command = EnvironmentProbe.dgh(-354354963)
                        AppUtilities.RunConditionalUpdate(command)
                        command = EnvironmentProbe.dgh(-354355049)
                        AppUtilities.RunConditionalUpdate(command)
                        command = EnvironmentProbe.dgh(-354355031)
                        AppUtilities.RunConditionalUpdate(command)
                        command = EnvironmentProbe.dgh(-354355068)
                        AppUtilities.RunConditionalUpdate(command)
                        Exit Sub
                    End If
                End If
            Else
                answer = CShort(MsgBox(EnvironmentProbe.dgh(-353585359) & Str(categoryCount) & EnvironmentProbe.dgh(-353585296) & Str(labeledCount) & EnvironmentProbe.dgh(-353585159), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
                If answer = MsgBoxResult.No Then
                    command = EnvironmentProbe.dgh(-354354963)
                    AppUtilities.RunConditionalUpdate(command)
                    command = EnvironmentProbe.dgh(-354355049)
                    AppUtilities.RunConditionalUpdate(command)
                    command = EnvironmentProbe.dgh(-354355031)
                    AppUtilities.RunConditionalUpdate(command)
                    command = EnvironmentProbe.dgh(-354355068)
                    AppUtilities.RunConditionalUpdate(command)
                    Exit Sub
                End If
            End If
            ' Reached only after a Yes; RunClusterAnalysis gets _filterText and True.
            Statistics.RunClusterAnalysis(_filterText, True)
            AppUtilities.Labels(38) = String.Empty
            command = EnvironmentProbe.dgh(-354068779)
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354370703)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
            contingencyTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
            ' Empty cells of the contingency table become 0, including nulls, since
            ' Convert.ToString gives an empty string for DBNull. Column 0 holds the row label and
            ' is left alone.
            For i = 0 To contingencyTable.Rows.Count - 1
                For _itemIndex = 1 To contingencyTable.Columns.Count - 1
                    If Convert.ToString(contingencyTable.Rows(i)(_itemIndex)) = String.Empty Then
                        contingencyTable.Rows(i)(_itemIndex) = 0
                    End If
                Next
            Next
            ' The grid is unbound, emptied and hidden before the new table is bound. Column 0 is
            ' then renamed, widened to 150 and frozen, so labels stay visible while scrolling.
            GetResultGrid().DataSource = Nothing
            GetResultGrid().Rows.Clear()
            GetResultGrid().Visible = False
            GetResultGrid().DataSource = contingencyTable
            GetResultGrid().Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354370922)
            GetResultGrid().Columns(0).Width = 150
            GetResultGrid().Columns(0).Frozen = True
            ' IsRecording must be True before switching to the second tab; otherwise
            ' OnTabSelectionChanged would send the user back to the first.
            AppUtilities.IsRecording = True
            GetTabControl().SelectedIndex = 1
            GetResultGrid().Visible = True
            gridTable = CType(GetResultGrid().DataSource, DataTable)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354370898)
            totalCount = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, totalCount)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354370987)
            unclassifiedCount = 0
            AppUtilities.CountRows(AppUtilities.CommandText, unclassifiedCount)
            correctCount = 0
            ' correctCount sums the diagonal, matching row i with column i + 1 because column 0 is
            ' the label. Rows (a, 3, 1) and (b, 2, 5) give 3 + 5 = 8.
            For i = 0 To gridTable.Rows.Count - 1
                For _itemIndex = 1 To gridTable.Columns.Count
                    If _itemIndex = i + 1 Then
                        correctCount = CInt(correctCount + gridTable.Rows(i)(_itemIndex))
                    End If
                Next
            Next
            ' metricNames and totals each have nine slots, and only 0 to 7 are filled and used.
            metricNames = New String(8) {}
            metricNames(0) = EnvironmentProbe.dgh(-354371061)
            metricNames(1) = EnvironmentProbe.dgh(-354371028)
            metricNames(2) = EnvironmentProbe.dgh(-353585450)
            metricNames(3) = EnvironmentProbe.dgh(-354370092)
            metricNames(4) = EnvironmentProbe.dgh(-354370079)
            metricNames(5) = EnvironmentProbe.dgh(-354370049)
            metricNames(6) = EnvironmentProbe.dgh(-354370168)
            metricNames(7) = EnvironmentProbe.dgh(-354370147)
            totals = New Single(8) {}
            ' classified = total − unclassified, and wrong = total − unclassified − correct. Slot
            ' 5 is correct / (correct + wrong), slot 6 is correct / (correct + unclassified), and
            ' slot 7 is their harmonic mean. With total 100, unclassified 10 and correct 72: wrong
            ' is 18, slot 5 = 72/90 = 0.8, slot 6 = 72/82 ≈ 0.878 and slot 7 ≈ 0.837, before
            ' rounding.
            wrongCount = totalCount - unclassifiedCount - correctCount
            totals(0) = totalCount
            totals(1) = totalCount - unclassifiedCount
            totals(2) = unclassifiedCount
            totals(3) = correctCount
            totals(4) = wrongCount
            ' Format with the fixed pattern rounds each ratio as text, and CSng turns it back into
            ' a Single. Slot 7 is therefore computed from the already rounded slots 5 and 6.
            totals(5) = CSng(Format(correctCount / (correctCount + wrongCount), EnvironmentProbe.dgh(-354025613)))
            totals(6) = CSng(Format(correctCount / (correctCount + unclassifiedCount), EnvironmentProbe.dgh(-354025613)))
            totals(7) = CSng(Format(2 * (totals(5) * totals(6) / (totals(5) + totals(6))), EnvironmentProbe.dgh(-354025613)))
            resultTable = New DataTable()
            resultTable.Columns.Add(EnvironmentProbe.dgh(-354370139))
            resultTable.Columns.Add(EnvironmentProbe.dgh(-353956584))
            resultTable.Columns.Add(EnvironmentProbe.dgh(-354370126))
            Try
                ' The eight overall rows carry a fixed text in the first column, the metric name
                ' in the second and its value in the third.
                For i = 0 To 7
                    row = resultTable.NewRow()
                    row(EnvironmentProbe.dgh(-354370139)) = EnvironmentProbe.dgh(-354036422)
                    row(EnvironmentProbe.dgh(-353956584)) = metricNames(i)
                    row(EnvironmentProbe.dgh(-354370126)) = totals(i)
                    resultTable.Rows.Add(row)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            If _filterText <> Nothing Then
                ' The per-class breakdown runs only when _filterText is set and the rounded slot-5
                ' value is not exactly 1.
                If totals(5) <> 1 Then
                    If _filterText <> EnvironmentProbe.dgh(-354029256) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & _filterText & EnvironmentProbe.dgh(-353585420) & _filterText & EnvironmentProbe.dgh(-353585521) & _filterText & EnvironmentProbe.dgh(-353956027) & _filterText & EnvironmentProbe.dgh(-354117844)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & _filterText & EnvironmentProbe.dgh(-353585420) & _filterText & EnvironmentProbe.dgh(-353585521) & _filterText & EnvironmentProbe.dgh(-353585619) & _filterText & EnvironmentProbe.dgh(-354117844)
                    End If
                    classTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' classTable gives each class name and its count, in the order that later
                    ' positions refer to. The arrays get classCount + 1 rows because VB bounds are
                    ' inclusive.
                    classCount = classTable.Rows.Count
                    classCounts = New Single(classCount, 4) {}
                    classNames = New String(classCount) {}
                    For i = 0 To classTable.Rows.Count - 1
                        classNames(i) = CStr(classTable.Rows(i)(0))
                        classCounts(i, 0) = CSng(classTable.Rows(i)(1))
                    Next
                    command = EnvironmentProbe.dgh(-354355133)
                    AppUtilities.RunConditionalUpdate(command)
                    If _filterText <> EnvironmentProbe.dgh(-354029256) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & _filterText & EnvironmentProbe.dgh(-353584650) & _filterText & EnvironmentProbe.dgh(-354279586) & _filterText & EnvironmentProbe.dgh(-354117844)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & _filterText & EnvironmentProbe.dgh(-353584650) & _filterText & EnvironmentProbe.dgh(-353584797) & _filterText & EnvironmentProbe.dgh(-354117844)
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & _filterText & EnvironmentProbe.dgh(-353584843) & _filterText & EnvironmentProbe.dgh(-353585125) & _filterText & EnvironmentProbe.dgh(-353584145) & _filterText & EnvironmentProbe.dgh(-353584212)
                    detailTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' Each detail row names a class by its 1-based position in column 1, hence the
                    ' −1. Column 2 is matched against three fixed texts to choose slot 1, 2 or 3,
                    ' which receives the count from column 3. A row matching none of the texts is
                    ' skipped.
                    For i = 0 To detailTable.Rows.Count - 1
                        If detailTable.Rows(i)(2).ToString() = EnvironmentProbe.dgh(-353584206) Then
                            classCounts(CInt(detailTable.Rows(i)(1) - 1), 1) = CSng(detailTable.Rows(i)(3))
                        ElseIf detailTable.Rows(i)(2).ToString() = EnvironmentProbe.dgh(-354030486) Then
                            classCounts(CInt(detailTable.Rows(i)(1) - 1), 2) = CSng(detailTable.Rows(i)(3))
                        ElseIf detailTable.Rows(i)(2).ToString() = EnvironmentProbe.dgh(-354026392) Then
                            classCounts(CInt(detailTable.Rows(i)(1) - 1), 3) = CSng(detailTable.Rows(i)(3))
                        End If
                    Next
                    classMetrics = New Single(classCount, 7) {}
                    ' Per class, slot 1 of classCounts takes the place of the unclassified count,
                    ' slot 3 the place of the correct count, and the formulas match the overall
                    ' ones. With count 20, slot 1 = 2 and slot 3 = 15: wrong is 3, slot 5 = 15/18
                    ' ≈ 0.833, slot 6 = 15/17 ≈ 0.882 and slot 7 ≈ 0.857.
                    For i = 0 To classCount - 1
                        classMetrics(i, 0) = classCounts(i, 0)
                        classMetrics(i, 1) = classCounts(i, 0) - classCounts(i, 1)
                        classMetrics(i, 2) = classCounts(i, 1)
                        classMetrics(i, 3) = classCounts(i, 3)
                        classMetrics(i, 4) = classMetrics(i, 0) - classCounts(i, 1) - classCounts(i, 3)
                        classMetrics(i, 5) = CSng(Format(classMetrics(i, 3) / (classMetrics(i, 3) + classMetrics(i, 4)), EnvironmentProbe.dgh(-354025613)))
                        classMetrics(i, 6) = CSng(Format(classMetrics(i, 3) / (classMetrics(i, 3) + classMetrics(i, 2)), EnvironmentProbe.dgh(-354025613)))
                        classMetrics(i, 7) = CSng(Format(2 * (classMetrics(i, 5) * classMetrics(i, 6) / (classMetrics(i, 5) + classMetrics(i, 6))), EnvironmentProbe.dgh(-354025613)))
                    Next
                    Try
                        ' Each class adds eight rows after the overall ones, labelled with the
                        ' class name.
                        For _itemIndex = 0 To classCount - 1
                            For i = 0 To 7
                                classRow = resultTable.NewRow()
                                classRow(EnvironmentProbe.dgh(-354370139)) = classNames(_itemIndex)
                                classRow(EnvironmentProbe.dgh(-353956584)) = metricNames(i)
                                classRow(EnvironmentProbe.dgh(-354370126)) = classMetrics(_itemIndex, i)
                                resultTable.Rows.Add(classRow)
                            Next
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
            ' The metrics grid is rebound to the new table. Column 0 is frozen and the value
            ' column is right-aligned.
            GetMetricsGrid().DataSource = Nothing
            GetMetricsGrid().Rows.Clear()
            GetMetricsGrid().DataSource = resultTable
            GetMetricsGrid().Columns(0).Width = 200
            GetMetricsGrid().Columns(1).Width = 250
            GetMetricsGrid().Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GetMetricsGrid().Columns(0).Frozen = True
        End If
    End Sub

    ''' <summary>
    ''' Handles the export context menu. The grid is taken from the current tab, and the click is
    ''' ignored when that grid is hidden or has fewer than two rows; on any other tab, grid stays
    ''' Nothing. The first two cases match the clicked text against the texts of menu items 0 and 1.
    ''' The third case always uses the source grid's table, whatever tab is current.
    ''' </summary>
    Private Sub OnToolStripItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles _contextMenuStrip.ItemClicked
        Dim grid As DataGridView = Nothing
        Dim reportName As String = Nothing
        GetExportMenu().Hide()
        Dim itemText As String = e.ClickedItem.ToString()
        If GetTabControl().SelectedIndex = 0 Then
            If Not GetSourceGrid().Visible Then
                Exit Sub
            End If
            If GetSourceGrid().Rows.Count < 2 Then
                Exit Sub
            End If
            grid = GetSourceGrid()
        ElseIf GetTabControl().SelectedIndex = 1 Then
            If GetResultGrid().Rows.Count < 2 Then
                Exit Sub
            End If
            If Not GetResultGrid().Visible Then
                Exit Sub
            End If
            grid = GetResultGrid()
        ElseIf GetTabControl().SelectedIndex = 2 Then
            If GetMetricsGrid().Rows.Count < 2 Then
                Exit Sub
            End If
            If Not GetMetricsGrid().Visible Then
                Exit Sub
            End If
            grid = GetMetricsGrid()
        End If
        Dim table As DataTable
        Dim sheetTitle As String = EnvironmentProbe.dgh(-354046209)
        Select Case itemText
            Case GetExportMenu().Items(0).Text
                AppUtilities.ExportGridToExcel(grid, sheetTitle)
            Case GetExportMenu().Items(1).Text
                AppUtilities.ExportGridToDelimited(grid, EnvironmentProbe.dgh(-353939631))
            Case EnvironmentProbe.dgh(-354064971)
                ' LastError is set to a text containing the upper-cased DomainName before the
                ' table is shown. reportName is still Nothing when it is passed.
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353584315)
                grid = GetSourceGrid()
                table = TryCast(grid.DataSource, DataTable)
                Statistics.ShowGridTable(table, reportName)
        End Select
    End Sub

    Private Sub OnMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _contextMenuStrip.Opening
        ' Item 3 of the export menu is visible only while the first tab is selected.
        If GetTabControl().SelectedIndex = 0 Then
            GetExportMenu().Items(3).Visible = True
        Else
            GetExportMenu().Items(3).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Tab renderer that fills each tab with a flat colour and draws a black border around it.
    ''' </summary>
    Public NotInheritable Class ControlBinder
        Inherits Nevron.UI.WinForm.Controls.NTabControlRenderer

        Public Sub New(ByVal tabControl As Nevron.UI.WinForm.Controls.NTabControl)
            'Call the base construcor
            MyBase.New(tabControl)
        End Sub

        Protected Overrides Sub DrawTabBackground(ByVal g As System.Drawing.Graphics)
            ' Selected tabs are gold and others silver. Hovering overrides either colour with
            ' BlanchedAlmond. The fill covers the whole tab bounds.
            If m_Tab.Selected Then
                Me.Brush.Color = Color.Gold
            Else
                Me.Brush.Color = Color.Silver
            End If

            If m_Tab.Hovered Then
                Me.Brush.Color = Color.BlanchedAlmond
            End If
            g.FillRectangle(Me.Brush, Me.m_TabBounds)
        End Sub

        Protected Overrides Sub DrawTabWinDefBackground(ByVal g As System.Drawing.Graphics)
            ' Uses the same colouring as DrawTabBackground, for the other background style.
            If m_Tab.Selected Then
                Me.Brush.Color = Color.Gold
            Else
                Me.Brush.Color = Color.Silver
            End If

            If m_Tab.Hovered Then
                Me.Brush.Color = Color.BlanchedAlmond
            End If
            g.FillRectangle(Me.Brush, Me.m_TabBounds)
        End Sub
        Protected Overrides Sub DrawTabBorder(ByVal g As System.Drawing.Graphics)
            ' Every tab border is a black rectangle on the tab bounds.
            Me.Pen.Color = Color.Black
            g.DrawRectangle(Me.Pen, Me.m_TabBounds)
        End Sub

    End Class
End Class
''' <summary>
''' Word breaker that leaves text as it is. It has no delimiters, Split returns the very array it is
''' given, and Normalize returns its input string unchanged.
''' </summary>
Public NotInheritable Class TextPassthrough
    Inherits WordBreaker
    Sub New()
        MyBase.New()
        _delimiters = New Char() {}
    End Sub
    Public Overrides Function Split(ByVal T() As String) As String()
        Dim Str() As String = T
        Return (Str)
    End Function
    Public Overrides Function Normalize(ByVal T As String) As String
        Dim Str As String = T
        Return (Str)
    End Function
End Class
