Imports System.IO

Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a text report for the selected word and saves it to a file the user picks, then opens
    ''' that file. There are three paths. When LevelIndex is 1 and ColumnCount is 2, it writes
    ''' weight values for two words taken from WeightMatrix. When LevelIndex is 1 otherwise, it
    ''' writes stored lines with both words' terms marked. For any other LevelIndex, a
    ''' SelectionDialog chooses which of two lists to compare the word against. selectedWord is only
    ''' read; itemCounts is consulted only when the dialog returns 3.
    ''' </summary>
    Private Sub ExportLookupReport(ByRef selectedWord As String, ByRef itemCounts() As Long)

        ' Flag kept as 0 or 1. It is set only when the table named by the resolved string exists.
        ' Later it decides whether a formatted context id is added to a page header when
        ' PendingFiles holds at most one entry.
        Dim hasPageTable As Short = 0
        Dim tableName As String = EnvironmentProbe.dgh(-354110357)
        If AppUtilities.TableExists(tableName) Then
            hasPageTable = 1
        End If

        ' upperWord is the uppercase form used in queries, titles and messages. selectedWord keeps
        ' the original casing and is what gets stored into Labels(4).
        Dim upperWord As String = UCase(selectedWord)
        Dim trimmedWord As String
        Dim listWord As String
        Dim wordA As String
        Dim wordB As String
        Dim contextId As Object
        Dim wordC As String
        Dim countA As Integer
        Dim countB As Integer
        Dim rowCount As Integer
        Dim countC As Integer
        Dim answer As Short
        Dim pendingText As String
        Dim position As Integer
        Dim index As Integer
        Dim lastLine As String
        Dim pageCount As Integer
        Dim columnA, columnB As Short

        ' Only LevelIndex 1 uses the stored first word in Labels(4). Every other value goes to the
        ' dialog-driven branch further down.
        If AppUtilities.LevelIndex = 1 Then
            ' CountRows receives the row count through AppUtilities.FileSizeBytes, which is zeroed
            ' before the call and read right after. Here it counts rows matching upperWord.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353515197) + upperWord + EnvironmentProbe.dgh(-354029258)
            AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : index = AppUtilities.FileSizeBytes
            ' The warning appears only when no rows were found and two-column mode is off. With
            ' ColumnCount = 2 the code goes on even if the count is 0. Both operands of And are
            ' always evaluated.
            If index < 1 And AppUtilities.ColumnCount <> 2 Then
                MsgBox(EnvironmentProbe.dgh(-353515315) + upperWord + EnvironmentProbe.dgh(-353515284))
            Else
                ' index is reset because it is reused below as a loop counter and no longer holds
                ' the count.
                index = 0
                ' The first word is seeded from the current selection when Labels(4) is empty. In
                ' that case both words are the same. For example, selecting "cat" with Labels(4)
                ' empty compares CAT with CAT.
                If AppUtilities.Labels(4) = String.Empty Then AppUtilities.Labels(4) = selectedWord
                ' Two-column mode: the report is a table of numeric values for the two words
                ' rather than marked-up lines.
                If AppUtilities.ColumnCount = 2 Then
                    answer = MsgBox(EnvironmentProbe.dgh(-353515275) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353515336) + upperWord + EnvironmentProbe.dgh(-354207273), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If answer = MsgBoxResult.Yes Then
                        ' The title combines both uppercase words. It also becomes the default
                        ' file name at the next save dialog.
                        _reportTitle = UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354029368) + upperWord + EnvironmentProbe.dgh(-353515441)
                        '-------------------------------------------------------------------------------
                        wordA = UCase(AppUtilities.Labels(4))
                        wordB = UCase(upperWord)
                        '-------------------------------------------------------------------------------
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353515418) + wordA + EnvironmentProbe.dgh(-353514680) + wordB + EnvironmentProbe.dgh(-353514645)
                        ' Rows of tableA are used below by position. Item(0) is a row index into
                        ' WeightMatrix and Item(1) is the label written to the output.
                        Dim tableA As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353514785) + wordA + EnvironmentProbe.dgh(-353514944) + wordB + EnvironmentProbe.dgh(-353514900)
                        ' Rows of tableB carry a column index in Item(0) and a word in Item(1).
                        ' The first and last rows are matched against wordA and wordB below.
                        Dim tableB As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim rowsA As Integer, rowsB As Integer
                        rowsA = tableA.Rows.Count
                        rowsB = tableB.Rows.Count
                        ' columnA and columnB are resolved from the first and last rows in either
                        ' order. Example: with rows (3,"CAT"),(7,"DOG") and wordA=CAT, wordB=DOG,
                        ' the first row gives columnA=3 and the last gives columnB=7. With the
                        ' order reversed, the first row is not CAT, so columnB=7; the last row is
                        ' not DOG, so columnA=3. The result is the same. The code expects tableB
                        ' to have at least one row.
                        If UCase(tableB.Rows(0).Item(1)) = wordA Then
                            columnA = tableB.Rows(0).Item(0)
                        Else
                            columnB = tableB.Rows(0).Item(0)
                        End If
                        ' With a single row, both checks read the same row, so one of columnA or
                        ' columnB keeps its default 0. Example: one row (3,"CAT") sets columnA=3
                        ' twice and leaves columnB at 0.
                        If UCase(tableB.Rows(rowsB - 1).Item(1)) = UCase(wordB) Then
                            columnB = CType(tableB.Rows(rowsB - 1).Item(0), Short)
                        Else
                            columnA = CType(tableB.Rows(rowsB - 1).Item(0), Short)
                        End If
                        ' The default file name is the report title plus a fixed suffix. The title
                        ' comes from user words, so it is used as typed, without further
                        ' filtering.
                        _defaultFileName = _reportTitle + EnvironmentProbe.dgh(-354110465)
                        Dim saveDialog As New SaveFileDialog
                        saveDialog.FileName = _defaultFileName : saveDialog.Filter = EnvironmentProbe.dgh(-354109448)
                        saveDialog.Title = EnvironmentProbe.dgh(-354109545)
                        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                        ' If the dialog is cancelled or returns an empty name, the method exits
                        ' before anything is deleted or written. Or evaluates both conditions.
                        If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub
                        Try
                            Dim targetFile As String = saveDialog.FileName
                            ' The writer opens in append mode (True). Deleting any existing file
                            ' first makes each export start from an empty file instead of adding
                            ' to an older report.
                            AppUtilities.DeleteFileIfExists(targetFile)
                            Using writer As StreamWriter = New StreamWriter(saveDialog.FileName, True)
                                ' Fixed header lines, followed by the generation date and time
                                ' from Today and TimeOfDay concatenated into the text.
                                writer.WriteLine(EnvironmentProbe.dgh(-354110589))
                                writer.WriteLine(EnvironmentProbe.dgh(-353514974))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110874) + Today + EnvironmentProbe.dgh(-354052025) + TimeOfDay)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                writer.WriteLine(EnvironmentProbe.dgh(-354111763))
                                writer.WriteLine(EnvironmentProbe.dgh(-353514001) + wordA + EnvironmentProbe.dgh(-353514052) + wordB + EnvironmentProbe.dgh(-354030526))
                                writer.WriteLine(EnvironmentProbe.dgh(-354111763))
                                writer.WriteLine(EnvironmentProbe.dgh(-353514149))
                                writer.WriteLine(EnvironmentProbe.dgh(-354111763))
                                writer.WriteLine(EnvironmentProbe.dgh(-354114162))
                                writer.WriteLine(EnvironmentProbe.dgh(-353982730))
                                writer.WriteLine(EnvironmentProbe.dgh(-353514187) + wordA + EnvironmentProbe.dgh(-353514292) + wordB + EnvironmentProbe.dgh(-354157801))
                                ' The column headings name both words. The data rows below follow
                                ' in the same three-item order.
                                writer.WriteLine(EnvironmentProbe.dgh(-354157775))
                                '----------------------
                                tableName = EnvironmentProbe.dgh(-353514276)
                                ' The same table name is passed to RunConditionalUpdate here, used
                                ' as the bulk copy target, and passed again after the results are
                                ' read. The calls bracket that table's use for this report.
                                AppUtilities.RunConditionalUpdate(tableName)

                                AppUtilities.CommandText = EnvironmentProbe.dgh(-353514264)
                                ' This fixed command runs before the bulk copy. The query at the
                                ' results step therefore reads only what this export loads.
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                ' An in-memory table with three named columns, filled locally and
                                ' then copied to the server table. The first column name is the
                                ' same resolved string used later to read context rows.
                                Dim valueTable As New System.Data.DataTable
                                valueTable.Columns.Add(EnvironmentProbe.dgh(-354079288))
                                valueTable.Columns.Add(EnvironmentProbe.dgh(-353966380))
                                valueTable.Columns.Add(EnvironmentProbe.dgh(-353966374))
                                ' There is one output row per tableA row: its label plus the
                                ' WeightMatrix cells at that row's index for columnA and columnB.
                                ' Example: a tableA row (12,"x") with columnA=3 and columnB=7
                                ' stores "x", WeightMatrix(12,3) and WeightMatrix(12,7). If tableA
                                ' is empty, nothing is added.
                                For _rowIndex = 0 To rowsA - 1
                                    Dim valueRow As DataRow = valueTable.NewRow
                                    valueRow.Item(EnvironmentProbe.dgh(-354079288)) = tableA.Rows(_rowIndex).Item(1)
                                    valueRow.Item(EnvironmentProbe.dgh(-353966380)) = AppUtilities.WeightMatrix(tableA.Rows(_rowIndex).Item(0), columnA)
                                    valueRow.Item(EnvironmentProbe.dgh(-353966374)) = AppUtilities.WeightMatrix(tableA.Rows(_rowIndex).Item(0), columnB)
                                    valueTable.Rows.Add(valueRow)
                                Next
                                ' The whole local table is sent in one bulk copy to the same table
                                ' that RunConditionalUpdate was given.
                                AppUtilities.BulkCopyValue(valueTable, EnvironmentProbe.dgh(-353514276))
                                '-------------------
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-353514419)
                                ' The results are read back from the database rather than taken
                                ' from valueTable. Any ordering or grouping done by that query
                                ' therefore decides the output order.
                                Dim resultTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                Dim resultCount As Integer
                                resultCount = resultTable.Rows.Count
                                ' Each result row becomes three lines (label and two values) plus
                                ' a row terminator. Items 1 and 2 share the same format string, so
                                ' both value columns look the same.
                                For _rowIndex = 0 To resultCount - 1
                                    writer.WriteLine(EnvironmentProbe.dgh(-354157812) + resultTable.Rows(_rowIndex).Item(0) + EnvironmentProbe.dgh(-354157801))
                                    writer.WriteLine(EnvironmentProbe.dgh(-354157812) + Format(resultTable.Rows(_rowIndex).Item(1), EnvironmentProbe.dgh(-354025613)) + EnvironmentProbe.dgh(-354157801))
                                    writer.WriteLine(EnvironmentProbe.dgh(-354157812) + Format(resultTable.Rows(_rowIndex).Item(2), EnvironmentProbe.dgh(-354025613)) + EnvironmentProbe.dgh(-354157801))
                                    writer.WriteLine(EnvironmentProbe.dgh(-354157775))
                                Next
                                tableName = EnvironmentProbe.dgh(-353514276)
                                AppUtilities.RunConditionalUpdate(tableName)
                                '-------------------
                                writer.WriteLine(EnvironmentProbe.dgh(-354113641))
                                writer.WriteLine(EnvironmentProbe.dgh(-354111763))
                                ' FileClose acts on Visual Basic file number 3, which is separate
                                ' from writer. The StreamWriter itself is flushed and closed by
                                ' End Using.
                                FileClose(3)
                            End Using
                            ' The confirmation and Process.Start run after End Using, so the file
                            ' is complete and released before the associated application opens it.
                            MessageBox.Show(AppUtilities.Messages(1709))
                            Diagnostics.Process.Start(saveDialog.FileName)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        ' Restores the normal cursor whether or not the export succeeded.
                        Windows.Forms.Cursor.Current = Cursors.Default
                    End If
                Else
                    ' In the non-two-column mode, the user confirms comparing the stored word in
                    ' Labels(4) with the current word. The prompt is assembled from localized
                    ' Messages entries around both words.
                    answer = MsgBox(AppUtilities.Messages(1207) + EnvironmentProbe.dgh(-354026867) + AppUtilities.Messages(507) + EnvironmentProbe.dgh(-354109888) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354109868) + AppUtilities.Messages(1254) + EnvironmentProbe.dgh(-354109888) + upperWord + EnvironmentProbe.dgh(-354109868) + AppUtilities.Messages(969), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If answer = MsgBoxResult.Yes Then
                        Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        ' Trimming removes leading and trailing spaces before the word goes into
                        ' the command. For example, " dog " becomes "DOG".
                        trimmedWord = UCase(Trim(upperWord))
                        '---------------
                        tableName = EnvironmentProbe.dgh(-354069195)
                        ' Four tables are passed to RunConditionalUpdate in a fixed order before
                        ' any inserts. The last two are passed again after the inserts below.
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.dgh(-354069012)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.dgh(-354105338)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.dgh(-354105328)
                        AppUtilities.RunConditionalUpdate(tableName)
                        '-----------------
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354105309) + trimmedWord + EnvironmentProbe.dgh(-354104437)
                        ' Runs the command built around the trimmed current word. The commands
                        ' that follow work on the same server-side tables.
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        '--------------------------
                        listWord = AppUtilities.Labels(4)
                        ' Labels(1) and Labels(2) pick one of three command pairs. Each pair is a
                        ' fixed command followed by one that embeds listWord. Only the branch
                        ' taken runs.
                        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354062089) Then
                            If AppUtilities.Labels(2) = EnvironmentProbe.dgh(-354029095) Then
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104398)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104676) + listWord + EnvironmentProbe.dgh(-354103886)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104033)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104200) + listWord + EnvironmentProbe.dgh(-354103886)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            End If
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.dgh(-354103532)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = EnvironmentProbe.dgh(-354103732) + listWord + EnvironmentProbe.dgh(-354111086)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If

                        ' Runs after whichever pair was chosen, so it sees the data those commands
                        ' produced.
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111149)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        '------------------
                        tableName = EnvironmentProbe.dgh(-354105338)
                        ' The second pass over the last two tables comes after all inserts. Moving
                        ' it earlier would run it before their data exists.
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.dgh(-354105328)
                        AppUtilities.RunConditionalUpdate(tableName)
                        '---------------------
                        _reportTitle = UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354029368) + upperWord
                        'PAROLA A
                        wordA = AppUtilities.Labels(4)
                        'PAROLA B
                        wordB = upperWord
                        '-------------------------------------------------------------------------------
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354110522)
                        ' Both term tables come from the same command template, one for the stored
                        ' word and one for the current word. Each row's Item(0) is a term to mark
                        ' in the text lines.
                        Dim tableA As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) + upperWord + EnvironmentProbe.dgh(-354110522)
                        Dim tableB As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        '-------------------------------------------------------------------------------
                        countA = tableA.Rows.Count
                        countB = tableB.Rows.Count
                        _defaultFileName = _reportTitle + EnvironmentProbe.dgh(-354110465)
                        Dim saveDialog As New SaveFileDialog
                        saveDialog.FileName = _defaultFileName : saveDialog.Filter = EnvironmentProbe.dgh(-354109448)
                        saveDialog.Title = EnvironmentProbe.dgh(-354109545)
                        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub
                        Try
                            Dim targetFile As String = saveDialog.FileName
                            AppUtilities.DeleteFileIfExists(targetFile)
                            ' Same pattern as before: the existing file is deleted first, then
                            ' written in append mode so only this report's content remains.
                            Using writer As StreamWriter = New StreamWriter(saveDialog.FileName, True)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110589))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110821) + _defaultFileName + EnvironmentProbe.dgh(-354109521))
                                writer.WriteLine(String.Empty)
                                writer.WriteLine(String.Empty)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110874) + Today + EnvironmentProbe.dgh(-354052025) + TimeOfDay)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110945) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354110080) + UCase(upperWord) + EnvironmentProbe.dgh(-354110064))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                ' A separator of exactly 80 hyphens between the header block and
                                ' the per-line entries.
                                writer.WriteLine(New String("-"c, 80))
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354110035)
                                ' Each row of lineTable supplies one text line and a context id,
                                ' both read by column name inside the loop.
                                Dim lineTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                rowCount = lineTable.Rows.Count
                                pendingText = String.Empty
                                For _pointIndex = 0 To rowCount - 1
                                    ' _currentLine is a class field rather than a local. It holds
                                    ' the line being marked up and is rewritten by each match
                                    ' below.
                                    _currentLine = CType(lineTable.Rows(_pointIndex).Item(EnvironmentProbe.dgh(-354110175)), String)
                                    writer.WriteLine(EnvironmentProbe.dgh(-354110956))

                                    ' Each term is wrapped in the same delimiter as the line, so
                                    ' only delimiter-bounded occurrences count. The search uses
                                    ' uppercase copies so case is ignored, but the spliced text
                                    ' comes from _currentLine, so the original casing survives.
                                    ' Only the first occurrence of each term is marked.
                                    For _columnIndex = 0 To countA - 1
                                        Dim searchStart As Integer = 1 ' points to the beginning of the search
                                        Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                        Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableA.Rows(_columnIndex).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                        position = InStr(searchStart, searchBuffer, searchText)
                                        If position > 0 Then
                                            ' Splices markers around the match. Example: line "the
                                            ' cat sat", term "CAT" found at 5. Left(line,4) is
                                            ' "the ", Mid(line,5,3) is "cat" and Mid(line,8) is "
                                            ' sat", giving "the " + marker + "cat" + marker + "
                                            ' sat". Later terms search this already marked line.
                                            _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableA.Rows(_columnIndex).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableA.Rows(_columnIndex).Item(0)))
                                        End If
                                    Next
                                    '-------------------------
                                    For index = 0 To countB - 1
                                        Dim searchStart As Integer = 1 ' points to the beginning of the search
                                        Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                        Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableB.Rows(index).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                        position = InStr(searchStart, searchBuffer, searchText)
                                        If position > 0 Then
                                            _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableB.Rows(index).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableB.Rows(index).Item(0)))
                                        End If
                                    Next
                                    ' Runs after all markers are inserted and before the line is
                                    ' written.
                                    AppUtilities.CleanText(_currentLine)
                                    lastLine = _currentLine
                                    ' contextId is kept as Object. It is used in the context
                                    ' query, as a 1-based index into PendingFiles, and as a
                                    ' formatted number.
                                    contextId = lineTable.Rows(_pointIndex).Item(EnvironmentProbe.dgh(-354110238))

                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) & contextId & String.Empty

                                    Dim contextTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    rowCount = contextTable.Rows.Count
                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354110310)
                                    ' The page count comes back through AppUtilities.TotalBytes,
                                    ' which is zeroed before the call and read right after.
                                    AppUtilities.TotalBytes = 0 : AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes) : pageCount = AppUtilities.TotalBytes
                                    Dim pageHeader As String = String.Empty
                                    ' A header is built only when pageCount exceeds 1. Otherwise
                                    ' an empty line is written in its place.
                                    If pageCount > 1 Then
                                        pageHeader = EnvironmentProbe.dgh(-354110398)
                                        ' With more than one pending entry, the header names the
                                        ' entry at contextId - 1. For example, contextId 2 reads
                                        ' PendingFiles(1). Otherwise the formatted id is added
                                        ' only when the page table exists.
                                        If AppUtilities.PendingFiles.Count > 1 Then
                                            pageHeader = pageHeader + EnvironmentProbe.dgh(-353513482) + Trim(AppUtilities.PendingFiles(contextId - 1).ToString) + EnvironmentProbe.dgh(-354110421)
                                        Else
                                            If hasPageTable = 1 Then
                                                pageHeader = pageHeader + EnvironmentProbe.dgh(-354110337) + Trim(Format(contextId, EnvironmentProbe.dgh(-354110426))) + EnvironmentProbe.dgh(-354110421)
                                            End If
                                        End If
                                        ' Each context row adds a fragment using the same column
                                        ' name as the first column of the value table.
                                        For index = 0 To rowCount - 1
                                            pageHeader = pageHeader + EnvironmentProbe.dgh(-354110406) + Trim(CType(contextTable.Rows(index).Item(EnvironmentProbe.dgh(-354079288)), String)) + EnvironmentProbe.dgh(-354110421)
                                        Next
                                    End If
                                    ' Per line, the output order is header (possibly empty),
                                    ' spacer, marked text, spacer.
                                    writer.WriteLine(pageHeader)
                                    writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                    writer.WriteLine(_currentLine)
                                    writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                Next
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                Windows.Forms.Cursor.Current = Cursors.Default
                                ' EndIndex is set to 711 only when this branch finishes writing
                                ' without an exception.
                                AppUtilities.EndIndex = 711
                            End Using
                            MessageBox.Show(AppUtilities.Messages(1709))
                            Diagnostics.Process.Start(saveDialog.FileName)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            End If
        Else
            ' Outside LevelIndex 1, the current selection always replaces the stored word. The
            ' comparison is against the two lists named in StateNames(1) and StateNames(2).
            AppUtilities.Labels(4) = selectedWord
            Dim firstList As String = AppUtilities.StateNames(1)
            Dim secondList As String = AppUtilities.StateNames(2)
            ' LastErrorCode is cleared before the dialog and read afterwards as its outcome. 4
            ' does nothing. 3 requires itemCounts(3) of at least 1. 1 and 2 pick one list. Any
            ' other value up to 2, including 0, picks both lists after confirmation.
            AppUtilities.LastErrorCode = 0
            Dim dialog As New SelectionDialog
            dialog.Text = UCase(AppUtilities.Messages(1412)) + EnvironmentProbe.dgh(-354032587) + AppUtilities.Messages(795) + EnvironmentProbe.dgh(-354041185) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354096298)
            dialog.HeadingLabel.Text = EnvironmentProbe.dgh(-353513583) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513556) + firstList + EnvironmentProbe.dgh(-354083468)
            dialog.SubheadingLabel.Text = EnvironmentProbe.dgh(-353513549) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513556) + secondList + EnvironmentProbe.dgh(-354083468)
            dialog.DetailLabel.Text = EnvironmentProbe.dgh(-353513650) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513556) + firstList + EnvironmentProbe.dgh(-353513638) + secondList + EnvironmentProbe.dgh(-354080709)
            dialog.DismissButton.Text = EnvironmentProbe.dgh(-353513622)
            dialog.ApplyButton.Text = EnvironmentProbe.dgh(-353513608)
            dialog.ExtraButton.Text = EnvironmentProbe.dgh(-353513714)
            dialog.DetailLabel.Visible = True : dialog.HeadingLabel.Visible = True
            dialog.SubheadingLabel.Visible = True : dialog.DismissButton.Visible = True : dialog.ApplyButton.Visible = True : dialog.ExtraButton.Visible = True
            dialog.HelpIcon.Visible = False : dialog.MarkerBox.Visible = False : dialog.OptionButton.Visible = True
            ' ShowDialog is modal, so LastErrorCode is read only after the user has finished with
            ' the dialog.
            dialog.ShowDialog() : dialog.Close()
            If AppUtilities.LastErrorCode = 4 Then
                AppUtilities.LastErrorCode = 0
            Else
                If AppUtilities.LastErrorCode = 3 Then
                    ' Code 3 stops with a message when itemCounts(3) is below 1. Otherwise it goes
                    ' on to the both-lists report without a confirmation prompt.
                    If itemCounts(3) < 1 Then
                        MsgBox(AppUtilities.Messages(728))
                        Exit Sub
                    End If
                End If
                ' Only codes up to 2 ask for confirmation. Higher codes, such as 3, set answer to
                ' Yes directly.
                If AppUtilities.LastErrorCode <= 2 Then
                    Select Case AppUtilities.LastErrorCode
                        Case 1
                            answer = MsgBox(AppUtilities.Messages(1207) + EnvironmentProbe.dgh(-354026867) + AppUtilities.Messages(507) + EnvironmentProbe.dgh(-353513699) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513693) + firstList + EnvironmentProbe.dgh(-353513673) + AppUtilities.Messages(969), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                        Case 2
                            answer = MsgBox(AppUtilities.Messages(1207) + EnvironmentProbe.dgh(-354026867) + AppUtilities.Messages(507) + EnvironmentProbe.dgh(-353513699) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513693) + secondList + EnvironmentProbe.dgh(-353513673) + AppUtilities.Messages(969), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                        Case Else
                            answer = MsgBox(AppUtilities.Messages(1207) + EnvironmentProbe.dgh(-354026867) + AppUtilities.Messages(507) + EnvironmentProbe.dgh(-353513699) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-353513693) + firstList + EnvironmentProbe.dgh(-353513788) + secondList + EnvironmentProbe.dgh(-353513673) + AppUtilities.Messages(969), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    End Select
                Else
                    answer = MsgBoxResult.Yes
                End If
                '-------------------------------------------------------------------------------
                If answer = MsgBoxResult.Yes Then
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    'PAROLA A
                    wordA = AppUtilities.Labels(4)
                    'PAROLA B
                    wordB = firstList
                    wordC = secondList
                    Select Case AppUtilities.LastErrorCode
                        Case 1
                            _reportTitle = UCase(wordA) + EnvironmentProbe.dgh(-354029368) + UCase(wordB)
                        Case 2
                            _reportTitle = UCase(wordA) + EnvironmentProbe.dgh(-354029368) + UCase(wordC)
                        Case Else
                            _reportTitle = UCase(wordA) + EnvironmentProbe.dgh(-354029368) + UCase(wordB) + EnvironmentProbe.dgh(-354029368) + UCase(wordC)
                    End Select
                    ' For each of the three words, CountRows and FillDataTable run the same
                    ' command. The marking loops use these counts, so they must match the filled
                    ' tables' row counts. tableC is fetched even when code 1 does not use it.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354110522)
                    AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : countA = AppUtilities.FileSizeBytes
                    Dim tableA As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) + wordB + EnvironmentProbe.dgh(-354110522)
                    AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : countB = AppUtilities.FileSizeBytes
                    Dim tableB As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) + wordC + EnvironmentProbe.dgh(-354110522)
                    AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : countC = AppUtilities.FileSizeBytes
                    Dim tableC As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    _defaultFileName = _reportTitle + EnvironmentProbe.dgh(-354110465)
                    Dim saveDialog As New SaveFileDialog
                    saveDialog.FileName = _defaultFileName : saveDialog.Filter = EnvironmentProbe.dgh(-354109448)
                    saveDialog.Title = EnvironmentProbe.dgh(-354109545)
                    saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                    If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub
                    Try
                        Dim targetFile As String = saveDialog.FileName
                        AppUtilities.DeleteFileIfExists(targetFile)
                        ' The header line differs from the LevelIndex 1 branch. Its second line
                        ' lists one or both list names depending on the dialog outcome.
                        Using writer As StreamWriter = New StreamWriter(saveDialog.FileName, True)
                            writer.WriteLine(EnvironmentProbe.dgh(-354110589))
                            writer.WriteLine(EnvironmentProbe.dgh(-353516970) + _defaultFileName + EnvironmentProbe.dgh(-354109521))
                            writer.WriteLine(String.Empty)
                            writer.WriteLine(String.Empty)
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            Select Case AppUtilities.LastErrorCode
                                Case 1
                                    writer.WriteLine(EnvironmentProbe.dgh(-353516942) + UCase(wordA) + EnvironmentProbe.dgh(-354110080) + UCase(wordB) + EnvironmentProbe.dgh(-354117164))
                                Case 2
                                    writer.WriteLine(EnvironmentProbe.dgh(-353516942) + UCase(wordA) + EnvironmentProbe.dgh(-354110080) + UCase(wordC) + EnvironmentProbe.dgh(-354117164))
                                Case Else
                                    writer.WriteLine(EnvironmentProbe.dgh(-353516942) + UCase(wordA) + EnvironmentProbe.dgh(-354110080) + UCase(wordB) + EnvironmentProbe.dgh(-354110080) + UCase(wordC) + EnvironmentProbe.dgh(-354117164))
                            End Select
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            writer.WriteLine(New String("-"c, 80))
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            ' Labels(1) selects one of two command families. Within each, codes 1
                            ' and 2 embed one list name with wordA, while other codes embed only
                            ' wordA.
                            If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354058381) Then
                                Select Case AppUtilities.LastErrorCode
                                    Case 1
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353513784) + wordB + EnvironmentProbe.dgh(-353521198) + wordA + EnvironmentProbe.dgh(-354061197)
                                    Case 2
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353513784) + wordC + EnvironmentProbe.dgh(-353521198) + wordA + EnvironmentProbe.dgh(-354061197)
                                    Case Else
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353521160) + wordA + EnvironmentProbe.dgh(-354061197)
                                End Select
                            Else
                                Select Case AppUtilities.LastErrorCode
                                    Case 1
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353521509) + wordB + EnvironmentProbe.dgh(-353521198) + wordA + EnvironmentProbe.dgh(-354061197)
                                    Case 2
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353521509) + wordC + EnvironmentProbe.dgh(-353521198) + wordA + EnvironmentProbe.dgh(-354061197)
                                    Case Else
                                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353520832) + wordA + EnvironmentProbe.dgh(-354061197)
                                End Select
                            End If
                            ' The loop below is bounded by this CountRows result, not by
                            ' lineTable.Rows.Count, so both must agree.
                            AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : rowCount = AppUtilities.FileSizeBytes
                            pendingText = String.Empty
                            Dim lineTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            For _pointIndex = 0 To rowCount - 1
                                _currentLine = CType(lineTable.Rows(_pointIndex).Item(EnvironmentProbe.dgh(-354110175)), String)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                ' The stored word's terms are always marked first. Then the list
                                ' terms are marked by code: list B for 1, list C for 2, both for
                                ' any other value.
                                For _columnIndex = 0 To countA - 1
                                    Dim searchStart As Integer = 1 ' points to the beginning of the search
                                    Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                    Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableA.Rows(_columnIndex).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                    position = InStr(searchStart, searchBuffer, searchText)
                                    If position > 0 Then
                                        _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableA.Rows(_columnIndex).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableA.Rows(_columnIndex).Item(0)))
                                    End If
                                Next
                                Select Case AppUtilities.LastErrorCode
                                    Case 1
                                        For index = 0 To countB - 1
                                            Dim searchStart As Integer = 1 ' points to the beginning of the search
                                            Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                            Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableB.Rows(index).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                            position = InStr(searchStart, searchBuffer, searchText)
                                            If position > 0 Then
                                                _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableB.Rows(index).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableB.Rows(index).Item(0)))
                                            End If
                                        Next
                                    Case 2
                                        For _columnIndex = 0 To countC - 1
                                            Dim searchStart As Integer = 1 ' points to the beginning of the search
                                            Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                            Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableC.Rows(_columnIndex).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                            position = InStr(searchStart, searchBuffer, searchText)
                                            If position > 0 Then
                                                _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableC.Rows(_columnIndex).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableC.Rows(_columnIndex).Item(0)))
                                            End If
                                        Next
                                    Case Else
                                        For index = 0 To countB - 1
                                            Dim searchStart As Integer = 1  ' points to the beginning of the search
                                            Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                            Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableB.Rows(index).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                            position = InStr(searchStart, searchBuffer, searchText)
                                            If position > 0 Then
                                                _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableB.Rows(index).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableB.Rows(index).Item(0)))
                                            End If
                                        Next
                                        For _columnIndex = 0 To countC - 1
                                            Dim searchStart As Integer = 1 ' points to the beginning of the search
                                            Dim searchBuffer As String = (EnvironmentProbe.dgh(-354032587) + UCase(_currentLine) + EnvironmentProbe.dgh(-354032587)) 'the search buffer
                                            Dim searchText As String = EnvironmentProbe.dgh(-354032587) & UCase(tableC.Rows(_columnIndex).Item(0)) & EnvironmentProbe.dgh(-354032587)
                                            position = InStr(searchStart, searchBuffer, searchText)
                                            If position > 0 Then
                                                _currentLine = Strings.Left(_currentLine, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(_currentLine, position, Len(tableC.Rows(_columnIndex).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(_currentLine, position + Len(tableC.Rows(_columnIndex).Item(0)))
                                            End If
                                        Next
                                End Select
                                contextId = lineTable.Rows(_pointIndex).Item(EnvironmentProbe.dgh(-354110238))
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) & contextId & String.Empty
                                AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : rowCount = AppUtilities.FileSizeBytes
                                ' The context command used for pageCount and contextTable is
                                ' chosen by Labels(1), in the same way as the line query.
                                If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354058381) Then
                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) & contextId & String.Empty
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353521132) & contextId & String.Empty
                                End If
                                AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : pageCount = AppUtilities.FileSizeBytes
                                Dim contextTable As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                rowCount = contextTable.Rows.Count
                                ' Here header lines are written one by one. When pageCount is 1 or
                                ' less, nothing is written in their place, unlike the single
                                ' possibly empty header line in the branch above.
                                If pageCount > 1 Then
                                    writer.WriteLine(EnvironmentProbe.dgh(-354110398))
                                    If AppUtilities.PendingFiles.Count > 1 Then
                                        writer.WriteLine(EnvironmentProbe.dgh(-353513482) + Trim(AppUtilities.PendingFiles(contextId - 1).ToString) + EnvironmentProbe.dgh(-354110421))
                                    Else
                                        If hasPageTable = 1 Then
                                            ' The formatted id uses its own format string,
                                            ' separate from the one used in the earlier branch.
                                            writer.WriteLine(EnvironmentProbe.dgh(-354110337) + Trim(Format(contextId, EnvironmentProbe.dgh(-353922134))) + EnvironmentProbe.dgh(-354110421))
                                        End If
                                    End If
                                    For index = 0 To rowCount - 1
                                        writer.WriteLine(EnvironmentProbe.dgh(-354110406) + Trim(CType(contextTable.Rows(index).Item(EnvironmentProbe.dgh(-354079288)), String)) + EnvironmentProbe.dgh(-354110421))
                                    Next
                                End If
                                ' Called after the header lines and before the marked text is
                                ' written, so only the text line passes through it.
                                AppUtilities.CleanText(_currentLine)
                                lastLine = _currentLine
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                writer.WriteLine(_currentLine)
                                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            Next
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            Windows.Forms.Cursor.Current = Cursors.Default
                        End Using
                        ' Shown after the writer is closed, followed by opening the saved file
                        ' with its associated application.
                        MessageBox.Show(AppUtilities.Messages(1709))
                        Diagnostics.Process.Start(saveDialog.FileName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Restores the normal cursor after both success and a caught exception.
                    Windows.Forms.Cursor.Current = Cursors.Default
                End If
            End If
        End If
    End Sub

End Class
