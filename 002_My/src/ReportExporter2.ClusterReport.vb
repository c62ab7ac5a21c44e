' Builds a cluster-analysis report. It runs a series of command texts through AppUtilities and
' reads the results back as DataTables. It then fills fixed-size per-cluster and per-period arrays
' from those tables and from the caller's coordinates matrix. From these it derives normalized
' frequencies, chi-square shares, centroids, between- and within-cluster measures, per-document
' distances to their centroid and, when a cross table is read, an agreement coefficient.
' Everything is written as tab-separated lines to a results file, and the distances are also sent
' to "PosData". Settings on AppUtilities (RedValue, TopMargin, SortColumn, IsAutoSave, FileIndex,
' PageCount) decide which commands run and which report sections appear, so they must be set
' before the call.
Imports System.IO

Partial Module ReportExporter2

    ''' <summary>
    ''' clusterCount is numeric text read with Val and CInt. It is ByRef and is overwritten with
    ''' TabIndex when SortColumn is 2 and IsAutoSave is False, so the caller sees that value.
    ''' coordinates is indexed by document id in its first dimension and by period in its second,
    ''' from 1 up to PageCount + 1. options matters only at the end, where "no tables" resets
    ''' IsAutoSave.
    ''' </summary>
    Public Sub GenerateReport(ByRef options As String, ByRef unused As String, ByRef clusterCount As String, ByRef coordinates As Double(,))
        ' The wait cursor is put back to the default both at the early exit for an empty totals
        ' table and at the normal end.
        Cursor.Current = Cursors.WaitCursor

        Dim summaryTable, clusterTable, totalsTable As DataTable
        Dim summaryRows, summaryColumns As Integer
        Dim totalsRows, totalsColumns As Integer
        Dim wordCounts() As Integer
        Dim idColumns As Integer
        Dim normFreq(,), freqSum(,) As Single
        Dim freqCount(,) As Short
        Dim squareSum As Double
        Dim wordsPerCluster() As Integer
        Dim wordRows As Integer
        Dim formsPerCluster() As Integer
        Dim totalForms As Integer = 0
        Dim centroids(,) As Single
        Dim means() As Single
        Dim clusterError As Double
        Dim eta() As Single
        Dim docCount, docCluster, docId As Integer
        Dim distances() As Single
        Dim clusterTotal, crossRows As Integer
        Dim crossTable(,) As Double
        Dim colSums(), rowSums() As Integer
        Dim totalFreq, observed, expected, association As Double
        Dim strength As String
        Dim hasTable As Short
        Dim totalWords, rowTotal As Integer
        Dim etaSum, ratio As Double
        Dim pointCount As Integer
        Dim totalError, sharedTotal As Double
        Dim periods, columnLimit, sum As Integer
        Dim i, j, k As Integer
        Dim c As Double
        Dim table, columnsTable, pointTable, freqTable, chiTable As DataTable
        Dim row As DataRow

        If AppUtilities.TableExists("/*ANALYSIS OF THE STRUCTURE OF TEXTS*/") Then
            AppUtilities.RunConditionalUpdate("RUN;")
            AppUtilities.CommandText = "PROC FREQ DATA=lettura ORDER=FREQ;"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        '
        If AppUtilities.TableExists("PROC SUMMARY DATA=lettura NWAY MISSING ;") Then
            AppUtilities.RunConditionalUpdate("RUN;")
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353821236)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("PROC SUMMARY DATA=lettura NWAY MISSING ;")
        End If
        '
        AppUtilities.RunConditionalUpdate("/*ANALYSIS OF THE STRUCTURE OF TEXTS*/")
        '
        If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = "PROC MEANS DATA=lettura N NOPRINT ;"
        If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = "PROC MEANS DATA=lettura N MEDIAN NOPRINT ;"
        'mean median 75% 95%
        If AppUtilities.RedValue <> 1 Then
            If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = "PROC MEANS DATA=lettura N MEDIAN P75 P95 NOPRINT ;"
            If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = "PROC MEANS DATA=lettura N MEDIAN MIN MAX NOPRINT ;"
        Else
            AppUtilities.CommandText = "PROC MEANS DATA=lettura N MEDIAN MIN MAX NOPRINT ;"
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
        summaryTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        '
        AppUtilities.RunConditionalUpdate("/*ANALYSIS OF THE STRUCTURE OF TEXTS*/")
        '
        If AppUtilities.SortColumn = 2 Then AppUtilities.FileIndex = AppUtilities.TabIndex
        'bind clusters
        AppUtilities.RunConditionalUpdate("velue")
        ' Builds one SET statement naming every cluster. For FileIndex = 3 it reads "SET punti
        ' cluster1<s> cluster2<s> cluster3<s>;", where <s> is the value returned by
        ' EnvironmentProbe.dgh.
        AppUtilities.CommandText = "SET punti"
        For i = 1 To AppUtilities.FileIndex
            AppUtilities.CommandText = AppUtilities.CommandText & " cluster" & Trim(CStr(i)) & EnvironmentProbe.dgh(-353828159)
        Next
        AppUtilities.CommandText = AppUtilities.CommandText & ";"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        'transform each element to onset of cluster
        clusterTable = New DataTable
        ' The column names built here must match the names looked up in the copy loop below, since
        ' both use the same suffix from EnvironmentProbe.dgh.
        clusterTable.Columns.Add("ID")
        For i = 1 To AppUtilities.FileIndex
            clusterTable.Columns.Add("cluster" & Trim(CStr(i)) & EnvironmentProbe.dgh(-354117844))
        Next

        summaryRows = summaryTable.Rows.Count
        summaryColumns = summaryTable.Columns.Count
        ' Each summary row is copied by position. Column 0 is read by the name "ID", and columns 1
        ' onward map to cluster 1 onward. A summary table with more than FileIndex + 1 columns
        ' would name a cluster column that does not exist, and the assignment would throw.
        For i = 0 To summaryRows - 1
            row = clusterTable.NewRow
            row("ID") = summaryTable.Rows(i)("ID")
            For j = 1 To summaryColumns - 1
                row("cluster" & Trim(CStr(j)) & EnvironmentProbe.dgh(-354117844)) = summaryTable.Rows(i)(j)
            Next
            clusterTable.Rows.Add(row)
        Next
        AppUtilities.BulkCopyValue(clusterTable, "velue")
        '
        AppUtilities.CommandText = "RUN;"
        totalsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        totalsRows = totalsTable.Rows.Count
        totalsColumns = totalsTable.Columns.Count
        '
        If totalsRows < 1 Then
            ' With no totals rows there is nothing to report, so the user is warned and the sub
            ' returns before any array is sized or any file is touched.
            MsgBox(AppUtilities.Messages(759) & " more than " & AppUtilities.Messages(1113), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        '
        AppUtilities.GetColumnCount("velue", AppUtilities.FileIndex)
        AppUtilities.CommandText = "SET puntotot;"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        'calculate total number of words per cluster
        ReDim wordCounts(60)
        ReDim normFreq(60, 60)
        ReDim freqSum(60, 60)
        ReDim freqCount(60, 60)
        If totalsRows > 0 Then
            For i = 1 To 50
                wordCounts(i) = 0
            Next
            ' RedValue 1 reads frequencies from the repertorio data, using the graph-qualified
            ' name when Labels(11) is "symbolic graph". Other modes read from punti1.
            If AppUtilities.RedValue = 1 Then
                If AppUtilities.Labels(11) <> "symbolic graph" Then
                    AppUtilities.CommandText = "PROC FREQ DATA=repertorio ORDER=DATA;"
                Else
                    AppUtilities.CommandText = "PROC FREQ DATA=graph.repertorio ORDER=DATA;"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = "PROC FREQ DATA=punti1 order=data;"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            AppUtilities.CommandText = "TABLES docum / OUT=coda;"
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' ReDim Preserve keeps the counts and widens the upper bound to Rows.Count, which the
            ' one-based fill below needs: with 75 rows, index 75 must exist.
            If table.Rows.Count > 60 Then ReDim Preserve wordCounts(table.Rows.Count)
            ' '''''''''''''''''''''''''''
            ' parse table
            ' ''''''''''''''''''''''''''
            For i = 0 To table.Rows.Count - 1
                ' Counts are stored one-based. Row 0 goes to wordCounts(1), row 1 to
                ' wordCounts(2), and so on, matching the cluster numbering used elsewhere.
                wordCounts(i + 1) = CInt(table.Rows(i)("count"))
            Next

            If AppUtilities.RedValue = 1 Then
                AppUtilities.RunConditionalUpdate("/*ANALYSIS OF THE STRUCTURE OF TEXTS*/")
                AppUtilities.CommandText = "SET coda;"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
                table = AppUtilities.FillDataTable(AppUtilities.FooterText)
                AppUtilities.CommandText = "ID=_n_;"
                columnsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                idColumns = columnsTable.Columns.Count
                AppUtilities.BulkCopyValue(table, "velue")
                AppUtilities.GetColumnCount("velue", AppUtilities.FileIndex)
                AppUtilities.ApplicationTitle = "KEEP ID;"
            End If
            ' The per-cluster counts gathered above are handed over with the "velue" table name.
            ' In RedValue 1 mode, that table was just refilled from coda.
            Statistics.ComputeColumnTotals("velue", wordCounts)

            AppUtilities.CommandText = "RUN;"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "/*Transform each element to onset cluster (sumofeachcluster)*/"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "RUN;"
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            'total occurrence per cluster
            For i = 0 To table.Rows.Count - 1
                ' The row total skips column 0 and the last column. With columns ID, c1, c2, c3,
                ' tot, the count is 5, so j runs 1 to 3 and the values 2, 4 and 1 give tot = 7.
                ' The table must have a "tot" column.
                sum = 0
                For j = 1 To table.Columns.Count - 2
                    sum = sum + table.Rows(i)(j)
                Next
                table.Rows(i)("tot") = sum
            Next
            'transform array into coordinate table
            '
            AppUtilities.CommandText = "DATA arrayofcluster;"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.BulkCopyValue(table, "velue")
            AppUtilities.CommandText = "PROC SORT DATA=avec;"
            pointTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' columnLimit is PageCount + 1, so the sums cover one more period than the later
            ' centroid and report loops read.
            columnLimit = AppUtilities.PageCount + 1
            For i = 1 To AppUtilities.FileIndex
                For j = 1 To columnLimit
                    freqCount(i, j) = 0
                    freqSum(i, j) = 0
                Next
            Next
            ' pointTable column 0 is the document id, used as the coordinates row, and column 2 is
            ' its cluster number. Each period's coordinate is added to that cluster's sum, and its
            ' count is raised by one. freqCount is Short, so CShort throws OverflowException
            ' beyond 32767 points in one cluster.
            For i = 0 To pointTable.Rows.Count - 1
                For j = 1 To columnLimit
                    freqSum(CInt(pointTable.Rows(i)(2)), j) = CSng(freqSum(CInt(pointTable.Rows(i)(2)), j) + coordinates(CInt(pointTable.Rows(i)(0)), j))
                    freqCount(CInt(pointTable.Rows(i)(2)), j) = CShort(freqCount(CInt(pointTable.Rows(i)(2)), j) + 1)
                Next
            Next
            ' Without IsAutoSave, normFreq is built here from the sums and counts. With IsAutoSave
            ' it is loaded further down from the transposed novtr table instead.
            If AppUtilities.IsAutoSave = False Then
                If AppUtilities.SortColumn = 2 Then clusterCount = CStr(AppUtilities.TabIndex)

                AppUtilities.CommandText = "/*Frequency matrix*/"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                '
                AppUtilities.CommandText = "RUN;"
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' The period count defaults to the result's columns minus two. When IsExpanded is
                ' set, it is replaced by PixelCount if positive, otherwise by PageCount.
                periods = table.Columns.Count - 2
                If AppUtilities.IsExpanded = True Then
                    If AppUtilities.PixelCount > 0 Then
                        periods = AppUtilities.PixelCount
                    Else
                        periods = AppUtilities.PageCount
                    End If
                End If
                '
                freqTable = New DataTable
                freqTable.Columns.Add("Clusters")
                freqTable.Columns.Add("Norm.Freq")

                For i = 1 To periods
                    freqTable.Columns.Add("P" & Trim(Str(i)))
                Next
                ' c is a Double loop counter bounded by Val(clusterCount), so it is converted with
                ' CInt wherever it indexes an array.
                For c = 1 To Val(clusterCount)
                    row = freqTable.NewRow
                    row("Clusters") = "Cluster " & LTrim(Str(c))
                    row("Norm.Freq") = EnvironmentProbe.dgh(-353941846)
                    For j = 1 To periods
                        ' The mean coordinate is sum / count; for example, a sum of 1.5 over 3
                        ' points gives 0.5. A cluster with no points in a period gives 0/0 = NaN
                        ' in Single division, which Str renders as "NaN", and the check below
                        ' turns it into 0.
                        normFreq(CInt(c), j) = freqSum(CInt(c), j) / freqCount(CInt(c), j)
                        If Trim(Str(normFreq(CInt(c), j))) = "NaN" Then
                            normFreq(CInt(c), j) = 0
                        End If
                        ' Format "Standard" stores the value as text with two decimals.
                        row("P" & Trim(Str(j))) = Format(normFreq(CInt(c), j), "Standard")
                    Next
                    freqTable.Rows.Add(row)
                Next
                AppUtilities.BulkCopyValue(freqTable, "normalized frequency")
                AppUtilities.CommandText = "/*chichi*/"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "RUN;"
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                '
                chiTable = New DataTable
                chiTable.Columns.Add("Clusters")
                chiTable.Columns.Add("Norm.Freq")

                For i = 1 To periods
                    chiTable.Columns.Add("P" & Trim(Str(i)))
                Next
                For c = 1 To Val(clusterCount)
                    row = chiTable.NewRow
                    row("Clusters") = "Cluster " & LTrim(Str(c))
                    row("Norm.Freq") = EnvironmentProbe.dgh(-353941846)
                    ' Each period's share is its squared mean over the cluster's sum of squares,
                    ' with the sign of the mean kept. Means of -1 and 2 give squareSum = 5, P1 =
                    ' -0.20 and P2 = 0.80. When every mean is zero, squareSum is 0 and the raw
                    ' value is written instead of dividing.
                    squareSum = 0
                    For j = 1 To periods
                        squareSum = (normFreq(CInt(c), j) ^ 2) + squareSum
                    Next
                    For k = 1 To periods
                        If squareSum <> 0 Then
                            If normFreq(CInt(c), k) < 0 Then
                                row("P" & Trim(Str(k))) = CDbl(Format((normFreq(CInt(c), k) ^ 2 / squareSum), "Standard")) * -1
                            Else
                                row("P" & Trim(Str(k))) = Format((normFreq(CInt(c), k) ^ 2 / squareSum), "Standard")
                            End If
                        Else
                            row("P" & Trim(Str(k))) = Format(normFreq(CInt(c), k), "Standard")
                        End If
                    Next
                    chiTable.Rows.Add(row)
                Next
                AppUtilities.BulkCopyValue(chiTable, "contribution to chisquare")
            End If

            '
            'words per cluster
            ReDim wordsPerCluster(CInt(clusterCount))
            ' SortColumn 1 reads word counts from "DATA prova;", and every other value reads them
            ' from the sorted punti6 data.
            If AppUtilities.SortColumn = 1 Then
                AppUtilities.CommandText = "DATA prova;"
            Else
                AppUtilities.CommandText = "PROC SORT DATA=punti6;"
            End If
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            wordRows = table.Rows.Count
            '
            For i = 0 To wordRows - 1
                ' Row i is taken as cluster i + 1, so the rows must come in cluster order. There
                ' can be no more rows than clusters.
                wordsPerCluster(i + 1) = CInt(table.Rows(i)("numword"))
            Next
            'lexical forms per cluster
            '
            ReDim formsPerCluster(CInt(clusterCount))
            ' Lexical forms are counted only outside RedValue 1. Each TopMargin branch sets the
            ' same command for a given SortColumn, so only SortColumn changes the source, cpc or
            ' clupar1.
            If AppUtilities.RedValue <> 1 Then
                If AppUtilities.SortColumn = 1 Then
                    If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = "PROC FREQ DATA=cpc noprint ;"
                    If AppUtilities.TopMargin = 2 Then
                        AppUtilities.CommandText = "PROC FREQ DATA=cpc noprint ;"
                    End If
                    If AppUtilities.TopMargin = 4 Then
                        AppUtilities.CommandText = "PROC FREQ DATA=cpc noprint ;"
                    End If
                Else
                    If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then
                        AppUtilities.CommandText = "PROC FREQ DATA=clupar1 noprint ;"
                    End If
                    If AppUtilities.TopMargin = 2 Then
                        AppUtilities.CommandText = "PROC FREQ DATA=clupar1 noprint ;"
                    End If
                    If AppUtilities.TopMargin = 4 Then
                        AppUtilities.CommandText = "PROC FREQ DATA=clupar1 noprint ;"
                    End If
                End If
                '
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For i = 0 To table.Rows.Count - 1
                    ' Column 0 is the cluster number and column 1 its form count. A repeated
                    ' cluster number overwrites formsPerCluster, but both counts are still added
                    ' to totalForms.
                    formsPerCluster(CInt(table.Rows(i)(0))) = CInt(table.Rows(i)(1))
                    totalForms = totalForms + formsPerCluster(CInt(table.Rows(i)(0)))
                Next
            End If
            'transfer into 2D array for calculations
            ReDim centroids(CInt(clusterCount), AppUtilities.PageCount)
            ReDim means(AppUtilities.PageCount)
            '
            If AppUtilities.IsAutoSave = True Then
                ' With IsAutoSave, transposed row i becomes cluster i + 1. Columns 2 to PageCount
                ' + 1 become periods 1 to PageCount, and the first two columns are skipped.
                AppUtilities.CommandText = "PROC TRANSPOSE DATA=novs OUT=novtr;"
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For i = 0 To table.Rows.Count - 1
                    For j = 2 To AppUtilities.PageCount + 1
                        normFreq(i + 1, j - 1) = CSng(table.Rows(i)(j))
                    Next
                Next
            End If
            '
            For c = 1 To Val(clusterCount)
                For j = 1 To AppUtilities.PageCount
                    ' Each centroid is the cluster's mean coordinate per period, taken from
                    ' normFreq.
                    centroids(CInt(c), j) = normFreq(CInt(c), j)
                Next
            Next
            'calculate means per variable
            For j = 1 To AppUtilities.PageCount
                For c = 1 To Val(clusterCount)
                    means(j) = means(j) + centroids(CInt(c), j)
                Next
                means(j) = CSng(means(j) / Val(clusterCount))
            Next
            'calculate MSB Mean square between
            totalError = 0
            ' Each cluster adds its squared distances from the overall means, weighted by its word
            ' count. A cluster with 10 words sitting 0.3 from the mean in one period adds 0.09 ×
            ' 10 = 0.9. The total is later divided by the document count.
            For c = 1 To Val(clusterCount)
                clusterError = 0
                For j = 1 To AppUtilities.PageCount
                    clusterError = clusterError + (centroids(CInt(c), j) - means(j)) ^ 2 * wordsPerCluster(CInt(c))
                Next
                totalError = totalError + clusterError
            Next
            'eta square per cluster eta2
            '
            ReDim eta(CInt(clusterCount))
            AppUtilities.CommandText = "PROC SORT DATA=avec;"
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            docCount = table.Rows.Count
            ReDim distances(docCount)
            '
            For i = 1 To docCount
                ' The cluster number is read as text and passed through Val, so surrounding blanks
                ' and trailing non-digits do not stop the conversion.
                docCluster = CInt(Val(Trim(CStr(table.Rows(i - 1)(2)))))
                docId = CInt(table.Rows(i - 1)(0))
                For j = 1 To AppUtilities.PageCount
                    ' For each document, the squared gaps to its cluster centroid feed two sums.
                    ' eta collects them per cluster, and distances keeps them per document.
                    ' Coordinates (1, 2) against a centroid at (0, 0) give 5, and the square root
                    ' below makes the distance 2.24.
                    eta(docCluster) = CSng(eta(docCluster) + ((coordinates(docId, j) - centroids(docCluster, j)) ^ 2))
                    distances(i) = CSng(distances(i) + ((coordinates(docId, j) - centroids(docCluster, j)) ^ 2))
                Next
                distances(i) = CSng(Math.Sqrt(distances(i)))
            Next

            sharedTotal = 0
            For i = 1 To CInt(Val(clusterCount))
                ' Each cluster's sum is divided by the total document count, not by that cluster's
                ' own size. sharedTotal is the sum of these shares.
                eta(i) = eta(i) / docCount
                sharedTotal = sharedTotal + eta(i)
            Next

            ' The between-cluster sum is scaled by the same document count, so it is comparable
            ' with sharedTotal in the ratio printed later.
            totalError = totalError / docCount
            '
            clusterTotal = CInt(Val(clusterCount))
            '
            If AppUtilities.SortColumn = 0 Or AppUtilities.IsAutoSave = True Then
                '
                ReDim crossTable(AppUtilities.FileIndex, AppUtilities.FileIndex)
                AppUtilities.CommandText = "SELECT * FROM word_1;"
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                crossRows = table.Rows.Count
                For i = 0 To crossRows - 1
                    ' word_1 rows give a row cluster in column 0, a column cluster in column 1 and
                    ' a count in column 2. Both indices must lie within 0..FileIndex.
                    crossTable(CInt(table.Rows(i)(0)), CInt(table.Rows(i)(1))) = CDbl(table.Rows(i)(2))
                Next
                '
                ReDim colSums(AppUtilities.FileIndex)
                ReDim rowSums(AppUtilities.FileIndex)
                ' Row and column totals are kept as Integer, so CInt rounds the running sum at
                ' each step.
                For i = 1 To AppUtilities.FileIndex
                    For j = 1 To AppUtilities.FileIndex
                        rowSums(i) = CInt(rowSums(i) + crossTable(i, j))
                        colSums(i) = CInt(colSums(i) + crossTable(j, i))
                    Next
                Next
                For i = 1 To AppUtilities.FileIndex
                    totalFreq = totalFreq + rowSums(i)
                Next
                For i = 1 To AppUtilities.FileIndex
                    observed = observed + crossTable(i, i)
                Next
                ' These steps compute Cohen's kappa. Diagonal agreement over the total is compared
                ' with the agreement expected from the margins. For the table [[40,10],[5,45]],
                ' the total is 100 and observed agreement is 0.85. Rows of 50 and 50 with columns
                ' of 45 and 55 give expected agreement 0.50, so kappa is 0.35 / 0.50 = 0.70.
                observed = observed / totalFreq
                For i = 1 To AppUtilities.FileIndex
                    expected = expected + (rowSums(i) * colSums(i))
                Next
                expected = (expected / (totalFreq ^ 2))
                association = (observed - expected) / (1 - expected)
            End If

            ' ''''''''''''''''''''''''''''''''''
            '  RIPORTO TUTTI I RISULTATI
            ' ''''''''''''''''''''''''''''''''''
            '
            Dim resultsName As String = "RISULTATI"
            ' The report path joins NetworkTimeText, a folder part from EnvironmentProbe.dgh,
            ' "RISULTATI" and a file-name part from the same source.
            Dim domain As String = AppUtilities.DomainName
            Dim fileName As String = resultsName & EnvironmentProbe.dgh(-354110465)
            Dim reportPath As String = AppUtilities.NetworkTimeText & EnvironmentProbe.dgh(-354261701) & fileName
            '
            If Directory.Exists(AppUtilities.NetworkTimeText & EnvironmentProbe.dgh(-353599204)) = False Then
                Directory.CreateDirectory(AppUtilities.NetworkTimeText & EnvironmentProbe.dgh(-353599204))
            End If
            '
            AppUtilities.DeleteFileIfExists((reportPath))
            '
            Using writer As New StreamWriter(reportPath, True)
                writer.WriteLine(". ")
                writer.WriteLine(EnvironmentProbe.dgh(-353826202))
                writer.WriteLine(EnvironmentProbe.dgh(-353982668) & domain & EnvironmentProbe.dgh(-353826278))
                writer.WriteLine(". ")

                If AppUtilities.SortColumn = 0 Or AppUtilities.IsAutoSave = True Then
                    writer.WriteLine("BETWEEN-CLUSTER CHISQUARE ANALYSIS")
                    writer.WriteLine(". ")
                    writer.WriteLine(". ")
                    writer.WriteLine(". ")
                    writer.WriteLine("CLUSTERS" & vbTab)
                    For i = 1 To AppUtilities.FileIndex
                        writer.WriteLine("CLUSTER" & vbTab & Str(i) & vbTab & vbTab)
                    Next
                    writer.WriteLine(vbTab & vbTab & vbTab)
                    writer.WriteLine(". ")
                    For i = 1 To AppUtilities.FileIndex
                        writer.WriteLine("CLUSTER" & vbTab & Str(i) & vbTab & vbTab)
                        For j = 1 To AppUtilities.FileIndex
                            writer.WriteLine(vbTab & vbTab & Str(crossTable(i, j)) & ". ")
                        Next
                        writer.WriteLine(vbTab & vbTab & Str(rowSums(i)) & ". ")
                        writer.WriteLine(". ")
                    Next
                    writer.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                    writer.WriteLine("SUM" & vbTab & vbTab)
                    For i = 1 To AppUtilities.FileIndex
                        writer.WriteLine(vbTab & vbTab & Str(colSums(i)) & ". ")
                    Next
                    writer.WriteLine(vbTab & vbTab & Str(totalFreq) & ". ")
                    writer.WriteLine(". ")
                    ' The bands are: below 0.2 negligible; 0.2 to 0.4 moderate; up to 0.6
                    ' substantial; up to 0.8 strong; above that very strong. The worked 0.70 is
                    ' therefore "strong". A NaN value fails every test and leaves strength empty.
                    If association < 0.2 Then
                        strength = "negligible"
                    Else
                        If association >= 0.2 AndAlso association <= 0.4 Then
                            strength = "moderate"
                        Else
                            If association > 0.4 AndAlso association <= 0.6 Then
                                strength = "substantial"
                            Else
                                If association > 0.6 AndAlso association <= 0.8 Then
                                    strength = "strong"
                                Else
                                    If association > 0.8 Then
                                        strength = "very strong"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    writer.WriteLine(". ")
                    writer.WriteLine(". ")
                    writer.WriteLine("Cluster association measure" & vbTab & Format(association, "0.00"))
                    writer.WriteLine("Association strength" & vbTab & strength & vbTab & "range from 0 to 1")
                    writer.WriteLine(". ")
                End If

                ' RedValue 2 reports lexical forms, and the other modes report words. totalFreq is
                ' printed only under SortColumn 0, which guarantees that the cross-table branch
                ' filled it.
                If AppUtilities.RedValue = 2 Then
                    If AppUtilities.SortColumn = 0 Then
                        writer.WriteLine("Sum of freq. within clusters" & vbTab & Str(totalFreq))
                        writer.WriteLine(". ")
                    End If
                    writer.WriteLine("Number of clusters" & vbTab & Str(clusterTotal))
                    writer.WriteLine(". ")
                    writer.WriteLine("Total number of lexical forms" & vbTab & Str(totalForms))
                Else
                    If AppUtilities.SortColumn = 0 Then
                        writer.WriteLine("Total number of words" & vbTab & Str(totalFreq))
                        writer.WriteLine(". ")
                    End If
                    writer.WriteLine("Number of clusters" & vbTab & Str(clusterTotal))
                    writer.WriteLine(". ")
                End If
                '
                writer.WriteLine(". ")
                If AppUtilities.RedValue = 2 Then
                    writer.WriteLine("Summary table of clusters")
                Else
                    writer.WriteLine("Summary table of clusters")
                End If
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                '
                If AppUtilities.IsCollapsed = True Then
                    AppUtilities.CommandText = "select count(*) from punti;"
                    table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    totalForms = CInt(table.Rows(0)(0))
                End If

                ' Each cluster's share is its count over the total times 100. For example, 30
                ' forms out of 120 print as 25.00%. RedValue 2 uses form counts over totalForms,
                ' and the other modes use word counts over docCount.
                For i = 1 To clusterTotal
                    If AppUtilities.RedValue = 2 Then
                        writer.WriteLine("C" & Str(i) & vbTab & vbTab & vbTab & Str(formsPerCluster(i)) & vbTab & vbTab & vbTab & Format(((formsPerCluster(i) / totalForms) * 100), "0.00") & "%" & vbTab & vbTab & vbTab)
                    Else
                        writer.WriteLine("C" & Str(i) & vbTab & vbTab & vbTab & Str(wordsPerCluster(i)) & vbTab & vbTab & vbTab & Format(((wordsPerCluster(i) / docCount) * 100), "0.00") & "%" & vbTab & vbTab & vbTab)
                    End If
                Next
                If AppUtilities.RedValue = 2 Then
                    writer.WriteLine("Total" & vbTab & vbTab & vbTab & Str(totalForms) & vbTab & vbTab & vbTab & Format(100, "0.00") & "%" & vbTab & vbTab & vbTab)
                Else
                    writer.WriteLine("Total" & vbTab & vbTab & vbTab & Str(docCount) & vbTab & vbTab & vbTab & Format(100, "0.00") & "%" & vbTab & vbTab & vbTab)
                End If
                '
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                '
                'calculate total freq
                hasTable = 0
                ' The per-form table is printed only when velue exists, the word total exceeds one
                ' and the mode is not collapsed.
                If AppUtilities.TableExists("velue") Then hasTable = 1
                '
                AppUtilities.CommandText = "tnw"
                AppUtilities.FileSizeBytes = 0
                ' FileSizeBytes is reset to 0, passed to CountRows, and its value afterwards is
                ' taken as the word total.
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                totalWords = CInt(AppUtilities.FileSizeBytes)
                '
                If hasTable = 1 And totalWords > 1 And AppUtilities.IsCollapsed = False Then
                    writer.WriteLine("LEXICAL FORMS PER CLUSTER (%)")
                    AppUtilities.CommandText = "frequence cluster et mots"
                    table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    writer.WriteLine(". ")
                    writer.WriteLine(". ")
                    writer.WriteLine("Lexical form" & vbTab & vbTab & vbTab & vbTab)
                    For i = 1 To clusterTotal
                        writer.WriteLine("CLUSTER" & vbTab & Str(i) & vbTab & vbTab)
                    Next
                    writer.WriteLine(". ")
                    ' Column 0 holds the form, and columns 1 to clusterTotal hold its counts per
                    ' cluster. Each count is shown as a percentage of the row total: counts of 3
                    ' and 1 print as 75.00 and 25.00.
                    For i = 0 To table.Rows.Count - 1
                        writer.WriteLine("" + table.Rows(i)(0) + (vbTab & vbTab))
                        '
                        rowTotal = 0
                        For j = 1 To clusterTotal
                            rowTotal = rowTotal + table.Rows(i)(j)
                        Next

                        For j = 1 To clusterTotal
                            writer.WriteLine(vbTab & vbTab & Format(((table.Rows(i)(j)) / rowTotal) * 100, "0.00") & ". ")
                        Next
                        writer.WriteLine(". ")
                    Next
                    writer.WriteLine(". ")
                    writer.WriteLine(". ")
                End If
                'residual
                writer.WriteLine("Between-cluster variance (MSB)")
                writer.WriteLine(Format(totalError, "Standard"))
                writer.WriteLine(". ")
                writer.WriteLine("Total error (MSW)")
                writer.WriteLine(Format(sharedTotal, "Standard"))
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                etaSum = 0
                For i = 1 To clusterTotal
                    writer.WriteLine("C" & Str(i) & vbTab & vbTab & vbTab & Format(eta(i), "Standard") & vbTab & vbTab)
                    etaSum = etaSum + eta(i)
                Next
                '
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine("Between variance/Total variance")
                '
                ratio = totalError / (totalError + sharedTotal)
                writer.WriteLine(Format(ratio, "Standard"))
                writer.WriteLine(". ")
                writer.WriteLine("Central values")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                ' Central values are printed before the scaling below, which rewrites normFreq in
                ' place. Changing this order would print the scaled values twice.
                For i = 1 To clusterTotal
                    writer.WriteLine(". ")
                    writer.WriteLine("C" & Str(i))
                    For j = 1 To AppUtilities.PageCount
                        writer.WriteLine(vbTab & vbTab & vbTab & Format(normFreq(i, j), "Standard") & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                    Next
                    writer.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ". ")
                Next
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")

                pointCount = pointTable.Rows.Count
                ' Each mean is scaled by sqrt(n × (N - 1) / (N - n)), where n is the cluster's
                ' point count in that period and N is all points. With n = 10 and N = 100 the
                ' factor is sqrt(11) ≈ 3.32, so 0.5 becomes 1.66. With IsAutoSave, the values are
                ' printed unscaled.
                If AppUtilities.IsAutoSave = False Then
                    'normalized matrix
                    For c = 1 To Val(clusterCount)
                        For j = 1 To AppUtilities.PageCount
                            normFreq(CInt(c), j) = CSng(normFreq(CInt(c), j) * (Math.Sqrt(freqCount(CInt(c), j) * ((pointCount - 1) / (pointCount - freqCount(CInt(c), j))))))
                        Next
                    Next
                End If
                'print central values
                writer.WriteLine("Z-Scores of central values")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                For i = 1 To clusterTotal
                    writer.WriteLine(". ")
                    writer.WriteLine("C" & Str(i))
                    For j = 1 To AppUtilities.PageCount
                        writer.WriteLine(vbTab & vbTab & vbTab & Format(normFreq(i, j), "Standard") & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                    Next
                    writer.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ". ")
                Next
                '
                AppUtilities.RunConditionalUpdate("PosData")
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353832012)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' The weight table pairs each document ID with its distance to its centroid and is
                ' bulk-copied to PosData after the listing.
                Dim weightTable As DataTable = New DataTable
                weightTable.Columns.Add("ID")
                weightTable.Columns.Add("Weight")
                '
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                '
                AppUtilities.CommandText = "clus1"
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                writer.WriteLine(EnvironmentProbe.dgh(-353832142))
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(EnvironmentProbe.dgh(-353832208))
                writer.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                ' Row i of clus1 is paired with distances(i + 1), which came from row i of avec.
                ' Both results must list documents in the same order, and clus1 needs at least
                ' docCount rows. Column 1 supplies the ID and column 2 the cluster.
                For i = 0 To docCount - 1
                    writer.WriteLine("" & Str(i + 1) & EnvironmentProbe.dgh(-353502422) & Trim(CStr(table.Rows(i)(1))) & EnvironmentProbe.dgh(-353502405) & Str(Val(Trim(CStr(table.Rows(i)(2))))) & EnvironmentProbe.dgh(-353502489) & Format(distances(i + 1), "Standard") & EnvironmentProbe.dgh(-354112579))
                    writer.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                    row = weightTable.NewRow
                    row("ID") = Trim(CStr(table.Rows(i)(1)))
                    row("Weight") = distances(i + 1)
                    weightTable.Rows.Add(row)
                Next
                AppUtilities.BulkCopyValue(weightTable, "PosData")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(". ")
                writer.WriteLine(EnvironmentProbe.dgh(-354113626))
                FileClose(3)
            End Using
        End If
        '
        If options = "no tables" Then
            AppUtilities.IsAutoSave = False
        End If

        Cursor.Current = Cursors.Default
    End Sub
    '

End Module
