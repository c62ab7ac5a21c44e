' Builds and displays a table of grouped key sequences, and exports a matrix of transitions
' between consecutive values. RefreshResultsGrid works only when its source table exists. It
' creates the grouped table and two further tables only when they are missing, so later calls
' reuse them. It then binds a query result to DataGridView1 and hides the chart views.
' ExportMatrix reads its format choice from AppUtilities after a modal options form closes, counts
' transitions in _yValues over a row range, and writes raw counts and then row-normalised
' probabilities to two user-chosen files. Every query goes through AppUtilities.CommandText, which
' is set just before each Fill or Execute call.
Imports System.IO

Partial Friend NotInheritable Class ChartForm2
    Inherits Form

    ''' <summary>
    '''   Builds the table of grouped word sequences and shows the results in the grid
    ''' </summary>
    Private Sub RefreshResultsGrid(sender As Object, e As EventArgs)
        Dim sourceTable, groupTable As DataTable
        Dim sequenceText As String
        ' Name of the source table; if it is absent the method returns before touching the grid or
        ' the cursor.
        Dim tableName As String = EnvironmentProbe.GetString(-354026382)
        Dim groupCount As Integer
        Dim marker As String
        Dim newRow As DataRow
        Dim baseTable As DataTable
        Dim state As Short
        Dim resultTable As DataTable

        If AppUtilities.TableExists(tableName) Then
            state = 1
        Else
            Exit Sub
        End If

        If Not state = 1 Then ComputeDistances()

        ' The grouped table is built only when it does not exist, so dropping that table is what
        ' forces a rebuild on the next call.
        If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354354227)) Then
            Cursor.Current = Cursors.WaitCursor

            ' The query result is bulk-copied into the same table whose existence was checked at
            ' the start.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354354513)
            baseTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.BulkCopyValue(baseTable, EnvironmentProbe.GetString(-354026382))

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354354227))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354354575)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Two columns, a key and its accumulated sequence text; these rows are bulk-copied
            ' into the grouped table once the loop ends.
            groupTable = New DataTable
            groupTable.Columns.Add(EnvironmentProbe.GetString(-354353728))
            groupTable.Columns.Add(EnvironmentProbe.GetString(-354353708))

            ' Column 0 is the grouping key and columns 1 and 2 are joined into the text; the loop
            ' compares each row only with its neighbours, so rows with equal keys must arrive
            ' adjacent.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354353691)
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            groupCount = 0
            sequenceText = Nothing
            ' Starts in the open state so the first row can begin a group without the previous-row
            ' check, which is skipped for index 0.
            marker = EnvironmentProbe.GetString(-354353744)

            ' The loop stops at the second-to-last row because each step reads the following row;
            ' with fewer than two rows the body never runs and sequenceText stays Nothing, which
            ' Len counts as zero.
            For _rowIndex = 0 To sourceTable.Rows.Count - 2
                'a new group starts where the key changes
                If _rowIndex <> 0 And sequenceText = String.Empty Then
                    ' Reached only just after a group was closed; the marker reopens only when the
                    ' key changes, so rows left over for a key whose group was cut off at the size
                    ' limit are skipped until the next key.
                    If sourceTable.Rows(_rowIndex)(0) <> sourceTable.Rows(_rowIndex - 1)(0) Then
                        marker = EnvironmentProbe.GetString(-354353744)
                    Else
                        marker = String.Empty
                    End If
                End If

                If marker = EnvironmentProbe.GetString(-354353744) Then
                    ' Appends while the next row has the same key and fewer than 21 pairs are
                    ' collected; e.g. a key with 30 rows takes rows 0 to 20, closes at row 21, and
                    ' ignores rows 22 to 29.
                    If groupCount <= 20 And sourceTable.Rows(_rowIndex)(0) = sourceTable.Rows(_rowIndex + 1)(0) Then
                        groupCount = groupCount + 1
                        ' Str prefixes non-negative numbers with a space, so each value carries a
                        ' leading blank in the stored text.
                        sequenceText = sequenceText & Str(sourceTable.Rows(_rowIndex)(1)) & EnvironmentProbe.GetString(-354044420) & Str(sourceTable.Rows(_rowIndex)(2)) & EnvironmentProbe.GetString(-354053833)
                    Else
                        ' The closing row is not itself appended, and its key is the one saved,
                        ' which is still the group's key because the group only runs while keys
                        ' match; text of five characters or fewer is discarded.
                        If Len(sequenceText) > 5 Then
                            newRow = groupTable.NewRow()
                            newRow(EnvironmentProbe.GetString(-354353728)) = sourceTable.Rows(_rowIndex)(0)
                            newRow(EnvironmentProbe.GetString(-354353708)) = sequenceText
                            groupTable.Rows.Add(newRow)
                        End If
                        groupCount = 0
                        sequenceText = String.Empty
                    End If
                End If
            Next

            ' A group still open after the loop is closed by the final row, which supplies its key.
            If Len(sequenceText) > 5 Then
                newRow = groupTable.NewRow()
                newRow(EnvironmentProbe.GetString(-354353728)) = sourceTable.Rows(sourceTable.Rows.Count - 1)(0)
                newRow(EnvironmentProbe.GetString(-354353708)) = sequenceText
                groupTable.Rows.Add(newRow)
            End If

            AppUtilities.BulkCopyValue(groupTable, EnvironmentProbe.GetString(-354354227))
        End If

        ' Created once by a single command when missing; later calls leave the existing table as
        ' it is.
        If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354354213)) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354353735)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' Runs the helper and a follow-up command only the first time, the same pattern used for
        ' the grouped table.
        If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354354192)) Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354354192))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354354034)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' The displayed query depends on whether more than one file is pending.
        If AppUtilities.PendingFiles.Count > 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354353160)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354353525)
        End If
        resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The DataSource is detached first because a bound DataGridView refuses Rows.Clear.
        GetDataGridView1().DataSource = Nothing
        GetDataGridView1().Rows.Clear()
        GetDataGridView1().DataSource = resultTable
        ' The width and format settings index columns 0 to 4, so the chosen query must return at
        ' least five columns.
        GetDataGridView1().Columns(0).Width = 100
        GetDataGridView1().Columns(1).Width = 100
        GetDataGridView1().Columns(2).Width = 100
        GetDataGridView1().Columns(2).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
        GetDataGridView1().Columns(3).Width = 500
        GetDataGridView1().Columns(4).Width = 500

        ' Only the grid is left visible, so the result replaces whatever chart view was showing.
        GetGraphSheet().Visible = False
        GetGraphControl().Visible = False
        GetChartControl().Visible = False
        GetDataGridView1().Visible = True
        GetDataGridView1().Refresh()

        PrimaryButton.Enabled = True
        ' Restores the cursor set at the start of a rebuild; when the tables already existed it
        ' was never changed.
        Cursor.Current = Cursors.Default
        AppUtilities.EndIndex = 228
    End Sub

    ''' <summary>
    ''' Doubles the interval on each tick up to a ceiling of 1500, e.g. 100, 200, 400, 800, then
    ''' 1600 clipped to 1500; an interval of zero stays zero.
    ''' </summary>
    Private Sub OnTimerTick(sender As Object, e As EventArgs)
        _intervalSeconds += _intervalSeconds
        If _intervalSeconds > 1500.0F Then
            _intervalSeconds = 1500.0F
        End If
    End Sub

    ''' <summary>
    '''   Exports the transition matrix as a table and in the selected file format
    ''' </summary>
    Private Sub ExportMatrix(sender As Object, e As EventArgs) Handles ExportMatrixButton.Click
        Dim outputText As String = Nothing

        ' The format is read from RetryCount after the modal form returns, so clearing it first
        ' means a form that sets nothing leaves format code 0 and no extension.
        AppUtilities.RetryCount = 0
        PrepareExport()
        My.Forms.ExportOptionsForm.GetOptionsPanel().Visible = True
        My.Forms.ExportOptionsForm.GetCaptionLabel().Text = AppUtilities.Messages(1255)
        My.Forms.ExportOptionsForm.GetCaptionLabel().Visible = True
        My.Forms.ExportOptionsForm.GetTitleLabel().Text = UCase(AppUtilities.Messages(443))
        My.Forms.ExportOptionsForm.GetTitleLabel().Visible = True
        ' ShowDialog blocks until the options form closes; everything below depends on the values
        ' it leaves in AppUtilities.
        My.Forms.ExportOptionsForm.ShowDialog()

        Dim col As Integer
        Dim rowTotals() As Double
        Dim counts(,) As Double
        Dim matrixDialog, formatDialog As SaveFileDialog
        Dim extension As String = Nothing, defaultName As String
        Dim formatCode As Short
        Dim labelCount As Integer
        Dim baseName As String
        Dim upperLabels() As String
        Dim startIndex As Integer
        Dim fileName As String

        ' A value of 3 skips both exports and only closes the form and re-enables the button.
        If AppUtilities.LastErrorCode = 3 Then
            My.Forms.ExportOptionsForm.Close()
            GetButton17().Enabled = True
        Else
            My.Forms.ExportOptionsForm.Close()

            ' Choices 1 to 4 map to format codes 0, 1, 3 and 4; no choice yields code 2, and any
            ' other value keeps code 0 with a Nothing extension.
            Select Case AppUtilities.RetryCount
                Case 1
                    formatCode = 0
                    extension = EnvironmentProbe.GetString(-354360857)
                Case 2
                    formatCode = 1
                    extension = EnvironmentProbe.GetString(-354360855)
                Case 3
                    formatCode = 3
                    extension = EnvironmentProbe.GetString(-354360836)
                Case 4
                    formatCode = 4
                    extension = EnvironmentProbe.GetString(-354360953)
            End Select

            ' Both values are cleared so a later export does not inherit this one's choice.
            AppUtilities.LastErrorCode = 0
            AppUtilities.RetryCount = 0

            defaultName = EnvironmentProbe.GetString(-354360950)
            If SelectionCombo.Text = EnvironmentProbe.GetString(-354036422) Then
                defaultName = EnvironmentProbe.GetString(-354360915) & defaultName
            Else
                defaultName = SelectionCombo.Text & EnvironmentProbe.GetString(-354029368) & defaultName
            End If

            ' For the special combo entry the range runs from 1 to a row count from a counting
            ' query built around FileIndex; otherwise start and end come from the per-selection
            ' arrays at the combo's index.
            If SelectionCombo.Text = EnvironmentProbe.GetString(-354036422) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354360909) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354360962) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354361064) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354360962) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354361268)
                AppUtilities.TotalBytes = 0L
                ' _rowCount2 is taken from TotalBytes after this call, which is why TotalBytes is
                ' zeroed first.
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                _rowCount2 = CInt(AppUtilities.TotalBytes)
                startIndex = 1
            Else
                startIndex = _baseIndices(SelectionCombo.SelectedIndex)
                _rowCount2 = _baseOffsets(SelectionCombo.SelectedIndex)
            End If

            ' Both arrays allow indexes 0 to FileIndex, so every value in _yValues must be a whole
            ' number in that range or the counting step throws.
            ReDim counts(AppUtilities.FileIndex, AppUtilities.FileIndex)
            ReDim rowTotals(AppUtilities.FileIndex)

            'count the transitions between consecutive items
            For _rowIndex = startIndex To _rowCount2
                counts(CInt(_yValues(_rowIndex)), CInt(_yValues(_rowIndex + 1))) = counts(CInt(_yValues(_rowIndex)), CInt(_yValues(_rowIndex + 1))) + 1
            Next

            ' Row totals are the denominators for the probabilities written later; a row with no
            ' outgoing transitions keeps a total of zero and is written as zeros.
            For _rowIndex = 1 To AppUtilities.FileIndex
                For col = 1 To AppUtilities.FileIndex
                    rowTotals(_rowIndex) = rowTotals(_rowIndex) + counts(_rowIndex, col)
                Next
            Next

            ' Labels 1 to FileIndex name the matrix rows and columns, matching the counts indexes,
            ' so _labelNames must reach FileIndex.
            labelCount = AppUtilities.FileIndex

            matrixDialog = New SaveFileDialog
            matrixDialog.FileName = defaultName
            matrixDialog.Filter = EnvironmentProbe.GetString(-354105239)
            matrixDialog.Title = EnvironmentProbe.GetString(-354084517)
            matrixDialog.InitialDirectory = AppUtilities.DataFolderPath

            If matrixDialog.ShowDialog() = DialogResult.OK And matrixDialog.FileName <> String.Empty Then
                Try
                    Dim matrixPath As String = matrixDialog.FileName
                    ' The writer opens in append mode, so without deleting first the new matrix
                    ' would follow the old file's content.
                    AppUtilities.DeleteFileIfExists(matrixPath)
                    Using matrixWriter As New StreamWriter(matrixDialog.FileName, True)
                        ' A header line lists every label, then each row gives its label followed
                        ' by its raw counts, all separated by the same delimiter.
                        outputText = EnvironmentProbe.GetString(-354361257)
                        For _rowIndex = 1 To labelCount
                            outputText = outputText & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354084397)
                        Next
                        outputText = outputText & EnvironmentProbe.GetString(-354026867)

                        For _rowIndex = 1 To labelCount
                            outputText = outputText & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354084397)
                            For col = 1 To labelCount
                                outputText = outputText & Str(counts(_rowIndex, col)) & EnvironmentProbe.GetString(-354084397)
                            Next
                            outputText = outputText & EnvironmentProbe.GetString(-354026867)
                        Next

                        matrixWriter.WriteLine(outputText)
                        matrixWriter.Close()
                    End Using
                    MessageBox.Show(AppUtilities.Messages(1709))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

            ' Re-enabled after the first file whether it was saved, cancelled or failed; the
            ' second dialog follows regardless.
            GetButton17().Enabled = True

            ' The suggested name is the upper-cased domain name, extended with the combo text
            ' unless the special entry is selected.
            baseName = UCase(AppUtilities.DomainName)
            If SelectionCombo.Text <> EnvironmentProbe.GetString(-354036422) Then
                baseName = baseName & EnvironmentProbe.GetString(-354029368) & SelectionCombo.Text & EnvironmentProbe.GetString(-354028877)
            End If
            fileName = baseName & extension

            formatDialog = New SaveFileDialog
            formatDialog.FileName = fileName
            ' A Nothing extension concatenates as empty, so the filter and file name simply lack a
            ' suffix.
            formatDialog.Filter = EnvironmentProbe.GetString(-353899580) & extension
            formatDialog.Title = EnvironmentProbe.GetString(-354143321)
            formatDialog.InitialDirectory = AppUtilities.DataFolderPath

            If formatDialog.ShowDialog() = DialogResult.OK And formatDialog.FileName <> String.Empty Then
                Try
                    Dim formatPath As String = formatDialog.FileName
                    ' Same delete-then-append pattern as the count file, so the output replaces
                    ' any existing file.
                    AppUtilities.DeleteFileIfExists(formatPath)
                    Using formatWriter As New StreamWriter(formatDialog.FileName, True)
                        outputText = Nothing
                        ' All four layouts write the same probabilities, count divided by row
                        ' total, passed through Format and back to Double so Str prints the
                        ' rounded figure; e.g. 3 of 4 transitions gives 0.75.
                        Select Case formatCode
                            Case 0
                                ' Header with the label count, then upper-cased labels with a
                                ' separator after every label except the last, then one row,
                                ' column and probability entry per pair.
                                outputText = EnvironmentProbe.GetString(-354361253) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354361240)
                                outputText &= EnvironmentProbe.GetString(-354361342)
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    If _rowIndex < AppUtilities.FileIndex Then
                                        outputText = outputText & EnvironmentProbe.GetString(-354078516) & UCase(_labelNames(_rowIndex)) & EnvironmentProbe.GetString(-354361316)
                                    Else
                                        outputText = outputText & EnvironmentProbe.GetString(-354078516) & UCase(_labelNames(_rowIndex))
                                    End If
                                Next
                                outputText &= EnvironmentProbe.GetString(-354361306)
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    For col = 1 To AppUtilities.FileIndex
                                        outputText &= Str(_rowIndex)
                                        outputText &= Str(col)
                                        If rowTotals(_rowIndex) > 0 Then
                                            outputText = outputText & Str(CDbl(Format(counts(_rowIndex, col) / rowTotals(_rowIndex), EnvironmentProbe.GetString(-354025613)))) & EnvironmentProbe.GetString(-354026867)
                                        Else
                                            outputText = outputText & Str(0) & EnvironmentProbe.GetString(-354026867)
                                        End If
                                    Next
                                Next

                            Case 1
                                outputText = EnvironmentProbe.GetString(-354361290)
                                outputText &= EnvironmentProbe.GetString(-354360372)
                                outputText &= EnvironmentProbe.GetString(-354360366)
                                ' Nodes are numbered from zero for labels 1 to FileIndex, and the
                                ' edges below subtract one from row and column so their ends match
                                ' these node numbers.
                                For _rowIndex = 0 To AppUtilities.FileIndex - 1
                                    outputText &= EnvironmentProbe.GetString(-354360348)
                                    outputText &= EnvironmentProbe.GetString(-354360341)
                                    outputText = outputText & EnvironmentProbe.GetString(-354360321) & Str(_rowIndex)
                                    outputText = outputText & EnvironmentProbe.GetString(-354360434) & UCase(_labelNames(_rowIndex + 1)) & EnvironmentProbe.GetString(-354078516)
                                    outputText &= EnvironmentProbe.GetString(-354360422)
                                Next
                                ' An edge is written for every ordered pair, including pairs with
                                ' zero probability.
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    For col = 1 To AppUtilities.FileIndex
                                        outputText &= EnvironmentProbe.GetString(-354360402)
                                        outputText &= EnvironmentProbe.GetString(-354360341)
                                        outputText = outputText & EnvironmentProbe.GetString(-354360387) & Str(_rowIndex - 1)
                                        outputText = outputText & EnvironmentProbe.GetString(-354360504) & Str(col - 1)
                                        If rowTotals(_rowIndex) > 0 Then
                                            outputText = outputText & EnvironmentProbe.GetString(-354360487) & Str(CDbl(Format(counts(_rowIndex, col) / rowTotals(_rowIndex), EnvironmentProbe.GetString(-354025613))))
                                        Else
                                            outputText = outputText & EnvironmentProbe.GetString(-354360487) & Str(0)
                                        End If
                                        outputText &= EnvironmentProbe.GetString(-354360460)
                                    Next
                                Next
                                outputText &= EnvironmentProbe.GetString(-354360450)

                            Case 3
                                ' Starts with the label count and a numbered list of upper-cased
                                ' labels, then one line per ordered pair.
                                outputText = EnvironmentProbe.GetString(-354360576) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354026867)
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    outputText &= Str(_rowIndex)
                                    outputText = outputText & EnvironmentProbe.GetString(-354078516) & UCase(_labelNames(_rowIndex)) & EnvironmentProbe.GetString(-354026867)
                                Next
                                outputText &= EnvironmentProbe.GetString(-354360560)
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    For col = 1 To AppUtilities.FileIndex
                                        outputText &= Str(_rowIndex)
                                        outputText = outputText & EnvironmentProbe.GetString(-354032587) & Str(col)
                                        If rowTotals(_rowIndex) > 0 Then
                                            outputText = outputText & Str(CDbl(Format(counts(_rowIndex, col) / rowTotals(_rowIndex), EnvironmentProbe.GetString(-354025613)))) & EnvironmentProbe.GetString(-354026867)
                                        Else
                                            outputText = outputText & Str(0) & EnvironmentProbe.GetString(-354026867)
                                        End If
                                    Next
                                Next

                            Case 4
                                ' Labels are upper-cased once into this array so the nested loop
                                ' does not repeat the conversion for each pair.
                                ReDim upperLabels(AppUtilities.FileIndex)
                                outputText = EnvironmentProbe.GetString(-354360538)
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    upperLabels(_rowIndex) = UCase(_labelNames(_rowIndex))
                                Next
                                For _rowIndex = 1 To AppUtilities.FileIndex
                                    For col = 1 To AppUtilities.FileIndex
                                        ' Each line names both ends of the transition by label
                                        ' instead of by number, followed by its probability.
                                        outputText = outputText & EnvironmentProbe.GetString(-354078516) & upperLabels(_rowIndex) & EnvironmentProbe.GetString(-354078516)
                                        outputText = outputText & EnvironmentProbe.GetString(-354360528) & upperLabels(col) & EnvironmentProbe.GetString(-354078516)
                                        If rowTotals(_rowIndex) > 0 Then
                                            outputText = outputText & Str(CDbl(Format(counts(_rowIndex, col) / rowTotals(_rowIndex), EnvironmentProbe.GetString(-354025613)))) & EnvironmentProbe.GetString(-354026867)
                                        Else
                                            outputText = outputText & Str(0) & EnvironmentProbe.GetString(-354026867)
                                        End If
                                    Next
                                Next
                        End Select
                        ' The whole output is built in memory and written in one call, so a
                        ' failure partway through produces no partial content from this step.
                        formatWriter.WriteLine(outputText)
                    End Using
                    MessageBox.Show(AppUtilities.Messages(1709))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

            ' Re-enabled again so the button returns whatever the outcome of the second save.
            GetButton17().Enabled = True
        End If
    End Sub

End Class
