' Builds an HTML page for a term network or its clustering, saves it to a file and opens it.
' GenerateReport checks the source table and its row count, then rebuilds working tables through
' SQL text from EnvironmentProbe.dgh. It reads nodes and weighted edges into DataTables or into
' the parallel edgeFrom, edgeTo and value arrays. WarningCount, LevelIndex and LicenseFlags decide
' how edges are found (a query, profile distances, stored correlations or normalised
' co-occurrence) and which page template is built. Some dialog-mode paths pass nodesTable and
' edgesTable to ReportExporter.ExportRelations and return early, and the others pass their working
' tables to RunConditionalUpdate at DropTables.
Partial Friend NotInheritable Class MainForm5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows message boxes and a save dialog and moves the wait cursor, so it expects a live form.
    ''' Many arrays here are one-based: ReDim x(n) gives n + 1 slots, and in many of them slot 0
    ''' stays unused. Loops that read 1 to n depend on that. The loop counter _rowIndex is not local
    ''' to this method. After each For loop it holds the upper bound plus one, and several places
    ''' write the last item, with its own closing fragment, by reading it right after the loop.
    ''' </summary>
    Private Sub GenerateReport()

        ' All working values are declared up front and each is assigned only on some paths. A
        ' DataTable or array that its branch never fills is still Nothing. When adding code, read
        ' only what the current branch of LevelIndex, WarningCount and LicenseFlags has filled.
        Dim nodesTable As DataTable, edgesTable As DataTable, termsTable As DataTable, pairsSource As DataTable, matrixTable As DataTable, pairsTable As DataTable, weightsTable As DataTable
        Dim wordsTable As DataTable, freqTable As DataTable, profileTable As DataTable, selectedTable As DataTable, termsFreqTable As DataTable, dendroTable As DataTable, countsTable As DataTable
        Dim distanceTable As DataTable, scoresTable As DataTable, rangeTable As DataTable, labelsTable As DataTable, wordsListTable As DataTable, periodsTable As DataTable, periodWords As DataTable
        Dim nodesList As DataTable, linksTable As DataTable, coocTable As DataTable, labelsList As DataTable
        Dim edgeValues() As Double, edgeFrom() As Integer, edgeTo() As Integer, values() As Double, condensed() As Double, condensed2() As Double, lowerValues() As Double
        Dim termLabels() As String, wordsIn() As String, nodeLabels() As String, labelArray() As String
        Dim termFreq() As Integer, freqVector() As Integer, docFreq() As Integer, freqArray() As Integer
        Dim freqMatrix(,) As Long, coocMatrix(,) As Long, distances(,) As Single
        Dim distMatrix(,) As Double, dataMatrix(,) As Double, lowerMatrix(,) As Double, normMatrix(,) As Double, dendroMatrix(,) As Integer
        Dim termCount As Integer, nodeCount As Integer, recordCount As Integer, itemCount As Integer, edgeCount As Integer, edgeRows As Integer
        Dim numNodes As Integer, numEdges As Integer, nodeIndex As Integer, maxIndex As Integer, positiveCount As Integer, totalNodes As Integer
        Dim numTerms As Long = 0, numColumns As Long = 0, maxEdges As Long, edgeIndex As Long
        Dim hasTable As Short
        Dim html As String, sql As String, tableName As String, headerText As String, footerText As String
        Dim fileName As String, extension As String, dataFolder As String, retryText As String, resourceText As String, labelA As String, labelB As String, tempFile As String
        Dim skipBuild As Boolean, askFile As Boolean, flag As Boolean
        Dim newRow As DataRow
        Dim steps As Integer, percent As Integer, cutIndex As Integer, rowTotal As Integer, levels As Integer
        Dim pairCount As Single, pairPos As Single, pairIndex As Single
        Dim threshold As Single, midValue As Double
        Dim saveDialog As SaveFileDialog
        Dim proximities() As multidendrograms.proximity_record, dendrogram() As multidendrograms.dendrogram_node_record
        Dim items As ItemTable
        Dim linkage As Integer, similarity As Integer, precision As Integer, minSize As Double
        Dim j As Integer, k As Integer

        ' edgeIndex is the write position in the edge arrays on the distance-based paths, and
        ' numEdges counts the same rows. Both start at 0, and the paths that build edges later
        ' depend on that start.
        maxEdges = 0
        edgeIndex = 0
        ' hasTable becomes 1 only when this source table exists. While it is 0 the row count is
        ' not read, so recordCount stays at its default of 0 and the confirmation below is shown.
        tableName = EnvironmentProbe.dgh(-354041672)

        If AppUtilities.TableExists(tableName) Then
            hasTable = 1
        End If

        ' At level 4 a level-specific table is passed to RunConditionalUpdate and one statement is
        ' run before any counting. Level 4 also has its own closing table step and statement after
        ' DropTables.
        If AppUtilities.LevelIndex = 4 Then
            tableName = EnvironmentProbe.dgh(-354228544)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.dgh(-354228518)
            AppUtilities.ExecuteNonQuery(sql)
        End If

        If hasTable = 1 Then
            sql = EnvironmentProbe.dgh(-354228549)
            AppUtilities.FileSizeBytes = 0
            ' CountRows writes its count into FileSizeBytes. The value is zeroed first so the
            ' count read back does not start from an earlier call's value, and the Long is
            ' narrowed to Integer with CInt.
            AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)
            recordCount = CInt(AppUtilities.FileSizeBytes)
        End If

        html = Nothing
        ' An empty or absent source table does not stop the report by itself. The user is asked,
        ' and only a No answer passes the table to RunConditionalUpdate, sets EndIndex to 3,
        ' closes the form and returns. A Yes carries on with recordCount below 1. The answer is
        ' kept in _zoomLevel.
        If recordCount < 1 Or hasTable = 0 Then
            _zoomLevel = MsgBox(AppUtilities.Messages(629) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1201), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If _zoomLevel = MsgBoxResult.No Then
                tableName = EnvironmentProbe.dgh(-354041672)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.EndIndex = 3
                Me.Close()
                Exit Sub
            End If
        End If

        ' skipBuild is True only at level 5 with license flag 1 or 2. It skips the whole table and
        ' edge build below and also the warning branch later. Those two combinations then take
        ' their nodes and edges from the level-5 block before the page templates (flag 1) or from
        ' Case 2's own word query (flag 2).
        skipBuild = False
        If AppUtilities.LevelIndex = 5 And (AppUtilities.LicenseFlags = 1 Or AppUtilities.LicenseFlags = 2) Then
            skipBuild = True
        End If

        If Not skipBuild Then
            ' This build runs only when WarningCount is 0. When there are warnings, the graph is
            ' built further down from term profiles or from a stored correlation matrix instead.
            If AppUtilities.WarningCount = 0 Then
                Cursor.Current = Cursors.WaitCursor
                tableName = EnvironmentProbe.dgh(-354089534)
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.dgh(-354090775)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.dgh(-354210722)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.dgh(-354209855)
                AppUtilities.ExecuteNonQuery(sql)

                ' With three or more columns, one statement prepares the working data. With fewer,
                ' another table is passed to RunConditionalUpdate and three statements run. That
                ' table and the pairs table are passed to RunConditionalUpdate again at the end,
                ' only under the same ColumnCount < 3 test.
                If AppUtilities.ColumnCount >= 3 Then
                    sql = EnvironmentProbe.dgh(-354209814)
                    AppUtilities.ExecuteNonQuery(sql)
                Else
                    tableName = EnvironmentProbe.dgh(-353901553)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.dgh(-354210026)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-353900652)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354210062)
                    AppUtilities.ExecuteNonQuery(sql)
                End If

                ' wordsIn is sized from recordCount but filled from the terms query, one-based and
                ' upper-cased, so it needs that query to return no more rows than were counted.
                ' itemCount ends as the number of terms read. It is the value later passed to
                ' BuildSimilarityMatrix on the cosine path.
                If AppUtilities.ColumnCount < 3 Then
                    itemCount = recordCount
                    ReDim wordsIn(itemCount)
                    termsTable = AppUtilities.FillDataTable(EnvironmentProbe.dgh(-353906326))
                    itemCount = termsTable.Rows.Count
                    For _rowIndex = 0 To itemCount - 1
                        wordsIn(_rowIndex + 1) = UCase(termsTable.Rows(_rowIndex)(0))
                    Next

                    tableName = EnvironmentProbe.dgh(-354068574)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.dgh(-353906374)
                    AppUtilities.ExecuteNonQuery(sql)

                    ' The pairs table is rebuilt from one of two sources. With state code 12, a
                    ' query already yields the rows. Otherwise a square matrix query is flattened
                    ' into row, column and value triples. Both results are bulk-copied into the
                    ' table whose name was passed to RunConditionalUpdate just above.
                    If AppUtilities.StateCodes(17) = 12 Then
                        sql = EnvironmentProbe.dgh(-354210196)
                        pairsSource = AppUtilities.FillDataTable(sql)
                        AppUtilities.BulkCopyValue(pairsSource, EnvironmentProbe.dgh(-354068574))
                    Else
                        sql = EnvironmentProbe.dgh(-354083417)
                        matrixTable = AppUtilities.FillDataTable(sql)
                        pairsTable = New DataTable()
                        pairsTable.Columns.Add(EnvironmentProbe.dgh(-353906551))
                        pairsTable.Columns.Add(EnvironmentProbe.dgh(-353906531))
                        pairsTable.Columns.Add(EnvironmentProbe.dgh(-353906525))
                        ' Matrix column 0 is not read. Data row r maps to term r + 1, so its
                        ' diagonal is the cell where col equals r + 1. Null, zero and negative
                        ' cells and the diagonal are skipped. Example: row 0 holding 0, 5 and 2 in
                        ' columns 1 to 3 gives the triples (1, 2, 5) and (1, 3, 2).
                        For _rowIndex = 0 To matrixTable.Rows.Count - 1
                            For col As Integer = 1 To matrixTable.Columns.Count - 1
                                If Not (col = _rowIndex + 1) Then
                                    If Not IsDBNull(matrixTable.Rows(_rowIndex)(col)) Then
                                        If matrixTable.Rows(_rowIndex)(col) > 0 Then
                                            newRow = pairsTable.NewRow()
                                            newRow(EnvironmentProbe.dgh(-353906551)) = _rowIndex + 1
                                            newRow(EnvironmentProbe.dgh(-353906531)) = col
                                            newRow(EnvironmentProbe.dgh(-353906525)) = matrixTable.Rows(_rowIndex)(col)
                                            pairsTable.Rows.Add(newRow)
                                        End If
                                    End If
                                End If
                            Next
                        Next
                        AppUtilities.BulkCopyValue(pairsTable, EnvironmentProbe.dgh(-354068574))
                    End If
                End If

                If AppUtilities.WarningCount = 0 Then
                    ' The weight query's first column is read into values in row order. The cut
                    ' index below then picks one entry as the threshold, so the ordering of that
                    ' query decides which weight sits at the chosen percent position.
                    sql = EnvironmentProbe.dgh(-354217606)
                    weightsTable = AppUtilities.FillDataTable(sql)
                    rowTotal = weightsTable.Rows.Count - 1
                    ReDim values(rowTotal)
                    For _rowIndex = 0 To rowTotal
                        values(_rowIndex) = weightsTable.Rows(_rowIndex)(0)
                    Next

                    ' The trackbar moves the cut. steps is 10 minus the trackbar value and percent
                    ' is ten times steps, capped at 80 once steps passes 7. Trackbar values 0, 1
                    ' and 2 therefore all give 80, and 3 gives 70.
                    steps = 10 - GetOpacityTrackBar().Value
                    percent = steps * 10
                    If steps > 7 Then
                        percent = 80
                    End If
                    ' Int rounds down. With the trackbar at 3, steps is 7 and percent is 70, so
                    ' 100 weight rows (rowTotal 99) give cutIndex Int(69.3) = 69. The trackbar
                    ' value must be at most 10. With no weight rows, rowTotal is -1 and Int gives
                    ' cutIndex -1, so the threshold stays 0.
                    cutIndex = Int(percent * rowTotal / 100)
                    If rowTotal >= 0 Then
                        threshold = values(cutIndex)
                    End If

                    ' After one more table step and statement, a count is read through
                    ' ExecuteScalarInt into TotalBytes. Fewer than 2 ends the report with a
                    ' critical message and calls OnCloseClick as if the save button were pressed.
                    ' This return happens before any file is written and before DropTables.
                    tableName = EnvironmentProbe.dgh(-354090753)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.dgh(-354217797)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354217114)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(sql, AppUtilities.TotalBytes)
                    recordCount = CInt(AppUtilities.TotalBytes)
                    If recordCount < 2 Then
                        MsgBox(AppUtilities.Messages(738) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(686), MsgBoxStyle.Critical, EnvironmentProbe.dgh(-354033533))
                        OnCloseClick(GetSaveButton(), New EventArgs())
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    sql = EnvironmentProbe.dgh(-354217203)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354217154)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354217304)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' The table named here is passed to RunConditionalUpdate both before and after
                    ' the last three statements, so those statements run between the two calls.
                    tableName = EnvironmentProbe.dgh(-354017409)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.dgh(-354217439)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354216559)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.dgh(-354216630)
                    AppUtilities.ExecuteNonQuery(sql)
                    tableName = EnvironmentProbe.dgh(-354017409)
                    AppUtilities.RunConditionalUpdate(tableName)

                    ' The node query depends on the level. Level 4 chooses between two queries by
                    ' BlueValue 1, and every other level uses a third. nodeCount is the number of
                    ' node rows, and the license-1 page later uses it as the node loop bound.
                    If AppUtilities.LevelIndex = 4 Then
                        If AppUtilities.BlueValue = 1 Then
                            sql = EnvironmentProbe.dgh(-354228703)
                        Else
                            sql = EnvironmentProbe.dgh(-354227848)
                        End If
                    Else
                        sql = EnvironmentProbe.dgh(-354228142)
                    End If
                    nodesTable = AppUtilities.FillDataTable(sql)
                    nodeCount = nodesTable.Rows.Count

                    ' Only level 3 filters edges by the weight threshold. Every other level puts 0
                    ' into the same query. Str writes the number with a period as the decimal
                    ' separator whatever the culture, and with a leading space for values not
                    ' below zero.
                    If AppUtilities.LevelIndex = 3 Then
                        sql = EnvironmentProbe.dgh(-354216782) & Str(threshold) & EnvironmentProbe.dgh(-354216050)
                    Else
                        threshold = 0
                        sql = EnvironmentProbe.dgh(-354216782) & Str(threshold) & EnvironmentProbe.dgh(-354216050)
                    End If
                    edgesTable = AppUtilities.FillDataTable(sql)
                    edgeCount = edgesTable.Rows.Count

                    ' In dialog mode with timestamp slot 0 at 0, levels 1, 3 and 4 pass the node
                    ' and edge tables to ReportExporter.ExportRelations and return here. No HTML
                    ' is written, and the cleanup at DropTables is not reached. Levels 1 and 4
                    ' also clear label 59 before returning.
                    If _inDialog And AppUtilities.TimestampBuffer(0) = 0 Then
                        If AppUtilities.LevelIndex = 1 Or AppUtilities.LevelIndex = 4 Then
                            ReportExporter.ExportRelations(nodesTable, edgesTable)
                            AppUtilities.Labels(59) = String.Empty
                            Exit Sub
                        End If
                        If AppUtilities.LevelIndex = 3 Then
                            ReportExporter.ExportRelations(nodesTable, edgesTable)
                            Exit Sub
                        End If
                    End If
                    ' Label 59 is cleared on every path that gets past the dialog exports above.
                    AppUtilities.Labels(59) = String.Empty
                End If
            End If
        End If

        ' The license flag picks the default base name for the file. A flag outside 1 to 5 leaves
        ' StatusText as it was before this call.
        Select Case AppUtilities.LicenseFlags
            Case 1
                AppUtilities.StatusText = EnvironmentProbe.dgh(-354227305)
            Case 2
                AppUtilities.StatusText = EnvironmentProbe.dgh(-354227294)
            Case 3
                AppUtilities.StatusText = EnvironmentProbe.dgh(-353906512)
            Case 4
                AppUtilities.StatusText = EnvironmentProbe.dgh(-354227388)
            Case 5
                AppUtilities.StatusText = EnvironmentProbe.dgh(-354227381)
        End Select

        ' The same extension is used both for the default file name and for the dialog filter.
        extension = EnvironmentProbe.dgh(-354110465)
        fileName = AppUtilities.StatusText & extension
        Cursor.Current = Cursors.WaitCursor
        saveDialog = New SaveFileDialog()
        askFile = True
        ' The save dialog is skipped only in dialog mode when the name equals one fixed file name,
        ' and the file then goes straight into DataFolderPath. Timestamp slot 0 at 21 replaces the
        ' name afterwards, so this test still sees the name built from StatusText.
        If fileName = EnvironmentProbe.dgh(-354227360) And _inDialog Then
            askFile = False
        End If
        If AppUtilities.TimestampBuffer(0) = 21 Then
            fileName = EnvironmentProbe.dgh(-354227336)
        End If
        If askFile Then
            saveDialog.FileName = fileName
            saveDialog.Filter = EnvironmentProbe.dgh(-353899580) & extension
            saveDialog.Title = EnvironmentProbe.dgh(-354143321)
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath
            ' Cancelling, or pressing OK with an empty name, returns with the default cursor
            ' before the warning branch and the page templates run. The tables built above stay as
            ' they are, because DropTables is not reached.
            If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = String.Empty Then
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Else
            saveDialog.FileName = System.IO.Path.Combine(AppUtilities.DataFolderPath, fileName)
        End If

        Cursor.Current = Cursors.WaitCursor
        numNodes = 0
        numEdges = 0
        edgeRows = 0

        ' Runs only when there are warnings and the build was not skipped. It refills the word
        ' table and finds edges either from term profiles (WarningCount 1) or from the stored
        ' correlation matrix (any other count).
        If AppUtilities.WarningCount > 0 And Not skipBuild Then
            tableName = EnvironmentProbe.dgh(-354067798)
            AppUtilities.RunConditionalUpdate(tableName)

            If AppUtilities.WarningCount = 1 Then
                sql = EnvironmentProbe.dgh(-354216113)
                AppUtilities.ExecuteNonQuery(sql)
                wordsTable = New DataTable()
                wordsTable.Columns.Add(EnvironmentProbe.dgh(-354054006))
                ' RetryCount is turned into text with Str and Trim, which removes the leading
                ' space, before it is spliced into the query. termFreq is one-based: row r's
                ' second column goes to slot r + 1, and the upper-cased word from the first column
                ' is appended to wordsTable.
                retryText = Trim(Str(AppUtilities.RetryCount))
                sql = EnvironmentProbe.dgh(-354227420) & retryText & EnvironmentProbe.dgh(-353927768)
                freqTable = AppUtilities.FillDataTable(sql)
                ReDim termFreq(freqTable.Rows.Count)
                For _rowIndex = 0 To freqTable.Rows.Count - 1
                    termFreq(_rowIndex + 1) = freqTable.Rows(_rowIndex)(1)
                    newRow = wordsTable.NewRow()
                    newRow(EnvironmentProbe.dgh(-354054006)) = UCase(freqTable.Rows(_rowIndex)(0))
                    wordsTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(wordsTable, EnvironmentProbe.dgh(-354067798))

                ' The profile query returns a label in column 0, an unread column 1 and numeric
                ' columns from 2 on. numColumns is therefore the column count minus 2, and value
                ' column c lands in dataMatrix column c - 1. Rows go one-based into dataMatrix and
                ' termLabels, and termCount counts them.
                sql = EnvironmentProbe.dgh(-354227631)
                profileTable = AppUtilities.FillDataTable(sql)
                numTerms = profileTable.Rows.Count
                numColumns = profileTable.Columns.Count - 2
                ReDim dataMatrix(numTerms, numColumns)
                ReDim distMatrix(numTerms, numTerms)
                ReDim termLabels(numTerms)
                For _rowIndex = 0 To profileTable.Rows.Count - 1
                    termLabels(_rowIndex + 1) = profileTable.Rows(_rowIndex)(0)
                    termCount = termCount + 1
                    For col As Integer = 2 To profileTable.Columns.Count - 1
                        dataMatrix(_rowIndex + 1, col - 1) = profileTable.Rows(_rowIndex)(col)
                    Next
                Next

                ' ComputeTermDistances fills distMatrix from the numTerms by numColumns profile
                ' matrix. The loops below read distMatrix with one-based indices from 1 to
                ' numTerms.
                Statistics.ComputeTermDistances(numTerms, numColumns, dataMatrix, distMatrix)

                ' Each positive distance becomes a directed edge with weight 1 / (1 + d), rounded
                ' to four places, so larger distances give weaker edges: d = 1 gives 0.5 and d = 3
                ' gives 0.25. Zero distances, including a zero diagonal, make no edge. The arrays
                ' hold numTerms squared plus one slots, enough for every ordered pair.
                numNodes = CInt(numTerms)
                maxEdges = numTerms * numTerms
                ReDim edgeFrom(maxEdges)
                ReDim edgeTo(maxEdges)
                ReDim edgeValues(maxEdges)
                For _rowIndex = 1 To numTerms
                    For col As Long = 1 To numTerms
                        If distMatrix(_rowIndex, col) > 0 Then
                            edgeFrom(edgeIndex) = _rowIndex
                            edgeTo(edgeIndex) = col
                            edgeValues(edgeIndex) = 1 / (1 + distMatrix(_rowIndex, col))
                            edgeValues(edgeIndex) = Math.Round(edgeValues(edgeIndex), 4)
                            numEdges = numEdges + 1
                            edgeIndex = edgeIndex + 1
                        End If
                    Next
                Next
                ' values is pointed at the same edgeValues array, so the page writer reads these
                ' weights through values. edgeRows carries the edge count for that writer.
                edgeRows = numEdges
                values = edgeValues
            Else
                sql = EnvironmentProbe.dgh(-354216113)
                AppUtilities.ExecuteNonQuery(sql)
                wordsTable = New DataTable()
                wordsTable.Columns.Add(EnvironmentProbe.dgh(-354054006))
                retryText = Trim(Str(AppUtilities.RetryCount))

                ' The selected-word query is fixed at level 5 or when the source table exists.
                ' Otherwise it is built around RetryCount, and IsDirty picks one of two middle
                ' fragments.
                If AppUtilities.LevelIndex = 5 Then
                    sql = EnvironmentProbe.dgh(-354226793)
                Else
                    tableName = EnvironmentProbe.dgh(-354041672)
                    If AppUtilities.TableExists(tableName) Then
                        sql = EnvironmentProbe.dgh(-354226793)
                    ElseIf Not AppUtilities.IsDirty Then
                        sql = EnvironmentProbe.dgh(-354216154) & Trim(retryText) & EnvironmentProbe.dgh(-354216225) & Trim(retryText) & EnvironmentProbe.dgh(-354216373) & Trim(retryText) & EnvironmentProbe.dgh(-354384416)
                    Else
                        sql = EnvironmentProbe.dgh(-354216154) & Trim(retryText) & EnvironmentProbe.dgh(-354216324) & Trim(retryText) & EnvironmentProbe.dgh(-354216373) & Trim(retryText) & EnvironmentProbe.dgh(-354384416)
                    End If
                End If

                selectedTable = AppUtilities.FillDataTable(sql)
                ' termFreq is sized by the number of selected words but filled from the term query
                ' below, so that query needs no more rows than were selected. The selected words
                ' are stored as returned, without UCase.
                ReDim termFreq(selectedTable.Rows.Count)
                For _rowIndex = 0 To selectedTable.Rows.Count - 1
                    newRow = wordsTable.NewRow()
                    newRow(EnvironmentProbe.dgh(-354054006)) = selectedTable.Rows(_rowIndex)(0)
                    wordsTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(wordsTable, EnvironmentProbe.dgh(-354067798))

                If AppUtilities.LevelIndex = 5 Then
                    sql = EnvironmentProbe.dgh(-354226849)
                Else
                    sql = EnvironmentProbe.dgh(-354215438) & Trim(retryText) & EnvironmentProbe.dgh(-354215605)
                End If
                ' Column 0 of the term query is the label and column 2 is the frequency. Both go
                ' one-based into termLabels and termFreq, and termCount counts the rows.
                termsFreqTable = AppUtilities.FillDataTable(sql)
                numTerms = termsFreqTable.Rows.Count
                ReDim termLabels(numTerms)
                For _rowIndex = 0 To termsFreqTable.Rows.Count - 1
                    termLabels(_rowIndex + 1) = termsFreqTable.Rows(_rowIndex)(0)
                    termFreq(_rowIndex + 1) = termsFreqTable.Rows(_rowIndex)(2)
                    termCount = termCount + 1
                Next

                ' The correlation table is created only when it does not exist yet, so an existing
                ' one is reused as it is. ReadCorrelationMatrix then fills distMatrix, sized
                ' one-based to numTerms, together with distances.
                tableName = EnvironmentProbe.dgh(-354133517)
                If Not AppUtilities.TableExists(tableName) Then
                    Statistics.CreateCorrelationTable()
                End If
                ReDim distMatrix(numTerms, numTerms)
                Statistics.ReadCorrelationMatrix(distMatrix, distances)
                numNodes = CInt(numTerms)
                numEdges = 0

                ' License flag 2 clusters the correlations. Each strict lower-triangle cell (r,
                ' c), with c below r, is copied one row up into lowerMatrix(r - 1, c). The last
                ' row of lowerMatrix stays 0.
                If AppUtilities.LicenseFlags = 2 Then
                    ReDim lowerMatrix(numNodes, numNodes)
                    For _rowIndex = 2 To numNodes
                        For col As Integer = 1 To _rowIndex - 1
                            If _rowIndex = col Then
                                lowerMatrix(_rowIndex - 1, col) = 0
                            Else
                                lowerMatrix(_rowIndex - 1, col) = distMatrix(_rowIndex, col)
                            End If
                        Next
                    Next

                    ' The shifted lower triangle is read column by column into a one-based
                    ' condensed vector of 1 minus each value, numNodes * (numNodes - 1) / 2
                    ' entries long. pairPos rises by one per column, so each column starts just
                    ' below the diagonal. With numNodes 4, slots 1 to 6 hold 1 - d(2,1), 1 -
                    ' d(3,1), 1 - d(4,1), 1 - d(3,2), 1 - d(4,2) and 1 - d(4,3).
                    pairCount = numNodes * (numNodes - 1) / 2
                    pairPos = 0
                    pairIndex = 1
                    ReDim lowerValues(pairCount)
                    For col As Integer = 1 To numNodes - 1
                        pairPos += 1
                        For _rowIndex = pairPos To numNodes - 1
                            lowerValues(pairIndex) = 1 - lowerMatrix(_rowIndex, col)
                            pairIndex += 1
                            If _rowIndex = numNodes Then
                                Exit For
                            End If
                        Next
                        If col = numNodes Then
                            Exit For
                        End If
                    Next

                    ' While Cluster runs, timestamp slot 15 is 2 and IsExporting is True. Both are
                    ' reset afterwards, and also on error code 77. That error shows a message,
                    ' clears LastErrorCode and returns without writing a page.
                    levels = 12
                    AppUtilities.TimestampBuffer(15) = 2
                    AppUtilities.IsExporting = True
                    HierarchicalClustering.Cluster(numNodes, numNodes, levels, lowerValues)
                    If AppUtilities.LastErrorCode = 77 Then
                        MsgBox(EnvironmentProbe.dgh(-354227039), MsgBoxStyle.OkOnly)
                        AppUtilities.LastErrorCode = 0
                        AppUtilities.TimestampBuffer(15) = 0
                        AppUtilities.IsExporting = False
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    ' The dendrogram query returns a row, a column and a value, and rows whose
                    ' column is 0 or less are skipped. The matrix is then shifted to zero-based
                    ' indices in place. It walks rows and columns upward, so each source cell (r,
                    ' c) is read before any write can reach it, because writes land only at (r -
                    ' 1, c - 1).
                    ReDim dendroMatrix(numTerms, numTerms)
                    sql = EnvironmentProbe.dgh(-354227121)
                    dendroTable = AppUtilities.FillDataTable(sql)
                    For _rowIndex = 0 To dendroTable.Rows.Count - 1
                        If dendroTable.Rows(_rowIndex)(1) > 0 Then
                            dendroMatrix(dendroTable.Rows(_rowIndex)(0), dendroTable.Rows(_rowIndex)(1)) = dendroTable.Rows(_rowIndex)(2)
                        End If
                    Next
                    For _rowIndex = 1 To numNodes
                        For col As Integer = 1 To numNodes
                            dendroMatrix(_rowIndex - 1, col - 1) = dendroMatrix(_rowIndex, col)
                        Next
                    Next
                    AppUtilities.TimestampBuffer(15) = 0
                    AppUtilities.IsExporting = False

                    ' wordsIn is rebuilt zero-based here, with slot r holding term r + 1, to match
                    ' the zero-based node numbers written into the page.
                    ReDim wordsIn(termCount)
                    For _rowIndex = 0 To termCount - 1
                        wordsIn(_rowIndex) = termLabels(_rowIndex + 1)
                    Next

                    ' The page is put together from fixed fragments around a data-folder path
                    ' under CommonApplicationData and a resource string. Case 2 below builds the
                    ' same template with LastError added.
                    dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353899561)
                    html = EnvironmentProbe.dgh(-354140919)
                    html &= EnvironmentProbe.dgh(-354140889)
                    html = html & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                    html &= EnvironmentProbe.dgh(-353899036)
                    html &= EnvironmentProbe.dgh(-354227175)
                    html &= EnvironmentProbe.dgh(-354226233)
                    resourceText = Resources2.ResourceString36()
                    html = html & EnvironmentProbe.dgh(-354026867) & resourceText & EnvironmentProbe.dgh(-354026867)
                    html &= EnvironmentProbe.dgh(-354226181)
                    html &= EnvironmentProbe.dgh(-354144095)

                    ' Writes one node entry per counts row, using the upper-cased word at the same
                    ' index and the count from column 1. The loop stops one row short so the last
                    ' entry gets the closing fragment. For example, with 5 rows the loop writes
                    ' rows 0 to 3 and the line after it writes row 4.
                    sql = EnvironmentProbe.dgh(-354100302)
                    countsTable = AppUtilities.FillDataTable(sql)
                    For _rowIndex = 0 To countsTable.Rows.Count - 2
                        html = html & EnvironmentProbe.dgh(-354144067) & UCase(wordsIn(_rowIndex)) & EnvironmentProbe.dgh(-354226287) & Trim(Str(countsTable.Rows(_rowIndex)(1))) & EnvironmentProbe.dgh(-354143269)
                    Next
                    html = html & EnvironmentProbe.dgh(-354144067) & UCase(wordsIn(_rowIndex)) & EnvironmentProbe.dgh(-354226287) & Trim(Str(countsTable.Rows(_rowIndex)(1))) & EnvironmentProbe.dgh(-354110848)
                    html &= EnvironmentProbe.dgh(-354144242)
                    html &= EnvironmentProbe.dgh(-354144239)

                    ' Only the strict lower triangle of dendroMatrix is scanned, with the column
                    ' below the row, so each pair is written at most once. Each positive cell
                    ' becomes a link from the row node to the column node carrying the cell value,
                    ' and zero cells make no link.
                    For _rowIndex = 1 To countsTable.Rows.Count - 1
                        For col As Integer = 0 To _rowIndex - 1
                            If dendroMatrix(_rowIndex, col) > 0 And Not (_rowIndex = col) Then
                                html = html & EnvironmentProbe.dgh(-354144211) & Trim(Str(_rowIndex)) & EnvironmentProbe.dgh(-354144198) & Trim(Str(col)) & EnvironmentProbe.dgh(-354143285) & Trim(dendroMatrix(_rowIndex, col)) & EnvironmentProbe.dgh(-354143269)
                            End If
                        Next
                    Next
                    html &= EnvironmentProbe.dgh(-354143250)
                    resourceText = Resources2.ResourceString05()
                    html = html & EnvironmentProbe.dgh(-354026867) & resourceText

                    tableName = EnvironmentProbe.dgh(-354068879)
                    AppUtilities.RunConditionalUpdate(tableName)
                Else
                    ' For the other license flags the nodes come from a query. When LastError
                    ' equals either label built from DomainName and RetryCount, the nodes are
                    ' reloaded with a query chosen by IsDirty. An integer column, set to 1 on
                    ' every row, is then added.
                    sql = EnvironmentProbe.dgh(-354215701)
                    nodesTable = AppUtilities.FillDataTable(sql)
                    labelA = EnvironmentProbe.dgh(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-354384922) & Trim(Str(AppUtilities.RetryCount))
                    labelB = EnvironmentProbe.dgh(-354293703) & UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-354384922) & Trim(Str(AppUtilities.RetryCount))
                    If AppUtilities.LastError = labelA Or AppUtilities.LastError = labelB Then
                        If Not AppUtilities.IsDirty Then
                            sql = EnvironmentProbe.dgh(-354226270) & Trim(AppUtilities.RetryCount) & EnvironmentProbe.dgh(-354226310)
                        Else
                            sql = EnvironmentProbe.dgh(-354226560) & Trim(AppUtilities.RetryCount) & EnvironmentProbe.dgh(-354226598)
                        End If
                        nodesTable = AppUtilities.FillDataTable(sql)
                        nodesTable.Columns.Add(EnvironmentProbe.dgh(-354233876), GetType(Integer))
                        For Each nodeRow As DataRow In nodesTable.Rows
                            nodeRow(EnvironmentProbe.dgh(-354233876)) = 1
                        Next
                    End If

                    ' numTerms is redefined here as the highest node row index, one less than the
                    ' row count. nodeLabels is therefore zero-based with numTerms + 1 entries, and
                    ' the distance loops below run from 1 to that index.
                    numTerms = nodesTable.Rows.Count - 1
                    ReDim nodeLabels(numTerms)
                    For _rowIndex = 0 To numTerms
                        nodeLabels(_rowIndex) = nodesTable.Rows(_rowIndex)(0)
                    Next

                    tableName = EnvironmentProbe.dgh(-354068574)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.dgh(-353906374)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' Positive off-diagonal distances are written as row, column and value triples
                    ' with one-based term indices. They are bulk-copied into the pairs table that
                    ' was just passed to RunConditionalUpdate and emptied by a statement.
                    distanceTable = New DataTable()
                    distanceTable.Columns.Add(EnvironmentProbe.dgh(-353906551))
                    distanceTable.Columns.Add(EnvironmentProbe.dgh(-353906531))
                    distanceTable.Columns.Add(EnvironmentProbe.dgh(-353906525))
                    For _rowIndex = 1 To numTerms
                        For col As Long = 1 To numTerms
                            If Not (_rowIndex = col) And distMatrix(_rowIndex, col) > 0 Then
                                newRow = distanceTable.NewRow()
                                newRow(EnvironmentProbe.dgh(-353906551)) = _rowIndex
                                newRow(EnvironmentProbe.dgh(-353906531)) = col
                                newRow(EnvironmentProbe.dgh(-353906525)) = distMatrix(_rowIndex, col)
                                distanceTable.Rows.Add(newRow)
                            End If
                        Next
                    Next
                    AppUtilities.BulkCopyValue(distanceTable, EnvironmentProbe.dgh(-354068574))

                    ' License flag 1 filters edges by a threshold taken from score column 2. Here
                    ' rowTotal is the row count itself: with 10 rows and percent 70, cutIndex is
                    ' Int(7) = 7. The threshold that enters the query is the result of
                    ' Statistics.Percentile(values, 0.7). values has one slot more than there are
                    ' rows, left at 0, and that slot is part of the array passed.
                    If AppUtilities.LicenseFlags = 1 Then
                        sql = EnvironmentProbe.dgh(-354215768)
                        scoresTable = AppUtilities.FillDataTable(sql)
                        rowTotal = scoresTable.Rows.Count
                        ReDim values(scoresTable.Rows.Count)
                        For _rowIndex = 0 To scoresTable.Rows.Count - 1
                            values(_rowIndex) = scoresTable.Rows(_rowIndex)(2)
                        Next
                        steps = 10 - GetOpacityTrackBar().Value
                        percent = steps * 10
                        If steps > 7 Then
                            percent = 80
                        End If
                        cutIndex = Int(percent * rowTotal / 100)
                        threshold = values(cutIndex)
                        threshold = Statistics.Percentile(values, 0.7)
                        sql = EnvironmentProbe.dgh(-354215814) & Str(threshold) & EnvironmentProbe.dgh(-354215063)
                    Else
                        sql = EnvironmentProbe.dgh(-354233865)
                    End If

                    ' Edge rows give one-based endpoints in columns 1 and 3 and the weight in
                    ' column 4. They fill edgeFrom, edgeTo and values from index 0, and edgeRows
                    ' records how many rows were read.
                    edgesTable = AppUtilities.FillDataTable(sql)
                    ReDim values(edgesTable.Rows.Count)
                    ReDim edgeFrom(edgesTable.Rows.Count)
                    ReDim edgeTo(edgesTable.Rows.Count)
                    For _rowIndex = 0 To edgesTable.Rows.Count - 1
                        edgeFrom(_rowIndex) = edgesTable.Rows(_rowIndex)(1)
                        edgeTo(_rowIndex) = edgesTable.Rows(_rowIndex)(3)
                        values(_rowIndex) = edgesTable.Rows(_rowIndex)(4)
                    Next
                    edgeRows = edgesTable.Rows.Count
                End If

                ' License flags above 2 rebuild the edge arrays from distMatrix, using the raw
                ' distance rounded to four places as the weight, not 1 / (1 + d). numEdges was
                ' reset to 0 above and counts these edges for the clustering in Case Else.
                If AppUtilities.LicenseFlags > 2 Then
                    edgeIndex = 0
                    maxEdges = numTerms * numTerms
                    ReDim edgeFrom(maxEdges)
                    ReDim edgeTo(maxEdges)
                    ReDim edgeValues(maxEdges)
                    For _rowIndex = 1 To numTerms
                        For col As Long = 1 To numTerms
                            If distMatrix(_rowIndex, col) > 0 Then
                                edgeFrom(edgeIndex) = _rowIndex
                                edgeTo(edgeIndex) = col
                                edgeValues(edgeIndex) = distMatrix(_rowIndex, col)
                                edgeValues(edgeIndex) = Math.Round(edgeValues(edgeIndex), 4)
                                numEdges = numEdges + 1
                                edgeIndex = edgeIndex + 1
                            End If
                        Next
                    Next
                End If
            End If
        End If

        ' At level 5 with license flag 1, nodes and edges are reloaded after
        ' PrepareCorrelationTable(True). Edges are filtered by midValue, which is computed from
        ' the two columns of the first range row and written with Str. nodeCount and edgeCount are
        ' taken from these tables.
        If AppUtilities.LicenseFlags = 1 And AppUtilities.LevelIndex = 5 Then
            flag = True
            Statistics.PrepareCorrelationTable(flag)
            sql = EnvironmentProbe.dgh(-354234141)
            nodesTable = AppUtilities.FillDataTable(sql)
            nodeCount = nodesTable.Rows.Count
            sql = EnvironmentProbe.dgh(-354234327)
            rangeTable = AppUtilities.FillDataTable(sql)
            midValue = rangeTable.Rows(0)(0) + rangeTable.Rows(0)(1) / 2
            sql = EnvironmentProbe.dgh(-354233468) & Str(midValue) & EnvironmentProbe.dgh(-354233624)
            edgesTable = AppUtilities.FillDataTable(sql)
            edgeCount = edgesTable.Rows.Count
        End If

        ' The license flag chooses the page. Flag 1 writes a node-link page from tables or arrays,
        ' flag 2 writes a clustering page, and any other value writes a dendrogram page from the
        ' clustering library.
        Select Case AppUtilities.LicenseFlags

            Case 1

                dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-354140824)
                html = EnvironmentProbe.dgh(-354140919)
                html &= EnvironmentProbe.dgh(-354140889)
                If AppUtilities.TimestampBuffer(0) = 21 Then
                    html = html & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                    html &= EnvironmentProbe.dgh(-354140946)
                Else
                    html = html & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                    html &= EnvironmentProbe.dgh(-354140946)
                End If

                ' LastError gets a fixed prefix only when its first 13 characters differ from a
                ' given fragment. A LastError that already starts with that text is left as it is,
                ' so repeated runs compare against the stored value.
                If Strings.Left(AppUtilities.LastError, 13) <> EnvironmentProbe.dgh(-354233688) Then
                    AppUtilities.LastError = EnvironmentProbe.dgh(-354233788) & AppUtilities.LastError
                End If
                html = html & EnvironmentProbe.dgh(-354293240) & AppUtilities.LastError & EnvironmentProbe.dgh(-354293205)
                If AppUtilities.TimestampBuffer(0) = 21 Then
                    html &= EnvironmentProbe.dgh(-354233774)
                End If

                ' Timestamp slot 0 at 21 selects a different header resource and different
                ' fragments before the node list.
                headerText = String.Empty
                If AppUtilities.TimestampBuffer(0) = 21 Then
                    headerText = Resources2.ResourceString53()
                    html = html & EnvironmentProbe.dgh(-354026867) & headerText & EnvironmentProbe.dgh(-354026867)
                    html &= EnvironmentProbe.dgh(-354233838)
                Else
                    headerText = Resources2.ResourceString48()
                    html = html & EnvironmentProbe.dgh(-354026867) & headerText & EnvironmentProbe.dgh(-354026867)
                    html &= EnvironmentProbe.dgh(-354144117)
                End If
                html &= EnvironmentProbe.dgh(-354144095)

                nodeIndex = 0
                ' Nodes are written from tables only when WarningCount is 0 or 8, and every other
                ' count uses the term arrays in the Else. Each node gets a zero-based number and
                ' its upper-cased name from column 0 and value from column 2. It also gets a
                ' label: column 3 of a labels table when label 62 matches, column 3 of nodesTable
                ' itself at level 4, and no label otherwise.
                If AppUtilities.WarningCount = 0 Or AppUtilities.WarningCount = 8 Then
                    If Not (AppUtilities.LevelIndex = 4) Then
                        If AppUtilities.Labels(62) = EnvironmentProbe.dgh(-353977346) Then
                            ' labelsTable is read by the same row index as nodesTable, so both
                            ' queries need the same order and labelsTable needs at least nodeCount
                            ' rows.
                            labelsTable = AppUtilities.FillDataTable(EnvironmentProbe.dgh(-354233809))
                            For _rowIndex = 0 To nodeCount - 2
                                html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) & UCase(labelsTable.Rows(_rowIndex)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)
                                nodeIndex = nodeIndex + 1
                            Next
                            html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) & UCase(labelsTable.Rows(_rowIndex)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)
                        Else
                            For _rowIndex = 0 To nodeCount - 2
                                html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354144183) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)
                                nodeIndex = nodeIndex + 1
                            Next
                            html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354144183) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)
                        End If
                    Else
                        For _rowIndex = 0 To nodeCount - 2
                            html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) & UCase(nodesTable.Rows(_rowIndex)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)
                            nodeIndex = nodeIndex + 1
                        Next
                        html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(nodesTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) & UCase(nodesTable.Rows(_rowIndex)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) & UCase(nodesTable.Rows(_rowIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)
                    End If

                    html &= EnvironmentProbe.dgh(-354144242)
                    html &= EnvironmentProbe.dgh(-354144239)

                    ' In dialog mode with slot 0 at 0, level 5 with license flag 1 exports the
                    ' tables and returns after the node text has been built, so that text is never
                    ' saved.
                    If _inDialog And AppUtilities.TimestampBuffer(0) = 0 Then
                        If AppUtilities.LevelIndex = 5 And AppUtilities.LicenseFlags = 1 Then
                            ReportExporter.ExportRelations(nodesTable, edgesTable)
                            Exit Sub
                        End If
                    End If

                    ' Edge endpoints in columns 1 and 3 are one-based, so 1 is subtracted to match
                    ' the zero-based node numbers written above. The last edge is written after
                    ' the loop with its own closing fragment, when there is one.
                    For _rowIndex = 0 To edgeCount - 2
                        html = html & EnvironmentProbe.dgh(-354144211) & Str(UCase(edgesTable.Rows(_rowIndex)(1) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(edgesTable.Rows(_rowIndex)(3) - 1)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(edgesTable.Rows(_rowIndex)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354143269)
                    Next
                    If edgesTable.Rows.Count > 0 Then
                        html = html & EnvironmentProbe.dgh(-354144211) & Str(UCase(edgesTable.Rows(_rowIndex)(1) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(edgesTable.Rows(_rowIndex)(3) - 1)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(edgesTable.Rows(_rowIndex)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354110848)
                    End If
                    html &= EnvironmentProbe.dgh(-354143250)
                Else
                    ' With warnings, dialog mode always exports nodesTable and edgesTable and
                    ' returns. Otherwise nodes come from termLabels and termFreq, read one-based
                    ' from 1 to numNodes and numbered from 0. The last node is written after the
                    ' loop.
                    If _inDialog Then
                        ReportExporter.ExportRelations(nodesTable, edgesTable)
                        Exit Sub
                    End If

                    For _rowIndex = 1 To numNodes - 1
                        html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(termLabels(_rowIndex)) & EnvironmentProbe.dgh(-354233064) & Trim(Str(termFreq(_rowIndex))) & EnvironmentProbe.dgh(-353898856)
                        nodeIndex = nodeIndex + 1
                    Next
                    html = html & EnvironmentProbe.dgh(-354141071) & Str(nodeIndex) & EnvironmentProbe.dgh(-354141182) & UCase(termLabels(_rowIndex)) & EnvironmentProbe.dgh(-354233064) & Trim(Str(termFreq(_rowIndex))) & EnvironmentProbe.dgh(-353898918)
                    html &= EnvironmentProbe.dgh(-354144242)
                    html &= EnvironmentProbe.dgh(-354144239)

                    ' edgeRows is set on the paths that read edges from a query or compute them
                    ' from distances. With no edges the loop does not run, but the line after it
                    ' still reads index 0 of the edge arrays.
                    For _rowIndex = 0 To edgeRows - 2
                        html = html & EnvironmentProbe.dgh(-354144211) & Str(UCase(edgeFrom(_rowIndex) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(edgeTo(_rowIndex) - 1)) & EnvironmentProbe.dgh(-354143285) & Str(UCase(values(_rowIndex))) & EnvironmentProbe.dgh(-354143269)
                    Next
                    html = html & EnvironmentProbe.dgh(-354144211) & Str(UCase(edgeFrom(_rowIndex) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(edgeTo(_rowIndex) - 1)) & EnvironmentProbe.dgh(-354143285) & Str(UCase(values(_rowIndex))) & EnvironmentProbe.dgh(-354110848)
                    html &= EnvironmentProbe.dgh(-354143250)
                End If

                ' Outside timestamp slot 0 at 21, one more fragment is added before the footer.
                ' Each footer is a resource string joined after the same separator fragment used
                ' around the headers.
                footerText = String.Empty
                If AppUtilities.TimestampBuffer(0) = 21 Then
                    footerText = Resources2.ResourceString24()
                Else
                    html &= EnvironmentProbe.dgh(-354292283)
                    footerText = Resources2.ResourceString21()
                End If
                html = html & EnvironmentProbe.dgh(-354026867) & footerText

            Case 2

                ' For any other warning count Case 2 adds nothing, so the saved page is whatever
                ' html already holds. That is the text from the correlation branch above when that
                ' branch ran, or otherwise Nothing, which WriteLine writes as an empty line.
                If AppUtilities.WarningCount = 0 Or AppUtilities.WarningCount = 8 Then
                    ' The node count comes from one of three count queries chosen by level, and
                    ' level 3 first rebuilds a table with two statements. Level 5 instead counts
                    ' the words and loads them one-based into wordsIn from that same query.
                    If Not (AppUtilities.LevelIndex = 5) Then
                        If AppUtilities.LevelIndex = 3 Then
                            tableName = EnvironmentProbe.dgh(-354233037)
                            AppUtilities.RunConditionalUpdate(tableName)
                            sql = EnvironmentProbe.dgh(-354233151)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.dgh(-354233292)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.dgh(-354232339)
                        ElseIf AppUtilities.LevelIndex = 4 Then
                            sql = EnvironmentProbe.dgh(-354229918)
                        Else
                            sql = EnvironmentProbe.dgh(-354230089)
                        End If
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)
                        numNodes = CInt(AppUtilities.FileSizeBytes)
                    Else
                        sql = EnvironmentProbe.dgh(-354232422)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)
                        numNodes = CInt(AppUtilities.FileSizeBytes)
                        ReDim wordsIn(numNodes)
                        wordsListTable = AppUtilities.FillDataTable(sql)
                        For _rowIndex = 0 To wordsListTable.Rows.Count - 1
                            wordsIn(_rowIndex + 1) = wordsListTable.Rows(_rowIndex)(0)
                        Next
                    End If

                    ' Fewer than 20 nodes stops the report with a message before any clustering is
                    ' attempted.
                    If numNodes < 20 Then
                        MsgBox(EnvironmentProbe.dgh(-354232491), MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If

                    ' simMatrix is sized one-based to numNodes. BuildSimilarityMatrix receives the
                    ' node count twice, and condensed, freqMatrix, wordsIn and freqVector are read
                    ' after the call. condensed goes to Cluster, and freqMatrix becomes the link
                    ' matrix of the page.
                    Dim simMatrix(numNodes, numNodes) As Double
                    itemCount = numNodes
                    Me.BuildSimilarityMatrix(numNodes, itemCount, simMatrix, condensed, freqMatrix, wordsIn, freqVector)

                    levels = 12
                    AppUtilities.TimestampBuffer(15) = 2
                    AppUtilities.IsExporting = True
                    HierarchicalClustering.Cluster(numNodes, numNodes, levels, condensed)
                    If AppUtilities.LastErrorCode = 77 Then
                        MsgBox(EnvironmentProbe.dgh(-354227039), MsgBoxStyle.OkOnly)
                        AppUtilities.LastErrorCode = 0
                        AppUtilities.TimestampBuffer(15) = 0
                        AppUtilities.IsExporting = False
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                    AppUtilities.TimestampBuffer(15) = 0
                    AppUtilities.IsExporting = False

                    tableName = EnvironmentProbe.dgh(-353901553)
                    AppUtilities.RunConditionalUpdate(tableName)

                    ' freqMatrix is shifted to zero-based indices in place, in ascending order, so
                    ' each cell is read before any write reaches it. Page node r then pairs with
                    ' term r + 1.
                    For _rowIndex = 1 To numNodes
                        For j = 1 To numNodes
                            freqMatrix(_rowIndex - 1, j - 1) = freqMatrix(_rowIndex, j)
                        Next
                    Next

                    dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353899561)
                    html = EnvironmentProbe.dgh(-354140919)
                    html &= EnvironmentProbe.dgh(-354140889)
                    html = html & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                    html &= EnvironmentProbe.dgh(-353899036)
                    html &= EnvironmentProbe.dgh(-354227175)
                    html = html & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-354141081)
                    html &= EnvironmentProbe.dgh(-354226233)
                    resourceText = Resources2.ResourceString36()
                    html = html & EnvironmentProbe.dgh(-354026867) & resourceText & EnvironmentProbe.dgh(-354026867)
                    html &= EnvironmentProbe.dgh(-354226181)
                    html &= EnvironmentProbe.dgh(-354144095)

                    sql = EnvironmentProbe.dgh(-354100302)
                    countsTable = AppUtilities.FillDataTable(sql)
                    For _rowIndex = 0 To countsTable.Rows.Count - 2
                        html = html & EnvironmentProbe.dgh(-354144067) & UCase(wordsIn(_rowIndex)) & EnvironmentProbe.dgh(-354226287) & Trim(Str(countsTable.Rows(_rowIndex)(1))) & EnvironmentProbe.dgh(-354143269)
                    Next
                    html = html & EnvironmentProbe.dgh(-354144067) & UCase(wordsIn(_rowIndex)) & EnvironmentProbe.dgh(-354226287) & Trim(Str(countsTable.Rows(_rowIndex)(1))) & EnvironmentProbe.dgh(-354110848)
                    html &= EnvironmentProbe.dgh(-354144242)
                    html &= EnvironmentProbe.dgh(-354144239)

                    ' Links come from the strict lower triangle of the shifted freqMatrix. Each
                    ' positive count becomes one link from the row node to the column node.
                    For _rowIndex = 1 To countsTable.Rows.Count - 1
                        For j = 0 To _rowIndex - 1
                            If freqMatrix(_rowIndex, j) > 0 And Not (_rowIndex = j) Then
                                html = html & EnvironmentProbe.dgh(-354144211) & Trim(Str(_rowIndex)) & EnvironmentProbe.dgh(-354144198) & Trim(Str(j)) & EnvironmentProbe.dgh(-354143285) & Trim(freqMatrix(_rowIndex, j)) & EnvironmentProbe.dgh(-354143269)
                            End If
                        Next
                    Next
                    html &= EnvironmentProbe.dgh(-354143250)
                    resourceText = Resources2.ResourceString05()
                    html = html & EnvironmentProbe.dgh(-354026867) & resourceText

                    tableName = EnvironmentProbe.dgh(-354068879)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If

            Case Else

                ' Dendrogram pages without warnings load their own edges here. With warnings, the
                ' edge arrays, termLabels and termFreq are those left by the warning branch above.
                If AppUtilities.WarningCount = 0 Then
                    If AppUtilities.LevelIndex = 3 Then
                        ' Level 3 loads period words into the word table upper-cased, reads the
                        ' node list to get numNodes and fills the edge arrays from a links query.
                        ' Endpoints come from columns 1 and 3 and the weight from column 4,
                        ' rounded to four places. The arrays hold numNodes squared plus one slots,
                        ' so the links query may return up to that many rows.
                        sql = EnvironmentProbe.dgh(-354232461)
                        periodsTable = AppUtilities.FillDataTable(sql)
                        tableName = EnvironmentProbe.dgh(-354067798)
                        AppUtilities.RunConditionalUpdate(tableName)
                        sql = EnvironmentProbe.dgh(-354216113)
                        AppUtilities.ExecuteNonQuery(sql)
                        periodWords = New DataTable()
                        periodWords.Columns.Add(EnvironmentProbe.dgh(-354054006))
                        For _rowIndex = 0 To periodsTable.Rows.Count - 1
                            newRow = periodWords.NewRow()
                            newRow(EnvironmentProbe.dgh(-354054006)) = UCase(periodsTable.Rows(_rowIndex)(0))
                            periodWords.Rows.Add(newRow)
                        Next
                        AppUtilities.BulkCopyValue(periodWords, EnvironmentProbe.dgh(-354067798))

                        sql = EnvironmentProbe.dgh(-354232620)
                        nodesList = AppUtilities.FillDataTable(sql)
                        numNodes = nodesList.Rows.Count
                        numEdges = numNodes * numNodes
                        ReDim edgeFrom(numEdges)
                        ReDim edgeTo(numEdges)
                        ReDim edgeValues(numEdges)

                        tableName = EnvironmentProbe.dgh(-354090775)
                        AppUtilities.RunConditionalUpdate(tableName)
                        sql = EnvironmentProbe.dgh(-354232702)
                        linksTable = AppUtilities.FillDataTable(sql)
                        edgeIndex = 0
                        numEdges = 0
                        For _rowIndex = 0 To linksTable.Rows.Count - 1
                            edgeFrom(_rowIndex) = linksTable.Rows(_rowIndex)(1)
                            edgeTo(_rowIndex) = linksTable.Rows(_rowIndex)(3)
                            edgeValues(_rowIndex) = linksTable.Rows(_rowIndex)(4)
                            edgeValues(_rowIndex) = Math.Round(edgeValues(_rowIndex), 4)
                            numEdges = numEdges + 1
                        Next
                    Else
                        ' The other levels count nodes by a level-specific query. Level 4 reads
                        ' stored triples into normMatrix, and every other level computes
                        ' normMatrix from BuildSimilarityMatrix output.
                        If AppUtilities.LevelIndex = 4 Then
                            sql = EnvironmentProbe.dgh(-354229918)
                        Else
                            sql = EnvironmentProbe.dgh(-354230089)
                        End If
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)
                        numNodes = CInt(AppUtilities.FileSizeBytes)
                        Dim simMatrix2(numNodes, numNodes) As Double
                        positiveCount = 0

                        ' Each off-diagonal cell is the co-occurrence count divided by the product
                        ' of the square roots of both document frequencies. A count of 3 with
                        ' frequencies 4 and 9 gives 3 / (2 * 3) = 0.5. itemCount and wordsIn here
                        ' hold what the ColumnCount < 3 term load set earlier, or their defaults.
                        If Not (AppUtilities.LevelIndex = 4) Then
                            Me.BuildSimilarityMatrix(numNodes, itemCount, simMatrix2, condensed2, coocMatrix, wordsIn, docFreq)
                            ReDim normMatrix(numNodes, numNodes)
                            For k = 1 To numNodes
                                For col As Integer = 1 To numNodes
                                    If k = col Then
                                        normMatrix(k, col) = 0
                                    Else
                                        normMatrix(k, col) = coocMatrix(k, col) / (Math.Sqrt(docFreq(k)) * Math.Sqrt(docFreq(col)))
                                    End If
                                Next
                            Next
                            ' positiveCount scans from index 0 so it covers the same range as the
                            ' edge loop below. Row and column 0 are never written and add nothing.
                            For k = 0 To numNodes
                                For col As Integer = 0 To numNodes
                                    If normMatrix(k, col) > 0 Then
                                        positiveCount = positiveCount + 1
                                    End If
                                Next
                            Next
                        Else
                            ReDim normMatrix(numNodes, numNodes)
                            sql = EnvironmentProbe.dgh(-353905787)
                            coocTable = AppUtilities.FillDataTable(sql)
                            ' Level 4 keeps non-null positive values and counts each one, using
                            ' the row and column indices as they come, so they must lie in 0 to
                            ' numNodes. A repeated cell is counted twice but stored once, which
                            ' leaves spare array slots.
                            For _rowIndex = 0 To coocTable.Rows.Count - 1
                                If Not IsDBNull(coocTable.Rows(_rowIndex)(2)) AndAlso coocTable.Rows(_rowIndex)(2) > 0 Then
                                    normMatrix(coocTable.Rows(_rowIndex)(0), coocTable.Rows(_rowIndex)(1)) = coocTable.Rows(_rowIndex)(2)
                                    positiveCount = positiveCount + 1
                                End If
                            Next
                        End If

                        ' The edge arrays get positiveCount + 1 slots, and every positive cell of
                        ' normMatrix becomes a directed edge. numEdges is still 0 here, because
                        ' the only code before this that changes it runs when WarningCount is
                        ' above 0.
                        ReDim edgeFrom(positiveCount)
                        ReDim edgeTo(positiveCount)
                        ReDim edgeValues(positiveCount)
                        For _rowIndex = 0 To numNodes
                            For col As Integer = 0 To numNodes
                                If normMatrix(_rowIndex, col) > 0 Then
                                    edgeFrom(numEdges) = _rowIndex
                                    edgeTo(numEdges) = col
                                    edgeValues(numEdges) = normMatrix(_rowIndex, col)
                                    numEdges = numEdges + 1
                                End If
                            Next
                        Next
                    End If

                    ' Labels and frequencies are read one-based, with column 0 upper-cased as the
                    ' label and column 1 as the frequency. The query depends on the level, and
                    ' level 3 overrides the other choice.
                    ReDim termLabels(numNodes)
                    ReDim termFreq(numNodes)
                    If AppUtilities.LevelIndex = 4 Then
                        sql = EnvironmentProbe.dgh(-354231840)
                    Else
                        sql = EnvironmentProbe.dgh(-354232061)
                    End If
                    If AppUtilities.LevelIndex = 3 Then
                        sql = EnvironmentProbe.dgh(-354232155)
                    End If
                    labelsList = AppUtilities.FillDataTable(sql)
                    For _rowIndex = 0 To labelsList.Rows.Count - 1
                        If AppUtilities.LicenseFlags = 4 Then
                            termLabels(_rowIndex + 1) = UCase(labelsList.Rows(_rowIndex)(0))
                        Else
                            termLabels(_rowIndex + 1) = UCase(labelsList.Rows(_rowIndex)(0))
                        End If
                        termFreq(_rowIndex + 1) = labelsList.Rows(_rowIndex)(1)
                    Next
                End If

                ' adainit runs before the clustering inputs are built. A successful run is
                ' followed by adafinal and a fresh adainit, and the jump to DropTables on a
                ' clustering error skips that pair.
                termCount = numNodes
                ada_multidendrograms_pkg.adainit()
                maxIndex = 0
                ' proximities has numEdges entries, and is empty when there are no edges. maxIndex
                ' ends as the highest endpoint seen in either column and is passed as the largest
                ' item index.
                ReDim proximities(numEdges - 1)
                _rowIndex = 0
                While _rowIndex < numEdges
                    proximities(_rowIndex) = New multidendrograms.proximity_record()
                    proximities(_rowIndex).index1 = edgeFrom(_rowIndex)
                    proximities(_rowIndex).index2 = edgeTo(_rowIndex)
                    proximities(_rowIndex).value = edgeValues(_rowIndex)
                    If proximities(_rowIndex).index1 > maxIndex Then
                        maxIndex = proximities(_rowIndex).index1
                    End If
                    If proximities(_rowIndex).index2 > maxIndex Then
                        maxIndex = proximities(_rowIndex).index2
                    End If
                    ' Interlocked.Increment adds one to _rowIndex, and the result of Math.Max is
                    ' discarded, so this line just advances the loop.
                    System.Math.Max(System.Threading.Interlocked.Increment(_rowIndex), _rowIndex - 1)
                End While

                ' labelArray and freqArray copy termCount + 1 slots, including slot 0, so
                ' termLabels and termFreq need at least that many entries.
                totalNodes = termCount
                ReDim labelArray(termCount)
                ReDim freqArray(termCount)
                _rowIndex = 0
                While _rowIndex < termCount + 1
                    freqArray(_rowIndex) = termFreq(_rowIndex)
                    labelArray(_rowIndex) = termLabels(_rowIndex)
                    System.Math.Max(System.Threading.Interlocked.Increment(_rowIndex), _rowIndex - 1)
                End While

                linkage = 2
                similarity = 2
                precision = 8
                minSize = 0

                ' Only hierarchical_clustering_error is caught. It is written to the console and
                ' shown, and the page is neither built nor saved: the working tables are dropped.
                Try
                    ' Each dendrogram record's node and parent go to items.Select in order. The
                    ' temporary file named from NetworkTimeText is deleted, written by items.Save
                    ' and deleted again. The page body is then taken from ExportBuffer, which is
                    ' cleared just before the save.
                    dendrogram = multidendrograms_pkg.hierarchical_clustering(proximities, proximities.Length, maxIndex, linkage, similarity, precision, minSize)
                    items = New ItemTable(totalNodes, labelArray, freqArray)
                    _rowIndex = 0
                    While _rowIndex < dendrogram.Length
                        items.Select(dendrogram(_rowIndex).node_id, dendrogram(_rowIndex).parent_id)
                        System.Math.Max(System.Threading.Interlocked.Increment(_rowIndex), _rowIndex - 1)
                    End While
                    AppUtilities.ExportBuffer = String.Empty
                    tempFile = AppUtilities.NetworkTimeText & EnvironmentProbe.dgh(-354098990)
                    AppUtilities.DeleteFileIfExists(tempFile)
                    items.Save(tempFile)
                    AppUtilities.DeleteFileIfExists(tempFile)
                Catch ex As hierarchical_clustering_error
                    Console.WriteLine(EnvironmentProbe.dgh(-353899395) & ex.ToString())
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(ex.Message)
                    GoTo DropTables
                End Try

                ada_multidendrograms_pkg.adafinal()
                ada_multidendrograms_pkg.adainit()

                dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353899561)
                html = EnvironmentProbe.dgh(-354140919)
                html &= EnvironmentProbe.dgh(-354140889)
                html = html & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                html &= EnvironmentProbe.dgh(-353899036)

                ' The header fragments and the header and footer resources are chosen by license
                ' flag 3, 4 or 5. With any other flag in this case, headerText and footerText are
                ' never set and add nothing to the page.
                If AppUtilities.LicenseFlags = 3 Then
                    html &= EnvironmentProbe.dgh(-353899644)
                    html = html & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-354141081)
                    html &= EnvironmentProbe.dgh(-353899624)
                    html &= EnvironmentProbe.dgh(-354231356)
                End If
                If AppUtilities.LicenseFlags = 4 Then
                    html &= EnvironmentProbe.dgh(-354231507)
                    html = html & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-354141081)
                    html &= EnvironmentProbe.dgh(-354231609)
                    html &= EnvironmentProbe.dgh(-354231658)
                    html &= EnvironmentProbe.dgh(-354231622)
                    html &= EnvironmentProbe.dgh(-354231683)
                    html &= EnvironmentProbe.dgh(-354231764)
                End If
                If AppUtilities.LicenseFlags = 5 Then
                    html &= EnvironmentProbe.dgh(-354230828)
                    html = html & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-354141081)
                    html &= EnvironmentProbe.dgh(-353899624)
                    html &= EnvironmentProbe.dgh(-354230796)
                    html &= EnvironmentProbe.dgh(-354231020)
                End If
                html &= EnvironmentProbe.dgh(-353899954)

                If AppUtilities.LicenseFlags = 3 Then
                    headerText = Resources2.ResourceString40()
                End If
                If AppUtilities.LicenseFlags = 4 Then
                    headerText = Resources2.ResourceString59()
                End If
                If AppUtilities.LicenseFlags = 5 Then
                    headerText = Resources2.ResourceString58()
                End If
                html = html & EnvironmentProbe.dgh(-354026867) & headerText & EnvironmentProbe.dgh(-354026867)
                ' ExportBuffer supplies the dendrogram body and is cleared once copied, so the
                ' next run starts with it empty.
                html &= AppUtilities.ExportBuffer
                AppUtilities.ExportBuffer = String.Empty

                If AppUtilities.LicenseFlags = 3 Then
                    footerText = Resources2.ResourceString09()
                End If
                If AppUtilities.LicenseFlags = 4 Then
                    footerText = Resources2.ResourceString30()
                End If
                If AppUtilities.LicenseFlags = 5 Then
                    footerText = Resources2.ResourceString29()
                End If
                html = html & EnvironmentProbe.dgh(-354026867) & footerText

                tableName = EnvironmentProbe.dgh(-354068879)
                AppUtilities.RunConditionalUpdate(tableName)

        End Select

        ' The target file is deleted first, so although the writer opens in append mode the file
        ' holds only this page. After the write, Process.Start opens the file with the program
        ' associated with its extension.
        Try
            Dim targetFile As String = saveDialog.FileName
            AppUtilities.DeleteFileIfExists(targetFile)
            Using writer As New System.IO.StreamWriter(saveDialog.FileName, True)
                writer.WriteLine(html)
                writer.Close()
                Cursor.Current = Cursors.Default
                Process.Start(saveDialog.FileName)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' These working tables are dropped after the write on both the success and the error path,
        ' because the Catch does not leave the method, and after a clustering error.
DropTables:
        tableName = EnvironmentProbe.dgh(-354089534)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354090775)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354090753)
        AppUtilities.RunConditionalUpdate(tableName)

        ' The pairs table and the extra table built when ColumnCount < 3 are passed to
        ' RunConditionalUpdate under the same test.
        If AppUtilities.ColumnCount < 3 Then
            tableName = EnvironmentProbe.dgh(-354068574)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.dgh(-353901553)
            AppUtilities.RunConditionalUpdate(tableName)
        End If

        ' Level 4 passes one more table to RunConditionalUpdate and runs one closing statement.
        If AppUtilities.LevelIndex = 4 Then
            tableName = EnvironmentProbe.dgh(-354068879)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.dgh(-354231219)
            AppUtilities.ExecuteNonQuery(sql)
        End If

    End Sub

End Class
