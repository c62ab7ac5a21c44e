' ExportMetrics builds a confusion-matrix style summary for a classification run and shows it in
' the form's grid. When AppUtilities.TableExists reports no gTest, it first rebuilds the working
' tables through a chain of SQL statements, fills score labels and runs Statistics.RunAnalysis. It
' then loads the query named by FooterText into DataGridView1 and derives TP, FP, precision,
' recall and F1 from SQL totals and the grid's diagonal. If the user agrees, it writes a text
' report and opens it. AppUtilities.IsDirty decides throughout whether the Sources or the Contexts
' table and columns are used, and the TextBox1 wheel handler stops that box from scrolling.
Partial Friend NotInheritable Class ChartForm2
    Inherits Form

    Private Sub ExportMetrics()
        Dim statement As String = "gTest"
        Dim useBaseCodes, hasScoreColumn As Boolean
        ' The whole rebuild block runs only when gTest is reported missing; otherwise the existing
        ' tables are reused and only the grid, metrics and report steps below run.
        If Not AppUtilities.TableExists(statement) Then
            useBaseCodes = True
            AppUtilities.CommandText = "Decision"
            Dim decisionTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim columnCount As Integer
            columnCount = decisionTable.Columns.Count
            ' useBaseCodes starts True and is cleared when Decision has exactly two columns or its
            ' second column is named Score; it later decides whether ZCodes get the score
            ' appended. Columns(1) needs at least two columns in Decision, or it throws.
            If columnCount = 2 Then
                useBaseCodes = False
            End If
            hasScoreColumn = decisionTable.Columns(1).ColumnName = "Score"
            If hasScoreColumn = True Then
                useBaseCodes = False
            End If
            statement = "gTest"
            AppUtilities.RunConditionalUpdate(statement)
            ' The three working tables are emptied before they are refilled, so rows from an
            ' earlier run cannot mix into this one.
            AppUtilities.CommandText = "DELETE FROM gTest IN '' [Text;]"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "DELETE FROM gTestTable"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "DELETE FROM gTestTable1"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' gTestTable1 is recreated as a copy of tWordsCorrel, and the four aggregate columns
            ' are then dropped from the copy.
            statement = "SELECT * INTO gTestTable1 FROM tWordsCorrel"
            AppUtilities.RunConditionalUpdate(statement)
            statement = "ALTER TABLE gTestTable1 DROP gjTotWrd"
            AppUtilities.RunConditionalUpdate(statement)
            statement = "ALTER TABLE gTestTable1 DROP gTotLenSum"
            AppUtilities.RunConditionalUpdate(statement)
            statement = "ALTER TABLE gTestTable1 DROP gTotTempSum"
            AppUtilities.RunConditionalUpdate(statement)
            statement = "ALTER TABLE gTestTable1 DROP gTotFrqSum"
            AppUtilities.RunConditionalUpdate(statement)
            statement = "gTest"
            AppUtilities.RunConditionalUpdate(statement)
            ' sourceFlag becomes 1 when the label table already exists: Sources when IsDirty,
            ' Contexts otherwise. Only when it is still 0 are rows deleted from gTest and the
            ' label table bulk-filled.
            Dim sourceFlag As Short = 0
            If AppUtilities.IsDirty = True Then
                statement = "Sources"
                If AppUtilities.TableExists(statement) = True Then
                    sourceFlag = 1
                End If
            Else
                statement = "Contexts"
                If AppUtilities.TableExists(statement) = True Then
                    sourceFlag = 1
                End If
            End If
            If sourceFlag <> 1 Then
                If AppUtilities.IsDirty = False Then
                    ' The column tested pairs with the flag the other way round: not dirty checks
                    ' Sources, dirty checks Sections.
                    AppUtilities.CommandText = "DELETE FROM gTest WHERE (Documents<>0) OR (Sources<>0)"
                Else
                    AppUtilities.CommandText = "DELETE FROM gTest WHERE (Documents<>0) OR (Sections<>0)"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim scoreTable As New DataTable
                scoreTable.Columns.Add("Score")
                scoreTable.Columns.Add("ScoreText")
                ' Example: FileIndex 12 gives Score01 to Score09, then Score10 to Score12, so
                ' every label has at least two digits. A FileIndex below 1 skips the loop and an
                ' empty table is bulk-copied.
                For _rowIndex = 1 To AppUtilities.FileIndex
                    Dim scoreSuffix As String
                    If _rowIndex < 10 Then
                        ' Str puts a leading space before a positive number and Trim removes it;
                        ' Format with an empty format string keeps the digits as they are.
                        scoreSuffix = "0" & Format(Trim(Str(_rowIndex)), String.Empty)
                    Else
                        scoreSuffix = Format(Trim(Str(_rowIndex)), String.Empty)
                    End If
                    Dim scoreRow As DataRow = scoreTable.NewRow
                    scoreRow("Score") = "Score" & scoreSuffix
                    scoreRow("ScoreText") = "Score" & scoreSuffix
                    scoreTable.Rows.Add(scoreRow)
                Next
                If Not AppUtilities.IsDirty Then
                    AppUtilities.BulkCopyValue(scoreTable, "Contexts")
                Else
                    AppUtilities.BulkCopyValue(scoreTable, "Sources")
                End If
            End If
            ' With FileIndex 12 this holds "ALTER TABLE gtest ADD COLUMN Score12"; both INSERTs
            ' below place it inside quotes in their select lists, so it is added as a literal
            ' value.
            Dim scoreColumn As String = "ALTER TABLE gtest ADD COLUMN Score" & Trim(AppUtilities.FileIndex)
            ' The dirty branch nulls dClass and gClass, blanks zClass and copies every gTestTable
            ' row. The other branch first takes dClass from Contexts and inserts only rows whose
            ' IdNum is also in Contexts.
            If AppUtilities.IsDirty Then
                AppUtilities.CommandText = "UPDATE gTestTable SET gTestTable.dClass = Null"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "UPDATE gTestTable SET gTestTable.zClass = ' '"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "UPDATE gTestTable SET gTestTable.gClass = Null"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "INSERT INTO gTest IN '' [Text;] SELECT gTestTable.*, '" & scoreColumn & "' FROM gTestTable"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If useBaseCodes Then
                    AppUtilities.CommandText = "UPDATE gTest INNER JOIN gTestTable ON gTest.IdNum = gTestTable.IdNum SET gTest.ZCodes = gTestTable.SCodes"
                Else
                    ' Example: SCodes "A" and Score 3 give "A + 3", because Str adds a leading
                    ' space before the number.
                    AppUtilities.CommandText = "UPDATE gTest INNER JOIN gTestTable ON gTest.IdNum = gTestTable.IdNum SET gTest.ZCodes = gTestTable.SCodes & ' +' & Str([Score])"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = "UPDATE gTestTable INNER JOIN Contexts ON gTestTable.IdNum = Contexts.IdNum SET gTestTable.dClass = Contexts.dClass"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "UPDATE gTestTable SET gTestTable.zClass = ' '"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "UPDATE gTestTable SET gTestTable.gClass = Null"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "INSERT INTO gTest IN '' [Text;] SELECT gTestTable.*, '" & scoreColumn & "' FROM gTestTable INNER JOIN Contexts ON " &
                              "gTestTable.IdNum = Contexts.IdNum"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If useBaseCodes Then
                    AppUtilities.CommandText = "UPDATE gTest INNER JOIN gTestTable ON gTest.IdNum = gTestTable.IdNum SET gTest.ZCodes = gTestTable.SCodes"
                Else
                    AppUtilities.CommandText = "UPDATE gTest INNER JOIN gTestTable ON gTest.IdNum = gTestTable.IdNum SET gTest.ZCodes = gTestTable.SCodes & ' +' & Str([Score])"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            ' Labels(38) is cleared before and after the analysis, and RunAnalysis receives an
            ' empty key and False.
            AppUtilities.Labels(38) = ""
            Dim showResult As Boolean = False
            Dim resultKey As String = ""
            Statistics.RunAnalysis(resultKey, showResult)
            AppUtilities.Labels(38) = String.Empty
        End If
        statement = "gTest"
        AppUtilities.RunConditionalUpdate(statement)

        ' This resets Nw to 0 and SCodes to Null before the result query is loaded; Access table
        ' names ignore case, so gTestTAble is the same table as gTestTable.
        AppUtilities.CommandText = "UPDATE gTestTAble SET [Nw] = 0, [SCodes] = Null"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim columnValues As String = Nothing
        ' LoadColumnValues is given FooterText first, and FillDataTable then runs FooterText as
        ' the query whose rows fill the grid.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, columnValues)
        Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' Column 0 holds the phrase labels and is skipped. Every other empty or DBNull cell
        ' (Convert.ToString returns an empty string for DBNull) becomes 0, so the diagonal and row
        ' sums below add numbers.
        For _rowIndex = 0 To resultTable.Rows.Count - 1
            For colIndex As Integer = 1 To resultTable.Columns.Count - 1
                If System.Convert.ToString(resultTable.Rows(_rowIndex).Item(colIndex)) = String.Empty Then
                    resultTable.Rows(_rowIndex).Item(colIndex) = 0
                End If
            Next colIndex
        Next
        ' The grid is unbound and hidden, the action buttons and the graph and chart controls are
        ' turned off, and the grid is then bound to the new table and shown again.
        GetDataGridView1().DataSource = Nothing
        GetDataGridView1().Rows.Clear()
        GetDataGridView1().Visible = False
        GetButton17().Enabled = False
        GetButton15().Enabled = False
        SecondaryButton.Enabled = False
        GetButton17().Enabled = False
        GetButton18().Enabled = False
        GetButton19().Enabled = False
        TertiaryButton.Enabled = False
        PrimaryButton2.Enabled = True
        GetDataGridView1().Visible = True
        CType(GetGraphSheet(), Control).Visible = False
        CType(GetGraphControl(), Control).Visible = False
        CType(GetChartControl(), Control).Visible = False
        GetInfoLabel().Visible = False
        PrimaryButton.Enabled = True
        PrimaryButton.Focus()
        GetDataGridView1().DataSource = resultTable
        GetDataGridView1().Columns(0).HeaderCell.Value = "Phrases"
        GetDataGridView1().Columns(0).Width = 150
        ' Freezing the label column keeps the phrase names in view while the score columns scroll
        ' sideways.
        GetDataGridView1().Columns(0).Frozen = True
        GetDataGridView1().Visible = True
        Dim totalCount As Int32 = 0
        ' totalCount counts distinct labels in the Sources or Contexts table and testCount counts
        ' distinct gTest values. A mismatch sets hasUnclassified, which adds the unclassified
        ' block to the report.
        If AppUtilities.IsDirty = True Then
            AppUtilities.CommandText = "SELECT COUNT(DISTINCT  Sources) FROM Sources"
        Else
            AppUtilities.CommandText = "SELECT COUNT(DISTINCT  Contexts) FROM Contexts"
        End If
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, totalCount)
        Dim bufferValue As Short = CShort(AppUtilities.TimestampBuffer(16))
        Dim testCount As Int32 = 0
        AppUtilities.CommandText = "SELECT COUNT(DISTINCT  gTest) FROM gTest"
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, testCount)
        Dim hasUnclassified As Boolean = False
        If testCount <> totalCount Then hasUnclassified = True
        ' With LeftMargin 99 and IsDirty set, the two counts are forced equal, so the unclassified
        ' block is left out.
        If AppUtilities.LeftMargin = 99 And AppUtilities.IsDirty = True Then
            hasUnclassified = False
            testCount = totalCount
        End If
        Dim gridTable As DataTable = GetDataGridView1().DataSource
        AppUtilities.CommandText = "SELECT SUM(gTest) FROM gTest"
        Dim sumTotal As Int32 = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, sumTotal)
        AppUtilities.CommandText = "Select  SUM(Nw) From gTest "
        Dim nwTotal As Int32 = 0
        AppUtilities.CountRows(AppUtilities.CommandText, nwTotal)
        Dim diagonalSum As Int32
        diagonalSum = 0
        ' Column 0 holds labels, so row r is paired with column r+1. Example: a grid whose
        ' diagonal cells are 5, 7 and 2 gives diagonalSum 14.
        For _rowIndex = 0 To gridTable.Rows.Count - 1
            For columnIndex As Integer = 1 To gridTable.Columns.Count
                If columnIndex = _rowIndex + 1 Then diagonalSum = diagonalSum + gridTable.Rows.Item(_rowIndex).Item(columnIndex)
            Next columnIndex
        Next
        ' Both arrays have indices 0 to 8; the loop below reads only 0 to 7.
        Dim measureNames(8) As String
        measureNames(0) = "TP"
        measureNames(1) = "TP + FN"
        measureNames(2) = "FP"
        measureNames(3) = "TP + FP"
        measureNames(4) = "FN + TN"
        measureNames(5) = "Precision"
        measureNames(6) = "Recall"
        measureNames(7) = "F1"
        Dim measureValues(8) As Single
        Dim remainder As Integer
        ' Example: sumTotal 100, nwTotal 10 and diagonalSum 70 give remainder 20, precision 70/90
        ' ≈ 0.778, recall 70/80 = 0.875 and F1 ≈ 0.824.
        remainder = sumTotal - nwTotal - diagonalSum
        measureValues(0) = sumTotal
        measureValues(1) = sumTotal - nwTotal
        measureValues(2) = nwTotal
        measureValues(3) = diagonalSum
        measureValues(4) = remainder
        ' Format with an empty format string returns text, which is converted back to Single when
        ' it is stored in measureValues.
        measureValues(5) = Format(diagonalSum / (diagonalSum + remainder), "")
        measureValues(6) = Format(diagonalSum / (diagonalSum + nwTotal), "")
        measureValues(7) = Format(2 * (measureValues(5) * measureValues(6) / (measureValues(5) + measureValues(6))), "")
        Dim measuresTable As New DataTable()
        measuresTable.Columns.Add("Items")
        measuresTable.Columns.Add("Measures")
        measuresTable.Columns.Add("Scores")
        ' Any failure while filling the measures table is shown in a message box, and the method
        ' then carries on to the question below.
        Try
            For _rowIndex = 0 To 7
                Dim measureRow As DataRow = measuresTable.NewRow
                measureRow("Items") = "  "
                measureRow("Measures") = measureNames(_rowIndex)
                measureRow("Scores") = measureValues(_rowIndex)
                measuresTable.Rows.Add(measureRow)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim msg As String = "Do you want to look at the list of False Positives and False Negatives?"
        Dim answer As Int16 = MsgBox(msg, vbQuestion + vbYesNo)
        ' Answering No stops here, and the grid stays filled with the result table.
        If answer = vbNo Then
            Exit Sub
        End If
        Dim nomeFile As String = "FalsePositives"
        Dim n As New SaveFileDialog
        n.FileName = nomeFile
        n.Filter = "Text files|*.txt"
        n.Title = "GALLEFEN"
        n.InitialDirectory = AppUtilities.DataFolderPath
        ' A cancelled dialog or an empty file name ends the method without writing anything.
        If n.ShowDialog <> DialogResult.OK Or n.FileName = String.Empty Then
            Exit Sub
        End If
        Dim reportPath As String = n.FileName
        ' The writer below opens in append mode, so any existing file is deleted first and each
        ' report starts empty.
        AppUtilities.DeleteFileIfExists(reportPath)
        Dim i As Integer
        Dim c, nu As Integer
        c = 0
        nu = 0
        Using w As New System.IO.StreamWriter(n.FileName, True)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            w.WriteLine("==========================================================================")
            w.WriteLine(" __/¯¯\_" & "Confusion Matrix")
            w.WriteLine("")
            w.WriteLine("              ¯")
            w.WriteLine("")
            w.WriteLine(" Items            Measures        Scores")
            w.WriteLine("")
            w.WriteLine("----------------------------------------")
            For Each reportRow As DataRow In measuresTable.Rows
                w.WriteLine((" " & CStr(reportRow("Items"))).PadRight(18) & CStr(reportRow("Measures")).PadRight(16) & CStr(reportRow("Scores")))
            Next
            w.WriteLine("")
            w.WriteLine("")
            w.WriteLine("")
            w.WriteLine("")
            w.WriteLine("")
            w.WriteLine("")
            Dim imax As Integer
            Dim jmax As Integer
            ' imax is the number of grid columns, including the label column, and jmax is the
            ' number of grid rows; the loops below use column indices 1 to imax-1.
            imax = GetDataGridView1().ColumnCount
            jmax = GetDataGridView1().Rows.Count
            For i = 1 To imax - 1
                Dim headerText As String
                headerText = GetDataGridView1().Columns.Item(i).HeaderCell.Value
                w.WriteLine("> Score: " & headerText & "   Phrases Confusion Matrix   ")
            Next
            w.WriteLine("------------------------------------------------")
            ' rowSums is indexed from 1 to jmax to match the 1-based row loop, so slot 0 is never
            ' filled.
            Dim rowSums(jmax) As Integer
            Dim grandTotal As Int32 = 0
            For _rowIndex = 1 To jmax
                Dim phrase As String
                phrase = GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(0).Value
                w.WriteLine(" Phrase " & phrase & " assigned to score  --->")
                For j As Integer = 1 To imax - 1
                    w.WriteLine("      score " & Str(GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(j).Value) & " assigned to score  --->")
                    ' A DBNull cell adds 0 to the row sum. nu adds only the cells where the row
                    ' number equals the column index, the diagonal, and c adds every score cell.
                    If Not IsDBNull(GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(j).Value) Then
                        rowSums(_rowIndex) = rowSums(_rowIndex) + GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(j).Value
                    Else
                        rowSums(_rowIndex) = rowSums(_rowIndex) + 0
                    End If
                    If _rowIndex = j Then nu = nu + GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(j).Value
                    c = c + GetDataGridView1().Rows.Item(_rowIndex - 1).Cells(j).Value
                Next j
                w.WriteLine("      score " & Str(rowSums(_rowIndex)) & "      SUM")
                grandTotal = grandTotal + rowSums(_rowIndex)
            Next
            w.WriteLine("-----------------------------------------------------")
            w.WriteLine("")
            w.WriteLine("")
            If hasUnclassified = True Then
                If AppUtilities.IsDirty = True Then
                    w.WriteLine(" in gTest                                             " & Str(totalCount) & "    (Sources)")
                Else
                    w.WriteLine(" in gTest                                             " & Str(totalCount) & "   (Sections)")
                End If
                w.WriteLine("")
                w.WriteLine(" unclassified       (in model)                        " & Str(totalCount - testCount) & "")
                w.WriteLine("")
                w.WriteLine(" Score (Ics, Scores, ...)                         " & Str(bufferValue) & "")
                w.WriteLine("")
                w.WriteLine("")
            End If
            w.WriteLine(" positive + unclassified (gTestTable) " & Str(testCount))
            w.WriteLine("")
            w.WriteLine(" Negative categorical    (in intersection)  " & Str(c))
            w.WriteLine("")
            w.WriteLine(" Positive categorical    (in intersection)  " & Str(nu))
            w.WriteLine("")
            w.WriteLine(" Whitout Categorical     (by subtration)    " & Str(c - nu))
            w.WriteLine("")
            w.WriteLine(" wrong Categorical       (by subtration)    " & Str(testCount - c))
            w.WriteLine("")
            w.WriteLine("")
            Dim precision As Single = 0.0
            Dim recall As Single = 0.0
            ' nu + (c - nu) equals c, so precision is nu/c. Example: nu 40, c 50 and testCount 70
            ' give precision 0.8, recall 40/60 ≈ 0.667 and F1 ≈ 0.727.
            precision = Format(nu / (nu + (c - nu)), "")
            w.WriteLine(" Precision  (SQR) " & Str(precision))
            w.WriteLine("")
            recall = Format(nu / (nu + (testCount - c)), "")
            w.WriteLine(" Recall      (FR) " & Str(recall))
            w.WriteLine("")
            Dim f1 As Single = Format(2 * ((precision * recall) / (precision + recall)), "")
            w.WriteLine(" F1 estimate      " & Str(f1))
            w.WriteLine("")
            w.WriteLine("")
        End Using
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Process.Start with a file path opens the report in the program the shell has set for
        ' .txt files.
        System.Diagnostics.Process.Start(n.FileName)
    End Sub

    ''' <summary>
    ''' WinForms passes a HandledMouseEventArgs for MouseWheel, so setting Handled stops the wheel
    ''' from scrolling TextBox1.
    ''' </summary>
    Private Sub SuppressMouseInput(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseWheel
        CType(e, HandledMouseEventArgs).Handled = True
    End Sub
End Class
