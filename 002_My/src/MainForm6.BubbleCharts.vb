' Checks two column numbers typed into ComboBox26 and ComboBox28 against AppUtilities.PageCount,
' queries through AppUtilities, copies the rows into the shared AppUtilities arrays (MeanValues,
' DeviationValues, MinimumValues, ReportHeaders, MaximumValues, CategoryNames) and then shows
' BubbleChartForm as a modal dialog. The arrays and the two template strings are filled before the
' dialog opens and are cut back to single-element arrays after it closes. The ComboBox20 handler
' sets IsLocked and reruns the ComboBox24 handler. That handler sets Labels(7), runs one of eight
' statements and then calls BuildReport or BuildSummary. The combo handlers do nothing unless
' IsTrialMode is True, and the export buttons clear that flag while ExportForm is open.
Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    '------------Variables---------------------

    Public Sub BuildReport()

        ' At least three positions are needed: the first choice, the second choice, and the
        ' position after the second that both builders also query. With PageCount 3, the only
        ' accepted pair is 1 and 2, and 3 is the extra column.
        If AppUtilities.PageCount < 3 Then
            MsgBox(EnvironmentProbe.GetString(-354052290))
            Exit Sub
        End If
        ' Val compares the two numbers, so the first must be strictly lower than the second;
        ' entering "4" in both boxes stops here.
        If Val(Trim(ComboBox26.Text)) >= Val(Trim(ComboBox28.Text)) Then
            MsgBox(EnvironmentProbe.GetString(-354052382))
            Exit Sub
        End If
        ' The raw text of the second box is compared with PageCount, so the last position is
        ' refused because second + 1 would lie beyond it. The number appended to the message is
        ' ZoomLevel normally and PageCount when IsCollapsed is set.
        If ComboBox28.Text = AppUtilities.PageCount Then
            If AppUtilities.IsCollapsed = False Then
                MsgBox(EnvironmentProbe.GetString(-354052469) & Str(AppUtilities.ZoomLevel))
            Else
                MsgBox(EnvironmentProbe.GetString(-354052469) & Str(AppUtilities.PageCount))
            End If
            Exit Sub
        End If
        ' MaxRange is a shared field that both builders set from PageCount before the range
        ' checks, so it holds the page count of the latest call.
        MaxRange = AppUtilities.PageCount
        ' A value outside 1..MaxRange puts the focus back on the box that failed and stops without
        ' querying anything.
        If Val(Trim(ComboBox26.Text)) < 1 Or Val(Trim(ComboBox26.Text)) > MaxRange Then
            MsgBox(AppUtilities.Messages(835))
            ComboBox26.Focus()
            FileClose(2)
            Exit Sub
        End If
        If Val(Trim(ComboBox28.Text)) < 1 Or Val(Trim(ComboBox28.Text)) > MaxRange Then
            MsgBox(AppUtilities.Messages(919))
            ComboBox28.Focus()
            FileClose(2)
            Exit Sub
        End If

        '----------------Set the dataview--------------------
        Dim ng As Short = Val(Trim(ComboBox26.Text))
        ' ng, nh and ngh are the first choice, the second choice and the second choice plus one.
        Dim nh As Short = Val(Trim(ComboBox28.Text))
        Dim ngh As Short = 1 + Val(Trim(ComboBox28.Text))
        ' When IsCollapsed is set, all three numbers shift up by one: choices 2 and 5 become 3, 6
        ' and 7 in the query text.
        If AppUtilities.IsCollapsed = True Then
            ng = ng + 1
            nh = nh + 1
            ngh = ngh + 1
        End If
        ' IsLocked selects one of two command templates, and the three numbers are spliced in as
        ' trimmed text.
        If AppUtilities.IsLocked = True Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353935425) & Trim(Str(ng)) & EnvironmentProbe.GetString(-354039223) & Trim(Str(nh)) & EnvironmentProbe.GetString(-354039223) & Trim(Str(ngh)) & EnvironmentProbe.GetString(-353935594)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353935681) & Trim(Str(ng)) & EnvironmentProbe.GetString(-354037834) & Trim(Str(nh)) & EnvironmentProbe.GetString(-354037834) & Trim(Str(ngh)) & EnvironmentProbe.GetString(-353935855)
        End If
        Dim myDataView As DataView
        Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Sorting the default view and then calling ToTable gives a sorted copy, so every later
        ' row index refers to the sorted order, not the query order.
        myDataView = sourceTable.DefaultView
        myDataView.Sort = EnvironmentProbe.GetString(-353943231)
        Dim sortedTable As DataTable = myDataView.ToTable
        ' CategoryNames is zero-based with one entry per row, each made from a fixed prefix plus
        ' the trimmed text of column 1.
        ReDim AppUtilities.CategoryNames(sortedTable.Rows.Count - 1)
        Dim k As Integer
        For k = 0 To sortedTable.Rows.Count - 1
            AppUtilities.CategoryNames(k) = EnvironmentProbe.GetString(-354029601) & Trim(Str(sortedTable.Rows(k).Item(1)))
        Next

        '-------Read table for multivariate analysis-------------
        Dim rowCount As Integer = sortedTable.Rows.Count
        ' MeanValues, DeviationValues, ReportHeaders and MinimumValues get rowCount + 1 slots and
        ' are filled from index 1, so slot 0 stays unused. MaximumValues gets rowCount slots
        ' filled from 0. For 5 rows that means indices 1..5 and 0..4.
        ReDim AppUtilities.MeanValues(rowCount) : ReDim AppUtilities.DeviationValues(rowCount)
        ReDim AppUtilities.ReportHeaders(rowCount) : ReDim AppUtilities.MinimumValues(rowCount)
        ReDim AppUtilities.MaximumValues(rowCount - 1)
        ' These three are one above the raw choices, ignoring IsCollapsed; they are only used in
        ' ImportTemplate after subtracting one again, so the template carries the numbers as
        ' typed.
        Dim firstColumn As Short = 1 + Val(Trim(ComboBox26.Text))
        Dim secondColumn As Short = 1 + Val(Trim(ComboBox28.Text))
        Dim thirdColumn As Short = 2 + Val(Trim(ComboBox28.Text))
        ' _rowIndex is not a local variable, and its value after the loop (Rows.Count + 1) is read
        ' below to set RowTotal.
        For _rowIndex = 1 To sortedTable.Rows.Count
            AppUtilities.MeanValues(_rowIndex) = sortedTable.Rows(_rowIndex - 1).Item(2)
            AppUtilities.DeviationValues(_rowIndex) = sortedTable.Rows(_rowIndex - 1).Item(3)
            AppUtilities.MinimumValues(_rowIndex) = sortedTable.Rows(_rowIndex - 1).Item(4)
            AppUtilities.ReportHeaders(_rowIndex) = sortedTable.Rows(_rowIndex - 1).Item(0)
            ' Replacing an exact zero with 0.001 means no stored mean, deviation or minimum is
            ' ever zero.
            If AppUtilities.MeanValues(_rowIndex) = 0 Then AppUtilities.MeanValues(_rowIndex) = 0.001
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then AppUtilities.DeviationValues(_rowIndex) = 0.001
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then AppUtilities.MinimumValues(_rowIndex) = 0.001
        Next
        If AppUtilities.IsReadOnly = False Then
            RowTotal = _rowIndex - 1
        End If

        '------------Control number of words----------
        Dim baseIndex As Short = 1
        ' RowTotal ends up equal to the row count: with 5 rows the loop leaves _rowIndex at 6, so
        ' RowTotal is 5.
        RowTotal = _rowIndex - 1
        ' More than 102 rows shows the count and stops before the chart opens. The arrays filled
        ' above are left as they are.
        If RowTotal > 102 Then
            MsgBox(AppUtilities.Messages(1745) & EnvironmentProbe.GetString(-354048942) & Str(RowTotal) & EnvironmentProbe.GetString(-354048928))
            Exit Sub
        End If

        '--------Read variables for labels----------
        For _rowIndex = 0 To RowTotal - 1
            ' Column 5 of each sorted row goes into the zero-based MaximumValues.
            AppUtilities.MaximumValues(_rowIndex) = sortedTable.Rows(_rowIndex).Item(5)
        Next

        AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString(-353943204)
        ' Str puts a leading space before positive numbers, so each number in ImportTemplate
        ' follows its separator with a space, e.g. " 3".
        AppUtilities.ImportTemplate = EnvironmentProbe.GetString(-354039756) & Str(firstColumn - 1) & EnvironmentProbe.GetString(-354038844) & Str(secondColumn - 1) & EnvironmentProbe.GetString(-354048911) & Str(thirdColumn - 1)
        ' ProcessedCount and IsTemplateLoaded are set before the branch below, so both exits see
        ' them.
        AppUtilities.ProcessedCount = 1
        AppUtilities.IsTemplateLoaded = True

        '-------------Control with NLP---------
        If AppUtilities.RedValue = 2 And AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354026392) Then

            ' OnModeChanged puts exactly this compared marker into Labels(62) before calling here,
            ' which is how this branch is reached when RedValue is 2.
            Dim analysisTitle As String = EnvironmentProbe.GetString(-354029587)
            ' Each row of the five-column table combines the mean, the deviation, item 2 of
            ' firstTable, the header and item 1 of secondTable at the same position. Both extra
            ' tables need at least as many rows as sortedTable.
            Dim associationTable As New DataTable
            associationTable.Columns.Add(EnvironmentProbe.GetString(-354029687))
            associationTable.Columns.Add(EnvironmentProbe.GetString(-354029677))
            associationTable.Columns.Add(EnvironmentProbe.GetString(-354029659))
            associationTable.Columns.Add(EnvironmentProbe.GetString(-354029656))
            associationTable.Columns.Add(EnvironmentProbe.GetString(-354029636))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353943187)
            Dim firstTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353943397)
            Dim secondTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 1 To sortedTable.Rows.Count
                Dim newRow As DataRow = associationTable.NewRow
                newRow(EnvironmentProbe.GetString(-354029687)) = AppUtilities.MeanValues(_rowIndex)
                newRow(EnvironmentProbe.GetString(-354029677)) = AppUtilities.DeviationValues(_rowIndex)
                newRow(EnvironmentProbe.GetString(-354029659)) = firstTable.Rows(_rowIndex - 1).Item(2)
                newRow(EnvironmentProbe.GetString(-354029656)) = AppUtilities.ReportHeaders(_rowIndex)
                newRow(EnvironmentProbe.GetString(-354029636)) = secondTable.Rows(_rowIndex - 1).Item(1)
                associationTable.Rows.Add(newRow)
            Next
            ' The table is shown only while this form is visible. This path returns without
            ' opening BubbleChartForm and without the reset at the end, so the arrays, templates
            ' and ProcessedCount keep their filled values.
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-353943429)
            If Me.Visible = True Then Statistics.ShowTable(associationTable, analysisTitle)
            ChartPesgo15.Visible = True : ChartPesgo15.Refresh()
            Exit Sub
        End If

        ChartPesgo15.Visible = True : ChartPesgo15.Refresh()
        ' IsTemplateLoaded is cleared only on the chart path, just before the dialog opens.
        AppUtilities.IsTemplateLoaded = False

        '---------------Open graphic window-----------------
        Dim nv As New BubbleChartForm
        ' ShowDialog blocks until the chart window closes, so the shared arrays stay filled for
        ' its whole lifetime and are only reset afterwards.
        nv.ShowDialog()

        '-----------Update the screen----------
        ChartPesgo15.Visible = True : ChartPesgo15.Refresh()
        ' The reset leaves single-element arrays, not Nothing. LastErrorCode 0 is the value that
        ' OnModeChanged reads afterwards.
        ReDim AppUtilities.ReportHeaders(0) : ReDim AppUtilities.MeanValues(0) : ReDim AppUtilities.DeviationValues(0)
        ReDim AppUtilities.MinimumValues(0) : ReDim AppUtilities.MaximumValues(0)
        ReDim AppUtilities.CategoryNames(0)
        AppUtilities.ProcessedCount = 0 : AppUtilities.ExportTemplate = vbNullString : AppUtilities.ImportTemplate = vbNullString
        AppUtilities.LastErrorCode = 0
    End Sub

    ''' <summary>
    ''' Performs the same checks as BuildReport, except that the message after the last-position
    ''' check always carries ZoomLevel. The numbers go into the query as typed, with no IsCollapsed
    ''' shift.
    ''' </summary>
    Public Sub BuildSummary()

        If AppUtilities.PageCount < 3 Then
            MsgBox(EnvironmentProbe.GetString(-353943523))
            Exit Sub
        End If
        If Val(Trim(ComboBox26.Text)) >= Val(Trim(ComboBox28.Text)) Then
            MsgBox(EnvironmentProbe.GetString(-354052382))
            Exit Sub
        End If
        If ComboBox28.Text = AppUtilities.PageCount Then
            MsgBox(EnvironmentProbe.GetString(-354052469) & Str(AppUtilities.ZoomLevel))
            Exit Sub
        End If
        MaxRange = AppUtilities.PageCount
        If Val(Trim(ComboBox26.Text)) < 1 Or Val(Trim(ComboBox26.Text)) > MaxRange Then
            MsgBox(AppUtilities.Messages(835))
            ComboBox26.Focus()
            FileClose(2)
            Exit Sub
        End If
        If Val(Trim(ComboBox28.Text)) < 1 Or Val(Trim(ComboBox28.Text)) > MaxRange Then
            MsgBox(AppUtilities.Messages(919))
            ComboBox28.Focus()
            FileClose(2)
            Exit Sub
        End If

        '----------------Set the dataview--------------------
        Dim tableName As String = EnvironmentProbe.GetString(-353942567)
        ' RunConditionalUpdate on this table name is called here, on the too-few-rows exit and
        ' after the chart closes, so every path past the checks goes through it at both ends.
        AppUtilities.RunConditionalUpdate(tableName)
        ' IsLocked and whether Labels(7) matches the fixed value choose one of four pairs. Within
        ' each pair, whether the named table exists picks one of two statements, giving eight
        ' possible statements.
        If AppUtilities.IsLocked = True Then
            If AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353933835) Then
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041244)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942547)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942770)
                End If
            Else
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041272)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942903)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353943024)
                End If
            End If
        Else
            If AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353933835) Then
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041244)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942136)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942228)
                End If
            Else
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041272)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942355)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353942470)
                End If
            End If
        End If

        ' The chosen statement runs first, then a fixed second statement, before the summary query
        ' is built.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353941574)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The position after the second choice; Str adds a leading space, which Trim removes when
        ' the text is spliced in.
        Dim nextAxis As String = Str(Val(ComboBox28.Text) + 1)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353941737) & Trim(Str(Val(Trim(ComboBox26.Text)))) & EnvironmentProbe.GetString(-353941822) & Trim(Str(Val(Trim(ComboBox28.Text)))) & EnvironmentProbe.GetString(-353941822) & Trim(nextAxis) & EnvironmentProbe.GetString(-353941794)
        ' TotalValue is a shared field that collects the sum of column 1 for the percentages
        ' below.
        TotalValue = 0

        Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Fewer than two rows shows a message, runs the closing RunConditionalUpdate and leaves
        ' before any array is resized.
        If resultTable.Rows.Count < 2 Then MsgBox(EnvironmentProbe.GetString(-354050191)) : tableName = EnvironmentProbe.GetString(-353942567) : AppUtilities.RunConditionalUpdate(tableName) : Exit Sub

        '------------Fill the array for multivariate-----TABLE---------
        Dim rowCount As Integer = resultTable.Rows.Count
        ' The sizing is the same as in BuildReport: 1-based for mean, deviation, minimum and
        ' header, 0-based for MaximumValues.
        ReDim AppUtilities.MeanValues(rowCount) : ReDim AppUtilities.DeviationValues(rowCount)
        ReDim AppUtilities.ReportHeaders(rowCount) : ReDim AppUtilities.MinimumValues(rowCount)
        ReDim AppUtilities.MaximumValues(rowCount - 1)
        ' CategoryNames is cut to one slot, as the summary fills no category names.
        ReDim AppUtilities.CategoryNames(0)

        Dim meanColumn As Short = 2 : Dim deviationColumn As Short = 3 : Dim minimumColumn As Short = 4
        If resultTable.Rows.Count > AppUtilities.FileIndex Then AppUtilities.IsTemplateLoaded = True

        ' The loop is zero-based but writes to index + 1. Headers get a fixed prefix before the
        ' trimmed column 0, and Val of column 1 is added to TotalValue.
        For _rowIndex = 0 To resultTable.Rows.Count - 1
            AppUtilities.MeanValues(_rowIndex + 1) = resultTable.Rows(_rowIndex).Item(meanColumn)
            AppUtilities.DeviationValues(_rowIndex + 1) = resultTable.Rows(_rowIndex).Item(deviationColumn)
            AppUtilities.MinimumValues(_rowIndex + 1) = resultTable.Rows(_rowIndex).Item(minimumColumn)
            AppUtilities.ReportHeaders(_rowIndex + 1) = EnvironmentProbe.GetString(-353933069) & Trim(resultTable.Rows(_rowIndex).Item(0))
            TotalValue = TotalValue + Val(resultTable.Rows(_rowIndex).Item(1))
            If AppUtilities.MeanValues(_rowIndex + 1) = 0 Then AppUtilities.MeanValues(_rowIndex + 1) = 0.001
            If AppUtilities.DeviationValues(_rowIndex + 1) = 0 Then AppUtilities.DeviationValues(_rowIndex + 1) = 0.001
            If AppUtilities.MinimumValues(_rowIndex + 1) = 0 Then AppUtilities.MinimumValues(_rowIndex + 1) = 0.001
        Next
        RowTotal = _rowIndex - 1


        '------------Control number of words----------
        Dim baseIndex As Short = 1
        ' A zero-based For loop leaves _rowIndex at Rows.Count, so RowTotal becomes the row count;
        ' with 4 rows it is 4, replacing the 3 set just above.
        RowTotal = _rowIndex
        CurrentValue = 0
        ' Each row's share of TotalValue is formatted as text and stored back as a Double. For
        ' example, values 10 and 30 give a total of 40, so the shares are 25 and 75. A TotalValue
        ' of 0 makes the Double division give NaN or infinity.
        Dim percentages(resultTable.Rows.Count) As Double
        For i As Integer = 0 To resultTable.Rows.Count - 1
            CurrentValue = Val(resultTable.Rows(i).Item(1))
            percentages(i) = Format(CurrentValue / TotalValue * 100, EnvironmentProbe.GetString(-354028890))
        Next
        ' The percentages become MaximumValues, at the same zero-based positions as the rows.
        For j As Integer = 0 To resultTable.Rows.Count - 1
            AppUtilities.MaximumValues(j) = percentages(j)
        Next

        '-------------Read the variables labels----------
        AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString(-353941863)
        ' nj is the extra position; this ImportTemplate uses the raw choices, each with Str's
        ' leading space.
        Dim nj As Integer = Val(Trim(ComboBox28.Text)) + 1
        AppUtilities.ImportTemplate = EnvironmentProbe.GetString(-354039756) & Str(Val(Trim(ComboBox26.Text))) & EnvironmentProbe.GetString(-354038844) & Str(Val(Trim(ComboBox28.Text))) & EnvironmentProbe.GetString(-354048911) & Str(nj)
        AppUtilities.ProcessedCount = 1
        AppUtilities.IsTemplateLoaded = False

        '---------------Open graphic window-----------------
        Dim nv As New BubbleChartForm
        ' The modal chart reads the shared state while it is open, and the reset below runs only
        ' after it closes.
        nv.ShowDialog()

        ' After the reset, RunConditionalUpdate runs one last time on the table name used at the
        ' start.
        ReDim AppUtilities.ReportHeaders(0) : ReDim AppUtilities.MeanValues(0) : ReDim AppUtilities.DeviationValues(0) : ReDim AppUtilities.MinimumValues(0) : ReDim AppUtilities.MaximumValues(0)
        AppUtilities.ProcessedCount = 0 : AppUtilities.ExportTemplate = vbNullString : AppUtilities.ImportTemplate = vbNullString
        AppUtilities.LastErrorCode = 0 : ReDim AppUtilities.CategoryNames(0) : AppUtilities.IsTemplateLoaded = False
        tableName = EnvironmentProbe.GetString(-353942567)
        AppUtilities.RunConditionalUpdate(tableName)
    End Sub

    ''' <summary>
    ''' Does nothing unless IsTrialMode is True; it then puts the Messages(266) text into
    ''' ComboBox24.
    ''' </summary>
    Private Sub ResetCaption(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AppUtilities.IsTrialMode = False Then Exit Sub
        ComboBox24.Text = AppUtilities.Messages(266)
    End Sub

    ''' <summary>
    ''' The Messages(672) choice sets the Labels(62) marker so that BuildReport takes its table
    ''' branch, then clears the marker again.
    ''' </summary>
    Private Sub OnModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox24.SelectedIndexChanged

        If AppUtilities.IsTrialMode = False Then Exit Sub
        If ComboBox24.Text = AppUtilities.Messages(672) Then
            AppUtilities.IsTemplateLoaded = True
            AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354026392)
            Call BuildReport()
            AppUtilities.Labels(62) = ""
            Exit Sub
        End If

        ' ConnectFailureCode is set to 95 before every rebuild through this handler.
        ComboBox20.Enabled = True
        AppUtilities.ConnectFailureCode = 95
        ' The value given to Labels(7) decides which half of the statement choice below applies,
        ' here and in BuildSummary.
        If ComboBox24.Text = AppUtilities.Messages(266) Then
            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353941846)
        Else
            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353933835)
        End If

        '---------Function of enabling of variables lists-------------
        Dim tableName As String = EnvironmentProbe.GetString(-354041154)
        ' The choice follows the same pattern as in BuildSummary. IsEnabled is True when Labels(7)
        ' differs from the fixed value and False when it matches, whether or not the table exists.
        AppUtilities.RunConditionalUpdate(tableName)
        If AppUtilities.IsLocked = True Then
            If AppUtilities.Labels(7) <> EnvironmentProbe.GetString(-353933835) Then
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041272)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353941828)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353941954)
                    AppUtilities.IsEnabled = True
                End If
            Else
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041244)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353941160)
                    AppUtilities.IsEnabled = False
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353941251)
                    AppUtilities.IsEnabled = False
                End If
            End If
        Else
            If AppUtilities.Labels(7) <> EnvironmentProbe.GetString(-353933835) Then
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041272)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353941473)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353940563)
                    AppUtilities.IsEnabled = True
                End If
            Else
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetString(-354041244)
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353940781)
                    AppUtilities.IsEnabled = False
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353940985)
                    AppUtilities.IsEnabled = False
                End If
            End If
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' LastErrorCode is read right after the statement: 75 routes to BuildSummary, anything
        ' else to BuildReport. BuildReport and BuildSummary set it back to 0 once their chart
        ' closes.
        If AppUtilities.LastErrorCode <> 75 Then Call BuildReport() Else Call BuildSummary()

        ' Runs after whichever builder was called has returned, including after its chart dialog
        ' has closed.
        Label38.Visible = False : AppUtilities.StartIndex = 2
    End Sub

    ''' <summary>
    ''' The Messages(1495) choice clears IsLocked and any other choice sets it; the mode handler
    ''' then rebuilds with the new value.
    ''' </summary>
    Private Sub OnFilterChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox20.SelectedIndexChanged

        If AppUtilities.IsTrialMode = False Then Exit Sub
        If ComboBox20.Text = AppUtilities.Messages(1495) Then AppUtilities.IsLocked = False Else AppUtilities.IsLocked = True
        Call OnModeChanged(ComboBox24, New System.EventArgs)
    End Sub

    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    ''' <summary>
    ''' The help target is NetworkTimeText plus a fixed suffix, passed to Process.Start. Any
    ''' exception only shows a message, and the default cursor is restored either way.
    ''' </summary>
    Private Sub OnOpenHelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button03.Click

        Cursor.Current = Cursors.WaitCursor
        Try
            Dim Risp As String = AppUtilities.NetworkTimeText & EnvironmentProbe.GetString(-353940043)
            System.Diagnostics.Process.Start(Risp)
        Catch : MsgBox(EnvironmentProbe.GetString(-353940141)) : End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' A given _pendingAction value ignores the click, and RedValue above 1 goes to PopulateGrid
    ''' instead of exporting.
    ''' </summary>
    Private Sub OnEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button05.Click

        If _pendingAction = EnvironmentProbe.GetString(-354041232) Then Exit Sub

        If AppUtilities.RedValue > 1 Then
            Call PopulateGrid() : Exit Sub
        End If

        Button39.Enabled = False
        Dim tableName As String = EnvironmentProbe.GetString(-353935004)
        AppUtilities.RunConditionalUpdate(tableName)

        ' ComboBox09's number and _itemCount go into StateCounts 16 and 17 before ExportForm
        ' opens. Labels(12) gets a marker and StateNames(5) is emptied.
        AppUtilities.StateCounts(16) = Val(ComboBox09.Text)
        AppUtilities.StateCounts(17) = _itemCount
        ' IsTrialMode is False while the export dialog is open, so the combo handlers above return
        ' at once during that time.
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354115373) : AppUtilities.IsTrialMode = False
        AppUtilities.StateNames(5) = ""

        Dim ly As New ExportForm
        ly.WindowState = FormWindowState.Minimized
        ly.ShowDialog()
        ' LoadAndExportData runs only if Labels(12) holds the compared value after the dialog;
        ' Labels(12) is cleared in both cases.
        AppUtilities.IsTrialMode = True : AppUtilities.EndIndex = 95
        If AppUtilities.Labels(12) = EnvironmentProbe.GetString(-353940119) Then
            AppUtilities.FileIndex = AppUtilities.RetryCount
            Call LoadAndExportData()
        End If
        AppUtilities.Labels(12) = ""

    End Sub

    ''' <summary>
    ''' Works like the edit handler, but with no _pendingAction or RedValue checks, no Button39
    ''' change and no RunConditionalUpdate, and with StateNames(5) given a fixed text instead of
    ''' being emptied.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button02.Click

        AppUtilities.StateCounts(16) = Val(ComboBox09.Text)
        AppUtilities.StateCounts(17) = _itemCount
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354115373)
        AppUtilities.StateNames(5) = EnvironmentProbe.GetString(-353940097) : AppUtilities.IsTrialMode = False

        Dim ly As New ExportForm
        ly.WindowState = FormWindowState.Minimized
        ly.ShowDialog()
        AppUtilities.IsTrialMode = True : AppUtilities.EndIndex = 95
        If AppUtilities.Labels(12) = EnvironmentProbe.GetString(-353940119) Then
            AppUtilities.FileIndex = AppUtilities.RetryCount
            Call LoadAndExportData()
        End If
        AppUtilities.Labels(12) = ""

    End Sub

    ''' <summary>
    ''' Only while the chart control is visible, rerunning the filter handler reapplies IsLocked
    ''' from ComboBox20 and rebuilds through OnModeChanged.
    ''' </summary>
    Private Sub OnShowClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ChartPesgo15.Visible = True Then Call OnFilterChanged(ComboBox20, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Performs exactly the same rebuild as the show handler.
    ''' </summary>
    Private Sub OnHideClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ChartPesgo15.Visible = True Then Call OnFilterChanged(ComboBox20, New System.EventArgs)
    End Sub

    Private Sub OnAboutClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click

        ' Labels(12) gets a marker before ChartForm opens modally, and ConnectFailureCode is set
        ' to 95 after the form closes.
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-353940222)
        Dim mi As New ChartForm
        mi.ShowDialog()
        AppUtilities.ConnectFailureCode = 95
    End Sub

End Class
