' Builds word statistics from the words in _itemNames and writes grid entries back into the
' NotesBox text. Changing EnabledRadio routes to one of two fill routines, which both rebuild
' HistoryGrid from a fresh two-column DataTable with the same layout. The n-gram routine slides a
' window of DepthInput words and lists groups seen at least three times. The other routine counts
' single words without regard to case. ApplyReplacements reads column 0 of whatever table
' HistoryGrid is bound to and rewrites matching phrases in the RTF, and ExportConcordance writes
' the regex matches around the selected grid word to a text file the user picks. The fill and
' export routines run only while AppUtilities.IsTrialMode is True, and both fill routines set it
' to True when they finish.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on ImportButton.Click in two passes: the first pass builds one replacement string per
    ''' grid row, and the second rewrites NotesBox's RTF row by row using those strings.
    ''' </summary>
    Private Sub ApplyReplacements(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportButton.Click
        Dim replacements() As String
        Dim wordTable As New DataTable
        ' The table comes from whichever fill routine last bound HistoryGrid, so column 0 holds
        ' either single words or separator-joined n-grams; zero rows ends the handler with nothing
        ' changed.
        wordTable = TryCast(HistoryGrid().DataSource, DataTable)
        If wordTable.Rows.Count < 1 Then Exit Sub
        Dim sourceText, searchText As String
        Dim answer As Short
        Dim cancelled As Boolean

        answer = MsgBox(AppUtilities.Messages(294) + EnvironmentProbe.dgh(-354119769), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        ' Answering No jumps to Finished, so neither pass runs.
        cancelled = answer = vbNo : If cancelled Then GoTo Finished

        Try
            ' The upper bound Rows.Count gives one slot more than there are rows; slot i always
            ' pairs with row i in the second loop.
            ReDim replacements(wordTable.Rows.Count)
            'then replace el. of array
            For _rowIndex = 0 To wordTable.Rows.Count - 1
                sourceText = wordTable.Rows(_rowIndex)(0)
                ' Every occurrence of the marker string is swapped for another string before the
                ' separator handling below.
                Dim hasMarker As Boolean = InStr(1, sourceText, EnvironmentProbe.dgh(-354095969), CompareMethod.Binary) > 0
                If hasMarker Then sourceText = Replace(sourceText, EnvironmentProbe.dgh(-354095969), EnvironmentProbe.dgh(-353955193))
                Dim stillHasMarker As Boolean = InStr(1, sourceText, EnvironmentProbe.dgh(-354095969), CompareMethod.Binary) > 0
                ' The marker is looked up again after the swap, and the result picks the branch:
                ' if it is still present, one more replacement runs before the separator is
                ' replaced.
                If stillHasMarker Then
                    replacements(_rowIndex) = Replace(sourceText, EnvironmentProbe.dgh(-353955192), EnvironmentProbe.dgh(-354029368))
                    replacements(_rowIndex) = Replace(replacements(_rowIndex), EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354029368))
                Else
                    ' dgh(-354032587) is the same separator FillNGramGrid puts between n-gram
                    ' words; here it is turned into dgh(-354029368).
                    replacements(_rowIndex) = Replace(sourceText, EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354029368))
                End If
                replacements(_rowIndex) = Replace(replacements(_rowIndex), EnvironmentProbe.dgh(-353955182), EnvironmentProbe.dgh(-354029368))
                ' Mid from 1 for the full length returns the whole string, so this only pads the
                ' result with the separator on both ends.
                replacements(_rowIndex) = EnvironmentProbe.dgh(-354032587) + Mid(replacements(_rowIndex), 1, Len(replacements(_rowIndex))) + EnvironmentProbe.dgh(-354032587)
            Next _rowIndex
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            For _rowIndex = 0 To wordTable.Rows.Count - 1
                ' For row text T, separator S and built text T2, the search is S+T+S and the
                ' replacement is S+T2+S, so only occurrences bounded by the separator change.
                searchText = EnvironmentProbe.dgh(-354032587) & wordTable.Rows(_rowIndex)(0) & EnvironmentProbe.dgh(-354032587)
                ' A checked AutoSaveCheck keeps the default binary (case-sensitive) comparison;
                ' otherwise CompareMethod.Text matches without regard to case.
                If AutoSaveCheck().Checked = True Then
                    NotesBox().Rtf = Replace(NotesBox().Rtf, searchText, replacements(_rowIndex))
                Else
                    NotesBox().Rtf = Replace(NotesBox().Rtf, searchText, replacements(_rowIndex), , , CompareMethod.Text)
                End If
            Next _rowIndex
            ' _isLoaded becomes True only after every row has been applied without an exception.
            _isLoaded = True
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(AppUtilities.Messages(1709))
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
Finished:

    End Sub

    Private Sub ShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        ' Clicking CloseButton shows a help topic through AppUtilities.ShowHelpTopic, with this
        ' form passed in.
        AppUtilities.ShowHelpTopic(EnvironmentProbe.dgh(-353955173), Me)

    End Sub

    ''' <summary>
    ''' Counts every run of DepthInput consecutive words in _itemNames and binds the groups that
    ''' occur three or more times to HistoryGrid.
    ''' </summary>
    Private Sub FillNGramGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim isEmpty As Boolean
        ' Nothing happens unless IsTrialMode is True and NotesBox holds text.
        If AppUtilities.IsTrialMode = False Then Exit Sub
        isEmpty = NotesBox().Text = String.Empty
        If isEmpty Then Exit Sub
        ' get start wordgroup
        Dim groupSize As Short
        ' Only sizes 2 through 5 have a branch below that builds a group.
        groupSize = Convert.ToInt16(DepthInput().Value)
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim wordGroup() As String
        ' Array keys use reference equality by default, which would make every window a new key;
        ' the comparer passed here decides when two word groups count as one key.
        Dim groupCounts As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String)())
        ' The last start index leaves room for a full window; for example, 10 words and size 3
        ' give indices 0 to 7, so 8 windows, the last covering words 7, 8 and 9.
        For wordIndex As Integer = 0 To _itemNames.Length - groupSize
            Dim isBigram As Boolean
            '* 2 for bigrams, 3 for trigrams, 4 for n- grams etc.
            isBigram = groupSize = 2 : If isBigram Then
                wordGroup = {_itemNames(wordIndex), _itemNames(wordIndex + 1)}
            Else
                Dim isTrigram As Boolean
                isTrigram = groupSize = 3 : If isTrigram Then
                    wordGroup = {_itemNames(wordIndex), _itemNames(wordIndex + 1), _itemNames(wordIndex + 2)}
                Else
                    Dim isFourGram As Boolean
                    isFourGram = groupSize = 4 : If isFourGram Then
                        wordGroup = {_itemNames(wordIndex), _itemNames(wordIndex + 1), _itemNames(wordIndex + 2), _itemNames(wordIndex + 3)}
                    Else
                        Dim isFiveGram As Boolean
                        isFiveGram = groupSize = 5 : If isFiveGram Then
                            wordGroup = {_itemNames(wordIndex), _itemNames(wordIndex + 1), _itemNames(wordIndex + 2), _itemNames(wordIndex + 3), _itemNames(wordIndex + 4)}
                        End If
                    End If
                End If
            End If
            Dim currentCount As Integer = 0
            ' TryGetValue leaves 0 for an unseen group, so a new group is stored as 1 and a
            ' repeated group is increased by one.
            groupCounts.TryGetValue(wordGroup, currentCount)
            groupCounts(wordGroup) = currentCount + 1
        Next wordIndex

        'update the grid
        Dim resultTable As New DataTable(EnvironmentProbe.dgh(-353944889))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-353955147), GetType(String))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354118817), GetType(Int32))
        Dim newRow As DataRow

        For Each entry As KeyValuePair(Of String(), Integer) In groupCounts
            Dim isFrequent As Boolean
            ' The threshold is applied only here; the word-frequency grid lists every word.
            isFrequent = entry.Value >= 3 : If isFrequent Then
                newRow = resultTable.NewRow
                Dim pairGroup As Boolean
                pairGroup = groupSize = 2 : If pairGroup Then
                    ' The words are joined with the same separator that ApplyReplacements later
                    ' pads and replaces.
                    newRow(EnvironmentProbe.dgh(-353955147)) = entry.Key(0) + EnvironmentProbe.dgh(-354032587) + entry.Key(1)
                Else
                    Dim tripleGroup As Boolean
                    tripleGroup = groupSize = 3 : If tripleGroup Then
                        newRow(EnvironmentProbe.dgh(-353955147)) = entry.Key(0) + EnvironmentProbe.dgh(-354032587) + entry.Key(1) + EnvironmentProbe.dgh(-354032587) + entry.Key(2)
                    Else
                        Dim fourGroup As Boolean
                        fourGroup = groupSize = 4 : If fourGroup Then
                            newRow(EnvironmentProbe.dgh(-353955147)) = entry.Key(0) + EnvironmentProbe.dgh(-354032587) + entry.Key(1) + EnvironmentProbe.dgh(-354032587) + entry.Key(2) + EnvironmentProbe.dgh(-354032587) + entry.Key(3)
                        Else
                            Dim fiveGroup As Boolean
                            fiveGroup = groupSize = 5 : If fiveGroup Then
                                newRow(EnvironmentProbe.dgh(-353955147)) = entry.Key(0) + EnvironmentProbe.dgh(-354032587) + entry.Key(1) + EnvironmentProbe.dgh(-354032587) + entry.Key(2) + EnvironmentProbe.dgh(-354032587) + entry.Key(3) + EnvironmentProbe.dgh(-354032587) + entry.Key(4)
                            End If
                        End If
                    End If
                End If
                newRow(EnvironmentProbe.dgh(-354118817)) = entry.Value
                resultTable.Rows.Add(newRow)
            End If
        Next entry
        ' DataGridView rejects Rows.Clear while it is data-bound, so the source is detached first
        ' and the new table is attached afterward.
        HistoryGrid().DataSource = Nothing
        HistoryGrid().Rows.Clear()
        HistoryGrid().DataSource = resultTable
        HistoryGrid().Refresh()

        resultTable.Dispose()

        ' Column 0 takes 80% and column 1 takes 15% of the grid width; a 500-pixel grid gives 400
        ' and 75, and the Double result is rounded on assignment under Option Strict Off.
        HistoryGrid().Columns(0).Width = HistoryGrid().Width * 80 / 100
        HistoryGrid().Columns(1).Width = HistoryGrid().Width * 15 / 100

        HistoryGrid().Columns(0).Width = HistoryGrid().Width * 80 / 100
        HistoryGrid().Columns(1).Width = HistoryGrid().Width * 15 / 100
        HistoryGrid().Columns(0).ReadOnly = True
        HistoryGrid().Columns(1).ReadOnly = True

        HistoryGrid().Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        HistoryGrid().Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight

        ' The header of the group column is the radio button's label in upper case.
        HistoryGrid().Columns(0).HeaderCell.Value = UCase(EnabledRadio().Text)

        HistoryGrid().Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-354084187)
        HistoryGrid().Cursor = System.Windows.Forms.Cursors.Hand

        ' Sets the flag back to True and restores the normal cursor once the grid is laid out.
        AppUtilities.IsTrialMode = True : Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked, so the
    ''' Checked state decides between the n-gram grid and the single-word grid.
    ''' </summary>
    Private Sub RefreshResults(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnabledRadio.CheckedChanged

        If EnabledRadio().Checked = True Then
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            FillNGramGrid(Me, New System.EventArgs()) : Windows.Forms.Cursor.Current = Cursors.Default
        Else
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            FillWordFrequencyGrid(Me, New System.EventArgs()) : Windows.Forms.Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Counts each word of _itemNames and binds every distinct word, with its count, to
    ''' HistoryGrid.
    ''' </summary>
    Private Sub FillWordFrequencyGrid(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim isEmpty As Boolean
        If AppUtilities.IsTrialMode = False Then Exit Sub
        isEmpty = NotesBox().Text = String.Empty
        If isEmpty Then Exit Sub

        Dim wordCounts As Dictionary(Of String, Integer)
        ' OrdinalIgnoreCase makes "The" and "the" share one entry; the key keeps whichever
        ' spelling was seen first.
        wordCounts = New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Try

            For wordIndex As Long = 0 To _itemNames.Length - 1

                Dim word As String = _itemNames(wordIndex)

                ' fai la table case-insensitive
                Dim currentCount As Integer = 0
                wordCounts.TryGetValue(word, currentCount)
                wordCounts(word) = currentCount + 1

            Next wordIndex

        Catch ex As Exception
            ' If counting fails, the message is shown and the grid is still built from the words
            ' counted so far.
            Windows.Forms.MessageBox.Show(ex.Message)

        End Try

        'update the grid
        Dim resultTable As New DataTable(EnvironmentProbe.dgh(-353954896))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-353955007), GetType(String))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-353954988), GetType(Int32))
        Dim newRow As DataRow

        ' Every distinct word gets a row; there is no minimum count here.
        For Each item As KeyValuePair(Of String, Integer) In wordCounts
            Dim tk_word As String = item.Key.ToString
            Dim tk_freq As Integer = item.Value
            newRow = resultTable.NewRow
            newRow(EnvironmentProbe.dgh(-353955007)) = tk_word
            newRow(EnvironmentProbe.dgh(-353954988)) = tk_freq
            resultTable.Rows.Add(newRow)
        Next item

        ' The grid is detached before clearing, in the same rebuild order as the n-gram grid.
        HistoryGrid().DataSource = Nothing
        HistoryGrid().Rows.Clear()
        HistoryGrid().DataSource = resultTable
        HistoryGrid().Refresh()

        resultTable.Dispose()

        HistoryGrid().Columns(0).Width = HistoryGrid().Width * 80 / 100
        HistoryGrid().Columns(1).Width = HistoryGrid().Width * 15 / 100

        HistoryGrid().Columns(0).Width = HistoryGrid().Width * 80 / 100
        HistoryGrid().Columns(1).Width = HistoryGrid().Width * 15 / 100
        HistoryGrid().Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        HistoryGrid().Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        HistoryGrid().Columns(0).ReadOnly = True
        HistoryGrid().Columns(1).ReadOnly = True
        ' The header of the word column comes from DisabledRadio's label instead of
        ' EnabledRadio's.
        HistoryGrid().Columns(0).HeaderCell.Value = UCase(DisabledRadio().Text)

        HistoryGrid().Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-354084187)


        HistoryGrid().Cursor = System.Windows.Forms.Cursors.Hand

        AppUtilities.IsTrialMode = True : Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Exports a concordance for the word selected in the single-word grid; it needs IsTrialMode
    ''' True and non-empty NotesBox text, and in n-gram mode it only shows a message.
    ''' </summary>
    Private Sub ExportConcordance(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        Dim wordCount, position, contextBefore, contextAfter As Integer
        Dim textContent As String
        Dim lineText As String
        Dim lines() As String
        Dim writer As StreamWriter
        Dim saveDialog As SaveFileDialog

        If AppUtilities.IsTrialMode = True And NotesBox().Text <> String.Empty Then

            Dim isWordList As Boolean
            ' save the concordance to a text file
            isWordList = EnabledRadio().Checked = False : If isWordList Then
                Dim selectedWord As String
                ' The word comes from column 0 of the current row; an empty cell shows a message
                ' and stops the export.
                selectedWord = HistoryGrid().CurrentRow.Cells(0).Value.ToString
                Dim noSelection As Boolean
                noSelection = selectedWord = String.Empty : If noSelection Then
                    MsgBox(EnvironmentProbe.dgh(-353955142))
                    Exit Sub
                End If

                textContent = NotesBox().Text
                ' LimitInput sets the context before the word and TimeoutInput sets the context
                ' after it; each value from 0 to 10 selects a fixed pattern piece, and 0 and 1
                ' share the same prefix.
                contextBefore = Convert.ToInt32(LimitInput().Value)
                contextAfter = Convert.ToInt32(TimeoutInput().Value)

                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The default file name is the word plus a fixed suffix, and it is reused in the
                ' file's header line.
                _defaultFileName = selectedWord + EnvironmentProbe.dgh(-353955235)
                saveDialog = New SaveFileDialog()
                saveDialog.FileName = _defaultFileName
                saveDialog.Filter = EnvironmentProbe.dgh(-354109448)
                saveDialog.Title = EnvironmentProbe.dgh(-354109545)
                saveDialog.InitialDirectory = AppUtilities.DataFolderPath

                Dim notSaved As Boolean
                ' The export stops if the dialog is cancelled or if it returns an empty file name.
                notSaved = saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty : If notSaved Then Exit Sub

                Dim prefixPattern As String = Nothing
                Dim suffixPattern As String = Nothing
                Select Case contextBefore
                    Case 0 : prefixPattern = EnvironmentProbe.dgh(-353955213)
                    Case 1 : prefixPattern = EnvironmentProbe.dgh(-353955213)
                    Case 2 : prefixPattern = EnvironmentProbe.dgh(-353955290)
                    Case 3 : prefixPattern = EnvironmentProbe.dgh(-353954359)
                    Case 4 : prefixPattern = EnvironmentProbe.dgh(-353954308)
                    Case 5 : prefixPattern = EnvironmentProbe.dgh(-353954393)
                    Case 6 : prefixPattern = EnvironmentProbe.dgh(-353954486)
                    Case 7 : prefixPattern = EnvironmentProbe.dgh(-353954435)
                    Case 8 : prefixPattern = EnvironmentProbe.dgh(-353954528)
                    Case 9 : prefixPattern = EnvironmentProbe.dgh(-353954613)
                    Case 10 : prefixPattern = EnvironmentProbe.dgh(-353954562)
                End Select
                Select Case contextAfter
                    Case 0 : suffixPattern = EnvironmentProbe.dgh(-353954654)
                    Case 1 : suffixPattern = EnvironmentProbe.dgh(-353954731)
                    Case 2 : suffixPattern = EnvironmentProbe.dgh(-353954696)
                    Case 3 : suffixPattern = EnvironmentProbe.dgh(-353954781)
                    Case 4 : suffixPattern = EnvironmentProbe.dgh(-353953834)
                    Case 5 : suffixPattern = EnvironmentProbe.dgh(-353953799)
                    Case 6 : suffixPattern = EnvironmentProbe.dgh(-353953876)
                    Case 7 : suffixPattern = EnvironmentProbe.dgh(-353953961)
                    Case 8 : suffixPattern = EnvironmentProbe.dgh(-353953926)
                    Case 9 : suffixPattern = EnvironmentProbe.dgh(-353954003)
                    Case 10 : suffixPattern = EnvironmentProbe.dgh(-353954096)
                End Select
                prefixPattern = prefixPattern + EnvironmentProbe.dgh(-353954172)
                ' The pattern places the selected word between two fixed pieces, with the before
                ' and after context pieces outside them; Regex.Matches then scans the plain
                ' NotesBox text, not the RTF.
                Dim pattern As String = prefixPattern + EnvironmentProbe.dgh(-354067317) + selectedWord + EnvironmentProbe.dgh(-354033111) + suffixPattern
                Dim matchList As MatchCollection = Regex.Matches(textContent, pattern)
                wordCount = HistoryGrid().CurrentRow.Cells(1).Value
                ' The array is sized from the word's count in column 1 plus a third of it; a count
                ' of 9 gives 9 + 3 = 12, and ReDim lines(12) makes 13 slots, filled one per match
                ' through _rowIndex.
                wordCount = wordCount + Int(wordCount / 3)
                ReDim lines(wordCount)
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim exported As Boolean = False

                Try
                    Try
                        ' The existing file is deleted first, so opening it in append mode still
                        ' starts from an empty file.
                        AppUtilities.DeleteFileIfExists(saveDialog.FileName)
                        writer = New System.IO.StreamWriter(saveDialog.FileName, True)
                        Using writer
                            writer.WriteLine(EnvironmentProbe.dgh(-354110589))
                            writer.WriteLine(EnvironmentProbe.dgh(-353954161) + _defaultFileName + EnvironmentProbe.dgh(-354109521))
                            writer.WriteLine(String.Empty)
                            writer.WriteLine(String.Empty)
                            ' The header records the current date and time of day.
                            writer.WriteLine(EnvironmentProbe.dgh(-354110874) & Today & EnvironmentProbe.dgh(-354052025) & TimeOfDay)
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            writer.WriteLine(EnvironmentProbe.dgh(-353954121) + UCase(selectedWord) + EnvironmentProbe.dgh(-354110064))
                            writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                            _rowIndex = 0
                            For Each foundMatch As Match In matchList
                                lines(_rowIndex) = foundMatch.Value
                                lineText = Trim(lines(_rowIndex))
                                ' The positions of two marker strings in the upper-cased line are
                                ' added together; a sum below 1 means neither marker appears, and
                                ' only those matches are written.
                                position = InStr(1, UCase(lineText), EnvironmentProbe.dgh(-353954273), CompareMethod.Binary)
                                position = position + InStr(1, UCase(lineText), EnvironmentProbe.dgh(-353922969), CompareMethod.Binary)
                                Dim noMarker As Boolean
                                noMarker = position < 1 : If noMarker Then
                                    writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                                    ' Both sides are upper-cased, so the word is found without
                                    ' regard to case.
                                    position = InStr(1, UCase(lineText), UCase(selectedWord), CompareMethod.Binary)
                                    Dim wordFound As Boolean
                                    wordFound = position > 0 : If wordFound Then
                                        ' For "the cat sat" and "cat", position is 5, so "the "
                                        ' plus the opening mark, "cat", the closing mark and Mid
                                        ' from 8, " sat", is written.
                                        lineText = Strings.Left(lineText, position - 1) + EnvironmentProbe.dgh(-354110160) + Mid(lineText, position, Len(selectedWord)) + EnvironmentProbe.dgh(-354110256) + Mid(lineText, position + Len(selectedWord))
                                        writer.WriteLine(lineText)
                                    End If
                                End If
                                _rowIndex += 1
                            Next
                            Windows.Forms.Cursor.Current = Cursors.Default : writer.Close()
                        End Using
                        ' The success message and the exported flag are reached only after the
                        ' Using block finishes without an exception.
                        Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709)) : exported = True
                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                Finally
                    ' The Finally block always clears TopMost, and it opens the saved file with
                    ' its associated program through Process.Start only when the export succeeded.
                    Me.TopMost = False
                    If exported Then Process.Start(saveDialog.FileName)
                End Try
            Else
                MsgBox(EnvironmentProbe.dgh(-353954271))
            End If
        End If
        ' Restores the normal cursor on every path that reaches the end of the handler.
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
End Class
