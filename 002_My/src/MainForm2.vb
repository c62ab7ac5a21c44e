' Maintains a word list in two panes: ResultList on the left, a checkable ListView, and
' SelectedList on the right, which shows the checked words. Labels(20) set to "ENG" picks one of
' two layouts and one of two table prefixes in myFilename. ElapsedSeconds set to 3 keeps words in
' the in-memory TABLE1 and ResultList; other values read and write database tables through
' AppUtilities. Commands pass through the shared AppUtilities.CommandText, and counts come back
' through FileSizeBytes. LastErrorCode carries flags between methods: 11 mutes the ItemCheck
' handler during bulk checking, and 564 tells Add_Newlist that REPLACE_WORDS_IN_FILE stopped
' early.
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Friend NotInheritable Class MainForm2
    ''' <summary>
    ''' Holds "LINES containing " or "LINES not containing ", set in Form_Load and joined into
    ''' command text by later methods; in the "ENG" layout with ElapsedSeconds 3 it is never
    ''' assigned.
    ''' </summary>
    Private myFilename As String
    ''' <summary>
    ''' In ElapsedSeconds 3 mode this one-column table collects typed or imported words that
    ''' ResultList displays; Form_Load may also replace it with a table read from the database.
    ''' </summary>
    Private TABLE1 As DataTable = New DataTable ' this include items in the left side

    Private Sub Form_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing here releases the form's controls as soon as it closes.
        Me.Dispose()
    End Sub

    Private Sub Form_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub


    ''' <summary>
    ''' Sets captions and tooltips from the Messages table, sizes the form for the current layout,
    ''' then fills or locks the lists depending on ElapsedSeconds and the main window's filter text.
    ''' </summary>
    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.HintLabel.Text = AppUtilities.Messages(1470)
        Me.ResetButton.Text = AppUtilities.Messages(1006)
        Me.TitleLabel.Text = AppUtilities.Messages(598)
        Me.OptionsGroup.Text = AppUtilities.Messages(777)
        Me.HintProvider.SetToolTip(Me.SelectedList, AppUtilities.Messages(382))   'Right click to delete
        Me.HintProvider.SetToolTip(Me.ModifyButton, AppUtilities.Messages(557))    'What is Modify?
        Me.HintProvider.SetToolTip(Me.CancelButton, AppUtilities.Messages(439))
        Me.HintProvider.SetToolTip(Me.HelpButton, AppUtilities.Messages(185))   'What is ADD?
        Me.HintProvider.SetToolTip(Me.EntryInput, AppUtilities.Messages(596))

        Me.ClearButton.Text = UCase(AppUtilities.Messages(1655))
        Me.LoadButton.Text = UCase(AppUtilities.Messages(1656))
        ' These two values set the range of IndexPicker below; they stay 0 unless the database
        ' read runs.
        Dim NEWLINES, OLDLINES As Integer
        ' The "ENG" layout is 598 pixels tall and shows DeleteButton and IndexPicker; the other
        ' layout is 576 tall and hides DeleteButton.
        If AppUtilities.Labels(20) = "ENG" Then
            Me.DeleteButton.Text = AppUtilities.Messages(871)
            Me.AddEntryButton.Text = AppUtilities.Messages(161)
            Me.CloseButton.Text = AppUtilities.Messages(183)
            Me.Text = AppUtilities.Messages(1094)
            Me.HintProvider.SetToolTip(Me.AddButton, AppUtilities.Messages(1294) & "  -  ")
            Me.Height = 598
            Me.Width = 625
            Me.DeleteButton.Visible = True
            Me.IndexPicker.Visible = True
            Me.IndexPicker.Enabled = False
            ' Outside mode 3 the picker range comes from two values read by ReadFirstLong and
            ' ReadSecondColumnLong from the same command, both filled ByRef.
            If AppUtilities.ElapsedSeconds <> 3 Then
                myFilename = "LINES containing "
                AppUtilities.CommandText = ""
                OLDLINES = 0
                Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, OLDLINES)
                NEWLINES = 0
                Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, NEWLINES)
                ' Maximum is set before Minimum; for example OLDLINES 10 and NEWLINES 2 give the
                ' range 3 to 9, starting at 3. If NEWLINES+1 exceeds OLDLINES-1, NumericUpDown
                ' raises Maximum to the new Minimum.
                Me.IndexPicker.Maximum = OLDLINES - 1
                Me.IndexPicker.Minimum = NEWLINES + 1
                Me.IndexPicker.Increment = 1
                Me.IndexPicker.Value = NEWLINES + 1
                Me.IndexPicker.Visible = True
                Me.IndexPicker.Enabled = True
            End If
        Else
            Me.CloseButton.Text = AppUtilities.Messages(177)
            Me.AddEntryButton.Text = AppUtilities.Messages(162)
            Me.Text = AppUtilities.Messages(1095)
            Me.HintProvider.SetToolTip(Me.AddButton, AppUtilities.Messages(1294) & "  -  ")
            Me.Height = 576
            Me.Width = 625
            Me.DeleteButton.Visible = False
            myFilename = "LINES not containing "
        End If

        ' Outside mode 3 the form prepares its tables, sends the "&TITLE&" command and the table
        ' command built from myFilename, and then rebuilds both lists.
        If AppUtilities.ElapsedSeconds <> 3 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Call AppUtilities.RunConditionalUpdate("")

            AppUtilities.CommandText = "&TITLE&WordSelectionSensitive" & myFilename & ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & myFilename & "" & myFilename & ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The "&CLICK&" command is skipped only when ElapsedSeconds is 1.
            If AppUtilities.ElapsedSeconds <> 1 Then
                AppUtilities.CommandText = "&CLICK&Form__Condition_Sensitive_Processing.Button_print_list"
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
        End If
        ' Mode 3 locks every control that writes to the database and leaves only ResetButton
        ' usable, because edits in this mode go to TABLE1 instead.
        If AppUtilities.ElapsedSeconds = 3 Then
            Me.CloseButton.Enabled = False
            Me.OkButton.Enabled = False
            Me.DeleteButton.Enabled = False
            Me.ResetButton.Enabled = True
            Me.ClearButton.Enabled = False
            Me.LoadButton.Enabled = False
            Me.SelectedList.Enabled = False
            Me.HiddenIconTwo.Visible = False
            Me.HiddenIconOne.Visible = False
            ' Rows are loaded only when OutputPath2 is set. LoadFromSql then fills ResultList
            ' using the same command that filled TABLE1.
            If AppUtilities.OutputPath2 <> String.Empty Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Call AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.Labels(20) = "ENG" Then
                    AppUtilities.CommandText = ""
                Else
                    AppUtilities.CommandText = ""
                End If
                TABLE1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' A result with only one row leaves ResultList unchanged.
                If TABLE1.Rows.Count > 1 Then
                    ResultList.Clear()
                    Dim LISTVIEW_EXPORTER As ListViewExporter = New ListViewExporter
                    Call LISTVIEW_EXPORTER.LoadFromSql(ResultList, AppUtilities.CommandText, String.Empty)

                    ' Integer widths come from percentages of the list width; a 500-pixel list
                    ' gives columns of 350 and 100 pixels.
                    ResultList.Columns(0).Width = ResultList.Width * 70 / 100
                    ResultList.Columns(1).Width = ResultList.Width * 20 / 100

                    ' ItemCheck fires for programmatic checks too. While LastErrorCode is 11,
                    ' MODIFY_LISTBOX_ITEM returns at once, so checking every row writes nothing
                    ' and leaves SelectedList alone. The value is reset to 0 once every row is checked.
                    AppUtilities.LastErrorCode = 11
                    ' All is used only for its side effect; the lambda always returns True, so the
                    ' enumeration visits every item and never stops early.
                    Call ResultList.Items.OfType(Of ListViewItem).All(Function(elemento)
                                                                          elemento.Checked = True
                                                                          Return True
                                                                      End Function)
                    AppUtilities.LastErrorCode = 0
                    Call AppUtilities.RunConditionalUpdate("")
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            End If
        End If
        ' In mode 3 a non-empty filter text on the main window also locks entry, adding, deleting,
        ' resetting and importing.
        If AppUtilities.ElapsedSeconds = 3 And My.Forms.MainWindow.FilterTextBox.Text <> String.Empty Then
            Me.EntryInput.Enabled = False
            Me.AddEntryButton.Enabled = False
            Me.DeleteButton.Enabled = False
            Me.ResetButton.Enabled = False
            Me.ModifyButton.Enabled = False
        End If
        ' The theme is applied last, after every caption, size and enabled state has been set.
        Call AppUtilities.ApplyTheme(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds ResultList from the table named by myFilename and checks rows by a rule, with the
    ''' ItemCheck handler muted. It then reloads SelectedList from a second table. Every
    ''' database-mode method that changes the word list ends by calling it.
    ''' </summary>
    Private Sub FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
        AppUtilities.CommandText = "" & myFilename & ""
        AppUtilities.FileSizeBytes = 0
        ' TryExecuteScalarInt returns a count ByRef. Only a positive count leads to a second read,
        ' whose ReadFirstLong value replaces it; otherwise FileSizeBytes is 0.
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim ROWS1, ROW1 As Integer
        Dim TABELLA21 As DataTable
        Dim LISTVIEW_EXPORTER As ListViewExporter
        If AppUtilities.FileSizeBytes > 0 Then
            AppUtilities.CommandText = "" & myFilename & ""
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Else
            AppUtilities.FileSizeBytes = 0
        End If
        ' A value above 1 selects one form of the list query; 0 or 1 selects the other.
        If AppUtilities.FileSizeBytes > 1 Then
            AppUtilities.CommandText = "" & myFilename & "" & myFilename & "" & myFilename & ""
        Else
            AppUtilities.CommandText = "" & myFilename & "" & myFilename & "" & myFilename & ""
        End If

        ResultList.Clear()
        LISTVIEW_EXPORTER = New ListViewExporter
        Call LISTVIEW_EXPORTER.LoadFromSql(ResultList, AppUtilities.CommandText, String.Empty)

        ' The first two columns take 70% and 20% of the width. The third column is set to width 0
        ' so it stays hidden while still carrying the marker tested below.
        ResultList.Columns(0).Width = ResultList.Width * 70 / 100
        ResultList.Columns(1).Width = ResultList.Width * 20 / 100
        ResultList.Columns(2).Width = 0

        AppUtilities.LastErrorCode = 11 'some method use oldlines to know if use number of lines or % (see ListView1_ItemCheck)

        ' if the words have a 0 frequency it will be checked
        For ROWS1 = 0 To ResultList.Items.Count - 1
            ' A row is checked if its hidden column reads "OK", or else if its second column
            ' compares equal to 0. All other rows are unchecked, so the check marks are rebuilt
            ' from the data on every refill.
            If ResultList.Items.Item(ROWS1).SubItems(2).Text = "OK" Then
                ResultList.Items.Item(ROWS1).Checked = True
            Else
                ' The text is compared with the number 0 through numeric conversion, so "0"
                ' matches.
                If ResultList.Items.Item(ROWS1).SubItems(1).Text = 0 Then
                    Call AppUtilities.RunConditionalUpdate("")
                    ResultList.Items.Item(ROWS1).Checked = True
                Else
                    ResultList.Items.Item(ROWS1).Checked = False
                End If
            End If
        Next
        ' Resetting to 0 lets clicks by the user reach MODIFY_LISTBOX_ITEM again.
        AppUtilities.LastErrorCode = 0

        ' Clean the right column
        SelectedList.Items.Clear()
        ' When TableExists reports the named table missing, a command runs before the table is
        ' counted and read.
        Dim TABLE_NAME As String = ""
        If Not AppUtilities.TableExists(TABLE_NAME) Then
            AppUtilities.CommandText = ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' SelectedList is refilled from the first column of each row, and only when the count is
        ' positive; otherwise it stays empty after the clear above.
        If AppUtilities.FileSizeBytes > 0 Then
            AppUtilities.CommandText = ""
            TABELLA21 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For ROW1 = 0 To TABELLA21.Rows.Count - 1
                SelectedList.Items.Add(TABELLA21.Rows(ROW1)(0).ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so eventArgs.NewValue holds the state being
    ''' applied. The handler mirrors the change into SelectedList every time. It writes to the
    ''' database only when the main window's filter text is not empty.
    ''' </summary>
    Private Sub MODIFY_LISTBOX_ITEM(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles ResultList.ItemCheck
        Dim STOP_ALL_PROCESS As Short
        Dim NEW_WORD As String
        Dim CONTA1 As Integer
        Dim CHECK_OK As Boolean
        ' Programmatic bulk checks set LastErrorCode to 11, and this exit keeps them from writing
        ' rows or adding to SelectedList.
        If AppUtilities.LastErrorCode = 11 Then Exit Sub
        Dim OLD_WORD As String

        With ResultList.Items(eventArgs.Index)
            OLD_WORD = .Text

            NEW_WORD = OLD_WORD

            Select Case NEW_WORD
                ' An item with empty text changes nothing, neither the database nor SelectedList.
                Case ""
                    Exit Sub

                Case Else
                    CHECK_OK = False
                    If My.Forms.MainWindow.FilterTextBox.Text <> String.Empty Then
                        CHECK_OK = True
                    End If
            End Select


            ' STOP_ALL_PROCESS starts at 0 and becomes 1 when the table exists, so the command
            ' below runs only when CHECK_OK is set and the table is missing.
            If CHECK_OK = True Then
                Dim TABLE_NAME As String = ""
                If AppUtilities.TableExists(TABLE_NAME) = True Then
                    STOP_ALL_PROCESS = 1
                End If
            End If

            If STOP_ALL_PROCESS = 0 And CHECK_OK Then
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            If eventArgs.NewValue = CheckState.Checked Then
                ' in this case add the words
                If CHECK_OK = True Then
                    ' Single quotes are doubled before the word is placed in command text; a word
                    ' like O'Neil becomes O''Neil.
                    AppUtilities.CommandText = "" & myFilename & "" & myFilename & "" & myFilename & "" & Replace(NEW_WORD, "'", "''") & ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "" & Replace(NEW_WORD, "'", "''") & ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ' The word is added even if SelectedList already holds it.
                SelectedList.Items.Add(NEW_WORD)
            Else

                ' if the words are unchecked, delete them!
                If CHECK_OK = True Then
                    AppUtilities.CommandText = "" & myFilename & "" & myFilename & "" & myFilename & "" & Replace(NEW_WORD, "'", "''") & ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "" & Replace(NEW_WORD, "'", "''") & ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ' Only the first entry equal to the old word is removed. Exit For also stops the
                ' loop before it indexes past the shortened list.
                For CONTA1 = 0 To SelectedList.Items.Count - 1
                    If SelectedList.Items.Item(CONTA1).ToString = OLD_WORD Then
                        SelectedList.Items.RemoveAt(CONTA1)
                        Exit For
                    End If
                Next

            End If
        End With
    End Sub
    ''' <summary>
    ''' When a column header is clicked, an "A-" or "D-" prefix is stripped from every other header
    ''' before SortByColumn handles the clicked one. For example, "A-Word" becomes "Word". The
    ''' clicked header keeps its text so SortByColumn can read its current state.
    ''' </summary>
    Private Sub MouseDown1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ResultList.ColumnClick
        Dim SWLISTVIEW As New ListViewExporter
        Dim ciao As System.Windows.Forms.ColumnHeader = ResultList.Columns.Item(eventArgs.Column)
        Dim CONTA As Short
        'Only change the text for the other columns, not the one that you clicked on
        For CONTA = 0 To ResultList.Columns.Count - 1
            If Not ciao.Index = CONTA Then
                If Strings.Left(ResultList.Columns(CONTA).Text, 2) = "A-" Or Strings.Left(ResultList.Columns(CONTA).Text, 2) = "D-" Then
                    ResultList.Columns(CONTA).Text = Strings.Right(ResultList.Columns(CONTA).Text, Len(ResultList.Columns(CONTA).Text) - 2)
                End If
            End If
        Next CONTA

        SWLISTVIEW.SortByColumn(ResultList, eventSender, eventArgs, ciao)
    End Sub

    Private Sub Button_Save_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearButton.Click

        ' In mode 3 the button does nothing; otherwise it empties SelectedList and then sends the
        ' "&CLICK&" command and a command for the table in myFilename.
        If AppUtilities.ElapsedSeconds <> 3 Then
            SelectedList.Items.Clear()
            AppUtilities.CommandText = "&CLICK&Form__Condition_Sensitive_Processing.Button_Save_All_2_RIGHT"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & myFilename & "" & myFilename & ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

    End Sub
    ''' <summary>
    ''' Outside mode 3 it empties the right pane, resets the table in myFilename, runs
    ''' RunConditionalUpdate and a further command, and then rebuilds both lists from the database.
    ''' </summary>
    Private Sub FIND__SELECTED_WORDS(eventSender As Object, eventArgs As EventArgs) Handles LoadButton.Click
        If AppUtilities.ElapsedSeconds <> 3 Then
            SelectedList.Items.Clear()
            AppUtilities.CommandText = "" & myFilename & "" & myFilename & ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim TABLE_NAME As String = ""
            Call AppUtilities.RunConditionalUpdate(TABLE_NAME)
            AppUtilities.CommandText = "" & myFilename & ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
        End If
    End Sub
    Private Sub Save_List_Of_Words_2_Right(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddButton.Click
        Dim THESAURUS_CANDIDATES As String
        Dim LISTVIEW_EXPORTER As ListViewExporter

        ' An empty ResultList is refused with Messages(621) before anything is saved.
        If ResultList.Items.Count < 1 Then
            Call MsgBox(AppUtilities.Messages(621), MsgBoxStyle.OkOnly)
        Else

            ' The target name depends on the layout. AppendCheckedItems receives it first; outside
            ' mode 3 SaveListViewAsTable then also writes the list under the same name.
            If AppUtilities.Labels(20) = "ENG" Then THESAURUS_CANDIDATES = "ONLY_WORDS" Else THESAURUS_CANDIDATES = "VERBI_NON_ITA"

            LISTVIEW_EXPORTER = New ListViewExporter
            Call LISTVIEW_EXPORTER.AppendCheckedItems(ResultList, THESAURUS_CANDIDATES)

            If AppUtilities.ElapsedSeconds <> 3 Then
                If AppUtilities.Labels(20) = "ENG" Then
                    THESAURUS_CANDIDATES = "ONLY_WORDS"
                Else
                    THESAURUS_CANDIDATES = "VERBI_NON_ITA"
                End If
                Call LISTVIEW_EXPORTER.SaveListViewAsTable(THESAURUS_CANDIDATES, ResultList)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Imports a word file in two passes. The first pass validates every line and can cancel
    ''' without touching TABLE1. The second pass loads the lines into TABLE1. The "ENG" layout
    ''' accepts only lines that contain "|" and reads them as code page 1252; the other layout takes
    ''' every line as UTF-8. Mode 3 shows the result in ResultList; other modes bulk-copy it into a
    ''' database table.
    ''' </summary>
    Private Sub Save_Table_Of_One_Words_2_Right(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ModifyButton.Click
        Dim ROW_DELIMITER As String
        Dim COUNT_LINES As Integer
        Dim OPEN_FILE_NAME As String
        Dim OPEN_FILE_NAME_2 As String
        Dim ROW_TEXT As String
        Dim CONTINUE_IMPORT As Short
        Dim READ_FILE As String
        Dim ROW_RESULTS As String
        Dim THE_NEW_ROW1 As DataRow
        Dim ROWS_READ As Long
        Dim FILE_SIZE As Long

        ' Mode 3 with a filter text set on the main window refuses imports, matching the controls
        ' locked in Form_Load.
        If AppUtilities.ElapsedSeconds = 3 And My.Forms.MainWindow.FilterTextBox.Text <> String.Empty Then Exit Sub

        ' CONTINUE_IMPORT stays 1 unless a line fails validation, which sets it to 0 and stops
        ' before the load pass.
        CONTINUE_IMPORT = 1
        COUNT_LINES = 0
        If AppUtilities.Labels(20) <> "ENG" Then
            OPEN_FILE_NAME = AppUtilities.PickFile("VERBI_NON_ITA", "")
            If OPEN_FILE_NAME = String.Empty Then
                MsgBox("", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If Strings.Right(OPEN_FILE_NAME, 14) <> "" Then
                MsgBox("", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Dim dummy1 As FileInfo
            dummy1 = New FileInfo(OPEN_FILE_NAME)
            FILE_SIZE = dummy1.Length
            ' A zero-length file is refused before any reading begins.
            If FILE_SIZE.ToString = 0 Then
                MsgBox("", MsgBoxStyle.Critical)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' A file without a byte order mark is first passed to ConvertFileToUtf8. A False
            ' result aborts, so the UTF-8 reader below always opens a file that was checked or
            ' converted.
            If Not AppUtilities.HasByteOrderMark(OPEN_FILE_NAME) Then
                If Not AppUtilities.ConvertFileToUtf8(OPEN_FILE_NAME) Then
                    MsgBox("", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            Dim READER_TABLE_1 As StreamReader = New StreamReader(OPEN_FILE_NAME, System.Text.Encoding.UTF8)
            Try
                Do
                    ' ReadLine returns Nothing at the end of the stream, which ends the loop.
                    ROW_RESULTS = READER_TABLE_1.ReadLine
                    If ROW_RESULTS Is Nothing Then Exit Do
                    ROW_TEXT = Trim(ROW_RESULTS)
                    COUNT_LINES = COUNT_LINES + 1
                    AppUtilities.IsConnected = False
                    AppUtilities.PendingText = ""
                    ' DetectDelimiter fills PendingText and IsConnected ByRef. When IsConnected is
                    ' set, the upper-cased text becomes ROW_DELIMITER and the line is rejected.
                    Call AppUtilities.DetectDelimiter(ROW_TEXT, AppUtilities.PendingText, AppUtilities.IsConnected)
                    If AppUtilities.IsConnected Then ROW_DELIMITER = UCase(AppUtilities.PendingText)

                    ' Lines longer than 50 characters after trimming are rejected with
                    ' Messages(698). The error names the line number and shows the first 55
                    ' characters of the line.
                    If Len(ROW_TEXT) > 50 Then
                        ROW_DELIMITER = AppUtilities.Messages(698)  ' is too long (limit set to 50 characters)
                    End If
                    If ROW_DELIMITER <> String.Empty Or ROW_DELIMITER = AppUtilities.Messages(698) Then
                        Call MsgBox(AppUtilities.Messages(618) & Trim(Str(COUNT_LINES)) & AppUtilities.Messages(764) & "    " & ROW_DELIMITER & "  -  " & Strings.Left(ROW_TEXT, 55) & ". . . '" & "  -  import cancel", MsgBoxStyle.Critical, "")
                        CONTINUE_IMPORT = 0
                        Exit Do
                    End If
                Loop
                READER_TABLE_1.Close()
            Catch ex As Exception
                ' An exception is only shown to the user; the method then goes on to the
                ' CONTINUE_IMPORT test.
                MessageBox.Show(ex.ToString)
            End Try
            If CONTINUE_IMPORT = 0 Then Exit Sub

            ' TABLE1 gets its single column once. Clear removes old rows but keeps the column, so
            ' repeated imports replace the previous words.
            If TABLE1.Columns.Count < 1 Then
                TABLE1.Columns.Add("")
            End If
            TABLE1.Clear()

            READ_FILE = OPEN_FILE_NAME
            Dim READER_TABLE As StreamReader = New StreamReader(READ_FILE, System.Text.Encoding.UTF8)
            ROWS_READ = 0

            ' The load pass stores each line untrimmed, blank lines included, because only the
            ' validation pass trims.
            Do
                ROW_RESULTS = READER_TABLE.ReadLine
                If ROW_RESULTS Is Nothing Then Exit Do
                THE_NEW_ROW1 = TABLE1.NewRow()
                THE_NEW_ROW1(0) = ROW_RESULTS
                TABLE1.Rows.Add(THE_NEW_ROW1)
                ROWS_READ = ROWS_READ + 1
            Loop
            READER_TABLE.Close()

            ' Mode 3 shows the words checked in ResultList via ListView1_View_Completed_Table and
            ' confirms with Messages(1709); nothing is written to the database.
            If AppUtilities.ElapsedSeconds = 3 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Call AppUtilities.FillListView(TABLE1, ResultList)
                Call ListView1_View_Completed_Table()
                Call MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                ' Other modes prepare the "LINES not containing " table, bulk-copy TABLE1 into it,
                ' and run follow-up commands. When ElapsedSeconds is 1 three commands run;
                ' otherwise the "&CLICK&" command is sent.
                Call AppUtilities.RunConditionalUpdate("LINES not containing ")
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Call AppUtilities.BulkCopyValue(TABLE1, "LINES not containing ")
                SelectedList.Items.Clear()
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.ElapsedSeconds = 1 Then
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = "&CLICK&Form__Condition_Sensitive_Processing.Button_print_list"
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                Call AppUtilities.RunConditionalUpdate("")

                ' clean right listbox
                SelectedList.Items.Clear()
                SelectedList.Refresh()
            End If
        Else
            OPEN_FILE_NAME_2 = AppUtilities.PickFile("ONLY_WORDS", "dictionary")

            If OPEN_FILE_NAME_2 = String.Empty Then
                MsgBox("", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' The last four characters of the path must read ".TXT".
            If Strings.Right(OPEN_FILE_NAME_2, 4) <> ".TXT" Then
                MsgBox("", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Dim dummy2 As FileInfo
            dummy2 = New FileInfo(OPEN_FILE_NAME_2)
            FILE_SIZE = dummy2.Length
            If FILE_SIZE.ToString = 0 Then
                MsgBox("", MsgBoxStyle.Critical)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            If Not AppUtilities.HasByteOrderMark(OPEN_FILE_NAME_2) Then
                If Not AppUtilities.ConvertFileToUtf8(OPEN_FILE_NAME_2) Then
                    MsgBox("", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            ' This layout reads the file as code page 1252, while the other layout reads UTF-8.
            Dim READER_TABLE_3 As StreamReader = New StreamReader(OPEN_FILE_NAME_2, System.Text.Encoding.GetEncoding(1252))
            Try
                Do
                    Dim ROW_RESULTS_3 As String
                    ROW_RESULTS_3 = READER_TABLE_3.ReadLine
                    If ROW_RESULTS_3 Is Nothing Then Exit Do
                    ROW_TEXT = Trim(ROW_RESULTS_3)
                    ' in one word file delimiter is always |
                    If InStr(1, ROW_TEXT, "|", CompareMethod.Binary) > 0 Then
                        COUNT_LINES = COUNT_LINES + 1
                        ' More than 5000 lines containing "|" closes the reader and exits before
                        ' TABLE1 is changed.
                        If COUNT_LINES > 5000 Then
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            Call MsgBox(AppUtilities.Messages(555) & Chr(13) & AppUtilities.Messages(686), MsgBoxStyle.Critical, "")
                            READER_TABLE_3.Close()
                            Exit Sub
                        End If
                        AppUtilities.IsConnected = False
                        AppUtilities.PendingText = ""
                        Call AppUtilities.DetectDelimiter(ROW_TEXT, AppUtilities.PendingText, AppUtilities.IsConnected)
                        If AppUtilities.IsConnected Then ROW_DELIMITER = UCase(AppUtilities.PendingText)

                        If Len(ROW_TEXT) > 50 Then
                            ROW_DELIMITER = AppUtilities.Messages(698)  ' is too long (limit set to 50 characters)
                        End If
                        If ROW_DELIMITER <> String.Empty Or ROW_DELIMITER = AppUtilities.Messages(698) Then
                            Call MsgBox(AppUtilities.Messages(618) & Trim(Str(COUNT_LINES)) & AppUtilities.Messages(764) & "    " & ROW_DELIMITER & "  -  " & Strings.Left(ROW_TEXT, 55) & ". . . '" & "  -  import cancel", MsgBoxStyle.Critical, "")
                            CONTINUE_IMPORT = 0
                            Exit Do
                        End If
                    End If
                Loop
                READER_TABLE_3.Close()
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
            If CONTINUE_IMPORT = 0 Then Exit Sub

            If TABLE1.Columns.Count < 1 Then
                TABLE1.Columns.Add("")
            End If
            TABLE1.Clear()

            READ_FILE = OPEN_FILE_NAME_2
            Dim READER_TABLE_4 As StreamReader = New StreamReader(READ_FILE, System.Text.Encoding.GetEncoding(1252))
            ROWS_READ = 0

            Do
                ROW_RESULTS = READER_TABLE_4.ReadLine
                If ROW_RESULTS Is Nothing Then Exit Do
                ' The load pass applies the same "|" filter but stores lines untrimmed.
                If InStr(1, ROW_RESULTS, "|", CompareMethod.Binary) > 0 Then
                    THE_NEW_ROW1 = TABLE1.NewRow()
                    THE_NEW_ROW1(0) = ROW_RESULTS
                    TABLE1.Rows.Add(THE_NEW_ROW1)
                    ROWS_READ = ROWS_READ + 1
                End If
            Loop
            READER_TABLE_4.Close()

            ' Mode 3 shows the rows in ResultList only; other modes bulk-copy TABLE1 into the
            ' "LINES containing " table, run follow-up commands and clear EntryInput.
            If AppUtilities.ElapsedSeconds = 3 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Call AppUtilities.FillListView(TABLE1, ResultList)
                Call ListView1_View_Completed_Table()
                Call MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                Call AppUtilities.RunConditionalUpdate("LINES containing ")
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Call AppUtilities.BulkCopyValue(TABLE1, "LINES containing ")
                SelectedList.Items.Clear()
                Call AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Me.EntryInput.Text = String.Empty
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End If
        ' After a database-mode import in either layout, both panes are rebuilt from the stored
        ' tables.
        If AppUtilities.ElapsedSeconds <> 3 Then
            Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
        End If
    End Sub
    ''' <summary>
    ''' Widens the single column to the full list width and checks every row with ItemCheck muted by
    ''' LastErrorCode 11. It then empties SelectedList, because the muted handler added nothing to
    ''' it.
    ''' </summary>
    Private Sub ListView1_View_Completed_Table()
        ResultList.Columns(0).Width = ResultList.Width
        AppUtilities.LastErrorCode = 11
        Call ResultList.Items.OfType(Of ListViewItem).All(Function(elemento)
                                                              elemento.Checked = True
                                                              Return True
                                                          End Function)
        AppUtilities.LastErrorCode = 0
        Me.SelectedList.Items.Clear()

    End Sub
    ''' <summary>
    ''' Validates EntryInput and adds it as one entry. The "ENG" layout requires a "|" in the text
    ''' and the other layout forbids one. Longer than 50 characters, or flagged by DetectDelimiter,
    ''' the entry is refused.
    ''' </summary>
    Private Sub FIND_WORD_IN_TABLE1(eventSender As Object, eventArgs As EventArgs) Handles AddEntryButton.Click
        Dim STRINGA_IN_CERCA As String
        Dim ROW_IN_CERCA As DataRow

        STRINGA_IN_CERCA = Me.EntryInput.Text

        If STRINGA_IN_CERCA = String.Empty Then
            MsgBox(AppUtilities.Messages(735), MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            If AppUtilities.Labels(20) <> "ENG" Then
                If InStr(1, STRINGA_IN_CERCA, "|", CompareMethod.Binary) <> 0 Then MsgBox(AppUtilities.Messages(1231), MsgBoxStyle.Exclamation) : Exit Sub ' if a word contains | does not allow to search
            Else
                If InStr(1, Trim(Me.EntryInput.Text), "|", CompareMethod.Binary) = 0 Then MsgBox(AppUtilities.Messages(682), MsgBoxStyle.OkOnly) : Exit Sub
            End If
        End If

        ' An over-long entry is refused and also erased from EntryInput, unlike the other
        ' refusals, which leave the text in place.
        If Len(STRINGA_IN_CERCA) > 50 Then
            Call MsgBox(AppUtilities.Messages(698), MsgBoxStyle.OkOnly)
            Me.EntryInput.Text = String.Empty
            Exit Sub
        Else
            AppUtilities.IsConnected = False
            If AppUtilities.Labels(20) <> "ENG" Then
                AppUtilities.PendingText = ""
                Call AppUtilities.DetectDelimiter(STRINGA_IN_CERCA, AppUtilities.PendingText, AppUtilities.IsConnected)
            Else
                AppUtilities.PendingText = ""
                Call AppUtilities.DetectDelimiter(STRINGA_IN_CERCA, AppUtilities.PendingText, AppUtilities.IsConnected)
            End If

            ' IsConnected is reset to False before DetectDelimiter runs, so only the current entry
            ' can trigger this refusal.
            If AppUtilities.IsConnected Then
                Call MsgBox(AppUtilities.Messages(1338) & "" & UCase(AppUtilities.PendingText) & ". . . '" & "  -  import cancel", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' Mode 3 appends the entry to TABLE1 and reloads the whole list, checked, from TABLE1.
            If AppUtilities.ElapsedSeconds = 3 Then
                If TABLE1.Columns.Count < 1 Then
                    TABLE1.Columns.Add("")
                End If

                ROW_IN_CERCA = TABLE1.NewRow()
                ROW_IN_CERCA(0) = STRINGA_IN_CERCA

                TABLE1.Rows.Add(ROW_IN_CERCA)
                Call AppUtilities.FillListView(TABLE1, ResultList)
                Call ListView1_View_Completed_Table() ' make c checked and in order.
                Call MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
            Else
                AppUtilities.CommandText = "" & myFilename & "" & myFilename & "" & myFilename & "" & Replace(STRINGA_IN_CERCA, "'", "''") & ""
                AppUtilities.FileSizeBytes = 0
                ' CountRows fills FileSizeBytes with the number of matching rows, and a positive
                ' count reports the word as already present. With myFilename "LINES containing "
                ' and the word it's, the insert text becomes INSERT INTO LINES containing _table
                ' VALUES('it''s').
                Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 0 Then
                    MsgBox(AppUtilities.Messages(1127) & STRINGA_IN_CERCA & AppUtilities.Messages(54), MsgBoxStyle.OkOnly)
                Else
                    AppUtilities.CommandText = "INSERT INTO " & myFilename & "_table VALUES('" & Replace(STRINGA_IN_CERCA, "'", "''") & "')"
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Handles both CloseButton and OkButton. The "ENG" layout rewrites the word file and, on
    ''' success, processes the source text and closes. The other layout does its work only when
    ''' ElapsedSeconds is 1: it checks that the "LINES not containing " table has rows, runs a fixed
    ''' sequence of commands, and closes.
    ''' </summary>
    Private Sub Add_Newlist(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseButton.Click, OkButton.Click
        Dim RIGHE As Integer
        Dim CHIAVETTA As Short
        Dim TABLE_FOUND As Short
        Dim ROW_FIL2 As String

        If AppUtilities.Labels(20) = "ENG" Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' REPLACE_WORDS_IN_FILE sets LastErrorCode to 564 when it stops early. In that case
            ' the flag is cleared and the form stays open.
            Call REPLACE_WORDS_IN_FILE()

            If AppUtilities.LastErrorCode = 564 Then    ' this is to stop please wait macro
                AppUtilities.LastErrorCode = 0
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                ' On success TimestampBuffer(7) is set to 2 before
                ' DatabaseInstaller.ProcessSourceText runs. LastErrorCode is then set to 564
                ' before the form closes.
                AppUtilities.TimestampBuffer(7) = 2
                DatabaseInstaller.ProcessSourceText()
                AppUtilities.LastErrorCode = 564
                Me.Close()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If

        Else

            ' Fields(1) is cleared on entry here and again at the end of this branch.
            AppUtilities.Fields(1) = String.Empty
            ROW_FIL2 = "LINES not containing "
            If AppUtilities.TableExists(ROW_FIL2) Then
                CHIAVETTA = 1
            End If
            ' CHIAVETTA and RIGHE both start at 0, so a missing table leaves the row count at 0
            ' and the check below refuses.
            If CHIAVETTA = 1 Then
                RIGHE = 0
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                RIGHE = CInt(AppUtilities.FileSizeBytes)
            End If

            ' Only ElapsedSeconds 1 does the work. Any other value just resets the cursor and
            ' Fields(1) and leaves the form open.
            If AppUtilities.ElapsedSeconds = 1 Then
                If RIGHE < 1 Or CHIAVETTA = 0 Then
                    Call MsgBox(AppUtilities.Messages(621), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                RIGHE = 0
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                RIGHE = CInt(AppUtilities.FileSizeBytes)
                ' A second count below 1 triggers RunConditionalUpdate before the command
                ' sequence.
                If RIGHE < 1 Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    TABLE_FOUND = 1
                End If
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If TABLE_FOUND = 0 Then
                    If AppUtilities.TimestampBuffer(5) = 1 Then
                        AppUtilities.CommandText = ""
                    Else
                        AppUtilities.CommandText = ""
                    End If
                End If
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If TABLE_FOUND = 0 Then
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' Each of these blocks runs its RunConditionalUpdate and command only when
                ' TableExists reports its table present, so missing tables are skipped without
                ' error.
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                ROW_FIL2 = ""
                If AppUtilities.TableExists(ROW_FIL2) Then
                    ROW_FIL2 = ""
                    Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                    AppUtilities.CommandText = ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' When CountRows finds rows, Messages(291) asks for confirmation; only Yes runs
                ' the two commands that follow.
                If AppUtilities.FileSizeBytes > 0 Then
                    Dim RISPOSTA As Short = MsgBox(AppUtilities.Messages(291), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    If RISPOSTA = MsgBoxResult.Yes Then
                        AppUtilities.CommandText = ""
                        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = ""
                        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                End If
                ' Four RunConditionalUpdate calls run before the close, starting with the "LINES
                ' not containing " table.
                ROW_FIL2 = "LINES not containing "
                Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                ROW_FIL2 = ""
                Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                ROW_FIL2 = ""
                Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                ROW_FIL2 = ""
                Call AppUtilities.RunConditionalUpdate(ROW_FIL2)
                ' Exit Sub after Close skips the cursor reset and second Fields(1) clear below.
                Me.Close()
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            AppUtilities.Fields(1) = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Mode 3 closes at once. The "ENG" layout asks Messages(1212) when the count is above 1 and
    ''' routes Yes to Add_Newlist. The other layout routes ElapsedSeconds 1 to Add_Newlist and
    ''' otherwise runs three RunConditionalUpdate calls before closing.
    ''' </summary>
    Private Sub Button_Exit_Down_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        Dim TABLE_NAME As String

        If AppUtilities.ElapsedSeconds = 3 Then
            Me.Close()
        Else
            If AppUtilities.Labels(20) = "ENG" Then
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 1 Then
                    Dim RISPOSTA As Integer = MsgBox(AppUtilities.Messages(1212), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    If RISPOSTA = MsgBoxResult.Yes Then
                        ' Add_Newlist is called directly with a new EventArgs; it closes the form
                        ' itself on success and otherwise leaves it open.
                        Call Add_Newlist(Me, New EventArgs())
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If
            Else
                AppUtilities.Fields(1) = String.Empty
                If AppUtilities.ElapsedSeconds = 1 Then
                    Call Add_Newlist(Me, New EventArgs())
                Else
                    TABLE_NAME = ""
                    Call AppUtilities.RunConditionalUpdate(TABLE_NAME)
                    TABLE_NAME = ""
                    Call AppUtilities.RunConditionalUpdate(TABLE_NAME)
                    TABLE_NAME = "LINES not containing "
                    Call AppUtilities.RunConditionalUpdate(TABLE_NAME)
                    If AppUtilities.ElapsedSeconds = 1 Or AppUtilities.ElapsedSeconds = 3 Then
                        AppUtilities.ElapsedSeconds = 0
                    End If
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In mode 3 an empty TABLE1 is refused with Messages(621). Otherwise the user must confirm
    ''' with Messages(300) before the list is wiped.
    ''' </summary>
    Private Sub ModifyList(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetButton.Click
        Dim RISPOSTA As Short
        If AppUtilities.ElapsedSeconds = 3 And TABLE1.Rows.Count < 1 Then
            Call MsgBox(AppUtilities.Messages(621), MsgBoxStyle.OkOnly)
        Else
            RISPOSTA = MsgBox(AppUtilities.Messages(300), MsgBoxStyle.Question + MsgBoxStyle.YesNo)    'Confirm
            If RISPOSTA = MsgBoxResult.No Then Exit Sub
            If AppUtilities.ElapsedSeconds = 3 Then
                ' Clearing TABLE1 and refilling ResultList from it leaves the left pane empty;
                ' database tables are not touched in this mode.
                TABLE1.Clear()
                Call AppUtilities.FillListView(TABLE1, ResultList)
            Else
                ' Other modes run a command for the table in myFilename and RunConditionalUpdate,
                ' and then rebuild both panes from the database.
                AppUtilities.CommandText = "" & myFilename & ""
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim TABLE_NAME As String = ""
                Call AppUtilities.RunConditionalUpdate(TABLE_NAME)
                Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the text file under NetworkTimeText: each listed word or phrase that appears
    ''' between "|" marks has its spaces replaced by underscores. It sets LastErrorCode to 564 when
    ''' there is nothing to do, and Add_Newlist reads that flag.
    ''' </summary>
    Private Sub REPLACE_WORDS_IN_FILE()
        AppUtilities.CommandText = ""
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim CONTA As Integer
        Dim ORIGINAL_WORDS(), REPLACED_WORDS() As String
        Dim WORD_TABLE As DataTable
        Dim FILE_TEXT As String
        Dim ROW_INDEX, WORD_INDEX As Integer
        Dim LIST_TABLE As DataTable
        Dim FILE_PATH As String = AppUtilities.NetworkTimeText & ""
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim WORD_COUNT As Integer
        Dim FILE_READER As StreamReader
        ' Either a missing file or a zero count stops the method with code 564 before anything is
        ' read or written.
        If Not File.Exists(FILE_PATH) Or AppUtilities.FileSizeBytes = 0 Then
            AppUtilities.LastErrorCode = 564
        Else
            AppUtilities.CommandText = ""
            WORD_TABLE = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The third column of each row receives its word count. Split with no arguments splits
            ' on whitespace, so "new york city" gives 3 and "a  b" with two spaces gives 3,
            ' counting the empty piece.
            For ROW_INDEX = 0 To WORD_TABLE.Rows.Count - 1
                Dim PHRASE As String = CStr(WORD_TABLE.Rows(ROW_INDEX)(0))
                Dim WORDS_IN_PHRASE As Integer = PHRASE.Split().Length
                WORD_TABLE.Rows(ROW_INDEX)(2) = WORDS_IN_PHRASE
            Next
            ' The counted rows are bulk-copied into the "LINES containing " table, which is
            ' prepared first. The list read from the database afterwards drives the replacements.
            Call AppUtilities.RunConditionalUpdate("LINES containing ")
            AppUtilities.CommandText = ""
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Call AppUtilities.BulkCopyValue(WORD_TABLE, "LINES containing ")
            AppUtilities.CommandText = ""
            LIST_TABLE = AppUtilities.FillDataTable(AppUtilities.CommandText)
            WORD_COUNT = LIST_TABLE.Rows.Count
            ' ReDim takes an upper bound, so each array gets WORD_COUNT+1 slots and the last slot
            ' stays unused.
            ReDim ORIGINAL_WORDS(WORD_COUNT)
            ReDim REPLACED_WORDS(WORD_COUNT)
            For CONTA = 0 To LIST_TABLE.Rows.Count - 1
                ORIGINAL_WORDS(CONTA) = CStr(LIST_TABLE.Rows(CONTA)(0))
                If InStr(1, ORIGINAL_WORDS(CONTA), "", CompareMethod.Binary) > 0 Then
                    ORIGINAL_WORDS(CONTA) = ORIGINAL_WORDS(CONTA).Replace("", "")
                End If
                REPLACED_WORDS(CONTA) = ORIGINAL_WORDS(CONTA).Replace("", "")
                ' Spaces become underscores, so "new york" is rewritten as "new_york".
                REPLACED_WORDS(CONTA) = ORIGINAL_WORDS(CONTA).Replace(" "c, "_"c)
                REPLACED_WORDS(CONTA) = REPLACED_WORDS(CONTA).Replace("", "")
            Next
            FILE_READER = New StreamReader(FILE_PATH, System.Text.Encoding.UTF8)
            FILE_TEXT = Nothing
            FILE_TEXT = FILE_READER.ReadToEnd()
            FILE_READER.Close()
            Try
                For WORD_INDEX = 0 To LIST_TABLE.Rows.Count - 1
                    Dim SEARCH_TEXT As String = Nothing
                    Dim REPLACE_TEXT As String = Nothing
                    ' Wrapping each word in "|" limits matches to whole fields between separators.
                    ' "|new york|" becomes "|new_york|", while "|new yorker|" is left as it is.
                    SEARCH_TEXT = "|" & ORIGINAL_WORDS(WORD_INDEX) & "|"
                    REPLACE_TEXT = "|" & REPLACED_WORDS(WORD_INDEX) & "|"
                    ' The IndexOf test skips the regex when the field is absent. Both the test and
                    ' Regex.Replace ignore case, and Regex.Escape makes every character of the
                    ' field match literally.
                    If FILE_TEXT.IndexOf(SEARCH_TEXT, StringComparison.OrdinalIgnoreCase) >= 0 Then
                        FILE_TEXT = Regex.Replace(FILE_TEXT, Regex.Escape(SEARCH_TEXT), REPLACE_TEXT, RegexOptions.IgnoreCase)
                    End If
                Next
            Catch ex As Exception
                ' An exception stops further replacements, but the text changed so far is still
                ' written below.
                MessageBox.Show(ex.ToString)
            End Try
            ' The old file is deleted first and the new text is then written with
            ' File.WriteAllText, which uses UTF-8 without a byte order mark.
            Dim OLD_FILE_PATH As String = AppUtilities.NetworkTimeText & ""
            Call AppUtilities.DeleteFileIfExists(OLD_FILE_PATH)
            File.WriteAllText(AppUtilities.NetworkTimeText & "", FILE_TEXT)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the line chosen in IndexPicker after confirmation and then rebuilds the panes. Mode
    ''' 3, or equal or zero counts read from the database, disable the button and the picker
    ''' instead.
    ''' </summary>
    Private Sub Button_Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteButton.Click
        Dim TOTAL_LINES, DONE_LINES As Long
        Dim LINE_NUMBER As Integer
        Dim RISPOSTA As Short
        If AppUtilities.ElapsedSeconds = 3 Then
            Me.DeleteButton.Enabled = False
            Me.IndexPicker.Enabled = False
        Else
            AppUtilities.CommandText = ""
            TOTAL_LINES = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, TOTAL_LINES)
            DONE_LINES = 0
            Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, DONE_LINES)
            ' Equal totals, or a second value of 0, mean there is nothing to delete, so both
            ' controls are disabled.
            If TOTAL_LINES = DONE_LINES Or DONE_LINES = 0 Then
                Me.DeleteButton.Enabled = False
                Me.IndexPicker.Enabled = False
            Else
                If IsDBNull(DONE_LINES) Then
                    Me.DeleteButton.Enabled = False
                    Me.IndexPicker.Enabled = False
                Else
                    LINE_NUMBER = CInt(Me.IndexPicker.Value)
                    RISPOSTA = MsgBox(AppUtilities.Messages(291) & "|" & LCase(AppUtilities.Messages(959)) & "" & Str(LINE_NUMBER), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    If RISPOSTA = MsgBoxResult.No Then Exit Sub
                    Dim TABLE_NAME As String = ""
                    ' When the named table is missing, a command runs first, before the delete
                    ' command that carries the line number.
                    If Not AppUtilities.TableExists(TABLE_NAME) Then
                        AppUtilities.CommandText = ""
                        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    AppUtilities.CommandText = "" & CStr(LINE_NUMBER) & ""
                    Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    Me.SelectedList.Items.Clear()
                    Call FILL_THE_LIST_BOX_WITH_SELECTED_WORDS()
                    ' The picker moves on after a delete. From the top value it steps back one,
                    ' and otherwise it advances; with a range of 3 to 9, deleting 9 leaves 8 and
                    ' deleting 5 leaves 6.
                    If Me.IndexPicker.Value = Me.IndexPicker.Maximum Then
                        Me.IndexPicker.Value = Me.IndexPicker.Maximum - 1
                    Else
                        Me.IndexPicker.Value = LINE_NUMBER + 1
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button_Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpButton.Click
        Dim HELP_TOPIC As String
        ' The help topic depends on the layout; ShowHelpTopic receives this form along with it.
        If AppUtilities.Labels(20) = "ENG" Then
            HELP_TOPIC = ""
        Else
            HELP_TOPIC = ""
        End If
        Call AppUtilities.ShowHelpTopic(HELP_TOPIC, Me)
    End Sub
End Class
