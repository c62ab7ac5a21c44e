Imports Microsoft.VisualBasic.CompilerServices

Partial Module ReportExporter2

    Public Sub BuildNormalizedRowsFromTable(ByVal rowCount As Integer, ByVal colCount As Integer, ByVal pairs As DataTable, ByRef rowStart() As Integer, ByRef colIndex() As Integer, ByRef values() As Double)
        'this subroutine computes a cosine frequency matrix (sparse matrix)
        'from a given co-occurrence list (pairs)
        'The values are the cosine coefficient between rows

        'variable for loops
        Dim r As Integer

        'nonzero entries of sparse matrix
        Dim n As Integer = pairs.Rows.Count
        '
        ReDim colIndex(n) 'column numbers
        ReDim values(n) 'values
        ReDim rowStart(rowCount + 1) 'row pointer: starting address in colIndex and values of the numbers for each row

        'used as row and column counters 
        Dim rowCounts(rowCount + 1) As Integer
        Dim colCounts(colCount + 1) As Integer

        'sum of the squares of the values of each row
        'with this code, sumSquares(3) contains the sum for row 3
        Dim sumSquares() As Single

        'used as counters
        Dim position, j As Integer

        Try
            For r = 0 To n - 1 'loop for all values

                colIndex(r + 1) = pairs.Rows(r).Item(1)
                '
                If AppUtilities.IsDirty = False Then
                    values(r + 1) = 1
                Else
                    values(r + 1) = pairs.Rows(r).Item(2)
                End If

                '
                'counts the number of entries in each column
                'therefore, colCounts(32) contains the number of entries of column 32
                colCounts(pairs.Rows(r).Item(1)) += 1

                'counts the number of entries in each row
                'therefore, rowCounts(32) contains the number of entries of row 32
                rowCounts(pairs.Rows(r).Item(0)) += 1

                'stores in rowStart for each row the address of its first value
                '
                If r = 0 Then
                    rowStart(pairs.Rows(r).Item(0)) = 1
                ElseIf pairs.Rows(r).Item(0) <> pairs.Rows(r - 1).Item(0) Then
                    rowStart(pairs.Rows(r).Item(0)) = r + 1
                End If

            Next r
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        'last element
        rowStart(rowCount + 1) = n + 1

        'rows without entries start where the next row starts
        For j = rowCount To 1 Step -1
            If rowStart(j) = 0 Then rowStart(j) = rowStart(j + 1)
        Next j

        ReDim sumSquares(rowCount)

        Try

            'sums the squares of the values of each row
            For j = 1 To rowCount

                For position = rowStart(j) To rowStart(j + 1) - 1

                    sumSquares(j) += values(position) ^ 2

                Next position
            Next j


            'calculates the real cosine and stores the result 
            'in place of the value
            For j = 1 To rowCount

                For position = rowStart(j) To rowStart(j + 1) - 1

                    values(position) = values(position) / Math.Sqrt(sumSquares(j))

                Next position
            Next j
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Public Sub ToCompressedRows(ByVal size As Integer, ByRef nonZeroCount As Integer, ByRef matrix(,) As Long, ByRef rowStart() As Integer, ByRef colIndex() As Integer, ByRef values() As Double)
        'this subroutine creates a sparse matrix from a normal matrix. 
        'It extracts from the initial normal matrix only the nonzero elements 
        'and packs the matrix in 3 arrays: rowStart, colIndex, values.
        'rowStart() stores the address of the first nonzero value of each row
        'colIndex() stores the column number of each nonzero element
        'values() stores the nonzero elements
        'sumSquares() is the "sum of squares" of co-occurrences for each row
        'This is necessary for computing real cosine 
        'because sumSquares() is temporary data, it is declared locally

        nonZeroCount = 0

        'the for cycle only counts the number of nonzero values
        'and stores the result in nonZeroCount 
        Dim row, col, position As Integer
        For row = size To 1 Step -1
            For col = size To 1 Step -1
                If matrix(row, col) <> 0 Then
                    nonZeroCount = nonZeroCount + 1
                End If
            Next
        Next

        'to reach maximum speed, resizing must be done carefully by ReDim and then 
        'ReDim Preserve, whereas allocating the array in one go can be as much as 10 times 
        'faster than resizing the array one piece at a time.

        'now I know how big the array will be, so set it
        ReDim colIndex(nonZeroCount) ' column number
        ReDim values(nonZeroCount) ' nonzero elements

        ReDim rowStart(size + 1) 'first nonzero value

        FileClose(2)

        row = 0
        col = 0
        position = 0

        For row = 1 To size
            For col = 1 To size

                If matrix(row, col) > 0 Then
                    position += 1
                    If rowStart(row) = 0 Then rowStart(row) = position
                    colIndex(position) = col
                    values(position) = matrix(row, col)
                End If

            Next
        Next

        rowStart(size + 1) = position + 1 'last element

        'rows without entries start where the next row starts
        For row = size To 1 Step -1
            If rowStart(row) = 0 Then rowStart(row) = rowStart(row + 1)
        Next

        'For reducing the values by one place because the arrays were filled from 1, whereas VB starts from 0

        For i = 0 To nonZeroCount - 1
            colIndex(i) = colIndex(i + 1) - 1
            values(i) = values(i + 1)
        Next

        For j = 0 To size
            rowStart(j) = rowStart(j + 1) - 1
        Next

        'sum of the squares of the values of each row
        Dim sumSquares() As Single

        ReDim sumSquares(size)

        Try

            'sums the squares of the values of each row
            For row = 0 To size - 1

                For k = rowStart(row) To rowStart(row + 1) - 1

                    sumSquares(row) += values(k) ^ 2

                Next
            Next

            'calculates the real cosine and stores the result 
            'in place of the value
            For row = 0 To size - 1

                For k = rowStart(row) To rowStart(row + 1) - 1

                    values(k) = values(k) / Math.Sqrt(sumSquares(row))
                    If Double.IsNaN(values(k)) Then values(k) = 0.0005

                Next
            Next
        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try


    End Sub
    Public Sub BuildCosineSparseMatrix(ByVal size As Integer, ByRef nonZeroCount As Integer, ByRef matrix(,) As Long, ByRef rowStart() As Integer, ByRef colIndex() As Integer, ByRef values() As Double)
        'this subroutine creates a normalized sparse matrix from a normal matrix  
        'It extracts from the initial normal matrix only the nonzero elements 
        'and packs the matrix in 3 arrays: rowStart, colIndex, values.
        'rowStart() stores the address of the first nonzero value of each row
        'colIndex() stores the column number of each nonzero element
        'values() stores the nonzero elements
        'textFrequencies() holds the frequencies of the texts in the corpus
        'This is necessary for computing normalized cosine 
        'because textFrequencies() is temporary data, it is declared locally

        'load data 
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353792950)
        Dim frequencyTable As DataTable
        frequencyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        'create a vector for storing the marginal values of each text   
        Dim textFrequencies(size) As Integer

        'copy the frequencies of texts in textFrequencies()
        Dim index As Integer
        For index = 0 To frequencyTable.Rows.Count - 1
            textFrequencies(index + 1) = frequencyTable.Rows(index).Item(0)
        Next


        nonZeroCount = 0

        'create a normalized copy of matrix() in an array of single numbers
        Dim normalized(,) = New Single(size, size) {}
        Dim r, c As Integer
        Dim rr, cc As Integer
        Dim position As Integer
        For r = size To 1 Step -1
            For c = size To 1 Step -1
                If matrix(r, c) <> 0 Then
                    nonZeroCount += 1
                    normalized(r, c) = (matrix(r, c) / (Math.Sqrt(textFrequencies(r)) * Math.Sqrt(textFrequencies(c))))
                End If
            Next
        Next

        'to reach maximum speed, resizing must be done carefully by ReDim and then 
        'ReDim Preserve, whereas allocating the array in one go can be as much as 10 times 
        'faster than resizing the array one piece at a time.

        'now I know how big the array will be, so set it
        ReDim colIndex(nonZeroCount) ' column number
        ReDim values(nonZeroCount) ' nonzero elements

        ReDim rowStart(size + 1) 'first nonzero value

        FileClose(2)

        rr = 0
        cc = 0
        position = 0

        For rr = 1 To size
            For cc = 1 To size

                If normalized(rr, cc) <> 0 Then
                    position += 1
                    If rowStart(rr) = 0 Then rowStart(rr) = position
                    colIndex(position) = cc
                    values(position) = normalized(rr, cc)
                End If

            Next
        Next

        rowStart(size + 1) = position + 1 'last element

        'For reducing the values by one place because the arrays were filled from 1, whereas VB starts from 0

        For i = 0 To nonZeroCount - 1
            colIndex(i) = colIndex(i + 1) - 1
            values(i) = values(i + 1)
        Next

        For j = 0 To size
            rowStart(j) = rowStart(j + 1) - 1
        Next


    End Sub

    Public Sub ShowStartupScreen()

        Dim heading As String = UCase(AppUtilities.Messages(1552))

        Dim title As String = AppUtilities.Messages(1553) & EnvironmentProbe.GetString(-353919169)

        My.Forms.SelectionDialog.Text = AppUtilities.Messages(1068)
        My.Forms.SelectionDialog.HeadingLabel.Text = heading

        My.Forms.SelectionDialog.HeadingLabel.Visible = True

        My.Forms.SelectionDialog.SubheadingLabel.Text = title & Str(AppUtilities.StateCodes(48)) & EnvironmentProbe.GetString(-353601636) & UCase(AppUtilities.Messages(219))
        My.Forms.SelectionDialog.SubheadingLabel.Visible = True


        My.Forms.SelectionDialog.DetailLabel.Visible = False
        My.Forms.SelectionDialog.DismissButton.Visible = False
        My.Forms.SelectionDialog.ApplyButton.Visible = False
        My.Forms.SelectionDialog.ExtraButton.Visible = False
        My.Forms.SelectionDialog.HelpIcon.Visible = False
        My.Forms.SelectionDialog.MarkerBox.Visible = True
        My.Forms.SelectionDialog.Show()
        My.Forms.SelectionDialog.Refresh()

        AppUtilities.VerifyLicenseState()

        Dim query As String = EnvironmentProbe.GetString(-354069472)
        AppUtilities.RunConditionalUpdate(query)

        query = EnvironmentProbe.GetString(-354059588)
        AppUtilities.RunConditionalUpdate(query)

        If AppUtilities.ColumnCount < 3 Then
            Statistics.ApplyDefaultTemplate()
        Else
            Statistics.ApplyCustomTemplate()
        End If

        AppUtilities.ColumnCount = 1

        My.Forms.SelectionDialog.Hide()

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        Dim total As Integer = CInt(AppUtilities.TotalBytes)

        query = EnvironmentProbe.GetString(-354032785)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353793011) & AppUtilities.StateCodes(48) & EnvironmentProbe.GetString(-354014857)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354015190)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        query = EnvironmentProbe.GetString(-354070462)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353792185)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        query = EnvironmentProbe.GetString(-354032785)
        AppUtilities.RunConditionalUpdate(query)

        query = EnvironmentProbe.GetString(-354069443)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353792242)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

    End Sub
    Public Sub RunMainWorkflow()
        Dim matrix(,) As Long = Nothing
        Dim matrixSize As Long = 0
        Dim query As String

        'set the progress dialog
        '
        Dim dialog As New SelectionDialog

        dialog.Text = AppUtilities.Messages(1065)
        dialog.HeadingLabel.Visible = False
        dialog.SubheadingLabel.Text = AppUtilities.Messages(424)
        dialog.SubheadingLabel.Visible = True
        dialog.DetailLabel.Visible = False
        dialog.DismissButton.Visible = False
        dialog.ApplyButton.Visible = False
        dialog.ExtraButton.Visible = False
        dialog.HelpIcon.Visible = False
        dialog.MarkerBox.Visible = True
        dialog.Show()
        dialog.Refresh()

        query = EnvironmentProbe.GetString(-354028685)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354028110)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354028174)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068863)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354060321)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068834)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354027885)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068812)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068915)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068902)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354041315)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068879)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068984)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068959)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068929)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068011)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354067979)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068073)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354041672)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.IsTrialMode = False
        AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354026392)
        AppUtilities.GreenValue = 1

        query = EnvironmentProbe.GetString(-354070435)
        AppUtilities.RunConditionalUpdate(query)

        Dim selected As Integer
        Dim hasTable As Short
        Dim total As Integer

        If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353939895)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353792359)
        End If

        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        total = CInt(AppUtilities.FileSizeBytes)

        If AppUtilities.TimestampBuffer(16) = 1 And total > AppUtilities.MaxItems Then
            dialog.Close()
            RunAnalysis2()
            If AppUtilities.LastErrorCode = 999 Then
                Exit Sub
            End If
        Else
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353792428)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353799741)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            If AppUtilities.TimestampBuffer(16) <> 2 Then
                query = EnvironmentProbe.GetString(-354067562)
                AppUtilities.RunConditionalUpdate(query)
                query = EnvironmentProbe.GetString(-353991568)
                AppUtilities.RunConditionalUpdate(query)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353799858)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                query = EnvironmentProbe.GetString(-354070435)
                AppUtilities.RunConditionalUpdate(query)

                If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353799938)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353800141)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                query = EnvironmentProbe.GetString(-353991568)
                AppUtilities.RunConditionalUpdate(query)
                query = EnvironmentProbe.GetString(-354067562)
                AppUtilities.RunConditionalUpdate(query)
            End If
        End If

        hasTable = 0
        query = EnvironmentProbe.GetString(-354069309)
        If AppUtilities.TableExists(query) Then
            hasTable = 1
        End If

        If hasTable = 1 And AppUtilities.TimestampBuffer(16) <> 1 And AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354064321) Then
            query = EnvironmentProbe.GetString(-354070435)
            AppUtilities.RunConditionalUpdate(query)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353799741)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354105629)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        selected = CInt(AppUtilities.FileSizeBytes)

        If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354064321) Then
            If selected < 10 Then
                MsgBox(AppUtilities.Messages(542), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
                AppUtilities.LastErrorCode = 999
                dialog.Close()
                Exit Sub
            End If
        End If

        If selected > AppUtilities.MaxItems Then
            Dim matrixCaption As String
            Dim firstLabel As String = AppUtilities.Labels(2)
            Dim secondLabel As String = AppUtilities.Labels(3)
            Dim matrixQuery As String = EnvironmentProbe.GetString(-354070435)

            query = EnvironmentProbe.GetString(-354068033)
            AppUtilities.RunConditionalUpdate(query)

            matrixCaption = EnvironmentProbe.GetString(-354029601)
            Statistics.LoadCooccurrenceMatrix(firstLabel, secondLabel, matrixQuery, matrix, matrixSize, matrixCaption)

            AppUtilities.BlueValue = 0
            BuildSimilarityTable(matrix)

            If AppUtilities.LastErrorCode = 999 Then
                dialog.Dispose()
                Exit Sub
            End If
        End If

        If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354064321) Then
            If selected < 10 Then
                MsgBox(AppUtilities.Messages(548) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354086098) & AppUtilities.Messages(320) & Str(selected) & AppUtilities.Messages(666) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(640), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
                AppUtilities.LastErrorCode = 999
                dialog.Close()
                Exit Sub
            End If
        End If

        If selected <= AppUtilities.MaxItems Then
            RunAnalysis()
        End If

        Cursor.Current = Cursors.WaitCursor
        query = EnvironmentProbe.GetString(-354106595)
        SimilarityAnalysis.RunAnalysis(query)
        Cursor.Current = Cursors.Default

        If AppUtilities.BlueValue <> 1 Then
            WriteSummaryReport()

            query = EnvironmentProbe.GetString(-353799316)
            AppUtilities.RunConditionalUpdate(query)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353799312)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            query = EnvironmentProbe.GetString(-354068011)
            AppUtilities.RunConditionalUpdate(query)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353799448)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            query = EnvironmentProbe.GetString(-353799316)
            AppUtilities.RunConditionalUpdate(query)
        End If

        dialog.Close()

    End Sub
    Public Sub WriteSummaryReport()

        Cursor.Current = Cursors.WaitCursor

        Dim currentValue As Object = Nothing
        Dim groups As DataTable
        Dim i As Integer

        Dim query As String = EnvironmentProbe.GetString(-353799611)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-353799593)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353799582)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353799642)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798693)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798895)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353799089)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798146)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798397)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798474)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        query = EnvironmentProbe.GetString(-353799611)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-353799593)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-353798622)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798593)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797876)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797830)

        Dim joined As Object
        Dim itemIndex As Integer
        Dim secondValue As Object
        Dim items As DataTable
        Dim currentKey As Object
        Dim summary As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        currentKey = String.Empty
        joined = String.Empty

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353798069)
        groups = AppUtilities.FillDataTable(AppUtilities.CommandText)

        currentKey = groups.Rows(0).Item(0)
        joined = groups.Rows(0).Item(1)

        'joins the values of consecutive rows with the same key
        Dim rowIndex As Long = 0

        For i = 1 To groups.Rows.Count - 1
            If groups.Rows(i).Item(0) = currentKey Then
                joined = joined + EnvironmentProbe.GetString(-354318451) + groups.Rows(i).Item(1)
                summary.Rows(CInt(rowIndex)).Item(EnvironmentProbe.GetString(-354115446)) = joined
            Else
                currentKey = groups.Rows(i).Item(0)
                joined = groups.Rows(i).Item(1)
                rowIndex += 1
            End If
        Next

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797161)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.BulkCopyValue(summary, EnvironmentProbe.GetString(-354068812))

        query = EnvironmentProbe.GetString(-353798622)
        AppUtilities.RunConditionalUpdate(query)
        query = EnvironmentProbe.GetString(-354068902)
        AppUtilities.RunConditionalUpdate(query)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797124)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797428)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353797509)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354095869)
        items = AppUtilities.FillDataTable(AppUtilities.CommandText)

        If items.Rows.Count >= 1 Then
            For itemIndex = 0 To items.Rows.Count - 1
                currentValue = items.Rows(itemIndex).Item(0)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353796637) & ApplyStringFunction(currentValue) & EnvironmentProbe.GetString(-354095969)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353796689) & ApplyStringFunction(currentValue) & EnvironmentProbe.GetString(-354095969)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353796751) & ApplyStringFunction(currentValue) & EnvironmentProbe.GetString(-354095969)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353796803) & ApplyStringFunction(currentValue) & EnvironmentProbe.GetString(-353796987)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353797053) + currentValue + EnvironmentProbe.GetString(-354117844)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353797008) + currentValue + EnvironmentProbe.GetString(-354117844)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                secondValue = items.Rows(itemIndex).Item(1)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353797088) & ApplyStringFunction(secondValue) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353796107) & ApplyStringFunction(secondValue) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Next
        End If

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353796162) & ApplyStringFunction(currentValue) & EnvironmentProbe.GetString(-354095969)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

    End Sub

End Module
