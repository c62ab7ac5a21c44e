Option Explicit On
Option Strict Off
Imports System.IO
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class MainForm10

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the text of the list item being handled by ResultsListView_ItemCheck; it is compared
    ''' against rows already stored for the active list so the same word is not added twice.
    ''' </summary>
    Dim checkedWord As String
    ''' <summary>
    ''' Set to 1 by ResultsListView_ItemCheck just before it shows the duplicate message and leaves,
    ''' and reset to 0 at the start of each add.
    ''' </summary>
    Dim duplicateFound As Int16
    ''' <summary>
    ''' Shared loop counter used by RefreshButton_Click, LoadResults and ResultsListView_ItemCheck.
    ''' Because it is a field, a method must not call another method that loops on it from inside
    ''' its own loop. RefreshButton_Click and SearchButton_Click call LoadResults before they start
    ''' their own loops, which keeps this safe as written.
    ''' </summary>
    Dim loopIndex As Integer
    ''' <summary>
    ''' Receives 0 or 1 from the TableExists checks in ResultsListView_ItemCheck; 1 means the table
    ''' exists and its creation statement is skipped.
    ''' </summary>
    Dim existsFlag As Int16
    ''' <summary>
    ''' Position counter that ClearSelectionButton_Click advances alongside its For Each, so items
    ''' are addressed by index.
    ''' </summary>
    Dim itemIndex As Integer
    Dim removedWord As String
    ''' <summary>
    ''' Receives the Yes/No button the user pressed, narrowed to Int16 with CShort, then compared
    ''' with MsgBoxResult.Yes.
    ''' </summary>
    Dim answer As Int16
    ''' <summary>
    ''' Row count of the most recent result table, written by both RefreshButton_Click and
    ''' SearchButton_Click.
    ''' </summary>
    Dim rowCount As Integer
    ''' <summary>
    ''' True only after RefreshButton_Click has reached its word-highlighting branch;
    ''' SearchButton_Click sets it back to False. ExportButton_Click accepts an export when this is
    ''' True or when ContainsMatchRadio is checked.
    ''' </summary>
    Dim isHighlighted As Boolean = False
    ''' <summary>
    ''' Set once in MainForm10_Load from FileTypeCode and reused by DefaultOptionRadio_Click and
    ''' SignInRadio_Click to rebuild the caption. For a code outside 1 to 4 it stays Nothing, which
    ''' VB concatenates as an empty string.
    ''' </summary>
    Dim titlePrefix As String

    ''' <summary>
    ''' Runs the analysis over the chosen word lists. It checks preconditions with scalar counts,
    ''' applies a size limit that depends on the AND/OR/NOT filter, and picks a command from the
    ''' filter, IsVerified and Labels(12). It then fetches the result rows and asks for confirmation
    ''' on large results. LoadResults fills the preview, and each stored word is coloured red when
    ''' the output is small enough.
    ''' </summary>
    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshIconButton.Click, RefreshButton.Click
        Dim upperCount As Integer
        Dim modeSuffix As String
        Dim lowerCount As Integer
        Dim hasTable As Int16
        Dim fileSize As Double
        Dim wordTable As DataTable
        Dim words() As String
        Dim wordCount As Integer
        Dim resultTable As DataTable
        Dim totalRows As Integer
        ' The whole handler does nothing unless this table exists.
        If AppUtilities.TableExists("") Then
            AppUtilities.CommandText = ""
            upperCount = 0
            ' TryExecuteScalarInt writes its result through the ByRef argument. Each count is
            ' reset to 0 before the call, so it starts from a defined value.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
            lowerCount = 0
            AppUtilities.CommandText = ""
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, lowerCount)
            ' Only the exact combination of a first count of 1 and a second count of 0 stops here
            ' with the message; every other pair of counts moves on to the filter limits.
            If upperCount = 1 And lowerCount = 0 Then
                MsgBox("NOTHING TO BE DONE," & ControlChars.NewLine & SearchGroupBox.Text & " ARE NOT SUFFICIENT TO PERFORM ANALYSIS.", MsgBoxStyle.OkOnly)
            Else
                ' Both counters are cleared so the limit checks below start fresh.
                upperCount = 0
                lowerCount = 0
                ' AND allows at most 5 for each of its two counts, and NOT allows at most 10; OR
                ' has no limit. For example, a count of 6 under AND shows the message and exits,
                ' while 6 under NOT continues.
                If FilterComboBox.Text = "AND" Then
                    AppUtilities.CommandText = ""
                    upperCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
                    If upperCount > 5 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    AppUtilities.CommandText = ""
                    upperCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
                    If upperCount > 5 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                ElseIf FilterComboBox.Text = "NOT" Then
                    AppUtilities.CommandText = ""
                    upperCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
                    If upperCount > 10 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    AppUtilities.CommandText = ""
                    upperCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
                    If upperCount > 10 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If
                ' The result of this call is discarded; the next TableExists call is the one that
                ' decides hasTable.
                AppUtilities.TableExists("")
                hasTable = 0
                If AppUtilities.TableExists("") Then
                    hasTable = 1
                End If
                ' The count is queried only when the table exists. When it does not exist, the Or
                ' test below fires on hasTable = 0 whatever upperCount still holds.
                If hasTable = 1 Then
                    AppUtilities.CommandText = ""
                    upperCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, upperCount)
                End If
                ' The analysis needs at least one row in that table; with zero rows, or no table,
                ' only the message is shown.
                If upperCount < 1 Or hasTable = 0 Then
                    MsgBox(AppUtilities.Messages(622) & "" & UpperListRadio.Text, MsgBoxStyle.OkOnly)
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' The mode radio sets modeSuffix, which is spliced into the commands below,
                    ' and Labels(12), which later picks between each pair of command variants.
                    If PrimaryModeRadio.Checked Then
                        modeSuffix = ""
                        AppUtilities.Labels(12) = ""
                    Else
                        modeSuffix = ""
                        AppUtilities.Labels(12) = ""
                    End If
                    ' These three updates run before any filter-specific command.
                    AppUtilities.RunConditionalUpdate("")
                    AppUtilities.RunConditionalUpdate("")
                    AppUtilities.RunConditionalUpdate("")
                    ' The command comes from three choices: the filter, IsVerified and Labels(12).
                    ' That gives four variants each for AND and OR and four for NOT. AND inserts
                    ' modeSuffix four times, OR twice and NOT not at all.
                    If FilterComboBox.Text = "AND" Then
                        If AppUtilities.IsVerified Then
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & ""
                            Else
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & ""
                            End If
                        Else
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & ""
                            Else
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & "" & modeSuffix & ""
                            End If
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = "" & upperCount & ""
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ElseIf FilterComboBox.Text = "OR" Then
                        If AppUtilities.IsVerified Then
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & ""
                            Else
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & ""
                            End If
                        Else
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & ""
                            Else
                                AppUtilities.CommandText = "" & modeSuffix & "" & modeSuffix & ""
                            End If
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ElseIf FilterComboBox.Text = "NOT" Then
                        ' NOT wraps its two statements between extra conditional updates, before
                        ' and after.
                        AppUtilities.RunConditionalUpdate("")
                        If AppUtilities.IsVerified Then
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = ""
                            Else
                                AppUtilities.CommandText = ""
                            End If
                        Else
                            If AppUtilities.Labels(12) = "" Then
                                AppUtilities.CommandText = ""
                            Else
                                AppUtilities.CommandText = ""
                            End If
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = ""
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate("")
                    End If
                    ' From here on the steps are common to all three filters; Labels(12) again
                    ' chooses between two variants.
                    If AppUtilities.Labels(12) = "" Then
                        AppUtilities.CommandText = ""
                    Else
                        AppUtilities.CommandText = ""
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.RunConditionalUpdate("")
                    AppUtilities.RunConditionalUpdate("")
                    AppUtilities.CommandText = ""
                    ' FillDataTable returns the result rows. Their count is stored in the rowCount
                    ' field and copied locally for the threshold tests.
                    resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    rowCount = resultTable.Rows.Count
                    totalRows = rowCount
                    ' An empty result restores the cursor, runs one cleanup update and stops
                    ' without touching the preview.
                    If totalRows < 1 Then
                        MsgBox("", MsgBoxStyle.Exclamation, "")
                        Cursor.Current = Cursors.Default
                        AppUtilities.RunConditionalUpdate("")
                    Else
                        ' Up to 1000 rows only informs the user. Above 1000 the user must answer
                        ' Yes, or the handler exits before loading. For example, 1000 rows gives
                        ' the information box and 1001 rows gives the question.
                        If totalRows <= 1000 Then
                            MsgBox("" & Str(totalRows) & "" & AppUtilities.Messages(313) & "", MsgBoxStyle.OkOnly)
                        Else
                            ' Str puts a leading space before non-negative numbers, so 1500 is
                            ' shown as " 1500".
                            answer = CShort(MsgBox("" & Str(totalRows) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ""))
                            If Not answer = MsgBoxResult.Yes Then
                                Exit Sub
                            End If
                        End If
                        fileSize = 0
                        ' LoadResults fills PreviewTextBox and returns the size in bytes of the
                        ' text it wrote through the ByRef argument. Dividing by 1000 gives
                        ' thousands of bytes, so 250000 becomes 250.
                        LoadResults(PreviewTextBox, fileSize)
                        fileSize /= 1000
                        Cursor.Current = Cursors.Default
                        If AppUtilities.Labels(12) = "" Then
                            AppUtilities.CommandText = ""
                        Else
                            AppUtilities.CommandText = ""
                        End If
                        ' This table supplies the words to colour; only its first column is read.
                        wordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        wordCount = wordTable.Rows.Count
                        ' Highlighting needs strictly fewer than 1000 rows and at most 500
                        ' thousand bytes. A run of exactly 1000 rows passes the confirmation step
                        ' but takes the message branch here. 999 rows with 400 thousand bytes are
                        ' highlighted.
                        If totalRows < 1000 And fileSize <= 500 Then
                            isHighlighted = True
                            ' ReDim words(wordCount) creates indexes 0 through wordCount. Words
                            ' are stored from index 1, so slot 0 stays unused; with 3 rows the
                            ' words sit in words(1) to words(3).
                            ReDim words(wordCount)
                            For loopIndex = 0 To wordTable.Rows.Count - 1
                                words(loopIndex + 1) = CStr(wordTable.Rows(loopIndex)(0))
                            Next
                            For loopIndex = 1 To wordCount
                                ' Each stored word is coloured red everywhere it occurs.
                                ' GetHighlightedWord later finds the export title by looking for
                                ' red text.
                                HighlightWord(PreviewTextBox, words(loopIndex), Color.Red)
                            Next
                        Else
                            MsgBox("", MsgBoxStyle.OkOnly)
                        End If
                        Cursor.Current = Cursors.Default
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the preview text. Source rows of (id, text) are merged into one uppercase string per
    ''' run of equal ids and bulk-copied into a table. Output lines are then queried and written to
    ''' a temporary file, which is read back into the box. The file's byte length is reported to the
    ''' caller and the file is deleted. Rows with the same id must be adjacent in the source query,
    ''' because only neighbouring rows are merged.
    ''' </summary>
    Private Sub LoadResults(ByRef box As RichTextBox, ByRef fileSize As Double)
        AppUtilities.CommandText = ""
        Dim groupedTable As DataTable
        ' The query runs at declaration, using the CommandText set on the line before.
        Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim joined As String
        Dim lineTable As DataTable
        Dim groupId As Integer
        Dim outputPath As String
        Dim outputLine As String
        Dim newRow As DataRow
        Dim lastRow As DataRow
        Dim reader As StreamReader
        Dim columnTable As DataTable
        Dim columnCountText As String
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        groupedTable = New DataTable()
        groupedTable.Columns.Add("")
        groupedTable.Columns.Add("")
        ' groupId and joined accumulate the current run and are cleared after every flush.
        groupId = 0
        joined = String.Empty
        For loopIndex = 0 To sourceTable.Rows.Count - 1
            groupId = CInt(sourceTable.Rows(loopIndex)(0))
            ' Each part is trimmed, upper-cased and appended after the separator literal.
            joined = joined & "" & Trim(UCase(sourceTable.Rows(loopIndex)(1)))
            ' The last row always flushes the run. Any other row flushes when the next row's id
            ' differs. Ids 5, 5, 7 give two rows: id 5 with both texts joined, then id 7 with its
            ' single text.
            If loopIndex = sourceTable.Rows.Count - 1 Then
                newRow = groupedTable.NewRow()
                newRow("") = sourceTable.Rows(loopIndex)(0)
                newRow("") = joined
                groupedTable.Rows.Add(newRow)
                groupId = 0
                joined = String.Empty
            ElseIf sourceTable.Rows(loopIndex + 1)(0) <> groupId Then
                lastRow = groupedTable.NewRow()
                lastRow("") = sourceTable.Rows(loopIndex)(0)
                lastRow("") = joined
                groupedTable.Rows.Add(lastRow)
                groupId = 0
                joined = String.Empty
            End If
        Next
        ' BulkCopyValue writes the merged rows to the named destination before the output queries
        ' read them.
        AppUtilities.BulkCopyValue(groupedTable, "")
        AppUtilities.CommandText = ""
        lineTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        ' This table is read only for its column count, which chooses the output line format
        ' below.
        columnTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        columnCountText = CStr(columnTable.Columns.Count)
        ' The temporary file name is derived from NetworkTimeText. Any old file is deleted first
        ' because the writer opens in append mode and would otherwise add to the old content.
        outputPath = AppUtilities.NetworkTimeText & ""
        AppUtilities.DeleteFileIfExists(outputPath)
        outputLine = String.Empty
        Using writer As StreamWriter = New StreamWriter(outputPath, True)
            ' With more than 4 columns each line carries columns 0 and 1; otherwise only column 1
            ' is written.
            If CDbl(columnCountText) > 4 Then
                For loopIndex = 0 To lineTable.Rows.Count - 1
                    outputLine = "" & lineTable.Rows(loopIndex)(0) + "" + lineTable.Rows(loopIndex)(1) + "" + ""
                    writer.WriteLine(outputLine)
                Next
            Else
                For loopIndex = 0 To lineTable.Rows.Count - 1
                    outputLine = "" + lineTable.Rows(loopIndex)(1) + "" + ""
                    writer.WriteLine(outputLine)
                Next
            End If
        End Using
        ' fileSize is set only when the file exists; otherwise the caller's value, 0 in both
        ' callers, comes back unchanged.
        If File.Exists(outputPath) Then
            reader = New StreamReader(outputPath)
            box.Text = reader.ReadToEnd()
            reader.Close()
            ' The length is measured in bytes on disk before the file is deleted.
            fileSize = New FileInfo(outputPath).Length
            AppUtilities.DeleteFileIfExists(outputPath)
        End If
        AppUtilities.RunConditionalUpdate("")
    End Sub

    ''' <summary>
    ''' Colours every occurrence of word with the given colour. Each RichTextBox.Find call starts
    ''' just past the previous match, and the loop stops when Find returns -1. Because the next
    ''' search skips the whole match, overlapping occurrences are not coloured: searching "aa" in
    ''' "aaa" colours only position 0. Without MatchCase the search ignores case, and the selection
    ''' is left on the last match.
    ''' </summary>
    Private Sub HighlightWord(ByRef box As RichTextBox, ByVal word As String, ByVal highlight As Color)
        Dim position As Integer
        Dim wordLength As Integer
        Dim target As String = word
        wordLength = Len(target)
        position = box.Find(target)
        Do While position >= 0
            box.SelectionStart = position
            box.SelectionLength = wordLength
            box.SelectionColor = highlight
            position = box.Find(target, position + wordLength, RichTextBoxFinds.None)
        Loop
    End Sub

    Private Sub PreviewTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SearchTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs cleanup updates as the form closes. It clears Labels(1), which LoadWordList tests, so
    ''' the next opening takes the setup branch, and resets ElapsedSeconds.
    ''' </summary>
    Private Sub MainForm10_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.Labels(1) = ""
        AppUtilities.ElapsedSeconds = 0
    End Sub

    ''' <summary>
    ''' Prepares the form. It fills the report box, builds the title and captions from FileTypeCode,
    ''' loads the filter choices and the word list, and prepares the selection tables. It then hides
    ''' MainWindow in favour of this maximised form.
    ''' </summary>
    Private Sub MainForm10_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ReportTextBox.TextBox.Multiline = True
        ReportTextBox.TextBox.Location = New Point(ReportTextBox.TextBox.Location.X, 0)
        Dim reportText As String
        reportText = ""
        ' BuildTemplate returns the report text through its ByRef argument, and the text is shown
        ' upper-cased.
        AppUtilities.BuildTemplate("UP_WK_DATE", reportText, AppUtilities.SearchKeyword)
        ReportTextBox.TextBox.Text = UCase(reportText)
        ' IsTrialMode stays False during setup and becomes True near the end.
        ' ResultsListView_ItemCheck and ListRadio_CheckedChanged ignore events while it is False,
        ' so check changes raised during loading reach no database code.
        AppUtilities.IsTrialMode = False
        Icon = My.Forms.MainWindow.Icon

        ' FileTypeCode 1 to 4 picks the title prefix; any other value leaves titlePrefix unset.
        Select Case AppUtilities.FileTypeCode
            Case 1
                titlePrefix = UCase("QUADERNI ORDINAMENTO")
            Case 2
                titlePrefix = UCase("LIBRI DI TESTO")
            Case 3
                titlePrefix = UCase("CORSO")
            Case 4
                titlePrefix = UCase("MONOGRAFIA CLOUD")
        End Select

        AppUtilities.VerifyLicenseState()
        Cursor.Current = Cursors.WaitCursor
        Text = titlePrefix & " - " & UCase(AppUtilities.Messages(324)) & " - " & UCase(AppUtilities.DomainName) & ")"
        ClearSelectionButton.Text = AppUtilities.Messages(1006)
        ToolTipProvider.SetToolTip(ClearSelectionButton, AppUtilities.Messages(428))
        ToolTipProvider.SetToolTip(CloseButton, AppUtilities.Messages(1112))
        ToolTipProvider.SetToolTip(HelpButton, AppUtilities.Messages(185))
        ToolTipProvider.SetToolTip(SaveButton, AppUtilities.Messages(1288))
        LeftHeaderLabel.Text = AppUtilities.Messages(597)
        ToolTipProvider.SetToolTip(HelpButton, AppUtilities.Messages(185))

        ' The same FileTypeCode picks the captions of the headers, list radios and group boxes;
        ' code 3 gets empty captions.
        Select Case AppUtilities.FileTypeCode
            Case 1
                HeaderLabel.Text = "Syntagmas"
                UpperListRadio.Text = "The words must be EXCLUDED"
                LowerListRadio.Text = "Include Syntagmas"
                ListsGroupBox.Text = "Subcorpora"
                SearchGroupBox.Text = "Corpus"
                SearchCaptionLabel.Text = "2. SINGLE STRUCTURE SELECTION"
                ListCaptionLabel.Text = ""

            Case 2
                HeaderLabel.Text = "Meanings"
                UpperListRadio.Text = "Excluded meanings"
                LowerListRadio.Text = "Include meanings"
                ListsGroupBox.Text = "Lemmas"
                SearchGroupBox.Text = "Lemmas"
                SearchCaptionLabel.Text = ""
                ListCaptionLabel.Text = ""

            Case 3
                HeaderLabel.Text = ""
                UpperListRadio.Text = ""
                LowerListRadio.Text = ""
                ListsGroupBox.Text = ""
                SearchGroupBox.Text = UCase("")
                SearchCaptionLabel.Text = ""
                ListCaptionLabel.Text = ""

            Case 4
                HeaderLabel.Text = UCase("Syntagmas")
                UpperListRadio.Text = "Excluded Syntagmas"
                LowerListRadio.Text = "Include Syntagmas"
                ListsGroupBox.Text = "Subcorpora"
                SearchGroupBox.Text = UCase("Subcorpora")
                SearchCaptionLabel.Text = ""
                ListCaptionLabel.Text = ""

        End Select

        RefreshButton.Text = UCase(AppUtilities.Messages(443))
        SearchButton.Text = UCase(AppUtilities.Messages(443))
        AppUtilities.VerifyLicenseState()
        AppUtilities.ElapsedSeconds = 0
        AppUtilities.LastErrorCode = 0
        AppUtilities.ColumnCount = 0
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        ' CountRows writes its count into FileSizeBytes by reference, and the value is then copied
        ' into ElapsedSeconds with CInt.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        AppUtilities.ElapsedSeconds = CInt(AppUtilities.FileSizeBytes)
        FilterComboBox.Items.Clear()
        FilterComboBox.Items.Add("AND")
        FilterComboBox.Items.Add("OR")
        FilterComboBox.Items.Add("NOT")
        ' AND is the default. RefreshButton_Click branches on these exact strings, so the items
        ' and its tests must match.
        FilterComboBox.Text = "AND"
        ModeGroupBox.Text = AppUtilities.Messages(601)
        PrimaryModeRadio.Text = UCase(AppUtilities.Messages(801))
        ' Right(s, Len(s) - 1) drops the first character of the message, so a message like "xABC"
        ' becomes "ABC". The message must not be empty, or the length would be negative.
        SecondaryModeRadio.Text = "PERIODI: " & UCase(Microsoft.VisualBasic.Strings.Right(AppUtilities.Messages(672), Len(AppUtilities.Messages(672)) - 1))
        OptionsGroupBox.Text = AppUtilities.Messages(317)
        SignInRadio.Text = "CONTESTI: " & UCase(Microsoft.VisualBasic.Strings.Right(AppUtilities.Messages(982), Len(AppUtilities.Messages(982)) - 1))

        ' The word list is loaded before the selection tables are prepared below.
        LoadWordList()

        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.CommandText = "*** UNSELECTED WORDS ***"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Cursor.Current = Cursors.Default
        ' The upper list is the default target for newly checked words.
        UpperListRadio.Checked = True
        LowerListRadio.Checked = False
        AppUtilities.IsLocked = False
        AppUtilities.IsTrialMode = True
        ' MainWindow is minimised and removed from the taskbar while this form is open;
        ' MainForm10_FormClosed restores it.
        My.Forms.MainWindow.WindowState = FormWindowState.Minimized
        My.Forms.MainWindow.ShowInTaskbar = False
        ' Layout is computed once explicitly before the form is shown maximised.
        MainForm10_Resize(Me, New System.EventArgs())
        Me.Visible = True
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Maximized
        ' The dark palette is applied to every child control, and the preview is then set back to
        ' a white background.
        If AppUtilities.IsAnimated Then
            AppUtilities.ApplyDarkColorsRecursive(Me, AppUtilities.HighlightColor, AppUtilities.BorderColor)
            PreviewTextBox.BackColor = Color.White
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the verified state if one was set. It then disposes the form and brings MainWindow
    ''' back, maximised and in the taskbar.
    ''' </summary>
    Private Sub MainForm10_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If AppUtilities.IsVerified Then
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.Labels(3) = ""
            AppUtilities.IsVerified = False
        End If
        AppUtilities.ElapsedSeconds = 0
        MyBase.Dispose()

        My.Forms.MainWindow.Visible = True
        My.Forms.MainWindow.ShowInTaskbar = True
        My.Forms.MainWindow.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Strips the sort-direction marker from every column except the clicked one, then delegates
    ''' sorting to ListViewExporter.SortByColumn. A caption starting with ▲ or ▼ loses its first two
    ''' characters, the arrow and the character after it. For example, "▲ Word" becomes "Word".
    ''' </summary>
    Private Sub ResultsListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ResultsListView.ColumnClick
        Dim sorter As New ListViewExporter
        Dim col As System.Windows.Forms.ColumnHeader = ResultsListView.Columns(e.Column)

        Dim iX As Short
        For iX = 0 To ResultsListView.Columns.Count - 1
            If Not col.Index = iX Then
                If Microsoft.VisualBasic.Left(ResultsListView.Columns(iX).Text, 1) = "▲" Or Microsoft.VisualBasic.Left(ResultsListView.Columns(iX).Text, 1) = "▼" Then
                    ResultsListView.Columns(iX).Text = Microsoft.VisualBasic.Right(ResultsListView.Columns(iX).Text, Len(ResultsListView.Columns(iX).Text) - 2)
                End If
            End If
        Next

        sorter.SortByColumn(ResultsListView, sender, e, col)
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so ro.Checked still holds the old state.
    ''' False means the item is being checked now and its word is added to the active list. True
    ''' means it is being unchecked, and its word is removed from whichever list the radios select.
    ''' </summary>
    Private Sub ResultsListView_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ResultsListView.ItemCheck
        Dim itemText As String
        Dim tableSuffix As String
        Dim upperTable As DataTable
        Dim ro As ListViewItem
        Dim tableRows As Integer
        Dim lowerTable As DataTable

        ' A ConnectFailureCode of 88 consumes exactly one event: the code is reset to 0 and this
        ' check change reaches no database code.
        If AppUtilities.ConnectFailureCode = 88 Then
            AppUtilities.ConnectFailureCode = 0
        Else
            ' While IsTrialMode is False, for example during loading or
            ' ClearSelectionButton_Click, check changes are ignored.
            If Not AppUtilities.IsTrialMode Then Exit Sub
            ro = ResultsListView.Items(e.Index)
            existsFlag = 0
            ' Both selection tables are created if missing before any insert or delete below.
            If AppUtilities.TableExists("") Then existsFlag = 1
            If existsFlag = 0 Then
                AppUtilities.CommandText = "*** UNSELECTED WORDS ***"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            existsFlag = 0
            If AppUtilities.TableExists("") Then existsFlag = 1
            If existsFlag = 0 Then
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            itemText = ro.Text

            ' Old state unchecked: the word is recorded and the add path further down runs.
            If ro.Checked = False Then
                checkedWord = itemText
            Else
                ' The removal path is the same for both lists except for which ListBox is updated
                ' afterwards.
                If UpperListRadio.Checked Then
                    checkedWord = itemText
                    AppUtilities.CommandText = "DROP Table " & checkedWord & ""
                    AppUtilities.FileSizeBytes = 0
                    ' A positive count from CountRows vetoes the removal. Setting e.NewValue back
                    ' to Checked keeps the box ticked, so the display stays in step with the
                    ' stored list.
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    If AppUtilities.FileSizeBytes > 0 Then
                        MsgBox("WORD DELETION FAILED. THEXIT SYSTEM HAS BEEN DAMAGED.", MsgBoxStyle.OkOnly)
                        e.NewValue = CheckState.Checked
                        Exit Sub
                    End If
                    removedWord = itemText
                    AppUtilities.CommandText = "" & removedWord & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ' Only the first matching entry is removed from the ListBox.
                    For loopIndex = 0 To UpperListBox.Items.Count - 1
                        If UpperListBox.Items(loopIndex).ToString = itemText Then
                            UpperListBox.Items.RemoveAt(loopIndex)
                            Exit For
                        End If
                    Next
                    Exit Sub
                End If
                checkedWord = itemText
                AppUtilities.CommandText = "DROP Table " & checkedWord & ""
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 0 Then
                    MsgBox("WORD DELETION FAILED. THE EXIT SYSTEM HAS BEEN DAMAGED.", MsgBoxStyle.OkOnly)
                    e.NewValue = CheckState.Checked
                    Exit Sub
                End If
                removedWord = itemText
                AppUtilities.CommandText = "" & removedWord & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                For loopIndex = 0 To LowerListBox.Items.Count - 1
                    If LowerListBox.Items(loopIndex).ToString = itemText Then
                        LowerListBox.Items.RemoveAt(loopIndex)
                        Exit For
                    End If
                Next
                Exit Sub
            End If

            ' The add path uses the upper or lower list depending on the radios.
            If checkedWord = "" Then Exit Sub
            duplicateFound = 0
            ' The mode radio picks the table suffix used below to choose between the two insert
            ' commands.
            If PrimaryModeRadio.Checked Then
                tableSuffix = "_C_"
                AppUtilities.Labels(12) = ""
            Else
                tableSuffix = "_P_"
                AppUtilities.Labels(12) = ""
            End If

            If UpperListRadio.Checked Then
                ' The duplicate check runs only when the ListBox already has entries. It compares
                ' the word with column "_P_" of each stored row using an exact, case-sensitive
                ' compare, the default binary Option Compare. On a match the message is shown and
                ' nothing is inserted, but the item still becomes checked.
                If UpperListBox.Items.Count > 0 Then
                    AppUtilities.CommandText = ""
                    upperTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    tableRows = upperTable.Rows.Count
                    For loopIndex = 0 To upperTable.Rows.Count - 1
                        If checkedWord = upperTable.Rows(loopIndex)("_P_") Then
                            duplicateFound = 1
                            MsgBox(AppUtilities.Messages(531) & UCase(checkedWord) & AppUtilities.Messages(54), MsgBoxStyle.Information, "")
                            Exit Sub
                        End If
                    Next
                End If
                checkedWord = itemText
                If checkedWord = "" Then Exit Sub
                ' The word appears in the ListBox before its insert statement runs.
                UpperListBox.Items.Add(checkedWord)

                If tableSuffix = "_P_" Then
                    AppUtilities.CommandText = "" & checkedWord & ""
                Else
                    AppUtilities.CommandText = "" & checkedWord & ""
                End If

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Else
                If LowerListBox.Items.Count > 0 Then
                    AppUtilities.CommandText = ""
                    lowerTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    tableRows = lowerTable.Rows.Count
                    For loopIndex = 0 To tableRows - 1
                        If checkedWord = lowerTable.Rows(loopIndex)("_P_") Then
                            duplicateFound = 1
                            MsgBox(AppUtilities.Messages(531) & UCase(checkedWord) & AppUtilities.Messages(54), MsgBoxStyle.Information, "")
                            Exit Sub
                        End If
                    Next
                End If
                checkedWord = itemText
                If checkedWord = "" Then Exit Sub
                existsFlag = 0
                ' Unlike the upper path, the lower path checks this table once more and creates it
                ' if missing before inserting.
                If AppUtilities.TableExists("") Then existsFlag = 1
                If existsFlag = 0 Then
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                LowerListBox.Items.Add(checkedWord)

                If tableSuffix = "_P_" Then
                    AppUtilities.CommandText = "" & checkedWord & ""
                Else
                    AppUtilities.CommandText = "" & checkedWord & ""
                End If

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears both selection tables and ListBoxes, then unticks every list item. IsTrialMode is
    ''' held False during the loop so ResultsListView_ItemCheck returns early and no delete or
    ''' vetoes run for these changes.
    ''' </summary>
    Private Sub ClearSelectionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSelectionButton.Click
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.Labels(9) = ""
        UpperListBox.Items.Clear()
        LowerListBox.Items.Clear()
        AppUtilities.IsTrialMode = False
        itemIndex = 0
        For Each ro As ListViewItem In ResultsListView.Items
            ResultsListView.Items(itemIndex).Checked = False
            itemIndex = itemIndex + 1
        Next
        AppUtilities.IsTrialMode = True
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    ''' <summary>
    ''' While IsTrialMode is True this keeps at most one of the two list radios checked. Unchecking
    ''' the other radio raises this handler again, which then finds nothing more to change.
    ''' </summary>
    Private Sub ListRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpperListRadio.CheckedChanged, LowerListRadio.CheckedChanged
        If AppUtilities.IsTrialMode Then
            If UpperListRadio.Checked Then
                LowerListRadio.Checked = False
            End If
            If LowerListRadio.Checked Then
                UpperListRadio.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out the panels from the form and screen sizes. A width strictly between 500 and 1300
    ''' collapses the toolbar home button and clears the report text. The header labels, list panel
    ''' and group boxes are stacked downward from the toolstrip, and the preview takes the width
    ''' that is left.
    ''' </summary>
    Private Sub MainForm10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim screenHeight As Integer
        If Me.Width > 500 And Me.Width < 1300 Then
            ToolbarHomeButton.Height = 20
            ReportTextBox.TextBox.Text = ""
            ToolbarHomeButton.Visible = False
        End If
        LeftHeaderLabel.Top = MainToolStrip.Height + 10
        RightHeaderLabel.Top = MainToolStrip.Height + 10
        ListLayoutPanel.Top = LeftHeaderLabel.Top + LeftHeaderLabel.Height
        ModeGroupBox.Top = ListLayoutPanel.Top
        OptionsGroupBox.Top = ModeGroupBox.Top + ModeGroupBox.Height
        ActionPanel.Top = OptionsGroupBox.Top + OptionsGroupBox.Height
        screenHeight = Screen.PrimaryScreen.Bounds.Height
        ' For example, a form height of 800 and a toolstrip of 25 give 800 - 25 - 80 = 695.
        ListLayoutPanel.Height = CInt(Me.Height - MainToolStrip.Height - Me.Height * 10 / 100)
        ActionPanel.Left = ListLayoutPanel.Width + 10
        ' For example, form width 1600, list 400, actions 200 and screen height 1080 give 1600 -
        ' 600 - 66.46, which rounds to 934.
        PreviewPanel.Width = CInt(Me.Width - (ListLayoutPanel.Width + ActionPanel.Width) - screenHeight * 80 / 1300)
        PreviewPanel.Top = ListLayoutPanel.Top
        PreviewPanel.Height = ListLayoutPanel.Height
        PreviewPanel.Left = ListLayoutPanel.Width + 15 + ActionPanel.Width + 10
        ModeGroupBox.Left = ListLayoutPanel.Width + 15
        OptionsGroupBox.Left = ListLayoutPanel.Width + 15
    End Sub

    ''' <summary>
    ''' Runs cleanup updates and resets ElapsedSeconds before Close, which in turn raises
    ''' FormClosing and FormClosed.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.ElapsedSeconds = 0
        Close()
    End Sub

    ''' <summary>
    ''' Saves the preview as RTF, so the red highlighting is kept. An empty preview only shows a
    ''' message.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim saveDialog As SaveFileDialog
        If PreviewTextBox.Text = "" Then
            MsgBox(AppUtilities.Messages(741), MsgBoxStyle.OkOnly)
        Else
            saveDialog = New SaveFileDialog()
            saveDialog.FileName = ""
            saveDialog.DefaultExt = ""
            saveDialog.Filter = ""
            If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK And saveDialog.FileName.Length > 0 Then
                PreviewTextBox.SaveFile(saveDialog.FileName, RichTextBoxStreamType.RichText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching mode updates Labels(12) and rebuilds the lists, because stored selections belong
    ''' to one mode's tables.
    ''' </summary>
    Private Sub PrimaryModeRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryModeRadio.Click
        AppUtilities.Labels(12) = ""
        ResetLists()
    End Sub

    Private Sub SecondaryModeRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryModeRadio.Click
        AppUtilities.Labels(12) = ""
        ResetLists()
    End Sub

    ''' <summary>
    ''' Empties both ListBoxes and their stored tables, clears the preview and reloads the word list
    ''' for the current mode. ResultsListView is cleared and refilled by LoadWordList, so all ticks
    ''' are lost.
    ''' </summary>
    Private Sub ResetLists()
        UpperListBox.Items.Clear()
        UpperListBox.Refresh()
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        LowerListBox.Items.Clear()
        LowerListBox.Refresh()
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        PreviewTextBox.Clear()
        PreviewTextBox.Refresh()
        LoadWordList()
    End Sub

    ''' <summary>
    ''' Picks the word-list query from the mode suffix, Labels(1) and IsResizing. An empty Labels(1)
    ''' first runs a setup update, LogSetupSummary and one extra statement. The rows are loaded into
    ''' ResultsListView through ListViewExporter.LoadFromSql.
    ''' </summary>
    Private Sub LoadWordList()
        Dim tableSuffix As String
        Dim loader As ListViewExporter
        Dim columnsText As String
        If PrimaryModeRadio.Checked Then
            tableSuffix = "_C_"
            AppUtilities.Labels(12) = ""
        Else
            tableSuffix = "_P_"
            AppUtilities.Labels(12) = ""
        End If
        If AppUtilities.Labels(1) <> "" Then
            If Not AppUtilities.IsResizing Then
                AppUtilities.CommandText = "" & tableSuffix & "" & tableSuffix & "" & tableSuffix & ""
            Else
                AppUtilities.CommandText = "" & tableSuffix & "" & tableSuffix & ""
            End If
        Else
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.LogSetupSummary()
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & tableSuffix & "" & tableSuffix & ""
        End If
        ResultsListView.Clear()
        loader = New ListViewExporter()
        columnsText = ""
        loader.LoadFromSql(ResultsListView, AppUtilities.CommandText, columnsText)
        ' The query must return at least two columns, since both are sized here. A view 500 wide
        ' gets columns 350 and 100 wide.
        ResultsListView.Columns(0).Width = CInt(ResultsListView.Width * 70 / 100)
        ResultsListView.Columns(1).Width = CInt(ResultsListView.Width * 20 / 100)
        ' Str adds a leading space for non-negative numbers, so 42 items show as "▼ 42)".
        RightHeaderLabel.Text = "▼" & Str(ResultsListView.Items.Count) & ")"
    End Sub

    ''' <summary>
    ''' Switches back to the default option. It drops the verified state, reloads the lists and
    ''' restores the plain title.
    ''' </summary>
    Private Sub DefaultOptionRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultOptionRadio.Click
        AppUtilities.IsVerified = False
        AppUtilities.Labels(1) = ""
        ResetLists()
        Text = titlePrefix & " - " & UCase(AppUtilities.Messages(324)) & " - " & UCase(AppUtilities.DomainName) & ")"
    End Sub

    ''' <summary>
    ''' Opens MainForm17 modally. After it closes, success is judged by Labels(2) and Labels(3) both
    ''' being non-empty. On success the lists are reloaded and the title shows Labels(3). Otherwise
    ''' the default radio is checked again in code, which does not raise its Click handler, so the
    ''' state is reset here directly.
    ''' </summary>
    Private Sub SignInRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignInRadio.Click
        ' IsVerified is already True while the dialog is open and is cleared again only on the
        ' failure path.
        AppUtilities.IsVerified = True
        Dim signInDialog As New MainForm17()
        signInDialog.ShowDialog()
        If AppUtilities.Labels(2) <> "" And AppUtilities.Labels(3) <> "" Then
            AppUtilities.IsVerified = True
            AppUtilities.LogSetupSummary()
            AppUtilities.Labels(1) = ""
            ResetLists()
            Text = titlePrefix & " - " & UCase(AppUtilities.Messages(324)) & " - " & UCase(AppUtilities.DomainName) & "" & UCase(AppUtilities.Messages(979)) & " - " & AppUtilities.Labels(3) & ")"
        Else
            AppUtilities.Labels(1) = ""
            AppUtilities.IsVerified = False
            DefaultOptionRadio.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Searches for a single text typed by the user. It validates the input and runs a contains,
    ''' starts-with, ends-with or exact query depending on the match radio. The results are loaded
    ''' into the preview, and the search text is coloured red when the output is small.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click, SearchIconButton.Click
        Dim searchText As String
        Dim boxText As String
        Dim textLength As Integer
        Dim searchLength As Integer
        Dim totalRows As Integer
        Dim fileSize As Double
        Dim resultTable As DataTable
        ' Searching is allowed only in the primary mode.
        If SecondaryModeRadio.Checked Then
            MsgBox("" & PrimaryModeRadio.Text & "" & SecondaryModeRadio.Text & "" & ModeGroupBox.Text & "", MsgBoxStyle.OkOnly)
        ElseIf SearchTextBox.Text = "" Then
            MsgBox("", MsgBoxStyle.OkOnly)
        ElseIf InStr(1, SearchTextBox.Text, "") <> 0 Then
            MsgBox(AppUtilities.Messages(1231), MsgBoxStyle.Exclamation)
        ElseIf Len(SearchTextBox.Text) > 50 Then
            MsgBox(AppUtilities.Messages(698), MsgBoxStyle.OkOnly)
        Else
            AppUtilities.IsConnected = False
            AppUtilities.PendingText = ""
            boxText = SearchTextBox.Text
            ' DetectDelimiter may rewrite the text through ByRef and reports through PendingText
            ' and IsConnected. A True IsConnected rejects the search and shows PendingText.
            AppUtilities.DetectDelimiter(boxText, AppUtilities.PendingText, AppUtilities.IsConnected)
            SearchTextBox.Text = boxText
            If AppUtilities.IsConnected Then
                MsgBox(AppUtilities.Messages(1338) & " - " & UCase(AppUtilities.PendingText) & ")", MsgBoxStyle.OkOnly)
            Else
                textLength = 0
                textLength = Len(SearchTextBox.Text)
                ' Texts shorter than 3 characters pass only when the pattern finds no match in
                ' them.
                If textLength < 3 Then
                    textLength = 0
                    textLength = Regex.Matches(SearchTextBox.Text, "").Count
                    If textLength <> 0 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If
                Cursor.Current = Cursors.WaitCursor
                PreviewTextBox.Clear()
                PreviewTextBox.Refresh()
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")
                searchText = ""
                searchLength = 0
                searchText = SearchTextBox.Text
                searchLength = Len(searchText)
                ' Starts-with and ends-with commands also embed the text length. Str gives it a
                ' leading space, so 4 becomes " 4".
                If ContainsMatchRadio.Checked Then
                    If AppUtilities.IsVerified Then
                        AppUtilities.CommandText = "" & searchText & ""
                    Else
                        AppUtilities.CommandText = "" & searchText & ""
                    End If
                ElseIf StartsWithMatchRadio.Checked Then
                    If AppUtilities.IsVerified Then
                        AppUtilities.CommandText = "" & Str(searchLength) & "" & searchText & ""
                    Else
                        AppUtilities.CommandText = "" & Str(searchLength) & "" & searchText & ""
                    End If
                ElseIf EndsWithMatchRadio.Checked Then
                    If AppUtilities.IsVerified Then
                        AppUtilities.CommandText = "" & Str(searchLength) & "" & searchText & ""
                    Else
                        AppUtilities.CommandText = "" & Str(searchLength) & "" & searchText & ""
                    End If
                ElseIf ExactMatchRadio.Checked Then
                    If AppUtilities.IsVerified Then
                        AppUtilities.CommandText = "" & searchText & ""
                    Else
                        AppUtilities.CommandText = "" & searchText & ""
                    End If
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = ""
                resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                rowCount = resultTable.Rows.Count
                totalRows = rowCount
                ' Zero rows restore the cursor, run one cleanup update and leave the preview
                ' empty.
                If totalRows < 1 Then
                    MsgBox("", MsgBoxStyle.Exclamation, "")
                    Cursor.Current = Cursors.Default
                    AppUtilities.RunConditionalUpdate("")
                Else
                    If totalRows < 500 Then
                        MsgBox("" & Str(totalRows) & "" & AppUtilities.Messages(313) & "", MsgBoxStyle.OkOnly)
                    Else
                        MsgBox("" & Str(totalRows) & "" & AppUtilities.Messages(313) & "", MsgBoxStyle.OkOnly)
                    End If
                    fileSize = 0
                    LoadResults(PreviewTextBox, fileSize)
                    fileSize /= 1000
                    ' A search result is not marked as highlighted, so exporting it needs
                    ' ContainsMatchRadio to be checked.
                    isHighlighted = False
                    ' These are the same thresholds as RefreshButton_Click, but only the search
                    ' text is coloured.
                    If totalRows < 1000 And fileSize <= 500 Then
                        HighlightWord(PreviewTextBox, searchText, Color.Red)
                    Else
                        MsgBox("", MsgBoxStyle.OkOnly)
                    End If
                    Cursor.Current = Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enlarges and shows the toolbar home button, re-runs the layout and refills the report box as
    ''' MainForm10_Load does.
    ''' </summary>
    Private Sub ShowPanelMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPanelMenuItem.Click
        ToolbarHomeButton.Height = 60
        ToolbarHomeButton.Visible = True
        WindowState = FormWindowState.Maximized
        MainForm10_Resize(Me, New System.EventArgs())
        ReportTextBox.TextBox.Multiline = True
        ReportTextBox.TextBox.Location = New Point(ReportTextBox.TextBox.Location.X, 0)
        Dim reportText As String = ""
        AppUtilities.BuildTemplate("UP_WK_DATE", reportText, AppUtilities.SearchKeyword)
        ReportTextBox.TextBox.Text = UCase(reportText)
    End Sub

    ''' <summary>
    ''' Collapses the home button to height 20 and clears the report text before re-running the
    ''' layout.
    ''' </summary>
    Private Sub HidePanelMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HidePanelMenuItem.Click
        ToolbarHomeButton.Height = 20
        ReportTextBox.TextBox.Text = ""
        ToolbarHomeButton.Visible = False
        MainForm10_Resize(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The home button's height records the panel state: 20 means hidden and 60 means shown, so the
    ''' threshold of 30 tells them apart.
    ''' </summary>
    Private Sub TogglePanelToolButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TogglePanelToolButton.Click
        If ToolbarHomeButton.Height < 30 Then
            ShowPanelMenuItem_Click(Me, New System.EventArgs())
            TogglePanelToolButton.Image = Resources2.ResourceBitmap69
        Else
            HidePanelMenuItem_Click(Me, New System.EventArgs())
            TogglePanelToolButton.Image = Resources2.ResourceBitmap61
        End If
    End Sub

    ''' <summary>
    ''' Writes the preview lines into an HTML file named after the first red word and opens it with
    ''' the system's default handler. An export needs a non-blank preview and either a highlighted
    ''' refresh result or the contains match mode.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ExportButton.Click
        If String.IsNullOrWhiteSpace(PreviewTextBox.Text) Then
            MessageBox.Show("Please impute the words to search")
            Return
        End If

        If Not isHighlighted And
           Not ContainsMatchRadio.Checked Then
            MessageBox.Show("The last selection mus be the CONTEXT entire to print the result file:" & UCase(ContainsMatchRadio.Text) & ", you have not selected")
            Return
        End If
        Dim testoinfo As String = ""
        Dim testo As String
        Dim tList() As String = PreviewTextBox.Lines
        Dim iCount As Integer = 0

        ' Lines whose trimmed start is an apostrophe are skipped, as are empty lines. All
        ' apostrophes are removed from the rest, which are indented by five spaces and end with a
        ' comma and a newline. "  l'arte" becomes seven spaces, "larte," and a newline.
        While iCount < tList.Length
            testo = tList(iCount)
            Dim testomod As String = testo.TrimStart()

            If Not testomod.StartsWith("'") Then
                If testo <> "" Then
                    Dim cCar As Char : cCar = "'"c
                    testo = testo.Replace(cCar, "")
                    testoinfo = testoinfo & "     " & testo & "," & ControlChars.NewLine
                End If

            End If
            iCount += 1
        End While

        ' The title is the first red token in the preview, or an empty string when none is red.
        Dim nometitolo As String = GetHighlightedWord(PreviewTextBox)
        Dim titoloTesto As String = nometitolo
        FileClose(3)

        Dim fileNAME As String = "" & titoloTesto & ""

        Dim SJCmain1 As New SaveFileDialog()
        SJCmain1.FileName = fileNAME
        SJCmain1.Filter = "Dizionari (*.txt)|*.txt"
        SJCmain1.Title = "SALVATAGGIO DIZIONARIO VOLUMI"

        SJCmain1.InitialDirectory = AppUtilities.DataFolderPath
        ' A cancelled dialog or an empty file name ends the export without writing.
        If SJCmain1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or SJCmain1.FileName = "" Then
            Exit Sub
        End If
        TopMost = False

        Try
            Dim targetPath As String = SJCmain1.FileName
            ' Any existing file is deleted first because the writer opens in append mode.
            AppUtilities.DeleteFileIfExists(targetPath)

            Using sw1 As StreamWriter = New StreamWriter(SJCmain1.FileName, True)
                sw1.WriteLine("<html>")
                sw1.WriteLine("<head>")
                ' Chr(34) supplies the double quotes around the attribute values.
                sw1.WriteLine("<meta http-equiv=" & Chr(34) & "Content-Type" & Chr(34) & " content=" & Chr(34) & "text/html; charset=unicode" & Chr(34) & "/>")
                sw1.WriteLine("<meta http-equiv=" & Chr(34) & "Content-Language" & Chr(34) & " content=" & Chr(34) & "it" & Chr(34) & "/>")
                sw1.WriteLine("<title>" & fileNAME & "</title>")
                sw1.WriteLine("<link rel=" & Chr(34) & "icon" & Chr(34) & " Type=" & Chr(34) & "image/ico" & Chr(34) & " href=" & "LIBRI.ico" & ">")
                sw1.WriteLine(" <link href=" & Chr(34) & "style.css" & Chr(34) & " rel=" & Chr(34) & "stylesheet" & Chr(34) & " type=" & Chr(34) & "text/css" & Chr(34) & " />")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("" & titoloTesto & "")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                ' The collected preview lines go into the page at this point.
                sw1.WriteLine(testoinfo)
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("")
                sw1.WriteLine("</body>")
                sw1.WriteLine("</html>")
                FileClose(3)
                sw1.Close()
            End Using

        Catch exc As Exception
            ' A write error shows its message and returns before the file would be opened.
            MessageBox.Show(exc.Message)
            Exit Sub
        End Try
        ' Process.Start opens the new file with the handler the shell associates with its
        ' extension.
        Process.Start(SJCmain1.FileName)

    End Sub

    ''' <summary>
    ''' Returns the first token of the box text whose first case-sensitive occurrence is coloured
    ''' red. The text is split on two separators with empty pieces dropped. For each token, Find
    ''' selects its first occurrence and SelectionColor is tested. Only that first occurrence is
    ''' checked, so a token coloured red only further on is not found. The box's selection is moved
    ''' as a side effect.
    ''' </summary>
    Private Function GetHighlightedWord(ByVal Testo As RichTextBox) As String
        Dim LIBRO_TITOLO As String
        Dim chiAVE() As String
        chiAVE = Testo.Text.Split(New String() {"", ""}, StringSplitOptions.RemoveEmptyEntries)
        For Each CHKey As String In chiAVE
            If Testo.Find(CHKey, RichTextBoxFinds.MatchCase) >= 0 Then
                If Testo.SelectionColor = Color.Red Then
                    LIBRO_TITOLO = CHKey
                    Return LIBRO_TITOLO
                End If
            End If
        Next
        ' When no token's first occurrence is red, an empty string is returned.
        LIBRO_TITOLO = ""
        Return LIBRO_TITOLO

    End Function
End Class
