''' <summary>
''' Builds a divisive clustering of documents held as a sparse document-term matrix, in which each
''' row i covers entries rowStart(i) to rowStart(i+1)-1 of termIndex and weights. RunClustering
''' turns the raw weights into L2-normalised TF-IDF values and can store pairwise document
''' similarities. It then calls RefineAssignments repeatedly, and each call splits one cluster into
''' two. Column s of partitions holds every document's label after split s, and centroidSets(s,
''' label, term) holds the centroids at that step. Quality indices are derived from these two arrays
''' and written to tables, and a cluster count is chosen from the gains in the between/total ratio.
''' ReadBoundaryPair finds which two labels differ between two consecutive partition columns.
''' </summary>
Module ClusterAnalysis2

    ''' <summary>
    ''' Splits the documents whose clusterOf equals targetCluster into two groups with randomly
    ''' seeded two-means passes, repeated over several attempts. The best attempt by criterion (1:
    ''' largest centroid dot product, 2: smallest spread) writes its labels into partitions(.,
    ''' stepIndex), using targetCluster for one side and stepIndex+1 for the other. Returns the two
    ''' centroids in centroids, per-member squared norms in clusterScores, and the smaller group's
    ''' size in targetSize.
    ''' </summary>
    Sub RefineAssignments(ByRef docCount As Integer, ByRef termCount As Integer, ByRef entryCount As Integer, ByRef rowStart() As Integer, ByRef termIndex() As Single,
ByRef clusterOf() As Integer, ByRef weights() As Single, ByRef rowLength() As Integer, ByRef rowOffset() As Integer, ByRef maxClusters As Short, ByRef stepIndex As Integer,
ByRef partitions(,) As Integer, ByRef targetCluster As Short, ByRef targetSize As Integer, ByRef minSize As Integer, ByRef attempts As Short,
ByRef clusterScores() As Single, ByRef meanVector() As Single, ByRef centroids(,) As Single, ByRef timeText As String, ByRef termTotals() As Single,
ByRef criterion As Short, ByRef seedMode As Short)
        Dim countA, countB As Integer
        Dim normA, normB As Double
        Dim bestCentroids(,) As Single
        Dim dotProduct As Double
        Dim passCount As Integer
        Dim j, i As Integer
        Dim k As Single
        Dim t As Integer
        Dim simB As Single
        Dim sumA, sumB As Double
        Dim attempt, sizeA, sizeB, simA, ratio, sqA, sqB As Single
        Dim seedA() As Single
        Dim offset As Single
        Dim seedB() As Single
        ' Sized termCount+1 so that terms can be indexed 1..termCount, which matches every other
        ' term array here.
        Dim baseVector() As Single = New Single(termCount) {}
        Dim spreadA, spreadB As Double
        Dim threshold As Single
        Dim trial(,) As Single
        Dim totalsA(), totalsB() As Single
        Dim start, movedA, movedB, spread, scoreA, scoreB, smaller As Single
        Dim converged As Integer
        Dim minNorm As Single
        Dim improved As Short
        Dim total, bestDot, bestSpread As Single
        Dim pick As Integer
        Dim projA, projB As Single
        Dim changedA, changedB As Integer

        ' The first split covers the whole collection, so the precomputed global mean is reused.
        ' Later splits average only the members of targetCluster: each weight is divided by
        ' targetSize, so two members holding 0.2 and 0.6 for one term in a 4-member cluster give
        ' 0.2.
        If (stepIndex = 1) Then
            For i = 1 To termCount : baseVector(i) = meanVector(i) : Next
        Else
            For i = 1 To docCount
                If (clusterOf(i) = targetCluster) Then
                    For j = rowStart(i) To rowStart(i + 1) - 1
                        baseVector(termIndex(j)) = baseVector(termIndex(j)) + weights(j) / targetSize
                    Next
                End If
            Next
        End If
        ' bestSpread starts huge so that the first valid attempt always wins under criterion 2.
        ' bestDot starts at 0 so that any non-negative dot product wins under criterion 1.
        bestDot = 0 : bestSpread = 10 ^ 10 : spread = 0
        attempt = 1
PickSeed:
        ' Rnd returns a value in [0,1), so this picks a whole number from 1 to targetSize: with
        ' targetSize 10 and Rnd 0.37, Int(3.7)+1 gives 4.
        pick = CInt(Int(((targetSize - 1 + 1) * Rnd()) + 1))
        ' The picked row's entries are read from start+1 through start+rowLength(pick), and they
        ' become seed A.
        start = rowOffset(pick - 1)
        ReDim seedA(termCount), seedB(termCount)
        sumA = 0 : sumB = 0

        offset = 0
        For k = 1 To rowLength(pick)
            offset = offset + 1
            ' Entries at or beyond entryCount are skipped, so the read never runs past the last
            ' stored entry.
            If start + offset < entryCount Then
                seedA(termIndex(start + offset)) = weights(start + offset)
                sumA = sumA + seedA(termIndex(start + offset))
            End If
        Next

        ' Seed B mirrors seed A through the cluster mean, 2*base - seedA, so the two seeds sit on
        ' opposite sides of the mean: a base of 0.3 and a seedA of 0.5 give 0.1.
        For k = 0 To termCount - 1
            seedB(k + 1) = baseVector(k + 1) - (seedA(k + 1) - baseVector(k + 1))
            sumB = sumB + seedB(k + 1)
        Next
' Start of one assignment-and-update pass; ReDim zeroes centroids so that each pass rebuilds the
' means from scratch.
Iterate:
        ReDim centroids(2, termCount)
        ReDim trial(docCount, (maxClusters - 1))
        sizeA = 0 : sizeB = 0
        For i = 1 To docCount
            scoreA = 0 : scoreB = 0
            projA = 0 : projB = 0
            ' Only members of the cluster being split are scored; all other documents keep 0 in
            ' trial.
            If clusterOf(i) = targetCluster Then
                For j = rowStart(i) To rowStart(i + 1) - 1
                    scoreA = scoreA + weights(j) * seedA(termIndex(j))
                    scoreB = scoreB + weights(j) * seedB(termIndex(j))
                Next
                projA = scoreA : projB = scoreB
                ' Each document goes to the seed with the larger dot product. Ties go to the new
                ' label stepIndex+1.
                If projA > projB Then
                    trial(i, stepIndex) = targetCluster
                    sizeA = sizeA + 1
                Else
                    trial(i, stepIndex) = stepIndex + 1
                    sizeB = sizeB + 1
                End If
            End If
        Next
        If (sizeA < sizeB) Then
            smaller = sizeA
        Else
            smaller = sizeB
        End If
        ' An attempt whose smaller side has minSize or fewer members is discarded. During the
        ' first three steps the attempt counter is also taken back, so the discarded try does not
        ' count toward the limit.
        If smaller <= minSize Then
            If stepIndex < 4 Then
                attempt = attempt - 1
            End If
            GoTo NextAttempt
        End If
        sumA = 0 : sumB = 0
        ' totalsA and totalsB hold each side's raw per-term weight sums; they feed the spread
        ' criterion below.
        ReDim totalsA(termCount), totalsB(termCount)
        For i = 1 To docCount
            If clusterOf(i) = targetCluster Then
                If trial(i, stepIndex) = targetCluster Then
                    For j = rowStart(i) To rowStart(i + 1) - 1
                        ' Dividing each weight by the side's size as it is added makes
                        ' centroids(1, .) the mean vector of side A directly.
                        centroids(1, termIndex(j)) = centroids(1, termIndex(j)) + weights(j) / sizeA
                        sumA = sumA + centroids(1, termIndex(j))
                        totalsA(termIndex(j)) = totalsA(termIndex(j)) + weights(j)
                    Next
                Else
                    For j = rowStart(i) To rowStart(i + 1) - 1
                        centroids(2, termIndex(j)) = centroids(2, termIndex(j)) + weights(j) / sizeB
                        sumB = sumB + centroids(2, termIndex(j))
                        totalsB(termIndex(j)) = totalsB(termIndex(j)) + weights(j)
                    Next
                End If
            End If
        Next
        changedA = 0 : changedB = 0
        ' Each seed takes its side's new centroid, and the flags record whether either vector
        ' changed at all.
        For j = 1 To termCount
            If seedA(j) <> centroids(1, j) Then
                changedA = 1 : seedA(j) = centroids(1, j)
            End If
            If seedB(j) <> centroids(2, j) Then
                changedB = 1 : seedB(j) = centroids(2, j)
            End If
        Next

        ' Passes repeat only while both seed vectors still change; an exact match on either side
        ' ends the iteration.
        If changedA = 1 And changedB = 1 Then
            converged = 0
        Else
            converged = 1
        End If
        If converged Then
            For j = 1 To termCount
                centroids(1, j) = seedA(j)
                centroids(2, j) = seedB(j)
            Next
        End If

        passCount = passCount + 1
        If converged <> 1 Then GoTo Iterate

        ' After convergence, the centroid norms, their dot product and the per-side spreads are
        ' measured for this attempt.
        dotProduct = 0 : normA = 0 : normB = 0
        spreadA = 0 : spreadB = 0
        For j = 1 To termCount
            normA = normA + centroids(1, j) * centroids(1, j)
            normB = normB + centroids(2, j) * centroids(2, j)
            dotProduct = dotProduct + centroids(1, j) * centroids(2, j)
            If totalsA(j) <> 0 Then
                ' totalsA*termTotals/totalsA^2 reduces to termTotals/totalsA, the inverse of side
                ' A's share of the term's total weight. For example, termTotals 2 and totalsA 0.5
                ' add 4, so spread falls as each side holds larger shares of its terms.
                spreadA = spreadA + totalsA(j) * termTotals(j) / (totalsA(j) ^ 2)
            End If
            If totalsB(j) <> 0 Then
                spreadB = spreadB + totalsB(j) * termTotals(j) / (totalsB(j) ^ 2)
            End If
        Next
        ' Each side's spread is weighted by its member count before the two are summed.
        spreadA = spreadA * sizeA : spreadB = spreadB * sizeB
        spread = spreadA + spreadB
        minNorm = 0
        If normA < normB Then
            minNorm = normA
        Else
            minNorm = normB
        End If
        ' A zero-norm centroid means one side has no weight at all, so the attempt is undone like
        ' an undersized one.
        If minNorm = 0 Then
            attempt = attempt - 1
        Else
            ' Converts each squared norm into a per-member value; these become the cluster scores.
            normA = normA / sizeA
            normB = normB / sizeB
            improved = 0
            Select Case criterion
                Case 1
                    ' The >= lets later attempts with an equal dot product replace earlier ones.
                    ' Criterion 2 below uses a strict < instead.
                    If dotProduct >= bestDot Then
                        ' The best value is recorded, and both counts restart because the member
                        ' counts are rebuilt from the winning labels.
                        countA = 0 : countB = 0 : improved = 1 : bestDot = dotProduct
                        For i = 1 To docCount
                            If clusterOf(i) = targetCluster Then
                                partitions(i, stepIndex) = trial(i, stepIndex)
                                If partitions(i, stepIndex) = 1 Then countA = countA + 1 Else countB = countB + 1
                            End If
                        Next
                    End If
                Case 2
                    If spread < bestSpread Then
                        countA = 0 : countB = 0 : improved = 1 : bestSpread = spread
                        For i = 1 To docCount
                            If clusterOf(i) = targetCluster Then
                                partitions(i, stepIndex) = trial(i, stepIndex)
                                If partitions(i, stepIndex) = 1 Then countA = countA + 1 Else countB = countB + 1
                            End If
                        Next
                    End If
            End Select
            ' The winning attempt's centroids are snapshotted, because later attempts overwrite
            ' centroids.
            If improved = 1 Then
                ReDim bestCentroids(2, termCount)
                For k = 1 To termCount
                    bestCentroids(1, k) = centroids(1, k)
                    bestCentroids(2, k) = centroids(2, k)
                Next
            End If
            For i = 1 To maxClusters
                clusterScores(targetCluster) = normA
                clusterScores(stepIndex + 1) = normB
            Next
        End If

' attempt starts at 1 and the loop ends when it reaches attempts, so attempts 10 gives nine
' counted tries, plus any that were taken back.
NextAttempt:
        attempt = attempt + 1
        If attempt = attempts Then
            GoTo Finished
        End If
        GoTo PickSeed
Finished:

        ' Post-processing runs only if an accepted attempt left members on both sides.
        Dim bothFilled As Boolean = (countA > 0) And (countB > 0)

        If bothFilled Then
            total = 0
            For t = 1 To termCount
                If IsNothing(centroids(1, t)) Then centroids(1, t) = 0
                total = total + centroids(1, t)
            Next
            ' With seedMode 1, the best attempt's centroids are restored, and members of the
            ' larger side may move across.
            If total > 0 And seedMode = 1 Then

                For t = 1 To termCount
                    If IsNothing(bestCentroids(1, t)) Then bestCentroids(1, t) = 0
                    If IsNothing(bestCentroids(2, t)) Then bestCentroids(2, t) = 0

                    centroids(1, t) = bestCentroids(1, t)
                    centroids(2, t) = bestCentroids(2, t)
                Next

                movedA = 0 : movedB = 0

                ' When side A is larger, each of its members compares simA/simB with |cA|/|cB|,
                ' which is sqrt(sqA/sqB). For example, simA 0.2 and simB 0.25 give a ratio of 0.8;
                ' sqA 0.36 and sqB 0.25 give a threshold of 1.2, so the document moves to
                ' stepIndex+1. This is equivalent to comparing the similarities after dividing
                ' each by its centroid's norm.
                If countA > countB Then

                    For i = 1 To docCount
                        If (partitions(i, stepIndex) = targetCluster) Then
                            simA = 0 : simB = 0 : ratio = 0 : sqA = 0 : sqB = 0
                            threshold = 0
                            For j = rowStart(i) To rowStart(i + 1) - 1
                                simA = simA + weights(j) * centroids(1, termIndex(j)) : simB = simB + weights(j) * centroids(2, termIndex(j))
                            Next
                            If simB <> 0 Then
                                ratio = simA / simB
                            Else
                                ' With no overlap with centroid B, the ratio is fixed at 1, so the
                                ' move then depends only on whether |cA| exceeds |cB|.
                                ratio = 1
                            End If
                            For j = 1 To termCount
                                sqA = sqA + centroids(1, j) * centroids(1, j) : sqB = sqB + centroids(2, j) * centroids(2, j)
                            Next
                            threshold = Math.Sqrt(sqA / sqB)

                            If ratio < threshold Then partitions(i, stepIndex) = stepIndex + 1 : movedA = movedA + 1

                        End If
                    Next

                    ' The counts are shifted by the number of moved documents, so the centroid
                    ' rebuild below divides by the right sizes.
                    countB = countB + movedA : countA = countA - movedA
                Else

                    ' Mirrors the branch above with the two centroids' roles swapped, and checks
                    ' members of the new label stepIndex+1.
                    For i = 1 To docCount
                        If (partitions(i, stepIndex) = (stepIndex + 1)) Then
                            simA = 0 : simB = 0 : ratio = 0 : sqA = 0 : sqB = 0

                            threshold = 0
                            For j = rowStart(i) To rowStart(i + 1) - 1
                                simA = simA + weights(j) * centroids(2, termIndex(j)) : simB = simB + weights(j) * centroids(1, termIndex(j))
                            Next
                            If simB <> 0 Then
                                ratio = simA / simB
                            Else
                                ratio = 1
                            End If
                            For j = 1 To termCount
                                sqA = sqA + centroids(2, j) * centroids(2, j) : sqB = sqB + centroids(1, j) * centroids(1, j)
                            Next
                            threshold = Math.Sqrt(sqA / sqB)
                            If ratio < threshold Then partitions(i, stepIndex) = stepIndex : movedB = movedB + 1
                        End If
                    Next
                    countA = countA + movedB : countB = countB - movedB

                End If
            End If

            ' The centroids are rebuilt from the final labels, so they reflect any moves made
            ' above.
            sumA = 0 : sumB = 0
            For j = 1 To termCount
                centroids(1, j) = 0 : centroids(2, j) = 0
            Next
            For i = 1 To docCount
                If (clusterOf(i) = targetCluster) Then
                    If (partitions(i, stepIndex) = targetCluster) Then
                        For j = rowStart(i) To rowStart(i + 1) - 1
                            centroids(1, termIndex(j)) = centroids(1, termIndex(j)) + weights(j) / countA
                            sumA = sumA + centroids(1, termIndex(j))
                        Next
                    Else
                        For j = rowStart(i) To rowStart(i + 1) - 1
                            centroids(2, termIndex(j)) = centroids(2, termIndex(j)) + weights(j) / countB
                            sumB = sumB + centroids(2, termIndex(j))
                        Next
                    End If
                End If
            Next
            For j = 1 To termCount
                normA = normA + centroids(1, j) * centroids(1, j)
                normB = normB + centroids(2, j) * centroids(2, j)
                dotProduct = dotProduct + centroids(1, j) * centroids(2, j)
            Next
            For i = 1 To maxClusters
                clusterScores(targetCluster) = normA
                clusterScores(stepIndex + 1) = normB
            Next
        End If

        ' The caller receives the smaller side's size from the last evaluated attempt.
        targetSize = smaller

    End Sub

    ''' <summary>
    ''' Drives the whole analysis. It weights and normalises the matrix in place, may store a
    ''' pairwise similarity table, and performs up to maxClusters-2 splits. It then writes the
    ''' partition, index and summary tables, and stores the chosen cluster count. assignments ends
    ''' up holding the labels from the last split.
    ''' </summary>
    Sub RunClustering(ByRef maxClusters As Short, ByRef assignments() As Integer, ByRef docCount As Integer, ByRef termCount As Integer, ByRef entryCount As Integer, ByRef rowStart() As Integer,
ByRef termIndex() As Single, ByRef weights() As Single, ByRef rowLength() As Integer, ByRef docFrequency() As Integer, ByRef rowOffset() As Integer)
        ' A negative argument to Rnd followed by Randomize with a fixed number reseeds the
        ' generator, so the random seed picks repeat from run to run.
        Rnd(-1)
        Randomize(0)
        Dim i, j, k, stepCount As Integer
        Dim position As Short
        Dim ratios() As Single
        Dim bestK As Short
        Dim indexTable As DataTable
        Dim betweenSS() As Single
        Dim summaryTable As DataTable
        Dim partitions(,) As Integer
        Dim withinSim() As Single
        Dim centroidSets(,,) As Single
        Dim partitionTable As DataTable
        Dim gap As Single
        Dim similarityTable As DataTable
        Dim tableObject As Object
        Dim summaryRow As DataRow
        Dim centroids(,) As Single
        Dim clusterSizes() As Integer
        Dim columnList, sql As String
        Dim clusterScores() As Single
        Dim similarity(,) As Double
        Dim lastStep As Short
        Dim bestGap As Single
        Dim targetTable As String
        Dim pairRow As DataRow
        Dim entryTotal As Integer
        Dim firstRow, secondRow, thirdRow As DataRow
        Dim minSize As Integer
        Dim splitCluster As Short
        Dim splitSize As Integer
        Dim unchanged, docSim, groupCount, deviation As Single
        Dim termMeans() As Single = New Single(termCount) {}
        Dim rowNorms() As Single
        Dim entryDoc() As Integer
        Dim docNames() As String
        Dim sizeMatrix(,) As Integer
        Dim diff As Single
        Dim partitionRow As DataRow
        Dim iterations As Short
        Dim sumA, sumB, smallest, smallestCluster, largest As Single
        Dim termTotals() As Single = New Single(termCount) {}
        ReDim rowNorms(docCount)
        Dim maxDiff As Single
        Dim nameTable As DataTable
        Dim firstCluster, secondCluster As Short
        Dim change As Single
        Dim pickLargest As Short
        Dim stopFlag As Integer
        Dim maxBetween As Single
        Dim scoreHistory(,) As Single
        Dim partitionTableName As String
        Dim pseudoF, inverseRatio As Double
        Dim criterion, seedMode As Short
        Dim ex As Exception

        Try

            ' TF-IDF weighting multiplies each weight by ln(docCount/df): 100 documents and a
            ' document frequency of 10 multiply by about 2.303. When the timeout flag is set, only
            ' the weighting is skipped; the row norms are still accumulated.
            For i = 1 To docCount
                For j = rowStart(i) To rowStart(i + 1) - 1
                    If Not AppUtilities.IsTimedOut Then
                        weights(j) = weights(j) * Math.Log(docCount / Val(CStr(docFrequency(termIndex(j)))))
                    End If
                    rowNorms(i) = rowNorms(i) + (weights(j) ^ 2)
                Next
            Next
            ' Each row is divided by its L2 norm, so a dot product of two rows is their cosine.
            ' termMeans becomes the column mean over all documents, and termTotals the column sum
            ' of the normalised weights.
            For i = 1 To docCount
                For j = rowStart(i) To rowStart(i + 1) - 1
                    weights(j) = weights(j) / Math.Sqrt(rowNorms(i))
                    termMeans(termIndex(j)) = termMeans(termIndex(j)) + (weights(j) / docCount)
                    termTotals(termIndex(j)) = termTotals(termIndex(j)) + weights(j)
                Next
            Next

        Catch ex
            ' Errors are shown and processing continues with whatever weights were already
            ' updated.
            MessageBox.Show(ex.Message)
        Finally

        End Try
        ' The pairwise step is limited to 3000 documents because similarity holds (docCount+1)^2
        ' doubles, about 72 MB at that size.
        If AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354026392) And docCount <= 3000 Then

            targetTable = EnvironmentProbe.dgh(-354026382)
            AppUtilities.RunConditionalUpdate(targetTable)
            ' The content panel is hidden and disabled while the similarity table is built, and
            ' restored afterwards.
            My.Forms.ClusteringForm().ContentPanel().Visible = False : My.Forms.ClusteringForm().ContentPanel().Enabled = False

            ReDim similarity(docCount, docCount)
            ' entryDoc maps each entry position back to its document, which assumes that entries
            ' are numbered 1..entryCount in document order.
            ReDim entryDoc(entryCount)
            k = 0
            For i = 1 To docCount
                For j = 1 To rowLength(i)
                    k = k + 1
                    entryDoc(k) = i
                Next
            Next
            ' Every entry of document i is compared with every entry of the later documents;
            ' matching terms add their product. similarity(i, m) therefore becomes the cosine for
            ' m > i, and only the upper triangle is filled.
            For i = 1 To (docCount - 1)
                For j = rowStart(i) To rowStart(i + 1) - 1
                    For k = rowStart(i + 1) To entryCount
                        If k = entryCount Then Exit For
                        If termIndex(j) = termIndex(k) Then
                            similarity(i, entryDoc(k)) = similarity(i, entryDoc(k)) + (weights(j) * weights(k))
                        End If
                    Next
                Next
            Next

            i = docCount + 1

            ReDim docNames(docCount)
            sql = EnvironmentProbe.dgh(-354026483)
            nameTable = AppUtilities.FillDataTable(sql)

            ' Names are taken from the first column of the query result, with row i-1 giving
            ' document i.
            For i = 1 To docCount
                docNames(i) = nameTable.Rows(i - 1).Item(0)
            Next
            nameTable.Dispose()

            targetTable = EnvironmentProbe.dgh(-354026382)
            AppUtilities.RunConditionalUpdate(targetTable)

            sql = EnvironmentProbe.dgh(-354025587)
            AppUtilities.ExecuteNonQuery(sql)

            similarityTable = New DataTable()
            similarityTable.Columns.Add(EnvironmentProbe.dgh(-354025644)) : similarityTable.Columns.Add(EnvironmentProbe.dgh(-354025640)) : similarityTable.Columns.Add(EnvironmentProbe.dgh(-354025618))

            Try
                For i = 1 To docCount
                    For j = 2 To (docCount - 1)
                        ' Only pairs with a similarity of at least 0.05 are written, which keeps
                        ' the stored table small.
                        If similarity(i, j) >= 0.05 Then
                            pairRow = similarityTable.NewRow()
                            pairRow(EnvironmentProbe.dgh(-354025644)) = docNames(i)
                            pairRow(EnvironmentProbe.dgh(-354025640)) = docNames(j)
                            pairRow(EnvironmentProbe.dgh(-354025618)) = Format(similarity(i, j), EnvironmentProbe.dgh(-354025613))
                            similarityTable.Rows.Add(pairRow)
                        End If
                    Next
                Next
            Catch ex
                MessageBox.Show(ex.Message)
            Finally
            End Try

            Dim similarityName As String = EnvironmentProbe.dgh(-354026382)
            ' The table travels through an Object variable because BulkCopyValue takes it by
            ' reference; it is assigned back afterwards.
            tableObject = similarityTable : AppUtilities.BulkCopyValue(tableObject, similarityName) : similarityTable = tableObject

            My.Forms.ClusteringForm().ContentPanel().Visible = True : My.Forms.ClusteringForm().ContentPanel().Enabled = True

        End If

        AppUtilities.TabIndex = maxClusters
        ' Column s holds the labels after split s; the extra column receives a copy that the next
        ' split starts from.
        ReDim partitions(docCount, (maxClusters + 1))

        If docCount <= 100 Then
            minSize = Int((docCount * 5) / 100)
        Else
            minSize = 5
        End If
        minSize = 2

        entryTotal = entryCount
        ' This sets the number of seed attempts per split: 10 up to 20000 entries, and 5 above
        ' that.
        If entryTotal < 3000 Then
            iterations = 10
        ElseIf entryTotal >= 3000 AndAlso entryTotal <= 20000 Then
            iterations = 10
        ElseIf entryTotal > 20000 Then
            iterations = 5
        End If

        ' These settings split the largest cluster next, judge attempts by spread, and rebalance
        ' the larger side after each split.
        pickLargest = 1
        criterion = 2
        seedMode = 1

        ReDim centroidSets(maxClusters, maxClusters, termCount)
        ReDim centroids(2, termCount)

        stepCount = 1

        ' The first split targets label 1 with all documents counted as its members.
        splitCluster = 1
        splitSize = docCount

        ReDim clusterScores(maxClusters)
        For i = 1 To maxClusters
            clusterScores(i) = 0
        Next
        ReDim scoreHistory(maxClusters, maxClusters)
        ' Each pass adds one cluster, so at most maxClusters-2 splits run.
        For k = 1 To maxClusters - 2
            RefineAssignments(docCount, termCount, entryCount, rowStart, termIndex, assignments, weights, rowLength, rowOffset, maxClusters, stepCount, partitions, splitCluster, splitSize, minSize, iterations, clusterScores, termMeans, centroids, AppUtilities.NetworkTimeText, termTotals, criterion, seedMode)

            For i = 1 To 2
                For j = 1 To termCount
                    If IsNothing(centroids(i, j)) Then centroids(i, j) = CSng(0)
                Next
            Next
            sumA = 0 : sumB = 0 : stopFlag = 0

            For j = 1 To termCount
                sumA = sumA + centroids(1, j) : sumB = sumB + centroids(2, j)
            Next
            ' Finds the nonzero cluster score with the lowest value and keeps every score in
            ' scoreHistory row stepCount.
            smallest = 999999
            For i = 1 To maxClusters
                If clusterScores(i) <> 0 Then
                    If clusterScores(i) < smallest Then smallest = clusterScores(i) : smallestCluster = i
                    scoreHistory(stepCount, i) = clusterScores(i)
                End If
            Next
            ' The new labels become the current assignments and are copied forward, so the next
            ' split starts from them.
            For i = 1 To docCount
                assignments(i) = partitions(i, stepCount)
                partitions(i, stepCount + 1) = partitions(i, stepCount)
            Next
            ' The two new centroids are stored under the split labels. The whole layer is then
            ' copied to the next step, so untouched clusters keep their centroids.
            For j = 1 To termCount
                centroidSets(stepCount, splitCluster, j) = centroids(1, j) : centroidSets(stepCount, stepCount + 1, j) = centroids(2, j)
            Next
            For i = 1 To maxClusters
                For j = 1 To termCount
                    If IsNothing(centroidSets(stepCount, i, j)) Then centroidSets(stepCount, i, j) = 0
                    centroidSets(stepCount + 1, i, j) = centroidSets(stepCount, i, j)
                Next
            Next
            stepCount = stepCount + 1
            ' Counts members per label from the current assignments; these counts choose the next
            ' cluster to split.
            ReDim clusterSizes(maxClusters)
            For i = 1 To docCount
                For j = 1 To maxClusters
                    If j = assignments(i) Then
                        clusterSizes(j) = clusterSizes(j) + 1
                    End If
                Next
            Next

            If pickLargest = 1 Then
                largest = 0
                For i = 1 To maxClusters
                    If clusterSizes(i) > largest Then largest = clusterSizes(i) : splitCluster = i : splitSize = clusterSizes(i)
                Next
            Else
                splitCluster = smallestCluster
                splitSize = clusterSizes(smallestCluster)
            End If
            ' Stops early when partition column k matches column k-1 for every document, meaning
            ' the last split changed nothing.
            If k >= 2 Then
                unchanged = 0
                For i = 1 To docCount
                    If (partitions(i, k) = partitions(i, (k - 1))) Then unchanged = unchanged + 1
                Next
            End If
            If unchanged = docCount Then Exit For
            If stopFlag = 2 Then
                stepCount = stepCount - 1
                Exit For
            End If
            ' Stops when the next cluster to split is too small to yield two groups above minSize.
            If splitSize <= minSize Then Exit For
        Next
        ' After the loop k is one past the last completed split, so with maxClusters 10 and no
        ' early stop, stepCount is 8.
        stepCount = k - 1

        ReDim sizeMatrix(maxClusters + 1, maxClusters + 1)
        targetTable = EnvironmentProbe.dgh(-354025721)
        AppUtilities.RunConditionalUpdate(targetTable)
        columnList = Nothing
        ' The create statement gets one fragment per step, numbered i+1, so the table has a column
        ' for each cluster count from 2 to stepCount+1.
        columnList = EnvironmentProbe.dgh(-354025698)
        For i = 1 To stepCount - 1
            columnList = columnList & EnvironmentProbe.dgh(-354025688) & Trim(Str(i + 1)) & EnvironmentProbe.dgh(-354025678)
        Next
        columnList = columnList & EnvironmentProbe.dgh(-354025688) & Trim(Str(stepCount + 1)) & EnvironmentProbe.dgh(-354025791)
        partitionTableName = EnvironmentProbe.dgh(-354025721)
        sql = EnvironmentProbe.dgh(-354025770) + partitionTableName + columnList
        AppUtilities.ExecuteNonQuery(sql)
        partitionTable = New DataTable()
        partitionTable.Columns.Add(EnvironmentProbe.dgh(-354025758))
        ' Column suffixes run 2..stepCount+1, matching the cluster count each step produces.
        For i = 2 To stepCount + 1
            partitionTable.Columns.Add(EnvironmentProbe.dgh(-354025749) & Trim(Str(i)))
        Next

        Try
            For i = 1 To docCount
                partitionRow = partitionTable.NewRow()
                partitionRow(EnvironmentProbe.dgh(-354025758)) = i
                For j = 1 To stepCount
                    ' Str adds a leading space to non-negative numbers, so labels are stored as
                    ' text in that form.
                    partitionRow(EnvironmentProbe.dgh(-354025749) & Trim(Str(j + 1))) = Str(partitions(i, j))
                Next
                partitionTable.Rows.Add(partitionRow)
            Next

        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        tableObject = partitionTable : AppUtilities.BulkCopyValue(tableObject, partitionTableName) : partitionTable = tableObject
        partitionTable.Dispose()

        i = 0
        Try
            ' sizeMatrix(step, label) counts members per label at each step; the between-cluster
            ' term weights by it.
            For i = i + 1 To docCount
                For j = 1 To stepCount
                    sizeMatrix(j, partitions(i, j)) = sizeMatrix(j, partitions(i, j)) + 1
                Next
            Next
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ReDim betweenSS(maxClusters)
        ReDim withinSim(maxClusters)
        ReDim ratios(maxClusters + 1)

        i = 0
        Try
            ' withinSim(j) adds each document's dot product with its own cluster's centroid at
            ' step j.
            For i = i + 1 To docCount
                For j = 1 To stepCount
                    docSim = 0
                    For k = rowStart(i) To rowStart(i + 1) - 1
                        docSim = docSim + (weights(k) * centroidSets(j, partitions(i, j), termIndex(k)))
                    Next
                    withinSim(j) = withinSim(j) + docSim
                Next
            Next
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        Try
            For j = 1 To stepCount
                ' Averaging and subtracting from 1 turns the total into a mean dissimilarity to
                ' the own centroid.
                withinSim(j) = withinSim(j) / docCount
                withinSim(j) = 1 - withinSim(j)
            Next
            ' At step i there are i+1 clusters, so groupCount starts at 2 and grows by one each
            ' step. Each centroid's squared distance from the global mean is weighted by its
            ' cluster size.
            groupCount = 2
            For i = 1 To stepCount
                deviation = 0
                For k = 1 To groupCount
                    For j = 1 To termCount
                        deviation = deviation + (((centroidSets(i, k, j) - termMeans(j)) ^ 2) * sizeMatrix(i, k))
                    Next
                    betweenSS(i) = betweenSS(i) + deviation
                Next
                groupCount = groupCount + 1
                betweenSS(i) = betweenSS(i) / docCount
                If betweenSS(i) > maxBetween Then maxBetween = betweenSS(i)
            Next
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        Try
            targetTable = EnvironmentProbe.dgh(-354025732)
            AppUtilities.RunConditionalUpdate(targetTable)
            sql = EnvironmentProbe.dgh(-354025843)
            AppUtilities.ExecuteNonQuery(sql)
            indexTable = New DataTable()
            indexTable.Columns.Add(EnvironmentProbe.dgh(-354025893))
            indexTable.Columns.Add(EnvironmentProbe.dgh(-354025880))
            indexTable.Columns.Add(EnvironmentProbe.dgh(-354025857))
            For i = 1 To stepCount
                ' With c = i+1 clusters, pseudoF = (B/W)*((n-c)/(c-1)), which for n 100 and c 2
                ' multiplies B/W by 98. The second index is (1/c)*(W/B), and ratios(i) is B/(B+W),
                ' the share explained.
                pseudoF = (betweenSS(i) / withinSim(i)) * ((docCount - (i + 1)) / ((i + 1) - 1))
                inverseRatio = (1 / (i + 1)) * (withinSim(i) / betweenSS(i))
                ratios(i) = betweenSS(i) / (betweenSS(i) + withinSim(i))
                ' Three rows are written per step, one per index, each tagged with its cluster
                ' count i+1.
                firstRow = indexTable.NewRow()
                firstRow(EnvironmentProbe.dgh(-354025893)) = EnvironmentProbe.dgh(-354025972)
                firstRow(EnvironmentProbe.dgh(-354025880)) = i + 1 : firstRow(EnvironmentProbe.dgh(-354025857)) = pseudoF

                indexTable.Rows.Add(firstRow)
                secondRow = indexTable.NewRow()
                secondRow(EnvironmentProbe.dgh(-354025893)) = EnvironmentProbe.dgh(-354025948)
                secondRow(EnvironmentProbe.dgh(-354025880)) = i + 1 : secondRow(EnvironmentProbe.dgh(-354025857)) = inverseRatio
                indexTable.Rows.Add(secondRow)
                thirdRow = indexTable.NewRow()
                thirdRow(EnvironmentProbe.dgh(-354025893)) = EnvironmentProbe.dgh(-354025935)
                thirdRow(EnvironmentProbe.dgh(-354025880)) = i + 1 : thirdRow(EnvironmentProbe.dgh(-354025857)) = ratios(i)
                indexTable.Rows.Add(thirdRow)
            Next
            Dim indexName As String = EnvironmentProbe.dgh(-354025732)
            tableObject = indexTable : AppUtilities.BulkCopyValue(tableObject, indexName) : indexTable = tableObject
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        Try
            targetTable = EnvironmentProbe.dgh(-354033216)
            AppUtilities.RunConditionalUpdate(targetTable)
            sql = EnvironmentProbe.dgh(-354033199)
            AppUtilities.ExecuteNonQuery(sql)
            summaryTable = New DataTable()
            summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033322)) : summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033318))
            summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033304)) : summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033294))
            summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033407))
            summaryTable.Columns.Add(EnvironmentProbe.dgh(-354033386))
            ' One summary row per step holds the ratio, the cluster count, the pair of labels
            ' split at that step, and the ratio's change from the previous step.
            For i = 1 To stepCount
                summaryRow = summaryTable.NewRow()
                summaryRow(EnvironmentProbe.dgh(-354033322)) = ratios(i)
                summaryRow(EnvironmentProbe.dgh(-354033318)) = i + 1
                summaryRow(EnvironmentProbe.dgh(-354033304)) = String.Empty
                firstCluster = 0 : secondCluster = 0
                ' The first split always separates labels 1 and 2; later pairs are read back from
                ' the stored partition columns.
                If i = 1 Then firstCluster = 1 : secondCluster = 2 Else ReadBoundaryPair(firstCluster, secondCluster, stepCount, i)
                summaryRow(EnvironmentProbe.dgh(-354033294)) = firstCluster
                summaryRow(EnvironmentProbe.dgh(-354033407)) = secondCluster
                change = 0
                If i > 1 Then change = ratios(i) - ratios(i - 1)
                summaryRow(EnvironmentProbe.dgh(-354033386)) = change
                summaryTable.Rows.Add(summaryRow)
            Next
            Dim summaryName As String = EnvironmentProbe.dgh(-354033216)
            tableObject = summaryTable : AppUtilities.BulkCopyValue(tableObject, summaryName) : summaryTable = tableObject
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        bestK = 0
        maxDiff = 0 : diff = 0

        Try
            For k = 1 To stepCount - 1
                diff = ratios(i + 1) - ratios(i)
                If diff > maxDiff Then maxDiff = diff : bestK = k + 2
            Next
            If bestK = 2 Then bestK = 3
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try
        lastStep = stepCount
        Try
            ' With at most 10 steps, the search walks the ratio gains from the start and keeps
            ' going while each gain is at least the best so far. It stops at the first negative or
            ' smaller gain. For ratios 0.2, 0.3, 0.45 and 0.5, the gains 0.1 and 0.15 raise bestK
            ' to 4, and 0.05 stops the search.
            If stepCount <= 10 Then
                bestGap = 0 : bestK = 0 : position = 0
                For position = 1 To lastStep
                    If position < lastStep Then
                        gap = ratios(position + 1) - ratios(position)
                        If (gap < 0) Then Exit For
                        If gap >= bestGap Then
                            bestGap = gap : bestK = position + 2
                        Else
                            Exit For
                        End If
                    End If
                Next
            ElseIf stepCount > 10 Then
                bestK = 10
                For position = 9 To lastStep
                    If position < lastStep Then
                        gap = ratios(position + 1) - ratios(position)
                        If gap < 0 Then Exit For
                        If ratios(position + 1) - ratios(position) > 0 Then
                            If gap >= bestGap Then
                                bestGap = gap : bestK = position + 2
                            Else
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' The chosen cluster count is embedded in the statement and stored.
        sql = EnvironmentProbe.dgh(-354033383) & CStr(bestK) & EnvironmentProbe.dgh(-354033424)
        AppUtilities.ExecuteNonQuery(sql)
        ' A count below 1 closes the wait dialog, shows a warning and sets EndIndex. Otherwise the
        ' step count and the resulting cluster count are kept in AppUtilities.
        bestK = bestK : If bestK < 1 Then My.Forms.WaitDialog().Close() : MsgBox(AppUtilities.Messages(990) + EnvironmentProbe.dgh(-354033414) + AppUtilities.Messages(762), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533)) : AppUtilities.EndIndex = 69 Else AppUtilities.LastErrorCode = stepCount : AppUtilities.TabIndex = stepCount + 1
    End Sub


    ''' <summary>
    ''' Queries the stored partition table, with its text assembled from fixed fragments around the
    ''' numbers stepIndex and stepIndex+1. The last result row whose two values differ supplies the
    ''' pair; if none differ, both arguments keep the values the caller set.
    ''' </summary>
    Sub ReadBoundaryPair(ByRef firstCluster As Short, ByRef secondCluster As Short, ByRef stepCount As Short, ByRef stepIndex As Short)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354033496) & Trim(Str(stepIndex)) & EnvironmentProbe.dgh(-354033591) & Trim(Str(stepIndex + 1)) & EnvironmentProbe.dgh(-354033555) & Trim(Str(stepIndex)) & EnvironmentProbe.dgh(-354033591) & Trim(Str(stepIndex + 1)) & EnvironmentProbe.dgh(-354033625) & Trim(Str(stepIndex)) & EnvironmentProbe.dgh(-354033591) & Trim(Str(stepIndex + 1))
        Try
            Dim pairTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For row As Integer = 0 To pairTable.Rows.Count - 1

                If pairTable.Rows(row).Item(0) <> pairTable.Rows(row).Item(1) Then
                    firstCluster = pairTable.Rows(row).Item(0)
                    secondCluster = pairTable.Rows(row).Item(1)
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
    End Sub

End Module
