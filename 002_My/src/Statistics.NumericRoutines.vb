''' <summary>
''' The numeric routines of the statistics module: means, spreads, ranks, distances,
''' similarities, profiles, chi-square cell tests and principal components.
''' </summary>
Partial Module Statistics

#Region " Means, spreads and ranks "

    ''' <summary>
    ''' Arithmetic mean of all the values; 0 for an empty array.
    ''' </summary>
    Public Function Mean(ByVal values() As Double) As Double
        If values Is Nothing OrElse values.Length = 0 Then Return 0
        Dim total As Double = 0
        For Each value As Double In values
            total += value
        Next
        Return total / values.Length
    End Function

    Public Function average_function(ByVal values() As Double) As Double
        Return Mean(values)
    End Function

    ''' <summary>
    ''' Population standard deviation of the values; 0 for an empty list.
    ''' </summary>
    Public Function StandardDeviation(ByVal values As List(Of Double)) As Double
        If values Is Nothing OrElse values.Count = 0 Then Return 0
        Dim average As Double = values.Average()
        Dim total As Double = 0
        For Each value As Double In values
            total += (value - average) ^ 2
        Next
        Return Math.Sqrt(total / values.Count)
    End Function

    Public Function MinOf(ByVal first As Integer, ByVal second As Integer) As Integer
        Return Math.Min(first, second)
    End Function

    Public Function Minimum(ByVal first As Integer, ByVal second As Integer) As Integer
        Return Math.Min(first, second)
    End Function

    ''' <summary>
    ''' Percentile rank of value among values, from 0 to 100: the share of values below it plus
    ''' half the share equal to it.
    ''' </summary>
    Public Function PercentileRank(ByVal values() As Single, ByVal value As Single) As Double
        If values Is Nothing OrElse values.Length = 0 Then Return 0
        Dim below As Integer = 0
        Dim equal As Integer = 0
        For Each item As Single In values
            If item < value Then
                below += 1
            ElseIf item = value Then
                equal += 1
            End If
        Next
        Return (below + equal / 2) / values.Length * 100
    End Function

    ''' <summary>
    ''' Value at fraction share of the sorted values (0.7 gives the 70th percentile).
    ''' </summary>
    Public Function Percentile(ByVal values() As Double, ByVal share As Double) As Double
        If values Is Nothing OrElse values.Length = 0 Then Return 0
        Dim sorted() As Double = CType(values.Clone(), Double())
        Array.Sort(sorted)
        Dim index As Integer = CInt(Math.Floor(share * (sorted.Length - 1)))
        If index < 0 Then index = 0
        If index > sorted.Length - 1 Then index = sorted.Length - 1
        Return sorted(index)
    End Function

    ''' <summary>
    ''' Number of groups proposed for n objects: the square root of n / 2, at least 2.
    ''' </summary>
    Public Function DefaultClusterCount(ByVal objectCount As Integer) As Integer
        Dim count As Integer = CInt(Math.Round(Math.Sqrt(objectCount / 2.0)))
        If count < 2 Then count = 2
        Return count
    End Function

    ''' <summary>
    ''' Number of groups for more than 100 cases: the square root of half the cases, kept
    ''' between 50 and MaxItems, the range the clustering accepts as a chosen count.
    ''' </summary>
    Public Function AdjustCount(ByVal count As Integer) As Integer
        Dim result As Integer = CInt(Math.Round(Math.Sqrt(count / 2.0)))
        If result > AppUtilities.MaxItems Then result = AppUtilities.MaxItems
        If result < 50 Then result = 50
        Return result
    End Function

#End Region

#Region " Sequences and groups "

    ''' <summary>
    ''' Fills sequence(0 .. count - 1) with the numbers start + 1 to start + count.
    ''' </summary>
    Public Sub GenerateSequence(ByVal count As Integer, ByRef sequence() As Integer, ByVal start As Integer)
        For i As Integer = 0 To Math.Min(count, sequence.Length) - 1
            sequence(i) = start + i + 1
        Next
    End Sub

    ''' <summary>
    ''' Yields, in their order, the values that are among the chosen rows (at most 51).
    ''' </summary>
    Public Iterator Function Combinations(ByVal values() As Integer, ByVal rows() As Integer) As IEnumerable(Of Integer)
        Dim found As Integer = 0
        For Each value As Integer In values
            If Array.IndexOf(rows, value) >= 0 Then
                Yield value
                found += 1
                If found = 51 Then Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Cuts items into consecutive groups of groupSize; the last group holds what is left.
    ''' </summary>
    Public Function SplitIntoGroups(ByVal groupSize As Integer, ByVal items As List(Of Integer)) As List(Of List(Of Integer))
        Dim groups As New List(Of List(Of Integer))
        If groupSize < 1 Then groupSize = 1
        For start As Integer = 0 To items.Count - 1 Step groupSize
            groups.Add(items.GetRange(start, Math.Min(groupSize, items.Count - start)))
        Next
        Return groups
    End Function

#End Region

#Region " Context strings "

    ''' <summary>
    ''' Left context of a keyword: the text is cut to its last width characters, or padded with
    ''' spaces on the left to width, so the keywords line up.
    ''' </summary>
    Public Sub CheckString_D(ByRef text As String, ByVal width As Integer)
        If text Is Nothing Then text = String.Empty
        If Len(text) > width Then
            text = Microsoft.VisualBasic.Right(text, width)
        Else
            text = Space(width - Len(text)) & text
        End If
    End Sub

    ''' <summary>
    ''' Right context of a keyword: the text is cut to its first width characters, or padded
    ''' with spaces on the right to width.
    ''' </summary>
    Public Sub CheckString_A(ByRef text As String, ByVal width As Integer)
        If text Is Nothing Then text = String.Empty
        If Len(text) > width Then
            text = Microsoft.VisualBasic.Left(text, width)
        Else
            text = text & Space(width - Len(text))
        End If
    End Sub

#End Region

#Region " Distances and similarities "

    ''' <summary>
    ''' Euclidean distance between the rows 1..rowCount of values (columns 1..columnCount).
    ''' </summary>
    Public Sub obtain_distance_matrix(ByRef rowCount As Long, ByRef columnCount As Long, ByRef values(,) As Double, ByRef distances(,) As Double)
        Dim i, j, k As Integer
        Dim total As Double
        ReDim distances(CInt(rowCount), CInt(rowCount))
        For i = 1 To CInt(rowCount)
            For j = i + 1 To CInt(rowCount)
                total = 0
                For k = 1 To CInt(columnCount)
                    total += (values(i, k) - values(j, k)) ^ 2
                Next
                distances(i, j) = Math.Sqrt(total)
                distances(j, i) = distances(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Distances between the term profiles of dataMatrix, as obtain_distance_matrix.
    ''' </summary>
    Public Sub ComputeTermDistances(ByRef termCount As Long, ByRef columnCount As Long, ByRef dataMatrix(,) As Double, ByRef distMatrix(,) As Double)
        obtain_distance_matrix(termCount, columnCount, dataMatrix, distMatrix)
    End Sub

    ''' <summary>
    ''' Cosine similarity of two weight vectors of the same length; 0 when either is all zeros.
    ''' </summary>
    Public Function CosineSimilarity(ByVal first As List(Of Double), ByVal second As List(Of Double)) As Double
        Dim dot, firstNorm, secondNorm As Double
        For i As Integer = 0 To Math.Min(first.Count, second.Count) - 1
            dot += first(i) * second(i)
            firstNorm += first(i) ^ 2
            secondNorm += second(i) ^ 2
        Next
        If firstNorm = 0 Or secondNorm = 0 Then Return 0
        Return dot / Math.Sqrt(firstNorm * secondNorm)
    End Function

    ''' <summary>
    ''' Cosine similarity between the units 1..unitCount of weights (terms 0..termCount - 1).
    ''' </summary>
    Public Sub ComputeCosineMatrix(ByRef unitCount As Integer, ByRef termCount As Integer, ByRef weights(,) As Double, ByRef similarity(,) As Double)
        Dim norms(unitCount) As Double
        Dim i, j, k As Integer
        Dim dot As Double
        For i = 1 To unitCount
            For k = 0 To termCount - 1
                norms(i) += weights(i, k) ^ 2
            Next
            norms(i) = Math.Sqrt(norms(i))
        Next
        For i = 1 To unitCount
            For j = i To unitCount
                dot = 0
                For k = 0 To termCount - 1
                    dot += weights(i, k) * weights(j, k)
                Next
                If norms(i) > 0 And norms(j) > 0 Then
                    similarity(i, j) = dot / (norms(i) * norms(j))
                Else
                    similarity(i, j) = 0
                End If
                similarity(j, i) = similarity(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Co-occurrence of the rows 1..rowCount of data: for each pair of rows, the sum over the
    ''' columns 1..columnCount of the smaller of their two values.
    ''' </summary>
    Public Sub ComputeCooccurrence(ByRef rowCount As Long, ByRef columnCount As Short, ByRef data(,) As Double, ByRef result(,) As Double)
        Dim i, j, k As Integer
        Dim total As Double
        For i = 1 To CInt(rowCount)
            For j = i To CInt(rowCount)
                total = 0
                For k = 1 To columnCount
                    total += Math.Min(data(i, k), data(j, k))
                Next
                result(i, j) = total
                result(j, i) = total
            Next
        Next
    End Sub

    ''' <summary>
    ''' Places count points evenly on a circle of radius scale, from slot 1: the layout of the
    ''' word network.
    ''' </summary>
    Public Sub ComputeCoordinates(ByRef count As Short, ByVal scale As Integer, ByRef xCoords() As Double, ByRef yCoords() As Double)
        If xCoords Is Nothing OrElse xCoords.Length <= count Then ReDim Preserve xCoords(count)
        If yCoords Is Nothing OrElse yCoords.Length <= count Then ReDim Preserve yCoords(count)
        For i As Integer = 1 To count
            xCoords(i) = scale * Math.Cos(2 * Math.PI * (i - 1) / count)
            yCoords(i) = scale * Math.Sin(2 * Math.PI * (i - 1) / count)
        Next
    End Sub

    Public Sub ComputeCoordinates(ByRef count As Short, ByRef xCoords() As Double, ByRef yCoords() As Double)
        ComputeCoordinates(count, 1, xCoords, yCoords)
    End Sub

#End Region

#Region " Profiles and residuals "

    ''' <summary>
    ''' Turns each cell of matrix(column 1..columnCount, row 1..rowCount) into its percentage of
    ''' the column total in totals(column); columns with no total stay as they are.
    ''' </summary>
    Public Sub ComputeTableStatistics(ByRef totals() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef percentOfRow As Boolean)
        Dim i, j As Integer
        For j = 1 To columnCount
            If totals(j) = 0 Then Continue For
            For i = 1 To rowCount
                matrix(j, i) = CSng(matrix(j, i) / totals(j) * 100)
            Next
        Next
    End Sub

    Public Sub ComputeProfiles(ByRef totals() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Long, ByRef columnCount As Integer, ByRef useProfiles As Boolean)
        Dim rows As Integer = CInt(rowCount)
        ComputeTableStatistics(totals, matrix, rows, columnCount, useProfiles)
    End Sub

    Public Sub ProcessMatrix(ByRef totals() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef useNumbers As Boolean)
        ComputeTableStatistics(totals, matrix, rowCount, columnCount, useNumbers)
    End Sub

    Public Sub TransformTable(ByRef totals() As Integer, ByRef matrix(,) As Single, ByVal rowCount As Integer, ByVal columnCount As Integer, ByRef flag As Boolean)
        ComputeTableStatistics(totals, matrix, rowCount, columnCount, flag)
    End Sub

    Public Sub Count_Language(ByRef totals() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef hasFirstColumn As Boolean)
        ComputeTableStatistics(totals, matrix, rowCount, columnCount, hasFirstColumn)
    End Sub

    Public Sub ComputeColumnPercentages(ByRef totals() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Long, ByRef columnCount As Long, ByRef flag As Boolean)
        Dim rows As Integer = CInt(rowCount)
        Dim columns As Integer = CInt(columnCount)
        ComputeTableStatistics(totals, matrix, rows, columns, flag)
    End Sub

    ''' <summary>
    ''' Replaces each count of values(subset 1..subsetCount, point 1..pointCount) with its
    ''' standardised residual (observed - expected) / sqrt(expected), the expected count coming
    ''' from the subset totals in columnTotals and the point totals.
    ''' </summary>
    Public Sub ComputeZScores(ByRef columnTotals() As Integer, ByRef values(,) As Single, ByRef pointCount As Integer, ByRef subsetCount As Integer, ByRef flagResult As Boolean)
        Dim i, j As Integer
        Dim pointTotals(pointCount) As Double
        Dim grandTotal As Double = 0
        For i = 1 To subsetCount
            For j = 1 To pointCount
                pointTotals(j) += values(i, j)
            Next
            grandTotal += columnTotals(i)
        Next
        If grandTotal = 0 Then Exit Sub
        Dim expected As Double
        For i = 1 To subsetCount
            For j = 1 To pointCount
                expected = columnTotals(i) * pointTotals(j) / grandTotal
                If expected > 0 Then
                    values(i, j) = CSng((values(i, j) - expected) / Math.Sqrt(expected))
                Else
                    values(i, j) = 0
                End If
            Next
        Next
        flagResult = True
    End Sub

    ''' <summary>
    ''' Chi-square test of the transition table counts(1..n, 1..n), n being the number of states
    ''' (at most degree): qui2 gets each cell's contribution, rowTotals and columnTotals the
    ''' margins, significance a code per cell (see ClassifyCell) and chiSquare the statistic.
    ''' grandTotal is the sum of the table.
    ''' </summary>
    Public Sub ChiSquareTest(ByRef counts(,) As Double, ByRef grandTotal As Double, ByRef qui2(,) As Double, ByRef degree As Short, ByRef rowTotals() As Double, ByRef columnTotals() As Double, ByRef significance(,) As Short, ByRef chiSquare As Double)
        Dim n As Integer = Math.Min(UBound(counts, 1) - 1, Math.Min(UBound(rowTotals), UBound(significance, 1)))
        Dim i, j As Integer
        Dim total As Double = 0
        For i = 1 To n
            rowTotals(i) = 0 : columnTotals(i) = 0
        Next
        For i = 1 To n
            For j = 1 To n
                rowTotals(i) += counts(i, j)
                columnTotals(j) += counts(i, j)
                total += counts(i, j)
            Next
        Next
        If grandTotal <= 0 Then grandTotal = total
        chiSquare = 0
        If total = 0 Then Exit Sub
        Dim expected, residual As Double
        For i = 1 To n
            For j = 1 To n
                expected = rowTotals(i) * columnTotals(j) / total
                If expected > 0 Then
                    residual = (counts(i, j) - expected) / Math.Sqrt(expected)
                    qui2(i, j) = residual ^ 2
                    chiSquare += qui2(i, j)
                Else
                    residual = 0
                    qui2(i, j) = 0
                End If
                significance(i, j) = ClassifyCell(counts(i, j), expected, residual)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Correspondence analysis of the square table counts(1..n, 1..n) of total grandTotal:
    ''' analysisMatrix gets the standardised residual of each cell, cellFlags its code (see
    ''' ClassifyCell), chiSquare the chi-square of the table, and rowCoordinates and
    ''' columnCoordinates(1..dimensions) the principal inertias of the first dimensions, the same
    ''' for rows and columns.
    ''' </summary>
    Public Sub CorrespondenceAnalysis(ByRef counts(,) As Double, ByRef grandTotal As Double, ByRef analysisMatrix(,) As Double, ByRef dimensions As Short, ByRef rowCoordinates() As Double, ByRef columnCoordinates() As Double, ByRef cellFlags(,) As Short, ByRef chiSquare As Double)
        Dim n As Integer = Math.Min(UBound(analysisMatrix, 1), UBound(counts, 1))
        Dim i, j As Integer
        Dim rowTotals(n), columnTotals(n) As Double
        Dim total As Double = 0
        For i = 1 To n
            For j = 1 To n
                rowTotals(i) += counts(i, j)
                columnTotals(j) += counts(i, j)
                total += counts(i, j)
            Next
        Next
        chiSquare = 0
        If total = 0 Then Exit Sub
        Dim expected, residual As Double
        Dim residuals(n, n) As Single
        For i = 1 To n
            For j = 1 To n
                expected = rowTotals(i) * columnTotals(j) / total
                If expected > 0 Then residual = (counts(i, j) - expected) / Math.Sqrt(expected) Else residual = 0
                analysisMatrix(i, j) = residual
                residuals(i, j) = CSng(residual / Math.Sqrt(total))
                chiSquare += residual ^ 2
                cellFlags(i, j) = ClassifyCell(counts(i, j), expected, residual)
            Next
        Next
        ' The principal inertias are the eigenvalues of S'S, S being the residuals over the
        ' square root of the total.
        Dim cross(n, n) As Single
        Dim k As Integer
        For i = 1 To n
            For j = 1 To n
                Dim sum As Double = 0
                For k = 1 To n
                    sum += residuals(k, i) * residuals(k, j)
                Next
                cross(i, j) = CSng(sum)
            Next
        Next
        Dim eigenvalues() As Single = Nothing
        Dim vectors(,) As Single = Nothing
        EigenSolve(n, cross, eigenvalues, vectors)
        For k = 1 To Math.Min(dimensions, UBound(rowCoordinates))
            If n - k + 1 >= 1 Then
                rowCoordinates(k) = eigenvalues(n - k + 1)
                columnCoordinates(k) = eigenvalues(n - k + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Code of a table cell for the reports: 4 empty, 5 expected count below 1, 1 significantly
    ''' below its expected count, 2 significantly above (standardised residual beyond 1.96),
    ''' 3 neither.
    ''' </summary>
    Private Function ClassifyCell(ByVal observed As Double, ByVal expected As Double, ByVal residual As Double) As Short
        If observed = 0 And expected = 0 Then Return 4
        If expected < 1 Then Return 5
        If residual < -1.96 Then Return 1
        If residual > 1.96 Then Return 2
        Return 3
    End Function

    ''' <summary>
    ''' Standardises the cells of values(1..n, 1..n), n being the number of files, into zMatrix and
    ''' puts each cell in one of seven classes by its z-score: lowerLimits and upperLimits(1..7)
    ''' get the bounds of the classes (one standard deviation wide, class 4 centred on the mean),
    ''' cellCodes the class of each cell and meanValue the mean of the cells.
    ''' </summary>
    Public Sub ClassifyMatrix(ByRef values(,) As Double, ByRef itemCount As Integer, ByRef zMatrix(,) As Double, ByRef classCount As Short, ByRef upperLimits() As Double, ByRef lowerLimits() As Double, ByRef cellCodes(,) As Short, ByRef meanValue As Double)
        Dim n As Integer = Math.Min(UBound(cellCodes, 1), UBound(values, 1))
        Dim i, j, c As Integer
        Dim total As Double = 0
        Dim spread As Double = 0
        If n < 1 Then Exit Sub
        For i = 1 To n
            For j = 1 To n
                total += values(i, j)
            Next
        Next
        meanValue = total / (n * n)
        For i = 1 To n
            For j = 1 To n
                spread += (values(i, j) - meanValue) ^ 2
            Next
        Next
        spread = Math.Sqrt(spread / (n * n))
        For c = 1 To classCount
            lowerLimits(c) = c - (classCount + 1) / 2.0 - 0.5
            upperLimits(c) = lowerLimits(c) + 1
        Next
        lowerLimits(1) = Double.MinValue
        upperLimits(classCount) = Double.MaxValue
        For i = 1 To n
            For j = 1 To n
                If spread > 0 Then zMatrix(i, j) = (values(i, j) - meanValue) / spread Else zMatrix(i, j) = 0
                For c = 1 To classCount
                    If zMatrix(i, j) >= lowerLimits(c) And zMatrix(i, j) < upperLimits(c) Then
                        cellCodes(i, j) = CShort(c)
                        Exit For
                    End If
                Next
            Next
        Next
    End Sub

#End Region

#Region " Principal components "

    ''' <summary>
    ''' Eigenvalues (ascending, 1..size) and eigenvectors (columns) of the symmetric matrix, by
    ''' the Householder and QL routines of StatisticsReport.
    ''' </summary>
    Private Sub EigenSolve(ByVal size As Integer, ByRef matrix(,) As Single, ByRef eigenvalues() As Single, ByRef vectors(,) As Single)
        ReDim eigenvalues(size)
        ReDim vectors(size, size)
        If size < 1 Then Exit Sub
        Dim offDiagonal(size) As Single
        Dim errorCode As Short = 0
        StatisticsReport.ReduceToTridiagonal(size, matrix, eigenvalues, offDiagonal, vectors)
        StatisticsReport.ComputeEigenDecomposition(size, eigenvalues, offDiagonal, vectors, errorCode)
    End Sub

    ''' <summary>
    ''' Covariance matrix (1..columns) of data(row 1..rows, column 1..columns); when
    ''' standardise is set, the correlation matrix.
    ''' </summary>
    Private Function CovarianceMatrix(ByRef data(,) As Double, ByVal rows As Integer, ByVal columns As Integer, ByVal standardise As Boolean, ByRef means() As Double, ByRef spreads() As Double) As Single(,)
        Dim result(columns, columns) As Single
        Dim i, j, k As Integer
        ReDim means(columns)
        ReDim spreads(columns)
        If rows < 1 Then Return result
        For j = 1 To columns
            For i = 1 To rows
                means(j) += data(i, j)
            Next
            means(j) /= rows
            For i = 1 To rows
                spreads(j) += (data(i, j) - means(j)) ^ 2
            Next
            spreads(j) = Math.Sqrt(spreads(j) / rows)
        Next
        For j = 1 To columns
            For k = 1 To j
                Dim sum As Double = 0
                For i = 1 To rows
                    sum += (data(i, j) - means(j)) * (data(i, k) - means(k))
                Next
                sum /= rows
                If standardise Then
                    If spreads(j) > 0 And spreads(k) > 0 Then sum /= spreads(j) * spreads(k) Else sum = 0
                End If
                result(j, k) = CSng(sum)
                result(k, j) = CSng(sum)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Share of each variable's variance given by the first dimensionCount principal components
    ''' of matrix(text 0..textCount, variable 0..variableCount), into scores(variable).
    ''' </summary>
    Private Sub ComputeCommunalities(ByVal variableCount As Integer, ByVal textCount As Integer, ByRef scores() As Single, ByRef matrix(,) As Single, ByVal dimensionCount As Integer)
        If matrix Is Nothing Then Exit Sub
        Dim rows As Integer = Math.Min(textCount, UBound(matrix, 1)) + 1
        Dim columns As Integer = Math.Min(variableCount, UBound(matrix, 2)) + 1
        Dim data(rows, columns) As Double
        Dim i, j, k As Integer
        For i = 1 To rows
            For j = 1 To columns
                data(i, j) = matrix(i - 1, j - 1)
            Next
        Next
        Dim means() As Double = Nothing
        Dim spreads() As Double = Nothing
        Dim covariance(,) As Single = CovarianceMatrix(data, rows, columns, False, means, spreads)
        Dim eigenvalues() As Single = Nothing
        Dim vectors(,) As Single = Nothing
        EigenSolve(columns, covariance, eigenvalues, vectors)
        If dimensionCount < 1 Then dimensionCount = 1
        If dimensionCount > columns Then dimensionCount = columns
        If scores Is Nothing OrElse UBound(scores) < columns - 1 Then ReDim Preserve scores(columns - 1)
        For j = 1 To columns
            Dim explained As Double = 0
            For k = columns - dimensionCount + 1 To columns
                If eigenvalues(k) > 0 Then explained += eigenvalues(k) * vectors(j, k) ^ 2
            Next
            If spreads(j) > 0 Then scores(j - 1) = CSng(explained / spreads(j) ^ 2) Else scores(j - 1) = 0
        Next
    End Sub

    ''' <summary>
    ''' Score of each variable: the share of its variance that the first dimensionCount
    ''' principal components of matrix(text, variable) give.
    ''' </summary>
    Public Sub ComputeVariableScores(ByRef variableCount As Integer, ByRef textCount As Integer, ByRef variableScores() As Single, ByRef matrix(,) As Single, ByRef dimensionCount As Integer)
        ComputeCommunalities(variableCount, textCount, variableScores, matrix, dimensionCount)
    End Sub

    Public Sub Calculate(ByRef variableCount As Integer, ByRef textCount As Integer, ByRef variableScores() As Single, ByRef matrix(,) As Single, ByRef dimensionCount As Integer)
        ComputeCommunalities(variableCount, textCount, variableScores, matrix, dimensionCount)
    End Sub

    Public Sub ComputeScores(ByRef variableCount As Integer, ByRef rowCount As Integer, ByRef scores() As Single, ByRef matrix(,) As Single, ByRef dimensionCount As Integer)
        ComputeCommunalities(variableCount, rowCount, scores, matrix, dimensionCount)
    End Sub

    Public Sub ComputeVariableWeights(ByRef variableCount As Integer, ByRef textCount As Integer, ByRef variableScores() As Single, ByRef matrix(,) As Single, ByRef dimensionCount As Integer)
        ComputeCommunalities(variableCount, textCount, variableScores, matrix, dimensionCount)
    End Sub

    ''' <summary>
    ''' Principal components of the rows 1..rowCount of matrix(column 1..columnCount, row):
    ''' AppUtilities.TabIndex gets the number of components kept (those above the mean
    ''' eigenvalue, at least 2), the first columns of matrix get the rows' scores on them, and
    ''' groups(row) the component on which the row scores highest.
    ''' </summary>
    Public Sub Calculate(ByRef groups() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef standardise As Boolean)
        Dim i, j, k As Integer
        Dim data(rowCount, columnCount) As Double
        For i = 1 To rowCount
            For j = 1 To columnCount
                data(i, j) = matrix(j, i)
            Next
        Next
        Dim means() As Double = Nothing
        Dim spreads() As Double = Nothing
        Dim covariance(,) As Single = CovarianceMatrix(data, rowCount, columnCount, standardise, means, spreads)
        Dim eigenvalues() As Single = Nothing
        Dim vectors(,) As Single = Nothing
        EigenSolve(columnCount, covariance, eigenvalues, vectors)
        Dim average As Double = 0
        For k = 1 To columnCount
            average += eigenvalues(k)
        Next
        If columnCount > 0 Then average /= columnCount
        Dim kept As Integer = 0
        For k = columnCount To 1 Step -1
            If eigenvalues(k) > average Then kept += 1
        Next
        If kept < 2 Then kept = 2
        If kept > columnCount Then kept = columnCount
        AppUtilities.TabIndex = CShort(kept)
        ReDim groups(rowCount)
        Dim scores(kept) As Double
        Dim value As Double
        For i = 1 To rowCount
            Dim best As Double = -1
            For k = 1 To kept
                scores(k) = 0
                For j = 1 To columnCount
                    value = data(i, j) - means(j)
                    If standardise And spreads(j) > 0 Then value /= spreads(j)
                    scores(k) += value * vectors(j, columnCount - k + 1)
                Next
                If Math.Abs(scores(k)) > best Then best = Math.Abs(scores(k)) : groups(i) = k
            Next
            For k = 1 To kept
                matrix(k, i) = CSng(scores(k))
            Next
        Next
    End Sub

    ''' <summary>
    ''' First principal component of the rows 1..rowCount of matrix(column 1..columnCount, row):
    ''' matrix(1, row) gets each row's score on it, components(column) the column's weight in it
    ''' scaled to 1000. Raw data are centred only; otherwise they are also standardised.
    ''' </summary>
    Public Sub AnalyzeMatrix(ByRef components() As Integer, ByRef matrix(,) As Single, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef rawData As Boolean)
        Dim i, j As Integer
        Dim data(rowCount, columnCount) As Double
        For i = 1 To rowCount
            For j = 1 To columnCount
                data(i, j) = matrix(j, i)
            Next
        Next
        Dim means() As Double = Nothing
        Dim spreads() As Double = Nothing
        Dim covariance(,) As Single = CovarianceMatrix(data, rowCount, columnCount, Not rawData, means, spreads)
        Dim eigenvalues() As Single = Nothing
        Dim vectors(,) As Single = Nothing
        EigenSolve(columnCount, covariance, eigenvalues, vectors)
        If components Is Nothing OrElse UBound(components) < columnCount Then ReDim components(columnCount)
        For j = 1 To columnCount
            components(j) = CInt(vectors(j, columnCount) * 1000)
        Next
        Dim value, score As Double
        For i = 1 To rowCount
            score = 0
            For j = 1 To columnCount
                value = data(i, j) - means(j)
                If Not rawData And spreads(j) > 0 Then value /= spreads(j)
                score += value * vectors(j, columnCount)
            Next
            matrix(1, i) = CSng(score)
        Next
    End Sub

#End Region

End Module
