Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and shows the word map on PrimaryChart from database tables and form state, in three
    ''' stages. First it makes sure the stored word rows exist: it fills a table from a query or
    ''' from `_dataSeries` and bulk-copies it, or it re-ranks rows already stored. It then reads up
    ''' to 500 points into 1-based arrays and plots them. When HoverIndex is 3 and there are at
    ''' least 20 terms, it turns a co-occurrence matrix into packed pairwise distances for
    ''' HierarchicalClustering.Cluster and stores a 12-colour palette; each point is then coloured
    ''' either from a colour query or by the signs of its coordinates. Link annotations, menus,
    ''' titles, axis margins and an optional summary follow, with branches steered by shared
    ''' AppUtilities fields such as GreenValue, BlueValue, IsStopped and Labels, and _pointLabels,
    ''' _annotationTexts, _pointCount and _annotationIndex are left filled for the rest of the form.
    ''' </summary>
    Public Sub InitializeChart2()
        IsReady = False
        Dim xValues As Double()
        Dim yValues As Double()
        Dim tableName As String
        Dim labels As String()
        Dim termCount As Integer
        Dim linkTable As DataTable
        Dim rowCount As Integer
        Dim reds As Short()
        Dim greens As Short()
        Dim blues As Short()
        Dim colorTable As DataTable
        Dim dictionaryTable As DataTable
        Dim tableFound As Byte
        Dim clusterReady As Boolean
        Dim paletteTable As DataTable
        Dim sizes As Double()
        Dim pointsTable As DataTable
        Dim exportTable As DataTable
        Dim orderTable As DataTable
        Dim exportRow As DataRow
        Dim sourceTable As DataTable
        Dim dictionaryRow As DataRow
        Dim wordRow As DataRow
        Dim paletteRow As DataRow
        Dim menuTitle As String
        Dim menuText1 As String
        Dim menuText2 As String
        Dim menuText3 As String
        Dim menuText4 As String
        Dim labelRed As Short
        Dim labelGreen As Short
        Dim labelBlue As Short
        Dim textRed As Short
        Dim textGreen As Short
        Dim textBlue As Short
        Dim minSize As Single
        Dim similarity As Double(,)
        Dim maxSize As Single
        Dim wordTable As DataTable
        Dim orderRow As DataRow
        Dim frequencies As Integer()
        Dim matrixTable As DataTable
        Dim rowStart As Single
        Dim pairIndex As Single
        Dim maxValue As Single
        Dim pageSuffix As String
        Dim chartTableFound As Byte
        Dim hasColors As Boolean
        Dim sortedTable As DataTable
        Dim cooccurrences As Long(,)
        Dim frequencyTable As DataTable
        Dim clusterCount As Integer
        Dim secondMenuText As Object
        Dim fontSize As Single
        Dim thirdMenuText As Object
        Dim firstMenuText As String
        Dim word As String
        Dim wordListTable As DataTable
        Dim pairCount As Single
        Dim distances As Double()
        Dim linkCount As Integer
        Dim fourthMenuText As Object
        Dim fifthMenuText As Object
        Dim infoTable As DataTable
        Dim titleSuffix As Object
        Dim plotStyle As Short
        ' Labels(7) is replaced before any branch below reads it, so when GreenValue is not 1
        ' every later comparison of Labels(7) sees this text.
        If Not (AppUtilities.GreenValue = 1) Then
            AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354030486)
        End If
        ' chartTableFound is a 0/1 flag. A value of 0 sends control into the branch that builds
        ' and loads rows, and 1 sends it into the branch that reorders rows already stored.
        chartTableFound = 0
        tableName = EnvironmentProbe.GetText(-354060321)
        If AppUtilities.TableExists(tableName) Then
            chartTableFound = 1
        End If
        If chartTableFound = 0 Then
            If AppUtilities.GreenValue = 1 Then
                AppUtilities.OutputPath = EnvironmentProbe.GetText(-354051408)
                pageSuffix = EnvironmentProbe.GetText(-354051515)
            Else
                ' Val keeps the leading number of the trimmed box text, so "12" and "12abc" both
                ' add 12 and a non-numeric entry adds 0. Both values are spliced into the query
                ' used when IsStopped is False and GreenValue is not 1.
                AppUtilities.OutputPath = EnvironmentProbe.GetText(-354028178) & Val(Trim(ColumnBox.Text))
                pageSuffix = EnvironmentProbe.GetText(-354028178) & Val(Trim(PageSizeBox.Text))
            End If
            tableName = EnvironmentProbe.GetText(-354041315)
            ' RunConditionalUpdate is given the name of the table that the bulk copy further down
            ' loads, so it runs before those rows are written.
            AppUtilities.RunConditionalUpdate(tableName)
            tableFound = 0
            tableName = EnvironmentProbe.GetText(-354041672)
            If AppUtilities.TableExists(tableName) Then
                tableFound = 1
            End If
            ' When the table checked above is missing, a statement is run and a four-column
            ' in-memory table is built, then bulk-copied into the table named before; each row
            ' added here becomes one stored row.
            If Not (tableFound = 1) Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354096266)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                dictionaryTable = New DataTable
                dictionaryTable.Columns.Add(EnvironmentProbe.GetText(-354028207))
                dictionaryTable.Columns.Add(EnvironmentProbe.GetText(-354029726))
                dictionaryTable.Columns.Add(EnvironmentProbe.GetText(-354051408))
                dictionaryTable.Columns.Add(EnvironmentProbe.GetText(-354051515))
                ' Two sources fill the four columns. While IsStopped is False, the columns of a
                ' query result are copied by position; while it is True, the rows come from
                ' _dataSeries with their words taken from a second query.
                If Not AppUtilities.IsStopped Then
                    If AppUtilities.GreenValue = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354096417)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354096553) & AppUtilities.OutputPath & EnvironmentProbe.GetText(-354096610) & pageSuffix & EnvironmentProbe.GetText(-354096592)
                    End If
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The copy is positional, so the query must return at least four columns in
                    ' this order. An empty result leaves the in-memory table empty, and the bulk
                    ' copy then loads no rows.
                    For _rowIndex = 0 To sourceTable.Rows.Count - 1
                        dictionaryRow = dictionaryTable.NewRow
                        dictionaryRow(EnvironmentProbe.GetText(-354028207)) = sourceTable.Rows(_rowIndex)(0)
                        dictionaryRow(EnvironmentProbe.GetText(-354029726)) = sourceTable.Rows(_rowIndex)(1)
                        dictionaryRow(EnvironmentProbe.GetText(-354051408)) = sourceTable.Rows(_rowIndex)(2)
                        dictionaryRow(EnvironmentProbe.GetText(-354051515)) = sourceTable.Rows(_rowIndex)(3)
                        dictionaryTable.Rows.Add(dictionaryRow)
                    Next
                Else
                    ' LevelIndex 4 picks one word query, and any other value picks the other.
                    If AppUtilities.LevelIndex = 4 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095744)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095802)
                    End If
                    wordListTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' wordListTable is indexed with the same counter as _dataSeries, so it needs
                    ' at least as many rows; a shorter table throws here, and no handler in this
                    ' method catches it. Each _dataSeries entry must hold at least two values,
                    ' read as its first and second items.
                    For _rowIndex = 0 To _dataSeries.Length - 1
                        wordRow = dictionaryTable.NewRow
                        wordRow(EnvironmentProbe.GetText(-354028207)) = EnvironmentProbe.GetText(-354095752)
                        wordRow(EnvironmentProbe.GetText(-354029726)) = UCase(wordListTable.Rows(_rowIndex)(0))
                        wordRow(EnvironmentProbe.GetText(-354051408)) = _dataSeries(_rowIndex)(0)
                        wordRow(EnvironmentProbe.GetText(-354051515)) = _dataSeries(_rowIndex)(1)
                        dictionaryTable.Rows.Add(wordRow)
                    Next
                End If
                ' Both sources end here, so the stored table receives exactly the rows collected
                ' above.
                AppUtilities.BulkCopyValue(dictionaryTable, EnvironmentProbe.GetText(-354041315))
                tableFound = 0
                tableName = EnvironmentProbe.GetText(-354068902)
                If AppUtilities.TableExists(tableName) Then
                    tableFound = 1
                End If
                ' When the table checked here exists, one statement is run per word it returns,
                ' with the upper-cased word spliced between two fixed strings; an empty result
                ' runs none.
                If tableFound = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354095869)
                    wordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    If wordTable.Rows.Count >= 1 Then
                        For _rowIndex = 0 To wordTable.Rows.Count - 1
                            word = UCase(wordTable.Rows(_rowIndex)(0))
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354095908) & UCase(word) & EnvironmentProbe.GetText(-354095969)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Next
                    End If
                End If
                ' After the per-word statements, the table named here goes through
                ' RunConditionalUpdate and a closing statement runs.
                tableName = EnvironmentProbe.GetText(-354060321)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354095961)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                ' When the table checked above already exists, LoadGridRows runs only if the table
                ' named here is missing, and the same statement as in the re-rank branch runs
                ' either way.
                tableName = EnvironmentProbe.GetText(-354060321)
                If Not AppUtilities.TableExists(tableName) Then
                    LoadGridRows()
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354096038)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Else
            ' From here the chart table already exists, and work is done only if the table checked
            ' next exists too.
            tableFound = 0
            tableName = EnvironmentProbe.GetText(-354041672)
            If AppUtilities.TableExists(tableName) Then
                tableFound = 1
            End If
            If tableFound = 1 Then
                tableName = EnvironmentProbe.GetText(-354041315)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354096038)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' The re-rank below runs only when this further table exists.
                tableName = EnvironmentProbe.GetText(-354068587)
                If AppUtilities.TableExists(tableName) Then
                    tableName = EnvironmentProbe.GetText(-354095150)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354095121)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ' Any failure in the re-rank shows its message, and drawing carries on with
                    ' whatever the tables hold.
                    Try
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095203)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        orderTable = New DataTable
                        orderTable.Columns.Add(EnvironmentProbe.GetText(-354054006))
                        orderTable.Columns.Add(EnvironmentProbe.GetText(-354095260))
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095255)
                        sortedTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' Each value from column 0 of the sorted query is paired with its 1-based
                        ' position, so rows "B" then "A" become (B, 1) and (A, 2). The order of
                        ' the query alone fixes the ranks.
                        For _rowIndex = 0 To sortedTable.Rows.Count - 1
                            orderRow = orderTable.NewRow
                            orderRow(EnvironmentProbe.GetText(-354054006)) = sortedTable.Rows(_rowIndex)(0)
                            orderRow(EnvironmentProbe.GetText(-354095260)) = _rowIndex + 1
                            orderTable.Rows.Add(orderRow)
                        Next
                        ' The ranks are bulk-copied into the table that went through
                        ' RunConditionalUpdate before the Try, and the three statements that
                        ' follow run only after the copy has finished.
                        AppUtilities.BulkCopyValue(orderTable, EnvironmentProbe.GetText(-354095150))
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095333)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354095535)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354102805)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        tableName = EnvironmentProbe.GetText(-354095150)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        End If
        ' The point arrays hold indices 0 to 500 and are used from 1, so at most 500 points fit,
        ' and index 0 keeps its default.
        ReDim xValues(500)
        ReDim yValues(500)
        ReDim labels(500)
        ReDim sizes(500)
        ' Clearing 501 elements needs _pointLabels to be at least that long. Labels from an
        ' earlier call are wiped before new ones go in.
        Array.Clear(_pointLabels, 0, 501)
        Try
            ' BlueValue 0 picks one point query, and any other value picks the other. Both results
            ' are read the same way: column 1 is the label, columns 2 and 3 are the coordinates
            ' and column 4 is the size.
            If AppUtilities.BlueValue = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354103025)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354103217)
            End If
            pointsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = pointsTable.Rows.Count
            AppUtilities.TabIndex = CShort(rowCount)
            maxValue = -999999
            For _rowIndex = 0 To rowCount - 1
                If pointsTable.Rows(_rowIndex)(4) > maxValue Then
                    maxValue = pointsTable.Rows(_rowIndex)(4)
                End If
            Next
            ' Row r - 1 of the table fills slot r, so the first point lands at index 1, matching
            ' the 1-based loops used for the rest of the method.
            For _rowIndex = 1 To rowCount
                labels(_rowIndex) = UCase(pointsTable.Rows(_rowIndex - 1)(1))
                _pointLabels(_rowIndex) = labels(_rowIndex)
                xValues(_rowIndex) = pointsTable.Rows(_rowIndex - 1)(2)
                yValues(_rowIndex) = pointsTable.Rows(_rowIndex - 1)(3)
                ' The quadrant tests below use strict > 0 and < 0, so a coordinate of exactly 0
                ' would match none of them and get no colour or label text. Replacing it with
                ' 0.001 moves it to the positive side.
                If xValues(_rowIndex) = 0 Then
                    xValues(_rowIndex) = 0.001
                End If
                If yValues(_rowIndex) = 0 Then
                    yValues(_rowIndex) = 0.001
                End If
                ' Sizes are scaled by 100, so a stored 0.25 becomes 25. The summary export further
                ' down divides by 100 to give 0.25 back.
                sizes(_rowIndex) = pointsTable.Rows(_rowIndex - 1)(4) * 100
                textRed = 0
                textGreen = 0
                textBlue = 0
            Next
        Catch ex As Exception
            ' A failure while reading points is shown and not rethrown. rowCount keeps the value
            ' it already had, which is 0 when the query itself failed, so in that case no points
            ' are plotted.
            MessageBox.Show(ex.Message)
        End Try
        plotStyle = 1
        ' IsStopped forces GreenValue to 1 here, and that value later decides the link
        ' annotations, the extra menu entries and the titles.
        If AppUtilities.IsStopped Then
            AppUtilities.GreenValue = 1
        End If
        _pointCount = rowCount
        If FormatBox.Text <> Trim(UCase(AppUtilities.Messages(21))) Then
            Mode = EnvironmentProbe.GetText(-354097084)
        Else
            Mode = EnvironmentProbe.GetText(-354102294)
        End If
        ' The chart control is reinitialised and reset before ApplyStyleSetting and PlotPoints.
        ' The style and data set after this are therefore applied to a reset control rather than
        ' on top of what an earlier call left.
        PrimaryChart.PeFunction.Reinitialize()
        PrimaryChart.PeFunction.ReinitializeResetImage()
        PrimaryChart.PeFunction.Reset()
        PrimaryChart.PeUserInterface.Dialog.Modal = False
        AppUtilities.ApplyStyleSetting(PrimaryChart)
        Mode = EnvironmentProbe.GetText(-354097084)
        ChartHelpers.PlotPoints(PrimaryChart, labels, xValues, yValues, sizes, _pointCount, plotStyle, Mode)
        PrimaryChart.PeColor.QuickStyle = CType(3, QuickStyle)
        ' The size range is seeded with -9999 and 9999 so that the first point replaces both. With
        ' no points the seeds stay, and the font-size loop that uses them does not run.
        maxSize = -9999
        minSize = 9999
        For _rowIndex = 1 To rowCount
            If sizes(_rowIndex) > maxSize Then
                maxSize = sizes(_rowIndex)
            End If
            If sizes(_rowIndex) < minSize Then
                minSize = sizes(_rowIndex)
            End If
        Next

        ' Rnd with a negative argument followed by Randomize with a number restarts the Visual
        ' Basic random sequence, so any Rnd calls after this return the same numbers on each run.
        Rnd(-1)
        Randomize(0)
        ' _annotationTexts is sized 0 to rowCount and filled from index 1, one entry per point.
        ReDim _annotationTexts(rowCount)
        clusterReady = False
        ' Clustering and the palette are considered only when HoverIndex is 3. For any other value
        ' clusterReady stays False, and the fallback colouring is used.
        If AppUtilities.HoverIndex = 3 Then
            If AppUtilities.GreenValue = 1 And AppUtilities.BlueValue = 1 And AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354102279)
                ' FileSizeBytes is reset to 0 before CountRows, so termCount is 0 when CountRows
                ' leaves it unchanged, and the 20-term test then fails.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                termCount = CInt(AppUtilities.FileSizeBytes)
                ' Fewer than 20 terms skip the matrix work, so 19 terms give False and 20 give
                ' True.
                If termCount < 20 Then
                    clusterReady = False
                Else
                    clusterReady = True
                End If
                If clusterReady Then
                    ' All three arrays run from 0 to termCount and are used from 1, so term t sits
                    ' at index t.
                    similarity = New Double(termCount, termCount) {}
                    frequencies = New Integer(termCount) {}
                    cooccurrences = New Long(termCount, termCount) {}
                    ' The matrix is filled from the same command text that was just counted. Row r
                    ' (0-based) belongs to term r + 1, and columns 1 to Count - 2 are read, so the
                    ' first and last columns are skipped and column c holds term c.
                    matrixTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To matrixTable.Rows.Count - 1
                        For _columnIndex = 1 To matrixTable.Columns.Count - 2
                            ' The diagonal is skipped, so a term's count with itself stays 0. For
                            ' example, row 0, column 1 is term 1 against term 1 and is not copied.
                            If Not (_rowIndex + 1 = _columnIndex) Then
                                cooccurrences(_rowIndex + 1, _columnIndex) = matrixTable.Rows(_rowIndex)(_columnIndex)
                            End If
                        Next
                    Next
                    ' Frequencies come from column 1 of a second query, with row r giving term r +
                    ' 1, so this query must list terms in the same order as the matrix.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354102448)
                    frequencyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To frequencyTable.Rows.Count - 1
                        frequencies(_rowIndex + 1) = frequencyTable.Rows(_rowIndex)(1)
                    Next

                    similarity = New Double(termCount, termCount) {}
                    ' Pair (t, u) with t > u is stored at row t - 1, column u, which shifts the
                    ' lower triangle up one row. Row a, column b (b ≤ a) therefore holds terms a +
                    ' 1 and b, and the distance loop below reads it with that shift.
                    For _rowIndex = 2 To termCount
                        For _columnIndex = 1 To _rowIndex - 1
                            If _rowIndex = _columnIndex Then
                                similarity(_rowIndex - 1, _columnIndex) = 0
                            Else
                                ' The similarity is the co-occurrence count divided by the square
                                ' root of the product of the two frequencies, so a count of 3 with
                                ' frequencies 9 and 4 gives 3 / (3 × 2) = 0.5. A zero frequency
                                ' makes this Double division give infinity, or NaN when the count
                                ' is also 0, and no exception is raised.
                                similarity(_rowIndex - 1, _columnIndex) = cooccurrences(_rowIndex, _columnIndex) / (Math.Sqrt(frequencies(_rowIndex)) * Math.Sqrt(frequencies(_columnIndex)))
                            End If
                        Next
                    Next
                    ' One distance is needed per unordered pair, n(n - 1)/2, so 20 terms give 190
                    ' and 4 terms give 6. distances is used from index 1 to pairCount.
                    pairCount = termCount * (termCount - 1) / 2
                    rowStart = 0
                    pairIndex = 1.0!
                    distances = New Double(pairCount) {}
                    ' Pairs are packed column by column: for term u, rows u to termCount - 1 of
                    ' similarity give pairs (u + 1, u) up to (termCount, u). With 4 terms the
                    ' order is (2,1), (3,1), (4,1), (3,2), (4,2), (4,3). Each entry is 1 minus the
                    ' similarity, so 0.5 is stored as 0.5 and 1 as 0.
                    For _columnIndex = 1 To termCount - 1
                        rowStart = rowStart + 1.0!
                        For _rowIndex = rowStart To termCount - 1
                            distances(pairIndex) = 1 - similarity(_rowIndex, _columnIndex)
                            pairIndex = pairIndex + 1
                            If _rowIndex = termCount Then
                                Exit For
                            End If
                        Next

                        If _columnIndex = termCount Then
                            Exit For
                        End If
                    Next

                    ' Twelve clusters are asked for, which is also the number of palette colours
                    ' written below.
                    clusterCount = 12
                    AppUtilities.TimestampBuffer(15) = 2
                    AppUtilities.IsExporting = True
                    ' Cluster is given the term count twice, the cluster count and the packed
                    ' distances. Its outcome is judged here only by LastErrorCode: 77 counts as
                    ' failure, and any other value counts as success.
                    HierarchicalClustering.Cluster(termCount, termCount, clusterCount, distances)
                    If AppUtilities.LastErrorCode = 77 Then
                        clusterReady = False
                    Else
                        clusterReady = True
                    End If
                End If
            End If
            ' While IsStopped is set, the palette is written even when there were fewer than 20
            ' terms, the matrix path was skipped or Cluster reported 77.
            If AppUtilities.IsStopped Then
                clusterReady = True
            End If
            ' RunConditionalUpdate is given the palette table's name before the twelve rows are
            ' bulk-copied into it.
            If clusterReady Then
                tableName = EnvironmentProbe.GetText(-354102529)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354102648)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                paletteTable = New DataTable
                paletteTable.Columns.Add(EnvironmentProbe.GetText(-354102683))
                paletteTable.Columns.Add(EnvironmentProbe.GetText(-354025644))
                paletteTable.Columns.Add(EnvironmentProbe.GetText(-354025640))
                paletteTable.Columns.Add(EnvironmentProbe.GetText(-354102678))
                ' The arrays run from 0 to 12, and index 0 is never copied to the table. The
                ' stored palette therefore holds ids 1 to 12, each with a red, green and blue
                ' value from 0 to 255.
                reds = New Short(12) {}
                greens = New Short(12) {}
                blues = New Short(12) {}
                reds(1) = 255
                greens(1) = 0
                blues(1) = 0
                reds(2) = 255
                greens(2) = 127
                blues(2) = 80
                reds(3) = 222
                greens(3) = 184
                blues(3) = 135
                reds(4) = 255
                greens(4) = 215
                blues(4) = 0
                reds(5) = 255
                greens(5) = 0
                blues(5) = 255
                reds(6) = 0
                greens(6) = 100
                blues(6) = 0
                reds(7) = 124
                greens(7) = 252
                blues(7) = 0
                reds(8) = 0
                greens(8) = 191
                blues(8) = 255
                reds(9) = 0
                greens(9) = 255
                blues(9) = 255
                reds(10) = 0
                greens(10) = 0
                blues(10) = 255
                reds(11) = 138
                greens(11) = 43
                blues(11) = 226
                reds(12) = 238
                greens(12) = 130
                blues(12) = 238
                For _rowIndex = 1 To 12
                    paletteRow = paletteTable.NewRow
                    paletteRow(EnvironmentProbe.GetText(-354102683)) = _rowIndex
                    paletteRow(EnvironmentProbe.GetText(-354025644)) = reds(_rowIndex)
                    paletteRow(EnvironmentProbe.GetText(-354025640)) = greens(_rowIndex)
                    paletteRow(EnvironmentProbe.GetText(-354102678)) = blues(_rowIndex)
                    paletteTable.Rows.Add(paletteRow)
                Next
                AppUtilities.BulkCopyValue(paletteTable, EnvironmentProbe.GetText(-354102529))
            End If
        End If
        ' The stored-colour path needs three things at once: a palette written in this call, the
        ' table checked here, and Labels(7) differing from the fixed text. Otherwise the fallback
        ' colouring below is used.
        hasColors = False
        tableName = EnvironmentProbe.GetText(-354068879)
        If AppUtilities.TableExists(tableName) Then
            hasColors = True
        End If
        If clusterReady And hasColors And AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Then
            tableName = EnvironmentProbe.GetText(-354041672)
            ' The colour query depends on whether the table checked here exists and, when it is
            ' missing, on IsStopped and BlueValue. BuildDistanceTable runs before the query is
            ' filled, so whatever it writes is already stored.
            If Not AppUtilities.TableExists(tableName) Then
                If AppUtilities.IsStopped And AppUtilities.BlueValue = 0 Then
                    BuildDistanceTable()
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354102658)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354101828)
                End If
            Else
                ' When the table exists, the name passed here goes through RunConditionalUpdate
                ' and a statement runs before the colour query is chosen.
                tableName = EnvironmentProbe.GetText(-354102027)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354102141)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354101298)
            End If
            colorTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Colour rows are matched to points by position, row r - 1 to point r, so the colour
            ' query must return rows in the same order as the points query. Columns 2, 3 and 4
            ' give red, green and blue at alpha 200.
            For _rowIndex = 1 To colorTable.Rows.Count
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                ' All four quadrant tests set the same colour, and the text prefix depends only on
                ' the sign of y, since both x > 0 and x < 0 use the same strings. Because zeros
                ' were moved to 0.001, each point matches exactly one test.
                If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, colorTable.Rows(_rowIndex - 1)(2), colorTable.Rows(_rowIndex - 1)(3), colorTable.Rows(_rowIndex - 1)(4))
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, colorTable.Rows(_rowIndex - 1)(2), colorTable.Rows(_rowIndex - 1)(3), colorTable.Rows(_rowIndex - 1)(4))
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, colorTable.Rows(_rowIndex - 1)(2), colorTable.Rows(_rowIndex - 1)(3), colorTable.Rows(_rowIndex - 1)(4))
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, colorTable.Rows(_rowIndex - 1)(2), colorTable.Rows(_rowIndex - 1)(3), colorTable.Rows(_rowIndex - 1)(4))
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                End If
            Next
            ' The palette table's name goes through RunConditionalUpdate again once the colours
            ' have been applied.
            tableName = EnvironmentProbe.GetText(-354102529)
            AppUtilities.RunConditionalUpdate(tableName)
        Else
            ' This fallback has two styles. Each point gets either a coloured marker with bold
            ' text or, when Labels(7) equals the fixed text, a text label sized by its value.
            For _rowIndex = 1 To rowCount
                If AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Then
                    PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                    PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                    PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                    ' HoverIndex 1 gives every point the same grey, and any other value picks one
                    ' fixed colour per quadrant.
                    If AppUtilities.HoverIndex = 1 Then
                        PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 169, 169, 169)
                        PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                    Else
                        If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                            PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 0, 0)
                            PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                        End If
                        If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                            PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 65, 105, 225)
                            PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                        End If
                        If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                            PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 124, 252, 0)
                            PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                        End If
                        If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                            PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 165, 0)
                            PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                        End If
                    End If
                    textRed = 0
                    textGreen = 0
                    textBlue = 0
                    PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, textRed, textGreen, textBlue)
                    PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                    ' GraphAnnotationTextSize is a single chart-wide value, so setting it per
                    ' point leaves only the last value set.
                    PrimaryChart.PeFont.GraphAnnotationTextSize = 1
                    PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
                    ' _annotationTexts keeps the bare label, without the prefix added to the chart
                    ' text.
                    _annotationTexts(_rowIndex) = labels(_rowIndex)
                Else
                    PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                    PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                    ' Font size is scaled linearly from the point's size into the range 0.9 to
                    ' 3.0. With sizes from 10 to 50, a size of 30 gives 0.5 × 2.1 + 0.9 = 1.95.
                    ' When every size is equal the range is 0, and 0.9 is used, so no division by
                    ' zero occurs.
                    If maxSize > minSize Then
                        fontSize = (sizes(_rowIndex) - minSize) / (maxSize - minSize) * 2.1 + 0.9
                    Else
                        fontSize = 0.9
                    End If
                    PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = labels(_rowIndex).ToUpper
                    PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                    PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = fontSize
                    PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
                    PrimaryChart.PeAnnotation.Show = True
                    ' In this style the label text carries the quadrant colour instead of the
                    ' marker.
                    If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                        labelRed = 255
                        labelGreen = 0
                        labelBlue = 0
                    End If
                    If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                        labelRed = 65
                        labelGreen = 105
                        labelBlue = 225
                    End If
                    If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                        labelRed = 0
                        labelGreen = 102
                        labelBlue = 0
                    End If
                    If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                        labelRed = 204
                        labelGreen = 102
                        labelBlue = 0
                    End If
                    PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, labelRed, labelGreen, labelBlue)
                    ' The marker is painted opaque white, the same colour the graph background is
                    ' given below, so only the text stands out.
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(255, 255, 255, 255)
                    PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = False
                    PrimaryChart.PeAnnotation.Graph.Font(_rowIndex - 1) = EnvironmentProbe.GetText(-354097079)
                End If
            Next
        End If
        tableName = EnvironmentProbe.GetText(-354102027)
        AppUtilities.RunConditionalUpdate(tableName)
        ' Link annotations are added only while IsSearching holds, GreenValue is 1 and the table
        ' checked next exists. The link query has rowCount spliced into its text.
        If AppUtilities.IsSearching And AppUtilities.GreenValue = 1 Then
            tableName = EnvironmentProbe.GetText(-354068587)
            If AppUtilities.TableExists(tableName) Then
                linkCount = rowCount
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354101498) & linkCount & EnvironmentProbe.GetText(-354101488)
                linkTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Link annotations take slots after the point annotations, which use 0 to rowCount
                ' - 1. Each link fills a start slot and an end slot, and the index then moves on
                ' by one more. With rowCount 10, the first link uses slots 10 and 11 and the
                ' second uses 13 and 14.
                _annotationIndex = rowCount - 1
                For _rowIndex = 0 To linkTable.Rows.Count - 1
                    _annotationIndex = _annotationIndex + 1
                    ' Columns 0 and 1 of a link row are 1-based point numbers used directly as
                    ' indices into xValues and yValues, so a value of 3 places that end at the
                    ' third point.
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(linkTable.Rows(_rowIndex)(0))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(linkTable.Rows(_rowIndex)(0))
                    ' When SortColumn is below 5, the start annotation's type is chosen from the
                    ' strength in column 2, in bands of 0.1: 0.6 and above, 0.5, 0.4, 0.3, 0.2,
                    ' and below 0.2. A value of 0.45 falls in the 0.4 band. A SortColumn of 5 or
                    ' more gives one fixed type.
                    If AppUtilities.SortColumn < 5 Then
                        If linkTable.Rows(_rowIndex)(2) >= 0.6 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                        ElseIf linkTable.Rows(_rowIndex)(2) < 0.6 And linkTable.Rows(_rowIndex)(2) >= 0.5 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                        ElseIf linkTable.Rows(_rowIndex)(2) < 0.5 And linkTable.Rows(_rowIndex)(2) >= 0.4 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                        ElseIf linkTable.Rows(_rowIndex)(2) < 0.4 And linkTable.Rows(_rowIndex)(2) >= 0.3 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                        ElseIf linkTable.Rows(_rowIndex)(2) < 0.3 And linkTable.Rows(_rowIndex)(2) >= 0.2 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                        ElseIf linkTable.Rows(_rowIndex)(2) < 0.2 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                        End If
                    Else
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                    End If
                    ' Both ends of a link are grey with no text, and they use InFront 1, while the
                    ' point annotations use 2.
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 100, 100, 100)
                    PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                    PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(1, AnnotationInFront)
                    _annotationIndex = _annotationIndex + 1
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xValues(linkTable.Rows(_rowIndex)(1))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yValues(linkTable.Rows(_rowIndex)(1))
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 45
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 100, 100, 100)
                    PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                    PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = CType(1, AnnotationInFront)
                    _annotationIndex = _annotationIndex + 1
                Next

            End If
        End If
        tableName = EnvironmentProbe.GetText(-354101519)
        AppUtilities.RunConditionalUpdate(tableName)
        ' The background and desk are opaque white, which is what hides the white markers of the
        ' word-label style.
        PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PePlot.Option.GraphDataLabels = False
        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeAnnotation.InFront = True
        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        PrimaryChart.PePlot.Option.GraphDataLabels = False
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        ' And binds tighter than Or, so this condition reads as: Labels(7) differs, or Labels(11)
        ' equals the fixed text while IsStopped holds.
        If AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Or AppUtilities.Labels(11) = EnvironmentProbe.GetText(-354026392) And AppUtilities.IsStopped Then
            ' This loop rewrites the text, text colour and bold setting of every point annotation
            ' set above, but leaves the point colours as they were. In the word-label style it
            ' also replaces the quadrant text colours with black.
            For _rowIndex = 1 To rowCount
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                If xValues(_rowIndex) > 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) > 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) > 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) & labels(_rowIndex)
                End If
                If xValues(_rowIndex) < 0 And yValues(_rowIndex) < 0 Then
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) & labels(_rowIndex)
                End If
                textRed = 0
                textGreen = 0
                textBlue = 0
                PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, textRed, textGreen, textBlue)
                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
                ' Whenever this loop runs for at least one point, the chart-wide text size ends as
                ' 90, replacing the 1 set in the fallback loop.
                PrimaryChart.PeFont.GraphAnnotationTextSize = 90
                _annotationTexts(_rowIndex) = labels(_rowIndex)
            Next
            PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
            PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        End If
        PrimaryChart.PeUserInterface.HotSpot.Data = False
        PrimaryChart.PeFont.Label.Bold = True
        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)
        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
        ' An empty Labels(11) is given the fixed text that Labels(7) is compared with, and it
        ' keeps that value for later calls.
        If AppUtilities.Labels(11) = String.Empty Then
            AppUtilities.Labels(11) = EnvironmentProbe.GetText(-354026392)
        End If
        ' Bubble plotting is switched on only when Labels(11) holds the fixed text and Labels(7)
        ' does not.
        If AppUtilities.Labels(11) = EnvironmentProbe.GetText(-354026392) And AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Then
            PrimaryChart.PePlot.Allow.Bubble = True
            PrimaryChart.PePlot.Method = CType(7, SGraphPlottingMethod)
        End If
        ' Each custom menu entry is one string whose parts are joined by the same separator text.
        ' Entries 0 and 1 are set on every call, and entries 2 to 5 depend on GreenValue.
        firstMenuText = AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = firstMenuText
        secondMenuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(174)
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(1) = secondMenuText
        If AppUtilities.GreenValue = 1 Then
            thirdMenuText = AppUtilities.Messages(1455) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = thirdMenuText
            ' FileTypeCode picks the menu strings. Case Else repeats Case 1, so any code other
            ' than 2, 3 or 4 gives the Case 1 set.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    menuTitle = EnvironmentProbe.GetText(-354101619)
                    menuText1 = EnvironmentProbe.GetText(-354101597)
                    menuText2 = EnvironmentProbe.GetText(-354101569)
                    menuText3 = EnvironmentProbe.GetText(-354101694)
                    menuText4 = EnvironmentProbe.GetText(-354101668)
                Case 2
                    menuTitle = EnvironmentProbe.GetText(-354101663)
                    menuText1 = EnvironmentProbe.GetText(-354101754)
                    menuText2 = EnvironmentProbe.GetText(-354101743)
                    menuText3 = EnvironmentProbe.GetText(-354101722)
                    menuText4 = EnvironmentProbe.GetText(-354101712)
                Case 3
                    menuTitle = EnvironmentProbe.GetText(-354100795)
                    menuText1 = EnvironmentProbe.GetText(-354100768)
                    menuText2 = EnvironmentProbe.GetText(-354100743)
                    menuText3 = EnvironmentProbe.GetText(-354101694)
                    menuText4 = EnvironmentProbe.GetText(-354100852)
                Case 4
                    menuTitle = EnvironmentProbe.GetText(-354100846)
                    menuText1 = EnvironmentProbe.GetText(-354100804)
                    menuText2 = EnvironmentProbe.GetText(-354100743)
                    menuText3 = EnvironmentProbe.GetText(-354100910)
                    menuText4 = EnvironmentProbe.GetText(-354100883)
                Case Else
                    menuTitle = EnvironmentProbe.GetText(-354101619)
                    menuText1 = EnvironmentProbe.GetText(-354101597)
                    menuText2 = EnvironmentProbe.GetText(-354101569)
                    menuText3 = EnvironmentProbe.GetText(-354101694)
                    menuText4 = EnvironmentProbe.GetText(-354101668)
            End Select
            fourthMenuText = menuTitle & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(3) = fourthMenuText
            fifthMenuText = menuText1 & EnvironmentProbe.GetText(-354044570) & menuText2 & EnvironmentProbe.GetText(-354044570) & menuText3 & EnvironmentProbe.GetText(-354044570) & menuText4
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(4) = fifthMenuText
            Dim summaryText As String
            ' Menu entry 5 takes whatever summaryText holds once BuildSummary returns.
            Statistics.BuildSummary(summaryText)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(5) = summaryText
            tableName = EnvironmentProbe.GetText(-354068587)
            ' CustomMenu(3, 0) and (3, 1) are set to 1 when the table checked here is missing, and
            ' CustomMenu(4, 0) to (4, 2) are set to 1 when BlueValue is 0.
            If Not AppUtilities.TableExists(tableName) Then
                PrimaryChart.PeUserInterface.Menu.CustomMenu(3, 0) = CType(1, CustomMenu)
                PrimaryChart.PeUserInterface.Menu.CustomMenu(3, 1) = CType(1, CustomMenu)
            End If
            If AppUtilities.BlueValue = 0 Then
                PrimaryChart.PeUserInterface.Menu.CustomMenu(4, 0) = CType(1, CustomMenu)
                PrimaryChart.PeUserInterface.Menu.CustomMenu(4, 1) = CType(1, CustomMenu)
                PrimaryChart.PeUserInterface.Menu.CustomMenu(4, 2) = CType(1, CustomMenu)
            End If
        Else
            Dim clusterMenuText As String
            Dim languageMenuText As String
            ' With GreenValue not 1, entry 2 is set only for BlueValue 1, or for BlueValue 0 when
            ' LanguageBox matches Messages(21). In any other case this call does not set it.
            If AppUtilities.BlueValue = 1 Then
                Statistics.BuildSummary(clusterMenuText)
                PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = clusterMenuText
            End If
            If AppUtilities.BlueValue = 0 And LanguageBox.Text = Trim(UCase(AppUtilities.Messages(21))) Then
                Statistics.BuildSummary(languageMenuText)
                PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = languageMenuText
            End If
        End If
        PrimaryChart.PeUserInterface.HotSpot.Data = True
        If AppUtilities.GreenValue = 1 Then
            ' Threshold is formatted and one substring is replaced with another, using the same
            ' Format and Replace strings this class uses for other numbers, and the result is
            ' appended to Messages(701).
            PrimaryChart.PeString.MainTitle = AppUtilities.Messages(701) & Replace(Format(AppUtilities.Threshold, EnvironmentProbe.GetText(-354028890)), EnvironmentProbe.GetText(-354028885), EnvironmentProbe.GetText(-354028877))
            PrimaryChart.PeString.SubTitle = EnvironmentProbe.GetText(-354100878)
        Else
            PrimaryChart.PeString.MainTitle = AppUtilities.Messages(771) + titleSuffix + EnvironmentProbe.GetText(-354097144) + Trim(ColumnBox.Text) + EnvironmentProbe.GetText(-354097134) + Trim(PageSizeBox.Text) + EnvironmentProbe.GetText(-354033111)
        End If
        ' IsStopped overrides both titles set just above.
        If AppUtilities.IsStopped Then
            PrimaryChart.PeString.MainTitle = EnvironmentProbe.GetText(-354039569)
            PrimaryChart.PeString.SubTitle = EnvironmentProbe.GetText(-354051531)
        End If
        PrimaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
        PrimaryChart.PeFont.SizeTitleCntl = 0.8!
        PrimaryChart.PeFont.MainTitle.Bold = True
        PrimaryChart.PeUserInterface.Menu.ShowLegend = CType(0, MenuControl)
        PrimaryChart.PeUserInterface.Menu.DataPrecision = CType(0, MenuControl)
        PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = CType(0, MenuControl)
        PrimaryChart.PeUserInterface.Menu.DataShadow = CType(0, MenuControl)
        ' The Y axis is widened from the range the chart holds at this point: the maximum grows by
        ' a tenth of itself, and the minimum drops by a tenth of the new maximum. For Y from -1 to
        ' 2 this gives -1.22 to 2.2. A negative maximum moves the other way, so -2 becomes -2.2.
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        PrimaryChart.PeGrid.Configure.ManualMaxY = PrimaryChart.PeGrid.Configure.ManualMaxY + PrimaryChart.PeGrid.Configure.ManualMaxY / 10.0
        PrimaryChart.PeGrid.Configure.ManualMinY = PrimaryChart.PeGrid.Configure.ManualMinY - PrimaryChart.PeGrid.Configure.ManualMaxY / 10.0
        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        ' The X axis is widened the same way, again using the already widened maximum to move the
        ' minimum.
        PrimaryChart.PeGrid.Configure.ManualMaxX = PrimaryChart.PeGrid.Configure.ManualMaxX + PrimaryChart.PeGrid.Configure.ManualMaxX / 10.0
        PrimaryChart.PeGrid.Configure.ManualMinX = PrimaryChart.PeGrid.Configure.ManualMinX - PrimaryChart.PeGrid.Configure.ManualMaxX / 10.0
        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
        PrimaryChart.PeUserInterface.Allow.Maximization = True
        ' AdjustLayout is called directly with this form and empty event data after maximising, so
        ' the layout is fitted to the maximised size before the chart is shown.
        WindowState = FormWindowState.Maximized
        AdjustLayout(Me, New EventArgs())
        PrimaryChart.Visible = True
        PrimaryChart.Refresh()
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        ExportButton.Enabled = True
        ' EndIndex is left at 3 once the chart is drawn, and the export routine sets it to 9.
        AppUtilities.EndIndex = 3
        PrimaryChart.Refresh()
        ' The summary runs only when Labels(62) holds a particular text. For BlueValue 0,
        ' Labels(62) is cleared whether or not the summary ran; for other values it is cleared
        ' only when it did.
        If AppUtilities.BlueValue = 0 Then
            If AppUtilities.Labels(62) = EnvironmentProbe.GetText(-354039647) Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354100933)
                Dim summaryTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Str puts a leading space before a non-negative count, so 12 becomes " 12".
                Dim countText As String = Str(rowCount)
                ' LastError is given a text built from the upper-cased domain name and the point
                ' count, before the summary is built from the query result.
                AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354100259) & rowCount & EnvironmentProbe.GetText(-354100228)
                Statistics.BuildSummary(summaryTable, countText)
            End If
            AppUtilities.Labels(62) = String.Empty
        Else
            If AppUtilities.Labels(62) = EnvironmentProbe.GetText(-354039647) Then
                Dim reportTitle As String = EnvironmentProbe.GetText(-354029587)
                ' The export table has one row per point: the coordinates times 100, the size
                ' divided by 100 back to its stored value, the label, and column 1 of infoTable.
                exportTable = New DataTable
                exportTable.Columns.Add(EnvironmentProbe.GetText(-354029687))
                exportTable.Columns.Add(EnvironmentProbe.GetText(-354029677))
                exportTable.Columns.Add(EnvironmentProbe.GetText(-354029659))
                exportTable.Columns.Add(EnvironmentProbe.GetText(-354029656))
                exportTable.Columns.Add(EnvironmentProbe.GetText(-354029636))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354100302)
                infoTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 1 To rowCount
                    exportRow = exportTable.NewRow
                    ' A coordinate moved from 0 to 0.001 is exported as 0.1, not 0.
                    exportRow(EnvironmentProbe.GetText(-354029687)) = xValues(_rowIndex) * 100
                    exportRow(EnvironmentProbe.GetText(-354029677)) = yValues(_rowIndex) * 100
                    exportRow(EnvironmentProbe.GetText(-354029659)) = sizes(_rowIndex) / 100
                    exportRow(EnvironmentProbe.GetText(-354029656)) = _pointLabels(_rowIndex)
                    ' infoTable rows are matched to points by position, so infoTable needs at
                    ' least rowCount rows, in the same order as the points.
                    exportRow(EnvironmentProbe.GetText(-354029636)) = infoTable.Rows(_rowIndex - 1)(1)
                    exportTable.Rows.Add(exportRow)
                Next
                AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354100359)
                ' LastError is set even when the form is hidden, and the table is shown only when
                ' the form is visible.
                If Me.Visible Then
                    Statistics.ShowSummaryTable(exportTable, reportTitle)
                End If
                AppUtilities.Labels(62) = String.Empty
            End If
        End If
    End Sub
End Class
