' Handles the form's command button by branching on LevelIndex and on the caption in FormatBox,
' and builds a two-dimensional word map from pairwise similarity data. At level 3 the handler
' opens ChartForm or ChoiceDialog4, and it uses Labels, FileIndex and ConnectFailureCode as shared
' state around those dialogs. After a dialog closes it reads LastErrorCode and Labels(19) to
' decide what runs next: RunSammonMapping, ShowKeywordMap, Statistics.ResetTest or
' Statistics.DeleteQuestion. RunSammonMapping turns similarity rows into a distance matrix,
' projects it with GalleFen.SammonBis, centres the points and bulk-copies them into two tables
' before InitializeChart. BuildSignificantPairs scores one word against every other word through
' ScoreMatrix and stores the pairs that score above a threshold.
Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region " Variables "

#End Region

#Region " Commands "

    Private Sub HandleCommandClick(ByVal sender As Object, ByVal e As EventArgs)

        ' The handler does anything only while IsTrialMode is True. The wait cursor set next is
        ' restored on some paths but not on every early exit.
        If Not IsTrialMode Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        ' And evaluates both operands, so FormatBox.Text is compared even when LevelIndex is not
        ' 3. The branches are tested top to bottom, and the first match wins.
        If LevelIndex = 3 And FormatBox.Text = UCase(ButtonCaptions(11)) Then

            ' The projection data is built on demand: NormalizeAndComputeRatios runs only when the
            ' named table is absent.
            Dim tableName As String = EnvironmentProbe.GetString(-354061042)
            If Not TableExists(tableName) Then NormalizeAndComputeRatios()
            ' Labels(12) and FileIndex are saved here and restored after ChartForm closes, so the
            ' dialog can see temporary values without the form's state changing.
            Dim savedLabel As String = Labels(12) : Dim savedIndex As Integer = FileIndex
            Labels(12) = EnvironmentProbe.GetString(-354061025)
            CommandText = EnvironmentProbe.GetString(-354061014)
            ' FileSizeBytes is zeroed before the query, its resulting value is moved into
            ' FileIndex, and then it is cleared again so later steps start from zero.
            FileSizeBytes = 0 : TryExecuteScalarInt(CommandText, FileSizeBytes) : FileIndex = FileSizeBytes : FileSizeBytes = 0
            Dim chartDialog As New ChartForm : chartDialog.ShowDialog()
            ' Setting FormatBox.Text to Messages(1309) means the next click takes the following
            ' level-3 branch instead of this one.
            Labels(12) = savedLabel : FileIndex = savedIndex : FormatBox.Text = Messages(1309)
            Cursor.Current = Cursors.Default

        ElseIf LevelIndex = 3 And FormatBox.Text = Messages(1309) Then

            Labels(20) = String.Empty : CommandText = EnvironmentProbe.GetString(-354061104)
            Dim questionTable As DataTable = FillDataTable(CommandText) : FileIndex = questionTable.Rows.Count
            ' Each level-3 branch sets a different ConnectFailureCode (335, 332, 333) before
            ' opening ChoiceDialog4. FileIndex holds the question row count at that point.
            ConnectFailureCode = 335 : Dim choiceDialog As New ChoiceDialog4 : choiceDialog.ShowDialog() : choiceDialog.Dispose()
            ' In a single-line If every statement after Then is conditional, so when LastErrorCode
            ' is 3 the code clears both values and leaves.
            If LastErrorCode = 3 Then ConnectFailureCode = 0 : FileIndex = 0 : Exit Sub
            ' A non-empty Labels(19) after the dialog selects the similarity map. Otherwise the
            ' code below resets the state and calls ShowKeywordMap.
            If Labels(19) <> String.Empty Then RunSammonMapping() : MarginPanel.Visible = True : Exit Sub

            FileIndex = 0 : ConnectFailureCode = 0 : IsEnabled = True : Labels(7) = EnvironmentProbe.GetString(-354030486)
            ShowKeywordMap() : MarginPanel.Visible = True

        ElseIf LevelIndex = 3 And FormatBox.Text = UCase(ButtonCaptions(7)) Then

            CommandText = EnvironmentProbe.GetString(-354061164) : FileSizeBytes = 0 : TryExecuteScalarInt(CommandText, FileSizeBytes)
            Dim resetAll As Boolean = False
            ' All four statements are conditional. With a scalar of 550 or less the whole test is
            ' reset and nothing else runs.
            If FileSizeBytes <= 550 Then resetAll = True : FileSizeBytes = 0 : Statistics.ResetTest(resetAll) : Exit Sub

            Labels(20) = String.Empty : CommandText = EnvironmentProbe.GetString(-354061104)
            Dim questionTable As DataTable = FillDataTable(CommandText) : FileIndex = questionTable.Rows.Count
            ConnectFailureCode = 332 : Dim choiceDialog As New ChoiceDialog4 : choiceDialog.ShowDialog() : choiceDialog.Dispose()
            If LastErrorCode = 3 Then ConnectFailureCode = 0 : FileIndex = 0 : Exit Sub

            If Labels(19) <> String.Empty Then
                FileIndex = 0 : resetAll = False
                CommandText = EnvironmentProbe.GetString(-354061124) & Replace(Labels(19), "'", "''") & EnvironmentProbe.GetString(-354061197)
                Dim table As DataTable = FillDataTable(CommandText)
                Dim row As DataRow = table.Rows(0) : Dim prefix As String = Strings.Left(row.Item(0), 2)
                ' The first two characters of the looked-up value become ConnectFailureCode minus
                ' one. For example, "07…" gives Val 7, so the code is 6. Labels(19) is cleared
                ' afterwards so it does not leak into the next click.
                ConnectFailureCode = Val(prefix) : ConnectFailureCode = ConnectFailureCode - 1 : Labels(19) = String.Empty
            Else : FileIndex = 0 : resetAll = True
            End If
            ' resetAll is False only when a single item was chosen in the dialog.
            Statistics.ResetTest(resetAll)

        ElseIf LevelIndex = 3 And FormatBox.Text = UCase(ButtonCaptions(10)) Then

            ' The count fetched here is not used later in this branch.
            CommandText = EnvironmentProbe.GetString(-354061164) : FileSizeBytes = 0 : TryExecuteScalarInt(CommandText, FileSizeBytes)
            Dim deleteAll As Boolean = False : Labels(20) = String.Empty : CommandText = EnvironmentProbe.GetString(-354061104)
            Dim questionTable As DataTable = FillDataTable(CommandText) : FileIndex = questionTable.Rows.Count
            ConnectFailureCode = 333 : Dim choiceDialog As New ChoiceDialog4 : choiceDialog.ShowDialog() : choiceDialog.Dispose()
            If LastErrorCode = 3 Then ConnectFailureCode = 0 : FileIndex = 0 : Exit Sub

            If Labels(19) <> String.Empty Then
                ' Quotes in Labels(19) are doubled before the value is concatenated into the SQL
                ' text.
                FileIndex = 0 : deleteAll = False : CommandText = EnvironmentProbe.GetString(-354061124) & Replace(Labels(19), "'", "''") & EnvironmentProbe.GetString(-354061197)
                Dim table As DataTable = FillDataTable(CommandText)
                Dim row As DataRow = table.Rows(0) : Dim prefix As String = Strings.Left(row.Item(0), 2)
                ConnectFailureCode = Val(prefix) : ConnectFailureCode = ConnectFailureCode - 1
            Else : FileIndex = 0 : deleteAll = True
            End If

            ' Labels(19) is still set here because the branch above did not clear it. It selects
            ' which message text goes into LastError before the selection is cleared.
            If Labels(19) <> String.Empty Then
                LastError = EnvironmentProbe.GetString(-354029760) & UCase(DomainName) & EnvironmentProbe.GetString(-354061308) & Labels(19) : Labels(19) = String.Empty
            Else
                LastError = EnvironmentProbe.GetString(-354029760) & UCase(DomainName) & EnvironmentProbe.GetString(-354061286) : Labels(19) = String.Empty
            End If
            ' deleteAll is True when the dialog returned no selection.
            Statistics.DeleteQuestion(deleteAll)

        ElseIf LevelIndex = 2 Then

            ' Or evaluates both sides. Nothing happens at level 2 unless at least one of the two
            ' buttons has a caption.
            If NextButton2.Text <> String.Empty Or PreviousButton.Text <> String.Empty Then

                If FormatBox.Text = EnvironmentProbe.GetString(-354061252) Then
                    If Not PrimaryChart.Visible Then BuildChart3()
                    ' Labels(30) and Labels(31) carry the button captions into BarChartForm and
                    ' are cleared as soon as it closes.
                    Labels(30) = NextButton2.Text : Labels(31) = PreviousButton.Text
                    Dim barChart As New BarChartForm : barChart.ShowDialog() : barChart.Dispose() : Labels(30) = String.Empty : Labels(31) = String.Empty

                ElseIf FormatBox.Text = Messages(595) Then

                    LoadChartData2()
                Else : BuildChart3()
                End If

            End If

        Else

            ' The captions are compared in case order, and the first equal one runs. Unmatched
            ' text falls to Case Else, which behaves like the Messages(363) case.
            Select Case FormatBox.Text

                Case Messages(363) : _viewMode = 1 : BuildPolarPlot()

                ' Exit Sub skips the cursor reset at the end of the Select.
                Case Messages(363) & EnvironmentProbe.GetString(-354060343) : ExportRows() : Exit Sub

                Case UCase(SortBox.Text) : _viewMode = 2 : ResetAndBuildChart()

                Case UCase(Messages(322)) : _viewMode = 3 : ResetAndBuildChart()

                Case UCase(Messages(796)) : ActionMode = 1 : PlotData()

                Case UCase(Messages(890)) : ActionMode = 2 : PlotData()

                Case UCase(EnvironmentProbe.GetString(-354060803)) : Dim tableName As String = EnvironmentProbe.GetString(-354060321)
                    RunConditionalUpdate(tableName)
                    ' ExportReport5 runs only when InputLength is 0 after LoadChart2.
                    BoxedFlag = True : LoadChart2() : If InputLength = 0 Then ExportReport5()

                Case UCase(EnvironmentProbe.GetString(-354060913)) : Dim tableName As String = EnvironmentProbe.GetString(-354060321)
                    RunConditionalUpdate(tableName)
                    ' Switching the caption to ButtonCaptions(15) makes the next click run the
                    ' case below, which clears BoxedFlag and reloads the chart.
                    BoxedFlag = True : ExportReport5() : FormatBox.Text = ButtonCaptions(15)

                Case ButtonCaptions(15) : Dim tableName As String = EnvironmentProbe.GetString(-354060321) : RunConditionalUpdate(tableName)
                    BoxedFlag = False : LoadChart2()

                Case Messages(1309)
                    If LevelIndex = 1 Then
                        Dim tableName As String = EnvironmentProbe.GetString(-354041672) : RunConditionalUpdate(tableName)
                        CommandText = EnvironmentProbe.GetString(-354060311) : FileSizeBytes = 0 : ExecuteScalarInt(CommandText, FileSizeBytes)
                        ' At least 50 rows are required. Below that the count is shown in a
                        ' message box and the handler stops.
                        If FileSizeBytes < 50 Then MsgBox(EnvironmentProbe.GetString(-354060399) & Str(FileSizeBytes) & EnvironmentProbe.GetString(-354060458)) : Exit Sub
                        Cursor.Current = Cursors.WaitCursor
                        ' Because of the single-line If, both the table name change and the update
                        ' run only when IsStopped is True. The next line reassigns the same name
                        ' regardless.
                        If IsStopped Then tableName = EnvironmentProbe.GetString(-354060443) : RunConditionalUpdate(tableName)
                        ' When the table is missing, IsStopped is set to False before
                        ' RefreshSelection. The mirror case below sets it to True instead.
                        tableName = EnvironmentProbe.GetString(-354060443) : If Not TableExists(tableName) Then IsStopped = False : Statistics.RefreshSelection()
                        LoadChartData4() : Cursor.Current = Cursors.Default
                    End If

                Case EnvironmentProbe.GetString(-354034659)
                    If LevelIndex = 1 Then
                        Dim tableName As String = EnvironmentProbe.GetString(-354041672) : RunConditionalUpdate(tableName)
                        CommandText = EnvironmentProbe.GetString(-354060311) : FileSizeBytes = 0 : ExecuteScalarInt(CommandText, FileSizeBytes)
                        If FileSizeBytes < 50 Then MsgBox(EnvironmentProbe.GetString(-354060399) & Str(FileSizeBytes) & EnvironmentProbe.GetString(-354060458)) : Exit Sub
                        Cursor.Current = Cursors.WaitCursor
                        ' This mirrors the Messages(1309) case with the IsStopped test inverted.
                        If Not IsStopped Then tableName = EnvironmentProbe.GetString(-354060443) : RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354060443) : If Not TableExists(tableName) Then IsStopped = True : Statistics.RefreshSelection()
                        LoadChartData4() : Cursor.Current = Cursors.Default
                    End If

                Case Else
                    _viewMode = 1 : BuildPolarPlot()
            End Select
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub RunSammonMapping()

        Cursor.Current = Cursors.WaitCursor
        Dim i, lastIndex, j As Integer : Dim distances(,) As Double
        Dim pairTable, pairTable2 As DataTable : Dim coordinates(,) As Double
        Dim newRow As DataRow : Dim pointTable, pointTable2 As DataTable
        Dim tableName As String = EnvironmentProbe.GetString(-354060432) : RunConditionalUpdate(tableName)
        Dim nextWord As String = Labels(19)

        ' The word chosen in ChoiceDialog4 (Labels(19)) is embedded in the statement with its
        ' quotes doubled. The next statements prepare the tables that the pair queries below read.
        CommandText = EnvironmentProbe.GetString(-354060532) & Replace(nextWord, "'", "''") & EnvironmentProbe.GetString(-354060719) : ExecuteNonQuery(CommandText)
        tableName = EnvironmentProbe.GetString(-354060796) : RunConditionalUpdate(tableName)
        CommandText = EnvironmentProbe.GetString(-354060777) : ExecuteNonQuery(CommandText)
        tableName = EnvironmentProbe.GetString(-354060432) : RunConditionalUpdate(tableName)
        CommandText = EnvironmentProbe.GetString(-354059795) : ExecuteNonQuery(CommandText)

        ' wordCount fixes the size of the square matrix and later drives the point loops. The word
        ' list and the pair indices must therefore describe the same words.
        CommandText = EnvironmentProbe.GetString(-354059870) : FileSizeBytes = 0 : CountRows(CommandText, FileSizeBytes) : Dim wordCount As Integer = FileSizeBytes
        i = 0 : lastIndex = FileSizeBytes - 1 : ReDim distances(lastIndex, lastIndex)

        ' The inner counter is the field _columnIndex, so its value stays visible to other members
        ' afterwards. It is reset to 0 further down.
        For i = 0 To lastIndex : For _columnIndex = 0 To lastIndex
                ' Every pair without a similarity row keeps the maximum distance of 1000, and each
                ' word has distance 0 to itself.
                If i = _columnIndex Then distances(i, _columnIndex) = 0 Else distances(i, _columnIndex) = 1000
            Next : Next

        FileSizeBytes = 0 : CommandText = EnvironmentProbe.GetString(-354059916) : pairTable = FillDataTable(CommandText)
        For i = 0 To pairTable.Rows.Count - 1
            ' The query's indices are 1-based. The distance is (1 − similarity) × 1000, so a
            ' similarity of 0.75 gives 250. Each row sets only the (a, b) cell, not (b, a).
            distances(pairTable.Rows(i).Item(0) - 1, pairTable.Rows(i).Item(1) - 1) = (1 - pairTable.Rows(i).Item(2)) * 1000
        Next

        CommandText = EnvironmentProbe.GetString(-354060204) : pairTable2 = FillDataTable(CommandText)
        For i = 0 To pairTable2.Rows.Count - 1
            distances(pairTable2.Rows(i).Item(0) - 1, pairTable2.Rows(i).Item(1) - 1) = (1 - pairTable2.Rows(i).Item(2)) * 1000
        Next

        Dim distanceList As New List(Of Double())
        i = 0
        ' The rectangular matrix is copied row by row into a jagged array, which is the form
        ' SammonBis is given.
        While i < distances.GetLength(0)
            Dim rowValues(distances.GetLength(0) - 1) As Double
            j = 0
            While j < distances.GetLength(0)
                rowValues(j) = distances(i, j)
                ' This advances j by one, and the Max result is discarded.
                Math.Max(Threading.Interlocked.Increment(j), j - 1)
            End While
            distanceList.Add(rowValues)
            Math.Max(Threading.Interlocked.Increment(i), i - 1)
        End While

        Dim distanceRows As Double()() = distanceList.ToArray()
        ' Calling Rnd with a negative argument just before Randomize with a number makes later Rnd
        ' calls repeat the same sequence on every run.
        Rnd(-1) : Randomize(0)

        ' Threshold is a shared value and is multiplied by ten on every run of this method.
        Dim sammon As New GalleFen.SammonBis(distanceRows, 2, 1000) : sammon.Compute() : Threshold *= 10
        ' Only rows 1 and 2 of coordinates are used, for x and y. When LevelIndex is neither 3 nor
        ' 4 they stay zero, so every point lands at the origin.
        ReDim coordinates(2, lastIndex) : Dim meanX As Single, meanY As Single

        If LevelIndex = 3 Or LevelIndex = 4 Then
            Dim xValues(lastIndex), yValues(lastIndex) As Double
            For i = 0 To lastIndex : xValues(i) = sammon.GetProjection()(i)(0) : yValues(i) = sammon.GetProjection()(i)(1) : Next

            meanX = Statistics.Mean(xValues) : meanY = Statistics.Mean(yValues)
            ' Subtracting the means centres the cloud on the origin. For example, x values 2, 4, 6
            ' have a mean of 4 and become −2, 0, 2.
            For i = 0 To lastIndex : coordinates(1, i) = xValues(i) - meanX : coordinates(2, i) = yValues(i) - meanY : Next i : _columnIndex = 0
        End If

        CommandText = EnvironmentProbe.GetString(-354059350) : pointTable2 = FillDataTable(CommandText) : Dim words(pointTable2.Rows.Count) As String
        ' words(i) is matched to coordinates by position, so this query must return the words in
        ' the same order as the indices used in the distance matrix.
        For i = 0 To pointTable2.Rows.Count - 1 : words(i) = pointTable2.Rows(i).Item(0) : Next
        tableName = EnvironmentProbe.GetString(-354060321) : RunConditionalUpdate(tableName) : tableName = EnvironmentProbe.GetString(-354041315) : RunConditionalUpdate(tableName)
        CommandText = EnvironmentProbe.GetString(-354059417) : ExecuteNonQuery(CommandText) : CommandText = EnvironmentProbe.GetString(-354059574) : ExecuteNonQuery(CommandText)

        ' Both tables get the same four columns and identical rows, so each target table receives
        ' the same points.
        pointTable = New DataTable() : pointTable.Columns.Add(EnvironmentProbe.GetString(-354028207)) : pointTable.Columns.Add(EnvironmentProbe.GetString(-354029726))
        pointTable.Columns.Add(EnvironmentProbe.GetString(-354051408)) : pointTable.Columns.Add(EnvironmentProbe.GetString(-354051515))

        pointTable2 = New DataTable() : pointTable2.Columns.Add(EnvironmentProbe.GetString(-354028207)) : pointTable2.Columns.Add(EnvironmentProbe.GetString(-354029726))
        pointTable2.Columns.Add(EnvironmentProbe.GetString(-354051408)) : pointTable2.Columns.Add(EnvironmentProbe.GetString(-354051515))

        For i = 0 To wordCount - 1
            newRow = pointTable.NewRow() : newRow(EnvironmentProbe.GetString(-354028207)) = EnvironmentProbe.GetString(-354027036)
            newRow(EnvironmentProbe.GetString(-354029726)) = UCase(words(i))
            ' Dividing by 1000 undoes the scale used for the distances. For example, 250 becomes
            ' 0.25.
            newRow(EnvironmentProbe.GetString(-354051408)) = coordinates(1, i) / 1000
            newRow(EnvironmentProbe.GetString(-354051515)) = coordinates(2, i) / 1000
            pointTable.Rows.Add(newRow)
        Next

        For i = 0 To wordCount - 1
            newRow = pointTable2.NewRow() : newRow(EnvironmentProbe.GetString(-354028207)) = EnvironmentProbe.GetString(-354027036)
            newRow(EnvironmentProbe.GetString(-354029726)) = UCase(words(i))
            newRow(EnvironmentProbe.GetString(-354051408)) = coordinates(1, i) / 1000
            newRow(EnvironmentProbe.GetString(-354051515)) = coordinates(2, i) / 1000
            pointTable2.Rows.Add(newRow)
        Next

        tableName = EnvironmentProbe.GetString(-354060321) : BulkCopyValue(pointTable, tableName) : tableName = EnvironmentProbe.GetString(-354041315) : BulkCopyValue(pointTable2, tableName)

        ' Both colour values are set before InitializeChart draws the new map.
        GreenValue = 1 : BlueValue = 1 : InitializeChart()

    End Sub

    Private Sub BuildSignificantPairs(ByRef wordIndex As Short, ByRef wordCount As Short)

        Dim column As Integer, pairTable As DataTable : Dim products(,) As Double
        Dim newRow As DataRow, i As Integer, pairCount As Short

        ' linked is 1-based, and slot 0 is unused. It collects the columns where the chosen word's
        ' score is positive.
        Dim linked(wordCount) As Short : Dim linkedCount As Short : linkedCount = 0

        For _rowIndex = 1 To wordCount
            ' Only positive scores count, so zero or negative columns of the chosen word never
            ' take part in the products.
            If ScoreMatrix(wordIndex, _rowIndex) > 0 Then linkedCount = linkedCount + 1 : linked(linkedCount) = _rowIndex
        Next

        ReDim products(wordCount, wordCount)
        For _rowIndex = 1 To linkedCount : For i = 1 To wordCount
                ' Only the row for wordIndex is filled. Each product sums Score(w,c) × Score(i,c)
                ' over the linked columns c. For example, with columns 2 and 5: 0.5×0.2 + 0.1×0.3
                ' = 0.13.
                column = linked(_rowIndex) : products(wordIndex, i) = products(wordIndex, i) + ScoreMatrix(wordIndex, column) * ScoreMatrix(i, column)
            Next : Next
        Dim tableName As String = EnvironmentProbe.GetString(-354059588) : RunConditionalUpdate(tableName)

        ' The target table is emptied first, so each call leaves only the pairs for the current
        ' word.
        CommandText = EnvironmentProbe.GetString(-354059697) : ExecuteNonQuery(CommandText) : pairTable = New DataTable()
        pairTable.Columns.Add(EnvironmentProbe.GetString(-354061972)) : pairTable.Columns.Add(EnvironmentProbe.GetString(-354059737))
        pairTable.Columns.Add(EnvironmentProbe.GetString(-354059734)) : pairTable.Columns.Add(EnvironmentProbe.GetString(-354059714))

        Try
            For i = 1 To wordCount
                ' The line continuation puts all of the row-building statements under this If. A
                ' pair is kept when its product exceeds 0.025 and differs from the word's
                ' self-product, which excludes the word itself.
                If products(wordIndex, i) > 0.025 And products(wordIndex, i) <> products(wordIndex, wordIndex) Then _
                    newRow = pairTable.NewRow() : newRow(EnvironmentProbe.GetString(-354061972)) = wordIndex : newRow(EnvironmentProbe.GetString(-354059737)) = i : newRow(EnvironmentProbe.GetString(-354059734)) = products(wordIndex, i) : newRow(EnvironmentProbe.GetString(-354059714)) = WeightMatrix(wordIndex, i) : pairTable.Rows.Add(newRow)
            Next i
        Catch ex As Exception
            ' On an exception the message is shown and the rows added so far are still bulk-copied
            ' below.
            MessageBox.Show(ex.Message)
        End Try

        ' pairCount is set from the row count but is not read afterwards.
        pairCount = pairTable.Rows.Count : tableName = EnvironmentProbe.GetString(-354059588) : BulkCopyValue(pairTable, tableName)

    End Sub

#End Region

End Class
