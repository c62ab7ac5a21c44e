' Runs a correspondence analysis on a DataTable whose first column holds labels and whose other
' columns hold counts, then writes the results twice: as a fixed-width text report and as
' DataTables passed to AppUtilities.BulkCopyValue. RunAnalysis opens the shared ReportWriter,
' copies the table into 1-based arrays and calls ComputeFactorModel. ComputeFactorModel turns
' counts into proportions and masses, builds a symmetric column-by-column matrix, diagonalises it
' with ReduceToTridiagonal and then ComputeEigenDecomposition, and calls the Write* methods in a
' fixed order. Row coordinates overwrite the proportion matrix and column coordinates overwrite
' the symmetric matrix, so each later writer reads what an earlier one left behind.
' AppUtilities.ExportBuffer holds the text line being built, and AppUtilities.FileExtension
' collects the scaled-coordinate text that WriteFilteredMatrixTable writes at the end.
Imports System.IO

Module StatisticsReport
    Public ReportHeader As String
    ''' <summary>
    ''' Shared report writer. RunAnalysis creates it, every Write* method appends to it, and
    ''' ComputeFactorModel disposes it, either at its end or when it stops on an empty column. The
    ''' Write* methods must therefore run only while ComputeFactorModel is in progress.
    ''' </summary>
    Public ReportWriter As StreamWriter

    ''' <summary>
    ''' Drives one full run: it picks the report file, copies Quad into 1-based arrays and hands
    ''' everything to ComputeFactorModel. Quad is read as column 0 holding the row label and columns
    ''' 1 onward holding values that CSng must accept. CodeUcwords, TB_Words, TheLastFilteredWord,
    ''' Ipotesi_Univariate, Separatore and ENABLE are only passed through.
    ''' </summary>
    Public Sub RunAnalysis(ByRef Quad As DataTable, ByRef CodeUcwords(,) As Single, ByRef TB_Words() As String, ByRef TheLastFilteredWord As Integer, ByRef Ipotesi_Univariate() As Single, ByRef Separatore As String, ByRef ENABLE As Boolean)

        Dim FileName As String = Nothing
        Dim FilePath As String
        Dim ColumnsName() As String
        Dim RowsName() As String
        Dim FrequencyMatrix(,) As Single
        Dim CorrelationMatrix(,) As Single
        Dim Eigenvectors(,) As Single
        Dim Eigenvalues() As Single
        Dim OffDiagonal() As Single
        Dim RowSums() As Single
        Dim ColumnSums() As Single
        Dim RowsNumber, ColumnsNumber As Integer
        Dim TypeOfAnalysis As Short
        Dim ErrorCode As Short = 0
        ' Status picks one of three report file names: values up to 2, exactly 7, or exactly 8.
        ' Any other value leaves FileName as Nothing, so the path is just the two AppUtilities
        ' prefixes joined.
        Dim Status As Short = AppUtilities.TopMargin
        Dim I, J As Integer

        If Status <= 2 Then
            FileName = EnvironmentProbe.DecodeString(-354027266)
        ElseIf Status = 7 Then
            FileName = EnvironmentProbe.DecodeString(-354027384)
        ElseIf Status = 8 Then
            FileName = EnvironmentProbe.DecodeString(-354027366)
        End If
        FilePath = AppUtilities.NetworkTimeText & AppUtilities.DomainName & FileName
        ' The old report is removed first because the writer below opens in append mode. Without
        ' the delete, a rerun would add to the previous report instead of replacing it.
        AppUtilities.DeleteFileIfExists(FilePath)

        ReportWriter = New StreamWriter(AppUtilities.NetworkTimeText & AppUtilities.DomainName & FileName, True, System.Text.Encoding.UTF8)

        AppUtilities.ExportBuffer = Nothing
        If TheLastFilteredWord = 0 Then AppUtilities.EndIndex = 1

        ' Column 0 of Quad is the row label, so only Columns.Count - 1 data columns take part in
        ' the analysis.
        RowsNumber = Quad.Rows.Count
        ColumnsNumber = Quad.Columns.Count - 1

        ' Every array below is sized one larger than needed and used from index 1. Slot 0 is never
        ' filled, and the eigen routines and all Write* methods rely on this 1-based layout.
        ReDim ColumnsName(ColumnsNumber)
        For J = 1 To ColumnsNumber
            ColumnsName(J) = Trim(Quad.Columns(J).ColumnName)
        Next
        ReDim FrequencyMatrix(RowsNumber, ColumnsNumber)
        ReDim RowsName(RowsNumber)
        ReDim CorrelationMatrix(ColumnsNumber, ColumnsNumber)
        ReDim Eigenvectors(ColumnsNumber, ColumnsNumber)
        ReDim Eigenvalues(ColumnsNumber)
        ReDim OffDiagonal(ColumnsNumber)
        ReDim RowSums(RowsNumber)
        ReDim ColumnSums(ColumnsNumber)

        For I = 0 To RowsNumber - 1
            RowsName(I + 1) = CStr(Quad.Rows(I).Item(0))
            For J = 0 To ColumnsNumber - 1
                FrequencyMatrix(I + 1, J + 1) = CSng(Quad.Rows(I).Item(J + 1))
            Next J
        Next I

        ' Value 3 turns on every optional table in ComputeFactorModel. A value of 2 would keep the
        ' cumulative eigenvalue table but drop the value, contribution and loadings tables.
        TypeOfAnalysis = 3
        ComputeFactorModel(RowsNumber, ColumnsNumber, FrequencyMatrix, TypeOfAnalysis, CorrelationMatrix, Eigenvalues, OffDiagonal, Eigenvectors, RowSums, ColumnSums, ErrorCode, RowsName, ColumnsName, CodeUcwords, TB_Words, TheLastFilteredWord, Ipotesi_Univariate, Separatore, ENABLE)
        ' FilterText receives the report path only after ComputeFactorModel has returned.
        AppUtilities.FilterText = AppUtilities.NetworkTimeText & AppUtilities.DomainName & FileName

        ' ErrorCode comes back from ComputeFactorModel. A nonzero value shows the code, and End
        ' stops the whole application, not just this routine.
        If ErrorCode <> 0 Then
            MsgBox(EnvironmentProbe.DecodeString(-354027340) + ErrorCode)
            End
        End If

        ' ZoomLevel ends up equal to the number of factors the Write* methods report:
        ' ColumnsNumber - 1, capped at 10. For example, 4 data columns give 3 and 25 columns give
        ' 10.
        If ColumnsNumber <= 10 Then
            AppUtilities.ZoomLevel = CShort(ColumnsNumber - 1)
        Else
            AppUtilities.ZoomLevel = 10
        End If
    End Sub

    ''' <summary>
    ''' Turns the count matrix into proportions, builds the symmetric column matrix, diagonalises it
    ''' and writes every table. On return, FrequencyMatrix holds row coordinates in its first
    ''' Factors columns and CorrelationMatrix holds column coordinates. Eigenvalues are sorted
    ''' ascending, and each row of Eigenvectors is divided by the square root of its column mass.
    ''' The largest eigenvalue, at index ColumnsNumber, is the trivial one (1 in the example at the
    ''' matrix loop). Every writer skips it by reading factor K from index ColumnsNumber - K.
    ''' </summary>
    Public Sub ComputeFactorModel(ByRef RowsNumber As Integer, ByRef ColumnsNumber As Integer, ByRef FrequencyMatrix(,) As Single, ByRef TypeOfAnalysis As Short, ByRef CorrelationMatrix(,) As Single, ByRef Eigenvalues() As Single, ByRef OffDiagonal() As Single, ByRef Eigenvectors(,) As Single, ByRef RowSums() As Single, ByRef ColumnSums() As Single, ByRef ErrorCode As Short, ByRef RowsName() As String, ByRef ColumnsName() As String, ByRef CodeUcwords(,) As Single, ByRef TB_Words() As String, ByRef TheLastFilteredWord As Integer, ByRef Ipotesi_Univariate() As Single, ByRef Separatore As String, ByRef ENABLE As Boolean)

        Dim ResultCount As Integer
        ' RowTotals and ColumnTotals keep the raw counts. RowSums and ColumnSums are divided by
        ' GrandTotal below, but the scaling in WriteTransformedMatrix and WriteScaledTransform
        ' needs the undivided totals.
        Dim RowTotals(RowsNumber) As Single
        Dim ColumnTotals(ColumnsNumber) As Single
        ' GrandTotal is an Integer and CInt rounds after each addition, so it equals the exact
        ' total only when every cell holds a whole number.
        Dim GrandTotal As Integer
        Dim NonZeroCount() As Single
        Dim MaxNonZero As Integer
        Dim ColumnIndex(,) As Single
        Dim Position As Integer
        Dim FirstColumn, SecondColumn As Integer
        Dim Dimension As Integer
        Dim TableName As String
        Dim I, J, K, L As Integer

        GrandTotal = 0
        ReDim NonZeroCount(RowsNumber)
        ' MaxNonZero starts at 1 so that ColumnIndex always gets at least one slot per row, even
        ' if no cell reaches 1.
        MaxNonZero = 1
        For I = 1 To RowsNumber
            RowSums(I) = 0
            For J = 1 To ColumnsNumber
                GrandTotal = CInt(GrandTotal + FrequencyMatrix(I, J))
                RowSums(I) = RowSums(I) + FrequencyMatrix(I, J)
                ' Only cells of at least 1 are counted. This count sizes the sparse index built
                ' below, so it must use the same >= 1 test as that index.
                If FrequencyMatrix(I, J) >= 1 Then
                    NonZeroCount(I) = NonZeroCount(I) + 1
                End If
                RowTotals(I) = RowSums(I)
            Next J
            If NonZeroCount(I) > MaxNonZero Then MaxNonZero = CInt(NonZeroCount(I))
        Next I

        For J = 1 To ColumnsNumber
            ColumnSums(J) = 0
            For I = 1 To RowsNumber
                ColumnSums(J) = ColumnSums(J) + FrequencyMatrix(I, J)
                ColumnTotals(J) = ColumnSums(J)
            Next I
            ' A column with no counts would give a zero mass and a division by zero in the matrix.
            ' The run stops here: it closes ReportWriter, sets Labels(62) and returns with
            ' ErrorCode still 0, so RunAnalysis carries on with its closing steps.
            If ColumnSums(J) <= 0 Then
                MsgBox(EnvironmentProbe.DecodeString(-354027448) & Str(J) & EnvironmentProbe.DecodeString(-354027422))
                ReportWriter.Dispose()
                AppUtilities.Labels(62) = EnvironmentProbe.DecodeString(-354027394)
                Exit Sub
            End If
            ' ColumnSums becomes the column mass, the share of GrandTotal that falls in that
            ' column.
            ColumnSums(J) = ColumnSums(J) / GrandTotal
        Next J

        ' ColumnIndex(I, P) lists, left to right, the column numbers of row I's cells that are at
        ' least 1. Unused slots stay 0, which the matrix loop reads as empty.
        ReDim ColumnIndex(RowsNumber, MaxNonZero)
        For I = 1 To RowsNumber
            Position = 0
            For J = 1 To ColumnsNumber
                If FrequencyMatrix(I, J) >= 1 Then
                    Position = Position + 1
                    ColumnIndex(I, Position) = J
                End If
            Next J
        Next I

        For I = 1 To RowsNumber
            ' A row with no counts shows a message and ends the program through End. The
            ' empty-column case above only leaves this routine.
            If RowSums(I) <= 0 Then
                MsgBox(EnvironmentProbe.DecodeString(-354027519) & Str(I) & EnvironmentProbe.DecodeString(-354027422))
                End
            End If
            ' From here on, RowSums are row masses and FrequencyMatrix holds proportions of
            ' GrandTotal. All later steps and every Write* method work on these proportions.
            RowSums(I) = RowSums(I) / GrandTotal
            For J = 1 To ColumnsNumber
                FrequencyMatrix(I, J) = FrequencyMatrix(I, J) / GrandTotal
            Next J
        Next I

        ' ReDim without Preserve zeroes the matrix, which the accumulation below relies on.
        ReDim CorrelationMatrix(ColumnsNumber, ColumnsNumber)
        ' Builds S(j,k) = sum over rows of p(i,j) p(i,k) / (r(i) sqrt(c(j) c(k))). It visits only
        ' the pairs of occupied cells in each row through ColumnIndex, since empty cells add
        ' nothing. Example: counts [[2,0],[1,1]] with total 4 give p = [[.5,0],[.25,.25]], r =
        ' [.5,.5] and c = [.75,.25]. Hence S = [[.8333,.2887],[.2887,.5]], whose eigenvalues are 1
        ' and .3333.
        For K = 1 To MaxNonZero
            For L = 1 To MaxNonZero
                For I = 1 To RowsNumber
                    If ColumnIndex(I, K) > 0 And ColumnIndex(I, L) > 0 Then
                        FirstColumn = CInt(ColumnIndex(I, K))
                        SecondColumn = CInt(ColumnIndex(I, L))
                        CorrelationMatrix(FirstColumn, SecondColumn) = CSng(CorrelationMatrix(FirstColumn, SecondColumn) + FrequencyMatrix(I, FirstColumn) * FrequencyMatrix(I, SecondColumn) / (RowSums(I) * Math.Sqrt(ColumnSums(FirstColumn) * ColumnSums(SecondColumn))))
                    End If
                Next I
            Next L
        Next K

        ' ReduceToTridiagonal reads only the lower triangle of CorrelationMatrix and leaves it
        ' unchanged, which WriteScaledTransform needs later. Its results reach
        ' ComputeEigenDecomposition through Eigenvalues, OffDiagonal and Eigenvectors. Afterwards
        ' Eigenvalues is ascending, and column k of Eigenvectors belongs to Eigenvalues(k); in the
        ' example they are .3333 then 1.
        Dimension = ColumnsNumber
        ReduceToTridiagonal(Dimension, CorrelationMatrix, Eigenvalues, OffDiagonal, Eigenvectors)
        ComputeEigenDecomposition(Dimension, Eigenvalues, OffDiagonal, Eigenvectors, ErrorCode)
        ' The eigenvalue table is written before any coordinate table, so it comes first in the
        ' report.
        If TypeOfAnalysis > 1 Then
            WriteCumulativeTable(ColumnsNumber, Eigenvalues, Separatore)
        End If

        ' Dividing row K of every eigenvector by sqrt(c(K)) lets the vectors be applied directly
        ' to row proportions in WriteTransformedMatrix. WriteScaledTransform multiplies the
        ' sqrt(c) back in.
        For K = 1 To ColumnsNumber
            For L = 1 To ColumnsNumber
                Eigenvectors(K, L) = CSng(Eigenvectors(K, L) / Math.Sqrt(ColumnSums(K)))
            Next L
        Next K

        ' OffDiagonal is no longer needed after the eigen step and is reused as scratch space for
        ' one matrix row. The order matters: WriteTransformedMatrix overwrites FrequencyMatrix
        ' with the row coordinates that WriteValueTable, WriteContributionTable and
        ' WriteLoadingsTable read. WriteScaledTransform overwrites CorrelationMatrix with the
        ' column coordinates that the three column tables read.
        WriteTransformedMatrix(RowsNumber, ColumnsNumber, FrequencyMatrix, Eigenvectors, OffDiagonal, RowSums, RowTotals, GrandTotal, RowsName, Separatore)
        If TypeOfAnalysis = 3 Then
            WriteValueTable(RowsNumber, ColumnsNumber, FrequencyMatrix, RowsName)
        End If
        WriteScaledTransform(ColumnsNumber, Eigenvalues, CorrelationMatrix, Eigenvectors, OffDiagonal, ColumnSums, ColumnTotals, GrandTotal, ColumnsName, Separatore)
        If TypeOfAnalysis = 3 Then
            WriteFilteredValueTable(ColumnsNumber, CorrelationMatrix, ColumnsName, ENABLE)
        End If
        If TypeOfAnalysis = 3 Then
            ' WriteContributionTable calls RunConditionalUpdate on both of its target table names
            ' before saving. WriteColumnContributionTable saves to the same names without that
            ' call, so these two calls must stay in this order.
            WriteContributionTable(RowsNumber, ColumnsNumber, FrequencyMatrix, RowSums, RowsName, Eigenvalues)
        End If
        If TypeOfAnalysis = 3 Then
            WriteColumnContributionTable(ColumnsNumber, CorrelationMatrix, ColumnSums, ColumnsName, Eigenvalues)
        End If
        If TypeOfAnalysis = 3 Then
            WriteLoadingsTable(RowsNumber, ColumnsNumber, FrequencyMatrix, RowsName)
        End If
        If TypeOfAnalysis = 3 Then
            ' WriteFilteredMatrixTable also writes and clears the scaled-coordinate text that
            ' WriteTransformedMatrix and WriteScaledTransform gathered in
            ' AppUtilities.FileExtension.
            WriteFilteredMatrixTable(ColumnsNumber, CorrelationMatrix, ColumnsName, ENABLE)
        End If

        ' Runs only when filtered words exist. ExportBuffer is emptied, WriteSupplementaryAnalysis
        ' receives the coordinates and eigenvalues, and whatever ExportBuffer holds afterwards is
        ' written to the report as one block.
        If TheLastFilteredWord > 0 Then
            AppUtilities.ExportBuffer = ""
            If TypeOfAnalysis = 3 Then
                TableName = EnvironmentProbe.DecodeString(-354027494)
                Statistics.WriteSupplementaryAnalysis(RowsNumber, ColumnsNumber, FrequencyMatrix, CodeUcwords, TB_Words, TheLastFilteredWord, Ipotesi_Univariate, Eigenvalues, ResultCount, AppUtilities.FilterText, TableName)
            End If
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        End If
        ' Closes the report; RunAnalysis does not touch ReportWriter after this.
        ReportWriter.Dispose()
        AppUtilities.ExportBuffer = Nothing
    End Sub

    ''' <summary>
    ''' For each row, writes the share of the row's squared entries held by each factor K:
    ''' DataMatrix(I,K)^2 divided by the sum of squares of DataMatrix(I, 1..ColumnsNumber). It runs
    ''' after WriteTransformedMatrix, so entries 1..Factors are row coordinates. The stored value
    ''' takes the sign of the coordinate; for example, entries -0.6 and 0.8 give -0.36 for factor 1.
    ''' </summary>
    Public Sub WriteLoadingsTable(ByRef RowsNumber As Integer, ByRef ColumnsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef RowsName() As String)
        Dim I, J, K As Integer
        Dim Total As Single
        Dim Table As DataTable
        Dim Row As DataRow
        Dim Factors As Integer
        Dim Cell As String
        Dim TableName As String
        Dim TableObject As Object

        ' The number of factors shown is ColumnsNumber - 1, capped at 10, which drops the trivial
        ' solution. A single data column gives 0, and every factor loop is skipped.
        If ColumnsNumber > 10 Then
            Factors = 10
        Else
            Factors = ColumnsNumber - 1
        End If
        Table = New DataTable()
        TableName = EnvironmentProbe.DecodeString(-354028174)
        ' The rows below address a label column, a kind column and one numbered column per factor
        ' by name, so the table set up here must provide them.
        AppUtilities.AddNumberedColumns(Table, Factors, TableName)

        ' Report section layout: three blank lines, the title and two blank lines, then a header
        ' with one numbered label per factor and an underline with one segment per factor.
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354027537))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354027476)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354027606) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354028995)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        For I = 1 To RowsNumber
            Row = Table.NewRow()
            Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(RowsName(I))
            ' The kind column holds one fixed value for rows and another for columns (see
            ' WriteFilteredMatrixTable), which lets both share one stored table.
            Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354027036)
            ' The label is padded or cut to exactly 15 characters so that the 9-character cells
            ' line up under the header.
            AppUtilities.ExportBuffer = Left(RowsName(I) & New String(" "c, 15), 15)
            Total = 0
            For J = 1 To ColumnsNumber
                Total = CSng(DataMatrix(I, J) ^ 2 + Total)
            Next J
            For K = 1 To Factors
                ' The cell text is the formatted ratio with one substring replaced. It is
                ' right-aligned by keeping the last 9 characters of padding plus text, so longer
                ' text is cut from the left.
                Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                ' The text report shows the unsigned ratio, while the table value is negated for a
                ' negative coordinate so the direction is kept. The positive branch stores the
                ' formatted string and leaves the conversion to the DataRow.
                If DataMatrix(I, K) < 0 Then
                    Row(EnvironmentProbe.DecodeString(-354028178) & K) = CDbl(Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890))) * -1
                Else
                    Row(EnvironmentProbe.DecodeString(-354028178) & K) = Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890))
                End If
                AppUtilities.ExportBuffer &= Cell
            Next K
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
            Table.Rows.Add(Row)
        Next I

        TableName = EnvironmentProbe.DecodeString(-354028174)
        TableObject = Table
        ' BulkCopyValue receives the table as an Object by reference, and the result is cast back.
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Column counterpart of WriteLoadingsTable. It reads the column coordinates that
    ''' WriteScaledTransform left in DataMatrix and divides each squared coordinate by the sum of
    ''' squares over all ItemsNumber entries of that row. It saves under the same table name as
    ''' WriteLoadingsTable, with the column kind value. It also writes the text held in
    ''' AppUtilities.FileExtension as the last block of the report and then resets it.
    ''' </summary>
    Public Sub WriteFilteredMatrixTable(ByRef ItemsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef ItemsName() As String, ByRef UseOwnLabels As Boolean)
        Dim I, J, K As Integer
        Dim Table As DataTable
        Dim Row As DataRow
        Dim Factors As Integer
        Dim Total As Single
        Dim Column As DataColumn
        Dim Cell As String
        Dim TableName As String
        Dim TableObject As Object

        If ItemsNumber > 10 Then
            Factors = 10
        Else
            Factors = ItemsNumber - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354027728))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026555)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354027606) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026540)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        ' The columns are added inline here: the label, the kind and the numbered factor columns
        ' that the row assignments below address by name.
        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
        For I = 1 To Factors
            Column = New DataColumn()
            Column.ColumnName = EnvironmentProbe.DecodeString(-354028178) & I
            Table.Columns.Add(Column)
        Next I

        For I = 1 To ItemsNumber
            Row = Table.NewRow()
            ' The item's own name is stored when its first three trimmed characters equal the
            ' compared prefix, or when UseOwnLabels is False. In every other case
            ' AppUtilities.RowLabels(I) is stored, so RowLabels needs an entry for each item
            ' index.
            If Left(Trim(ItemsName(I)), 3) = EnvironmentProbe.DecodeString(-354026533) Or Not UseOwnLabels Then
                Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(ItemsName(I))
            Else
                Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(AppUtilities.RowLabels(I))
            End If
            Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354028188)
            ' Column labels are fitted to 5 characters, narrower than the 15 used for rows.
            AppUtilities.ExportBuffer = Left(ItemsName(I) & New String(" "c, 5), 5)
            Total = 0
            For J = 1 To ItemsNumber
                Total = CSng(DataMatrix(I, J) ^ 2 + Total)
            Next J
            For K = 1 To Factors
                Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                If DataMatrix(I, K) < 0 Then
                    Row(EnvironmentProbe.DecodeString(-354028178) & K) = CDbl(Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890))) * -1
                Else
                    Row(EnvironmentProbe.DecodeString(-354028178) & K) = Format(DataMatrix(I, K) ^ 2 / Total, EnvironmentProbe.DecodeString(-354028890))
                End If
                AppUtilities.ExportBuffer &= Cell
            Next K
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
            Table.Rows.Add(Row)
        Next I

        TableName = EnvironmentProbe.DecodeString(-354028174)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
        ' FileExtension holds the scaled row and column coordinates accumulated earlier, so
        ' writing it here places that block after every other section. Clearing it keeps the next
        ' run from repeating it.
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(AppUtilities.FileExtension)
        AppUtilities.FileExtension = Nothing
    End Sub

    ''' <summary>
    ''' Computes the absolute contribution of each row to each factor: mass r(i) times the squared
    ''' coordinate, divided by the factor's eigenvalue. In the two-row example, row 1 has mass .5,
    ''' coordinate .5774 and eigenvalue .3333, giving .5 * .3333 / .3333 = .5. Row 2 also gives .5,
    ''' and the contributions to a factor add up to 1.
    ''' </summary>
    Public Sub WriteContributionTable(ByRef RowsNumber As Integer, ByRef ColumnsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef Masses() As Single, ByRef RowsName() As String, ByRef Eigenvalues() As Single)
        Dim K, I As Integer
        Dim Table As DataTable
        Dim Row, DetailRow As DataRow
        Dim Factors As Integer
        Dim DetailTable As DataTable
        Dim Cell As String
        Dim TableObject As Object
        Dim TableName As String
        Dim ContributionTableName As String

        If ColumnsNumber > 10 Then
            Factors = 10
        Else
            Factors = ColumnsNumber - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028348))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354027476)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354028302) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354028995)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        ' RunConditionalUpdate on this table name, followed by ExecuteNonQuery, runs before
        ' anything is saved to it. WriteColumnContributionTable later saves to the same name
        ' without repeating them.
        TableName = EnvironmentProbe.DecodeString(-354028360)
        AppUtilities.RunConditionalUpdate(TableName)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354026515)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Long-form table: one record for each row and factor whose contribution exceeds the
        ' average 1/RowsNumber. Each record holds the row index, name, kind, factor and signed
        ' contribution.
        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354026651))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028482))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027581))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027561))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027557))

        For I = 1 To RowsNumber
            AppUtilities.ExportBuffer = Left(RowsName(I) & New String(" "c, 15), 15)
            For K = 1 To Factors
                ' Factor K uses Eigenvalues(ColumnsNumber - K); with the ascending sort, K = 1 is
                ' the largest non-trivial eigenvalue.
                Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(Masses(I) * DataMatrix(I, K) ^ 2 / Eigenvalues(ColumnsNumber - K), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                AppUtilities.ExportBuffer &= Cell
                ' The test is strictly greater than the average, so with two rows at .5 each,
                ' neither passes 1/2. Val reads the number back from the padded cell text, so the
                ' test uses the rounded, displayed value.
                If Val(Cell) > 1 / RowsNumber Then
                    Row = Table.NewRow()
                    Row(EnvironmentProbe.DecodeString(-354026651)) = I
                    Row(EnvironmentProbe.DecodeString(-354028482)) = RowsName(I)
                    Row(EnvironmentProbe.DecodeString(-354027581)) = EnvironmentProbe.DecodeString(-354027036)
                    Row(EnvironmentProbe.DecodeString(-354027561)) = K
                    ' A contribution is never negative. Its sign is set from the coordinate so the
                    ' table shows on which side of the factor the row lies.
                    If DataMatrix(I, K) > 0 Then
                        Row(EnvironmentProbe.DecodeString(-354027557)) = Val(Cell)
                    Else
                        Row(EnvironmentProbe.DecodeString(-354027557)) = Val(Cell) * -1
                    End If
                    Table.Rows.Add(Row)
                End If
            Next K
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next I

        ContributionTableName = EnvironmentProbe.DecodeString(-354028360)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, ContributionTableName)
        Table = CType(TableObject, DataTable)

        ' Wide table of the same contributions: one record per row, with a column per factor,
        ' signed by the coordinate.
        TableName = EnvironmentProbe.DecodeString(-354026636)
        AppUtilities.RunConditionalUpdate(TableName)
        DetailTable = New DataTable()
        TableName = EnvironmentProbe.DecodeString(-354026636)
        AppUtilities.AddNumberedColumns(DetailTable, Factors, TableName)
        For I = 1 To RowsNumber
            DetailRow = DetailTable.NewRow()
            DetailRow(EnvironmentProbe.DecodeString(-354028210)) = Trim(RowsName(I))
            DetailRow(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354027036)
            For K = 1 To Factors
                If DataMatrix(I, K) < 0 Then
                    DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) = Format(Masses(I) * DataMatrix(I, K) ^ 2 / Eigenvalues(ColumnsNumber - K), EnvironmentProbe.DecodeString(-354028890))
                    DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) = DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) * -1
                Else
                    DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) = Format(Masses(I) * DataMatrix(I, K) ^ 2 / Eigenvalues(ColumnsNumber - K), EnvironmentProbe.DecodeString(-354028890))
                End If
            Next K
            DetailTable.Rows.Add(DetailRow)
        Next I
        ContributionTableName = EnvironmentProbe.DecodeString(-354026636)
        TableObject = DetailTable
        AppUtilities.BulkCopyValue(TableObject, ContributionTableName)
        DetailTable = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Column version of WriteContributionTable. Masses are the column masses c(j), and DataMatrix
    ''' holds the column coordinates from WriteScaledTransform, so each cell is c(j) f(j,K)^2 /
    ''' Eigenvalues(ItemsNumber - K). Records go to the same long table and the same detail table as
    ''' the rows, without RunConditionalUpdate, so they add to whatever WriteContributionTable left
    ''' there.
    ''' </summary>
    Public Sub WriteColumnContributionTable(ByRef ItemsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef Masses() As Single, ByRef ItemsName() As String, ByRef Eigenvalues() As Single)
        Dim K, I As Integer
        Dim Table As DataTable
        Dim DetailTable As DataTable
        Dim Row, DetailRow As DataRow
        Dim Factors As Integer
        Dim Cell As String
        Dim TableObject As Object
        Dim Column As DataColumn
        Dim TableName As String

        If ItemsNumber > 10 Then
            Factors = 10
        Else
            Factors = ItemsNumber - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028410))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026555)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354028302) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026540)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354026651))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028482))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027581))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027561))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354027557))

        For I = 1 To ItemsNumber
            AppUtilities.ExportBuffer = Left(ItemsName(I) & New String(" "c, 5), 5)
            For K = 1 To Factors
                Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(Masses(I) * DataMatrix(I, K) ^ 2 / Eigenvalues(ItemsNumber - K), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                ' Example: column masses .75 and .25 with coordinates .3333 and -1 on eigenvalue
                ' .3333 give .25 and .75. Only the second exceeds 1/2, and it is stored as -.75.
                If Val(Cell) > 1 / ItemsNumber Then
                    Row = Table.NewRow()
                    ' 99999 takes the place of the row index that WriteContributionTable stores,
                    ' marking the record as a column.
                    Row(EnvironmentProbe.DecodeString(-354026651)) = 99999
                    Row(EnvironmentProbe.DecodeString(-354028482)) = ItemsName(I)
                    Row(EnvironmentProbe.DecodeString(-354027581)) = EnvironmentProbe.DecodeString(-354028188)
                    Row(EnvironmentProbe.DecodeString(-354027561)) = K
                    If DataMatrix(I, K) > 0 Then
                        Row(EnvironmentProbe.DecodeString(-354027557)) = Val(Cell)
                    Else
                        Row(EnvironmentProbe.DecodeString(-354027557)) = Val(Cell) * -1
                    End If
                    Table.Rows.Add(Row)
                End If
                AppUtilities.ExportBuffer &= Cell
            Next K
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        Next I

        TableName = EnvironmentProbe.DecodeString(-354028360)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)

        DetailTable = New DataTable()
        DetailTable.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
        DetailTable.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
        For K = 1 To Factors
            Column = New DataColumn()
            Column.ColumnName = EnvironmentProbe.DecodeString(-354028178) & K
            DetailTable.Columns.Add(Column)
        Next K
        For I = 1 To ItemsNumber
            DetailRow = DetailTable.NewRow()
            DetailRow(EnvironmentProbe.DecodeString(-354028210)) = Trim(ItemsName(I))
            DetailRow(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354028188)
            For K = 1 To Factors
                ' The value is stored as formatted text, then negated in place for a negative
                ' coordinate through the DataRow's conversion.
                DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) = Format(Masses(I) * DataMatrix(I, K) ^ 2 / Eigenvalues(ItemsNumber - K), EnvironmentProbe.DecodeString(-354028890))
                If DataMatrix(I, K) < 0 Then
                    DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) = DetailRow(EnvironmentProbe.DecodeString(-354028178) & K) * -1
                End If
            Next K
            DetailTable.Rows.Add(DetailRow)
        Next I
        TableName = EnvironmentProbe.DecodeString(-354026636)
        TableObject = DetailTable
        AppUtilities.BulkCopyValue(TableObject, TableName)
        DetailTable = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Lists the eigenvalues from the largest non-trivial one downward, each with its percentage of
    ''' the non-trivial total and the running percentage. Total adds Eigenvalues(1..ItemsNumber-1),
    ''' leaving out the largest, Eigenvalues(ItemsNumber). Example: eigenvalues .1, .3 and 1 give a
    ''' Total of .4, then rows .3 (75%, 75%) and .1 (25%, 100%).
    ''' </summary>
    Public Sub WriteCumulativeTable(ByRef ItemsNumber As Integer, ByRef Eigenvalues() As Single, ByRef Separatore As String)
        Dim Index As Integer
        Dim Table As DataTable
        Dim Factor As Short
        Dim Total As Single = 0
        Dim Row As DataRow
        Dim Cumulative, Percent, CumulativePercent As Double
        Dim NumberText, ValueText, PercentText, CumulativeText As String
        Dim TableObject As Object
        Dim TableName As String

        For Index = 1 To ItemsNumber - 1
            Total += Eigenvalues(Index)
        Next Index
        Cumulative = 0
        Index = ItemsNumber

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354026749))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028589))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028567))
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028619))

        ' RunConditionalUpdate and the following ExecuteNonQuery run against the eigenvalue table
        ' before the new rows are saved.
        Factor = 0
        TableName = EnvironmentProbe.DecodeString(-354028685)
        AppUtilities.RunConditionalUpdate(TableName)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354028785)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028846))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028827))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028823))
        ' Index starts at ItemsNumber and is decremented before use, so the first row is
        ' Eigenvalues(ItemsNumber - 1). Do ... Loop While runs at least once and stops after Index
        ' 1, giving ItemsNumber - 1 rows when ItemsNumber is 2 or more.
        Do
            Factor = CShort(Factor + 1)
            Index = Index - 1
            Cumulative += Eigenvalues(Index)
            Percent = Eigenvalues(Index) * 100 / Total
            CumulativePercent = Cumulative * 100 / Total
            ' The factor number is right-aligned in 3 characters; the eigenvalue, percent and
            ' cumulative fields are then right-aligned to 15, 20 and 20 characters.
            NumberText = Right(EnvironmentProbe.DecodeString(-354028804) & Str(Factor), 3)
            ValueText = Right(EnvironmentProbe.DecodeString(-354028923) & NumberText & EnvironmentProbe.DecodeString(-354028910) & Replace(Format(Eigenvalues(Index), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 15)
            PercentText = Right(EnvironmentProbe.DecodeString(-354028869) & Replace(Format(Percent, EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 20)
            CumulativeText = Right(EnvironmentProbe.DecodeString(-354028869) & Replace(Format(CumulativePercent, EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 20)
            ReportWriter.WriteLine(ValueText & PercentText & CumulativeText)
            Row = Table.NewRow()
            Row(EnvironmentProbe.DecodeString(-354028846)) = Factor
            Row(EnvironmentProbe.DecodeString(-354028827)) = Eigenvalues(Index)
            ' The stored percentage uses its own format, while the eigenvalue is stored as the raw
            ' Single.
            Row(EnvironmentProbe.DecodeString(-354028823)) = Format(Percent, EnvironmentProbe.DecodeString(-354028962))
            Table.Rows.Add(Row)
        Loop While Index > 1 And Factor < ItemsNumber

        TableName = EnvironmentProbe.DecodeString(-354028685)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Writes the row coordinates that WriteTransformedMatrix left in DataMatrix, one line per row
    ''' with Factors cells, and saves them as a wide table with the row kind value. Any exception
    ''' while filling or saving is shown in a message box and the method returns, leaving the report
    ''' section as far as it got.
    ''' </summary>
    Public Sub WriteValueTable(ByRef RowsNumber As Integer, ByRef ColumnsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef RowsName() As String)
        Dim K, I As Integer
        Dim Table As DataTable
        Dim Factors As Integer
        Dim Row As DataRow
        Dim Cell As String
        Dim TableObject As Object
        Dim TableName As String
        Dim SaveName As String

        If ColumnsNumber > 10 Then
            Factors = 10
        Else
            Factors = ColumnsNumber - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354028959))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354027476)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354029017) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354028995)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        Table = New DataTable()
        TableName = EnvironmentProbe.DecodeString(-354028110)
        AppUtilities.AddNumberedColumns(Table, Factors, TableName)
        Try
            For I = 1 To RowsNumber
                Row = Table.NewRow()
                Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(RowsName(I))
                Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354027036)
                AppUtilities.ExportBuffer = Left(RowsName(I) & New String(" "c, 15), 15)
                For K = 1 To Factors
                    Row(EnvironmentProbe.DecodeString(-354028178) & K) = Format(DataMatrix(I, K), EnvironmentProbe.DecodeString(-354028890))
                    Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(DataMatrix(I, K), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                    AppUtilities.ExportBuffer &= Cell
                Next K
                ReportWriter.WriteLine(AppUtilities.ExportBuffer)
                Table.Rows.Add(Row)
            Next I
            SaveName = EnvironmentProbe.DecodeString(-354028110)
            TableObject = Table
            AppUtilities.BulkCopyValue(TableObject, SaveName)
            Table = CType(TableObject, DataTable)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column counterpart of WriteValueTable. It writes the column coordinates that
    ''' WriteScaledTransform left in DataMatrix and saves them under the same table name as
    ''' WriteValueTable, with the column kind value. RunConditionalUpdate is called on a different
    ''' table name before the table is built.
    ''' </summary>
    Public Sub WriteFilteredValueTable(ByRef ItemsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef ItemsName() As String, ByRef UseOwnLabels As Boolean)
        Dim I, K As Integer
        Dim Table As DataTable
        Dim Factors As Integer
        Dim Row As DataRow
        Dim Column As DataColumn
        Dim Cell As String
        Dim TableObject As Object
        Dim TableName As String

        If ItemsNumber > 10 Then
            Factors = 10
        Else
            Factors = ItemsNumber - 1
        End If

        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine(EnvironmentProbe.DecodeString(-354026710))
        ReportWriter.WriteLine("")
        ReportWriter.WriteLine("")

        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026555)
        For K = 1 To Factors
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.DecodeString(-354029017) & Trim(Str(K)) & EnvironmentProbe.DecodeString(-354029013)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)
        AppUtilities.ExportBuffer = EnvironmentProbe.DecodeString(-354026540)
        For K = 1 To Factors
            AppUtilities.ExportBuffer &= EnvironmentProbe.DecodeString(-354028074)
        Next K
        ReportWriter.WriteLine(AppUtilities.ExportBuffer)

        TableName = EnvironmentProbe.DecodeString(-354026788)
        AppUtilities.RunConditionalUpdate(TableName)
        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
        For I = 1 To Factors
            Column = New DataColumn()
            Column.ColumnName = EnvironmentProbe.DecodeString(-354028178) & I
            Table.Columns.Add(Column)
        Next I

        For I = 1 To ItemsNumber
            Row = Table.NewRow()
            If Left(Trim(ItemsName(I)), 3) = EnvironmentProbe.DecodeString(-354026533) Or Not UseOwnLabels Then
                Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(ItemsName(I))
            Else
                Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(AppUtilities.RowLabels(I))
            End If
            Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354028188)
            AppUtilities.ExportBuffer = Left(ItemsName(I) & New String(" "c, 5), 5)
            For K = 1 To Factors
                Row(EnvironmentProbe.DecodeString(-354028178) & K) = Format(DataMatrix(I, K), EnvironmentProbe.DecodeString(-354028890))
                Cell = Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(DataMatrix(I, K), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
                AppUtilities.ExportBuffer &= Cell
            Next K
            ReportWriter.WriteLine(AppUtilities.ExportBuffer)
            Table.Rows.Add(Row)
        Next I

        TableName = EnvironmentProbe.DecodeString(-354028110)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Computes the row principal coordinates and puts them into DataMatrix(I, 1..Factors): f(i,K)
    ''' = sum over j of p(i,j) Eigenvectors(j, ColumnsNumber - K), divided by r(i). Because
    ''' p(i,j)/r(i) is row i's profile and the eigenvectors already carry 1/sqrt(c), this projects
    ''' the profile onto factor K. In the example, row 1 (profile 1, 0) gets .5774 and row 2
    ''' (profile .5, .5) gets -.5774, up to a sign shared by the factor.
    ''' </summary>
    Public Sub WriteTransformedMatrix(ByRef RowsNumber As Integer, ByRef ColumnsNumber As Integer, ByRef DataMatrix(,) As Single, ByRef Eigenvectors(,) As Single, ByRef Buffer() As Single, ByRef Masses() As Single, ByRef Totals() As Single, ByRef GrandTotal As Integer, ByRef RowsName() As String, ByRef Separatore As String)
        Dim K, J, I As Integer
        Dim Table As DataTable
        Dim Factors As Integer
        Dim Row As DataRow
        Dim Scaled(,) As Single
        Dim TableObject As Object
        Dim TableName As String

        If ColumnsNumber > 10 Then
            Factors = 10
        Else
            Factors = ColumnsNumber - 1
        End If
        ReDim Scaled(RowsNumber, Factors)

        For I = 1 To RowsNumber
            For J = 1 To ColumnsNumber
                Buffer(J) = DataMatrix(I, J)
            Next J
            For K = 1 To Factors
                DataMatrix(I, K) = 0
                For J = 1 To ColumnsNumber
                    DataMatrix(I, K) = DataMatrix(I, K) + Buffer(J) * Eigenvectors(J, ColumnsNumber - K)
                Next J
                ' A zero mass gives a coordinate of 0 instead of a division by zero.
                If Masses(I) > 0 Then
                    DataMatrix(I, K) = DataMatrix(I, K) / Masses(I)
                End If
                If Masses(I) = 0 Then
                    DataMatrix(I, K) = 0
                End If
            Next K
        Next I

        Table = New DataTable()
        TableName = EnvironmentProbe.DecodeString(-354027885)
        AppUtilities.AddNumberedColumns(Table, Factors, TableName)
        ' Starts the scaled-coordinate text block in AppUtilities.FileExtension. Nothing is
        ' written to ReportWriter here; WriteFilteredMatrixTable writes the block later.
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026775)
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
        For K = 1 To RowsNumber
            Row = Table.NewRow()
            Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(RowsName(K))
            Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354027036)
            AppUtilities.FileExtension &= Left(RowsName(K) & New String(" "c, 15), 15)
            For J = 1 To Factors
                ' Scaling factor sqrt(n(i) (N - 1) / (N - n(i))), with raw row total n(i) and
                ' GrandTotal N. For n(i) = 2 and N = 4 it is sqrt(2 * 3 / 2) = 1.732, so .5774
                ' becomes 1.0. DataMatrix keeps the unscaled coordinates for the later tables.
                Scaled(K, J) = CSng(DataMatrix(K, J) * Math.Sqrt(Totals(K) * (GrandTotal - 1) / (GrandTotal - Totals(K))))
                Row(EnvironmentProbe.DecodeString(-354028178) & J) = Format(Scaled(K, J), EnvironmentProbe.DecodeString(-354028890))
                AppUtilities.FileExtension &= Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(Scaled(K, J), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
            Next J
            Table.Rows.Add(Row)
            AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
        Next K
        TableName = EnvironmentProbe.DecodeString(-354027885)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
    End Sub

    ''' <summary>
    ''' Computes the column principal coordinates from the symmetric matrix. DataMatrix holds S, and
    ''' Eigenvectors(j, n-K) * sqrt(c(j)) restores the unit eigenvector u, so the inner sum is S u =
    ''' lambda u(i). Dividing by sqrt(lambda c(i)) then gives sqrt(lambda) u(i) / sqrt(c(i)). In the
    ''' example this gives .3333 and -1, up to the factor's sign, and the results replace
    ''' DataMatrix(I, 1..Factors).
    ''' </summary>
    Public Sub WriteScaledTransform(ByRef ItemsNumber As Integer, ByRef Eigenvalues() As Single, ByRef DataMatrix(,) As Single, ByRef Eigenvectors(,) As Single, ByRef Buffer() As Single, ByRef Masses() As Single, ByRef Totals() As Single, ByRef GrandTotal As Integer, ByRef ItemsName() As String, ByRef Separatore As String)
        Dim I, K, J As Integer
        Dim Table As DataTable
        Dim Factors As Integer
        Dim Row As DataRow
        Dim Scaled(,) As Single
        Dim Column As DataColumn
        Dim TableObject As Object
        Dim TableName As String

        If ItemsNumber > 10 Then
            Factors = 10
        Else
            Factors = ItemsNumber - 1
        End If
        ReDim Scaled(ItemsNumber, Factors)

        For I = 1 To ItemsNumber
            For J = 1 To ItemsNumber
                Buffer(J) = DataMatrix(I, J)
            Next J
            For K = 1 To Factors
                DataMatrix(I, K) = 0
                For J = 1 To ItemsNumber
                    DataMatrix(I, K) = CSng(DataMatrix(I, K) + Buffer(J) * Eigenvectors(J, ItemsNumber - K) * Math.Sqrt(Masses(J)))
                Next J
                ' The two Ifs cover a positive and a zero eigenvalue or mass. A slightly negative
                ' eigenvalue with a positive mass matches neither and keeps the unscaled sum.
                If Eigenvalues(ItemsNumber - K) > 0 And Masses(I) > 0 Then
                    DataMatrix(I, K) = CSng(DataMatrix(I, K) / Math.Sqrt(Eigenvalues(ItemsNumber - K) * Masses(I)))
                End If
                If Eigenvalues(ItemsNumber - K) = 0 Or Masses(I) = 0 Then
                    DataMatrix(I, K) = 0
                End If
            Next K
        Next I

        Table = New DataTable()
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
        Table.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
        For K = 1 To Factors
            Column = New DataColumn()
            Column.ColumnName = EnvironmentProbe.DecodeString(-354028178) & K
            Table.Columns.Add(Column)
        Next K
        ' Adds the column part of the scaled-coordinate text to FileExtension, after the row part
        ' from WriteTransformedMatrix.
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026858)
        AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
        For I = 1 To ItemsNumber
            Row = Table.NewRow()
            Row(EnvironmentProbe.DecodeString(-354028210)) = Trim(ItemsName(I))
            Row(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354028188)
            AppUtilities.FileExtension &= Left(ItemsName(I) & New String(" "c, 5), 5)
            For K = 1 To Factors
                ' Same scaling as for rows, using raw column totals. A column total of 3 out of 4
                ' gives sqrt(3 * 3 / 1) = 3, so .3333 becomes 1.0; a total of 1 gives sqrt(1 * 3 /
                ' 3) = 1.
                Scaled(I, K) = CSng(DataMatrix(I, K) * Math.Sqrt(Totals(I) * (GrandTotal - 1) / (GrandTotal - Totals(I))))
                Row(EnvironmentProbe.DecodeString(-354028178) & K) = Format(Scaled(I, K), EnvironmentProbe.DecodeString(-354028890))
                AppUtilities.FileExtension &= Right(EnvironmentProbe.DecodeString(-354028058) & Replace(Format(Scaled(I, K), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)), 9)
            Next K
            Table.Rows.Add(Row)
            AppUtilities.FileExtension &= EnvironmentProbe.DecodeString(-354026867)
        Next I
        ' Saved under the same table name as the scaled row coordinates and told apart by the kind
        ' column.
        TableName = EnvironmentProbe.DecodeString(-354027885)
        TableObject = Table
        AppUtilities.BulkCopyValue(TableObject, TableName)
        Table = CType(TableObject, DataTable)
    End Sub

    ''' <summary>
    ''' Implicit QL iteration with shifts on the tridiagonal matrix from ReduceToTridiagonal. On
    ''' return, Diagonal holds the eigenvalues in ascending order, and column k of Vectors holds the
    ''' eigenvector for Diagonal(k), built by applying every rotation to the transform that Vectors
    ''' already holds. OffDiagonal is overwritten as workspace. If one eigenvalue does not converge
    ''' within 30 iterations, a message is shown and the program ends instead of returning.
    ''' </summary>
    Public Sub ComputeEigenDecomposition(ByRef Size As Integer, ByRef Diagonal() As Single, ByRef OffDiagonal() As Single, ByRef Vectors(,) As Single, ByRef ErrorCode As Short)
        Dim Epsilon As Double = 0.000000000001
        Dim Idx As Integer
        Dim Shift, Tolerance As Single
        Dim Low, Iterations As Integer
        Dim Test As Double
        Dim High, NextIndex As Integer
        Dim G0, P, R, Sign, C As Single
        Dim S As Double
        Dim Steps, StepNo, VectorRow As Integer

        ErrorCode = 0
        If Size <> 1 Then
            ' ReduceToTridiagonal leaves OffDiagonal(i) coupling i-1 and i. Shifting it down makes
            ' OffDiagonal(i) couple i and i+1, and OffDiagonal(Size) = 0 becomes a sentinel.
            For Idx = 2 To Size
                OffDiagonal(Idx - 1) = OffDiagonal(Idx)
            Next Idx
            Shift = 0
            Tolerance = 0
            OffDiagonal(Size) = 0
            For Low = 1 To Size
                Iterations = 0
                ' Tolerance only grows: it is the largest eps * (|d| + |e|) seen so far, so a
                ' coupling counts as zero relative to the matrix scale met up to this point.
                Test = Epsilon * (Math.Abs(Diagonal(Low)) + Math.Abs(OffDiagonal(Low)))
                If Tolerance < Test Then
                    Tolerance = CSng(Test)
                End If
                ' Finds the first negligible coupling at or after Low, splitting off the block
                ' Low..High. The zero sentinel at Size guarantees the search exits with High <=
                ' Size. If High = Low, Diagonal(Low) is already an eigenvalue.
                For High = Low To Size
                    If Math.Abs(OffDiagonal(High)) <= Tolerance Then
                        Exit For
                    End If
                Next High
                If High <> Low Then
                    Do
                        If Iterations = 30 Then
                            MsgBox(EnvironmentProbe.DecodeString(-354026827))
                            End
                        End If
                        Iterations = Iterations + 1
                        NextIndex = Low + 1
                        G0 = Diagonal(Low)
                        ' The shift comes from the leading 2 x 2 block: Diagonal(Low) becomes e /
                        ' (P + sign(P) R), where adding like-signed terms avoids cancellation. The
                        ' difference Test is subtracted from Diagonal(NextIndex..Size) and
                        ' accumulated in Shift, which is added back once this eigenvalue has
                        ' converged.
                        P = (Diagonal(NextIndex) - G0) / (2 * OffDiagonal(Low))
                        R = CSng(Math.Sqrt(P * P + 1))
                        Sign = P
                        If Sign >= 0 Then
                            Sign = 1
                        Else
                            Sign = -1
                        End If
                        Diagonal(Low) = OffDiagonal(Low) / (P + Math.Abs(R) * Sign)
                        Test = G0 - Diagonal(Low)
                        For Idx = NextIndex To Size
                            Diagonal(Idx) = CSng(Diagonal(Idx) - Test)
                        Next Idx
                        Shift = CSng(Shift + Test)
                        P = Diagonal(High)
                        C = 1
                        S = 0
                        Steps = High - Low
                        ' Sweeps plane rotations from High - 1 down to Low. Each rotation updates
                        ' two diagonal entries and one coupling, and mixes columns Idx and Idx+1
                        ' of Vectors so the eigenvectors follow the same rotations.
                        For StepNo = 1 To Steps
                            Idx = High - StepNo
                            G0 = C * OffDiagonal(Idx)
                            Test = C * P
                            ' Each branch forms the ratio of P and OffDiagonal(Idx) whose
                            ' magnitude is at most 1, so C * C + 1 stays small. Both branches
                            ' yield the cosine C and sine S of the same rotation.
                            If Math.Abs(P) >= Math.Abs(OffDiagonal(Idx)) Then
                                C = OffDiagonal(Idx) / P
                                R = CSng(Math.Sqrt(C * C + 1))
                                OffDiagonal(Idx + 1) = CSng(S * P * R)
                                S = C / R
                                C = 1 / R
                            Else
                                C = P / OffDiagonal(Idx)
                                R = CSng(Math.Sqrt(C * C + 1))
                                OffDiagonal(Idx + 1) = CSng(S * OffDiagonal(Idx) * R)
                                S = 1 / R
                                C = CSng(C * S)
                            End If
                            P = CSng(C * Diagonal(Idx) - S * G0)
                            Diagonal(Idx + 1) = CSng(Test + S * (C * G0 + S * Diagonal(Idx)))
                            For VectorRow = 1 To Size
                                Test = Vectors(VectorRow, Idx + 1)
                                Vectors(VectorRow, Idx + 1) = CSng(S * Vectors(VectorRow, Idx) + C * Test)
                                Vectors(VectorRow, Idx) = CSng(C * Vectors(VectorRow, Idx) - S * Test)
                            Next VectorRow
                        Next StepNo
                        ' After the sweep, the coupling left at Low decides convergence: the loop
                        ' repeats until it is within Tolerance.
                        OffDiagonal(Low) = CSng(S * P)
                        Diagonal(Low) = C * P
                    Loop While Math.Abs(OffDiagonal(Low)) > Tolerance
                End If
                ' Adds back the accumulated shifts; for a single-element block (High = Low), this
                ' is the only change.
                Diagonal(Low) = Diagonal(Low) + Shift
            Next Low

            ' Selection sort into ascending order. Whole columns of Vectors are swapped with the
            ' values so each eigenvector stays with its eigenvalue, and the writers rely on the
            ' largest one sitting at index Size.
            For StepNo = 2 To Size
                Idx = StepNo - 1
                VectorRow = Idx
                P = Diagonal(Idx)
                For Iterations = StepNo To Size
                    If Diagonal(Iterations) < P Then
                        VectorRow = Iterations
                        P = Diagonal(Iterations)
                    End If
                Next Iterations
                If VectorRow <> Idx Then
                    Diagonal(VectorRow) = Diagonal(Idx)
                    Diagonal(Idx) = P
                    For Iterations = 1 To Size
                        P = Vectors(Iterations, Idx)
                        Vectors(Iterations, Idx) = Vectors(Iterations, VectorRow)
                        Vectors(Iterations, VectorRow) = P
                    Next Iterations
                End If
            Next StepNo
        End If
    End Sub

    ''' <summary>
    ''' Householder reduction of the symmetric Matrix to tridiagonal form. It reads only the lower
    ''' triangle and leaves Matrix unchanged, since all work happens in Vectors. On return, Diagonal
    ''' holds the diagonal, OffDiagonal(i) holds the element coupling i-1 and i (with OffDiagonal(1)
    ''' = 0), and Vectors holds the orthogonal transform that ComputeEigenDecomposition goes on to
    ''' rotate into eigenvectors. For Size 1 it copies the single value and sets Vectors to 1.
    ''' </summary>
    Public Sub ReduceToTridiagonal(ByRef Size As Integer, ByRef Matrix(,) As Single, ByRef Diagonal() As Single, ByRef OffDiagonal() As Single, ByRef Vectors(,) As Single)
        Dim K, I, J, L As Integer
        Dim G, H, F, Scale As Single
        Dim StepNo As Integer
        Dim Sign As Single
        Dim NextIndex As Integer
        Dim HH As Single

        For I = 1 To Size
            For J = 1 To I
                Vectors(I, J) = Matrix(I, J)
            Next J
        Next I

        If Size <> 1 Then
            For StepNo = 2 To Size
                I = Size + 2 - StepNo
                L = I - 1
                H = 0
                Scale = 0
                ' Scale sums magnitudes only when L >= 2. For row 2 there is nothing to clear, so
                ' Scale stays 0 and the single element is taken as the coupling directly. A zero
                ' Scale also leaves H = 0, which later tells the accumulation loop to skip this
                ' step.
                If L >= 2 Then
                    For K = 1 To L
                        Scale += Math.Abs(Vectors(I, K))
                    Next K
                End If
                If Scale = 0 Then
                    OffDiagonal(I) = Vectors(I, L)
                Else
                    ' Dividing by Scale keeps the sum of squares H well inside the Single range.
                    For K = 1 To L
                        Vectors(I, K) = Vectors(I, K) / Scale
                        H += Vectors(I, K) * Vectors(I, K)
                    Next K
                    F = Vectors(I, L)
                    ' G takes the sign opposite to F, so F - G adds magnitudes instead of
                    ' cancelling. Vectors(I, 1..L) then holds the Householder vector u, and H
                    ' becomes u'u / 2.
                    Sign = F
                    If Sign >= 0 Then
                        Sign = 1
                    Else
                        Sign = -1
                    End If
                    G = CSng(-Math.Abs(Math.Sqrt(H)) * Sign)
                    OffDiagonal(I) = Scale * G
                    H -= F * G
                    Vectors(I, L) = F - G
                    F = 0
                    For J = 1 To L
                        Vectors(J, I) = Vectors(I, J) / H
                        G = 0
                        For K = 1 To J
                            G += Vectors(J, K) * Vectors(I, K)
                        Next K
                        NextIndex = J + 1
                        If L >= NextIndex Then
                            For K = NextIndex To L
                                G += Vectors(K, J) * Vectors(I, K)
                            Next K
                        End If
                        OffDiagonal(J) = G / H
                        F += OffDiagonal(J) * Vectors(I, J)
                    Next J
                    ' HH = u'p / 2H. Then q = p - HH u replaces p, and A becomes A - u q' - q u',
                    ' with only the lower triangle updated.
                    HH = F / (H + H)
                    For J = 1 To L
                        F = Vectors(I, J)
                        G = OffDiagonal(J) - HH * F
                        OffDiagonal(J) = G
                        For K = 1 To J
                            Vectors(J, K) = Vectors(J, K) - F * OffDiagonal(K) - G * Vectors(I, K)
                        Next K
                    Next J
                End If
                ' H is stored in Diagonal(I) only as a flag for the loop below, which fills in the
                ' real diagonal.
                Diagonal(I) = H
            Next StepNo
        End If

        Diagonal(1) = 0
        OffDiagonal(1) = 0
        For I = 1 To Size
            L = I - 1
            If Diagonal(I) <> 0 Then
                For J = 1 To L
                    G = 0
                    For K = 1 To L
                        G += Vectors(I, K) * Vectors(K, J)
                    Next K
                    For K = 1 To L
                        Vectors(K, J) = Vectors(K, J) - G * Vectors(K, I)
                    Next K
                Next J
            End If
            Diagonal(I) = Vectors(I, I)
            Vectors(I, I) = 1
            If L >= 1 Then
                For J = 1 To L
                    Vectors(I, J) = 0
                    Vectors(J, I) = 0
                Next J
            End If
        Next I
    End Sub

End Module
