' Loads a Word, PDF, RTF or plain-text document, or text handed over through
' AppUtilities.ExportBuffer, into NotesBox. It then splits the text into tokens, counts how often
' each token occurs, ignoring case, and binds those counts to HistoryGrid. The current search term
' lives in AppUtilities.Labels(10); SearchBox edits, grid refreshes and editor selections all
' write it, and the find, insert and replace handlers read it. _focusIndex holds the position of
' the last match and chains successive finds, and _insertPending makes repeated inserts step to
' the next match first. _isLoaded is cleared by a fresh load and set by edits, inserts and
' replacements.
Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region
#Region "macro & tools"
    ''' <summary>
    ''' IsVerified is raised before the modal MainForm17 opens, and the result is judged afterwards
    ''' from Labels(2) and Labels(3) rather than from the dialog result.
    ''' </summary>
    Private Sub OnLoginButtonClick(sender As Object, e As EventArgs) Handles ModeRadioOne.Click
        AppUtilities.IsVerified = True      ' passaggio di parametri
        Dim newForm As New MainForm17
        newForm.ShowDialog()
        '
        Dim fst As Boolean = (AppUtilities.Labels(2) <> String.Empty And AppUtilities.Labels(3) <> TITLE_COLOR & DEFAULT_LANGUAGE)
        If fst = True Then
            AppUtilities.IsVerified = True
            Call RefreshSearchTerm()
            Text = AppUtilities.Messages(1033)
            ' IsVerified was just set True, so this branch runs only if RefreshSearchTerm cleared
            ' it on its LastErrorCode 2112 retry path.
            If AppUtilities.IsVerified = False Then
                Text = AppUtilities.Messages(1240) & TITLE_COLOR & UCase(AppUtilities.Messages(324)) & TITLE_COLOR & UCase(AppUtilities.DomainName) & TITLE_COLOR
            Else
                Text = AppUtilities.Messages(1240) & TITLE_COLOR & UCase(AppUtilities.Messages(324)) & TITLE_COLOR & UCase(AppUtilities.DomainName) & DEFAULT_LANGUAGE & UCase(AppUtilities.Messages(979)) & TITLE_COLOR & AppUtilities.Labels(3) & TITLE_COLOR
            End If
        Else
            ' A failed check falls back to the second mode and checks ModeRadioTwo.
            AppUtilities.IsVerified = False
            ModeRadioTwo.Checked = True
            If AppUtilities.Labels(19) <> OBJ_COLOR & AppUtilities.Messages(1240) & ACTIVE_COLOR Then
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both fields take the spinner values before validation; a valid pair then triggers a full
    ''' refresh of the grid and search term.
    ''' </summary>
    Private Sub OnRangeValueChanged(sender As Object, e As EventArgs) Handles ResetButton.Click
        _baseLimit = Convert.ToInt32(Me.BottomInput.Value)
        _currentRow = Convert.ToInt32(Me.HeightInput.Value)
        ' Height must be strictly below bottom, e.g. height 50 with bottom 50 is rejected and the
        ' spinners return to 50 and 1.
        If Me.HeightInput.Value >= Me.BottomInput.Value Then
            MsgBox(ACTIVE_COLOR & AppUtilities.Messages(997))
            Me.BottomInput.Value = 50
            Me.HeightInput.Value = 1
        Else
            Call RefreshSearchTerm()
        End If
    End Sub
    ''' <summary>
    ''' Does nothing if LastErrorCode is already 2112; if LoadPageData produces 2112, the code is
    ''' cleared, the form switches to mode two and the data is loaded once more.
    ''' </summary>
    Private Sub RefreshSearchTerm()
        If AppUtilities.LastErrorCode = 2112 Then Exit Sub
        Call LoadPageData()
        If AppUtilities.LastErrorCode = 2112 Then
            AppUtilities.LastErrorCode = 0
            AppUtilities.IsVerified = False
            ModeRadioTwo.Checked = True
            ModeRadioOne.Checked = False
            Call LoadPageData()
        End If
        ' Needs HistoryGrid.CurrentCell to exist after loading; its value becomes the search term
        ' that SelectMatchingRows and the find handlers use.
        AppUtilities.Labels(10) = HistoryGrid.CurrentCell.Value.ToString
        Call SelectMatchingRows()

        Call LayoutOnResize(Me, New EventArgs)
    End Sub
    ''' <summary>
    ''' Exports the whole grid under the ALL_TAGS label, with no check for an empty grid, unlike
    ''' OnExportCountsClick.
    ''' </summary>
    Private Sub OnExportGridClick(sender As Object, e As EventArgs) Handles ApplyButton.Click
        Dim strVariable As String
        strVariable = ALL_TAGS
        AppUtilities.ExportGridToExcel(HistoryGrid, strVariable)    '   funzione esterna
    End Sub
    ''' <summary>
    ''' _rowIndex runs in step with the For Each, so it always equals the index of myRow; each
    ''' matching row is selected and made current, so the last match ends up as the current cell.
    ''' </summary>
    Private Sub SelectMatchingRows()
        Dim xRows As DataGridViewRowCollection
        xRows = HistoryGrid.Rows
        Dim myRow As DataGridViewRow
        _rowIndex = 0
        For Each myRow In xRows
            ' The stored search term is upper-cased before comparison with the tag cell.
            If myRow.Cells(TAG_COLUMN).Value = UCase(AppUtilities.Labels(10)) Then
                HistoryGrid.Rows(_rowIndex).Selected = True
                HistoryGrid.CurrentCell = HistoryGrid.Rows(_rowIndex).Cells(0)
            End If
            _rowIndex = _rowIndex + 1
        Next
    End Sub
#End Region
#Region "FILE"
    ''' <summary>
    ''' Text comes from a chosen file when ExportBuffer is empty, otherwise from the buffer; either
    ''' way it is tokenised, counted and bound to HistoryGrid.
    ''' </summary>
    Private Sub LoadDocumentAndCountWords(sender As Object, e As EventArgs) Handles DeleteButton.Click
        AppUtilities.IsTrialMode = False
        PrintButton.Enabled = False
        ImportButton.Enabled = False
        DisabledRadio.Checked = True
        Dim strText_fixed_length As String = String.Empty
        Dim strTotal_FILE_PATH As String
        Dim strVariable As String
        '
        If AppUtilities.ExportBuffer = String.Empty Then
            Dim OpenFileDialog1 As New OpenFileDialog()
            OpenFileDialog1.Filter = AppUtilities.Messages(228)
            OpenFileDialog1.Title = AppUtilities.Messages(1256)      ' TITOLO DELLA BARRA
            ' controlla ok su OPEN FILE e file non vuoto
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Or OpenFileDialog1.FileName = String.Empty Then Exit Sub
            If AppUtilities.CheckFileSizeLimitByPlan(OpenFileDialog1.FileName) = False Then Exit Sub
            '
            Dim FILETYPE As String = IO.Path.GetExtension(OpenFileDialog1.FileName)
            Cursor.Current = Cursors.WaitCursor
            ' ToUpper makes the extension test case-insensitive, e.g. "Report.DocX" yields
            ' ".DOCX".
            Dim FILETYPE_WORD As Boolean = (FILETYPE.ToUpper = ".DOCX") OrElse (FILETYPE.ToUpper = ".DOC")  ' x Word con ext. DOCX o DOC
            If FILETYPE_WORD = True Then
                Try      '                              word 
                    ' Syncfusion DocIO is tried first and the other extractor second; if both
                    ' throw, a message is shown and processing continues with empty text.
                    Dim document As New Syncfusion.DocIO.DLS.WordDocument(OpenFileDialog1.FileName) : strText_fixed_length = document.GetText() : document.Dispose()
                Catch
                    Try  '                              word
                        Dim newReader As New Code7248.word_reader.TextExtractor(OpenFileDialog1.FileName) : strText_fixed_length = newReader.ExtractText()
                    Catch
                        MessageBox.Show(AppUtilities.Messages(1308))
                    End Try
                End Try
            Else
                Dim FILETYPE_PDF As Boolean = (FILETYPE.ToUpper = ".PDF")    '    x PDF
                If FILETYPE_PDF = True Then  '   pdfFocus
                    Dim f As New SautinSoft.PdfFocus : f.Serial = AppUtilities.Messages(2662)
                    f.OpenPdf(OpenFileDialog1.FileName)
                    Try
                        ' A PDF with no pages or no extractable text stops the method; an
                        ' exception instead continues with empty text. Finally closes the PDF in
                        ' all three cases, including Exit Sub.
                        If f.PageCount > 0 Then
                            Dim strSource As String = f.ToText()
                            If strSource = String.Empty Then MsgBox(AppUtilities.Messages(1798)) : Exit Sub
                            strText_fixed_length = strSource
                        Else
                            MsgBox(AppUtilities.Messages(2391)) ' SE NON CI SONO DATI IN INPUT
                            Exit Sub
                        End If
                    Catch ex As Exception
                        strText_fixed_length = String.Empty
                        MessageBox.Show(ex.Message)
                    Finally
                        f.ClosePdf()
                    End Try
                Else
                    Dim FILETYPE_RTF As Boolean = (FILETYPE.ToUpper = ".RTF")
                    If FILETYPE_RTF = True Then
                        ' A RichTextBox converts the RTF markup to plain text through its Text
                        ' property.
                        Dim funReader As New System.Windows.Forms.RichTextBox()
                        Try
                            Dim strFileContent As String = System.IO.File.ReadAllText(OpenFileDialog1.FileName)
                            funReader.Rtf = strFileContent  ' il contenuto viene passato direttamente alla RichTextBox
                            strText_fixed_length = funReader.Text
                        Catch ex As Exception
                            strText_fixed_length = String.Empty
                            MessageBox.Show(ex.Message)
                        End Try
                    Else
                        Dim FILETYPE_TXT As Boolean = (FILETYPE.ToUpper = ".TXT")
                        If FILETYPE_TXT = True Then
                            ' Plain text is read in the system default ANSI encoding; any other
                            ' extension leaves the text empty.
                            Dim myReader As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                            strText_fixed_length = myReader.ReadToEnd
                        End If
                    End If
                End If
            End If
            NotesBox.Text = String.Empty
            FooterLabel.Width = 2000
            FooterLabel.Text = UCase(AppUtilities.Messages(463)) & DEFAULT_LANGUAGE & OpenFileDialog1.FileName
            FooterLabel.Refresh()
            Cursor.Current = Cursors.WaitCursor
            NotesBox.Text = strText_fixed_length
            NotesBox.Refresh()
            strTotal_FILE_PATH = Nothing
            Try
                ' Removes the last four characters, e.g. "C:\a\memo.txt" becomes "C:\a\memo",
                ' while "memo.docx" becomes "memo.d"; the stoplist suffix and extension are
                ' appended to that.
                Dim gsysWorkpath As String = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 4)
                Dim gsysStoplistO As String = gsysWorkpath & FILE_STOPLIST & FILETYPE_STOPLIST
                AppUtilities.DeleteFileIfExists(gsysStoplistO) : strTotal_FILE_PATH = gsysStoplistO
                ' Lines are read from the original file, not from the extracted text, and those
                ' starting with heartmark are dropped; the query runs lazily when WriteAllLines
                ' enumerates it, so read errors land in this Catch.
                Dim strContent = From line In System.IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                                 Where Not (line.StartsWith(heartmark))
                System.IO.File.WriteAllLines(strTotal_FILE_PATH, strContent, System.Text.Encoding.UTF8)
            Catch ex As System.Exception : MessageBox.Show(AppUtilities.Messages(487) & ex.Message)
            End Try
            _rowIndex = 1
            strVariable = strText_fixed_length
        Else : strVariable = AppUtilities.ExportBuffer
        End If
        _isLoaded = False
        Dim CONTA_SAMPLE As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String)())
        Dim separator = String.Empty
        ' Split with a char array breaks on each character separately, not on the sequence. For
        ' example, "alpha<Tab>beta<CR><LF>gamma" gives alpha, beta, gamma, and RemoveEmptyEntries
        ' discards the empty piece between CR and LF. Spaces are not separators, so a token is a
        ' whole line or tab cell.
        If AppUtilities.IsResizing = False Then
            separator = vbCrLf & vbTab
        Else
            separator = vbLf & vbTab
        End If
        ' Comment lines are stripped only when the whole text begins with heartmark; otherwise
        ' they are counted as tokens.
        If strVariable.StartsWith(heartmark) = True Then
            Dim strTextForVariables = StripCommentLines(strVariable)
            _itemNames = strTextForVariables.Split(separator.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        Else
            _itemNames = strVariable.Split(separator.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        End If
        ' The comparer makes "Alpha" and "ALPHA" one entry, and the key keeps the spelling seen
        ' first.
        Dim dic_FREQ_KWDS As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Dim wordIndex As Long
        ' One Try wraps the loop, so an exception stops counting but keeps the counts gathered so
        ' far.
        Try   '  così il dictionary ha già tutte le kwds 
            For wordIndex = 0 To _itemNames.Length - 1
                Dim word As String = _itemNames(wordIndex)
                word = Replace(word, Chr(147), String.Empty)
                ' Tokens of zero or one character after the removal are not counted.
                If Len(word) > 1 Then
                    Dim wordCount As Integer = 0
                    ' TryGetValue leaves wordCount at 0 for a new key, so the first "beta" stores
                    ' 1 and the second stores 2.
                    dic_FREQ_KWDS.TryGetValue(word, wordCount)
                    dic_FREQ_KWDS(word) = wordCount + 1
                End If
            Next
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim dt As New System.Data.DataTable("dt_SELECT_KEYWORD")
        dt.Columns.Add(TAG_COLUMN, GetType(String))
        dt.Columns.Add(ITEM_COLUMN, GetType(Integer))
        ' Indexes 0 to 50 exist, but sampleCount caps the filled slots at 50 keys longer than 15
        ' characters.
        Dim TAB_random_Samples_Names(50) As String
        Dim sampleCount As Short = 0
        Dim keyText As String
        For Each kvp In dic_FREQ_KWDS
            keyText = kvp.Key.ToString
            If keyText.Length > 15 And sampleCount < 50 Then
                TAB_random_Samples_Names(sampleCount) = keyText
                sampleCount += 1
            End If
            Dim frequency As Integer = kvp.Value
            ' Keys whose first eight characters, upper-cased, equal STAMPFORWORDCLOUDS are kept
            ' out of the table but can still be sampled above.
            If UCase(Microsoft.VisualBasic.Left(keyText, 8)) <> STAMPFORWORDCLOUDS Then
                Dim newRow As DataRow = dt.NewRow()
                newRow(TAG_COLUMN) = keyText
                newRow(ITEM_COLUMN) = frequency
                dt.Rows.Add(newRow)
            End If
        Next
        ' The data source is detached before Rows.Clear, because clearing rows of a data-bound
        ' grid raises an exception.
        HistoryGrid.DataSource = Nothing
        HistoryGrid.Rows.Clear()
        HistoryGrid.DataSource = dt
        HistoryGrid.Refresh()
        dt.Dispose()
        ' Columns share 95% of the grid width, e.g. a 400-pixel grid gives 320 and 60.
        HistoryGrid.Columns(0).Width = HistoryGrid.Width * 80 / 100
        HistoryGrid.Columns(1).Width = HistoryGrid.Width * 15 / 100
        HistoryGrid.Columns(0).Width = HistoryGrid.Width * 80 / 100
        HistoryGrid.Columns(1).Width = HistoryGrid.Width * 15 / 100
        HistoryGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        HistoryGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        HistoryGrid.Columns(0).ReadOnly = True
        HistoryGrid.Columns(1).ReadOnly = True
        HistoryGrid.Columns(0).HeaderCell.Value = UCase(DisabledRadio.Text)
        HistoryGrid.Columns(1).HeaderCell.Value = ITEM_COLUMN_NAME
        HistoryGrid.Cursor = Cursors.Hand
        Cursor.Current = Cursors.Default
        AppUtilities.IsTrialMode = True
        ' A consumed buffer is cleared so the next click opens a file, and its text is shown in
        ' the editor.
        If AppUtilities.ExportBuffer <> String.Empty Then
            AppUtilities.ExportBuffer = Nothing : NotesBox.Text = strVariable : NotesBox.Refresh()
        End If
        PrintButton.Enabled = True : Call LayoutOnResize(Me, New EventArgs)
    End Sub
    ''' <summary>
    ''' Picks the line break from the first 2000 characters: CRLF, else LF, else CR, which also
    ''' covers single-line text. Lines starting with heartmark are dropped, the rest are rejoined
    ''' with Environment.NewLine, and trailing whitespace is trimmed, e.g. heartmark line, "b", "c"
    ''' becomes "b" and "c".
    ''' </summary>
    Public Function StripCommentLines(ByVal fill As String) As String
        Dim strFirstChars As String = Microsoft.VisualBasic.Left(fill, 2000)
        ' distingue \r\n in WINDOWS da \n in LINUX
        Dim lineSplitter As String()
        If strFirstChars.Contains(vbCrLf) Then                          '  Windows file
            lineSplitter = fill.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Else : If strFirstChars.Contains(vbLf) Then                      '  Unix  file
                lineSplitter = fill.Split(New String() {vbLf}, StringSplitOptions.None)
            Else                                                          '  solo vbCr oppure una sola riga
                lineSplitter = fill.Split(New String() {vbCr}, StringSplitOptions.None)
            End If
        End If
        Dim sb As New System.Text.StringBuilder()
        For Each line As String In lineSplitter
            If Not line.StartsWith(heartmark) Then    '   rimuove le righe commentate
                sb.AppendLine(line)
            End If
        Next
        Return sb.ToString().TrimEnd()
    End Function
    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles RefreshButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unlike OnExportGridClick, an empty grid exits without exporting.
    ''' </summary>
    Private Sub OnExportCountsClick(sender As Object, e As EventArgs) Handles ExportButton.Click
        Dim strVariable As String
        If HistoryGrid.RowCount < 1 Then Exit Sub
        strVariable = ALL_TAGS
        AppUtilities.ExportGridToExcel(HistoryGrid, strVariable)    '  funzione esterna
    End Sub

#End Region
#Region "SEARCH REPLACE"
    ''' <summary>
    ''' Always matches case, whatever AutoSaveCheck says; Find selects the hit and ScrollToCaret
    ''' brings it into view.
    ''' </summary>
    Private Sub OnFindNextClick(sender As Object, e As EventArgs) Handles DownButton.Click   '   cerca la prossima parola nel testo
        ' Find returns -1 when nothing is found, so the next search starts again from position 0.
        _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.MatchCase)
        NotesBox.Focus() : NotesBox.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Clearing _insertPending makes the next insert overwrite this match instead of first jumping
    ''' ahead.
    ''' </summary>
    Private Sub OnFindButtonClick(sender As Object, e As EventArgs) Handles FindButton.Click
        _insertPending = False
        If HistoryGrid.RowCount < 1 Then Exit Sub      ' 1 rigo  almeno
        If SearchBox.Text = String.Empty Then Exit Sub      '  nessuna stringa da cercare
        ' After an earlier hit, the click continues from there, so repeated clicks walk through
        ' the occurrences.
        If _focusIndex > -1 Then Call FindNextMatch(Me, New EventArgs) : Exit Sub
        _focusIndex = -1
        If AutoSaveCheck.Checked = True Then
            ' Checked means case-sensitive; unchecked means whole-word matching without MatchCase,
            ' which is case-insensitive.
            _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.MatchCase)
        Else : _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.WholeWord)
        End If
        ' _focusIndex stays -1 on a miss, so the next click starts again from the top.
        If _focusIndex < 0 Then MsgBox(AppUtilities.Messages(2226)) : Exit Sub    ' ATTENZIONE STRINGA NON TROVATA
        Try
            NotesBox.Focus() : NotesBox.ScrollToCaret()
        Catch Ex As System.Exception : MessageBox.Show(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shares the option choice of OnFindButtonClick but starts after the previous hit; with no
    ''' further hit, _focusIndex becomes -1, so the next Find click restarts from position 0.
    ''' </summary>
    Private Sub FindNextMatch(sender As Object, e As EventArgs)
        If HistoryGrid.RowCount < 1 Then Exit Sub
        If SearchBox.Text = String.Empty Then Exit Sub
        If AutoSaveCheck.Checked = True Then
            _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.MatchCase)
        Else : _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.WholeWord)
        End If
        If _focusIndex < 0 Then MsgBox(AppUtilities.Messages(2226)) : Exit Sub   ' ATTENZIONE STRINGA NON TROVATA
        Try
            NotesBox.Focus()
            NotesBox.ScrollToCaret()
        Catch Ex As System.Exception : MessageBox.Show(Ex.Message)
        End Try
    End Sub
    Private Sub OnInsertSelectedClick(sender As Object, e As EventArgs) Handles AddButton.Click
        If HistoryGrid.RowCount < 1 Then Exit Sub
        Dim str_mvfgIndicationMoving As String
        ' Codes 1 to 4 choose the type wording for the warning; any other code leaves the string
        ' Nothing, which concatenates as empty.
        Select Case AppUtilities.FileTypeCode
            Case 1
                str_mvfgIndicationMoving = AppUtilities.Messages(437)
            Case 2
                str_mvfgIndicationMoving = AppUtilities.Messages(1107)
            Case 3
                str_mvfgIndicationMoving = AppUtilities.Messages(1199)
            Case 4
                str_mvfgIndicationMoving = AppUtilities.Messages(2427)
        End Select
        If FilterBox.Text = String.Empty Then
            MsgBox(AppUtilities.Messages(1702) & ToolStripLabelReplaceIn.Text & AppUtilities.Messages(324) & str_mvfgIndicationMoving) : Exit Sub
        End If
        ' Only a second or later insert without a Find in between advances to the next match; the
        ' first one overwrites the selection left by Find.
        If _insertPending = True Then Call FindNextMatch(Me, New EventArgs)
        ' Replaces the current selection, or inserts at the caret when nothing is selected.
        NotesBox.SelectedText = FilterBox.Text
        _isLoaded = True : _insertPending = True
    End Sub
    ''' <summary>
    ''' Replaces every occurrence at once with the trimmed search and replacement strings.
    ''' </summary>
    Private Sub OnReplaceClick(sender As Object, e As EventArgs) Handles RemoveButton.Click
        If HistoryGrid.RowCount < 1 Then Exit Sub
        Dim str_mvfgIndicationMoving As String
        Select Case AppUtilities.FileTypeCode
            Case 1
                str_mvfgIndicationMoving = AppUtilities.Messages(437)
            Case 2
                str_mvfgIndicationMoving = AppUtilities.Messages(1107)
            Case 3
                str_mvfgIndicationMoving = AppUtilities.Messages(1199)
            Case 4
                str_mvfgIndicationMoving = AppUtilities.Messages(2427)
        End Select
        If FilterBox.Text = String.Empty Then
            MsgBox(AppUtilities.Messages(1702) & ToolStripLabelReplaceIn.Text & AppUtilities.Messages(324) & str_mvfgIndicationMoving) : Exit Sub
        End If
        If SearchBox.Text = String.Empty Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' Count -1 means no limit. For example, with "Cat cat" and "cat" to "dog", binary
        ' comparison gives "Cat dog" and text comparison gives "dog dog".
        If AutoSaveCheck.Checked = True Then   ' sostituisce tutte le stringhe uguali trovate in TEXT
            NotesBox.Text = Replace(NotesBox.Text, Trim(SearchBox.Text), Trim(FilterBox.Text), 1, -1, vbBinaryCompare)
        Else : NotesBox.Text = Replace(NotesBox.Text, Trim(SearchBox.Text), Trim(FilterBox.Text), 1, -1, vbTextCompare)
        End If
        _isLoaded = True
        Cursor.Current = Cursors.Default
        MsgBox(AppUtilities.Messages(1709))
    End Sub
    ''' <summary>
    ''' All find handlers read Labels(10) rather than SearchBox, so this keeps the two in step.
    ''' </summary>
    Private Sub OnSearchTextChanged(sender As Object, e As EventArgs) Handles SearchBox.TextChanged
        AppUtilities.Labels(10) = SearchBox.Text
    End Sub
    Private Sub OnResultsChanged(sender As Object, e As EventArgs)
        Dim iNumberOfRows As Integer = HistoryGrid.RowCount
    End Sub
    ''' <summary>
    ''' SearchBox is set first so its TextChanged handler updates Labels(10) before Find uses it;
    ''' `And` evaluates SelectedText even when the mode is off.
    ''' </summary>
    Private Sub OnEditorSelectionChanged(sender As Object, e As EventArgs) Handles NotesBox.SelectionChanged
        If AppUtilities.IsAdvanced = True And NotesBox.SelectedText <> String.Empty Then
            SearchBox.Text = Trim(NotesBox.SelectedText) : SearchBox.Refresh()
            _focusIndex = NotesBox.Find(AppUtilities.Labels(10), _focusIndex + 1, RichTextBoxFinds.MatchCase)  '   cerca la prossima parola
        End If
    End Sub
    ''' <summary>
    ''' Only in advanced mode does typing mark the text as changed.
    ''' </summary>
    Private Sub OnEditorTextChanged(sender As Object, e As EventArgs) Handles NotesBox.TextChanged
        If AppUtilities.IsAdvanced = True Then _isLoaded = True
    End Sub
    ''' <summary>
    ''' The RichTextBox Text property uses bare LF line breaks, so they become CRLF before saving,
    ''' e.g. "a" LF "b" is written as "a" CRLF "b", UTF-8 encoded.
    ''' </summary>
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles PurgeButton.Click
        If NotesBox.Text = String.Empty Then Exit Sub
        Dim sfd As New SaveFileDialog : sfd.FileName = OUTPUT_NEW_MEMO : sfd.Filter = AppUtilities.Messages(233) : sfd.Title = TXTFILE_SAVING
        Dim ThisText As String : ThisText = NotesBox.Text : ThisText = ThisText.Replace(vbLf, vbCrLf)
        Try
            If sfd.ShowDialog() = DialogResult.OK Then
                System.IO.File.WriteAllText(sfd.FileName, ThisText, System.Text.Encoding.UTF8) : MsgBox(AppUtilities.Messages(1709))
            End If
        Catch ex As System.Exception : MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "KWD_select"
    ''' <summary>
    ''' Needs text in the editor; the table is filled by LoadFileIntoTable, and a False result
    ''' restores the cursor and leaves the grid untouched.
    ''' </summary>
    Private Sub OnLoadTableClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        If NotesBox.Text = String.Empty Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim dt As New System.Data.DataTable() : Dim retValue As Boolean = AppUtilities.LoadFileIntoTable(dt)
        If retValue = False Then Cursor.Current = Cursors.Default : Exit Sub
        ' Detaching before clearing follows the same rule as the load above; only column 0 is then
        ' styled and made read-only, and ImportButton is enabled once the table is shown.
        HistoryGrid.DataSource = Nothing : HistoryGrid.Rows.Clear() : HistoryGrid.DataSource = dt : HistoryGrid.Refresh() : dt.Dispose()
        HistoryGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        HistoryGrid.Columns(0).ReadOnly = True : HistoryGrid.Columns(0).HeaderCell.Value = TAGHEADER_LABEL : HistoryGrid.Cursor = Cursors.Hand
        Cursor.Current = Cursors.Default : ImportButton.Enabled = True
    End Sub
#End Region
End Class
