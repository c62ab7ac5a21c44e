Partial Friend NotInheritable Class MainForm7
    Inherits Form

    ''' <summary>
    ''' Actions that write codes are refused while contexts are being chosen, with the message the
    ''' tree menu's list exports give in that case.
    ''' </summary>
    Private Function IsActionBlocked() As Boolean
        ' MsgBox runs before the True return, so a caller only has to exit.
        ' OnExportMenuItemClicked repeats the same check inline for its two list exports.
        If CheckChooseContext.Checked Then MsgBox(EnvironmentProbe.GetString(-354253607)) : Return True
        Return False
    End Function

    ''' <summary>
    ''' Prepares the database for one submission and pushes the list box entries into it through a
    ''' fixed chain of commands. The steps run one after another on the UI thread, and only the
    ''' progress form shows that work is going on. Afterwards the list and name box are emptied so
    ''' the next batch starts fresh.
    ''' </summary>
    Private Sub SubmitItems()

        Dim sqlText As String, table As System.Data.DataTable, id As String, hasSequence As Short

        Dim row As System.Data.DataRow

        ' Val yields 0 for empty or non-numeric text, so a blank PatternTextBox makes intDiff
        ' negative and the check below refuses the run.
        Dim intNumOfSeg As Integer = Val(PatternTextBox.Text)

        Dim intSegRead As Integer = ItemList.Items.Count

        Dim intDiff As Integer = intNumOfSeg - intSegRead

        Dim intLastNum As Integer, item As String

        ' The target must exceed the list count by at least 12. For example, a target of 100 with
        ' 89 items gives 11 and is refused, while 88 items gives 12 and proceeds. The message is
        ' shown without its last character.
        If intDiff <= 11 Then
            MsgBox(Strings.Left(AppUtilities.Messages(788), Len(AppUtilities.Messages(788)) - 1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' ColumnMode 3 skips the choose-context block. The count check above runs first, so its
        ' message takes precedence over the block.
        If AppUtilities.ColumnMode <> 3 Then If IsActionBlocked() Then Exit Sub

        id = NameTextBox.Text


        Cursor.Current = Cursors.WaitCursor


        ' Only labels 2, 3 and 8 stay visible and the progress bar is hidden, so the form shows
        ' static text rather than progress. Show followed by Refresh makes it paint before the
        ' blocking calls below.
        My.Forms.ProgressForm.Text = AppUtilities.Messages(1072)
        My.Forms.ProgressForm.Label2.Text = AppUtilities.Messages(422)
        My.Forms.ProgressForm.Label3.Text = UCase(AppUtilities.Messages(219))
        My.Forms.ProgressForm.Label2.Visible = True
        My.Forms.ProgressForm.Label3.Visible = True
        My.Forms.ProgressForm.Label4.Visible = False
        My.Forms.ProgressForm.Label7.Visible = False
        My.Forms.ProgressForm.Label5.Visible = False
        My.Forms.ProgressForm.Label6.Visible = False
        My.Forms.ProgressForm.pbProgress.Visible = False
        My.Forms.ProgressForm.Label8.Visible = True
        My.Forms.ProgressForm.Show()
        My.Forms.ProgressForm.Refresh()


        ' The string -354249341 is passed to RunConditionalUpdate here and again at the end of the
        ' method. The string -354249506 likewise appears at 71 and 150 and is the bulk copy
        ' destination at 86. The preparation steps therefore bracket the copy.
        sqlText = EnvironmentProbe.GetString(-354249341)
        AppUtilities.RunConditionalUpdate(sqlText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354249313)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        sqlText = EnvironmentProbe.GetString(-354249427)
        AppUtilities.RunConditionalUpdate(sqlText)

        ' The same string -354068243 is the first argument of the ColumnExists check at 130, and
        ' OnLoadFileClick passes it to RunConditionalUpdate as well.
        sqlText = EnvironmentProbe.GetString(-354068243)
        AppUtilities.RunConditionalUpdate(sqlText)

        sqlText = EnvironmentProbe.GetString(-354249530)
        AppUtilities.RunConditionalUpdate(sqlText)

        sqlText = EnvironmentProbe.GetString(-354249506)
        AppUtilities.RunConditionalUpdate(sqlText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354249494)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Builds a one-column table with one row per list entry, in list order. Its column name is
        ' the same one OnLoadFileClick uses for the file import.
        table = New System.Data.DataTable()
        table.Columns.Add(EnvironmentProbe.GetString(-354079288))

        For Each item In ItemList.Items
            row = table.NewRow()
            row(0) = item
            table.Rows.Add(row)
        Next

        ' Copies the list rows to the destination prepared at 71. The commands that follow depend
        ' on these rows being present.
        AppUtilities.BulkCopyValue(table, EnvironmentProbe.GetString(-354249506))

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354249566)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        id = NameTextBox.Text

        ' The name from NameTextBox is placed between two fixed fragments, both here and in the
        ' next command.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354249701) & id & EnvironmentProbe.GetString(-354248759)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248781) & id & EnvironmentProbe.GetString(-354248860)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248901)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354249142)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' AppUtilities.ItemCount is inserted as plain digits by CStr.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248266) & CStr(AppUtilities.ItemCount) & EnvironmentProbe.GetString(-354248476)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248515)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248699)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Val reads the leading number and ignores the rest. "12abc" gives 12, and the leading
        ' space Str puts in this box during a file load is skipped. A fractional Double is rounded
        ' when stored in the Integer.
        intLastNum = Val(SearchTextBox.Text)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248646) & CStr(intLastNum) & EnvironmentProbe.GetString(-354247907)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248059)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354248123)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354326649)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The schema step runs before the column check, so the check sees its result.
        AppUtilities.EnsureSchema()

        ' The two commands below run only when ColumnExists reports the named column missing. When
        ' the column is reported present, they are skipped.
        If AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354068243), EnvironmentProbe.GetString(-354004281)) Then hasSequence = 1 Else hasSequence = 0
        If hasSequence = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354326670)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354247190)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354247415)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354247508)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354247651)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The same two names prepared at 56 and 71 pass through RunConditionalUpdate once more
        ' after all commands have run.
        sqlText = EnvironmentProbe.GetString(-354249341)
        AppUtilities.RunConditionalUpdate(sqlText)

        sqlText = EnvironmentProbe.GetString(-354249506)
        AppUtilities.RunConditionalUpdate(sqlText)


        ' Only the list and the name box are cleared here. PatternTextBox and SearchTextBox keep
        ' their values for the next submission.
        ResetControls()

        ItemList.Items.Clear()
        ItemList.Focus()
        NameTextBox.Text = String.Empty


    End Sub


#Region "ACTION"

    ''' <summary>
    ''' Clicks in columns 0 to 4 take a value from the row and either load items for it or add it to
    ''' the list box. Clicks further right build a command from the column 1 text and fill that
    ''' row's combo cell. The fill is skipped while contexts are being chosen.
    ''' </summary>
    Private Sub OnCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MainGrid.CellClick

        Dim selection As String, askTag As String

        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex < 5 Or e.RowIndex < 0 Then
            ' In choose-context mode the value is read from column 2. That mode's layout in
            ' OnHeaderMouseClick makes column 2 the 50% wide column, whereas normal mode gives
            ' that width to column 1.
            If CheckChooseContext.Checked Then
                ' A DBNull cell converts to an empty string and is stopped by the empty check
                ' below.
                selection = MainGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
            Else
                selection = MainGrid.Rows(e.RowIndex).Cells(1).Value.ToString()
            End If

            ' Labels(19) is assigned before the empty check, so an empty selection still
            ' overwrites it with an empty string.
            AppUtilities.Labels(19) = selection


            If selection = String.Empty Then Exit Sub

            ' SecondRadio decides whether the value loads items for a path or is appended to the
            ' list box.
            If SecondRadio.Checked Then
                LoadItemsForPath(selection)
            Else
                AddItemToListBox(selection)
            End If


        Else

            askTag = MainGrid.Rows(e.RowIndex).Cells(1).Value.ToString()

            Dim rowNumber As Short

            If askTag = String.Empty Then Exit Sub

            ' CShort throws OverflowException for a row index above 32767.
            rowNumber = CShort(e.RowIndex)


            ' CommandText is assigned before the choose-context exit. The shared field therefore
            ' holds this text even when no combo is filled.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354244684) & askTag & EnvironmentProbe.GetString(-354184136)

            If CheckChooseContext.Checked Then Exit Sub

            AppUtilities.FillComboBoxCell(MainGrid, askTag, AppUtilities.CommandText, rowNumber)


        End If

    End Sub

    ''' <summary>
    ''' Runs after any cell edit outside choose-context mode. An edit in column 0 first counts rows
    ''' for the row's tag and then runs one of two commands, depending on whether that count is
    ''' above zero. Every edit then recounts with a fixed query and shows the total in PathTextBox.
    ''' </summary>
    Private Sub UpdateTotalFromCell(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MainGrid.CellEndEdit

        Dim LngNumContext As Long


        If e.RowIndex < 0 Or CheckChooseContext.Checked Then Exit Sub


        If e.ColumnIndex = 0 Then

            Dim strTAG As String = CStr(MainGrid.Rows(e.RowIndex).Cells(1).Value)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354246842) & strTAG & EnvironmentProbe.GetString(-354246969)

            ' FileSizeBytes is reset to 0 and handed to CountRows, and the code reads it back as
            ' the count. Resetting it keeps an earlier result from leaking in.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' For example, a tag count of 3 takes the first command and a count of 0 takes the
            ' second. Both commands end with the same fragment -354029258.
            If AppUtilities.FileSizeBytes > 0 Then

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354246922) & strTAG & EnvironmentProbe.GetString(-354029258)

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354242911)

                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                LngNumContext = CLng(CStr(AppUtilities.FileSizeBytes))

            Else

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354247077) & strTAG & EnvironmentProbe.GetString(-354029258)

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            End If


        End If

        ' This sits outside the column 0 test, so PathTextBox refreshes after every edit, not only
        ' checkbox edits.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354242911)

        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        LngNumContext = CLng(CStr(AppUtilities.FileSizeBytes))

        ' The count goes to text, back to Long, and then to text again, so PathTextBox shows plain
        ' digits.
        Me.PathTextBox.Text = CStr(LngNumContext)

        ' The box is painted yellow to flag that the total was just recomputed. Nothing in this
        ' method changes the colour back.
        Me.PathTextBox.BackColor = Color.Yellow


    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler. It empties the
    ''' grid's current cell, not necessarily the cell in e, and ignores columns 0 to 3 and header
    ''' rows.
    ''' </summary>
    Private Sub ClearCurrentCell(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


        If e.ColumnIndex < 4 Or e.RowIndex < 0 Then Exit Sub

        Me.MainGrid.CurrentCell.Value = String.Empty

    End Sub

    Private Sub UpdateStatusFromRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainGrid.CellMouseClick

        Dim cellText As String = MainGrid.CurrentRow.Cells(1).Value
        ' The first context menu entry is relabelled with a message, a fixed separator and the
        ' current row's column 1 text in upper case.
        MainContextMenu.Items(0).Text = AppUtilities.Messages(1718) + EnvironmentProbe.GetString(-354058393) + UCase(cellText)

    End Sub

#End Region

#Region "New action"

    ''' <summary>
    ''' Records the grid's current sort as a code in _pageIndex: column 1 gives 1 or 2, column 2
    ''' gives 3 or 4, and column 3 gives 5 or 6. The odd code means ascending. Other columns leave
    ''' _pageIndex unchanged. Widths and check marks are then reapplied, because re-sorting
    ''' rearranges the rows. Header clicks on columns 0 and 6 are ignored.
    ''' </summary>
    Private Sub OnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles MainGrid.ColumnHeaderMouseClick

        Dim a As Short, sortDirection As Short, sortedColumn As String

        If e.ColumnIndex = 0 Or e.ColumnIndex = 6 Then Exit Sub


        Try

            ' With no sort applied, SortedColumn is Nothing and reading Index throws. The Catch
            ' shows the message, and the layout below still runs. The index is held as a String
            ' and converted for the Case comparisons.
            sortedColumn = MainGrid.SortedColumn.Index ' restituisco l'indice della colonna ordinata

            sortDirection = MainGrid.SortOrder ' restituisco l'ordine attuale   0=nessuno , 1= crescente, 2=decrescente 


            Select Case sortedColumn

                Case 1

                    ' Any order other than 1, including 0 (no sort), takes the Else branch and
                    ' stores the descending code.
                    If sortDirection = 1 Then

                        Me._pageIndex = 1

                    Else

                        Me._pageIndex = 2

                    End If

                Case 2

                    If sortDirection = 1 Then

                        Me._pageIndex = 3

                    Else

                        Me._pageIndex = 4

                    End If

                Case 3

                    If sortDirection = 1 Then

                        Me._pageIndex = 5

                    Else

                        Me._pageIndex = 6

                    End If

            End Select

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try


        ' In choose-context mode, columns 0 to 4 get 5, 6, 50, 10 and 10 percent of the grid
        ' width. A grid 800 pixels wide gives 40, 48, 400, 80 and 80. Every row is then checked.
        If CheckChooseContext.Checked Then

            a = MainGrid.ColumnCount
            MainGrid.Columns(0).Width = MainGrid.Width * 5 / 100
            MainGrid.Columns(1).Width = MainGrid.Width * 6 / 100
            MainGrid.Columns(2).Width = MainGrid.Width * 50 / 100
            MainGrid.Columns(3).Width = MainGrid.Width * 10 / 100
            MainGrid.Columns(4).Width = MainGrid.Width * 10 / 100

            For a = 0 To MainGrid.Rows.Count - 1
                MainGrid.Rows(a).Cells(0).Value = True ' checkbox
            Next

        Else

            ' In normal mode, column 5 is hidden and column 1 takes the 50% width.
            a = MainGrid.ColumnCount
            MainGrid.Columns(5).Visible = False
            MainGrid.Columns(0).Width = MainGrid.Width * 5 / 100
            MainGrid.Columns(1).Width = MainGrid.Width * 50 / 100
            MainGrid.Columns(2).Width = MainGrid.Width * 10 / 100
            MainGrid.Columns(3).Width = MainGrid.Width * 10 / 100
            MainGrid.Columns(4).Width = MainGrid.Width * 10 / 100

            ' A row is checked when its hidden column 5 equals a fixed string. The loop stops at
            ' the first row whose column 4 is DBNull, so later rows keep their current check
            ' state.
            For a = 0 To MainGrid.Rows.Count - 1

                If IsDBNull(MainGrid.Rows(a).Cells(4).Value) Then Exit For

                If MainGrid.Rows(a).Cells(5).Value = EnvironmentProbe.GetString(-354382268) Then
                    MainGrid.Rows(a).Cells(0).Value = True
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause and detaches itself on its first call. Each attachment therefore hooks
    ''' SelectedIndexChanged on at most one combo editor.
    ''' </summary>
    Private Sub OnEditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)

        Dim editor As ComboBox = TryCast(e.Control, ComboBox)
        If Not editor Is Nothing Then
            AddHandler editor.SelectedIndexChanged, AddressOf OnComboSelectionChanged
        End If
        RemoveHandler MainGrid.EditingControlShowing, AddressOf OnEditingControlShowing

    End Sub

    ''' <summary>
    ''' Handles a new combo choice. It keeps the text before a separator as a label and asks for
    ''' confirmation, defaulting to No. It then extracts a numeric code through a regular
    ''' expression, rejects codes above 1000, and opens MainForm13 as a modal dialog.
    ''' </summary>
    Private Sub OnComboSelectionChanged(sender As Object, e As EventArgs)

        Dim tagCode As String

        Dim combo As ComboBox = TryCast(sender, ComboBox)
        If combo Is Nothing Then
            Exit Sub
        End If

        ' _defaultTitle is updated before the confirmation, so after answering No, picking the
        ' same entry again is ignored until a different text is chosen.
        If _defaultTitle = combo.Text Then Exit Sub

        _defaultTitle = combo.Text

        ' Left takes position minus 2 characters, dropping the character just before the separator
        ' as well. A separator at position 10 keeps 8 characters. If the separator is absent,
        ' InStr returns 0 and the length of -2 makes Strings.Left throw.
        Dim position As Short = InStr(1, combo.Text, EnvironmentProbe.GetString(-354067317), CompareMethod.Text)
        AppUtilities.Labels(20) = Strings.Left(combo.Text, (position - 2))

        If MessageBox.Show(EnvironmentProbe.GetString(-354254392) + AppUtilities.Labels(20) + EnvironmentProbe.GetString(-354207273), EnvironmentProbe.GetString(-354033533), MessageBoxButtons.YesNo,
                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub


        Dim RegExPattern As String = combo.Text

        ' Only the last match's first group survives the loop. With no match, tagCode stays
        ' Nothing and Val turns it into 0.
        For Each RegExMatch As System.Text.RegularExpressions.Match In
            System.Text.RegularExpressions.Regex.Matches(RegExPattern, EnvironmentProbe.GetString(-354187921))
            tagCode = RegExMatch.Groups(1).Value
        Next


        ' A value above 32767 overflows CShort. Between 1001 and 32767 the code is rejected below;
        ' for example, 1200 shows the message and resets LastErrorCode to 0.
        AppUtilities.LastErrorCode = CShort(Val(tagCode))

        If AppUtilities.LastErrorCode > 1000 Then
            MsgBox(EnvironmentProbe.GetString(-354187905))
            AppUtilities.LastErrorCode = 0
            Exit Sub
        End If

        ' These shared AppUtilities values are set before the dialog opens, so they already hold
        ' these values while it is shown.
        AppUtilities.Labels(10) = AppUtilities.Labels(20)

        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-353951058)

        AppUtilities.IsAdvanced = False

        Dim sequencesForm As New MainForm13
        ' ShowDialog blocks this handler until MainForm13 closes, even though the form starts
        ' minimized.
        sequencesForm.WindowState = FormWindowState.Minimized
        sequencesForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Has no Handles clause. When attached, it loads items for the row's column 1 text in
    ''' SecondRadio mode only.
    ''' </summary>
    Private Sub OnCellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)

        If e.RowIndex < 0 Then Exit Sub

        If SecondRadio.Checked Then

            Dim cellText As String = MainGrid.Rows(e.RowIndex).Cells(1).Value.ToString()

            LoadItemsForPath(cellText)

        End If

    End Sub

    ''' <summary>
    ''' Imports a text file in two passes. The first pass checks each line and the line count. The
    ''' second pass copies the raw lines into a one-column table, bulk loads it and requires at
    ''' least 20 rows to arrive. Then it runs the follow-up commands, reloads the grid and writes
    ''' the resulting totals into the text boxes that SubmitItems later reads.
    ''' </summary>
    Private Sub OnLoadFileClick(ByVal sender As Object, ByVal e As EventArgs) Handles OpenTextButton.Click

        Dim status As Short, lineCount As Integer
        Dim tableName As String, importTable As String

        Dim line As String, fileName As String
        fileName = AppUtilities.PickFile(EnvironmentProbe.GetString(-354254356), EnvironmentProbe.GetString(-354224119))
        If fileName = String.Empty Then
            MsgBox(EnvironmentProbe.GetString(-353990084))
        Else
            ' Only the last 11 characters of the path are compared with a fixed string.
            If Not Strings.Right(fileName, 11) = EnvironmentProbe.GetString(-354254339) Then
                MsgBox(EnvironmentProbe.GetString(-354224074))
            Else
                status = 1 : lineCount = 0
                Dim fileInfo As New System.IO.FileInfo(fileName)
                ' A zero-length file is refused before any reading.
                If CDbl(fileInfo.Length.ToString()) = 0.0 Then
                    MsgBox(EnvironmentProbe.GetString(-354223139), MsgBoxStyle.Critical)
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    FileClose(1)
                    Exit Sub
                End If
                ' A file without a byte order mark is converted first, and a failed conversion
                ' aborts the import.
                If Not AppUtilities.HasByteOrderMark(fileName) Then
                    If Not AppUtilities.ConvertFileToUtf8(fileName) Then
                        MsgBox(EnvironmentProbe.GetString(-354254449))
                        Exit Sub
                    End If
                End If
                Dim streamReader As New System.IO.StreamReader(fileName, System.Text.Encoding.UTF8)
                Try
                    Do
                        line = streamReader.ReadLine()
                        If Not line Is Nothing Then
                            line = Trim(line)
                            lineCount += 1
                            ' IsConnected and PendingText are reset before each DetectDelimiter
                            ' call. The call reports back through these shared fields, so stale
                            ' values from the previous line would otherwise leak in.
                            AppUtilities.IsConnected = False
                            AppUtilities.PendingText = EnvironmentProbe.GetString(-353989313)
                            AppUtilities.DetectDelimiter(line, AppUtilities.PendingText, AppUtilities.IsConnected)
                            ' An unset problem is Nothing, which VB compares as equal to
                            ' String.Empty, so a clean line leaves the test below false.
                            Dim problem As String
                            If AppUtilities.IsConnected Then
                                problem = UCase(AppUtilities.PendingText)
                            End If
                            ' A trimmed line longer than 50 characters replaces any delimiter
                            ' message. The error shows at most the first 55 characters of the
                            ' line.
                            If Len(line) > 50 Then
                                problem = AppUtilities.Messages(698)
                            End If
                            If problem <> String.Empty Or problem = AppUtilities.Messages(698) Then
                                MsgBox(AppUtilities.Messages(618) & Trim(Str(lineCount)) & AppUtilities.Messages(764) & EnvironmentProbe.GetString(-354033414) &
                                problem & EnvironmentProbe.GetString(-353989440) &
                                Strings.Left(line, 55) & EnvironmentProbe.GetString(-354041183),
                                  MsgBoxStyle.Critical, EnvironmentProbe.GetString(-354033533))
                                ' Setting status to 0 ends the pass at the first bad line. An
                                ' exception is only displayed and leaves status at 1.
                                status = 0
                                Exit Do
                            End If
                        End If
                    Loop While Not line Is Nothing
                Catch ex As Exception
                    MessageBox.Show(ex.ToString())
                Finally
                    streamReader.Close()
                End Try
                If status = 0 Then

                    FileClose(1)

                Else
                    ' Lines are counted after trimming but blank lines still count. For example,
                    ' 19 lines are refused, 20 and 10000 are accepted, and 10001 is refused.
                    If lineCount < 20 Or lineCount > 10000 Then
                        status = 0
                        MsgBox(EnvironmentProbe.GetString(-353989429) + Str(lineCount) & EnvironmentProbe.GetString(-354254465), MsgBoxStyle.Critical, EnvironmentProbe.GetString(-354033533))
                        FileClose(1)
                        Exit Sub
                    End If

                    FileClose(1)

                    Dim dt As New System.Data.DataTable()
                    dt.Columns.Add(EnvironmentProbe.GetString(-354079288))
                    ' This StreamReader constructor also detects byte order marks. A file starting
                    ' with one is decoded by its mark rather than by code page 1252. Lines are
                    ' stored untrimmed here.
                    Dim streamReader3 As New System.IO.StreamReader(fileName, System.Text.Encoding.GetEncoding(1252))
                    Dim rowCount As Long = 0L
                    Dim rowText As String
                    Dim newRow As DataRow
                    Do
                        rowText = streamReader3.ReadLine()
                        If rowText Is Nothing Then
                            Exit Do
                        End If
                        newRow = dt.NewRow()
                        newRow(0) = rowText
                        dt.Rows.Add(newRow)
                        rowCount += 1L
                    Loop
                    streamReader3.Close()

                    ' The import target is prepared and one command is run before the bulk copy
                    ' into that same name.
                    tableName = EnvironmentProbe.GetString(-353989443) : AppUtilities.RunConditionalUpdate(tableName)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353989555) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    importTable = EnvironmentProbe.GetString(-353989443)
                    AppUtilities.BulkCopyValue(dt, importTable)

                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354254536)
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                    ' This count comes from a query rather than from lineCount, so a file can pass
                    ' the 20-line check above and still be refused here. The import target is then
                    ' handled again and nothing else runs.
                    If AppUtilities.FileSizeBytes < 20 Then
                        MsgBox(EnvironmentProbe.GetString(-354254781) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.GetString(-354254752), MsgBoxStyle.Critical, EnvironmentProbe.GetString(-354033533))
                        tableName = EnvironmentProbe.GetString(-353989443) : AppUtilities.RunConditionalUpdate(tableName)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354254733) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354254805) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        tableName = EnvironmentProbe.GetString(-354068243) : AppUtilities.RunConditionalUpdate(tableName)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354253907) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354254189) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354254251) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354253348) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' The schema step runs before ReloadGrid so the grid reads the updated
                        ' structure.
                        AppUtilities.EnsureSchema()

                        ReloadGrid()

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353995476)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        ' Str adds a leading space for non-negative numbers, so 42 shows as " 42".
                        ' SubmitItems compares this PatternTextBox value against the list count.
                        Me.PatternTextBox.Text = Str(AppUtilities.TotalBytes)
                        Me.PathTextBox.Text = Str(AppUtilities.TotalBytes)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354253491)
                        AppUtilities.FileSizeBytes = 0
                        ' ReadFirstLong fills FileSizeBytes. The same value goes to SearchTextBox,
                        ' which SubmitItems reads back with Val.
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        Me.SearchTextBox.Text = Str(AppUtilities.FileSizeBytes)
                        Me.CountUpDown.Text = Str(AppUtilities.FileSizeBytes)

                        ' Context choosing is switched off once a file has loaded successfully.
                        CheckChooseContext.Enabled = False

                        ResetControls()

                        tableName = EnvironmentProbe.GetString(-354253539) : AppUtilities.RunConditionalUpdate(tableName)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354253523) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picks the grid on the current tab and refuses grids with fewer than 10 rows. It then
    ''' dispatches on the clicked item's text. A tab index outside 0 to 2 leaves dgv as Nothing and
    ''' exits.
    ''' </summary>
    Private Sub OnExportMenuItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TreeContextMenu.ItemClicked

        Dim clickedText As String = e.ClickedItem.ToString

        Dim dgv As DataGridView


        TreeContextMenu.Hide()
        Select Case MainTabs.SelectedIndex
            Case 0 : dgv = MainGrid
            Case 1 : dgv = PreviewGrid
            Case 2 : dgv = ResultGrid
        End Select
        If dgv Is Nothing Then Exit Sub
        Dim currentValue As String = If(dgv.CurrentRow Is Nothing, Nothing, dgv.CurrentRow.Cells(1).Value)

        If dgv.RowCount < 10 Then MsgBox(EnvironmentProbe.GetString(-354084450)) : Exit Sub

        Dim saveDialog As New SaveFileDialog

        Dim exportName As String = EnvironmentProbe.GetString(-354083848)

        ' Captions are matched against message strings, so an item whose text matches none of the
        ' four does nothing.
        Select Case clickedText

            Case AppUtilities.Messages(1735) : AppUtilities.ExportGridToExcel(dgv, exportName)

            Case AppUtilities.Messages(1734) : AppUtilities.ExportGridToDelimited(dgv, EnvironmentProbe.GetString(-354246107))

            Case AppUtilities.Messages(1731)

                If CheckChooseContext.Checked Then MsgBox(EnvironmentProbe.GetString(-354253607)) : Exit Sub

                ' IsDiagnosticMode is true only for the duration of the upper-case list export.
                AppUtilities.IsDiagnosticMode = True : AppUtilities.ExportUpperCaseList(dgv) : AppUtilities.IsDiagnosticMode = False

            Case AppUtilities.Messages(1730)

                If CheckChooseContext.Checked Then MsgBox(EnvironmentProbe.GetString(-354253607)) : Exit Sub

                AppUtilities.ExportPairedRows(dgv)

        End Select

    End Sub

#End Region

End Class
