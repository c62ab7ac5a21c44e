''' <summary>
''' Splits a set of items into clusters one level at a time, then scores how many clusters fit best.
''' RunSegmentation drives the loop: for each level it calls PrepareDistanceMatrix to get a factor
''' matrix from DistanceCalculator, then ComputeSegmentStatistics. That method divides the current
''' items into two sides, records per-level counts, variances and ratios, writes the labels out
''' through AppUtilities, and can replace the ByRef item and group arrays with the subset to split
''' next. The two methods also pass state through AppUtilities fields: FileIndex bounds the levels,
''' TopMargin set to 88 asks the caller to stop, and StateCounts carries the two labels for the next
''' split. After the loop, RunSegmentation reads centroids back and derives, for each cluster count,
''' a rescaled variance total and a centroid-distance sum. It writes quality and level tables and
''' picks a cluster count from how their ratio grows.
''' </summary>
Friend Module ClusterAnalysis

    ''' <summary>
    ''' Fills factors for the current items by passing the flat group layout to
    ''' DistanceCalculator.ComputeDistances; groupStart holds offsets into itemIndex and itemValues.
    ''' Both callers later read rows 0 and 1 of factors per item, so factors must already have at
    ''' least two rows and a column for each current item.
    ''' </summary>
    Public Sub PrepareDistanceMatrix(ByRef itemCount As Integer, ByRef groupCount As Integer, ByRef valueCount As Integer, ByRef groupStart As Integer(), ByRef itemIndex As Integer(), ByRef itemValues As Double(), ByRef factors As Double(,))
        ' A new zero-filled array is made on every call, so no weights carry over from one call to
        ' the next on this side; its upper bound follows ErrorCount.
        Dim weights(AppUtilities.ErrorCount) As Double
        DistanceCalculator.ComputeDistances(groupCount, itemCount, valueCount, itemIndex, groupStart, itemValues, weights, factors)
    End Sub

    ''' <summary>
    ''' Runs up to maxLevels - 1 splits and then chooses a cluster count. The item data is flat:
    ''' group g owns entries groupStart(g) to groupStart(g + 1) - 1 of itemIndex and itemValues.
    ''' ComputeSegmentStatistics can overwrite all of these through ByRef with the next subset, and
    ''' only itemCount and groupCount are put back at the end. clusterCounts, clusterVariances and
    ''' clusterRatios are filled one row per level, so they need rows 0 to maxLevels - 1 and columns
    ''' up to maxLevels.
    ''' </summary>
    Public Sub RunSegmentation(ByRef maxLevels As Short, ByRef labels As Integer(), ByRef itemCount As Integer, ByRef groupCount As Integer, ByRef valueCount As Integer, ByRef groupStart As Integer(), ByRef itemIndex As Integer(), ByRef itemValues As Double(), ByRef clusterCounts As Integer(,), ByRef clusterVariances As Double(,), ByRef clusterRatios As Double(,))
        Dim i As Integer
        Dim h As Integer
        Dim totals As Double()
        Dim ratios As Double()
        Dim n As Integer
        Dim bestLevel As Short
        Dim qualityTable As DataTable
        Dim tableName As String
        Dim levelTable As DataTable
        Dim dispersion As Double()
        Dim stepSize As Single
        Dim levelRow As DataRow
        Dim columnList As String
        Dim indexTable As DataTable
        Dim maxStep As Single
        Dim k As Integer
        Dim minTotal As Double
        Dim levelCount As Short
        Dim failures As Integer
        Dim centroidTable As DataTable
        Dim j As Integer
        Dim span As Integer
        Dim firstRow As DataRow
        Dim secondRow As DataRow
        Dim thirdRow As DataRow
        Dim s As Integer
        Dim savedGroupCount As Integer
        Dim centroids As Double(,)
        Dim maxTotal As Double
        Dim gap As Double
        Dim found As Boolean
        Dim factors As Double(,)
        Dim distance As Double
        Dim firstIndex As Double
        Dim secondIndex As Double
        Dim lowerLimit As Double
        Dim scale As Double
        Dim bestGap As Double
        Dim newRow As DataRow
        Dim leftCluster As Short
        Dim rightCluster As Short
        Dim gain As Single
        ' The incoming counts are kept because ComputeSegmentStatistics replaces itemCount and
        ' groupCount with the size of the subset it selects; savedGroupCount also sizes the
        ' centroid matrix later.
        Dim savedItemCount As Integer = itemCount
        savedGroupCount = groupCount
        tableName = EnvironmentProbe.GetText(-353465876)
        AppUtilities.RunConditionalUpdate(tableName)
        Dim segmentTable As String
        Dim upperLimit As Double
        ' IsDirty picks which of two commands runs first; the two commands after it run in either
        ' case.
        If AppUtilities.IsDirty Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465861)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465986)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353466134)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353466213)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' FileIndex starts as the highest level the loop may reach and is lowered if the loop
        ' stops early; ComputeSegmentStatistics compares each level against it to decide whether
        ' to prepare a next subset.
        AppUtilities.FileIndex = CShort(maxLevels - 1)
        tableName = EnvironmentProbe.GetText(-354025721)
        AppUtilities.RunConditionalUpdate(tableName)
        columnList = Nothing
        ' Builds one numbered column per level after the first. With FileIndex = 4, the loop adds
        ' columns 2, 3 and 4 with one suffix, and column 5 is appended with a closing suffix; the
        ' result follows segmentTable in the command text.
        columnList = EnvironmentProbe.GetText(-354025698)
        For i = 1 To AppUtilities.FileIndex - 1
            columnList = columnList & EnvironmentProbe.GetText(-354025688) & Trim(Str(i + 1)) & EnvironmentProbe.GetText(-354025678)
        Next
        columnList = columnList & EnvironmentProbe.GetText(-354025688) & Trim(Str(AppUtilities.FileIndex + 1)) & EnvironmentProbe.GetText(-354025791)
        segmentTable = EnvironmentProbe.GetText(-354025721)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354025770) & segmentTable & columnList
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' One row per item index, from 0 to itemCount - 1, is bulk-copied into segmentTable, so
        ' that table holds a row for each starting item before any level runs.
        indexTable = New DataTable()
        indexTable.Columns.Add(EnvironmentProbe.GetText(-354025758))
        Try
            For i = 0 To itemCount - 1
                newRow = indexTable.NewRow()
                newRow(EnvironmentProbe.GetText(-354025758)) = i
                indexTable.Rows.Add(newRow)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        AppUtilities.BulkCopyValue(indexTable, segmentTable)
        indexTable.Dispose()

        ' clusterMap(item, level) holds the label each item position received at each level;
        ' ComputeSegmentStatistics writes column level for the current subset.
        Dim clusterMap As Integer(,) = New Integer(itemCount, maxLevels + 1) {}
        ' Each pass runs one split. A pass ends the whole loop, setting TopMargin to 8 and
        ' FileIndex to i - 1, when the items drop to 10 or fewer, when 20 factor matrices in a row
        ' come back empty, or when ComputeSegmentStatistics signals 88. Example: stopping on pass
        ' i = 3 leaves FileIndex = 2, so only the first two levels are used afterwards.
        For i = 1 To maxLevels - 1
            Dim level As Integer = i
            found = False
            failures = 0
            ' factors is reallocated per level because itemCount may have shrunk after the
            ' previous split; its second dimension follows the current itemCount.
            factors = New Double(AppUtilities.ErrorCount - 1, itemCount) {}
            Do While Not found
                PrepareDistanceMatrix(itemCount, groupCount, valueCount, groupStart, itemIndex, itemValues, factors)
                ' This check comes before the factor test below, so factors(1, 3) is read only
                ' when there are more than 10 items.
                If itemCount <= 10 Then
                    AppUtilities.TopMargin = 8
                    AppUtilities.FileIndex = CShort(i - 1)
                    Exit For
                End If
                ' A matrix whose row 1 is zero at columns 0, 1 and 3 is treated as empty and
                ' computed again; the twentieth empty result for the same level stops the loop.
                If factors(1, 0) = 0 And factors(1, 1) = 0 And factors(1, 3) = 0 Then
                    found = False
                    failures = failures + 1
                    If failures = 20 Then
                        AppUtilities.TopMargin = 8
                        AppUtilities.FileIndex = CShort(i - 1)
                        Exit For
                    End If
                Else
                    found = True
                    failures = 0
                End If
            Loop
            ' Besides writing this level's statistics, the call may replace itemCount, groupCount,
            ' valueCount, groupStart, itemIndex and itemValues with the chosen subset, so the next
            ' pass splits that subset.
            ComputeSegmentStatistics(level, itemCount, groupCount, valueCount, groupStart, itemIndex, itemValues, factors, clusterMap, clusterCounts, clusterVariances, maxLevels, clusterRatios)
            ' 88 is the stop signal ComputeSegmentStatistics sets when its next subset has fewer
            ' than 5 rows. It is reset to 8 so the check inside a later call does not start from
            ' 88, and setting FileIndex to i - 1 drops the level just written.
            If AppUtilities.TopMargin = 88 Then
                AppUtilities.TopMargin = 8
                AppUtilities.FileIndex = CShort(i - 1)
                Exit For
            End If
        Next

        ' StateCounts is cleared because ComputeSegmentStatistics leaves in it the labels meant
        ' for a next split, which will not run now.
        AppUtilities.StateCounts(1) = 0
        AppUtilities.StateCounts(2) = 0
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353466267)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.LastErrorCode = AppUtilities.FileIndex
        AppUtilities.TabIndex = CShort(AppUtilities.FileIndex + 1)
        tableName = EnvironmentProbe.GetText(-353466357)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353466331)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353466313)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353465876)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353465405)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353465389)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353465458)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' centroids(row, group) is filled by one query for each level from 2 to FileIndex. Each
        ' result row gives a row index, a group index and a value in its first three columns. The
        ' first must fall in 0 to FileIndex and the second in 0 to savedGroupCount. Row 0 and
        ' column 0 are not read by the distance sums below.
        centroids = New Double(AppUtilities.FileIndex, savedGroupCount) {}
        For i = 2 To AppUtilities.FileIndex
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354033496) & Trim(Str(i)) & EnvironmentProbe.GetText(-353465409) & Trim(Str(i)) & EnvironmentProbe.GetText(-353465629)
            centroidTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For n = 0 To centroidTable.Rows.Count - 1
                centroids(CInt(centroidTable.Rows(n)(0)), CInt(centroidTable.Rows(n)(1))) = CDbl(centroidTable.Rows(n)(2))
            Next
        Next

        ' totals(i) sums the variances of clusters 1 to FileIndex + 1 on row i.
        totals = New Double(AppUtilities.FileIndex) {}
        For i = 1 To AppUtilities.FileIndex
            For j = 1 To AppUtilities.FileIndex + 1
                totals(i) = totals(i) + clusterVariances(i, j)
            Next
        Next
        ' The ±999999 starting values assume every total lies inside that range.
        maxTotal = -999999
        minTotal = 999999
        For i = 1 To AppUtilities.FileIndex
            If totals(i) > maxTotal Then
                maxTotal = totals(i)
            End If
            If totals(i) < minTotal Then
                minTotal = totals(i)
            End If
        Next
        ' Maps the totals linearly onto 0.0505 to 0.9805. Example: with minTotal 2 and maxTotal 6,
        ' scale is 0.93 / 4 = 0.2325, and a total of 4 becomes 0.0505 + 2 × 0.2325 = 0.5155. When
        ' all totals are equal, maxTotal - minTotal is 0, and the Double arithmetic yields NaN for
        ' every entry.
        upperLimit = 0.9805
        lowerLimit = 0.0505
        scale = 0
        For i = 1 To AppUtilities.FileIndex
            scale = (upperLimit - lowerLimit) / (maxTotal - minTotal)
            totals(i) = lowerLimit + (totals(i) - minTotal) * scale
        Next
        ' Reversing the scale turns the smallest variance total into the largest value. The range
        ' becomes 0.0195 to 0.9495, so 0.5155 from the example turns into 0.4845.
        For i = 1 To AppUtilities.FileIndex
            totals(i) = 1 - totals(i)
        Next
        ' Restored before the dispersion step, which divides by itemCount - 1 and sums over the
        ' full groupCount that the centroid columns were sized for.
        itemCount = savedItemCount
        groupCount = savedGroupCount

        ' A single level gives no pair of centroid rows to compare, so no quality or level tables
        ' are written.
        If AppUtilities.FileIndex > 1 Then
            dispersion = New Double(AppUtilities.FileIndex + 1) {}
            Try
                ' dispersion(i) adds the squared distances between consecutive centroid rows 1-2,
                ' 2-3 and so on, for span pairs. span grows by one per i until it reaches
                ' FileIndex - 1. Example with FileIndex = 4: i = 1 uses pair 1-2, i = 2 adds 2-3,
                ' i = 3 adds 3-4, and i = 4 reuses those three pairs. Each sum is then divided by
                ' itemCount - 1.
                span = 1
                For i = 1 To AppUtilities.FileIndex
                    distance = 0
                    For k = 1 To span
                        distance = 0
                        For n = 1 To groupCount
                            distance += (centroids(k, n) - centroids(k + 1, n)) ^ 2
                        Next
                        dispersion(i) = dispersion(i) + distance
                    Next
                    If span < AppUtilities.FileIndex - 1 Then
                        span = span + 1
                    End If
                    dispersion(i) = dispersion(i) / (itemCount - 1)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ratios = New Double(maxLevels + 1) {}
            firstIndex = 0
            secondIndex = 0
            ' VB evaluates the For bound once, so changing FileIndex inside this loop does not
            ' change how many passes it makes. FileIndex ends as the last i whose total is greater
            ' than zero. Finite rescaled totals are at least 0.0195, so only trailing entries that
            ' fail the test, such as NaN, lower it.
            For i = 1 To AppUtilities.FileIndex
                If totals(i) > 0 Then
                    AppUtilities.FileIndex = CShort(i)
                End If
            Next

            Try
                tableName = EnvironmentProbe.GetText(-354025732)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354025843)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                qualityTable = New DataTable()
                qualityTable.Columns.Add(EnvironmentProbe.GetText(-354025893))
                qualityTable.Columns.Add(EnvironmentProbe.GetText(-354025880))
                qualityTable.Columns.Add(EnvironmentProbe.GetText(-354025857))
                For i = 1 To AppUtilities.FileIndex
                    ' For level i the cluster count is k = i + 1, and i + 1 - 1 equals k - 1.
                    ' firstIndex = dispersion / total × (itemCount - k) / (k - 1), secondIndex =
                    ' total / (k × dispersion), and the ratio is dispersion / (dispersion +
                    ' total). Example: itemCount 100, i = 2, dispersion 3 and total 0.5 give 6 ×
                    ' 97 / 2 = 291, 0.5 / 9 ≈ 0.0556 and 3 / 3.5 ≈ 0.857.
                    firstIndex = dispersion(i) / totals(i) * ((itemCount - (i + 1)) / (i + 1 - 1))
                    secondIndex = 1 / (i + 1) * (totals(i) / dispersion(i))
                    ratios(i) = dispersion(i) / (dispersion(i) + totals(i))
                    ' Each level adds three rows, one per measure, each holding a label text and
                    ' the cluster count i + 1.
                    firstRow = qualityTable.NewRow()
                    firstRow(EnvironmentProbe.GetText(-354025893)) = EnvironmentProbe.GetText(-354025972)
                    firstRow(EnvironmentProbe.GetText(-354025880)) = i + 1
                    firstRow(EnvironmentProbe.GetText(-354025857)) = firstIndex
                    qualityTable.Rows.Add(firstRow)
                    secondRow = qualityTable.NewRow()
                    secondRow(EnvironmentProbe.GetText(-354025893)) = EnvironmentProbe.GetText(-354025948)
                    secondRow(EnvironmentProbe.GetText(-354025880)) = i + 1
                    secondRow(EnvironmentProbe.GetText(-354025857)) = secondIndex
                    qualityTable.Rows.Add(secondRow)
                    thirdRow = qualityTable.NewRow()
                    thirdRow(EnvironmentProbe.GetText(-354025893)) = EnvironmentProbe.GetText(-354025935)
                    thirdRow(EnvironmentProbe.GetText(-354025880)) = i + 1
                    thirdRow(EnvironmentProbe.GetText(-354025857)) = ratios(i)
                    qualityTable.Rows.Add(thirdRow)
                Next
                AppUtilities.BulkCopyValue(qualityTable, EnvironmentProbe.GetText(-354025732))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            Try
                tableName = EnvironmentProbe.GetText(-354033216)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354033199)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                levelTable = New DataTable()
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033322))
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033318))
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033304))
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033294))
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033407))
                levelTable.Columns.Add(EnvironmentProbe.GetText(-354033386))
                For i = 1 To AppUtilities.FileIndex
                    ' One row per level holds its ratio, the cluster count i + 1, an empty text
                    ' field, the left and right cluster numbers, and the change in ratio from the
                    ' previous level.
                    levelRow = levelTable.NewRow()
                    levelRow(EnvironmentProbe.GetText(-354033322)) = ratios(i)
                    levelRow(EnvironmentProbe.GetText(-354033318)) = i + 1
                    levelRow(EnvironmentProbe.GetText(-354033304)) = String.Empty
                    leftCluster = 0
                    rightCluster = 0
                    ' Level 1 always records clusters 1 and 2; for later levels the pair comes
                    ' from ClusterAnalysis2.ReadBoundaryPair, given FileIndex and i.
                    If i = 1 Then
                        leftCluster = 1
                        rightCluster = 2
                    Else
                        ClusterAnalysis2.ReadBoundaryPair(leftCluster, rightCluster, AppUtilities.FileIndex, i)
                    End If
                    levelRow(EnvironmentProbe.GetText(-354033294)) = leftCluster
                    levelRow(EnvironmentProbe.GetText(-354033407)) = rightCluster
                    gain = 0
                    ' gain stays 0 for the first level because there is no earlier ratio;
                    ' otherwise it is the difference narrowed to Single. Example: ratios 0.62 and
                    ' then 0.70 give 0.08.
                    If i > 1 Then
                        gain = CSng(ratios(i) - ratios(i - 1))
                    End If
                    levelRow(EnvironmentProbe.GetText(-354033386)) = gain
                    levelTable.Rows.Add(levelRow)
                Next
                AppUtilities.BulkCopyValue(levelTable, EnvironmentProbe.GetText(-354033216))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            bestLevel = 0
            bestGap = 0
            gap = 0
            Try
                For s = 1 To AppUtilities.FileIndex - 1
                    gap = ratios(i + 1) - ratios(i)
                    If gap > bestGap Then
                        bestGap = gap
                        bestLevel = CShort(s + 2)
                    End If
                Next
                If bestLevel = 2 Then
                    bestLevel = 3
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' Picks bestLevel as a cluster count. ratios(h) belongs to h + 1 clusters, so the step
            ' from ratios(h) to ratios(h + 1) ends at h + 2 clusters. The scan continues only
            ' while each step is at least as large as the biggest one seen so far.
            levelCount = AppUtilities.FileIndex
            stepSize = 0
            maxStep = 0
            h = 0
            Try
                Select Case AppUtilities.FileIndex
                    Case Is <= 10
                        maxStep = 0
                        bestLevel = 0
                        h = 0
                        ' Starts at h = 1 and stops at the first negative step or the first step
                        ' smaller than maxStep. Example: ratios 0.40, 0.50, 0.65 and 0.70 give a
                        ' step of 0.10 (bestLevel 3), then 0.15 (bestLevel 4), then 0.05, which
                        ' ends the scan with bestLevel 4. A negative first step leaves bestLevel
                        ' at 0.
                        For h = 1 To levelCount
                            If h < levelCount Then
                                stepSize = CSng(ratios(h + 1) - ratios(h))
                                If stepSize < 0 Then
                                    Exit For
                                End If
                                If stepSize >= maxStep Then
                                    maxStep = stepSize
                                    bestLevel = CShort(h + 2)
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                    Case Is > 10
                        bestLevel = 10
                        ' With more than 10 levels the search starts at h = 9 with bestLevel 10,
                        ' so the result is never below 10. A zero step is passed over without
                        ' ending the scan. A negative step, or a positive step smaller than the
                        ' largest so far, ends it. Only a positive step that is not smaller than
                        ' maxStep moves bestLevel to h + 2.
                        For h = 9 To levelCount
                            If h < levelCount Then
                                stepSize = CSng(ratios(h + 1) - ratios(h))
                                If stepSize < 0 Then
                                    Exit For
                                End If
                                If ratios(h + 1) - ratios(h) > 0 Then
                                    If stepSize >= maxStep Then
                                        maxStep = stepSize
                                        bestLevel = CShort(h + 2)
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                End Select
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' bestLevel is written by this command even when it is 0; the check below handles that
            ' case.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354033383) & CStr(CInt(bestLevel)) & EnvironmentProbe.GetText(-354033424)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' A bestLevel below 1 comes from the 10-or-fewer case when the first step is negative.
            ' The wait form is closed, a warning built from two Messages entries is shown, and
            ' EndIndex is set to 69.
            If bestLevel < 1 Then
                My.Forms.WaitForm.Close()
                MsgBox(AppUtilities.Messages(990) & EnvironmentProbe.GetText(-354033414) & AppUtilities.Messages(762), MsgBoxStyle.Exclamation, EnvironmentProbe.GetText(-354033533))
                AppUtilities.EndIndex = 69
            Else
                tableName = EnvironmentProbe.GetText(-353465722)
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.GetText(-354355455)
                AppUtilities.RunConditionalUpdate(tableName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs one split of the current items and can prepare the next one. It turns rows 0 and 1
    ''' of factors into a signed score per item and sends each item to side one or side two by
    ''' weighted projection. It records counts, variances and, at level 1, spread ratios in row
    ''' level of the result arrays, then writes the labels out. Below the last level it picks a
    ''' side, builds the next subset through a series of commands, and stores the next labels in
    ''' StateCounts. Unless that subset has fewer than 5 rows, it also overwrites the ByRef item and
    ''' group arrays with it.
    ''' </summary>
    Public Sub ComputeSegmentStatistics(ByRef level As Integer, ByRef itemCount As Integer, ByRef groupCount As Integer, ByRef valueCount As Integer, ByRef groupStart As Integer(), ByRef itemIndex As Integer(), ByRef itemValues As Double(), ByRef factors As Double(,), ByRef clusterMap As Integer(,), ByRef clusterCounts As Integer(,), ByRef clusterVariances As Double(,), ByRef maxLevels As Short, ByRef clusterRatios As Double(,))
        Dim scores As Double()
        Dim m As Integer
        Dim n As Integer
        Dim u As Integer
        Dim i As Integer
        Dim lvl As Integer
        Dim resultTable As DataTable
        Dim position As Integer
        Dim sourceLevel As Integer
        Dim projection As Double(,)
        Dim t As Integer
        Dim positiveCount As Integer
        Dim negativeCount As Integer
        Dim weights As Double(,)
        Dim chosenSide As Integer
        Dim nextLevel As Integer
        Dim tableName As String = EnvironmentProbe.GetText(-353465710)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353465405)
        AppUtilities.RunConditionalUpdate(tableName)
        Dim k As Integer
        Dim v As Integer
        Dim positiveMean As Double
        Dim negativeMean As Double
        Dim positiveNormMean As Double
        Dim negativeNormMean As Double
        Dim assignmentTable As DataTable
        Dim side As Integer
        Dim q As Integer
        Dim targetLevel As Integer
        Dim mappingTable As DataTable
        Dim sideByItem As Integer()
        Dim selectionTable As DataTable
        Dim minScore As Double
        Dim maxScore As Double
        Dim positiveVariance As Double
        Dim negativeVariance As Double
        Dim j As Integer
        Dim g As Integer
        Dim r As Integer
        Dim sizeTable As DataTable
        Dim y As Integer
        Dim groupSizes As Integer()
        Dim groupPosition As Integer
        Dim c As Integer
        Dim labelByItem As Integer()
        Dim groupTotal As Integer
        Dim f As Integer
        Dim positiveSum As Double
        Dim negativeSum As Double
        Dim assignmentRow As DataRow
        Dim selectionRow As DataRow
        Dim w As Integer
        Dim mappingRow As DataRow
        Dim positiveSpread As Double
        Dim negativeSpread As Double
        Dim positiveRatio As Double
        Dim negativeRatio As Double
        Dim firstSize As Integer
        Dim lastSize As Integer
        Dim firstSide As Integer
        Dim positiveNormSquare As Double
        Dim negativeNormSquare As Double
        If level = 1 Then
            tableName = EnvironmentProbe.GetText(-353466331)
            AppUtilities.RunConditionalUpdate(tableName)
        End If
        positiveCount = 0
        negativeCount = 0
        sideByItem = New Integer(itemCount) {}
        selectionTable = New DataTable()
        selectionTable.Columns.Add(EnvironmentProbe.GetText(-353465696))
        minScore = 99999
        maxScore = -99999
        scores = New Double(itemCount) {}
        weights = New Double(2, itemCount) {}
        ' Each score is the product of an item's two factor values, rounded to five places.
        ' Positive scores go to weight row 1; zero and negative scores go to row 2 as absolute
        ' values, so every item has weight on at most one row.
        For i = 0 To itemCount - 1
            scores(i) = factors(0, i) * factors(1, i)
            scores(i) = Math.Round(scores(i), 5)
            If scores(i) > 0 Then
                weights(1, i) = scores(i)
            Else
                weights(2, i) = scores(i) * -1
            End If
        Next
        positiveSum = 0
        negativeSum = 0
        For j = 0 To itemCount - 1
            positiveSum += weights(1, j) ^ 2
            negativeSum += weights(2, j) ^ 2
        Next
        ' Each weight is squared and divided by the Euclidean length of its row. Example: side-one
        ' weights 3 and 4 give a length of 5 and become 9 / 5 = 1.8 and 16 / 5 = 3.2. A row with
        ' no non-zero weights has a sum of 0, and the Double division gives NaN across it.
        For k = 0 To itemCount - 1
            weights(1, k) = weights(1, k) ^ 2 / Math.Sqrt(positiveSum)
            weights(2, k) = weights(2, k) ^ 2 / Math.Sqrt(negativeSum)
        Next
        projection = New Double(itemCount, 2) {}
        ' groupStart needs groupCount + 1 entries. Because the weight depends only on the item,
        ' projection(item, side) ends up as that item's weight times the sum of all its values
        ' across groups.
        For g = 0 To groupCount - 1
            For side = 1 To 2
                For v = groupStart(g) To groupStart(g + 1) - 1
                    projection(itemIndex(v), side) = projection(itemIndex(v), side) + itemValues(v) * weights(side, itemIndex(v))
                Next
            Next
        Next
        labelByItem = New Integer(itemCount) {}
        ' An item goes to side one only when its side-one projection is strictly larger, so ties
        ' land on side two. Level 1 labels the sides 1 and 2; later levels use the two labels the
        ' previous call left in StateCounts. Side one tracks its largest score and side two its
        ' smallest, for the normalisation below.
        If level = 1 Then
            For m = 0 To itemCount - 1
                If projection(m, 1) > projection(m, 2) Then
                    labelByItem(m) = 1
                    scores(m) = projection(m, 1)
                    clusterMap(m, level) = 1
                    positiveCount = positiveCount + 1
                    positiveMean += scores(m)
                    sideByItem(m) = 1
                    If scores(m) > maxScore Then
                        maxScore = scores(m)
                    End If
                Else
                    labelByItem(m) = 2
                    scores(m) = projection(m, 2)
                    clusterMap(m, level) = 2
                    negativeCount = negativeCount + 1
                    negativeMean += scores(m)
                    sideByItem(m) = 2
                    If scores(m) < minScore Then
                        minScore = scores(m)
                    End If
                End If
            Next
        Else
            For n = 0 To itemCount - 1
                If projection(n, 1) > projection(n, 2) Then
                    labelByItem(n) = AppUtilities.StateCounts(1)
                    scores(n) = projection(n, 1)
                    clusterMap(n, level) = AppUtilities.StateCounts(1)
                    positiveCount = positiveCount + 1
                    positiveMean += scores(n)
                    sideByItem(n) = 1
                    If scores(n) > maxScore Then
                        maxScore = scores(n)
                    End If
                Else
                    labelByItem(n) = AppUtilities.StateCounts(2)
                    scores(n) = projection(n, 2)
                    clusterMap(n, level) = AppUtilities.StateCounts(2)
                    negativeCount = negativeCount + 1
                    negativeMean += scores(n)
                    sideByItem(n) = 2
                    If scores(n) < minScore Then
                        minScore = scores(n)
                    End If
                End If
            Next
        End If
        ' A side with no items divides zero by zero here and its mean becomes NaN.
        positiveMean /= positiveCount
        negativeMean /= negativeCount
        positiveVariance = 0
        negativeVariance = 0
        positiveNormMean = 0
        negativeNormMean = 0
        For u = 0 To itemCount - 1
            ' Here the split is by sideByItem, matching the side counts.
            If sideByItem(u) = 1 Then
                positiveVariance += (scores(u) - positiveMean) ^ 2
                ' Side-one scores are divided by the largest, so they fall in (0, 1]. Side-two
                ' scores are divided by the smallest and then negated. With a minimum of -4,
                ' a score of -2 becomes 0.5 and then -0.5.
                scores(u) = scores(u) / maxScore
                positiveNormMean += scores(u)
            Else
                negativeVariance += (scores(u) - negativeMean) ^ 2
                scores(u) = scores(u) / minScore
                scores(u) = scores(u) * -1
                negativeNormMean += scores(u)
            End If
        Next
        ' These are population variances of each side's raw projection scores, measured before
        ' normalisation; the normalised means are averaged over the same side counts.
        positiveVariance /= positiveCount
        negativeVariance /= negativeCount
        chosenSide = 0
        positiveNormMean /= positiveCount
        negativeNormMean /= negativeCount
        positiveNormSquare = positiveNormMean ^ 2
        negativeNormSquare = negativeNormMean ^ 2
        Dim halfPositiveSquare As Double
        Dim halfNegativeSquare As Double
        Dim halfPositiveSpread As Double
        Dim halfNegativeSpread As Double
        ' At level 1 each spread sums the squared deviations of the normalised scores from their
        ' side's mean. Each ratio is spread over squared mean, since the 0.5 factors cancel.
        ' Example: a spread of 2 with a normalised mean of 0.5 gives 1 / 0.125 = 8. The side with
        ' the larger ratio is chosen, ties going to side two, and both ratios are stored in row 1.
        If level = 1 Then
            For q = 0 To itemCount - 1
                If scores(q) > 0 Then
                    positiveSpread += (scores(q) - positiveNormMean) ^ 2
                Else
                    negativeSpread += (scores(q) - negativeNormMean) ^ 2
                End If
            Next
            halfPositiveSquare = 0.5 * positiveNormSquare
            halfNegativeSquare = 0.5 * negativeNormSquare
            halfPositiveSpread = 0.5 * positiveSpread
            halfNegativeSpread = 0.5 * negativeSpread
            positiveRatio = halfPositiveSpread / halfPositiveSquare
            negativeRatio = halfNegativeSpread / halfNegativeSquare
            If positiveRatio > negativeRatio Then
                chosenSide = 1
            Else
                chosenSide = 2
            End If
            clusterRatios(level, level) = positiveRatio
            clusterRatios(level, level + 1) = negativeRatio
        Else
            ' Later levels choose the larger side by item count, with ties going to the first
            ' label; the size check further down can override this choice.
            If positiveCount >= negativeCount Then
                chosenSide = AppUtilities.StateCounts(1)
            Else
                chosenSide = AppUtilities.StateCounts(2)
            End If
        End If
        ' Row level keeps this split's figures in columns level and level + 1. The loop below
        ' fills any still-zero column from row level - 1, so each row carries every earlier
        ' cluster's figures, and RunSegmentation sums clusterVariances along these rows. A genuine
        ' zero is replaced the same way, and at level 1 the copy comes from row 0.
        clusterCounts(level, level) = positiveCount
        clusterCounts(level, level + 1) = negativeCount
        clusterVariances(level, level) = positiveVariance
        clusterVariances(level, level + 1) = negativeVariance
        For lvl = 1 To maxLevels
            If clusterCounts(level, lvl) = 0 Then
                clusterCounts(level, lvl) = clusterCounts(level - 1, lvl)
            End If
            If clusterVariances(level, lvl) = 0 Then
                clusterVariances(level, lvl) = clusterVariances(level - 1, lvl)
            End If
            If clusterRatios(level, lvl) = 0 Then
                clusterRatios(level, lvl) = clusterRatios(level - 1, lvl)
            End If
        Next
        ' Holds one row per current item position with its label at this level; it is bulk-copied
        ' after a table update and a command.
        assignmentTable = New DataTable()
        assignmentTable.Columns.Add(EnvironmentProbe.GetText(-353465685))
        assignmentTable.Columns.Add(EnvironmentProbe.GetText(-353977346))
        For r = 0 To itemCount - 1
            assignmentRow = assignmentTable.NewRow()
            assignmentRow(EnvironmentProbe.GetText(-353465685)) = r
            assignmentRow(EnvironmentProbe.GetText(-353977346)) = clusterMap(r, level)
            assignmentTable.Rows.Add(assignmentRow)
        Next
        tableName = EnvironmentProbe.GetText(-353465405)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353465671)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim parentLevel As Integer
        AppUtilities.BulkCopyValue(assignmentTable, EnvironmentProbe.GetText(-353465405))
        ' Commands are built by joining text pieces with level numbers. nextLevel, parentLevel,
        ' sourceLevel and targetLevel are each level + 1 or level + 2, so a split at level 3 puts
        ' the numbers 4 and 5 into the commands.
        nextLevel = level + 1
        If level = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353465828)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353464957)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' Only levels below FileIndex prepare a next subset; at the last level the method ends
        ' after writing its labels.
        If level < AppUtilities.FileIndex Then
            If level = 1 Then
                ' At level 1 the selection table keeps one row per item: the item index when the
                ' item is on the chosen side, and -1 otherwise, so row positions still match item
                ' positions.
                For y = 0 To itemCount - 1
                    selectionRow = selectionTable.NewRow()
                    If sideByItem(y) = chosenSide Then
                        selectionRow(EnvironmentProbe.GetText(-353465696)) = y
                    Else
                        selectionRow(EnvironmentProbe.GetText(-353465696)) = -1
                    End If
                    selectionTable.Rows.Add(selectionRow)
                Next
                tableName = EnvironmentProbe.GetText(-353465710)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353465038)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.BulkCopyValue(selectionTable, EnvironmentProbe.GetText(-353465710))
                tableName = EnvironmentProbe.GetText(-353466331)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353465128)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353465176)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            nextLevel = level + 2
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353465233)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            parentLevel = level + 1
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353464362) & Trim(Str(parentLevel)) & EnvironmentProbe.GetText(-353464358) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353464341) & Trim(Str(nextLevel)) & EnvironmentProbe.GetText(-353464446)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If level = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353464430)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353464529)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353464610)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353464710)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353472097)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            sourceLevel = level + 1
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354403851) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472156) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472139) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472218)
            sizeTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            firstSize = 0
            lastSize = 0
            firstSide = 0
            ' Reads the first returned row's side and size and the last row's size. The values are
            ' the same on every pass, and an empty result leaves all three at 0.
            For w = 0 To sizeTable.Rows.Count - 1
                firstSize = CInt(sizeTable.Rows(0)(1))
                firstSide = CInt(sizeTable.Rows(0)(0))
                lastSize = CInt(sizeTable.Rows(sizeTable.Rows.Count - 1)(1))
            Next
            ' When the first row's size is more than twice the last row's, the first row's side
            ' replaces chosenSide. Example: sizes 50 and 20 switch sides because 50 > 40; sizes 40
            ' and 20 do not.
            If firstSize > lastSize * 2 Then
                chosenSide = firstSide
            End If
            targetLevel = level + 2
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(targetLevel)) & EnvironmentProbe.GetText(-353464362) & Trim(Str(sourceLevel))
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353465737) & Trim(Str(targetLevel)) & EnvironmentProbe.GetText(-353472193) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-354064331) & CStr(chosenSide) & EnvironmentProbe.GetText(-354033111)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.FileSizeBytes = 0
            tableName = EnvironmentProbe.GetText(-353466331)
            AppUtilities.RunConditionalUpdate(tableName)
            sourceLevel = level + 2
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353472303) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472358)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353472328)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sourceLevel = level + 1
            targetLevel = level + 2
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354403851) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472386) & Trim(Str(targetLevel)) & EnvironmentProbe.GetText(-353472511) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353472386) & Trim(Str(targetLevel)) & EnvironmentProbe.GetText(-353524957) & Trim(Str(targetLevel)) & EnvironmentProbe.GetText(-353472470)
            AppUtilities.FileSizeBytes = 0
            ' FileSizeBytes serves as the shared out-slot for these reads and is zeroed before
            ' each one. The first read becomes StateCounts(1) and the second plus one becomes
            ' StateCounts(2); the next call labels its two sides with these values.
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            AppUtilities.StateCounts(1) = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353472453) & Trim(Str(sourceLevel)) & EnvironmentProbe.GetText(-353471536)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            AppUtilities.StateCounts(2) = CInt(AppUtilities.FileSizeBytes + 1)
            ' Keeps the two labels distinct. Example: reads of 6 and 5 give 6 and 6, so the second
            ' label becomes 7.
            If AppUtilities.StateCounts(1) = AppUtilities.StateCounts(2) Then
                AppUtilities.StateCounts(2) = AppUtilities.StateCounts(2) + 1
            End If
            If level = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353471491)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353471696)
            End If
            resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Fewer than 5 rows for the next subset sets TopMargin to 88. That skips the rebuild
            ' below and makes RunSegmentation stop and drop this level.
            If resultTable.Rows.Count < 5 Then
                AppUtilities.TopMargin = 88
            End If
            If Not (AppUtilities.TopMargin = 88) Then
                mappingTable = New DataTable()
                mappingTable.Columns.Add(EnvironmentProbe.GetText(-354026651))
                mappingTable.Columns.Add(EnvironmentProbe.GetText(-353471898))
                position = 0
                ' Gives each first-column value from the result a position 0, 1, 2 and so on in
                ' row order; the mapping is bulk-copied after a table update and a command.
                For f = 0 To resultTable.Rows.Count - 1
                    mappingRow = mappingTable.NewRow()
                    mappingRow(EnvironmentProbe.GetText(-354026651)) = resultTable.Rows(f)(0)
                    mappingRow(EnvironmentProbe.GetText(-353471898)) = position
                    mappingTable.Rows.Add(mappingRow)
                    position = position + 1
                Next
                tableName = EnvironmentProbe.GetText(-353465722)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353471893)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.BulkCopyValue(mappingTable, EnvironmentProbe.GetText(-353465722))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353471953)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If level > 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353471024)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353471201)
                End If
                resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' groupTotal comes from the scalar read above and sizes both groupSizes and
                ' groupStart.
                groupTotal = CInt(AppUtilities.FileSizeBytes)
                groupSizes = New Integer(groupTotal) {}
                groupPosition = 0
                Try
                    ' The ByRef arrays are replaced here, so the caller's next
                    ' PrepareDistanceMatrix sees only the new subset.
                    itemIndex = New Integer(resultTable.Rows.Count - 1) {}
                    itemValues = New Double(resultTable.Rows.Count - 1) {}
                    valueCount = resultTable.Rows.Count
                    ' Rows are read as group key, item index and value. A new group starts
                    ' whenever the key differs from the previous row's, so equal keys must arrive
                    ' next to each other. More than groupTotal + 1 runs would index past
                    ' groupSizes and end in the Catch.
                    For t = 0 To resultTable.Rows.Count - 1
                        If t = 0 Then
                            groupSizes(groupPosition) += 1
                        Else
                            If resultTable.Rows(t)(0) <> resultTable.Rows(t - 1)(0) Then
                                groupPosition = groupPosition + 1
                                groupSizes(groupPosition) += 1
                            Else
                                groupSizes(groupPosition) += 1
                            End If
                        End If
                        itemIndex(t) = CInt(resultTable.Rows(t)(1))
                        itemValues(t) = CDbl(resultTable.Rows(t)(2))
                    Next
                    groupStart = New Integer(groupTotal) {}
                    groupStart(0) = 0
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353471473)
                    AppUtilities.FillDataTable(AppUtilities.CommandText)
                    groupCount = groupTotal
                    position = 0
                    ' groupStart becomes the running total of the group sizes, so group c occupies
                    ' groupStart(c) to groupStart(c + 1) - 1. Example: sizes 3, 2 and 4 give 0, 3,
                    ' 5 and 9. The last entry is then set to valueCount, the total row count.
                    For c = 0 To groupCount - 1
                        If position = 0 Then
                            position = position + 1
                            groupStart(position) = groupSizes(c)
                        Else
                            position = position + 1
                            groupStart(position) = groupSizes(c) + groupStart(position - 1)
                        End If
                    Next
                    groupStart(groupCount) = valueCount
                    groupCount = groupTotal
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353470520)
                    ' itemCount is zeroed and then filled from this scalar read; RunSegmentation
                    ' uses it to size the next factors matrix and stops when it is 10 or less.
                    itemCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, itemCount)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

End Module
