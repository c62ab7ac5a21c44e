' Builds a similarity matrix between items from a co-occurrence table and hands it and derived
' tables to AppUtilities. It then places the items in two dimensions with an iterative
' stress-minimizing layout and writes a text report to a file. RunAnalysis reads counts and
' per-item frequencies and applies the index chosen by AppUtilities.SortColumn. It turns
' row-normalized dissimilarities into profile distances and calls OptimizeWeights, then
' AppendMatrixReport. OptimizeWeights restarts AppUtilities.ExportBuffer with the stress log and
' AppendMatrixReport appends the coordinates, so that order matters; RunAnalysis then saves and
' clears the buffer. All three subs share module-level loop counters rather than locals.
Imports System.IO
Imports System.Text

Module SimilarityAnalysis

    Private reportText As String
    Private columnCount As Integer
    Private auxCount As Integer
    Private stress As Double
    Private auxText As String
    ''' <summary>
    ''' Loop counters are module fields used by all three subs, so none of them may be called from
    ''' inside a loop that runs on the same counter, or that loop's position would be overwritten.
    ''' </summary>
    Private rowIndex As Integer
    Private auxIndex1 As Integer
    Private auxIndex2 As Integer
    Private columnIndex As Integer
    Private dimensions As Integer
    Private maxIterations As Long
    Private itemCount As Integer
    Private auxText2 As String
    Private auxText3 As String
    Private auxValue1 As Integer
    Private auxValue2 As Integer
    Private auxValue3 As Integer
    Private rowCount As Integer
    Private cellText As String
    Private auxText4 As String
    Private stressLimit As Double
    Private auxText5 As String
    Private auxSingle As Single
    Private secondDerivative As Double
    Private firstDerivative As Double
    Private stepSize As Double
    Private distanceProduct As Single
    Private iteration As Long
    Private innerIndex As Integer
    Private auxSingle2 As Single
    Private coordinateDiff As Single
    Private distanceDiff As Single
    Private coordinateDiffSquared As Single

    Public Sub RunAnalysis(ByRef reportName As String)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354084177)

        Dim similarity(,), frequencies() As Single, thresholdTable As DataTable, labels() As String, cooccurrenceTable As DataTable
        Dim dissimilarity(,) As Single

        Dim thresholdRow As DataRow, frequencyTable, matrixTable As DataTable
        Dim total As Integer, distances(,) As Single
        Dim pairTable As DataTable, sourceTable As DataTable

        ' Each source row is one item: column 0 holds its label and columns 1 to itemCount hold
        ' its counts with every item in row order, so the table must have at least itemCount + 1
        ' columns.
        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        itemCount = sourceTable.Rows.Count
        rowCount = itemCount
        columnCount = itemCount

        ' Bounds of itemCount give indices 0 to itemCount; index 0 is left unused so that item n
        ' sits at index n everywhere below.
        ReDim similarity(rowCount, columnCount)
        ReDim labels(rowCount)

        Dim pairRow As DataRow, similaritySums() As Single, dissimilaritySums() As Double, reportFile As String
        Dim squareSums() As Double, normalized(,) As Double, cosines(,) As Object, rowStart As Single, pairCount As Single
        Dim matrixRow As DataRow, frequencyRow As DataRow, frequencyData As DataTable, query As String, labelColumn As DataColumn
        Dim labelCopy(rowCount) As String
        ReDim dissimilarity(rowCount, columnCount), frequencies(rowCount)

        Try

            For rowIndex = 0 To itemCount - 1

                ' The source is 0-based and the arrays are 1-based, hence the +1; a failed
                ' conversion shows a message and leaves the remaining cells at 0 while processing
                ' continues.
                labels(rowIndex + 1) = sourceTable.Rows(rowIndex).Item(0)
                labelCopy(rowIndex + 1) = sourceTable.Rows(rowIndex).Item(0)

                For columnIndex = 1 To itemCount
                    ' Diagonal cells are never read from the source, so self-similarity and
                    ' self-dissimilarity stay 0 throughout.
                    If rowIndex + 1 <> columnIndex Then similarity(rowIndex + 1, columnIndex) = sourceTable.Rows(rowIndex).Item(columnIndex)
                Next

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ReDim frequencies(itemCount)

        frequencyData = New DataTable
        ' AppUtilities.BlueValue picks which frequency query runs; either result is matched to
        ' items by row position, so its row order must follow the source table.
        If AppUtilities.BlueValue = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353395067)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353395094)
        End If

        frequencyData = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For rowIndex = 0 To itemCount - 1

            ' The frequency is taken from the second column; total sums all frequencies and is
            ' used only by index 6.
            frequencies(rowIndex + 1) = frequencyData.Rows(rowIndex).Item(1)

            total = total + frequencies(rowIndex + 1)

        Next

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                If rowIndex <> columnIndex Then

                    ' Example with co-occurrence 4 and frequencies 10 and 6: case 1 gives
                    ' 4/sqrt(60) = 0.516, case 2 gives 8/16 = 0.5, case 3 gives 4/12 = 0.333, case
                    ' 4 and the default give 16/60 = 0.267.
                    Select Case AppUtilities.SortColumn

                        Case 1

                            ' Cosine index; the arithmetic is floating point, so a zero frequency
                            ' gives NaN or Infinity instead of raising an exception.
                            similarity(rowIndex, columnIndex) = similarity(rowIndex, columnIndex) / (Math.Sqrt(frequencies(rowIndex)) * Math.Sqrt(frequencies(columnIndex)))

                        Case 2

                            ' The denominator simplifies to the sum of both frequencies, so this
                            ' is the Dice index.
                            similarity(rowIndex, columnIndex) = ((2 * similarity(rowIndex, columnIndex)) / (2 * similarity(rowIndex, columnIndex) + ((frequencies(columnIndex) - similarity(rowIndex, columnIndex)) + (frequencies(rowIndex) - similarity(rowIndex, columnIndex)))))

                        Case 3

                            ' Co-occurrence divided by the union of both frequencies (Jaccard
                            ' index).
                            similarity(rowIndex, columnIndex) = similarity(rowIndex, columnIndex) / (frequencies(rowIndex) + (frequencies(columnIndex) - similarity(rowIndex, columnIndex)))

                        Case 4

                            similarity(rowIndex, columnIndex) = (similarity(rowIndex, columnIndex) ^ 2) / (frequencies(rowIndex) * frequencies(columnIndex))

                        Case 5

                            ' Frequencies are rounded to integers before Statistics.SmallerOf is
                            ' called.
                            similarity(rowIndex, columnIndex) = similarity(rowIndex, columnIndex) / Statistics.SmallerOf(CInt(frequencies(rowIndex)), CInt(frequencies(columnIndex)))

                        Case 6

                            ' Normalized pointwise mutual information, only for pairs that
                            ' co-occur; zero pairs keep similarity 0 and get dissimilarity 1.
                            If similarity(rowIndex, columnIndex) > 0 Then

                                ' Example with total 100, co-occurrence 4 and frequencies 10 and
                                ' 8: log2(0.04 / 0.008) = 2.32, divided by -log2(0.04) = 4.64,
                                ' gives 0.5.
                                similarity(rowIndex, columnIndex) = Math.Log((similarity(rowIndex, columnIndex) / total) / (frequencies(rowIndex) / total * frequencies(columnIndex) / total)) / Math.Log(2) / -(Math.Log(similarity(rowIndex, columnIndex) / total) / Math.Log(2))
                                ' Negative association is clipped to 0, so the index stays within
                                ' 0 to 1.
                                If similarity(rowIndex, columnIndex) < 0 Then similarity(rowIndex, columnIndex) = 0

                            End If

                        Case Else

                            similarity(rowIndex, columnIndex) = (similarity(rowIndex, columnIndex) ^ 2) / (frequencies(rowIndex) * frequencies(columnIndex))

                    End Select

                    dissimilarity(rowIndex, columnIndex) = 1 - similarity(rowIndex, columnIndex)

                End If

            Next

        Next

        ' Mode 7 replaces the index computed above with cosine similarity between whole rows of
        ' similarity values.
        If AppUtilities.SortColumn = 7 Then

            ReDim squareSums(itemCount)
            For rowIndex = 1 To itemCount

                For columnIndex = 1 To itemCount

                    ' Walking rows in order copies each upper-triangle value into its mirror
                    ' before that mirror is read, so the matrix ends up symmetric with
                    ' upper-triangle values.
                    similarity(columnIndex, rowIndex) = similarity(rowIndex, columnIndex)
                    squareSums(rowIndex) = squareSums(rowIndex) + similarity(rowIndex, columnIndex) ^ 2

                Next

            Next rowIndex


            ReDim normalized(itemCount, itemCount)

            For rowIndex = 1 To itemCount

                For columnIndex = 1 To itemCount

                    ' Each row is scaled to unit length so that the dot products below are
                    ' cosines.
                    normalized(rowIndex, columnIndex) = similarity(rowIndex, columnIndex) / Math.Sqrt(squareSums(rowIndex))

                Next

            Next

            ReDim cosines(itemCount, itemCount)

            For columnIndex = 1 To itemCount

                ' The last item has no later partner, so the pair loop stops there.
                If columnIndex = itemCount Then Exit For

                ' Only pairs where the first index is smaller are accumulated, each unordered pair
                ' once.
                For innerIndex = columnIndex + 1 To itemCount

                    For rowIndex = 1 To itemCount

                        cosines(columnIndex, innerIndex) = cosines(columnIndex, innerIndex) + normalized(columnIndex, rowIndex) * normalized(innerIndex, rowIndex)

                    Next

                Next

            Next

            For rowIndex = 1 To itemCount

                For columnIndex = 1 To itemCount

                    If rowIndex <> columnIndex Then

                        similarity(rowIndex, columnIndex) = cosines(rowIndex, columnIndex)
                        dissimilarity(rowIndex, columnIndex) = 1 - similarity(rowIndex, columnIndex)

                    End If

                Next

            Next

        End If

        ' The same keys later name the bulk-copy targets for the matrix and the thresholded pairs,
        ' so these calls run on those targets before any rows are copied.
        query = EnvironmentProbe.dgh(-354068052)
        AppUtilities.RunConditionalUpdate(query)

        query = EnvironmentProbe.dgh(-354068587)
        AppUtilities.RunConditionalUpdate(query)

        ' The thresholded pair export runs only when AppUtilities.TimestampBuffer(16) equals 1.
        If AppUtilities.TimestampBuffer(16) = 1 Then

            Try

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353395140)

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                thresholdTable = New DataTable
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-354025644))
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-354025640))
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-353402554))
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-353402551))
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-353402532))
                thresholdTable.Columns.Add(EnvironmentProbe.dgh(-354146925))

                rowStart = 0
                pairCount = 0

                For rowIndex = 1 To itemCount

                    rowStart = rowStart + 1

                    ' rowStart always equals rowIndex, so only the upper triangle and diagonal are
                    ' scanned and each pair is listed once.
                    For columnIndex = CInt(rowStart) To itemCount

                        ' This runs before the NaN reset below, and any comparison with NaN is
                        ' false, so NaN pairs never pass the 0.15 cut.
                        If similarity(rowIndex, columnIndex) > 0.15 Then

                            thresholdRow = thresholdTable.NewRow

                            thresholdRow.Item(EnvironmentProbe.dgh(-354025644)) = labels(rowIndex)
                            thresholdRow.Item(EnvironmentProbe.dgh(-354025640)) = labels(columnIndex)
                            thresholdRow.Item(EnvironmentProbe.dgh(-353402554)) = rowIndex
                            thresholdRow.Item(EnvironmentProbe.dgh(-353402551)) = columnIndex
                            thresholdRow.Item(EnvironmentProbe.dgh(-353402532)) = similarity(rowIndex, columnIndex)
                            ' The last column gets the same value on every row.
                            thresholdRow.Item(EnvironmentProbe.dgh(-354146925)) = EnvironmentProbe.dgh(-354037134)

                            thresholdTable.Rows.Add(thresholdRow)

                            pairCount = pairCount + 1

                        End If

                    Next

                Next

                ' The pairs are copied out only when more than 3 passed the threshold.
                If pairCount > 3 Then
                    AppUtilities.BulkCopyValue(thresholdTable, EnvironmentProbe.dgh(-354068587))
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                ' NaN from zero frequencies becomes 0 before the matrix is stored or summed; the
                ' mirror copy again keeps the upper-triangle values.
                If Double.IsNaN(similarity(rowIndex, columnIndex)) Then similarity(rowIndex, columnIndex) = 0
                similarity(columnIndex, rowIndex) = similarity(rowIndex, columnIndex) 'inverte elementi simmetrici

            Next

        Next

        Try

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354016426)
            ' Each label except the last is appended with one closing fragment and the last with
            ' another; apostrophes are doubled so a label can sit inside a quoted SQL literal.
            For rowIndex = 1 To itemCount - 1
                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Replace(Trim(labels(rowIndex)), "'", "''") & EnvironmentProbe.dgh(-354121043)
            Next

            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Replace(Trim(labels(itemCount)), "'", "''") & EnvironmentProbe.dgh(-354121027)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            matrixTable = New DataTable 'Crea tabella DataTable in memoria
            matrixTable.Columns.Add(EnvironmentProbe.dgh(-354016492))  'nuova colonna

            For rowIndex = 1 To itemCount

                labelColumn = New DataColumn

                ' Column names come from the labels, so duplicate labels make Columns.Add throw,
                ' and the Catch below then skips the whole matrix copy.
                labelColumn.ColumnName = labels(rowIndex)
                matrixTable.Columns.Add(labelColumn)

            Next

            For rowIndex = 1 To itemCount

                matrixRow = matrixTable.NewRow()
                matrixRow.Item(EnvironmentProbe.dgh(-354016492)) = labels(rowIndex)

                For columnIndex = 1 To itemCount

                    ' Diagonal cells are left unset in each row.
                    If rowIndex <> columnIndex Then matrixRow.Item(labels(columnIndex)) = similarity(rowIndex, columnIndex)

                Next

                matrixTable.Rows.Add(matrixRow)

            Next

            AppUtilities.BulkCopyValue(matrixTable, EnvironmentProbe.dgh(-354068052))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        If AppUtilities.BlueValue = 1 Then

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354083417)
            cooccurrenceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            pairTable = New DataTable
            pairTable.Columns.Add(EnvironmentProbe.dgh(-354053789))
            pairTable.Columns.Add(EnvironmentProbe.dgh(-354053769))
            pairTable.Columns.Add(EnvironmentProbe.dgh(-353402527))

            For rowIndex = 0 To cooccurrenceTable.Rows.Count - 1

                For columnIndex = 1 To cooccurrenceTable.Columns.Count - 1

                    ' Empty cells become 0 in the fetched table itself before the nonzero test.
                    If IsDBNull(cooccurrenceTable.Rows.Item(rowIndex)(columnIndex)) Then cooccurrenceTable.Rows.Item(rowIndex)(columnIndex) = 0
                    ' Each nonzero off-diagonal cell becomes one row holding the row's
                    ' first-column value, the column name and the count.
                    If ((rowIndex <> columnIndex) And (cooccurrenceTable.Rows.Item(rowIndex)(columnIndex) <> 0)) Then

                        pairRow = pairTable.NewRow

                        pairRow(EnvironmentProbe.dgh(-354053789)) = cooccurrenceTable.Rows.Item(rowIndex)(0)
                        pairRow(EnvironmentProbe.dgh(-354053769)) = cooccurrenceTable.Columns.Item(columnIndex).ColumnName.ToString
                        pairRow(EnvironmentProbe.dgh(-353402527)) = cooccurrenceTable.Rows.Item(rowIndex)(columnIndex)

                        pairTable.Rows.Add(pairRow)

                    End If

                Next

            Next

        End If

        ' Runs against the same target that receives the mean-similarity table below.
        query = EnvironmentProbe.dgh(-354068812)
        AppUtilities.RunConditionalUpdate(query)

        ReDim similaritySums(itemCount)

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                ' Diagonal cells are skipped, yet the mean below divides by itemCount: 4 items
                ' with off-diagonal sum 1.2 give 0.3.
                If rowIndex <> columnIndex Then similaritySums(rowIndex) = similaritySums(rowIndex) + similarity(rowIndex, columnIndex)

            Next

        Next

        Try

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353402507)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            frequencyTable = New DataTable 'Crea tabella DataTable in memoria
            frequencyTable.Columns.Add(EnvironmentProbe.dgh(-354115373))
            frequencyTable.Columns.Add(EnvironmentProbe.dgh(-354115349))
            ' The third column is never filled and stays empty in every row.
            frequencyTable.Columns.Add(EnvironmentProbe.dgh(-354115452))

            For rowIndex = 1 To itemCount

                frequencyRow = frequencyTable.NewRow()

                frequencyRow.Item(EnvironmentProbe.dgh(-354115373)) = labels(rowIndex)
                frequencyRow.Item(EnvironmentProbe.dgh(-354115349)) = similaritySums(rowIndex) / itemCount

                frequencyTable.Rows.Add(frequencyRow)

            Next

            AppUtilities.BulkCopyValue(frequencyTable, EnvironmentProbe.dgh(-354068812))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ReDim dissimilaritySums(itemCount)

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                ' The diagonal adds 0; each row is then scaled to sum to 1, so a row of zero
                ' dissimilarities gives 0/0 = NaN.
                dissimilaritySums(rowIndex) = dissimilaritySums(rowIndex) + dissimilarity(rowIndex, columnIndex)

            Next

        Next

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                dissimilarity(rowIndex, columnIndex) = dissimilarity(rowIndex, columnIndex) / dissimilaritySums(rowIndex)

            Next
        Next

        dimensions = 2

        Dim configuration(,) As Single
        ReDim configuration(itemCount, dimensions), distances(itemCount, itemCount)

        ' Calcola matrice distanza tra punti

        For rowIndex = 1 To itemCount

            For columnIndex = 1 To itemCount

                distances(rowIndex, columnIndex) = 0
                For innerIndex = 1 To itemCount

                    ' Euclidean distance between two items' normalized dissimilarity profiles, so
                    ' items that differ from the others in the same way end up close.
                    distances(rowIndex, columnIndex) = distances(rowIndex, columnIndex) + ((dissimilarity(rowIndex, innerIndex) - dissimilarity(columnIndex, innerIndex)) ^ 2)

                Next

                distances(rowIndex, columnIndex) = Math.Sqrt(distances(rowIndex, columnIndex))

            Next

        Next

        ' OptimizeWeights fits the configuration and resets AppUtilities.ExportBuffer, so it must
        ' run before AppendMatrixReport appends to the buffer.
        OptimizeWeights(itemCount, dimensions, distances, configuration, EnvironmentProbe.dgh(-353402672))

        ' AppendMatrixReport centers configuration in place through ByRef.
        AppendMatrixReport(itemCount, dimensions, configuration, labels)

        reportFile = EnvironmentProbe.dgh(-354029368) & reportName & EnvironmentProbe.dgh(-354026920)
        ' Any existing file at the path is deleted first, then the buffer is written as UTF-8 and
        ' the full path is kept in AppUtilities.FilterText.
        AppUtilities.DeleteFileIfExists(AppUtilities.NetworkTimeText & AppUtilities.DomainName & reportFile)
        File.WriteAllText(AppUtilities.NetworkTimeText & AppUtilities.DomainName & reportFile, AppUtilities.ExportBuffer, Encoding.UTF8)
        AppUtilities.FilterText = AppUtilities.NetworkTimeText & AppUtilities.DomainName & reportFile
        AppUtilities.ExportBuffer = Nothing

    End Sub

    ''' <summary>
    ''' Appends a header, one heading per dimension and one fixed-width line per point to
    ''' AppUtilities.ExportBuffer. It also centers the first two coordinate columns of the caller's
    ''' array in place and hands the labels with those two coordinates to
    ''' AppUtilities.BulkCopyValue.
    ''' </summary>
    Public Sub AppendMatrixReport(ByRef pointCount As Integer, ByRef dimensionCount As Integer, ByRef coordinates(,) As Single, ByRef pointLabels() As String)

        Dim index As Integer
        Dim resultTable As DataTable
        Dim resultRow As DataRow
        Dim dimensionTotal As Integer

        ' Salva valori di partenza

        dimensionTotal = dimensionCount

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-353402652)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-353402631)
        For index = 1 To dimensionTotal
            ' Str puts a leading space before positive numbers, and Trim removes it.
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354029017) & Trim(Str(index)) & EnvironmentProbe.dgh(-354029013)
        Next

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354028995)
        For index = 1 To dimensionTotal
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354028074)
        Next

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)

        Dim firstValues() As Double, secondValues() As Double

        ' The 1-based coordinate columns are copied into 0-based arrays of pointCount values for
        ' Statistics.AverageOf.
        ReDim firstValues(pointCount - 1), secondValues(pointCount - 1)

        For rowIndex = 0 To pointCount - 1

            firstValues(rowIndex) = coordinates(rowIndex + 1, 1)
            secondValues(rowIndex) = coordinates(rowIndex + 1, 2)

        Next

        Dim firstMean As Single, secondMean As Single

        firstMean = Statistics.AverageOf(firstValues)
        secondMean = Statistics.AverageOf(secondValues)

        For rowIndex = 1 To pointCount

            For columnIndex = 1 To 1

                ' Only dimensions 1 and 2 are shifted, whatever dimensionCount is; the one-pass
                ' inner loops just fix the column.
                coordinates(rowIndex, 1) = coordinates(rowIndex, 1) - firstMean

            Next

        Next

        For rowIndex = 1 To pointCount

            For columnIndex = 2 To 2

                coordinates(rowIndex, 2) = coordinates(rowIndex, 2) - secondMean

            Next

        Next

        Dim configQuery As String

        ' Same key as the bulk-copy target at the end, so this runs on that target before the rows
        ' are copied.
        configQuery = EnvironmentProbe.dgh(-354068915)
        AppUtilities.RunConditionalUpdate(configQuery)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353402734)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        resultTable = New DataTable 'Crea tabella temporanea
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354028207))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354029726))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354051408))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354051515))

        For innerIndex = 1 To pointCount

            resultRow = resultTable.NewRow

            resultRow.Item(EnvironmentProbe.dgh(-354028207)) = EnvironmentProbe.dgh(-354027036)
            ' The table gets upper-cased labels, while the text report keeps each label as given.
            resultRow.Item(EnvironmentProbe.dgh(-354029726)) = UCase(pointLabels(innerIndex))

            ' Labels are padded with spaces or cut to exactly 15 characters, e.g. "ab" becomes
            ' "ab" plus 13 spaces.
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & Left(pointLabels(innerIndex) & New String(" "c, 15), 15)
            For columnIndex = 1 To dimensionTotal

                ' Keeping the rightmost 9 characters gives each value a fixed 9-character cell; a
                ' longer formatted value loses its leftmost characters.
                cellText = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(coordinates(innerIndex, columnIndex), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)

                AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & cellText

            Next

            ' Only the first two dimensions go into the table.
            resultRow.Item(EnvironmentProbe.dgh(-354051408)) = coordinates(innerIndex, 1)
            resultRow.Item(EnvironmentProbe.dgh(-354051515)) = coordinates(innerIndex, 2)

            resultTable.Rows.Add(resultRow) 'add row to table

            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)

        Next

        AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.dgh(-354068915))

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)

    End Sub

    ''' <summary>
    ''' Fits a configuration of dimensionCount coordinates per point so that its Euclidean distances
    ''' match the target distances, using per-coordinate Newton steps that minimize Sammon's stress.
    ''' The result is written into configuration. The stress log is written to
    ''' AppUtilities.ExportBuffer and the final stress to AppUtilities.Threshold.
    ''' </summary>
    Public Sub OptimizeWeights(ByRef pointCount As Integer, ByRef dimensionCount As Integer, ByRef sourceValues(,) As Single, ByRef configuration(,) As Single, ByRef mode As String)

        ' stressHistory holds indices 0 to 120, enough for the 100-iteration cap; iterations that
        ' are never reached stay 0.
        Dim configDistances(,) As Single, targetDistances(,) As Single, stressHistory(120) As Double, distanceTotal As Double, stepFactor As Double, firstStart As Integer, secondStart As Integer, thirdStart As Integer

        ReDim targetDistances(pointCount, pointCount), configDistances(pointCount, pointCount)

        AppUtilities.Threshold = 0
        maxIterations = 100

        ' When mode matches, sourceValues are used directly as target distances; otherwise targets
        ' are the Euclidean distances between rows of sourceValues.
        If mode = EnvironmentProbe.dgh(-354058697) Then

            For rowIndex = 1 To pointCount

                For columnIndex = 1 To pointCount

                    targetDistances(rowIndex, columnIndex) = sourceValues(rowIndex, columnIndex)

                Next

            Next

        Else

            For rowIndex = 1 To pointCount

                For columnIndex = 1 To pointCount

                    targetDistances(rowIndex, columnIndex) = 0

                    For innerIndex = 1 To pointCount

                        targetDistances(rowIndex, columnIndex) = targetDistances(rowIndex, columnIndex) + ((sourceValues(rowIndex, innerIndex) - sourceValues(columnIndex, innerIndex)) ^ 2)

                    Next

                    targetDistances(rowIndex, columnIndex) = Math.Sqrt(targetDistances(rowIndex, columnIndex))

                Next

            Next

        End If


        For innerIndex = 1 To dimensionCount


            For rowIndex = 1 To pointCount

                ' Start point i, dimension k is i + k/(D+1): with D = 2, point 3 starts at (3.333,
                ' 3.667), so all starting points are distinct.
                configuration(rowIndex, innerIndex) = rowIndex + (innerIndex / (dimensionCount + 1))

            Next

        Next


        For rowIndex = 1 To pointCount

            For columnIndex = 1 To pointCount

                configDistances(rowIndex, columnIndex) = 0

                For innerIndex = 1 To dimensionCount

                    configDistances(rowIndex, columnIndex) = configDistances(rowIndex, columnIndex) + ((configuration(rowIndex, innerIndex) - configuration(columnIndex, innerIndex)) * (configuration(rowIndex, innerIndex) - configuration(columnIndex, innerIndex)))

                Next

                configDistances(rowIndex, columnIndex) = Math.Sqrt(configDistances(rowIndex, columnIndex))

            Next

        Next


        stressLimit = 0.002
        iteration = 0
        ' Halves each Newton step to damp oscillation.
        stepFactor = 0.5
        distanceTotal = 0

        ' The normalizer sums upper-triangle targets, including tiny ones that the stress sum
        ' skips; a zero total makes stress NaN or Infinity, and the loop then ends only at the
        ' iteration cap.
        For rowIndex = 1 To pointCount - 1
            firstStart = rowIndex + 1
            For columnIndex = firstStart To pointCount
                distanceTotal = distanceTotal + targetDistances(rowIndex, columnIndex)
            Next
        Next

        Do

            iteration = iteration + 1

            For rowIndex = 1 To pointCount

                For innerIndex = 1 To dimensionCount

                    firstDerivative = 0
                    secondDerivative = 0

                    For columnIndex = 1 To pointCount

                        If columnIndex = rowIndex Then GoTo 1230
                        ' Pairs with a target or current distance of 0.001 or less are skipped to
                        ' avoid dividing by near-zero values.
                        If targetDistances(rowIndex, columnIndex) <= 0.001 Then GoTo 1230
                        If configDistances(rowIndex, columnIndex) <= 0.001 Then GoTo 1230
                        coordinateDiff = configuration(rowIndex, innerIndex) - configuration(columnIndex, innerIndex)
                        coordinateDiffSquared = coordinateDiff * coordinateDiff
                        distanceDiff = targetDistances(rowIndex, columnIndex) - configDistances(rowIndex, columnIndex)
                        distanceProduct = targetDistances(rowIndex, columnIndex) * configDistances(rowIndex, columnIndex)
                        ' Sums for the first and second derivatives of stress; the constant factor
                        ' shared by both cancels in their ratio, so it is left out.
                        firstDerivative = firstDerivative + ((coordinateDiff * distanceDiff) / distanceProduct)
                        secondDerivative = secondDerivative + ((1.0 / distanceProduct) * (distanceDiff - ((coordinateDiffSquared / configDistances(rowIndex, columnIndex)) * (1.0 + (distanceDiff / configDistances(rowIndex, columnIndex))))))
1230:               Next
                    firstDerivative = -firstDerivative
                    ' The absolute value of the curvature keeps the step pointing downhill even
                    ' where the curvature is negative.
                    secondDerivative = Math.Abs(-secondDerivative)
                    stepSize = firstDerivative / secondDerivative
                    ' Each coordinate moves at once, so later points in the same sweep see it,
                    ' while configDistances stay as they were until the full sweep ends.
                    configuration(rowIndex, innerIndex) = configuration(rowIndex, innerIndex) - (stepFactor * stepSize)

                Next

            Next


            For rowIndex = 1 To pointCount - 1
                secondStart = rowIndex + 1
                For columnIndex = secondStart To pointCount

                    configDistances(rowIndex, columnIndex) = 0

                    For innerIndex = 1 To dimensionCount

                        configDistances(rowIndex, columnIndex) = configDistances(rowIndex, columnIndex) + ((configuration(rowIndex, innerIndex) - configuration(columnIndex, innerIndex)) * (configuration(rowIndex, innerIndex) - configuration(columnIndex, innerIndex)))

                    Next

                    configDistances(rowIndex, columnIndex) = Math.Sqrt(configDistances(rowIndex, columnIndex))
                    ' Only the upper triangle is computed; the mirror keeps the gradient loop's
                    ' reads symmetric.
                    configDistances(columnIndex, rowIndex) = configDistances(rowIndex, columnIndex)

                Next

            Next

            ' calcola lo stress
            stress = 0

            For rowIndex = 1 To pointCount - 1

                thirdStart = rowIndex + 1

                For columnIndex = thirdStart To pointCount

                    ' Each pair adds its squared distance error divided by its target, which
                    ' weights errors on short target distances more heavily.
                    If targetDistances(rowIndex, columnIndex) > 0.001 Then stress = stress + ((targetDistances(rowIndex, columnIndex) - configDistances(rowIndex, columnIndex)) * (targetDistances(rowIndex, columnIndex) - configDistances(rowIndex, columnIndex)) / targetDistances(rowIndex, columnIndex))

                Next

            Next

            stress = stress / distanceTotal

            stressHistory(CInt(iteration)) = stress

            ' The loop stops once stress reaches 0.002 or after 100 iterations, whichever comes
            ' first.
            If stress <= stressLimit Or iteration >= maxIterations Then Exit Do

        Loop

        ' Assignment rather than append discards earlier buffer content, which is why RunAnalysis
        ' calls this sub before AppendMatrixReport.
        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354026867)

        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-353402759) & Replace(Format(stressHistory(1), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354026867)

        ' Logs the stress after iterations 10, 20, up to 100; iterations past the stopping point
        ' print 0.
        rowIndex = 10

        Do

            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-353402863) & Str(rowIndex) & EnvironmentProbe.dgh(-353402835) & Replace(Format(stressHistory(rowIndex), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354026867)

            rowIndex = rowIndex + 10

        Loop While rowIndex <= 100

        ' The stress of the last completed iteration is exposed through AppUtilities.Threshold.
        AppUtilities.Threshold = stressHistory(CInt(iteration))

    End Sub

End Module
