' Runs two fixed sequences of database commands through AppUtilities, loads the interim results
' into DataTables, copies them into 1-based arrays, and passes those arrays to analysis routines.
' Every command text comes from EnvironmentProbe.dgh, sometimes with a column name or a Labels
' entry spliced between the fragments. AppUtilities.CommandText holds the current command, and
' AppUtilities.FileSizeBytes is reset to 0 and then read back as the count after each counting
' call. BuildDataTables ends in Calculator.RunCorrespondenceAnalysis, and RunSelectedQuery ends in
' ReportExporter3.RunAnalysis. Both set AppUtilities.HasRunOnce from a 10000 threshold, and both
' report early exits through AppUtilities.LastErrorCode.
Partial Friend Module ReportExporter2

    ''' <summary>
    ''' Builds a totals table and a values table for each data column of the source query, then
    ''' counts a working result. Above 150000 it takes the abort path. Otherwise it collects a
    ''' numeric matrix, row and column labels, category labels and three weight vectors, and hands
    ''' them to Calculator.RunCorrespondenceAnalysis. It uses no parameters and returns nothing; its
    ''' results are the database writes and the AppUtilities fields it sets.
    ''' </summary>
    Public Sub BuildDataTables()

        Dim columnName As String
        Dim sourceTable As DataTable
        Dim totalsTable As DataTable
        Dim totalsRow As DataRow
        Dim valuesTable As DataTable
        Dim columnValues As DataTable
        Dim valueCount As Long
        Dim valueRow As DataRow
        Dim tableFlag As Integer
        Dim groupTable As DataTable
        Dim itemTable As DataTable
        Dim itemCount As Long
        Dim matrixTable As DataTable
        Dim rowCount As Long
        Dim lastColumn As Long
        Dim columnLabels() As String
        Dim rowLabels() As String
        Dim matrix(,) As Single
        Dim labelTable As DataTable
        Dim categoryLabels() As String
        Dim firstTable As DataTable
        Dim countTable As DataTable
        Dim categoryTable As DataTable
        Dim lastIndex As Integer
        Dim firstCategory As Long
        Dim categoryCount As Long
        Dim weightTable As DataTable
        Dim weightCount As Single
        Dim weightTotal As Long
        Dim firstValues() As Single, secondValues() As Single, thirdValues() As Single

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041154))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041272))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041244))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354040668)
        ' sourceTable is used only for its schema and row values. Column 0 and the last three
        ' columns are left out of every per-column loop below.
        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317455))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353832358)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        totalsTable = New DataTable
        totalsTable.Columns.Add(EnvironmentProbe.dgh(-353469780))

        ' The bound Count - 4 keeps columns 1 to Count - 4. With 7 columns, only columns 1, 2 and
        ' 3 are processed; column 0 and columns 4 to 6 are skipped. The same range is reused by
        ' the three loops that follow.
        For col As Integer = 1 To sourceTable.Columns.Count - 4
            columnName = sourceTable.Columns(col).ColumnName.ToString()
            ' One command runs for each data column, with the column name placed between two fixed
            ' fragments.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353832432) & columnName & EnvironmentProbe.dgh(-353828159)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The added column name wraps the source column name in the same fixed prefix and
            ' suffix that the row loop below uses to address it.
            totalsTable.Columns.Add(EnvironmentProbe.dgh(-354077902) & columnName & EnvironmentProbe.dgh(-354117844))
        Next

        ' One totals row is created for each source row. It copies the key column and starts every
        ' per-column total at 0, so the bulk copy writes a zeroed row for each key.
        For row As Integer = 0 To sourceTable.Rows.Count - 1
            totalsRow = totalsTable.NewRow()
            totalsRow(EnvironmentProbe.dgh(-353469780)) = sourceTable.Rows(row)(EnvironmentProbe.dgh(-353469780))
            For col As Integer = 1 To sourceTable.Columns.Count - 4
                columnName = sourceTable.Columns(col).ColumnName.ToString()
                totalsRow(EnvironmentProbe.dgh(-354077902) & columnName & EnvironmentProbe.dgh(-354117844)) = 0
            Next
            totalsTable.Rows.Add(totalsRow)
        Next

        ' The table name given to BulkCopyValue is the same name passed to RunConditionalUpdate
        ' just before the first per-column command.
        AppUtilities.BulkCopyValue(totalsTable, EnvironmentProbe.dgh(-354317455))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317512))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353831484)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        valuesTable = New DataTable
        valuesTable.Columns.Add(EnvironmentProbe.dgh(-353831519))
        valuesTable.Columns.Add(EnvironmentProbe.dgh(-353831500))
        valuesTable.Columns.Add(EnvironmentProbe.dgh(-353831495))

        For col As Integer = 1 To sourceTable.Columns.Count - 4
            columnName = sourceTable.Columns(col).ColumnName.ToString()
            ' The column name appears four times in this command, so every fragment pair must stay
            ' in step with the others when it is edited.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & columnName & EnvironmentProbe.dgh(-353831602) & columnName & EnvironmentProbe.dgh(-353831571) & columnName & EnvironmentProbe.dgh(-353831661) & columnName & EnvironmentProbe.dgh(-353831640)
            columnValues = AppUtilities.FillDataTable(AppUtilities.CommandText)
            valueCount = columnValues.Rows.Count
            For valueIndex As Long = 0 To valueCount - 1
                valueRow = valuesTable.NewRow()
                ' The position number is valueIndex + 1 and restarts for each column. A column
                ' returning three rows gets positions 1, 2 and 3, and the next column starts again
                ' at 1.
                valueRow(EnvironmentProbe.dgh(-353831519)) = valueIndex + 1
                valueRow(EnvironmentProbe.dgh(-353831500)) = columnName
                ' Only the field named by dgh(-353426664) is taken from each returned row.
                valueRow(EnvironmentProbe.dgh(-353831495)) = columnValues.Rows(CInt(valueIndex))(EnvironmentProbe.dgh(-353426664))
                valuesTable.Rows.Add(valueRow)
            Next
        Next

        ' The rows for all columns go to the database in a single bulk copy, and only after every
        ' column query has been read.
        AppUtilities.BulkCopyValue(valuesTable, EnvironmentProbe.dgh(-354317512))

        For col As Integer = 1 To sourceTable.Columns.Count - 4
            columnName = sourceTable.Columns(col).ColumnName.ToString()
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353831730) & columnName & EnvironmentProbe.dgh(-353831691) & columnName & EnvironmentProbe.dgh(-353831891)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317557))

        ' tableFlag ends at 1 only when the table exists and the following count leaves a non-zero
        ' value in FileSizeBytes. Either condition failing selects the alternative command.
        tableFlag = 0
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354037537)) Then
            tableFlag = 1
        End If

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830954)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        If AppUtilities.FileSizeBytes = 0 Then
            tableFlag = 0
        End If

        If tableFlag = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353830981)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353831262)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830444)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317535))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830527)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830540)
        groupTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830663)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040427))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353830844)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' This scalar result is the size that the 150000 limit below is tested against.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354047959)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        ' Any total above 150000 aborts the run. It closes form WaitDialog, shows the total, runs a fixed
        ' list of cleanup calls, sets TopMargin to 0 and LastErrorCode to 134, and never calls
        ' Calculator.RunCorrespondenceAnalysis. The limit is exclusive, so exactly 150000 still proceeds.
        If AppUtilities.FileSizeBytes > 150000 Then

            My.Forms.WaitDialog.Close()
            MsgBox(EnvironmentProbe.dgh(-353830864) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.dgh(-353829942))

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028685))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028360))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028110))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028174))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354027885))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317455))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040427))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317557))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317535))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354037316))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317512))

            AppUtilities.TopMargin = 0
            AppUtilities.LastErrorCode = 134

        Else

            ' Column 1 of each groupTable row supplies a name, and two commands run for each name,
            ' in the order shown.
            For row As Integer = 0 To groupTable.Rows.Count - 1
                columnName = CStr(groupTable.Rows(row)(1))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353829917) & columnName & EnvironmentProbe.dgh(-353828159)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353829996) & columnName & EnvironmentProbe.dgh(-353830079) & columnName & EnvironmentProbe.dgh(-353830041)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353830200)
            itemTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' itemCount is taken from this row count and passed unchanged to
            ' RunCorrespondenceAnalysis.
            itemCount = itemTable.Rows.Count

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317455))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317557))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354037316))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353830309)
            matrixTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = matrixTable.Rows.Count
            ' The first two result columns are label columns. With 12 columns, lastColumn is 10,
            ' and result columns 2 to 11 become matrix columns 1 to 10.
            lastColumn = matrixTable.Columns.Count - 2

            ' All arrays here are sized by their upper bound and filled from index 1. Index 0 is
            ' never written, and the counts passed to RunCorrespondenceAnalysis are the upper bounds.
            ReDim columnLabels(CInt(lastColumn))
            ReDim rowLabels(CInt(rowCount))
            ReDim matrix(CInt(rowCount), CInt(lastColumn))

            For col As Integer = 2 To matrixTable.Columns.Count - 1
                columnLabels(col - 1) = matrixTable.Columns(col).ColumnName.ToString()
            Next

            For rowIndex As Long = 1 To rowCount
                For col As Integer = 2 To matrixTable.Columns.Count - 1
                    ' Result row rowIndex - 1 fills matrix row rowIndex. CSng is applied directly,
                    ' so each cell must convert to a number; no DBNull check is made here, unlike
                    ' in RunSelectedQuery.
                    matrix(CInt(rowIndex), col - 1) = CSng(matrixTable.Rows(CInt(rowIndex - 1))(col))
                Next
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353830383)
            labelTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For rowIndex As Long = 1 To rowCount
                ' Each row label joins the first two fields of the matching labelTable row, both
                ' formatted with the same pattern. labelTable must therefore return at least
                ' rowCount rows, in the same order as matrixTable.
                rowLabels(CInt(rowIndex)) = Format(labelTable.Rows(CInt(rowIndex - 1))(0), EnvironmentProbe.dgh(-354110426)) & Format(labelTable.Rows(CInt(rowIndex - 1))(1), EnvironmentProbe.dgh(-354110426))
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829441)
            firstTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            lastIndex = firstTable.Rows.Count - 1
            ' Only the first field of the last row is read. An empty result gives lastIndex -1,
            ' and the row lookup then throws.
            firstCategory = CLng(firstTable.Rows(lastIndex)(0))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829610)
            countTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            lastIndex = countTable.Rows.Count - 1
            ' categoryCount is taken from the last row of its own query and sets both the size of
            ' categoryLabels and the number of rows read from categoryTable.
            categoryCount = CLng(countTable.Rows(lastIndex)(0))

            ReDim categoryLabels(CInt(categoryCount))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829649)
            categoryTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' categoryTable must hold at least categoryCount rows, or the row lookup fails.
            For categoryIndex As Long = 1 To categoryCount
                categoryLabels(CInt(categoryIndex)) = CStr(categoryTable.Rows(CInt(categoryIndex - 1))(0))
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829810)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829762)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829842)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353828930)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353829170)
            weightTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            weightCount = weightTable.Rows.Count
            ' weightCount is a Single and weightTotal holds the same row count as a Long. It is
            ' passed as the last argument to RunCorrespondenceAnalysis.
            weightTotal = CLng(weightCount)

            ReDim secondValues(CInt(weightCount))
            ReDim thirdValues(CInt(weightCount))
            ReDim firstValues(CInt(weightCount))

            ' The loop counter is a Single, and each step is converted with CInt. With 3 weight
            ' rows, result rows 0 to 2 fill array slots 1 to 3, and slot 0 is left unwritten.
            For item As Single = 0 To weightCount - 1
                ' The first three fields of each weight row go, in order, into firstValues,
                ' secondValues and thirdValues.
                firstValues(CInt(item + 1)) = CSng(weightTable.Rows(CInt(item))(0))
                secondValues(CInt(item + 1)) = CSng(weightTable.Rows(CInt(item))(1))
                thirdValues(CInt(item + 1)) = CSng(weightTable.Rows(CInt(item))(2))
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353836560)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353836638)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040357))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353836708)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353837039)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The argument order is column count, row count, item count, column labels, row
            ' labels, matrix, category labels, category count, the three weight vectors, and the
            ' weight total. Every array here is 1-based.
            Calculator.RunCorrespondenceAnalysis(lastColumn, rowCount, itemCount, columnLabels, rowLabels, matrix, categoryLabels, categoryCount, firstValues, secondValues, thirdValues, weightTotal)

            ' The limit is inclusive: 10000 rows sets HasRunOnce to True, and 10001 sets it to
            ' False.
            If rowCount <= 10000 Then
                AppUtilities.HasRunOnce = True
            Else
                AppUtilities.HasRunOnce = False
            End If

            ' These cleanup calls repeat names already used in the over-limit branch. They run
            ' only after RunCorrespondenceAnalysis has returned.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317535))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354317512))

        End If

    End Sub

    ''' <summary>
    ''' Prepares a word-by-row selection whose command variants are chosen by ColumnMode, Labels(1)
    ''' and Labels(11). It stops with LastErrorCode 991 when fewer than 50 words or fewer than 30
    ''' row labels are found. Otherwise it fills AppUtilities.ColumnNames and
    ''' AppUtilities.RowLabels, may build a matrix and variable weights, and then calls
    ''' ReportExporter3.RunAnalysis.
    ''' </summary>
    Public Sub RunSelectedQuery()

        Dim level As Short
        Dim valuesTable As DataTable
        Dim wordCount As Integer
        Dim totalCount As Integer
        Dim wordTable As DataTable
        Dim lastColumn As Integer
        Dim selectedCount As Integer
        Dim itemCount As Integer
        Dim groupCount As Integer
        Dim labelsTable As DataTable, rowsTable As DataTable
        Dim labelCount As Integer
        Dim matrix(,) As Single
        Dim labelRow As DataRow
        Dim sourceTable As DataTable
        Dim columnLabels() As String
        Dim analysisTable As DataTable
        Dim weights() As Single

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040357))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040427))

        ' The mode is chosen whenever Labels(1) equals the text from dgh(-354040853). In that
        ' mode, Labels(2) and Labels(3) are spliced into the commands, with Labels(2) used several
        ' times in the same command.
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354040853) Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353971938))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353971914))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353972019) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353836077) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353836127) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-354117844)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353972105)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.IsLocked = False

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041154))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041272))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041244))

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' EndIndex is reset to 0 before any counting starts.
        AppUtilities.EndIndex = 0

        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353939895)
            AppUtilities.FileSizeBytes = 0
            ' The count comes from a different scalar command in each branch. In both, the value
            ' left in FileSizeBytes becomes totalCount.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            totalCount = CInt(AppUtilities.FileSizeBytes)

        Else

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069309))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353836196) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353836278) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353972137) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353835561)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353792359)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            totalCount = CInt(AppUtilities.FileSizeBytes)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353835645)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353970576)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353835690)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        End If

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354345017)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' level is fixed at 2 and is spliced as text into whichever of the eight command variants
        ' is chosen below.
        level = 2

        ' ColumnMode = 1 or any other value, Labels(1) matching the mode text or not, and
        ' Labels(11) matching dgh(-354026898) or not, select one of eight commands. The two
        ' Labels(1)-mode branches differ only in the middle fragment.
        If AppUtilities.ColumnMode = 1 Then
            If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353835778) & level & EnvironmentProbe.dgh(-353835191)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353835139) & level & EnvironmentProbe.dgh(-353582898)
                End If
            Else
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353834539) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353834855) & level & EnvironmentProbe.dgh(-353834957)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353834023) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353834354) & level & EnvironmentProbe.dgh(-353834480)
                End If
            End If
        Else
            If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353834449) & level & EnvironmentProbe.dgh(-353835191)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353833734) & level & EnvironmentProbe.dgh(-353582898)
                End If
            Else
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353834539) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353833134) & level & EnvironmentProbe.dgh(-353834957)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353834023) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353833228) & level & EnvironmentProbe.dgh(-353834480)
                End If
            End If
        End If

        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354047959)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' wordCount limits the loops below, so the label query must return at least this many
        ' rows.
        wordCount = CInt(AppUtilities.FileSizeBytes)

        ' The limit is exclusive: 49 words shows the message and stops with LastErrorCode 991, and
        ' 50 words proceeds.
        If wordCount < 50 Then

            MsgBox(AppUtilities.Messages(539) & Str(wordCount) & AppUtilities.Messages(98) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(641), MsgBoxStyle.Information, EnvironmentProbe.dgh(-354033533))
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            AppUtilities.LastErrorCode = 991

        Else

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353833346)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' ColumnNames gets upper bound wordCount and is filled from index 1; slot 0 stays
            ' empty.
            ReDim AppUtilities.ColumnNames(wordCount)

            ' The same Labels(11) test picks both the label query and how each name is built.
            If AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354052023) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353833415)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353840792)
            End If
            labelsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            If AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354052023) Then
                For i As Integer = 1 To wordCount
                    ' With the matching Labels(11) value, each name joins two formatted fields of
                    ' its row.
                    AppUtilities.ColumnNames(i) = Format(labelsTable.Rows(i - 1)(0), EnvironmentProbe.dgh(-354110426)) & Format(labelsTable.Rows(i - 1)(1), EnvironmentProbe.dgh(-354110426))
                Next
            Else
                For i As Integer = 1 To wordCount
                    ' Otherwise, the first field is joined with a formatted 0, so the name has the
                    ' same two-part shape as in the other branch.
                    AppUtilities.ColumnNames(i) = Format(labelsTable.Rows(i - 1)(0), EnvironmentProbe.dgh(-354110426)) & Format(0, EnvironmentProbe.dgh(-354110426))
                Next
            End If

            ' ElapsedTicks is given the word count here, and that is the value the 10000 test at
            ' the end of this procedure reads.
            AppUtilities.ElapsedTicks = wordCount

            If AppUtilities.ColumnMode = 1 Then
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353840993)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353840130)
                End If
            Else
                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353840397)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353839662)
                End If
            End If
            rowsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' The table name cleared here is the one the trimmed row labels are bulk-copied into a
            ' few steps later.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040357))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353839913)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            labelCount = rowsTable.Rows.Count

            wordTable = New DataTable
            wordTable.Columns.Add(EnvironmentProbe.dgh(-354054006))

            ReDim AppUtilities.RowLabels(labelCount)
            For i As Integer = 1 To rowsTable.Rows.Count
                ' Each label is trimmed before it is stored, so RowLabels(i) and the bulk-copied
                ' value are the same text. The index is 1-based, with result row i - 1 filling
                ' slot i.
                AppUtilities.RowLabels(i) = Trim(CStr(rowsTable.Rows(i - 1)(0)))
                labelRow = wordTable.NewRow()
                labelRow(EnvironmentProbe.dgh(-354054006)) = AppUtilities.RowLabels(i)
                wordTable.Rows.Add(labelRow)
            Next

            AppUtilities.BulkCopyValue(wordTable, EnvironmentProbe.dgh(-354040357))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353837039)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The limit is exclusive: 29 row labels stops with LastErrorCode 991, and 30 proceeds.
            If labelCount < 30 Then

                MsgBox(AppUtilities.Messages(672) & EnvironmentProbe.dgh(-354067317) & AppUtilities.Messages(271) & EnvironmentProbe.dgh(-354349024) & Str(labelCount) & EnvironmentProbe.dgh(-353839992) & AppUtilities.Messages(641), MsgBoxStyle.Information, EnvironmentProbe.dgh(-354033533))
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                AppUtilities.LastErrorCode = 991

            Else

                ' lastColumn starts at 0. If the matrix step below is skipped, RunAnalysis
                ' receives 0, and matrix, columnLabels and weights still hold Nothing.
                lastColumn = 0

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353839973)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353839198)
                End If
                ' analysisTable and its row count are taken before the optional matrix step and
                ' passed to RunAnalysis whichever path is taken.
                analysisTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim analysisRows As Integer = analysisTable.Rows.Count

                ' Or evaluates both tests. The matrix step is considered when PageNumber is not 1
                ' or when Labels(1) selects the mode.
                If AppUtilities.PageNumber <> 1 Or AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354040853) Then

                    If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354040837)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354041015) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-354041141) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-354041127)
                    End If
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    selectedCount = CInt(AppUtilities.FileSizeBytes)

                    ' Above 250, the message is only a notice; the count itself later keeps the
                    ' matrix step from running.
                    If selectedCount > 250 Then
                        MsgBox(AppUtilities.Messages(648) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1104), MsgBoxStyle.Information, EnvironmentProbe.dgh(-354033533))
                    End If

                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354048457)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                    ' The scalar result acts as a floor: below 1 in the normal mode and below 2 in
                    ' the Labels(1) mode, selectedCount becomes 500. For example, a scalar of 1 in
                    ' the Labels(1) mode skips the matrix step with no further message.
                    If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                        If AppUtilities.FileSizeBytes < 1 Then
                            selectedCount = 500
                        End If
                    Else
                        If AppUtilities.FileSizeBytes < 2 Then
                            selectedCount = 500
                        End If
                    End If

                    If selectedCount <= 250 Then

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353971646))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))

                        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                            AppUtilities.CommandText = EnvironmentProbe.dgh(-353839523)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.dgh(-353838812) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353838089) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353838203) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353838184)
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' The command run next is whatever FooterText holds after LoadColumnValues
                        ' is called with it.
                        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
                        valuesTable = AppUtilities.FillDataTable(AppUtilities.FooterText)

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))

                        itemCount = valuesTable.Rows.Count
                        ' Column 0 of valuesTable is treated as a row key. With 6 columns,
                        ' lastColumn is 5, and columns 1 to 5 become matrix columns 1 to 5.
                        lastColumn = valuesTable.Columns.Count - 1

                        ReDim matrix(itemCount, lastColumn)
                        For i As Integer = 1 To itemCount
                            For col As Integer = 1 To valuesTable.Columns.Count - 1
                                ' DBNull cells become 0, so missing combinations count as zero in
                                ' the matrix.
                                If valuesTable.Rows(i - 1)(col) Is DBNull.Value Then
                                    matrix(i, col) = 0
                                Else
                                    matrix(i, col) = CSng(valuesTable.Rows(i - 1)(col))
                                End If
                            Next
                        Next

                        ReDim columnLabels(lastColumn)
                        For col As Integer = 1 To valuesTable.Columns.Count - 1
                            columnLabels(col) = valuesTable.Columns(col).ColumnName.ToString()
                        Next

                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354040668)
                        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354040853) Then
                            ' groupCount counts the source columns outside the excluded ones: four
                            ' fewer in the normal mode and five fewer in the Labels(1) mode.
                            groupCount = sourceTable.Columns.Count - 4
                        Else
                            groupCount = sourceTable.Columns.Count - 5
                        End If

                        ' weights is allocated with the same upper bound as the matrix columns
                        ' before ComputeVariableWeights receives it.
                        ReDim weights(lastColumn)

                        ' A negative count falls back to 2. For example, 3 source columns in the
                        ' normal mode give -1, which becomes 2.
                        If groupCount < 0 Then
                            groupCount = 2
                        End If

                        Statistics.ComputeVariableWeights(lastColumn, itemCount, weights, matrix, groupCount)

                    End If

                End If

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353838218)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' itemCount is replaced here by the scalar result, so RunAnalysis receives this
                ' value rather than the row count that sized matrix.
                itemCount = CInt(AppUtilities.FileSizeBytes)

                ' CShort narrows lastColumn, so a value above 32767 would fail here.
                ReportExporter3.RunAnalysis(analysisRows, analysisTable, itemCount, matrix, columnLabels, CShort(lastColumn), weights, EnvironmentProbe.dgh(-354135036))

                ' ElapsedTicks still holds wordCount. The limit is inclusive: 10000 words sets
                ' HasRunOnce to True, and 10001 sets it to False.
                If AppUtilities.ElapsedTicks <= 10000 Then
                    AppUtilities.HasRunOnce = True
                Else
                    AppUtilities.HasRunOnce = False
                End If

            End If

        End If

    End Sub

End Module
