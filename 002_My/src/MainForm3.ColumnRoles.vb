' Handles a secondary form's lifecycle and an import's column-role workflow. Loading fills an info
' box and minimizes MainForm, and OpenFile adapts the panels to the chosen file's extension. Edits
' in row 0 of DetailGrid assign roles to columns, and PreviewGrid colours those columns to match.
' BuildColumnTable grades one source column by its distinct values and feeds ColumnsTable and
' ColumnListBox, while ValidateAndProcess checks the role row before ExportAndShowResults.
' _importStatus and AppUtilities.IsQueued are written by BuildColumnTable and
' HighlightSelectedColumn and read by ValidateAndProcess.
Imports System.IO
Imports NLP_02.NLP
Imports NLP_04.NLP
Imports NLP_06.NLP
Imports NLP_07.NLP

Partial Public NotInheritable Class MainForm3
    Inherits Form

    '// variabile usata nelle varie funzioni


    Private Sub WriteSummaryFile(FILE_PATH As String, TAG As String)
        ' Writes a single tab-separated line with six fields: a header that wraps the file name,
        ' the lemma column name, an id value derived from TAG, a fixed flag, a value that depends
        ' on the byte-order mark, and a fixed trailing field.
        Dim FILE_NAME As String = Path.GetFileName(FILE_PATH)
        Dim DIR As String = Path.GetDirectoryName(FILE_PATH)
        ' The output name is fixed and FileMode.Create truncates, so each call replaces any
        ' summary already written for another file in the same folder.
        Dim FILE_STREAM As New FileStream(DIR + "\NEW_COOL_NORM.json", FileMode.Create, FileAccess.Write)
        Dim SW As New StreamWriter(FILE_STREAM)
        Dim Header As String = EnvironmentProbe.GetString(-354077902) & FILE_NAME & EnvironmentProbe.GetString(-354117844)
        Dim LemmaType As String
        Dim IDcool As String
        Dim ExportFlag As String
        Dim DefaultExport As String
        ' The same checkbox that OpenFile hides for some extensions decides between the
        ' LEMMA_NORMY and LEMMA column names.
        If GetVisibleCheck().Checked = True Then
            LemmaType = "LEMMA_NORMY"
        Else
            LemmaType = "LEMMA"
        End If

        ' The string compared here is the same ModeCombo entry that OpenFile selects for one
        ' particular detected delimiter; any other TAG is wrapped between two fixed strings.
        If TAG = EnvironmentProbe.GetString(-353914530) Then
            IDcool = EnvironmentProbe.GetString(-353918085)
        Else
            IDcool = EnvironmentProbe.GetString(-353918179) & TAG & EnvironmentProbe.GetString(-354033111)
        End If

        ExportFlag = EnvironmentProbe.GetString(-353918155)

        ' Files with and without a byte-order mark get different values in the fifth field.
        If Not AppUtilities.HasByteOrderMark(FILE_PATH) Then
            DefaultExport = EnvironmentProbe.GetString(-353918270)
        Else
            DefaultExport = EnvironmentProbe.GetString(-353918246)
        End If
        SW.WriteLine(Header & vbTab & LemmaType & vbTab & IDcool & vbTab & ExportFlag & vbTab & DefaultExport & vbTab & EnvironmentProbe.GetString(-353918221))
        ' Closing the writer flushes its buffered text before the underlying stream is closed.
        SW.Close()
        FILE_STREAM.Close()
    End Sub

    ''' <summary>
    ''' Reverses what OnFormLoad did to MainForm (removed from the taskbar and minimized), so it
    ''' returns maximized once this form has closed.
    ''' </summary>
    Private Sub RestoreWindowOnClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Forms.MainForm.Visible = True
        My.Forms.MainForm.ShowInTaskbar = True
        My.Forms.MainForm.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Labels(19) holds a file path. The file is deleted and the slot emptied, so a later close
    ''' finds nothing to delete. FormClosing runs before the FormClosed handler above.
    ''' </summary>
    Private Sub ClearStoredFileOnClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If AppUtilities.Labels(19) <> String.Empty Then
            Dim storedFile As String = AppUtilities.Labels(19)
            AppUtilities.DeleteFileIfExists(storedFile)
            AppUtilities.Labels(19) = String.Empty
        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        GetProgressPanel().Height = MainPanel.Height
        InfoRichTextBox.Text = String.Empty
        AppUtilities.IsCalibrated = False
        Icon = My.Forms.MainForm.Icon
        AppUtilities.VerifyLicenseState()
        Dim footer As String
        Dim logo As Image
        ' Runs after VerifyLicenseState, so in debug mode IsValidated ends up True whatever that
        ' call set.
        If AppUtilities.IsDebugMode Then
            AppUtilities.IsValidated = True
        End If
        InfoRichTextBox.Text = EnvironmentProbe.GetString(-354033414)
        footer = String.Empty
        ' FileTypeCode picks a title and footer pair; 1 and any value other than 2, 3 or 4 share
        ' the same pair.
        Select Case AppUtilities.FileTypeCode
            Case 1
                InfoRichTextBox.Text = EnvironmentProbe.GetString(-354119777) & UCase(EnvironmentProbe.GetString(-353918326))
                footer = EnvironmentProbe.GetString(-353918415)
            Case 2
                InfoRichTextBox.Text = EnvironmentProbe.GetString(-354119777) & UCase(EnvironmentProbe.GetString(-353917752))
                footer = EnvironmentProbe.GetString(-353917950)
            Case 3
                InfoRichTextBox.Text = EnvironmentProbe.GetString(-354119777) & UCase(EnvironmentProbe.GetString(-353917234))
                footer = EnvironmentProbe.GetString(-353917320)
            Case 4
                InfoRichTextBox.Text = EnvironmentProbe.GetString(-354119777) & UCase(EnvironmentProbe.GetString(-353916736))
                footer = EnvironmentProbe.GetString(-353916914)
            Case Else
                InfoRichTextBox.Text = EnvironmentProbe.GetString(-354119777) & UCase(EnvironmentProbe.GetString(-353918326))
                footer = EnvironmentProbe.GetString(-353918415)
        End Select
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-354033414) & UCase(AppUtilities.Messages(911))
        ' Three pairs of settings are appended. In each pair the first value is uppercased inside
        ' a prefix and suffix, and the second is added after a separator; all six reads use the
        ' same second argument.
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916223) & UCase(ReadSettingText(EnvironmentProbe.GetString(-353912468), EnvironmentProbe.GetString(-354032587))) & EnvironmentProbe.GetString(-354096298)
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916203) & ReadSettingText(EnvironmentProbe.GetString(-353912551), EnvironmentProbe.GetString(-354032587))
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916223) & UCase(ReadSettingText(EnvironmentProbe.GetString(-353912636), EnvironmentProbe.GetString(-354032587))) & EnvironmentProbe.GetString(-354096298)
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916203) & ReadSettingText(EnvironmentProbe.GetString(-353912579), EnvironmentProbe.GetString(-354032587))
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916223) & UCase(ReadSettingText(EnvironmentProbe.GetString(-353912439), EnvironmentProbe.GetString(-354032587))) & EnvironmentProbe.GetString(-354096298)
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-353916203) & ReadSettingText(EnvironmentProbe.GetString(-353912512), EnvironmentProbe.GetString(-354032587))
        InfoRichTextBox.Text = InfoRichTextBox.Text & EnvironmentProbe.GetString(-354119777) & footer
        ' The box is writable only while the bitmap is pasted, because Paste does nothing on a
        ' read-only RichTextBox. Setting the image replaces whatever the user had on the
        ' clipboard.
        InfoRichTextBox.ReadOnly = False
        logo = Resources2.ResourceBitmap55()
        Clipboard.SetImage(logo)
        InfoRichTextBox.Paste()
        InfoRichTextBox.ReadOnly = True
        My.Forms.MainForm.ShowInTaskbar = False
        ShowInTaskbar = True
        My.Forms.MainForm.WindowState = FormWindowState.Minimized
        ResizeLayout(Me, New EventArgs())
        ' Scales the splitter by 2/2.7, about 0.74; for example, 540 becomes 400.
        GetMainSplit().SplitterDistance = CInt(GetMainSplit().SplitterDistance * 2 / 2.7)
        ShowInTaskbar = True
        ' The form ends maximized whatever state ResizeLayout left it in.
        WindowState = FormWindowState.Minimized
        WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Save and Reset stay disabled until later steps enable them. The path is stored before the
    ''' lock check, so it is kept even when the file is rejected.
    ''' </summary>
    Private Sub OpenFile(filePath As String)
        SaveButton.Enabled = False
        ResetButton.Enabled = False
        _currentFilePath = filePath
        Dim extension, delimiter As String
        Dim fileName As String = Path.GetFileName(filePath)
        Path.GetDirectoryName(filePath)
        extension = Path.GetExtension(filePath)
        Dim info As New FileInfo(filePath)
        ' For a locked file only a message is shown; panels, combo and labels keep their previous
        ' state.
        If IsFile_Locked(info) Then
            MessageBox.Show(ReadSettingText(EnvironmentProbe.GetString(-353916199), EnvironmentProbe.GetString(-353916165)))
        Else
            GetDetailLabel().Text = fileName
            GetModeCombo().Items.Clear()
            ' Four of the extension branches hide ModeCombo and VersionLabel and enable
            ' StartButton at once. The third branch fills ModeCombo with fixed choices, and the
            ' last lists table names read from the file; neither of those enables StartButton
            ' here.
            If extension.ToUpper() = EnvironmentProbe.GetString(-353916248) Then
                GetModeCombo().Visible = False
                GetVersionLabel().Visible = False
                GetProgressPanel().Height = SplitPanel.Height
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
                StartButton.Enabled = True
            ElseIf extension.ToUpper() = EnvironmentProbe.GetString(-353913171) Then
                GetModeCombo().Visible = False
                GetVersionLabel().Visible = False
                GetProgressPanel().Height = SplitPanel.Height
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
                StartButton.Enabled = True
            ElseIf extension.ToUpper() = EnvironmentProbe.GetString(-353913209) Then
                delimiter = AppUtilities.DetectCsvDelimiter(filePath)
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-354028885))
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-354084397))
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-354044570))
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-353914530))
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-354044428))
                GetModeCombo().Items.Add(EnvironmentProbe.GetString(-354029368))
                ' In VB a string compared with Nothing is treated as empty, so an empty detection
                ' result also skips preselection.
                If delimiter <> Nothing Then
                    ' One specific detected delimiter is shown through its ModeCombo entry; any
                    ' other delimiter is written into the combo's text as it is.
                    If delimiter = EnvironmentProbe.GetString(-354029541) Then
                        GetModeCombo().Text = EnvironmentProbe.GetString(-353914530)
                    Else
                        GetModeCombo().Text = delimiter
                    End If
                End If
                GetVersionLabel().Text = ReadSettingText(EnvironmentProbe.GetString(-353916237), EnvironmentProbe.GetString(-353911602))
                GetProgressPanel().Height = SplitPanel.Height
                GetModeCombo().Visible = True
                GetVersionLabel().Visible = True
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
            ElseIf extension.ToUpper() = EnvironmentProbe.GetString(-353913260) Then
                GetModeCombo().Visible = False
                GetVersionLabel().Visible = False
                GetProgressPanel().Height = SplitPanel.Height
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
                StartButton.Enabled = True
            ElseIf extension.ToUpper() = EnvironmentProbe.GetString(-353913229) Then
                GetModeCombo().Visible = False
                GetVersionLabel().Visible = False
                GetProgressPanel().Height = SplitPanel.Height
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
                StartButton.Enabled = True
            Else
                ' Two extensions share one VersionLabel setting; every remaining extension in this
                ' branch gets the other.
                If extension.ToUpper() = EnvironmentProbe.GetString(-353916322) OrElse extension.ToUpper() = EnvironmentProbe.GetString(-353916319) Then
                    GetVersionLabel().Text = ReadSettingText(EnvironmentProbe.GetString(-353916299), EnvironmentProbe.GetString(-353916400))
                Else
                    GetVersionLabel().Text = ReadSettingText(EnvironmentProbe.GetString(-353916378), EnvironmentProbe.GetString(-353915455))
                End If
                GetModeCombo().Items.AddRange(ReadTableNames(filePath))
                GetModeCombo().Visible = True
                GetVersionLabel().Visible = True
                GetProgressPanel().Height = SplitPanel.Height
                GetMenuPanel().Visible = True
                GetTopPanel().Visible = False
            End If
            ' The checkbox that WriteSummaryFile reads is hidden for three extensions, one of
            ' which also takes the first branch above.
            If extension.ToUpper() = EnvironmentProbe.GetString(-353911150) OrElse extension.ToUpper() = EnvironmentProbe.GetString(-353911131) OrElse extension.ToUpper() = EnvironmentProbe.GetString(-353916248) Then
                GetVisibleCheck().Visible = False
            Else
                GetVisibleCheck().Visible = True
            End If
        End If
    End Sub

    Private Sub ShowContextMenu(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Opens the menu at the button's bottom-left corner, just below it.
        GridContextMenu.Show(GetHelpButton(), New Point(0, GetHelpButton().Height))
    End Sub

    Private Sub ValidateAndProcess(sender As Object, e As EventArgs) Handles ExportButton2.Click
        GetDetailGrid().ClearSelection()
        PreviewGrid.ClearSelection()
        Dim i As Integer
        Dim lastColumn As Short
        Dim noItems As Boolean
        ' Row 0 of DetailGrid holds a role marker per column; the grid needs at least one row and
        ' two columns. A filled column 1 that lacks the marker compared here forces status 3 and
        ' clears IsQueued, so the scan below runs.
        If GetDetailGrid().Rows(0).Cells(1).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(1).Value.ToString() <> EnvironmentProbe.GetString(-353918738) Then
            _importStatus = 3
            AppUtilities.IsQueued = False
        End If
        ' For any nonzero status, columns 0 to 5 are scanned, or fewer on a narrower grid
        ' (ColumnCount 4 scans 0–3). Finding that marker in any of them shows a message and stops.
        If _importStatus > 0 Then
            GetDetailGrid().ClearSelection()
            PreviewGrid.ClearSelection()
            lastColumn = 5
            If GetDetailGrid().ColumnCount < 6 Then
                lastColumn = CShort(GetDetailGrid().ColumnCount - 1)
            End If
            For i = 0 To lastColumn
                If GetDetailGrid().Rows(0).Cells(i).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(i).Value.ToString() = EnvironmentProbe.GetString(-353918738) Then
                    MsgBox(EnvironmentProbe.GetString(-353915428), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Next
            AppUtilities.IsQueued = False
        End If
        ' Export runs only when PendingItems has at least one entry; otherwise a message is shown.
        noItems = Not CollectionHelpers.HasItems(Of String)(PendingItems)
        If noItems Then
            MsgBox(EnvironmentProbe.GetString(-353915502), MsgBoxStyle.OkOnly)
        Else
            GC.Collect()
            ExportAndShowResults()
        End If
    End Sub

    ''' <summary>
    ''' Asked only for a copy that runs without a licence (IsValidated): whether the corpus may go
    ''' on to the project editor. The terms of such a copy are not in this program's files, so the
    ''' answer stays False and the project editor stays closed to it.
    ''' </summary>
    Private Function CheckImportSettings() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The same check for SaveAndExit in a copy without a licence; False shows the caller's
    ''' message and opens no project editor.
    ''' </summary>
    Private Function LoadProjectData() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Any earlier dialog is disposed first, so at most one SaveDialog instance is held.
    ''' </summary>
    Private Sub ShowSettingsDialog()
        Try
            If _importService IsNot Nothing Then
                _importService.Dispose()
                _importService = Nothing
            End If
            _importService = New SaveDialog(Me)
            _importService.ShowDialog()
            ' After the modal dialog, code 999 closes the form. Code 998 is rewritten to 999
            ' before closing, so later readers see 999 either way.
            If AppUtilities.LastErrorCode = 999 Then
                Close()
            End If
            If AppUtilities.LastErrorCode = 998 Then
                AppUtilities.LastErrorCode = 999
                Close()
            End If
        Catch ex As Exception
            ' Any exception from building or showing the dialog is reported, and the form stays
            ' open.
            MessageBox.Show(EnvironmentProbe.GetString(-353899395) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only clicks in column 0 act, and the row comes from CurrentRow rather than e.RowIndex.
    ''' </summary>
    Private Sub ToggleAllCheckboxes(sender As Object, e As DataGridViewCellEventArgs) Handles DetailGrid.CellContentClick
        Dim checkCell As DataGridViewCheckBoxCell
        Dim i As Integer
        Dim newValue As Boolean
        Dim cellText As String
        If e.ColumnIndex = 0 Then
            newValue = False
            checkCell = New DataGridViewCheckBoxCell()
            checkCell = CType(GetDetailGrid().Rows(GetDetailGrid().CurrentRow.Index).Cells(0), DataGridViewCheckBoxCell)
            ' An unset cell is treated as False so that ToString below has a value.
            If checkCell.Value Is Nothing Then
                checkCell.Value = False
            End If
            cellText = checkCell.Value.ToString()
            ' On the first matching text the preview rows get True while the clicked cell is
            ' written False; the second match does the reverse. Any other text leaves newValue
            ' False, so every preview row is unchecked.
            Select Case cellText
                Case EnvironmentProbe.GetString(-353921533)
                    newValue = True
                    checkCell.Value = False
                Case EnvironmentProbe.GetString(-353915171)
                    newValue = False
                    checkCell.Value = True
            End Select
            For i = 0 To PreviewGrid.Rows.Count - 1
                PreviewGrid(0, i).Value = newValue
            Next
        End If
    End Sub

    Private Sub HighlightSelectedColumn(sender As Object, e As EventArgs) Handles DetailGrid.CurrentCellDirtyStateChanged
        ' Commits the pending edit first, so row 0 already holds the new value that is read below.
        GetDetailGrid().CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim i, j, k As Integer
        Dim found As Boolean = False
        GetDetailGrid().Text = String.Empty
        GetApplyButton().Visible = False
        SaveButton.Enabled = False
        ResetButton.Enabled = False
        ' Two markers are exclusive: the one ValidateAndProcess scans for (Orange) and a second
        ' one (LightGreen). Putting either on the current column resets every other column holding
        ' it to the neutral marker and Khaki.
        If GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value.ToString() = EnvironmentProbe.GetString(-353918738) Then
            NavigationMode = GetDetailGrid().CurrentCell.ColumnIndex
            PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).DefaultCellStyle.BackColor = Color.Orange
            For i = 0 To GetDetailGrid().Rows(0).Cells.Count - 1
                If Not (i = GetDetailGrid().CurrentCell.ColumnIndex) Then
                    If GetDetailGrid().Rows(0).Cells(i).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(i).Value.ToString() = EnvironmentProbe.GetString(-353918738) Then
                        GetDetailGrid().Rows(0).Cells(i).Value = EnvironmentProbe.GetString(-353918775)
                        PreviewGrid.Columns(i).DefaultCellStyle.BackColor = Color.Khaki
                    End If
                End If
            Next
            UpdateColumnSelection(PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).Name, EnvironmentProbe.GetString(-353918738), GetDetailGrid().CurrentCell.ColumnIndex)
            AppUtilities.IsQueued = True
            ' Choosing the Orange marker sets IsQueued and resets _importStatus, so
            ' ValidateAndProcess skips its scan unless column 1 forces status 3.
            _importStatus = 0
        Else
            ' When the current column becomes neutral, NavigationMode returns to -1 unless another
            ' column still holds the LightGreen marker.
            If GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value.ToString() = EnvironmentProbe.GetString(-353918775) Then
                PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).DefaultCellStyle.BackColor = Color.Khaki
                For k = 0 To GetDetailGrid().Rows(0).Cells.Count - 1
                    If Not (k = GetDetailGrid().CurrentCell.ColumnIndex) Then
                        If GetDetailGrid().Rows(0).Cells(k).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(k).Value.ToString() = EnvironmentProbe.GetString(-353918662) Then
                            found = True
                            Exit For
                        End If
                    End If
                Next
                If Not found Then
                    NavigationMode = -1
                End If
            End If
            If GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value.ToString() = EnvironmentProbe.GetString(-353918662) Then
                NavigationMode = GetDetailGrid().CurrentCell.ColumnIndex
                PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).DefaultCellStyle.BackColor = Color.LightGreen
                For j = 0 To GetDetailGrid().Rows(0).Cells.Count - 1
                    If Not (j = GetDetailGrid().CurrentCell.ColumnIndex) Then
                        If GetDetailGrid().Rows(0).Cells(j).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(j).Value.ToString() = EnvironmentProbe.GetString(-353918662) Then
                            GetDetailGrid().Rows(0).Cells(j).Value = EnvironmentProbe.GetString(-353918775)
                            PreviewGrid.Columns(j).DefaultCellStyle.BackColor = Color.Khaki
                        End If
                    End If
                Next
                UpdateColumnSelection(PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).Name, EnvironmentProbe.GetString(-353918662), GetDetailGrid().CurrentCell.ColumnIndex)
            Else
                ' Any other value passes to UpdateColumnSelection as it is, and the column's
                ' colour is left unchanged.
                UpdateColumnSelection(PreviewGrid.Columns(GetDetailGrid().CurrentCell.ColumnIndex).Name, GetDetailGrid().Rows(0).Cells(GetDetailGrid().CurrentCell.ColumnIndex).Value, GetDetailGrid().CurrentCell.ColumnIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' True only when column 0 reads 1, 2, 3… on every row of a table with at least two rows. For
    ''' example 1,2,3 gives True; 1,3 gives False; a single row gives False.
    ''' </summary>
    Private Function IsSequentialIdTable(table As DataTable) As Boolean
        Try
            Dim i As Integer
            Dim expected As Integer = 0
            If table Is Nothing OrElse table.Columns.Count = 0 OrElse table.Rows.Count < 2 Then
                Return False
            End If
            If Not (Convert.ToInt32(table.Rows(0).ItemArray(0).ToString()) = 1) Then
                Return False
            End If
            For i = 0 To table.Rows.Count - 1
                ' Convert.ToInt16 throws past 32767, and non-numeric text throws too; the catch
                ' turns both into False, so tables longer than 32767 rows never qualify.
                If Convert.ToInt16(table.Rows(i).ItemArray(0).ToString()) = expected + 1 Then
                    expected += 1
                Else
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a grade for one column: 4 for an id-like column (mode 0 only), 1 when it is added to
    ''' ColumnsTable and ColumnListBox, 0 for a unique column or a null source, 2 when it is too
    ''' varied or too long and not unique, and 3 when it is rejected or an error occurs.
    ''' </summary>
    Private Function BuildColumnTable(columnName As String, mode As Integer, source As DataTable) As Integer
        Dim columnTable As DataTable
        Dim allUnique As Boolean = False
        Try
            Dim maxLength As Integer
            Dim values() As String
            Dim newRow As DataRow
            If source IsNot Nothing Then
                maxLength = 0
                columnTable = New DataTable()
                columnTable.Columns.Add(columnName)
                ' ToString turns DBNull into an empty string, so nulls and empty values count as
                ' one distinct value; matching is case-sensitive.
                values = source.AsEnumerable().Select(Function(row) row(columnName).ToString()).Distinct().ToArray()
                For Each value As Object In values
                    newRow = columnTable.NewRow()
                    newRow(0) = value
                    columnTable.Rows.Add(newRow)
                Next
                Dim sourceCount, distinctCount As Integer
                Dim longestValue As String
                ' Runs only in mode 0 while IsQueued is False. For example, 100 rows with 100
                ' distinct values mark the column unique and set IsQueued; with 40 distinct values
                ' the status becomes 1.
                If mode = 0 And Not AppUtilities.IsQueued Then
                    sourceCount = source.Rows.Count
                    distinctCount = columnTable.Rows.Count
                    If sourceCount = distinctCount Then
                        allUnique = True
                        AppUtilities.IsQueued = True
                    Else
                        _importStatus = 1
                        AppUtilities.IsQueued = False
                    End If
                    ' A source with no rows makes First throw, and the catch returns 3. A longest
                    ' value over 50 characters cancels uniqueness and sets status 2.
                    longestValue = values.OrderByDescending(Function(s) s.Length).First()
                    If Len(longestValue) > 50 Then
                        allUnique = False
                        AppUtilities.IsQueued = False
                        _importStatus = 2
                    End If
                End If
                ' A temporary Integer column computed from columnName is sorted so that the first
                ' view row supplies maxLength; the column is then removed so that only the values
                ' are merged.
                columnTable.Columns.Add(EnvironmentProbe.GetString(-353921514), GetType(Integer), EnvironmentProbe.GetString(-353921503) & columnName & EnvironmentProbe.GetString(-353918027))
                columnTable.DefaultView.Sort = EnvironmentProbe.GetString(-353921483)
                If columnTable.Rows.Count > 0 Then
                    maxLength = Convert.ToInt16(columnTable.DefaultView(0).Row.ItemArray(1))
                End If
                columnTable.Columns.Remove(EnvironmentProbe.GetString(-353921514))
                ' In mode 0, a sequential id table or the fixed column name returns 4 before any
                ' size checks.
                If mode = 0 AndAlso (IsSequentialIdTable(columnTable) OrElse columnName.ToUpper() = EnvironmentProbe.GetString(-353918937)) Then
                    Return 4
                End If
                ' More distinct values than DefaultWidth gives 0 if the column was marked unique,
                ' otherwise 2. Uniqueness is only ever set on the mode 0 path.
                If columnTable.Rows.Count > AppUtilities.DefaultWidth Then
                    If allUnique Then
                        Return 0
                    End If
                    Return 2
                End If
                ' With 2 to DefaultWidth distinct values and maxLength of 25 or less, the column
                ' is kept only if its name passes IsValidName and is at most 25 characters long.
                If columnTable.Rows.Count > 1 Then
                    If maxLength <= 25 Then
                        If Not IsValidName(columnName) OrElse columnName.Length > 25 Then
                            Return 3
                        End If
                        ColumnsTable.Merge(columnTable)
                        ColumnListBox.Items.Add(columnName)
                        Return 1
                    End If
                    If allUnique Then
                        Return 0
                    End If
                    Return 2
                End If
                ' Zero or one distinct value is rejected with 3.
                Return 3
            End If
            ' A null source returns the same 0 as a unique column.
            Return 0
        Catch ex As Exception
            ' Any failure, including an empty source or an unconvertible computed value, counts as
            ' rejected.
            Return 3
        End Try
    End Function

End Class
