' Turns database query results into pairwise similarity tables for units, and computes
' line-structure statistics on a distance matrix. Three routines read per-unit term data and build
' a weight vector for each unit. They score every pair of units, run preparatory update commands,
' and bulk-copy the label pairs whose score passes a small cutoff. They differ in where the
' weights come from: inverse document frequency, a stored weight column, or thresholded columns
' handed to Statistics.ComputeCosineMatrix. Every SQL text and column name comes from
' EnvironmentProbe.DecodeString and passes through the shared AppUtilities.CommandText. The fourth
' routine builds a binary recurrence matrix from stored distances and derives line-length
' histograms, their entropy and a density trend; it sets the ScaleDivisor field before ScaleValue
' reads it.
Partial Module ReportExporter2

    ''' <summary>
    ''' Rows from the main query carry a unit id in column 0 and a term id in column 1. Unit ids
    ''' must run from 1 to nUnits, and rows must arrive grouped by unit in ascending order, because
    ''' positions, blockStart and rowBlock all assume that layout. Each unit becomes an
    ''' inverse-document-frequency vector of length one, and pair scores are dot products of these
    ''' vectors.
    ''' </summary>
    Public Sub ComputeNormalizedTableA()
        Dim nUnits As Integer = 0
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354047959)
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nUnits)

        Dim r As Long
        Dim pos As Integer
        Dim blockStart() As Integer
        Dim dt As DataTable
        Dim weights() As Double
        Dim unitCounts() As Integer
        Dim result As DataTable
        Dim nBlocks As Integer
        Dim similarity(,) As Double
        Dim termIds() As Integer
        Dim nRows As Long
        Dim newRow As DataRow
        Dim nTerms, lastRow As Integer
        Dim termFreq(), cumCounts() As Integer
        Dim norms() As Single
        Dim rowBlock() As Integer
        Dim labels() As String

        Dim totalCount As Integer = 0
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354061014)
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, totalCount)

        nTerms = 0
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354105629)
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nTerms)

        ReDim unitCounts(nUnits + 1)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353793311)
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        lastRow = dt.Rows.Count - 1
        nRows = dt.Rows.Count
        nBlocks = nUnits
        ' These arrays are indexed from 1: position p = r + 1 holds row r, so element 0 stays
        ' unused and a size of nRows + 1 fits every position.
        ReDim termIds(CInt(nRows))
        ReDim weights(CInt(nRows))
        ReDim unitCounts(nBlocks + 1)
        ' termFreq(t) counts how many rows name term t, so term ids must not exceed nTerms + 1.
        ReDim termFreq(nTerms + 1)
        ReDim cumCounts(nBlocks)
        Dim maxCount As Integer
        Dim dtLabels As DataTable
        Dim flags(nBlocks) As Integer
        ' blockStart(u) will hold the first position of unit u; slot nBlocks + 1 is a sentinel, so
        ' blockStart(u + 1) - 1 is the last position of u.
        ReDim blockStart(nBlocks + 1)

        ' An exception here only shows its message, and processing continues with whatever the
        ' arrays hold so far.
        Try
            For r = 0 To nRows - 1
                termIds(r + 1) = CInt(dt.Rows(r)(1))
                weights(r + 1) = 1
                termFreq(CInt(dt.Rows(r)(1))) = termFreq(CInt(dt.Rows(r)(1))) + 1
                unitCounts(CInt(dt.Rows(r)(0))) = unitCounts(CInt(dt.Rows(r)(0))) + 1
                ' A block starts at the first row and wherever the unit id differs from the
                ' previous row; unit ids 1,1,2,2,2 give blockStart(1) = 1 and blockStart(2) = 3.
                If r = 0 Then
                    blockStart(1) = 1
                ElseIf dt.Rows(r)(0) <> dt.Rows(r - 1)(0) Then
                    blockStart(CInt(dt.Rows(r)(0))) = CInt(r + 1)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' With 5 rows the sentinel is 6, so the last unit's range ends at position 5.
        blockStart(nBlocks + 1) = CInt(nRows + 1)

        ' cumCounts(u) is the running total of rows through unit u, flags marks every unit with 1,
        ' and maxCount keeps the largest single-unit row count.
        maxCount = 0
        For u As Integer = 1 To nBlocks
            flags(u) = 1
            If u = 1 Then
                cumCounts(1) = unitCounts(1)
            Else
                cumCounts(u) = cumCounts(u - 1) + unitCounts(u)
            End If
            If unitCounts(u) > maxCount Then
                maxCount = unitCounts(u)
            End If
        Next

        ReDim norms(nUnits)
        Try
            ' The first pass multiplies each weight (initially 1) by log(nUnits / termFreq) and
            ' sums the unit's squared weights. The second pass divides by the square root, giving
            ' each unit vector length one. With 4 units, a term counted twice gets log(2) ≈ 0.693,
            ' while a term counted nUnits times gets log(1) = 0. A unit whose weights all end at 0
            ' has norm 0, and 0/0 makes its weights NaN.
            For u As Integer = 1 To nUnits
                For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                    weights(p) = weights(p) * Math.Log(nUnits / Val(CStr(termFreq(termIds(p)))))
                    norms(u) = norms(u) + weights(p) ^ 2
                Next
            Next
            For u As Integer = 1 To nUnits
                For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                    weights(p) = weights(p) / Math.Sqrt(norms(u))
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' The same decoded name later receives the bulk copy of the result table.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354153285))

        ReDim similarity(nUnits, nUnits)
        ' rowBlock maps each position back to its unit. It is rebuilt from unitCounts in unit
        ' order, so it matches positions only when rows are sorted by unit.
        ReDim rowBlock(lastRow + 1)
        pos = 0
        For u As Integer = 1 To nUnits
            For n As Integer = 1 To unitCounts(u)
                pos = pos + 1
                rowBlock(pos) = u
            Next
        Next

        ' For each unit u and each of its positions p, this scans every position of the later
        ' units; a shared term id adds the product of both weights to similarity(u, v). Because
        ' vectors have length one, the sum is their cosine: unit 1 with terms 5 and 7 at 0.6 and
        ' 0.8, and unit 2 with only term 7 at 1, give similarity(1,2) = 0.8. Only cells with u < v
        ' are filled here.
        For u As Integer = 1 To nUnits - 1
            For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                For pos = blockStart(u + 1) To lastRow + 1
                    If pos > lastRow + 1 Then
                        Exit For
                    End If
                    If termIds(p) = termIds(pos) Then
                        similarity(u, rowBlock(pos)) = similarity(u, rowBlock(pos)) + weights(p) * weights(pos)
                    End If
                Next
            Next
        Next

        ' Copies each filled upper cell into its mirror so the matrix is symmetric; the diagonal
        ' stays 0.
        For x As Integer = 1 To nUnits
            For y As Integer = 1 To nUnits
                similarity(y, x) = similarity(x, y)
            Next
        Next

        ' Label row x - 1 names unit x, so the label query must return at least nUnits rows in
        ' unit order.
        ReDim labels(nUnits)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353793450)
        dtLabels = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For x As Integer = 1 To nUnits
            labels(x) = CStr(dtLabels.Rows(x - 1)(0))
        Next
        dtLabels.Dispose()

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353793527))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026382))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353793499)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Three columns hold the first label, the second label and the formatted score.
        result = New DataTable()
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025644))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025640))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025618))

        Try
            ' Each unordered pair is visited once (y > x), and only scores above 0.0001 become
            ' rows, so units sharing no term produce nothing.
            For x As Integer = 1 To nUnits
                For y As Integer = x + 1 To nUnits
                    If similarity(x, y) > 0.0001 Then
                        newRow = result.NewRow()
                        newRow(EnvironmentProbe.DecodeString(-354025644)) = labels(x)
                        newRow(EnvironmentProbe.DecodeString(-354025640)) = labels(y)
                        newRow(EnvironmentProbe.DecodeString(-354025618)) = Format(similarity(x, y), EnvironmentProbe.DecodeString(-354028890))
                        result.Rows.Add(newRow)
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        AppUtilities.BulkCopyValue(result, EnvironmentProbe.DecodeString(-354153285))
    End Sub

    ''' <summary>
    ''' dtTerms is used only for its row count, which sets nTerms. dtWeights must have one row per
    ''' unit, with that unit's term weights in columns 2 through nTerms + 1.
    ''' </summary>
    Public Sub BuildWeightedTable()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354066133)
        Dim nUnits, r As Integer
        Dim result As DataTable
        Dim c, nTerms As Integer
        Dim dtWeights As DataTable
        Dim i, j, unitIdx, k, col As Integer
        Dim newRow As DataRow
        Dim labels() As String
        Dim weights(,), similarity(,) As Double
        Dim thresholds() As Single
        Dim dtLabels As DataTable
        Dim values As List(Of Double)
        Dim dtTerms As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        nUnits = 0
        nTerms = dtTerms.Rows.Count
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353792531)
        dtWeights = AppUtilities.FillDataTable(AppUtilities.CommandText)
        nUnits = dtWeights.Rows.Count
        ReDim weights(nUnits, nTerms)
        ReDim similarity(nUnits, nUnits)
        ReDim thresholds(nUnits)

        Dim spread As Double
        For unitIdx = 0 To dtWeights.Rows.Count - 1
            values = New List(Of Double)
            For col = 2 To nTerms + 1
                values.Add(CDbl(dtWeights.Rows(unitIdx)(col)))
            Next
            ' Each unit's cutoff is 1/nTerms plus the spread of its own weights from
            ' Statistics.StandardDeviation. With 4 terms and a spread of 0.1 the cutoff is 0.35,
            ' so of weights 0.1, 0.2, 0.3 and 0.4 only 0.4 survives.
            spread = Statistics.StandardDeviation(values)
            thresholds(unitIdx + 1) = 1 / nTerms + spread
        Next

        ' Weights at or below the unit's cutoff become 0, and kept ones go to weights(r + 1, c -
        ' 2), so units are 1-based and terms 0-based in this matrix.
        For r = 0 To dtWeights.Rows.Count - 1
            For c = 2 To nTerms + 1
                If dtWeights.Rows(r)(c) > thresholds(r + 1) Then
                    weights(r + 1, c - 2) = CDbl(dtWeights.Rows(r)(c))
                Else
                    weights(r + 1, c - 2) = 0
                End If
            Next
        Next

        ' The counts and both arrays go to ComputeCosineMatrix, and the pair loop below reads
        ' similarity only for i < j.
        Statistics.ComputeCosineMatrix(nUnits, nTerms, weights, similarity)

        ReDim labels(nUnits)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353793450)
        dtLabels = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For k = 1 To nUnits
            labels(k) = CStr(dtLabels.Rows(k - 1)(0))
        Next
        dtLabels.Dispose()

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026382))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354025587)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        result = New DataTable()
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025644))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025640))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025618))

        Try
            For i = 1 To nUnits
                For j = i + 1 To nUnits
                    ' This cutoff is 0.005, higher than the 0.0001 used by the other two
                    ' similarity routines.
                    If similarity(i, j) > 0.005 Then
                        newRow = result.NewRow()
                        newRow(EnvironmentProbe.DecodeString(-354025644)) = labels(i)
                        newRow(EnvironmentProbe.DecodeString(-354025640)) = labels(j)
                        newRow(EnvironmentProbe.DecodeString(-354025618)) = Format(similarity(i, j), EnvironmentProbe.DecodeString(-354028890))
                        result.Rows.Add(newRow)
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The destination is the same decoded name given to the first RunConditionalUpdate call in
        ' this routine.
        AppUtilities.BulkCopyValue(result, EnvironmentProbe.DecodeString(-354026382))
    End Sub

    ''' <summary>
    ''' Uses the same row layout and pair scoring as ComputeNormalizedTableA, but its query supplies
    ''' a weight in column 2 that is used as given, with no term-frequency factor. Rows must still
    ''' be grouped by unit, with ids from 1 to nUnits.
    ''' </summary>
    Public Sub ComputeNormalizedTableB()
        Dim nUnits As Integer = 0
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354047959)
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nUnits)

        Dim r As Long
        Dim pos As Integer
        Dim blockStart() As Integer
        Dim dt As DataTable
        Dim result As DataTable
        Dim weights() As Double
        Dim similarity(,) As Double
        Dim nRows As Long
        Dim newRow As DataRow
        Dim termIds(), unitCounts() As Integer
        Dim lastRow As Integer
        Dim norms() As Single
        Dim rowBlock() As Integer
        Dim labels() As String

        Dim totalCount As Integer = 0
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354061014)
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, totalCount)

        ReDim unitCounts(nUnits + 1)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353792613)
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        lastRow = dt.Rows.Count - 1
        nRows = dt.Rows.Count
        ReDim termIds(CInt(nRows))
        ReDim weights(CInt(nRows))
        Dim nBlocks As Integer = nUnits
        ReDim blockStart(nBlocks + 1)
        Dim dtLabels As DataTable

        Try
            For r = 0 To nRows - 1
                termIds(r + 1) = CInt(dt.Rows(r)(1))
                weights(r + 1) = CDbl(dt.Rows(r)(2))
                unitCounts(CInt(dt.Rows(r)(0))) = unitCounts(CInt(dt.Rows(r)(0))) + 1
                If r = 0 Then
                    blockStart(1) = 1
                ElseIf dt.Rows(r)(0) <> dt.Rows(r - 1)(0) Then
                    blockStart(CInt(dt.Rows(r)(0))) = CInt(r + 1)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        blockStart(nBlocks + 1) = CInt(nRows + 1)

        ' This is length normalization only: weights 3 and 4 in one unit give a norm of 25 and
        ' become 0.6 and 0.8. A unit whose weights are all 0 gets NaN weights from 0/0.
        ReDim norms(nUnits)
        Try
            For u As Integer = 1 To nUnits
                For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                    norms(u) = norms(u) + weights(p) ^ 2
                Next
            Next
            For u As Integer = 1 To nUnits
                For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                    weights(p) = weights(p) / Math.Sqrt(norms(u))
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026382))

        ReDim similarity(nUnits, nUnits)
        ReDim rowBlock(lastRow + 1)
        pos = 0
        For u As Integer = 1 To nUnits
            For n As Integer = 1 To unitCounts(u)
                pos = pos + 1
                rowBlock(pos) = u
            Next
        Next

        For u As Integer = 1 To nUnits - 1
            For p As Integer = blockStart(u) To blockStart(u + 1) - 1
                For pos = blockStart(u + 1) To lastRow + 1
                    If pos > lastRow + 1 Then
                        Exit For
                    End If
                    If termIds(p) = termIds(pos) Then
                        similarity(u, rowBlock(pos)) = similarity(u, rowBlock(pos)) + weights(p) * weights(pos)
                    End If
                Next
            Next
        Next

        For x As Integer = 1 To nUnits
            For y As Integer = 1 To nUnits
                similarity(y, x) = similarity(x, y)
            Next
        Next

        ReDim labels(nUnits)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353793450)
        dtLabels = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For x As Integer = 1 To nUnits
            labels(x) = CStr(dtLabels.Rows(x - 1)(0))
        Next
        dtLabels.Dispose()

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353793527))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026382))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354025587)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        result = New DataTable()
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025644))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025640))
        result.Columns.Add(EnvironmentProbe.DecodeString(-354025618))

        Try
            For x As Integer = 1 To nUnits
                For y As Integer = x + 1 To nUnits
                    If similarity(x, y) > 0.0001 Then
                        newRow = result.NewRow()
                        newRow(EnvironmentProbe.DecodeString(-354025644)) = labels(x)
                        newRow(EnvironmentProbe.DecodeString(-354025640)) = labels(y)
                        newRow(EnvironmentProbe.DecodeString(-354025618)) = Format(similarity(x, y), EnvironmentProbe.DecodeString(-354028890))
                        result.Rows.Add(newRow)
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        AppUtilities.BulkCopyValue(result, EnvironmentProbe.DecodeString(-354026382))
    End Sub

    ''' <summary>
    ''' Works on a fixed 522 by 522 grid. The query must return rows of (id, id, distance) with ids
    ''' from 1 to 522; each distance is stored in both symmetric cells after shifting the ids to
    ''' 0-based indexes.
    ''' </summary>
    Public Sub ComputeEntropyStatistics()
        Dim i, b As Integer
        Dim size As Integer = 522
        Dim minDiagonal, minVertical As Integer
        Dim diagonalHist(), verticalHist() As Integer
        Dim diagRun, vertRun As Integer
        Dim dt As DataTable
        Dim col, row, k, recurrenceCount As Integer
        Dim trend As Single
        Dim density() As Single
        Dim diagonalCount As Integer
        Dim meanDensity As Single
        Dim distances(,) As Double
        Dim diagonalPoints, verticalCount As Integer
        Dim entropyBits, entropyNats As Double
        Dim meanDiagonal, meanVertical As Single
        Dim windowSize As Integer
        Dim p As Double
        Dim recurrence(,) As Double
        Dim threshold As Double
        Dim verticalPoints, maxDiagonal, idx As Integer
        Dim sumSquares, center, zeroCount As Single
        Dim pairCount, value As Integer
        Dim maxSize As Integer = 522

        ReDim distances(size, size)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353792877)
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim normFactor, colorMax As Double
        For i = 0 To dt.Rows.Count - 1
            ' An id outside 1..522 raises an out-of-range exception, which nothing in this routine
            ' catches.
            distances(CInt(dt.Rows(i)(0) - 1), CInt(dt.Rows(i)(1) - 1)) = CDbl(dt.Rows(i)(2))
            distances(CInt(dt.Rows(i)(1) - 1), CInt(dt.Rows(i)(0) - 1)) = CDbl(dt.Rows(i)(2))
        Next

        recurrenceCount = 0
        minDiagonal = 2
        minVertical = 2
        ReDim recurrence(size, size)
        normFactor = 1
        ' ScaleDivisor must be set before the recurrence loop, since ScaleValue divides by it.
        ScaleDivisor = 50
        RateFactor = 0.013F
        colorMax = 255
        ' 522 × 521 / 2 = 135981 distinct off-diagonal pairs.
        pairCount = CInt(size * (size - 1) / 2)
        col = 0
        row = 0
        threshold = 0.1

        ' Fills only cells with row >= col. With threshold 0.1 and divisor 50, a distance up to 5
        ' becomes 0 (recurrent) and anything larger becomes 255: distance 4 scales to 0.08 and
        ' gives 0, distance 6 scales to 0.12 and gives 255. A negative threshold would instead
        ' store a graded value scaled toward 0–255.
        While col < size
            row = col
            While row < size
                value = If(threshold < 0, CInt(ScaleValue(CSng(distances(row, col))) * colorMax / normFactor), If(ScaleValue(CSng(distances(row, col))) <= threshold, 0, 255))
                recurrence(row, col) = value
                If row <> col AndAlso value = 0 Then
                    ' Interlocked.Increment adds one to the variable in place and the surrounding
                    ' Math.Max result is discarded, so this and the similar lines are plain
                    ' increments. recurrenceCount counts recurrent cells off the main diagonal.
                    System.Math.Max(System.Threading.Interlocked.Increment(recurrenceCount), recurrenceCount - 1)
                End If
                System.Math.Max(System.Threading.Interlocked.Increment(row), row - 1)
            End While
            System.Math.Max(System.Threading.Interlocked.Increment(col), col - 1)
        End While

        ' Bin b counts lines of length b plus the minimum length. Both histograms get 520 bins,
        ' enough for the longest possible run of 521 cells.
        ReDim diagonalHist(Math.Min(size, maxSize) - minDiagonal - 1)
        ReDim verticalHist(size - minVertical - 1)
        ReDim density(size - 2)
        diagonalPoints = 0
        diagonalCount = 0
        verticalPoints = 0
        verticalCount = 0
        maxDiagonal = 0
        entropyBits = 0
        entropyNats = 0
        meanDiagonal = 0
        meanVertical = 0
        meanDensity = 0
        trend = 0

        If threshold >= 0 Then
            k = 0
            ' For each k from 0 to size - 2, this walks diagonal k from (size-1, k) up-left to
            ' (size-1-k, 0). At the same step index it walks cells (k+1, 0) through (k+1, k). Both
            ' walks have k + 1 cells, all inside the filled lower triangle.
            While k < size - 1
                diagRun = 0
                vertRun = 0
                zeroCount = 0
                i = 0
                While i <= k
                    If recurrence(size - 1 - i, k - i) = 0 Then
                        System.Math.Max(System.Threading.Interlocked.Increment(diagRun), diagRun - 1)
                        zeroCount += 1
                    Else
                        ' A run of zeros ends at the first non-zero cell. Runs of at least two
                        ' cells add to their length bin and to the line count; shorter runs are
                        ' dropped.
                        If diagRun >= minDiagonal Then
                            System.Math.Max(System.Threading.Interlocked.Increment(diagonalHist(diagRun - minDiagonal)), diagonalHist(diagRun - minDiagonal) - 1)
                            System.Math.Max(System.Threading.Interlocked.Increment(diagonalCount), diagonalCount - 1)
                        End If
                        diagRun = 0
                    End If
                    If recurrence(k + 1, i) = 0 Then
                        System.Math.Max(System.Threading.Interlocked.Increment(vertRun), vertRun - 1)
                    Else
                        If vertRun >= minVertical Then
                            System.Math.Max(System.Threading.Interlocked.Increment(verticalHist(vertRun - minVertical)), verticalHist(vertRun - minVertical) - 1)
                            System.Math.Max(System.Threading.Interlocked.Increment(verticalCount), verticalCount - 1)
                        End If
                        vertRun = 0
                    End If
                    System.Math.Max(System.Threading.Interlocked.Increment(i), i - 1)
                End While
                ' This is the fraction of recurrent cells on diagonal k: k = 3 has 4 cells, and 2
                ' zeros among them give 0.5.
                density(k) = CDbl(zeroCount) / (k + 1)
                ' Runs that reach the end of the walk are counted here, since no non-zero cell
                ' closed them.
                If diagRun >= minDiagonal Then
                    System.Math.Max(System.Threading.Interlocked.Increment(diagonalHist(diagRun - minDiagonal)), diagonalHist(diagRun - minDiagonal) - 1)
                    System.Math.Max(System.Threading.Interlocked.Increment(diagonalCount), diagonalCount - 1)
                End If
                If vertRun >= minVertical Then
                    System.Math.Max(System.Threading.Interlocked.Increment(verticalHist(vertRun - minVertical)), verticalHist(vertRun - minVertical) - 1)
                    System.Math.Max(System.Threading.Interlocked.Increment(verticalCount), verticalCount - 1)
                End If
                System.Math.Max(System.Threading.Interlocked.Increment(k), k - 1)
            End While
        End If

        ' diagonalPoints sums the cells covered by lines, meanDiagonal collects length times
        ' count, and entropy uses p = lines of that length / all lines. Bins are visited in
        ' ascending length, so maxDiagonal ends as the longest length with any line. Three lines
        ' of length 2 and one of length 3 give p = 0.75 and 0.25, about 0.811 bits, mean 2.25 and
        ' maximum 3.
        b = 0
        While b < diagonalHist.Length
            diagonalPoints = diagonalPoints + (b + minDiagonal) * diagonalHist(b)
            If diagonalHist(b) > 0 Then
                meanDiagonal = meanDiagonal + CDbl(b + minDiagonal) * diagonalHist(b)
                p = diagonalHist(b) / diagonalCount
                entropyBits += p * Math.Log(p, 2)
                entropyNats += p * Math.Log(p)
            End If
            If diagonalHist(b) > 0 Then
                maxDiagonal = b + minDiagonal
            End If
            System.Math.Max(System.Threading.Interlocked.Increment(b), b - 1)
        End While

        b = 0
        While b < verticalHist.Length
            verticalPoints = verticalPoints + (b + minVertical) * verticalHist(b)
            If verticalHist(b) > 0 Then
                meanVertical = meanVertical + CDbl(b + minVertical) * verticalHist(b)
            End If
            System.Math.Max(System.Threading.Interlocked.Increment(b), b - 1)
        End While

        ' Log terms of p ≤ 1 are negative, so negating the sums gives non-negative entropies.
        ' Empty histograms leave every value at 0, and the zero-count guards skip the divisions.
        entropyBits = -entropyBits
        entropyNats = -entropyNats
        If diagonalCount <> 0 Then
            meanDiagonal = CDbl(meanDiagonal) / diagonalCount
        End If
        If verticalCount <> 0 Then
            meanVertical = CDbl(meanVertical) / verticalCount
        End If

        ' Takes the mean density over the last 10 diagonals, indexes 511 to 520; density must hold
        ' at least windowSize entries.
        windowSize = 10
        idx = density.Length - windowSize
        While idx < density.Length
            meanDensity += density(idx)
            System.Math.Max(System.Threading.Interlocked.Increment(idx), idx - 1)
        End While
        meanDensity = CDbl(meanDensity) / windowSize

        sumSquares = 0
        ' center is 5 for a window of 10. The numerator sums (x − 5)(density − mean) over x =
        ' 1..10, which equals the same sum around 5.5 because deviations from the mean add to
        ' zero. sumSquares over x = 1..10 is 85, so trend ends as 1000 × numerator / 85.
        center = windowSize / 2
        i = 0
        While i < windowSize
            trend = trend + (CDbl(i + 1) - center) * (density(density.Length - windowSize + i) - meanDensity)
            sumSquares = sumSquares + (CDbl(i + 1) - center) * (CDbl(i + 1) - center)
            System.Math.Max(System.Threading.Interlocked.Increment(i), i - 1)
        End While
        trend *= 1000
        trend /= sumSquares
    End Sub

    ''' <summary>
    ''' Divides by the module field ScaleDivisor, so callers must set it first; the recurrence
    ''' threshold is compared against this scaled value.
    ''' </summary>
    Private Function ScaleValue(value As Single) As Single
        Dim result As Single = value / ScaleDivisor
        Return result
    End Function

End Module
