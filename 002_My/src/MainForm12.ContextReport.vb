' Handles the context and co-occurrence part of the form. It exports the grid that is shown,
' resets the selected word, scores each co-occurrence row with chi-square, deletes a word entry
' and writes a text report of contexts. The methods share state through AppUtilities. Each query
' is put in CommandText and then passed to a helper, scalar results come back in FileSizeBytes,
' and Labels(1), (2), (3) and (9) carry the analysis mode, the terms and the selected word.
' Button8 enters through RunAnalysis2, which sends control to WriteReport or to ExportReport.
Imports System.IO

Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When IsCompressed is True, the list view is saved through ListViewExporter along with a
    ''' fixed message. Otherwise SM_2_ComboBox1 picks a grid and that grid goes to
    ''' ExportGridToExcel: index 0 picks the relational grid, 1 the binary grid and 2 the
    ''' association-measures grid.
    ''' </summary>
    Private Sub ExportSelectedGrid(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim sfd As SaveFileDialog
        Dim dgv As DataGridView = Nothing
        If AppUtilities.IsCompressed = True Then

            Dim objfrm As ListViewExporter
            Dim communication As String = "No file exists. Subsequently, no results can be saved."
            objfrm = New ListViewExporter
            objfrm.SaveListViewAsTable(communication, ListView1)

        Else
            If SM_2_ComboBox1.SelectedIndex = 0 Then
                If SM_2_DGV_COOCCURRENCES_RELATIONAL.Visible = False Then Exit Sub
                ' A grid that is hidden or has fewer than two rows ends the handler without
                ' exporting. The two checks run in different orders across branches, but with the
                ' same outcome.
                If SM_2_DGV_COOCCURRENCES_RELATIONAL.Rows.Count < 2 Then Exit Sub
                dgv = SM_2_DGV_COOCCURRENCES_RELATIONAL
            ElseIf SM_2_ComboBox1.SelectedIndex = 1 Then
                If SM_2_DGV_COOCCURRENCES_BINARY.Rows.Count < 2 Then Exit Sub
                If SM_2_DGV_COOCCURRENCES_BINARY.Visible = False Then Exit Sub
                dgv = SM_2_DGV_COOCCURRENCES_BINARY
            ElseIf SM_2_ComboBox1.SelectedIndex = 2 Then
                If SM_2_DGV_ASSOCIATION_MEASURES.Rows.Count < 2 Then Exit Sub
                If SM_2_DGV_ASSOCIATION_MEASURES.Visible = False Then Exit Sub
                dgv = SM_2_DGV_ASSOCIATION_MEASURES
            End If
            sfd = New SaveFileDialog
            Dim titolo As String = ""

            ' If the combo index is not 0, 1 or 2, dgv keeps its initial Nothing when it is passed
            ' here.
            AppUtilities.ExportGridToExcel(dgv, titolo)
        End If
    End Sub

    ''' <summary>
    ''' Resetting clears the selected word. WriteReport then takes its branch for an empty
    ''' Labels(9), and ConfirmDeleteEntry compares entries against an empty word.
    ''' </summary>
    Private Sub ResetView(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Button26.Click

        Dim tableName As String = "Contesti"
        AppUtilities.RunConditionalUpdate(tableName)

        AppUtilities.Labels(9) = String.Empty
        CMB_IDWORDS_2.Items.Clear()
        TEXT_BOX_WORKING_VAR_11.Text = UCase(AppUtilities.Messages(938))
    End Sub

    ''' <summary>
    ''' Scores each row of a 2x2 contingency table. Item(1) is the joint count f11, Item(2) is its
    ''' row total and Item(3) is its column total, so f21 and f12 are found by subtracting f11, and
    ''' f22 is what remains of the grand total N. Each expected cell is row total times column total
    ''' divided by N. Example: N=100, items 10, 20 and 30 give f11=10, f21=10, f12=20 and f22=60.
    ''' The expected cells are 6, 14, 24 and 56, and the terms 2.667+1.143+0.667+0.286 sum to about
    ''' 4.762.
    ''' </summary>
    Private Sub ComputeChiSquare(ByRef Co_Occurrence_list() As Double)
        Dim i As Integer
        ' The arithmetic is done in Single and the sum is then widened into the Double array, so
        ' scores carry Single precision.
        Dim f11 As Single, f21 As Single, f12 As Single, f22 As Single
        Dim rr1 As Single
        Dim rr2 As Single
        Dim cc1 As Single
        Dim cc2 As Single, ov1 As Single, EV2 As Single, EV3 As Single, EV4 As Single
        Dim t1 As Single, t2 As Single, t3 As Single, t4 As Single
        Dim Tabella_0 As DataTable
        Dim numrighe_1 As Integer
        Dim N As Integer
        If AppUtilities.Labels(1) = "TERMS" Then
            AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(3) & ""
        Else
            AppUtilities.CommandText = ""
        End If

        AppUtilities.FileSizeBytes = 0
        ' ReadFirstLong writes the grand total into FileSizeBytes. CInt throws OverflowException
        ' if that total exceeds Integer.MaxValue.
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        N = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = ""
        Tabella_0 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        numrighe_1 = Tabella_0.Rows.Count
        Try
            ' Co_Occurrence_list needs at least as many elements as the table has rows. An index
            ' past its end, or a DBNull cell failing conversion to Single, jumps to the Catch, and
            ' the rows after that one are not scored.
            For i = 0 To Tabella_0.Rows.Count - 1
                f11 = Tabella_0.Rows(i).Item(1)
                f21 = Tabella_0.Rows(i).Item(2) - f11
                f12 = Tabella_0.Rows(i).Item(3) - f11
                f22 = N - (f11 + f21 + f12)
                ' A row with f22 or N equal to zero gets a score of 0. Other zero expected cells
                ' are not guarded: Single division by zero yields Infinity or NaN rather than an
                ' exception.
                If (f22 <> 0) And (N <> 0) Then
                    rr1 = f11 + f21
                    rr2 = f12 + f22
                    cc1 = f11 + f12
                    cc2 = f21 + f22
                    ov1 = (rr1 * cc1) / N
                    EV2 = (rr1 * cc2) / N
                    EV3 = (rr2 * cc1) / N
                    EV4 = (rr2 * cc2) / N
                    t1 = (f11 - ov1) ^ 2 / ov1
                    t2 = (f21 - EV2) ^ 2 / EV2
                    t3 = (f12 - EV3) ^ 2 / EV3
                    t4 = (f22 - EV4) ^ 2 / EV4
                    Co_Occurrence_list(i) = t1 + t2 + t3 + t4
                    Tabella_0.Rows(i).Item("Chi_Quadro") = Co_Occurrence_list(i)
                Else
                    Tabella_0.Rows(i).Item("Chi_Quadro") = 0
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The drop and the bulk copy into Contesti run after the loop even when the Catch cut the
        ' loop short, so a partly scored table is still copied.
        AppUtilities.CommandText = "DROP TABLE [TEMP_0]  "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.BulkCopyValue(Tabella_0, "Contesti")

    End Sub

    ''' <summary>
    ''' Deletion is refused for the word currently held in Labels(9). The comparison upper-cases
    ''' both sides, so "Casa" and "CASA" match.
    ''' </summary>
    Private Sub ConfirmDeleteEntry(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim entry As String
        If UCase(AppUtilities.Labels(9)) = UCase(CMB_IDWORDS_2.Text) Then
            MsgBox(AppUtilities.Messages(810) & UCase(AppUtilities.Labels(9)) & "" & AppUtilities.Messages(360), MsgBoxStyle.Information, "")
        Else
            ' _dialogResult is a form-level field. Any answer other than Yes leaves the database
            ' and the combo untouched.
            _dialogResult = MsgBox(Label14.Text & "" & AppUtilities.Messages(1356) & "" & UCase(CMB_IDWORDS_2.Text) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If _dialogResult <> MsgBoxResult.Yes Then Exit Sub
            entry = CMB_IDWORDS_2.Text
            ' Apostrophes are doubled so the entry can sit inside a quoted SQL literal; for
            ' example, l'uomo becomes l''uomo.
            AppUtilities.CommandText = "" & Replace(entry, "'", "''") & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The entry is removed from the combo only after the command has run.
            CMB_IDWORDS_2.Items.Remove(entry)
        End If
    End Sub

    Private Sub RunAnalysis2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Comment text longer than 5000 characters stops the run, and the message reports the
        ' current length.
        If Len(TEXT_BOX_WORKING_COMMENT_COOC.Text) > 5000 Then
            MsgBox(AppUtilities.Messages(1526) & " Lunghezza: " & Str(Len(TEXT_BOX_WORKING_COMMENT_COOC.Text)) & "", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' The form stops staying on top before the save dialog and the message boxes can appear.
        TopMost = False
        ' An empty ComboBox1 clears Labels(1), which sends later steps down their non-TERMS paths.
        If ComboBox1.Text = "" Then
            AppUtilities.Labels(1) = String.Empty
        End If
        Label15.Text = AppUtilities.Messages(1010)
        Button7.Enabled = True
        Cursor.Current = Cursors.WaitCursor

        ' The ComboBox2 text is compared with the upper-cased message 1380 to choose between the
        ' on-screen report and ExportReport.
        If ComboBox2.Text = UCase(AppUtilities.Messages(1380)) Then
            ReportButton.Enabled = True
            TEXT_BOX_WORKING_COMMENT_COOC.Visible = True
            ' The text box is emptied because WriteReport appends each context onto its current
            ' text.
            TEXT_BOX_WORKING_COMMENT_COOC.Text = String.Empty
            WriteReport()
        Else
            ReportButton.Enabled = True
            ExportReport()
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks that Contesti holds enough rows, then runs a fixed series of commands that prepare
    ''' working tables. Those commands vary by TERMS mode, IsLocked, ColumnMode and SortColumn. If
    ''' more than one result remains, the method asks for a file name and writes a header, a word
    ''' list and up to 100 contexts, with matching words wrapped in markers, and then opens the
    ''' file. The RunConditionalUpdate calls at the end run whether the file was saved or cancelled.
    ''' </summary>
    Private Sub WriteReport()
        Dim k As Integer
        Dim tableName As String
        Dim contextText As String
        Dim position As Integer
        Dim sfd As SaveFileDialog
        Dim i As Integer
        Dim wordsTable As DataTable
        Dim header As String
        Dim risultato_tabella As DataTable
        Dim dbName As String, baseName As String, wordList As String
        Dim j As Integer
        Dim tips As Short = 0
        Dim numerorighe As Integer
        Dim contextId As Object
        Dim verifica_file_esistente As Short = 0
        Dim numCount As Integer
        Dim listTable As DataTable, wordRows As DataTable
        Dim wordRowCount As Integer, wordsCount As Integer
        Dim fileName As String
        Dim reportFont As Font

        tableName = "View"
        ' verifica_file_esistente records that View exists. That decides later whether each
        ' context header starts with the context id.
        If AppUtilities.TableExists(tableName) = True Then verifica_file_esistente = 1

        tableName = "Contesti"
        If AppUtilities.TableExists(tableName) = True Then tips = 1
        ' When Contesti is missing, k stays 0, so the next test reports messages 622 and 684.
        If tips = 1 Then
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            k = CInt(AppUtilities.FileSizeBytes)
        End If
        ' A k of 0 and a k of 1 each show their own message and disable ReportButton. Only a k of
        ' 2 or more goes on to build the report.
        If k < 1 Or tips = 0 Then
            MsgBox(AppUtilities.Messages(622) & "" & AppUtilities.Messages(684), MsgBoxStyle.OkOnly)
            ReportButton.Enabled = False
        ElseIf k < 2 Then
            MsgBox(AppUtilities.Messages(812) & "" & AppUtilities.Messages(353), MsgBoxStyle.OkOnly)
            ReportButton.Enabled = False
        Else
            Cursor.Current = Cursors.WaitCursor
            TEXT_BOX_WORKING_VAR_11.Visible = False
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            ' In TERMS mode the commands interpolate Labels(2) and Labels(3). Both the locked and
            ' the unlocked branch run a command built the same way.
            If AppUtilities.Labels(1) = "TERMS" Then
                If Not AppUtilities.IsLocked Then
                    AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(3) & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(3) & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                If AppUtilities.ColumnMode = 1 Then
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                If Not AppUtilities.IsLocked Then
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            ' The count read here is embedded as text in the next command, so that command depends
            ' on this scalar being fresh.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            k = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = "" & CStr(k)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' SortColumn values 1 to 3 each pick their own ordering command. Any other value,
            ' including 0, falls to Case Else.
            Select Case AppUtilities.SortColumn
                Case 1
                    AppUtilities.CommandText = ""
                Case 2
                    AppUtilities.CommandText = ""
                Case 3
                    AppUtilities.CommandText = ""
                Case Else
                    AppUtilities.CommandText = ""
            End Select
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            numCount = 0
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            numCount = CInt(AppUtilities.FileSizeBytes)
            ' A result count of 1 or less skips the file and shows message 730 instead.
            If numCount > 1 Then
                Dim saveName As String
                If AppUtilities.Labels(1) = "TERMS" Then
                    dbName = AppUtilities.DomainName
                    ' The last four characters of DomainName are dropped and the rest is
                    ' upper-cased; for example, corpus.mdb becomes CORPUS. A name shorter than
                    ' four characters makes Strings.Left throw ArgumentException.
                    baseName = UCase(Strings.Left(dbName, Len(dbName) - 4))
                    baseName = baseName & "" & AppUtilities.Labels(3)
                Else
                    dbName = AppUtilities.DomainName
                    baseName = UCase(Strings.Left(dbName, Len(dbName) - 4))
                End If
                fileName = baseName & "" & UCase(AppUtilities.Labels(9)) & ""
                saveName = fileName
                sfd = New SaveFileDialog
                sfd.FileName = saveName
                sfd.Filter = ""
                sfd.Title = ""
                ' Cancelling skips the file and goes on to the trailing clean-up: the
                ' RunConditionalUpdate calls, then TEXT_BOX_WORKING_VAR_11 shown again.
                If Not (sfd.ShowDialog() = DialogResult.OK) Or sfd.FileName = String.Empty Then
                    GoTo SaveCancelled
                End If
                Cursor.Current = Cursors.WaitCursor
                Dim targetFile As String = sfd.FileName
                ' The old file is deleted first, because the StreamWriter opens in append mode and
                ' would otherwise add to the old contents.
                AppUtilities.DeleteFileIfExists(targetFile)
                Using sr As New StreamWriter(sfd.FileName, True)
                    sr.WriteLine("")
                    sr.WriteLine("")
                    sr.WriteLine(String.Empty)
                    sr.WriteLine(String.Empty)
                    ' Today and TimeOfDay stamp the report using the current culture's date and
                    ' time format.
                    sr.WriteLine("" & Today & "" & TimeOfDay)
                    sr.WriteLine("")
                    ' An unlocked state writes the selected word into the header, while a locked
                    ' state writes _reportNote instead.
                    If Not AppUtilities.IsLocked Then
                        sr.WriteLine("")
                        sr.WriteLine("" & UCase(AppUtilities.Labels(9)) & "")
                        sr.WriteLine("")
                    End If
                    sr.WriteLine("")
                    If AppUtilities.IsLocked Then
                        sr.WriteLine("")
                        sr.WriteLine("" & _reportNote & "")
                    End If
                    wordList = ""
                    AppUtilities.CommandText = ""
                    listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For j = 0 To listTable.Rows.Count - 1
                        wordList = wordList + "" + listTable.Rows(j).Item(0) + "" + ""
                    Next j
                    sr.WriteLine(wordList)
                    sr.WriteLine("")
                    ' _reportNote is cleared after the header, whether or not it was written, so a
                    ' note reaches at most one report.
                    _reportNote = String.Empty
                    sr.WriteLine("")
                    sr.WriteLine("")
                    sr.WriteLine("")
                    sr.WriteLine("")
                    sr.WriteLine("")
                    ' An empty Labels(9) uses a single query. Otherwise extra preparation runs,
                    ' and the query is filtered by the word with its apostrophes doubled.
                    If AppUtilities.Labels(9) = String.Empty Then
                        AppUtilities.CommandText = ""
                    Else
                        tableName = ""
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.CommandText = ""
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = "" & Replace(AppUtilities.Labels(9), "'", "''") & ""
                    End If
                    risultato_tabella = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    numerorighe = risultato_tabella.Rows.Count
                    ' Only the first 100 rows in query order are written; for example, 250 results
                    ' produce 100 contexts.
                    If numerorighe > 100 Then
                        numerorighe = 100
                    End If
                    TEXT_BOX_WORKING_COMMENT_COOC.Text = String.Empty
                    For i = 0 To numerorighe - 1
                        contextId = risultato_tabella.Rows(i).Item(0)
                        AppUtilities.CommandText = "" & contextId & String.Empty
                        wordRows = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        wordRowCount = wordRows.Rows.Count
                        ' With more than one pending file, the header starts with a file name.
                        ' contextId is treated as 1-based, so context 3 reads PendingFiles(2).
                        ' With at most one pending file, the id is used only when View exists.
                        If AppUtilities.PendingFiles.Count > 1 Then
                            header = "" & Trim(AppUtilities.PendingFiles(contextId - 1).ToString())
                        ElseIf verifica_file_esistente = 1 Then
                            header = "" & Trim(contextId)
                        Else
                            header = String.Empty
                        End If
                        For _itemIndex = 0 To wordRowCount - 1
                            header = header & "" + wordRows.Rows(_itemIndex).Item("")
                        Next
                        contextText = risultato_tabella.Rows(i).Item(3)
                        sr.WriteLine("" & header & "")
                        sr.WriteLine("")
                        sr.WriteLine("" & Replace(Format(risultato_tabella.Rows(i).Item(2), ""), "", "") & "")
                        ' The font is created on the first context and reused for every later
                        ' context.
                        If reportFont Is Nothing Then reportFont = New Font("", 9.0F, FontStyle.Regular)
                        TEXT_BOX_WORKING_COMMENT_COOC.Font = reportFont
                        ' The text box receives the header, the formatted value and the context
                        ' text before the marking loop runs. The file therefore gets the marked
                        ' text while the text box shows it unmarked.
                        TEXT_BOX_WORKING_COMMENT_COOC.Text = TEXT_BOX_WORKING_COMMENT_COOC.Text & "" & header & ""
                        TEXT_BOX_WORKING_COMMENT_COOC.Text = TEXT_BOX_WORKING_COMMENT_COOC.Text & "" & Replace(Format(risultato_tabella.Rows(i).Item(2), ""), "", "") & ""
                        TEXT_BOX_WORKING_COMMENT_COOC.Text = TEXT_BOX_WORKING_COMMENT_COOC.Text & contextText & ""
                        sr.WriteLine("")
                        sr.WriteLine("")
                        AppUtilities.CommandText = ""
                        wordsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        wordsCount = wordsTable.Rows.Count
                        ' Each word row is searched for all of its occurrences. Both strings are
                        ' upper-cased, so the match ignores case. Item(0) is compared with
                        ' Labels(9) to choose between the selected word's markers and the markers
                        ' for other words.
                        For CurrentRow = 0 To wordsCount - 1
                            position = 0
                            Do
                                ' InStr returns a 1-based position, or 0 when there is no further
                                ' match, and 0 ends the Do loop. Each search starts one character
                                ' after the previous hit.
                                position = InStr(position + 1, "" & UCase(contextText) & "", "" & UCase(wordsTable.Rows(CurrentRow).Item(1)) & "")
                                If position > 0 Then
                                    If UCase(wordsTable.Rows(CurrentRow).Item(0)) = UCase(AppUtilities.Labels(9)) Then
                                        contextText = Strings.Left(contextText, position - 1) & "" & Mid(contextText, position, Len(wordsTable.Rows(CurrentRow).Item(1))) & "" & Mid(contextText, position + Len(wordsTable.Rows(CurrentRow).Item(1)))
                                    Else
                                        contextText = Strings.Left(contextText, position - 1) & "" & Mid(contextText, position, Len(wordsTable.Rows(CurrentRow).Item(1))) & "" & Mid(contextText, position + Len(wordsTable.Rows(CurrentRow).Item(1)))
                                    End If
                                End If
                            Loop Until position = 0
                        Next
                        ' CleanText runs on the marked context just before the context is written.
                        AppUtilities.CleanText(contextText)
                        sr.WriteLine("")
                        sr.WriteLine(contextText)
                        sr.WriteLine("")
                        sr.WriteLine("")
                        sr.WriteLine("")
                    Next i
                    sr.WriteLine("")
                End Using
                ' The writer has been closed by the Using block, so the finished file is opened
                ' with its associated application.
                Process.Start(sfd.FileName)
' Both the saved path and the cancelled path arrive here for the same set of RunConditionalUpdate
' calls.
SaveCancelled:
                Cursor.Current = Cursors.Default
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
            Else
                TEXT_BOX_WORKING_VAR_11.Visible = True
                Cursor.Current = Cursors.Default
                MsgBox(AppUtilities.Messages(730), MsgBoxStyle.OkOnly)
            End If
            ' Both outcomes of the numCount test, report written or message 730, end with the text
            ' box shown again and the cursor reset.
            TEXT_BOX_WORKING_VAR_11.Visible = True
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.Default
            TEXT_BOX_WORKING_COMMENT_COOC.Enabled = True
        End If
    End Sub

End Class
