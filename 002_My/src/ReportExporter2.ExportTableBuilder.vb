' Builds a three-column staging table of labelled values from one of six query sources, chosen by
' the export type. The table is then bulk-copied into the database. When
' AppUtilities.IsHighlighted is set, the staged rows are reshaped into a second table holding up
' to fifty ranked words and weights per group, and that table is copied back. Otherwise the same
' grouped data is serialised into a text buffer, wrapped in header and footer text from
' Resources2, written to a file the user picks, and opened. State is shared with AppUtilities
' through CommandText, FileSizeBytes and ExportBuffer, so each query string must be assigned just
' before the call that reads it.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Module ReportExporter2
    ''' <summary>
    ''' exportType selects the source: 1 to 6 each fill the staging table differently. Any other
    ''' value adds no rows, but the bulk copy and the later export still run. Each early exit
    ''' repeats the RunConditionalUpdate call made at entry before showing its message, so the
    ''' database is left in the same state as on a normal finish.
    ''' </summary>
    Public Sub BuildExportTable(ByVal exportType As Integer)
        Dim reportText As String
        Dim groupIndex As Integer
        Dim numberText As String
        Dim exportTable As DataTable
        Dim itemRow As Integer
        Dim fileNumber As Integer
        Dim wordTable As DataTable
        Dim columnIndex As Integer
        Dim chiValue As Double
        Dim classRow As Integer
        Dim saveDialog As SaveFileDialog
        Dim wordRow As Integer
        Dim chiTable As DataTable
        Dim classTable As DataTable
        Dim groupTable As DataTable
        Dim keyIndex As Integer
        Dim variableTable As DataTable
        Dim pairTable As DataTable
        Dim columnTable As DataTable
        Dim clusterWordIndex As Integer
        Dim groupWordIndex As Integer
        Dim columnNumber As Integer
        Dim wordValue As Double
        Dim pairRow As Short
        Dim classValue As Double
        Dim clusterRow As Integer
        Dim listRow As Integer
        Dim resultTable As DataTable
        Dim rowCount As Integer
        Dim createScript As String
        Dim groupNames() As String
        Dim itemTable As DataTable
        Dim itemIndex As Integer
        Dim keyTable As DataTable
        Dim wordDataRow, chiDataRow, variableDataRow, pairDataRow As DataRow
        Dim scaledValue As Single
        Dim classDataRow As DataRow
        Dim clusterTable As DataTable
        Dim clusterDataRow As DataRow
        Dim listTable As DataTable
        Dim listDataRow As DataRow
        Dim lastItem As Integer
        Dim fileExtension As String
        Dim keyNames() As String
        Dim tableFound As Short
        Dim numberLabel, classLabel As String
        Dim clusterWeight As Single
        Dim topWords(,) As String
        Dim topWeights(,) As Double
        Dim clusterWordTable, groupWordTable As DataTable
        Dim resultRow As DataRow
        Dim defaultFileName, headerScript, footerScript As String
        Dim threshold As Single
        Dim wordsFound, pairsFound As Short
        Dim columnCount As Integer
        Dim columnNames() As String
        Dim dataFolder As String
        Dim pairCount As Integer
        Dim columnCountShort As Short

        ' The key passed here is the same one BulkCopyValue targets later, and it is repeated on
        ' every exit path, so each run starts from and returns to the same step on that table.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))

        ' The two statements differ only by IsHighlighted, the same flag that later picks the type
        ' of the value column and the output path, so both must follow it consistently.
        If Not AppUtilities.IsHighlighted Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353795867)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353794384)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Every case writes three fields per row: two text columns (label and item) followed by a
        ' value column. Only the value column's type depends on IsHighlighted, matching whether
        ' values below are rounded integers or raw doubles.
        exportTable = New DataTable()
        exportTable.Columns.Add(EnvironmentProbe.dgh(-354139418), System.Type.GetType(EnvironmentProbe.dgh(-354075063)))
        exportTable.Columns.Add(EnvironmentProbe.dgh(-354058110), System.Type.GetType(EnvironmentProbe.dgh(-354075063)))
        If Not AppUtilities.IsHighlighted Then
            exportTable.Columns.Add(EnvironmentProbe.dgh(-353402532), System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
        Else
            exportTable.Columns.Add(EnvironmentProbe.dgh(-353402532), System.Type.GetType(EnvironmentProbe.dgh(-354075104)))
        End If

        ' Each case reads its own query, filters or reshapes rows, and appends them to
        ' exportTable. None of the cases writes to the database until the shared bulk copy after
        ' End Select.
        Select Case exportType
            Case 1
                wordsFound = 0
                ' Case 1 needs the table checked here; without it the following query has nothing
                ' to read, so the user is warned and the method returns.
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-353957533)) Then
                    wordsFound = 1
                End If
                If wordsFound = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353795906), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' The checkbox on ThresholdForm picks the cut-off. Only cells whose value reaches
                ' it become export rows, so the higher setting yields fewer rows.
                If My.Forms.ThresholdForm.HigherThresholdCheckBox.Checked Then
                    threshold = 3.84F
                Else
                    threshold = 1.96F
                End If

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353978750)
                wordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Column 0 holds the item text and the rest are value columns, so Count - 1 is the
                ' number of value columns. More than 50 aborts the export.
                If wordTable.Columns.Count - 1 > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353796009), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' Walks column by column, then row by row, so export rows come out grouped by
                ' source column in column order.
                For columnIndex = 1 To wordTable.Columns.Count - 1
                    For wordRow = 0 To wordTable.Rows.Count - 1
                        If Val(wordTable.Rows(wordRow)(columnIndex)) >= threshold Then
                            ' Unhighlighted output stores whole numbers capped at 999; highlighted
                            ' output keeps the raw double from the cell.
                            If Not AppUtilities.IsHighlighted Then
                                If Int(Math.Round(Val(wordTable.Rows(wordRow)(columnIndex)))) > 999 Then
                                    wordValue = 999
                                Else
                                    wordValue = Int(Math.Round(Val(wordTable.Rows(wordRow)(columnIndex))))
                                End If
                                ' Math.Round rounds halves to even, and this step pushes those
                                ' halves up. 2.5 rounds to 2, the remainder is 0.5, so it becomes
                                ' 3. 3.5 rounds to 4, the remainder is -0.5, so it stays 4. 1200.3
                                ' is capped at 999 and not adjusted.
                                If wordValue < 999 And wordTable.Rows(wordRow)(columnIndex) - wordValue >= 0.5 Then
                                    wordValue += 1
                                End If
                            Else
                                wordValue = CDbl(wordTable.Rows(wordRow)(columnIndex))
                            End If
                            wordDataRow = exportTable.NewRow()
                            ' Mid from position 4 drops the first three characters of the column
                            ' name before upper-casing, so a column named "ab_word" becomes
                            ' "WORD".
                            wordDataRow(EnvironmentProbe.dgh(-354139418)) = Trim(UCase(Mid(wordTable.Columns(columnIndex).ColumnName, 4, Len(wordTable.Columns(columnIndex).ColumnName))))
                            ' ApplyStringFunction is applied to every text field written to the
                            ' export, so this conversion is the same across all six cases.
                            wordDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(wordTable.Rows(wordRow)(0))))
                            wordDataRow(EnvironmentProbe.dgh(-353402532)) = wordValue
                            exportTable.Rows.Add(wordDataRow)
                        End If
                    Next
                Next

            ' Case 2 gathers per-file rows by building one query per file number from 1 to
            ' AppUtilities.FileIndex. Which table it checks and how it labels rows depend on
            ' IsDirty and on whether that table exists.
            Case 2
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354357129)
                ' FileSizeBytes is reset to zero before the scalar call, so if the call leaves it
                ' unchanged, zero is what remains.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                tableFound = 0
                ' IsDirty picks which table name to check. The same flag later picks the matching
                ' query fragments inside the loops.
                If Not AppUtilities.IsDirty Then
                    If AppUtilities.TableExists(EnvironmentProbe.dgh(-354131812)) Then
                        tableFound = 1
                    End If
                Else
                    If AppUtilities.TableExists(EnvironmentProbe.dgh(-354347481)) Then
                        tableFound = 1
                    End If
                End If

                ' When the table is absent, labels are built from the file number. When it is
                ' present, labels come from a lookup table read once before the loop.
                If Not (tableFound = 1) Then
                    Try
                        ' The loop ends at the first file whose query returns no rows (Exit For
                        ' below), so file numbers after a gap are never read.
                        For fileNumber = 1 To AppUtilities.FileIndex
                            numberText = Str(fileNumber)
                            If Not AppUtilities.IsDirty Then
                                ' The trimmed file number is spliced into the query six times. Str
                                ' puts a leading space before positive numbers, and Trim removes
                                ' it so the number sits directly against the surrounding text.
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(numberText) & EnvironmentProbe.dgh(-354374790) & Trim(numberText) & EnvironmentProbe.dgh(-354374874) & Trim(numberText) & EnvironmentProbe.dgh(-354374790) & Trim(numberText) & EnvironmentProbe.dgh(-354374996) & Trim(numberText) & EnvironmentProbe.dgh(-354375086)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(numberText) & EnvironmentProbe.dgh(-354375046) & Trim(numberText) & EnvironmentProbe.dgh(-354375136) & Trim(numberText) & EnvironmentProbe.dgh(-354375046) & Trim(numberText) & EnvironmentProbe.dgh(-354374231) & Trim(numberText) & EnvironmentProbe.dgh(-354375086)
                            End If
                            chiTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            rowCount = chiTable.Rows.Count
                            If rowCount > 0 Then
                                For itemRow = 0 To rowCount - 1
                                    ' A row is kept only when column 1 is at least 3.84 and column
                                    ' 2 is positive, so a row with a high column 1 value but a
                                    ' zero or negative column 2 is dropped.
                                    If Val(chiTable.Rows(itemRow)(1)) >= 3.84 And Val(chiTable.Rows(itemRow)(2)) > 0 Then
                                        numberLabel = Nothing
                                        ' File numbers below 10 get an extra prefix in front of
                                        ' the digits, so 7 and 12 produce labels of different
                                        ' shape.
                                        If fileNumber < 10 Then
                                            numberLabel = EnvironmentProbe.dgh(-354053509) & Format(Trim(Str(fileNumber)))
                                        Else
                                            numberLabel = Format(Trim(Str(fileNumber)))
                                        End If
                                        ' Same rounding as case 1: 4.5 rounds to 4, then is bumped
                                        ' to 5; anything rounding above 999 is stored as 999.
                                        If Not AppUtilities.IsHighlighted Then
                                            If Int(Math.Round(Val(chiTable.Rows(itemRow)(1)))) > 999 Then
                                                chiValue = 999
                                            Else
                                                chiValue = Int(Math.Round(Val(chiTable.Rows(itemRow)(1))))
                                            End If
                                            If chiValue < 999 And Val(chiTable.Rows(itemRow)(1)) - chiValue >= 0.5 Then
                                                chiValue += 1
                                            End If
                                        Else
                                            chiValue = CDbl(chiTable.Rows(itemRow)(1))
                                        End If
                                        chiDataRow = exportTable.NewRow()
                                        ' The label is a fixed prefix followed by the padded file
                                        ' number, so rows from one file share one label.
                                        chiDataRow(EnvironmentProbe.dgh(-354139418)) = EnvironmentProbe.dgh(-354121708) & numberLabel
                                        chiDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(chiTable.Rows(itemRow)(0))))
                                        chiDataRow(EnvironmentProbe.dgh(-353402532)) = chiValue
                                        exportTable.Rows.Add(chiDataRow)
                                    End If
                                Next
                            Else
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                        ' An exception stops the per-file loop, but rows already added stay in
                        ' exportTable and are still bulk-copied afterwards.
                        MessageBox.Show(ex.Message)
                    End Try
                Else
                    ' The lookup query is also chosen by IsDirty, so it stays aligned with the
                    ' table checked above.
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354374311)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354374409)
                    End If
                    ' Row fileNumber - 1 of this table supplies the label for file fileNumber. The
                    ' table must therefore have at least as many rows as files read, or the lookup
                    ' throws and the Catch below ends the loop.
                    Dim labelTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Try
                        For fileNumber = 1 To AppUtilities.FileIndex
                            numberText = Str(fileNumber)
                            If Not AppUtilities.IsDirty Then
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(numberText) & EnvironmentProbe.dgh(-354374790) & Trim(numberText) & EnvironmentProbe.dgh(-354374874) & Trim(numberText) & EnvironmentProbe.dgh(-354374790) & Trim(numberText) & EnvironmentProbe.dgh(-354374996) & Trim(numberText) & EnvironmentProbe.dgh(-354375086)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(numberText) & EnvironmentProbe.dgh(-354375046) & Trim(numberText) & EnvironmentProbe.dgh(-354375136) & Trim(numberText) & EnvironmentProbe.dgh(-354375046) & Trim(numberText) & EnvironmentProbe.dgh(-354374231) & Trim(numberText) & EnvironmentProbe.dgh(-354375086)
                            End If
                            variableTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            rowCount = variableTable.Rows.Count
                            If rowCount > 0 Then
                                For itemRow = 0 To rowCount - 1
                                    ' Same keep rule as the other branch: column 1 at least 3.84
                                    ' and column 2 above zero.
                                    If Val(variableTable.Rows(itemRow)(1)) >= 3.84 And variableTable.Rows(itemRow)(2) > 0 Then
                                        ' Values are rounded and capped at 999 here, without the
                                        ' half-up bump used elsewhere, so 4.5 is stored as 4.
                                        If Not AppUtilities.IsHighlighted Then
                                            If Int(Math.Round(Val(variableTable.Rows(itemRow)(1)))) > 999 Then
                                                chiValue = 999
                                            Else
                                                chiValue = Int(Math.Round(Val(variableTable.Rows(itemRow)(1))))
                                            End If
                                        Else
                                            chiValue = CDbl(variableTable.Rows(itemRow)(1))
                                        End If
                                        variableDataRow = exportTable.NewRow()
                                        ' Column 1 of the lookup row, not the file number, becomes
                                        ' the label in this branch.
                                        variableDataRow(EnvironmentProbe.dgh(-354139418)) = Trim(CStr(ApplyStringFunction(labelTable.Rows(fileNumber - 1)(1))))
                                        variableDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(variableTable.Rows(itemRow)(0))))
                                        variableDataRow(EnvironmentProbe.dgh(-353402532)) = chiValue
                                        exportTable.Rows.Add(variableDataRow)
                                    End If
                                Next
                            Else
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' Case 3 copies a three-column query result straight into the export table without
            ' filtering or rounding.
            Case 3
                pairsFound = 0
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-354067577)) Then
                    pairsFound = 1
                End If
                If pairsFound = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353795906), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353796094)
                pairTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' An empty result, with no columns or no rows, is treated like a missing table:
                ' the same message is shown and the method returns.
                If pairTable.Columns.Count = 0 Or pairTable.Rows.Count = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353795906), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                pairCount = pairTable.Rows.Count
                columnCount = pairTable.Columns.Count
                ' Unlike case 1, every column is counted here, including the first, when compared
                ' against the 50 limit.
                If columnCount > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353796009), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                columnCountShort = CShort(columnCount)
                Try
                    For pairRow = 0 To pairCount - 1
                        pairDataRow = exportTable.NewRow()
                        pairDataRow(EnvironmentProbe.dgh(-354139418)) = Trim(CStr(ApplyStringFunction(pairTable.Rows(pairRow)(0))))
                        pairDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(pairTable.Rows(pairRow)(1))))
                        ' The value is written as upper-cased text from Str, with Trim removing
                        ' the leading space Str adds to non-negative numbers.
                        pairDataRow(EnvironmentProbe.dgh(-353402532)) = Trim(UCase(Str(pairTable.Rows(pairRow)(2))))
                        exportTable.Rows.Add(pairDataRow)
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            ' Case 4 reads one row per class: column 0 holds the class number, column 1 the item,
            ' and column 2 the value.
            Case 4
                ' RedValue = 2 selects a different query and also multiplies values by 10 before
                ' rounding (below), so the two settings must change together.
                If AppUtilities.RedValue = 2 Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353794549)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353795208)
                End If
                classTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For classRow = 0 To classTable.Rows.Count - 1
                    classLabel = Nothing
                    ' Class numbers below 10 receive the same extra prefix used for single-digit
                    ' file numbers in case 2.
                    If classTable.Rows(classRow)(0) < 10 Then
                        classLabel = EnvironmentProbe.dgh(-354053509) & Format(Trim(CStr(classTable.Rows(classRow)(0))))
                    Else
                        classLabel = Format(Trim(CStr(classTable.Rows(classRow)(0))))
                    End If
                    If Not AppUtilities.IsHighlighted Then
                        If AppUtilities.RedValue = 2 Then
                            ' For example, 0.47 * 10 gives 4.7, which rounds to 5. With any other
                            ' RedValue, 4.7 would be read as is and also give 5.
                            scaledValue = CSng(classTable.Rows(classRow)(2) * 10)
                        Else
                            scaledValue = CSng(classTable.Rows(classRow)(2))
                        End If
                        If Int(Math.Round(Val(scaledValue))) > 999 Then
                            classValue = 999
                        Else
                            classValue = Int(Math.Round(Val(scaledValue)))
                        End If
                        ' The same half-up bump as case 1, applied to the scaled single: 2.5
                        ' rounds to 2 and becomes 3.
                        If classValue < 999 And Val(scaledValue) - classValue >= 0.5 Then
                            classValue += 1
                        End If
                    Else
                        ' Highlighted output uses the unscaled column 2 value even when RedValue =
                        ' 2.
                        classValue = CDbl(classTable.Rows(classRow)(2))
                    End If
                    classDataRow = exportTable.NewRow()
                    classDataRow(EnvironmentProbe.dgh(-354139418)) = EnvironmentProbe.dgh(-353927397) & Trim(classLabel)
                    classDataRow(EnvironmentProbe.dgh(-354058110)) = ApplyStringFunction(classTable.Rows(classRow)(1))
                    classDataRow(EnvironmentProbe.dgh(-353402532)) = classValue
                    exportTable.Rows.Add(classDataRow)
                Next

            ' Case 5 first runs a count query and aborts when the result exceeds 50. Then it
            ' copies weighted rows from a second query.
            Case 5
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354061014)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353794583), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794661)
                clusterTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' The loop starts at row 1, so row 0 of the result never reaches the export table.
                For clusterRow = 1 To clusterTable.Rows.Count - 1
                    clusterWeight = CSng(clusterTable.Rows(clusterRow)(2))
                    If Not AppUtilities.IsHighlighted Then
                        ' Unhighlighted weights are multiplied by 10 and rounded, so 0.83 becomes
                        ' 8. Highlighted weights keep their raw value.
                        clusterWeight = Int(Math.Round(Val(clusterWeight * 10)))
                    End If
                    clusterDataRow = exportTable.NewRow()
                    clusterDataRow(EnvironmentProbe.dgh(-354139418)) = Trim(CStr(ApplyStringFunction(clusterTable.Rows(clusterRow)(0))))
                    clusterDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(clusterTable.Rows(clusterRow)(1))))
                    clusterDataRow(EnvironmentProbe.dgh(-353402532)) = clusterWeight
                    exportTable.Rows.Add(clusterDataRow)
                Next

            ' Case 6 requires its table to exist, then caps the count at 50, then copies rows 1
            ' onward with the value taken as is.
            Case 6
                If Not AppUtilities.TableExists(EnvironmentProbe.dgh(-354068779)) Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353795906), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794801)
                AppUtilities.FileSizeBytes = 0
                ' CountRows fills FileSizeBytes here, where case 5 used TryExecuteScalarInt, and
                ' the same 50 limit is tested.
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353796009), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794875)
                listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For listRow = 1 To listTable.Rows.Count - 1
                    listDataRow = exportTable.NewRow()
                    listDataRow(EnvironmentProbe.dgh(-354139418)) = Trim(CStr(ApplyStringFunction(listTable.Rows(listRow)(0))))
                    listDataRow(EnvironmentProbe.dgh(-354058110)) = Trim(CStr(ApplyStringFunction(listTable.Rows(listRow)(1))))
                    ' The raw object is stored, so the staging column's type conversion applies
                    ' without any rounding.
                    listDataRow(EnvironmentProbe.dgh(-353402532)) = listTable.Rows(listRow)(2)
                    exportTable.Rows.Add(listDataRow)
                Next
        End Select

        ' Every successful path ends here, including case 2 after a caught exception, so whatever
        ' rows were gathered are copied into the table named by the entry key.
        AppUtilities.BulkCopyValue(exportTable, EnvironmentProbe.dgh(-354140067))

        ' The highlighted path builds a database table with one word column and one weight column
        ' per group. It fills the table with at most fifty ranked entries per group and copies it
        ' back.
        If AppUtilities.IsHighlighted Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040462))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)
            columnTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The script gets one fragment per row of columnTable, carrying the row's name and its
            ' index from Str. Every fragment but the last ends with one suffix and the last ends
            ' with another.
            createScript = EnvironmentProbe.dgh(-354067317)
            groupIndex = 0
            ' After this loop, groupIndex equals Count - 1, which is exactly the row the next line
            ' appends. With a single row, the loop body never runs and groupIndex stays 0. With no
            ' rows, Rows(0) on the next line throws, and nothing here catches it.
            For groupIndex = 0 To columnTable.Rows.Count - 2
                createScript = createScript & EnvironmentProbe.dgh(-354077902) & Trim(CStr(columnTable.Rows(groupIndex)(0))) & EnvironmentProbe.dgh(-354139583) & Str(groupIndex) & EnvironmentProbe.dgh(-354139552)
            Next
            createScript = createScript & EnvironmentProbe.dgh(-354077902) & Trim(CStr(columnTable.Rows(groupIndex)(0))) & EnvironmentProbe.dgh(-354139583) & Str(groupIndex) & EnvironmentProbe.dgh(-354139535)
            ' The create command is prefixed with the same key passed to RunConditionalUpdate just
            ' above, tying the new table to that name.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354025770) & EnvironmentProbe.dgh(-354040462) & createScript
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            resultTable = New DataTable()
            ReDim columnNames(columnTable.Rows.Count - 1)
            For groupIndex = 0 To columnTable.Rows.Count - 1
                resultTable.Columns.Add(Trim(CStr(columnTable.Rows(groupIndex)(0))))
                resultTable.Columns.Add(EnvironmentProbe.dgh(-354138936) & Str(groupIndex + 1) & EnvironmentProbe.dgh(-354117844))
                columnNames(groupIndex) = Trim(CStr(columnTable.Rows(groupIndex)(0)))
            Next

            ' The same query as for columnTable is run again, so the group order and count here
            ' match columnNames only if the underlying data is unchanged between the two reads.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)
            groupTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ReDim groupNames(groupTable.Rows.Count - 1)
            ' Each group has slots 0 to 50. A word query returning more than 51 rows would overrun
            ' the array. Unfilled slots stay Nothing and show as empty cells.
            ReDim topWords(groupTable.Rows.Count - 1, 50)
            ReDim topWeights(groupTable.Rows.Count - 1, 50)

            ' Type 5 takes weights from column 4 of its word query. All other types take weights
            ' from column 1 of a different query.
            If exportType = 5 Then
                For groupIndex = 0 To groupTable.Rows.Count - 1
                    groupNames(groupIndex) = CStr(groupTable.Rows(groupIndex)(0))
                    ' LastErrorCode equal to 5812 switches to an alternative query prefix; the
                    ' group name and suffix are the same either way.
                    If Not (AppUtilities.LastErrorCode = 5812) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353793606) & groupNames(groupIndex) & EnvironmentProbe.dgh(-353793874)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353794038) & groupNames(groupIndex) & EnvironmentProbe.dgh(-353793874)
                    End If
                    clusterWordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For clusterWordIndex = 0 To clusterWordTable.Rows.Count - 1
                        topWords(groupIndex, clusterWordIndex) = CStr(ApplyStringFunction(clusterWordTable.Rows(clusterWordIndex)(0)))
                        topWeights(groupIndex, clusterWordIndex) = CDbl(clusterWordTable.Rows(clusterWordIndex)(4))
                    Next
                Next
            Else
                For groupIndex = 0 To groupTable.Rows.Count - 1
                    groupNames(groupIndex) = CStr(groupTable.Rows(groupIndex)(0))
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353793161) & groupNames(groupIndex) & EnvironmentProbe.dgh(-353794077)
                    groupWordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For groupWordIndex = 0 To groupWordTable.Rows.Count - 1
                        topWords(groupIndex, groupWordIndex) = CStr(ApplyStringFunction(groupWordTable.Rows(groupWordIndex)(0)))
                        topWeights(groupIndex, groupWordIndex) = CDbl(groupWordTable.Rows(groupWordIndex)(1))
                    Next
                Next
            End If

            ' Exactly fifty result rows are written (indices 0 to 49). Row n holds the n-th word
            ' and weight of every group side by side, so slot 50 is filled but never exported.
            groupIndex = 0
            Do
                resultRow = resultTable.NewRow()
                For columnNumber = 0 To groupTable.Rows.Count - 1
                    resultRow(columnNames(columnNumber)) = topWords(columnNumber, groupIndex)
                    resultRow(EnvironmentProbe.dgh(-354138936) & Str(columnNumber + 1) & EnvironmentProbe.dgh(-354117844)) = topWeights(columnNumber, groupIndex)
                Next
                resultTable.Rows.Add(resultRow)
                groupIndex = groupIndex + 1
            Loop While groupIndex <= 49

            ' The ranked table goes to the name created above. The entry key's step then runs
            ' again, as on every other exit.
            AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.dgh(-354040462))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
        Else
            ' The non-highlighted path asks for a file name, with the default name chosen by
            ' IsRefreshing and the dialog starting in AppUtilities.DataFolderPath.
            fileExtension = EnvironmentProbe.dgh(-354110465)
            If Not AppUtilities.IsRefreshing Then
                defaultFileName = EnvironmentProbe.dgh(-354227388) & fileExtension
            Else
                defaultFileName = EnvironmentProbe.dgh(-353794904) & fileExtension
            End If
            saveDialog = New SaveFileDialog()
            saveDialog.FileName = defaultFileName
            saveDialog.Filter = EnvironmentProbe.dgh(-353899580) & fileExtension
            saveDialog.Title = EnvironmentProbe.dgh(-354143321)
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath

            ' Cancelling the dialog, or confirming with an empty name, writes nothing and only
            ' resets the cursor and runs the closing step.
            If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = "" Then
                Cursor.Current = Cursors.Default
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
            Else
                Cursor.Current = Cursors.WaitCursor
                ' ExportBuffer is shared with AppUtilities. It is cleared first so text from an
                ' earlier run cannot leak into this file.
                AppUtilities.ExportBuffer = ""
                AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-353795004)
                AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353794994)
                AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353794970)

                ' The key list comes from the same query used for the highlighted groups, so both
                ' outputs group by the same names.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)
                keyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ReDim keyNames(keyTable.Rows.Count - 1)
                For keyIndex = 0 To keyTable.Rows.Count - 1
                    keyNames(keyIndex) = CStr(keyTable.Rows(keyIndex)(0))
                    AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353795004)
                    ' Each key opens a block with its upper-cased name between two fixed
                    ' fragments.
                    AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-353794948) & UCase(keyNames(keyIndex)) & EnvironmentProbe.dgh(-353795069)
                    AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353794970)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353795050) & keyNames(keyIndex) & EnvironmentProbe.dgh(-353794077)
                    itemTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    lastItem = 0
                    ' All items but the last end with one separator fragment. The loop leaves
                    ' lastItem at Count - 1, so the next line writes the final item with a
                    ' different closing fragment. With an empty item list, Rows(0) throws, and
                    ' nothing at this level catches it.
                    For itemIndex = 0 To itemTable.Rows.Count - 2
                        ' Column 1 is passed through ApplyStringFunction. Column 2 goes through
                        ' Str and is wrapped in double quotes (Chr(34)).
                        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354144067) & ApplyStringFunction(itemTable.Rows(itemIndex)(1)) & Chr(34) & EnvironmentProbe.dgh(-354233079) & Chr(34) & Str(itemTable.Rows(itemIndex)(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)
                        lastItem = lastItem + 1
                    Next
                    AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354144067) & ApplyStringFunction(itemTable.Rows(lastItem)(1)) & Chr(34) & EnvironmentProbe.dgh(-354233079) & Chr(34) & Str(itemTable.Rows(lastItem)(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)
                    AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353794175)
                    AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354110848)
                    ' A separator is added between key blocks but not after the last, mirroring
                    ' the per-item pattern.
                    If keyIndex < keyTable.Rows.Count - 1 Then
                        AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354184707)
                    End If
                Next
                AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-353794175)
                AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354110848)

                ' The data folder is the common application data path plus a fixed suffix, and is
                ' embedded in the report text.
                dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353899561)
                reportText = Nothing
                reportText = EnvironmentProbe.dgh(-354140919)
                reportText &= EnvironmentProbe.dgh(-354140889)
                reportText = reportText & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
                reportText &= EnvironmentProbe.dgh(-353899036)
                ' Both branches insert AppUtilities.LastError between the same two fragments,
                ' differing only in the text placed before it.
                If Not AppUtilities.IsRefreshing Then
                    reportText &= EnvironmentProbe.dgh(-354231507)
                    reportText = reportText & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-353794154)
                Else
                    reportText &= EnvironmentProbe.dgh(-353794128)
                    reportText = reportText & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-353794154)
                End If
                If Not AppUtilities.IsRefreshing Then
                    reportText &= EnvironmentProbe.dgh(-354231609)
                    reportText &= EnvironmentProbe.dgh(-354231658)
                    reportText &= EnvironmentProbe.dgh(-353794217)
                Else
                    reportText &= EnvironmentProbe.dgh(-353794293)
                End If

                ' Types 1, 2 and 4 share one fragment; types 3, 5 and 6 each use their own.
                Select Case exportType
                    Case 1
                        reportText &= EnvironmentProbe.dgh(-353794355)
                    Case 2
                        reportText &= EnvironmentProbe.dgh(-353794355)
                    Case 3
                        reportText &= EnvironmentProbe.dgh(-353793222)
                    Case 4
                        reportText &= EnvironmentProbe.dgh(-353794355)
                    Case 5
                        reportText &= EnvironmentProbe.dgh(-353794310)
                    Case 6
                        reportText &= EnvironmentProbe.dgh(-354231764)
                End Select

                reportText &= EnvironmentProbe.dgh(-353899954)
                ' IsRefreshing picks both the header and the footer resource, so they always come
                ' from the same pair.
                If Not AppUtilities.IsRefreshing Then
                    headerScript = Resources2.ResourceString35()
                Else
                    headerScript = Resources2.ResourceString42()
                End If
                reportText = reportText & EnvironmentProbe.dgh(-354026867) & headerScript & EnvironmentProbe.dgh(-354026867)
                ' The buffer is copied into the report and then emptied, so it holds no report
                ' text once this step is done.
                reportText &= AppUtilities.ExportBuffer
                AppUtilities.ExportBuffer = ""
                If Not AppUtilities.IsRefreshing Then
                    footerScript = Resources2.ResourceString04()
                Else
                    footerScript = Resources2.ResourceString12()
                End If
                reportText = reportText & EnvironmentProbe.dgh(-354026867) & footerScript

                Try
                    ' The file is deleted before a StreamWriter opens it in append mode, so the
                    ' result contains only this report, not text added to an earlier file.
                    AppUtilities.DeleteFileIfExists((saveDialog.FileName))
                    Using writer As New StreamWriter(saveDialog.FileName, True)
                        writer.WriteLine(reportText)
                        writer.Close()
                        Cursor.Current = Cursors.Default
                        ' The written file is opened with its associated program only after the
                        ' writer is closed, so that program sees the complete contents.
                        Process.Start(saveDialog.FileName)
                    End Using
                Catch ex As Exception
                    ' A write or open failure is shown to the user, and the closing step below
                    ' still runs.
                    MessageBox.Show(ex.Message)
                End Try

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls, by late binding, a shared method of Microsoft.VisualBasic.Strings whose name comes
    ''' from EnvironmentProbe.dgh, passing one value and returning the result as Object. Callers
    ''' convert the result with CStr and Trim where they need text.
    ''' </summary>
    Private Function ApplyStringFunction(ByVal value As Object) As Object
        ' The instance argument is Nothing because the target is a shared member of the Strings
        ' type. The copy-back flag affects only the temporary argument array, so the caller's
        ' value is never changed.
        Return NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {value}, Nothing, Nothing, New Boolean() {True})
    End Function
End Module
