' Keeps a list box of chosen words and a database table in step with the check boxes of a list
' view. It also exports the chosen words and a label-by-label value matrix to files, and checks
' how many words are chosen before report generation. Load rebuilds the working data through
' AppUtilities commands, then checks every list view item while AppUtilities.LastErrorCode is 11,
' so HandleItemCheck ignores those programmatic checks. Most database steps share
' AppUtilities.CommandText and AppUtilities.FileSizeBytes, and each step overwrites them before
' use, so their values only hold until the next call. RunCalculation reads the count of chosen
' rows and calls GenerateReport with different AppUtilities flags, and CopyMatrix returns the
' transpose of a two-dimensional array.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class MainForm5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ItemCheck fires before the list view changes the check state, so xItemsList.Checked still
    ''' holds the old value: False means the user is checking the item and True means unchecking it.
    ''' Checking adds the word to the list box and the database unless a count query finds it
    ''' already present. Unchecking runs a command built from the item text and removes the word
    ''' from the list box.
    ''' </summary>
    Private Sub HandleItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
        Dim word As String, itemText As String, index As Integer
        Dim xItemsList As ListViewItem, queryText As String
        Dim found As Short

        ' Load sets LastErrorCode to 11 while it checks every item, so this early exit keeps those
        ' programmatic checks from reaching the database.
        If AppUtilities.LastErrorCode = 11 Then Exit Sub
        If AppUtilities.LevelIndex = 5 Then Statistics.ClearResults()

        queryText = EnvironmentProbe.GetText(-354133517)
        AppUtilities.RunConditionalUpdate(queryText)


        ' e.Index is the position of the item whose check box changed.
        xItemsList = Me.GetItemListView().Items.Item(e.Index)

        itemText = xItemsList.Text
        word = itemText

        ' An item with empty text is ignored in either direction.
        Select Case word

            Case String.Empty : Exit Sub

            Case Else

                ' With an empty list box the loop is skipped and control goes straight to the
                ' adding path below, whichever way the check box is moving.
                If Me.GetItemListBox().Items.Count > 0 Then
                    Dim cmd As SqlDataAdapter
                    Dim ds As DataTable
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354223607)
                    cmd = New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                    ds = New DataTable
                    cmd.Fill(ds)


                    Dim rowCount As Integer = ds.Rows.Count
                    For _rowIndex = 0 To rowCount - 1
                        With ds.Rows(_rowIndex)
                            ' Words are compared case-insensitively through UCase, so a row
                            ' holding Apple matches an item APPLE. The ElseIf does not look at the
                            ' row, so when the item was checked it runs on the first row read and
                            ' ends the handler.
                            If UCase(word) = UCase(.Item(EnvironmentProbe.GetText(-354079288))) And xItemsList.Checked = False Then
                                ' case same words, clicked in listbog but not selected.
                                AppUtilities.CommandText = EnvironmentProbe.GetText(-354222634) & Replace(word, "'", "''") & EnvironmentProbe.GetText(-354061197)
                                ' FileSizeBytes is zeroed and then filled by CountRows by
                                ' reference. A non-zero count stops the check with a message,
                                ' while zero lets the loop go on to later rows and then to the
                                ' adding path. Single quotes in the word are doubled before it is
                                ' placed between the fetched query pieces, so O'Neil becomes
                                ' O''Neil.
                                AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                If AppUtilities.FileSizeBytes > 0 Then
                                    MsgBox(AppUtilities.Messages(617) & UCase(word) & AppUtilities.Messages(54), MsgBoxStyle.Information, EnvironmentProbe.GetText(-354033533)) : Exit Sub
                                End If
                                ' case same words, clicked listbog but were selected
                            ElseIf xItemsList.Checked Then
                                queryText = itemText
                                AppUtilities.CommandText = EnvironmentProbe.GetText(-354222718) & Replace(queryText, "'", "''") & EnvironmentProbe.GetText(-354061197)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                ' Only the first list box entry equal to the item text is removed,
                                ' and this comparison is case-sensitive, unlike the UCase match
                                ' above.
                                For index = 0 To Me.GetItemListBox().Items.Count - 1
                                    If Me.GetItemListBox().Items(index).ToString = itemText Then
                                        Me.GetItemListBox().Items.RemoveAt(index) : Exit For
                                    End If
                                Next

                                ' TotalBytes holds the remaining item count. Str puts a leading
                                ' space before non-negative numbers, so 3 items give " 3" between
                                ' the two fetched label pieces.
                                AppUtilities.TotalBytes = Me.GetItemListBox().Items.Count : Me.GetTitleLabel().Text = EnvironmentProbe.GetText(-354041185) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.GetText(-354041183)
                                Me.GetItemListBox().Refresh() : Exit Sub
                            Else
                                Continue For
                            End If
                        End With
                    Next _rowIndex
                End If

                ' This point is reached when no matching row had a non-zero count, when the query
                ' returned no rows, or when the list box was empty.
                word = itemText
                Select Case word
                    Case String.Empty : Exit Sub
                End Select

                queryText = EnvironmentProbe.GetText(-354041672)
                ' found stays 0 unless the table exists, and when it is 0 the command on the next
                ' line runs before any insert.
                If AppUtilities.TableExists(queryText) Then found = 1

                If found = 0 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354222665) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' The word goes into the list box before the database insert runs, with quotes
                ' doubled as above.
                Me.GetItemListBox().Items.Add(word)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354137149) & Replace(word, "'", "''") & EnvironmentProbe.GetText(-354061197)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim tableName As String = EnvironmentProbe.GetText(-354041672)
                Dim labelText As String
                ' This branch runs only at level 5 with a non-empty Labels(19), and only when the
                ' other table is missing; the trimmed label is placed between two fetched pieces.
                ' And does not short-circuit, so both conditions are always evaluated.
                If AppUtilities.LevelIndex = 5 And AppUtilities.Labels(19) <> String.Empty Then
                    queryText = EnvironmentProbe.GetText(-354070505)
                    If Not AppUtilities.TableExists(queryText) Then
                        labelText = Trim(AppUtilities.Labels(19))
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354222740) & labelText & EnvironmentProbe.GetText(-354222900)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                End If

                ' When the first table has the column named by the fetched text, one of two
                ' commands runs, chosen by whether the other table exists.
                If AppUtilities.ColumnExists(tableName, EnvironmentProbe.GetText(-354091615)) Then
                    queryText = EnvironmentProbe.GetText(-354070505)
                    If AppUtilities.TableExists(queryText) Then

                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354222885)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354223015)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                End If

                ' The title count is refreshed from the list box after every add.
                AppUtilities.TotalBytes = Me.GetItemListBox().Items.Count
                Me.GetTitleLabel().Text = EnvironmentProbe.GetText(-354106222) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.GetText(-354041183)
        End Select
    End Sub


    ''' <summary>
    ''' Opens the help topic named by the fetched text, with this form as owner.
    ''' </summary>
    Private Sub ShowAbout(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_help.Click
        AppUtilities.ShowHelpTopic(EnvironmentProbe.GetText(-354100138), Me)
    End Sub

    ''' <summary>
    ''' Writes the list box words to a text file, then fills a square matrix of values indexed by
    ''' label and writes it, with a header row of labels, to a delimited file. Level 5 reads labels
    ''' and index pairs after Statistics.LoadLabels. Other levels first run preparation commands and
    ''' size the matrix from a scalar count.
    ''' </summary>
    Private Sub ExportData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_SaveAndClose.Click
        Dim line, outLine, separator, queryText As String
        Dim column As Long
        Dim exportDialog As SaveFileDialog, listDialog As SaveFileDialog
        Dim matrixDialog As SaveFileDialog
        Dim col, labelCount, j, k As Integer
        Dim xktotal As Long, len As Long

        Dim xlabel1(), xlabel2() As String, inttg(,) As Long, inttg1(,) As Integer

        ' WarningCount values 1 and 4 block the whole export with a message.
        If AppUtilities.WarningCount = 1 Or AppUtilities.WarningCount = 4 Then
            MsgBox(EnvironmentProbe.GetText(-354222103), MsgBoxStyle.OkOnly) : Exit Sub
        End If

        separator = Nothing
        ' DelimiterKind 0 and any value other than 1 or 2 share the same separator.
        If AppUtilities.DelimiterKind = 0 Then
            separator = EnvironmentProbe.GetText(-354084397)
        ElseIf AppUtilities.DelimiterKind = 1 Then
            separator = EnvironmentProbe.GetText(-354028885)
        ElseIf AppUtilities.DelimiterKind = 2 Then
            separator = EnvironmentProbe.GetText(-354029541)
        Else
            separator = EnvironmentProbe.GetText(-354084397)
        End If

        Dim listText As String = String.Empty
        Try
            For k = 0 To Me.GetItemListBox().Items.Count - 1
                ' Each word is followed by the fetched terminator text. An error while reading
                ' items is swallowed and leaves listText with the words gathered so far.
                listText = listText & Me.GetItemListBox().Items(k).ToString & EnvironmentProbe.GetText(-354026867)
            Next
        Catch
        End Try

        listDialog = New SaveFileDialog
        With listDialog
            .Filter = EnvironmentProbe.GetText(-354222178)
            .FileName = EnvironmentProbe.GetText(-353990140)
            .InitialDirectory = AppUtilities.DataFolderPath
        End With

        ' A cancelled list dialog skips only this file, and the matrix export below still runs.
        If listDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Deleting first means the StreamWriter starts from an empty file.
            AppUtilities.DeleteFileIfExists(listDialog.FileName)
            Try
                Using sw1 As System.IO.StreamWriter = New System.IO.StreamWriter(listDialog.FileName)
                    sw1.Write(listText)
                    sw1.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        If AppUtilities.LevelIndex = 5 Then

            Cursor.Current = Cursors.WaitCursor

            Statistics.LoadLabels(False)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354222156)
            Dim labelTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            labelCount = labelTable.Rows.Count
            ' VB arrays take upper bounds, so xlabel1 gets labelCount + 1 slots and inttg1 is
            ' (labelCount + 1) square. Labels fill 0 to labelCount - 1, while the matrix is read
            ' at 1 to labelCount.
            ReDim xlabel1(labelCount), inttg1(labelCount, labelCount)

            For _rowIndex = 0 To labelCount - 1 : xlabel1(_rowIndex) = labelTable.Rows(_rowIndex).Item(0) : Next _rowIndex

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354222234)
            Dim pairTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To pairTable.Rows.Count - 1
                ' Columns 2 and 3 of each pair row give the row and column index, and column 4
                ' gives the value. Indices outside 0 to labelCount throw IndexOutOfRangeException,
                ' which nothing here catches. Cells with no pair row stay 0.
                inttg1(pairTable.Rows(_rowIndex).Item(2), pairTable.Rows(_rowIndex).Item(3)) = pairTable.Rows(_rowIndex).Item(4)
            Next


            '  file window

            exportDialog = New SaveFileDialog
            exportDialog.FileName = EnvironmentProbe.GetText(-354136979)
            exportDialog.Filter = EnvironmentProbe.GetText(-354084530)
            exportDialog.Title = EnvironmentProbe.GetText(-354084517)
            exportDialog.InitialDirectory = AppUtilities.DataFolderPath

            ' Or evaluates both sides. A cancel or an empty name leaves the method here, before
            ' the closing commands and the cursor reset further down.
            If (exportDialog.ShowDialog() <> Windows.Forms.DialogResult.OK) Or (exportDialog.FileName = String.Empty) Then Exit Sub

            line = Nothing
            Try
                AppUtilities.DeleteFileIfExists(exportDialog.FileName)
                ' Append mode is used, but the delete just before means the file starts empty. The
                ' encoding is fixed to UTF8.
                Using objWriter As New System.IO.StreamWriter(exportDialog.FileName, True, System.Text.Encoding.UTF8)
                    line = String.Empty
                    ' The header starts with a separator, so the label column gets an empty corner
                    ' cell: labels a and b give separator, A, separator, B, with no trailing
                    ' separator.
                    line = separator
                    For _rowIndex = 0 To labelCount - 1
                        If _rowIndex = labelCount - 1 Then
                            line = line & UCase(xlabel1(_rowIndex))
                        Else
                            line = line & UCase(xlabel1(_rowIndex)) & separator
                        End If
                    Next _rowIndex

                    objWriter.WriteLine(line)

                    For _rowIndex = 1 To labelCount
                        line = String.Empty
                        ' Row _rowIndex takes its name from xlabel1(_rowIndex - 1) because labels
                        ' are 0-based while matrix rows are 1-based. For label a with values 3 and
                        ' 0, the line is A, separator, " 3", separator, " 0".
                        line = UCase(xlabel1(_rowIndex - 1)) & separator
                        For col = 1 To labelCount
                            If col = labelCount Then
                                line = line & Str(inttg1(_rowIndex, col))
                            Else
                                line = line & Str(inttg1(_rowIndex, col)) & separator
                            End If
                        Next col

                        objWriter.WriteLine(line)
                    Next _rowIndex
                    objWriter.Close()
                End Using
                ' The success message appears only when writing completes. An exception shows its
                ' own message instead, and the closing commands below still run.
                MessageBox.Show(AppUtilities.Messages(1709))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            queryText = EnvironmentProbe.GetText(-354067798)
            AppUtilities.RunConditionalUpdate(queryText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354222514)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            queryText = EnvironmentProbe.GetText(-354222579)
            AppUtilities.RunConditionalUpdate(queryText)

            Cursor.Current = Cursors.Default

        Else

            ' A ColumnCount of 3 or more takes precedence over level 4 when choosing the count
            ' query.
            If AppUtilities.ColumnCount >= 3 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354222560)
            ElseIf AppUtilities.LevelIndex = 4 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354229918)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354230089)
            End If
            AppUtilities.FileSizeBytes = 0L : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : len = AppUtilities.FileSizeBytes

            ' With no rows counted, nothing beyond the list file is exported.
            If len = 0 Then Exit Sub

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354194636)
            ' xktotal is the matrix order returned by the scalar query, passed back through
            ' FileSizeBytes by reference.
            AppUtilities.FileSizeBytes = 0L : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : xktotal = AppUtilities.FileSizeBytes

            ReDim xlabel2(xktotal)

            ' Only an order above 2 produces a matrix file; with 0, 1 or 2 the method ends after
            ' the list file.
            If xktotal > 2 Then
                ReDim inttg(xktotal, xktotal)

                If AppUtilities.ColumnCount >= 3 Then
                    queryText = EnvironmentProbe.GetText(-353901444)
                    AppUtilities.RunConditionalUpdate(queryText)
                    queryText = EnvironmentProbe.GetText(-353901553)
                    AppUtilities.RunConditionalUpdate(queryText)

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354214845)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353900652)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    queryText = EnvironmentProbe.GetText(-354070462)
                    If AppUtilities.TableExists(queryText) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353900723)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354229255)
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353900947)
                    Dim labelRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To xktotal - 1
                        ' The label query must return at least xktotal rows, or Rows(_rowIndex)
                        ' throws. Only the first column of each row is read.
                        xlabel2(_rowIndex) = labelRows.Rows(_rowIndex).Item(0)
                    Next _rowIndex

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353901012)
                    Dim valueRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    For _rowIndex = 0 To valueRows.Rows.Count - 1
                        ' Each value row gives a row index, a column index and a value, matching
                        ' the 1-based layout used when writing.
                        inttg(valueRows.Rows(_rowIndex).Item(0), valueRows.Rows(_rowIndex).Item(1)) = valueRows.Rows(_rowIndex).Item(2)
                    Next _rowIndex

                Else
                    queryText = EnvironmentProbe.GetText(-353901553)
                    AppUtilities.RunConditionalUpdate(queryText)
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354214845)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354214858)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354213911)
                    Dim labelRows2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    For _rowIndex = 0 To xktotal - 1
                        xlabel2(_rowIndex) = labelRows2.Rows(_rowIndex).Item(0)
                    Next _rowIndex

                    ' StateCodes(17) equal to 12 selects the index-triple form, and any other
                    ' value reads the matrix as a table instead.
                    If AppUtilities.StateCodes(17) = 12 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354213962)
                        Dim valueRows2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        For _rowIndex = 0 To valueRows2.Rows.Count - 1
                            inttg(valueRows2.Rows(_rowIndex).Item(0), valueRows2.Rows(_rowIndex).Item(1)) = valueRows2.Rows(_rowIndex).Item(2)
                        Next _rowIndex
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354229588)
                        Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim columnNames As String()
                        ReDim columnNames(sourceTable.Rows.Count - 1)
                        For i As Integer = 0 To sourceTable.Rows.Count - 1
                            columnNames(i) = sourceTable.Rows(i).Item(0).ToString
                        Next
                        ' Each row of sourceTable names one of its own columns in its first field.
                        ' ToTable(False, columnNames) keeps just those columns in that order, so n
                        ' rows give an n by n view, and a name that is not a column makes ToTable
                        ' throw.
                        Dim viewTable As DataTable = New DataView(sourceTable).ToTable(False, columnNames)
                        For _rowIndex = 0 To viewTable.Rows.Count - 1
                            For j = 0 To viewTable.Columns.Count - 1
                                ' The view is 0-based, so its cell (r, c) lands at inttg(r + 1, c
                                ' + 1), and the view must be at most xktotal square to fit.
                                inttg(_rowIndex + 1, j + 1) = viewTable.Rows(_rowIndex).Item(j)
                            Next
                        Next
                    End If

                End If


                '  file window

                matrixDialog = New SaveFileDialog
                matrixDialog.FileName = EnvironmentProbe.GetText(-354136979)
                matrixDialog.Filter = EnvironmentProbe.GetText(-354084530)
                matrixDialog.Title = EnvironmentProbe.GetText(-354084517)
                matrixDialog.InitialDirectory = AppUtilities.DataFolderPath

                ' As in the level 5 branch, cancelling here skips the two closing updates that
                ' follow the write.
                If (matrixDialog.ShowDialog() <> Windows.Forms.DialogResult.OK) Or (matrixDialog.FileName = String.Empty) Then Exit Sub

                outLine = Nothing

                Try
                    AppUtilities.DeleteFileIfExists(matrixDialog.FileName)
                    Using objWriter As New System.IO.StreamWriter(matrixDialog.FileName, True, System.Text.Encoding.UTF8)

                        outLine = String.Empty
                        outLine = separator
                        ' The header and rows use the same layout as the level 5 file, with
                        ' xlabel2, inttg and xktotal in place of xlabel1, inttg1 and labelCount.
                        For _rowIndex = 0 To xktotal - 1
                            If _rowIndex = xktotal - 1 Then
                                outLine = outLine & UCase(xlabel2(_rowIndex))
                            Else
                                outLine = outLine & UCase(xlabel2(_rowIndex)) & separator
                            End If
                        Next _rowIndex
                        objWriter.WriteLine(outLine)

                        For _rowIndex = 1 To xktotal
                            outLine = String.Empty
                            outLine = UCase(xlabel2(_rowIndex - 1)) & separator
                            For column = 1 To xktotal
                                If column = xktotal Then
                                    outLine = outLine & Str(inttg(_rowIndex, column))
                                Else
                                    outLine = outLine & Str(inttg(_rowIndex, column)) & separator
                                End If
                            Next column
                            objWriter.WriteLine(outLine)
                        Next _rowIndex
                        objWriter.Close()
                    End Using
                    MessageBox.Show(AppUtilities.Messages(1709))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                ' These updates run after the write attempt, whether it succeeded or raised an
                ' exception.
                queryText = EnvironmentProbe.GetText(-353901444)
                AppUtilities.RunConditionalUpdate(queryText)
                queryText = EnvironmentProbe.GetText(-353901553)
                AppUtilities.RunConditionalUpdate(queryText)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the working data for the current WarningCount, reloads the list view and checks
    ''' every item, then shows the item count in the title.
    ''' </summary>
    Private Sub ReloadItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim queryText As String

        If AppUtilities.LevelIndex = 5 Then Statistics.ClearResults()
        ' _isBusy is set at level 4 and not reset in this handler.
        If AppUtilities.LevelIndex = 4 Then _isBusy = True

        queryText = EnvironmentProbe.GetText(-354041672) : AppUtilities.RunConditionalUpdate(queryText)

        Me.GetItemListBox().Items.Clear() : Me.GetItemListBox().Refresh()

        ' WarningCount 0 builds a command from ColumnCount and Labels(20), and 8 calls
        ' Statistics.PrepareSelection. Every other value calls Statistics.PrepareDefault, after
        ' which value 1 runs the same command as case 8.
        Select Case AppUtilities.WarningCount
            Case 0

                If AppUtilities.ColumnCount >= 3 Then
                    If AppUtilities.Labels(20) <> String.Empty Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354229724) & AppUtilities.Labels(20) & EnvironmentProbe.GetText(-354220810)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354228928)
                    End If
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354228958)
                End If

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Case 8
                Statistics.PrepareSelection()
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354229015) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Case Else
                Statistics.PrepareDefault()
                If AppUtilities.WarningCount = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354229015)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354229135) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
        End Select

        ' While LastErrorCode is 11, HandleItemCheck returns at once, so checking every item below
        ' writes nothing to the database.
        RefreshList() : AppUtilities.LastErrorCode = 11

        For _rowIndex = 0 To Me.GetItemListView().Items.Count - 1 : Me.GetItemListView().Items(_rowIndex).Checked = True : Next _rowIndex
        Me.GetOpacityTrackBar().Value = 10

        ' After the For loop, _rowIndex is one past the last index, which is the item count: 7
        ' items leave it at 7 and the title shows " 7". With no items it stays 0.
        Me.GetTitleLabel().Text = EnvironmentProbe.GetText(-354041185) & Str(_rowIndex) & EnvironmentProbe.GetText(-354041183)
        AppUtilities.LastErrorCode = 0

    End Sub

    ''' <summary>
    ''' Clearing LastErrorCode once the form is shown lets later user clicks reach HandleItemCheck.
    ''' </summary>
    Private Sub ResetState(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        AppUtilities.LastErrorCode = 0
    End Sub


    ''' <summary>
    ''' Accepts between 20 and 100 chosen rows inclusive. Once those checks pass, it calls
    ''' GenerateReport either way, with AppUtilities flags set by level and table state.
    ''' </summary>
    Private Sub RunCalculation(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Tab_Doc1.Click
        Dim tableName As String, ready As Boolean

        ' At level 3 a non-zero InputLength stops the calculation.
        If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength <> 0 Then
            MsgBox(EnvironmentProbe.GetText(-354228225), MsgBoxStyle.OkOnly, Nothing) : Exit Sub
        End If

        tableName = EnvironmentProbe.GetText(-354041672)
        If AppUtilities.TableExists(tableName) Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354194636)
            ' A missing table counts as 0 rows, so it falls into the too-few message below.
            AppUtilities.FileSizeBytes = 0L : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Else
            AppUtilities.FileSizeBytes = 0
        End If

        If AppUtilities.FileSizeBytes < 20 Then
            MsgBox(EnvironmentProbe.GetText(-354228297), MsgBoxStyle.OkOnly) : Exit Sub
        End If

        ' Both branches reject more than 100 rows; Labels(60) only chooses which message is shown.
        If AppUtilities.Labels(60) = EnvironmentProbe.GetText(-354026392) Then
            If AppUtilities.FileSizeBytes > 100 Then
                MsgBox(EnvironmentProbe.GetText(-354228413), MsgBoxStyle.OkOnly) : Exit Sub
            End If
        Else
            If AppUtilities.FileSizeBytes > 100 Then
                MsgBox(EnvironmentProbe.GetText(-354228442), MsgBoxStyle.OkOnly) : Exit Sub
            End If
        End If


        ready = False
        ' Level 4 is ready only with BlueValue 1, level 3 only when the table exists and
        ' Labels(20) is empty, and every other level is not ready. Not binds tighter than Or, so
        ' the level 3 test reads (Not exists) Or label set.
        If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue = 1 Then
            ready = True
        ElseIf AppUtilities.LevelIndex = 3 Then
            tableName = EnvironmentProbe.GetText(-354062544)
            If Not AppUtilities.TableExists(tableName) Or AppUtilities.Labels(20) <> String.Empty Then
                ready = False
            Else
                ready = True
            End If
        Else
            ready = False
        End If

        If ready Then
            ' TimestampBuffer(0) is 21 only while GenerateReport runs and goes back to 0
            ' afterwards.
            AppUtilities.TimestampBuffer(0) = 21 : AppUtilities.LicenseFlags = 1

            _inDialog = False : Cursor.Current = Cursors.WaitCursor
            GenerateReport()

            AppUtilities.TimestampBuffer(0) = 0
        Else

            ' The not-ready path still calls GenerateReport, but with LicenseFlags 5 and without
            ' the wait cursor.
            AppUtilities.LicenseFlags = 5 : GenerateReport()
        End If

    End Sub

    ''' <summary>
    ''' Returns upper bounds, not lengths: a 2 by 3 array gives rows 1 and cols 2.
    ''' </summary>
    Private Shared Sub GetBounds(ByVal matrix As Double(,), ByRef rows As Integer, ByRef cols As Integer)
        rows = matrix.GetUpperBound(0)
        cols = matrix.GetUpperBound(1)
    End Sub

    ''' <summary>
    ''' Builds the transpose of matrix rather than a same-shaped copy: result(j, i) takes matrix(i,
    ''' j), so a 2 by 3 input yields a 3 by 2 output. If the bounds cannot be read, a message is
    ''' shown and rows and cols keep their default 0.
    ''' </summary>
    Public Shared Function CopyMatrix(ByVal matrix As Double(,)) As Double(,)
        Dim rows As Integer, cols As Integer
        Try
            GetBounds(matrix, rows, cols)
        Catch
            MsgBox(EnvironmentProbe.GetText(-354228429), MsgBoxStyle.OkOnly, Nothing)
        End Try

        Dim result(cols, rows) As Double
        For i As Integer = 0 To rows
            For j As Integer = 0 To cols
                result(j, i) = matrix(i, j)
            Next
        Next
        Return result
    End Function

End Class
