' Runs a correspondence-style factor analysis on a row-by-column frequency table. It writes the
' results to a text report and, through AppUtilities, to database tables. RunAnalysis loads the
' input pairs into 1-based arrays, computes the margins and the total inertia, opens the shared
' ReportWriter and hands everything to SolveWeightedMatrix. That method builds a symmetric column
' cross-product matrix and passes it in compressed sparse row form to
' DistanceCalculator.ComputeEigenvectors. It then reorders the eigenpairs and calls the Write*
' methods, which overwrite freq and crossMatrix in place with coordinates that later tables read.
' Row and column score sections collect in OutputBuffer and reach the file only when RunAnalysis
' finishes, after the tables the Write* methods send straight to ReportWriter.
Imports System.IO
Imports System.Math

Module ReportExporter3

    Public DefaultSheetName As String
    ''' <summary>
    ''' Passed on to Statistics.WriteFactorCoordinates when the detailed tables are produced;
    ''' nothing in this module assigns it.
    ''' </summary>
    Public SecondarySheetName As String
    ''' <summary>
    ''' Shared report stream that RunAnalysis opens and closes and every Write* method writes to, so
    ''' those methods can only run between those two points.
    ''' </summary>
    Public ReportWriter As StreamWriter
    ''' <summary>
    ''' Holds the row and column score sections. WriteTransformedMatrix resets it with = and
    ''' WriteLateBoundMatrix appends with &amp;=, so they must run in that order; RunAnalysis writes
    ''' it out and clears it.
    ''' </summary>
    Public OutputBuffer As String = Nothing

    ''' <summary>
    ''' Reads vn pairs from AFF: column 0 is the row index, column 1 the column index, and in
    ''' weighted mode column 2 the weight. There are pf columns and a row count taken from
    ''' AppUtilities.ElapsedTicks, and the loops read indexes 1 and up. nA becomes part of the
    ''' report file name, while Rij, wrd, RST and TabSing pass through to SolveWeightedMatrix.
    ''' </summary>
    Public Sub RunAnalysis(ByRef vn As Integer,
                           ByRef AFF As DataTable,
                           ByRef pf As Integer,
                           ByRef Rij As Single(,),
                           ByRef wrd As String(),
                           ByVal RST As Short,
                           ByRef TabSing As Single(),
                           ByRef nA As String)

        ' The row count comes from AppUtilities.ElapsedTicks as it stands and sizes every
        ' row-indexed array below.
        Dim lif As Integer = CInt(AppUtilities.ElapsedTicks)
        Dim npa As Integer = pf
        Dim nRows, nCols, grandTotal, i, maxFreq As Integer
        Dim Chi_tot, Chi_sum As Double
        Dim j As Integer
        Dim Chisquare As Double
        Dim rstLevel As Short
        Dim errorCode As Integer
        Dim CrossMtx As Single(,)
        Dim EigenTwo(), EigenOne() As Single

        'Initialize tables used as work areas.
        Dim AUj(lif, npa) As Double
        ' SolveWeightedMatrix allocates a new matrix through its ByRef parameter, so this one is
        ' replaced before it is filled.
        CrossMtx = New Single(npa, npa) {}
        ' SolveWeightedMatrix writes 11 eigenpairs into slots 1..11 of EigenOne and columns 1..11
        ' of EigenVecV, so pf must be at least 11 for those writes to fit.
        Dim EigenVecV(npa, npa) As Single
        EigenOne = New Single(npa) {}
        EigenTwo = New Single(npa) {}
        Dim RowTot(lif) As Single
        Dim ColTot(npa) As Single

        Dim dbName As String = AppUtilities.DomainName
        ' The path joins AppUtilities.NetworkTimeText, DomainName, nA and two constant pieces. The
        ' same expression is repeated for the writer and for FilterText, so a change to the name
        ' must be made in all three places.
        Dim reportPath As String = AppUtilities.NetworkTimeText & AppUtilities.DomainName & EnvironmentProbe.dgh(-354029368) & nA & EnvironmentProbe.dgh(-354026920)
        AppUtilities.DeleteFileIfExists(reportPath)
        ' Deleting the file first and then opening it with append set to True means each run
        ' starts a fresh UTF-8 file.
        ReportWriter = New StreamWriter(AppUtilities.NetworkTimeText & AppUtilities.DomainName & EnvironmentProbe.dgh(-354029368) & nA & EnvironmentProbe.dgh(-354026920), True, System.Text.Encoding.UTF8)
        AppUtilities.ExportBuffer = Nothing
        ' Leaves the report path in AppUtilities.FilterText.
        AppUtilities.FilterText = AppUtilities.NetworkTimeText & AppUtilities.DomainName & EnvironmentProbe.dgh(-354029368) & nA & EnvironmentProbe.dgh(-354026920)

        nRows = lif
        nCols = npa
        lif = nRows
        npa = nCols

        Dim distinctCounts(), FixedMargC(), FixedMargR() As Single
        ' When Labels(11) matches this constant, the run is in weighted mode and AFF column 2
        ' holds a count; otherwise each AFF row marks a single presence. distinctCounts is
        ' allocated and read only in weighted mode.
        If AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354026898) Then
            distinctCounts = New Single(nRows) {}
        End If
        FixedMargR = New Single(nRows) {}
        FixedMargC = New Single(nCols) {}

        'Enter data from input datafile to AUj
        grandTotal = 0
        For i = 0 To vn - 1
            If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                ' In presence mode a repeated row/column pair leaves the cell at 1 but still adds
                ' 1 to both totals each time it appears.
                AUj(CInt(AFF.Rows(i)(0)), CInt(AFF.Rows(i)(1))) = 1
                RowTot(CInt(AFF.Rows(i)(0))) = RowTot(CInt(AFF.Rows(i)(0))) + 1
                ColTot(CInt(AFF.Rows(i)(1))) = ColTot(CInt(AFF.Rows(i)(1))) + 1
                ' FixedMargR and FixedMargC end up holding the raw totals. RowTot and ColTot are
                ' later rescaled to proportions, but these copies keep the raw values for the
                ' score scaling in WriteTransformedMatrix and WriteLateBoundMatrix.
                FixedMargR(CInt(AFF.Rows(i)(0))) = RowTot(CInt(AFF.Rows(i)(0)))
                FixedMargC(CInt(AFF.Rows(i)(1))) = ColTot(CInt(AFF.Rows(i)(1)))
            Else
                ' In weighted mode a repeated pair overwrites the cell with its last weight, while
                ' the totals add every weight. grandTotal is Integer, so the running sum is
                ' converted back to a whole number at each step.
                AUj(CInt(AFF.Rows(i)(0)), CInt(AFF.Rows(i)(1))) = CDbl(AFF.Rows(i)(2))
                RowTot(CInt(AFF.Rows(i)(0))) = RowTot(CInt(AFF.Rows(i)(0))) + AFF.Rows(i)(2)
                ColTot(CInt(AFF.Rows(i)(1))) = ColTot(CInt(AFF.Rows(i)(1))) + AFF.Rows(i)(2)
                FixedMargR(CInt(AFF.Rows(i)(0))) = RowTot(CInt(AFF.Rows(i)(0)))
                FixedMargC(CInt(AFF.Rows(i)(1))) = ColTot(CInt(AFF.Rows(i)(1)))
                ' Counts the AFF entries per row, which bounds how many cells a row can list in
                ' SolveWeightedMatrix's positions table.
                distinctCounts(CInt(AFF.Rows(i)(0))) = distinctCounts(CInt(AFF.Rows(i)(0))) + 1
                grandTotal = grandTotal + AFF.Rows(i)(2)
            End If
        Next

        If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
            ' In presence mode the grand total is simply the number of input pairs.
            grandTotal = vn
        End If

        ' maxFreq becomes the largest number of entries in any row and never drops below 1;
        ' SolveWeightedMatrix uses it as the width of positions. For example, rows with 3, 7 and 2
        ' entries give 7.
        maxFreq = 1
        For i = 1 To nRows
            If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354026898) Then
                If RowTot(i) > maxFreq Then
                    maxFreq = CInt(RowTot(i))
                End If
            Else
                If distinctCounts(i) > maxFreq Then
                    maxFreq = CInt(distinctCounts(i))
                End If
            End If
        Next

        ' Column totals become proportions here, while RowTot stays raw until SolveWeightedMatrix;
        ' the chi-square loop below depends on exactly this mix.
        For i = 1 To nCols
            ColTot(i) = ColTot(i) / grandTotal
        Next

        ' Each row adds its raw total times the chi-square distance of its profile from the column
        ' proportions, and the sum is divided by the grand total. Example: rows (2,0) and (0,2),
        ' grand total 4, proportions 0.5 and 0.5. Each row gives ((1−0.5)²+(0−0.5)²)/0.5 = 1,
        ' times 2 is 2, so Chi_tot is 4 and Chisquare is 1.
        Chi_tot = 0
        For i = 1 To nRows
            Chi_sum = 0
            For j = 1 To nCols
                Chi_sum += (AUj(i, j) / RowTot(i) - ColTot(j)) ^ 2 / ColTot(j)
            Next
            Chi_tot += Chi_sum * RowTot(i)
        Next

        Chisquare = Chi_tot / grandTotal
        ' Level 3 turns on every optional table in SolveWeightedMatrix; any level above 1 turns on
        ' the eigenvalue table.
        rstLevel = 3

        ' AUj, RowTot and CrossMtx come back changed. AUj holds proportions and then row
        ' coordinates, RowTot holds proportions, and CrossMtx holds column coordinates.
        SolveWeightedMatrix(nRows, nCols, Chisquare, maxFreq, grandTotal, FixedMargR, FixedMargC, AUj, rstLevel, CrossMtx, EigenOne, EigenTwo, EigenVecV, RowTot, ColTot, errorCode, nA, Rij, wrd, RST, TabSing)

        ' On a nonzero code, End terminates the application right after the message instead of
        ' returning to the caller.
        If errorCode <> 0 Then
            MsgBox(EnvironmentProbe.dgh(-354027340) & errorCode)
            End
        End If

        ' The score sections in OutputBuffer are written last, after every table already sent to
        ' ReportWriter, followed by whatever AppUtilities.ExportBuffer still holds.
        ReportWriter.WriteLine(OutputBuffer)
        OutputBuffer = Nothing
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        ReportWriter.Close()
        AppUtilities.ExportBuffer = Nothing
    End Sub

    ''' <summary>
    ''' Expects rowTotals as raw totals, colTotals as proportions and freq indexed 1..nRows by
    ''' 1..nCols, as RunAnalysis leaves them; rowMarg and colMarg are the raw totals kept for score
    ''' scaling. It rescales freq and rowTotals by grandTotal in place and computes 11 eigenpairs.
    ''' It then writes the tables in a fixed order in which later tables read matrices that earlier
    ''' calls overwrote.
    ''' </summary>
    Public Sub SolveWeightedMatrix(ByRef nRows As Integer,
                                   ByRef nCols As Integer,
                                   ByRef chiSquare As Double,
                                   ByRef maxFreq As Integer,
                                   ByRef grandTotal As Integer,
                                   ByRef rowMarg As Single(),
                                   ByRef colMarg As Single(),
                                   ByRef freq As Double(,),
                                   ByRef rstLevel As Short,
                                   ByRef crossMatrix As Single(,),
                                   ByRef eigenvalues As Single(),
                                   ByRef workVector As Single(),
                                   ByRef eigenvectors As Single(,),
                                   ByRef rowTotals As Single(),
                                   ByRef colTotals As Single(),
                                   ByRef errorCode As Integer,
                                   ByRef reportName As String,
                                   ByRef coordinates As Single(,),
                                   ByRef labels As String(),
                                   ByVal mode As Short,
                                   ByRef tabSing As Single())

        Dim maxDim, size, r, k, c, colA, colB, idx, p1, p2, lastCol As Integer
        Dim nFactors, factorCopy As Short
        Dim nonZero, a1, a2, sr, sc, entry, pos As Integer
        Dim srcCol As Short
        Dim vr, fr, fc, cr, cs, cc As Integer
        Dim outputMode As Short
        Dim resetCount As Integer
        Dim labelGrid As String(,)
        Dim valueGrid, positions As Single(,)
        Dim entryCols, entryValues, rowStart As Single()
        Dim colPtr, rowPtr As Integer()
        Dim csrValues As Double()
        Dim csrStart, order As Integer
        Dim eigVals As Double()
        Dim eigVecs As Double(,)
        Dim reversed, flipped As Single(,)

        ' maxDim is the largest of nRows, nCols and mode; it only sizes labelGrid and valueGrid.
        If nRows > nCols Then
            maxDim = nRows
        Else
            maxDim = nCols
        End If
        If maxDim > mode Then
            maxDim = maxDim
        Else
            maxDim = mode
        End If
        size = maxDim + 1
        labelGrid = New String(size, 20) {}
        valueGrid = New Single(size, 20) {}
        ' positions(r, k) will hold the k-th listed column of row r. A 0 means no entry, and the
        ' cross-product loop relies on that.
        positions = New Single(nRows, maxFreq) {}

        For r = 1 To nRows
            k = 0
            For c = 1 To nCols
                ' Only cells of at least 1 become proportions of grandTotal and get listed;
                ' smaller nonzero values stay as read and never enter the cross matrix.
                If freq(r, c) >= 1 Then
                    freq(r, c) = freq(r, c) / grandTotal
                    k = k + 1
                    positions(r, k) = c
                End If
            Next
            ' Row totals become proportions only here, after RunAnalysis has used their raw values
            ' for the chi-square.
            rowTotals(r) = rowTotals(r) / grandTotal
        Next

        ' Builds the symmetric nCols×nCols matrix with entry (j,k) = Σ over rows of p_ij·p_ik /
        ' (r_i·√(c_j·c_k)), visiting only column pairs that both appear in a row's positions list.
        ' A row listing columns 2 and 5 adds to (2,2), (2,5), (5,2) and (5,5).
        crossMatrix = New Single(nCols, nCols) {}
        For colA = 1 To maxFreq
            For colB = 1 To maxFreq
                For idx = 1 To nRows
                    If positions(idx, colA) > 0 And positions(idx, colB) > 0 Then
                        p1 = CInt(positions(idx, colA))
                        p2 = CInt(positions(idx, colB))
                        crossMatrix(p1, p2) = crossMatrix(p1, p2) + freq(idx, p1) * freq(idx, p2) / (rowTotals(idx) * Sqrt(colTotals(p1) * colTotals(p2)))
                    End If
                Next
            Next
        Next

        lastCol = nCols
        ' nFactors is the number of eigenpairs requested from the solver and the slot count used
        ' when reordering them below.
        nFactors = 11
        factorCopy = 11
        nonZero = 0
        ' nonZero sizes the sparse arrays. The fill below tests > 0 rather than <> 0, and the two
        ' agree as long as no entry is negative.
        For a1 = 1 To nCols
            For a2 = 1 To nCols
                If crossMatrix(a1, a2) <> 0 Then
                    nonZero = nonZero + 1
                End If
            Next
        Next

        entryCols = New Single(nonZero) {}
        entryValues = New Single(nonZero) {}
        rowStart = New Single(nCols + 1) {}
        FileClose(2)

        sr = 0
        sc = 0
        entry = 0
        ' Packs the matrix into 1-based compressed rows. entryCols and entryValues hold each
        ' positive entry in row-major order, and rowStart(sr) holds the position of row sr's first
        ' entry; a row with no entries keeps rowStart 0.
        For sr = 1 To nCols
            For sc = 1 To nCols
                If crossMatrix(sr, sc) > 0 Then
                    entry = entry + 1
                    If rowStart(sr) = 0 Then
                        rowStart(sr) = entry
                    End If
                    entryCols(entry) = sc
                    entryValues(entry) = crossMatrix(sr, sc)
                End If
            Next
        Next
        ' The sentinel marks one past the final entry, so row sr spans rowStart(sr) to
        ' rowStart(sr+1)−1.
        rowStart(nCols + 1) = entry + 1

        ' The requested pair count is published through AppUtilities.ErrorCount and read back from
        ' there for the array sizes below.
        AppUtilities.ErrorCount = nFactors
        rowPtr = New Integer(nCols) {}
        colPtr = New Integer(nonZero - 1) {}
        csrValues = New Double(nonZero - 1) {}
        csrStart = 0
        ' Converts to the 0-based layout passed to the solver, with rowPtr holding nCols+1
        ' offsets; a row without entries gets −1. Example: a full 2×2 matrix has rowStart 1, 3, 5,
        ' which gives rowPtr 0, 2, 4 and colPtr 0, 1, 0, 1.
        For idx = 0 To nonZero - 1
            colPtr(idx) = CInt(entryCols(idx + 1) - 1)
            csrValues(idx) = entryValues(idx + 1)
        Next
        For idx = 0 To nCols
            rowPtr(idx) = CInt(rowStart(idx + 1) - 1)
        Next

        order = nCols
        eigVals = New Double(AppUtilities.ErrorCount) {}
        eigVecs = New Double(AppUtilities.ErrorCount - 1, order) {}
        ' Solves for the square matrix of size nCols. The results are read back with eigVals(k) as
        ' pair k and eigVecs(k, i) as component i of vector k.
        DistanceCalculator.ComputeEigenvectors(order, order, nonZero, colPtr, rowPtr, csrValues, eigVals, eigVecs)

        pos = 0
        ' Solver pair k, counted from 0, goes to slot 11−k of eigenvalues and to column 11−k of
        ' eigenvectors, so eigenvalues(11) holds pair 0 and eigenvalues(1) holds pair 10.
        For idx = AppUtilities.ErrorCount To 1 Step -1
            eigenvalues(idx) = eigVals(pos)
            pos = pos + 1
        Next

        pos = 0
        For idx = AppUtilities.ErrorCount To 1 Step -1
            For vr = 1 To nCols
                eigenvectors(vr, idx) = eigVecs(pos, vr - 1)
            Next
            pos = pos + 1
        Next

        ' Together with the flip below, this moves solver vector k to eigenvector column nCols−k.
        ' reversed column v takes column 12−v, which is vector v−1; flipped column j then takes
        ' reversed column nCols+1−j. With nCols = 15, vector 0 ends in column 15, vector 10 in
        ' column 5, and columns 1 to 4 stay zero.
        reversed = New Single(nCols, nCols) {}
        For idx = 1 To nCols
            srcCol = nFactors
            For vr = 1 To nFactors
                reversed(idx, vr) = eigenvectors(idx, srcCol)
                srcCol = srcCol - 1
            Next
        Next

        flipped = New Single(nCols, nCols) {}
        fr = 0
        For fr = 1 To nCols
            fc = nCols + 1
            Do
                fc = fc - 1
                flipped(fr, nCols - (fc - 1)) = reversed(fr, fc)
            Loop While fc > 1
        Next

        cr = 0
        cs = 0
        For cr = 1 To nCols
            For cc = 1 To nCols
                eigenvectors(cr, cc) = flipped(cr, cc)
            Next
        Next

        ' The eigenvalue table reads only eigenvalues and chiSquare, so running it before the
        ' rescaling below does not change it.
        If rstLevel > 1 Then
            WriteCumulativeReport(nCols, eigenvalues, nFactors, reportName, chiSquare)
        End If

        ' Dividing each component by √(column proportion) gives the vectors that
        ' WriteTransformedMatrix projects rows onto; WriteLateBoundMatrix multiplies the same
        ' factor back in.
        For colA = 1 To nCols
            For colB = 1 To nCols
                eigenvectors(colA, colB) = eigenvectors(colA, colB) / Sqrt(colTotals(colA))
            Next
        Next

        ' Must run before WriteLateBoundMatrix because it resets OutputBuffer. It also overwrites
        ' freq columns 1..nShown with the row coordinates that WriteMatrixReport,
        ' WriteWeightedTable and WriteProfileTable then read.
        WriteTransformedMatrix(nRows, nCols, freq, eigenvectors, workVector, rowTotals, rowMarg, grandTotal, reportName)

        If rstLevel = 3 Then
            WriteMatrixReport(nRows, nCols, freq)
        End If

        ' This overwrites the first nShown columns of crossMatrix with column coordinates, and
        ' every later crossMatrix reader, including Statistics.WriteFactorCoordinates, gets those coordinates.
        WriteLateBoundMatrix(nCols, eigenvalues, crossMatrix, eigenvectors, workVector, colTotals, nFactors, colMarg, grandTotal, reportName)

        If rstLevel = 3 Then
            WriteFloatMatrixReport(nCols, crossMatrix)
        End If
        If rstLevel = 3 Then
            WriteWeightedTable(nRows, nCols, freq, rowTotals, eigenvalues, nFactors)
        End If
        If rstLevel = 3 Then
            WriteAnnotatedTable(nCols, crossMatrix, colTotals, eigenvalues, nFactors)
        End If
        If rstLevel = 3 Then
            WriteProfileTable(nRows, nCols, freq)
        End If
        If rstLevel = 3 Then
            WriteDataTable(nCols, crossMatrix)
        End If
        If rstLevel = 3 Then
            ' Wrapping nRows in parentheses passes a copy, so this ByRef call cannot change it.
            Statistics.WriteFactorCoordinates((nRows), nCols, crossMatrix, coordinates, labels, CInt(mode), tabSing, eigenvalues, CInt(nFactors), SecondarySheetName, EnvironmentProbe.dgh(-354026888))
        End If

        If Not AppUtilities.TopMargin = 3 Then
            outputMode = 2
        Else
            outputMode = 3
        End If
        resetCount = 0
    End Sub

    ''' <summary>
    ''' For each row and factor, prints the squared coordinate divided by the sum of squares of the
    ''' row's whole freq row. freq then holds coordinates in columns 1..nShown and the original
    ''' proportions beyond, so the denominator mixes both. Example: a row holding only 0.3 and 0.4
    ''' shows 0.09/0.25 = 0.36 for factor 1.
    ''' </summary>
    Public Sub WriteProfileTable(ByRef nRows As Integer, ByRef nCols As Integer, ByRef freq As Double(,))
        Dim i, r, nShown, c, f As Integer
        Dim total As Single
        Dim cell As String

        ' Shows at most 10 factors and never more than nCols−1. Every table writer uses this rule
        ' except WriteLateBoundMatrix, which allows up to nCols.
        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354027537))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027006)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354027606) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354028995)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        For r = 1 To nRows
            ' Names are padded with 15 spaces and cut to 15 characters, so each takes exactly 15
            ' columns and longer names are truncated.
            AppUtilities.ExportBuffer = Left(AppUtilities.ColumnNames(r) & New String(" "c, 15), 15)
            total = 0
            For c = 1 To nCols
                total = freq(r, c) ^ 2 + total
            Next
            For f = 1 To nShown
                ' Right(..., 9) right-aligns the value in a 9-character cell by keeping the last 9
                ' characters of padding plus text, so a longer formatted value loses its leading
                ' characters.
                cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(freq(r, f) ^ 2 / total, EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                AppUtilities.ExportBuffer &= cell
            Next
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next
    End Sub

    ''' <summary>
    ''' Computes the same squared-coordinate ratio as WriteProfileTable, but for each row of matrix,
    ''' which stands for one input column labelled from AppUtilities.RowLabels. The results go to
    ''' the report and to a DataTable that BulkCopyValue saves.
    ''' </summary>
    Public Sub WriteDataTable(ByRef nCols As Integer, ByRef matrix As Single(,))
        Dim r, f, i As Integer
        Dim total As Single
        Dim table As DataTable
        Dim row As DataRow
        Dim nShown, c As Integer
        Dim cell As String

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        table = New DataTable()
        ' The table starts empty, so the label, type and numbered factor columns that the
        ' assignments below address all come from AddNumberedColumns.
        AppUtilities.AddNumberedColumns(table, nShown, EnvironmentProbe.dgh(-354028174))

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354027728))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027476)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354027606) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354026867)
        AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354026981)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        For r = 1 To nCols
            row = table.NewRow()
            row(EnvironmentProbe.dgh(-354028210)) = Trim(AppUtilities.RowLabels(r))
            row(EnvironmentProbe.dgh(-354028207)) = EnvironmentProbe.dgh(-354027036)
            AppUtilities.ExportBuffer = Left(AppUtilities.RowLabels(r) & New String(" "c, 15), 15)
            total = 0
            For c = 1 To nCols
                total = matrix(r, c) ^ 2 + total
            Next
            For f = 1 To nShown
                cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(matrix(r, f) ^ 2 / total, EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                ' In the table the ratio takes the sign of the coordinate, while the text cell
                ' keeps it unsigned.
                If matrix(r, f) < 0 Then
                    row(EnvironmentProbe.dgh(-354028178) & CStr(f)) = CDbl(Format(matrix(r, f) ^ 2 / total, EnvironmentProbe.dgh(-354028890))) * -1
                Else
                    row(EnvironmentProbe.dgh(-354028178) & CStr(f)) = Format(matrix(r, f) ^ 2 / total, EnvironmentProbe.dgh(-354028890))
                End If
                AppUtilities.ExportBuffer &= cell
            Next
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
            table.Rows.Add(row)
        Next

        AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354028174))

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
    End Sub

    ''' <summary>
    ''' Prints each row's contribution to factor f as mass × coordinate² / eigenvalue. It uses the
    ''' row proportion, the row coordinate in freq, and eigenvalues(nFactors−f), the slot paired
    ''' with eigenvector column nCols−f. Example: mass 0.1, coordinate 0.5 and eigenvalue 0.2 give
    ''' 0.1×0.25/0.2 = 0.125.
    ''' </summary>
    Public Sub WriteWeightedTable(ByRef nRows As Integer, ByRef nCols As Integer, ByRef freq As Double(,), ByRef rowTotals As Single(), ByRef eigenvalues As Single(), ByVal nFactors As Integer)
        Dim i, r, f, nShown As Integer
        Dim cell As String

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354028348))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027006)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354028302) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354028995)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354026948))

        For r = 1 To nRows
            AppUtilities.ExportBuffer = Left(AppUtilities.ColumnNames(r) & New String(" "c, 15), 15)
            For f = 1 To nShown
                cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(rowTotals(r) * freq(r, f) ^ 2 / eigenvalues(nFactors - f), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                AppUtilities.ExportBuffer &= cell
            Next
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next
    End Sub

    ''' <summary>
    ''' Computes the same mass × coordinate² / eigenvalue contribution for each input column, using
    ''' colTotals and the column coordinates in matrix, and prints it for every factor. Only
    ''' contributions above the average share 1/nCols are also saved, one DataTable row per column
    ''' and factor, for BulkCopyValue.
    ''' </summary>
    Public Sub WriteAnnotatedTable(ByRef nCols As Integer, ByRef matrix As Single(,), ByRef colTotals As Single(), ByRef eigenvalues As Single(), ByVal nFactors As Integer)
        Dim i, r As Integer
        Dim table As DataTable
        Dim f As Integer
        Dim row As DataRow
        Dim nShown As Integer
        Dim cell As String

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354028410))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027476)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354028302) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354026981)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028360))
        ' A fixed command runs before the new rows are bulk-copied.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354026046)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        table = New DataTable()
        table.Columns.Add(EnvironmentProbe.dgh(-354028482))
        table.Columns.Add(EnvironmentProbe.dgh(-354027581))
        table.Columns.Add(EnvironmentProbe.dgh(-354027561))
        table.Columns.Add(EnvironmentProbe.dgh(-354027557))

        For r = 1 To nCols
            AppUtilities.ExportBuffer = Left(AppUtilities.RowLabels(r) & New String(" "c, 15), 15)
            For f = 1 To nShown
                cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(colTotals(r) * matrix(r, f) ^ 2 / eigenvalues(nFactors - f), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                ' The test uses the value as printed, read back from the cell text by Val. With 20
                ' columns the threshold is 0.05, so a printed 0.048 is left out.
                If Val(cell) > 1 / nCols Then
                    row = table.NewRow()
                    row(EnvironmentProbe.dgh(-354028482)) = AppUtilities.RowLabels(r)
                    row(EnvironmentProbe.dgh(-354027581)) = EnvironmentProbe.dgh(-354027036)
                    row(EnvironmentProbe.dgh(-354027561)) = f
                    ' The stored value takes the sign of the coordinate; a zero coordinate goes
                    ' through the negating branch, which still gives 0.
                    If matrix(r, f) > 0 Then
                        row(EnvironmentProbe.dgh(-354027557)) = Val(cell)
                    Else
                        row(EnvironmentProbe.dgh(-354027557)) = Val(cell) * -1
                    End If
                    table.Rows.Add(row)
                End If
                AppUtilities.ExportBuffer &= cell
            Next
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next

        AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354028360))
    End Sub

    ''' <summary>
    ''' Lists eigenvalues from slot nFactors−1 downward, each with its percentage of chiSquare (the
    ''' total inertia from RunAnalysis) and the running percentage. The rows go to the report and to
    ''' a DataTable that BulkCopyValue saves. Slot nFactors is skipped because idx is decremented
    ''' before it is read.
    ''' </summary>
    Public Sub WriteCumulativeReport(ByRef nCols As Integer, ByRef eigenvalues As Single(), ByVal nFactors As Integer, ByRef reportName As String, ByRef chiSquare As Double)
        Dim idx As Integer
        Dim table As DataTable
        Dim counter As Short
        Dim row As DataRow
        Dim cumulative As Single
        Dim total As Single = CSng(chiSquare)
        cumulative = 0
        idx = nFactors

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354026749))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354026069))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354028567))
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354028619))

        counter = 0
        Dim percent, cumPercent As Single
        Dim numText, valueText, pctText, cumText As String

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354028685))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354028785)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        table = New DataTable()
        table.Columns.Add(EnvironmentProbe.dgh(-354028846))
        table.Columns.Add(EnvironmentProbe.dgh(-354028827))
        table.Columns.Add(EnvironmentProbe.dgh(-354028823))

        ' The loop ends after slot 1 or after nCols rows, whichever comes first, so it writes at
        ' most nFactors−1 lines, or fewer once the cumulative percentage passes 100.
        Do
            counter = counter + 1
            idx = idx - 1
            cumulative += eigenvalues(idx)
            percent = eigenvalues(idx) * 100 / total
            cumPercent = cumulative * 100 / total
            ' Str puts a leading space before a positive number, and Right keeps the last 3
            ' characters of padding plus that text.
            numText = Right(EnvironmentProbe.dgh(-354028804) & Str(counter), 3)
            valueText = Right(EnvironmentProbe.dgh(-354026156) & numText & EnvironmentProbe.dgh(-354028910) & Replace(Format(eigenvalues(idx), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 15)
            pctText = Right(EnvironmentProbe.dgh(-354028869) & Replace(Format(percent, EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 20)
            cumText = Right(EnvironmentProbe.dgh(-354028869) & Replace(Format(cumPercent, EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 20)
            ReportWriter.WriteLine(valueText & pctText & cumText)

            row = table.NewRow()
            row(EnvironmentProbe.dgh(-354028846)) = counter
            row(EnvironmentProbe.dgh(-354028827)) = eigenvalues(idx)
            ' The table stores the raw eigenvalue, but the percentage as text formatted with a
            ' separate format string.
            row(EnvironmentProbe.dgh(-354028823)) = Format(percent, EnvironmentProbe.dgh(-354028962))
            table.Rows.Add(row)

            ' Only the first three characters of the cumulative percentage are compared. 101.2
            ' gives 101 and ends the loop after its row is written, 100.4 gives 100 and does not,
            ' and 99.5 gives 99.
            If CDbl(Left(CStr(cumPercent), 3)) > 100 Then
                Exit Do
            End If
        Loop While idx > 1 And counter < nCols

        AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354028685))
    End Sub

    ''' <summary>
    ''' Prints the first nShown columns of freq, which hold the row coordinates once
    ''' WriteTransformedMatrix has run, under a heading built from the row and column counts.
    ''' </summary>
    Public Sub WriteMatrixReport(ByRef nRows As Integer, ByRef nCols As Integer, ByRef freq As Double(,))
        Dim nShown, i, r, f As Integer
        Dim cell, colName As String

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354026144) & Str(nRows) & EnvironmentProbe.dgh(-354026214) & Str(nCols))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354026188))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027006)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354029017) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354028995)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        ' In weighted mode with at most 3000 rows, the values are also saved. A fixed command
        ' runs, then one command per factor column built from its name, and then the rows are
        ' bulk-copied. Other cases get only the text report.
        If AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354026898) And nRows <= 3000 Then
            Dim table As DataTable
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354026286))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354026259)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            table = New DataTable()
            table.Columns.Add(EnvironmentProbe.dgh(-354028210))
            Dim column As DataColumn
            For r = 1 To nShown
                colName = EnvironmentProbe.dgh(-354028178) & CStr(r)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354026341) & colName & EnvironmentProbe.dgh(-354027742)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                column = New DataColumn()
                column.ColumnName = colName
                table.Columns.Add(column)
            Next

            Dim row As DataRow
            For r = 1 To nRows
                row = table.NewRow()
                row(EnvironmentProbe.dgh(-354028210)) = Trim(AppUtilities.ColumnNames(r))
                AppUtilities.ExportBuffer = Left(AppUtilities.ColumnNames(r) & New String(" "c, 15), 15)
                For f = 1 To nShown
                    ' The table receives the formatted text without the Replace step that the
                    ' report cell applies.
                    row(EnvironmentProbe.dgh(-354028178) & CStr(f)) = Format(freq(r, f), EnvironmentProbe.dgh(-354028890))
                    cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(freq(r, f), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                    AppUtilities.ExportBuffer &= cell
                Next
                ReportWriter.WriteLine(AppUtilities.ExportBuffer)
                table.Rows.Add(row)
            Next

            AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354026286))
        Else
            For r = 1 To nRows
                AppUtilities.ExportBuffer = Left(AppUtilities.ColumnNames(r) & New String(" "c, 15), 15)
                For f = 1 To nShown
                    cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(freq(r, f), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                    AppUtilities.ExportBuffer &= cell
                Next
                ReportWriter.WriteLine(AppUtilities.ExportBuffer)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Prints and saves the first nShown columns of matrix, one line per input column labelled from
    ''' AppUtilities.RowLabels. Here nShown stops at nCols−1, one below what WriteLateBoundMatrix
    ''' can compute.
    ''' </summary>
    Public Sub WriteFloatMatrixReport(ByRef nCols As Integer, ByRef matrix As Single(,))
        Dim i, r, f As Integer
        Dim table As DataTable
        Dim nShown As Integer
        Dim row As DataRow
        Dim cell As String

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.dgh(-354026431))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354027476)
        For i = 1 To nShown
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354029017) & Trim(Str(i)) & EnvironmentProbe.dgh(-354029013)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-354026981)
        For i = 1 To nShown
            AppUtilities.ExportBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        table = New DataTable()
        AppUtilities.AddNumberedColumns(table, nShown, EnvironmentProbe.dgh(-354028110))

        For r = 1 To nCols
            row = table.NewRow()
            row(EnvironmentProbe.dgh(-354028210)) = Trim(AppUtilities.RowLabels(r))
            row(EnvironmentProbe.dgh(-354028207)) = EnvironmentProbe.dgh(-354027036)
            AppUtilities.ExportBuffer = Left(AppUtilities.RowLabels(r) & New String(" "c, 15), 15)
            For f = 1 To nShown
                row(EnvironmentProbe.dgh(-354028178) & CStr(f)) = Format(matrix(r, f), EnvironmentProbe.dgh(-354028890))
                cell = Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(matrix(r, f), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
                AppUtilities.ExportBuffer &= cell
            Next
            table.Rows.Add(row)
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next

        AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354028110))
    End Sub

    ''' <summary>
    ''' Projects each row profile onto the rescaled eigenvectors to get row coordinates, then writes
    ''' them as scores into OutputBuffer. Coordinate f of row r is Σc p_rc·v(c, nCols−f) / r_r,
    ''' where v is the eigenvector matrix after division by √(column proportion). The coordinates
    ''' replace freq(r, 1..nShown) in place, while the scores exist only in the text.
    ''' </summary>
    Public Sub WriteTransformedMatrix(ByRef nRows As Integer, ByRef nCols As Integer, ByRef freq As Double(,), ByRef eigenvectors As Single(,), ByRef buffer As Single(), ByRef rowTotals As Single(), ByRef rowMarg As Single(), ByRef grandTotal As Integer, ByRef reportName As String)
        Dim f, r, c, nShown, k, i As Integer
        Dim scores As Object(,)

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols - 1
        End If

        scores = New Object(nRows, nShown) {}

        For r = 1 To nRows
            ' The row is copied first because writing freq(r, f) would otherwise change values
            ' still needed for later factors of the same row.
            For k = 1 To nCols
                buffer(k) = freq(r, k)
            Next
            For f = 1 To nShown
                freq(r, f) = 0
                For c = 1 To nCols
                    freq(r, f) = freq(r, f) + buffer(c) * eigenvectors(c, nCols - f)
                Next
                ' A row whose proportion is zero gets coordinate 0 instead of being divided.
                If rowTotals(r) > 0 Then
                    freq(r, f) = freq(r, f) / rowTotals(r)
                End If
                If rowTotals(r) = 0 Then
                    freq(r, f) = 0
                End If
            Next
        Next

        OutputBuffer = EnvironmentProbe.dgh(-354026867)
        OutputBuffer &= EnvironmentProbe.dgh(-354026775)
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        OutputBuffer &= EnvironmentProbe.dgh(-354028995)
        For i = 1 To nShown
            OutputBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)

        For f = 1 To nRows
            OutputBuffer &= Left(AppUtilities.ColumnNames(f) & New String(" "c, 15), 15)
            For c = 1 To nShown
                ' Each coordinate is multiplied by √(n_r·(N−1)/(N−n_r)), using the raw row total
                ' n_r and the grand total N. Example: n_r = 25 and N = 101 give √(2500/76) ≈ 5.74,
                ' so coordinate 0.2 becomes about 1.15.
                scores(f, c) = freq(f, c) * Sqrt(rowMarg(f) * (grandTotal - 1) / (grandTotal - rowMarg(f)))
                OutputBuffer &= Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(scores(f, c), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
            Next
            OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        Next

        OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)
    End Sub

    ''' <summary>
    ''' Turns the column cross-product matrix into column coordinates in place and appends their
    ''' scores to OutputBuffer and to a DataTable saved by BulkCopyValue. eigenvalues is typed
    ''' Object, so indexing into the Single array passed in is resolved at run time.
    ''' </summary>
    Public Sub WriteLateBoundMatrix(ByRef nCols As Integer, ByRef eigenvalues As Object, ByRef matrix As Single(,), ByRef eigenvectors As Single(,), ByRef buffer As Single(), ByRef colTotals As Single(), ByVal nFactors As Integer, ByRef colMarg As Single(), ByRef grandTotal As Integer, ByRef reportName As String)
        Dim f, r, r2, c, k, nShown, c0 As Integer
        Dim table As DataTable
        Dim row As DataRow
        Dim scores As Object(,)
        Dim i As Integer

        If nCols > 10 Then
            nShown = 10
        Else
            nShown = nCols
        End If

        scores = New Object(nCols, nShown) {}

        For r = 1 To nCols
            For c0 = 1 To nCols
                ' Row r is copied because its first nShown entries are overwritten while the sum
                ' for later factors still needs their old values.
                buffer(c0) = matrix(r, c0)
            Next
            For f = 1 To nShown
                matrix(r, f) = 0
                For k = 1 To nCols
                    If eigenvectors(k, nCols - f) <> 0 Then
                        ' Multiplying by √(column proportion) undoes the division made in
                        ' SolveWeightedMatrix, so the sum uses the components as the solver
                        ' returned them; zero components are skipped.
                        matrix(r, f) = matrix(r, f) + buffer(k) * eigenvectors(k, nCols - f) * Sqrt(colTotals(k))
                    End If
                Next
                ' The sum is divided by √(eigenvalue × column proportion) for slot nFactors−f.
                ' Example: eigenvalue 0.25 and proportion 0.04 give √0.01 = 0.1, so the sum is
                ' multiplied by 10. A zero in either value sets the coordinate to 0, and a
                ' negative eigenvalue leaves the sum undivided.
                If nFactors > f Then
                    If eigenvalues(nFactors - f) > 0 And colTotals(r) > 0 Then
                        matrix(r, f) = matrix(r, f) / Sqrt(eigenvalues(nFactors - f) * colTotals(r))
                    End If
                    If eigenvalues(nFactors - f) = 0 Or colTotals(r) = 0 Then
                        matrix(r, f) = 0
                    End If
                End If
            Next
        Next

        OutputBuffer &= ""
        OutputBuffer &= ""
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        OutputBuffer &= EnvironmentProbe.dgh(-354026858)
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        OutputBuffer &= EnvironmentProbe.dgh(-354028995)
        For i = 1 To nShown
            OutputBuffer &= EnvironmentProbe.dgh(-354028074)
        Next
        OutputBuffer &= EnvironmentProbe.dgh(-354026867)

        table = New DataTable()
        AppUtilities.AddNumberedColumns(table, nShown, EnvironmentProbe.dgh(-354027885))

        For r2 = 1 To nCols
            OutputBuffer &= Left(AppUtilities.RowLabels(r2) & New String(" "c, 15), 15)
            row = table.NewRow()
            row(EnvironmentProbe.dgh(-354028210)) = Trim(AppUtilities.RowLabels(r2))
            row(EnvironmentProbe.dgh(-354028207)) = EnvironmentProbe.dgh(-354027036)
            For c = 1 To nShown
                ' Uses the same √(n·(N−1)/(N−n)) scaling as the row scores, here with the raw
                ' column total from colMarg.
                scores(r2, c) = matrix(r2, c) * Sqrt(colMarg(r2) * (grandTotal - 1) / (grandTotal - colMarg(r2)))
                row(EnvironmentProbe.dgh(-354028178) & CStr(c)) = Format(scores(r2, c), EnvironmentProbe.dgh(-354028890))
                OutputBuffer &= Right(EnvironmentProbe.dgh(-354028058) & Replace(Format(scores(r2, c), EnvironmentProbe.dgh(-354028890)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)), 9)
            Next
            table.Rows.Add(row)
            OutputBuffer &= EnvironmentProbe.dgh(-354026867)
        Next

        AppUtilities.BulkCopyValue(table, EnvironmentProbe.dgh(-354027885))
    End Sub

End Module
