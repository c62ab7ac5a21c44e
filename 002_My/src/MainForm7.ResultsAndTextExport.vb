Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the option combo changes. It picks one of two query sets by
    ''' AppUtilities.IsResizing, matches the combo text against a fixed list of captions, stores the
    ''' chosen query in AppUtilities.CommandText and then refills ResultGrid from the database.
    ''' </summary>
    Private Sub RefreshResults(sender As Object, e As EventArgs) Handles OptionComboBox.SelectedIndexChanged

        ' An empty selection does nothing, so clearing the combo leaves the grid showing the
        ' previous results.
        If Me.OptionComboBox.Text = String.Empty Then Exit Sub

        Dim fieldName As String
        Dim isMatch As Boolean
        Dim title As String
        Dim isAltMatch As Boolean

        ' The Labels(1) value tested here is the same dgh string that OnConnectClick stores in
        ' Labels(1), so the title takes the longer form only after that path has run.
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354259114) Then title = UCase(AppUtilities.Messages(1408)) + EnvironmentProbe.dgh(-354108159) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-354096298) Else title = UCase(AppUtilities.Messages(52))
        title += EnvironmentProbe.dgh(-354266524)
        ' Each branch checks the captions in the same order, and the first match jumps to
        ' QueryReady. If the text matches no caption, CommandText keeps whatever query it last
        ' held, and that query is run again.
        If AppUtilities.IsResizing = False Then
            fieldName = OptionComboBox.Text
            isMatch = fieldName = AppUtilities.Messages(1121)
            ' GoTo QueryReady skips the later comparisons, so a caption listed twice would only
            ' ever use its first query.
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354266509) : GoTo QueryReady
            isMatch = fieldName = AppUtilities.Messages(660)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265720) : GoTo QueryReady
            isMatch = fieldName = AppUtilities.Messages(373)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265807) : GoTo QueryReady
            isMatch = fieldName = AppUtilities.Messages(749)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265996) : GoTo QueryReady
            isMatch = fieldName = AppUtilities.Messages(1217)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265187) : GoTo QueryReady
            isMatch = fieldName = EnvironmentProbe.dgh(-353955082)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265402) : GoTo QueryReady
            isMatch = fieldName = EnvironmentProbe.dgh(-354266552)
            If isMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265492) : GoTo QueryReady
        Else
            ' The second query set covers the same seven captions. Only the sixth caption maps to
            ' the same query in both sets.
            fieldName = OptionComboBox.Text
            isAltMatch = fieldName = AppUtilities.Messages(1121)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264768) : GoTo QueryReady
            isAltMatch = fieldName = AppUtilities.Messages(660)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264893) : GoTo QueryReady
            isAltMatch = fieldName = AppUtilities.Messages(373)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264987) : GoTo QueryReady
            isAltMatch = fieldName = AppUtilities.Messages(749)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264184) : GoTo QueryReady
            isAltMatch = fieldName = AppUtilities.Messages(1217)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264287) : GoTo QueryReady
            isAltMatch = fieldName = EnvironmentProbe.dgh(-353955082)
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354265402) : GoTo QueryReady
            isAltMatch = fieldName = EnvironmentProbe.dgh(-354266552)
            ' The last caption needs no jump because the branch ends right here and falls through
            ' to QueryReady.
            If isAltMatch = True Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354264390)
        End If

QueryReady:

        ' Menu item 4 is available for every option except the Messages(1217) one. The mode
        ' handlers below disable it again, so this line is what turns it back on.
        If OptionComboBox.Text = AppUtilities.Messages(1217) Then MainContextMenu.Items(4).Enabled = False Else MainContextMenu.Items(4).Enabled = True

        ' SqlDataAdapter.Fill opens the connection if it is closed and returns it to its earlier
        ' state, so AppUtilities.Connection does not have to be opened first.
        Dim adapter As New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        Dim table As New DataTable

        adapter.Fill(table)

        ResultGrid.DataSource = table
        ' The label shows the grid's row count, which is taken after binding, not the table's
        ' count.
        CountLabel.Text = ResultGrid.Rows.Count

        ' The first four columns get 35/35/10/10 percent of the grid width, leaving 10 percent
        ' unassigned. For a width of 1000 that gives 350, 350, 100 and 100. The division produces
        ' a Double that is rounded when stored as an Integer. Every query must return at least
        ' four columns, or these indexes throw.
        ResultGrid.Columns(0).Width = ResultGrid.Width * 35 / 100
        ResultGrid.Columns(1).Width = ResultGrid.Width * 35 / 100
        ResultGrid.Columns(2).Width = ResultGrid.Width * 10 / 100
        ResultGrid.Columns(3).Width = ResultGrid.Width * 10 / 100

        ResultGrid.Columns(0).HeaderText = AppUtilities.Messages(1746)
        ResultGrid.Columns(1).HeaderText = EnvironmentProbe.dgh(-354046326)
        ResultGrid.Columns(2).HeaderText = EnvironmentProbe.dgh(-354084187)
        ResultGrid.Columns(3).HeaderText = EnvironmentProbe.dgh(-354263671)

        ResultGrid.Columns(0).ReadOnly = True
        ResultGrid.Columns(1).ReadOnly = True
        ResultGrid.Columns(2).ReadOnly = True
        ResultGrid.Columns(3).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Clears the two label slots and the verified flag, so ComputeStatistics runs over all cases
    ''' instead of the subset chosen through OnConnectClick.
    ''' </summary>
    Private Sub OnClearClick(sender As Object, e As EventArgs) Handles AllCasesRadio.Click

        AppUtilities.Labels(1) = String.Empty
        AppUtilities.Labels(8) = String.Empty
        PositiveCaseButton.Enabled = False
        AppUtilities.IsVerified = False
        ComputeStatistics()

    End Sub

    ''' <summary>
    ''' Stores the marker that RefreshResults checks for its title, then opens MainForm17 modally.
    ''' That form is expected to leave its choice in Labels(2) and Labels(3).
    ''' </summary>
    Private Sub OnConnectClick(sender As Object, e As EventArgs)

        AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354259114)
        AppUtilities.Labels(8) = String.Empty
        PositiveCaseButton.Enabled = True
        Dim categoryForm As New MainForm17
        categoryForm.ShowDialog()
        ' Both parts are evaluated because And does not short-circuit. Statistics are recomputed
        ' only when a choice was made and Labels(3) is not the excluded dgh value; otherwise the
        ' all-cases radio is selected again.
        If AppUtilities.Labels(2) <> String.Empty And AppUtilities.Labels(3) <> EnvironmentProbe.dgh(-353955442) Then
            AppUtilities.IsVerified = True
            ComputeStatistics()
        Else
            AppUtilities.IsVerified = False
            Me.AllCasesRadio.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handles a cell mouse click. It copies the first cell of the current
    ''' row, uppercased, into the caption of menu item 0.
    ''' </summary>
    Private Sub OnGridSelectionChanged(sender As Object, e As EventArgs) Handles ResultGrid.CellMouseClick
        Dim cellValue As String = ResultGrid.CurrentRow.Cells(0).Value
        MainContextMenu.Items(0).Text = AppUtilities.Messages(1718) + EnvironmentProbe.dgh(-354058393) + UCase(cellValue)
    End Sub

    ''' <summary>
    ''' Exports the current cases. A dialog offers a text export or a per-case export; the text
    ''' export is forced when the count query returns exactly 1. A companion file of 20,500,000
    ''' bytes or more disables the text export altogether.
    ''' </summary>
    Private Sub OnExportClick(sender As Object, e As EventArgs) Handles _exportButton.Click

        Dim singleResult As Boolean = False
        Dim dialog As SelectionDialog

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354050537)
        ' TotalBytes is reset before the scalar query so that a count left over from an earlier
        ' query cannot make singleResult true.
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

        If AppUtilities.TotalBytes = 1 Then singleResult = True
        Dim fileTooLarge As Boolean = False
        ' The companion file name is OutputPath2 with its last four characters removed and a dgh
        ' suffix added. For a 12-character path, the first 8 characters are kept.
        Dim companionFile As String = Strings.Left(AppUtilities.OutputPath2, Len(AppUtilities.OutputPath2) - 4) + EnvironmentProbe.dgh(-353943775)
        If System.IO.File.Exists(companionFile) Then    ' verifica se esiste il file
            Dim fileInfo As New System.IO.FileInfo(companionFile)
            Dim fileLength As System.Int64
            fileLength = fileInfo.Length
            If fileLength < 20500000 Then fileTooLarge = False Else fileTooLarge = True
        End If
        ' The choice dialog is skipped only when the count is 1 and the companion file is too
        ' large. In that case the flow goes straight to the per-case export below.
        If singleResult = False Or fileTooLarge = False Then
            dialog = New SelectionDialog
            dialog.Text = EnvironmentProbe.dgh(-354263661)

            dialog.HeadingLabel.Visible = True
            dialog.SubheadingLabel.Visible = True
            dialog.DetailLabel.Visible = True

            dialog.HeadingLabel.Text = EnvironmentProbe.dgh(-354263738)
            dialog.SubheadingLabel.Text = EnvironmentProbe.dgh(-354263694)
            dialog.DetailLabel.Text = EnvironmentProbe.dgh(-354263754)

            dialog.DismissButton.Text = EnvironmentProbe.dgh(-354263846)
            dialog.ApplyButton.Text = EnvironmentProbe.dgh(-354263825)
            dialog.ExtraButton.Text = EnvironmentProbe.dgh(-353999679)

            dialog.DismissButton.Visible = True
            dialog.ApplyButton.Visible = True
            dialog.ExtraButton.Visible = True

            dialog.HelpIcon.Visible = False
            dialog.MarkerBox.Visible = False

            dialog.ShowDialog(Me)
            ' After the dialog closes, the code reads LastErrorCode: 3 abandons the export, and 1
            ' (with singleResult also counting) selects the text export.
            If AppUtilities.LastErrorCode = 3 Then My.Forms.SelectionDialog.Close() : Exit Sub
        End If

        If fileTooLarge = False Then
            If AppUtilities.LastErrorCode = 1 Or singleResult = True Then 'pulsante TXT
                My.Forms.SelectionDialog.Close()
                Cursor.Current = Cursors.WaitCursor

                Dim dictionaryTable As DataTable
                Dim dictionary As New Dictionary(Of String, String)

                'Lettura tabella dizionario
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354263812))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354263914)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354264030)
                dictionaryTable = AppUtilities.FillDataTable(AppUtilities.CommandText)        ' leggo il dizionario

                Dim lastIndex As Integer
                ' With an empty dictionary table, lastIndex is -1, so both arrays are empty and
                ' neither loop runs.
                lastIndex = dictionaryTable.Rows.Count - 1
                Dim keys(lastIndex) As String
                Dim values(lastIndex) As String
                For k As Integer = 0 To lastIndex
                    keys(k) = dictionaryTable.Rows(k)(0)
                    values(k) = dictionaryTable.Rows(k)(1)
                Next
                dictionaryTable.Dispose()

                ' Dictionary.Add throws ArgumentException on a repeated key, so the first column
                ' of the dictionary table must hold unique values.
                For index As Integer = 0 To keys.Length - 1    'inserisce le coppie di valori nel dizionario
                    dictionary.Add(keys(index), values(index))
                Next

                'Lettura caso
                Dim builder As New System.Text.StringBuilder
                Dim joinedText As String = Nothing
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354263212)
                Dim caseTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For j As Integer = 0 To caseTable.Rows.Count - 1
                    ' Each case row is followed by the dgh(-354263292) marker. The same string is
                    ' later used as the regex pattern, so every row boundary is rewritten by the
                    ' replacement string.
                    Dim piece As String = caseTable.Rows(j)(0) & EnvironmentProbe.dgh(-354263292)
                    builder.Append(piece)
                Next

                joinedText = builder.ToString
                builder = Nothing   'libera memoria
                ' Regex.Split treats the separator string as a regular expression, so any
                ' metacharacters in it keep their regex meaning.
                Dim words As String() = Regex.Split(joinedText, EnvironmentProbe.dgh(-354032587))

                Erase keys
                Erase values
                joinedText = Nothing

                Dim mappedWords() As String
                ' MapValues translates each word through the dictionary, and the mapped words are
                ' joined back with the same separator used for splitting.
                mappedWords = DatabaseInstaller.MapValues(words, dictionary)

                Dim mappedText As String
                mappedText = DatabaseInstaller.JoinWithSeparator(mappedWords, EnvironmentProbe.dgh(-354032587))

                ' A LastErrorCode of 999 found after mapping ends the export quietly: the code is
                ' cleared and the closing update is run.
                If AppUtilities.LastErrorCode = 999 Then
                    AppUtilities.LastErrorCode = 0
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354263812))
                    Exit Sub
                End If

                Dim pattern As String
                Dim replacement As String
                pattern = EnvironmentProbe.dgh(-354263292)
                replacement = EnvironmentProbe.dgh(-354026867)

                dictionary = Nothing

                Dim formattedText As String = Nothing
                'Formatta il caso
                Try
                    ' The whole case text is processed in one Replace call, which can run out of
                    ' memory on large input. That case is caught, reported and cleaned up without
                    ' writing a file.
                    formattedText = Regex.Replace(mappedText, pattern, replacement)

                Catch outOfMemory As OutOfMemoryException
                    MsgBox(EnvironmentProbe.dgh(-354263287))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354263812))
                    Exit Sub

                End Try

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354263812))

                Cursor.Current = Cursors.Default

                Dim defaultName As String
                defaultName = AppUtilities.DomainName
                defaultName = UCase(defaultName) + EnvironmentProbe.dgh(-354263353)

                Dim textFileDialog As New SaveFileDialog
                textFileDialog.FileName = defaultName
                textFileDialog.Filter = EnvironmentProbe.dgh(-354263338)
                textFileDialog.Title = EnvironmentProbe.dgh(-354046415)
                textFileDialog.InitialDirectory = AppUtilities.DataFolderPath
                ' Both conditions are evaluated. The file is written only when the user confirms a
                ' non-empty name, and any existing file is deleted first, so the save replaces it
                ' instead of appending.
                If textFileDialog.ShowDialog() = DialogResult.OK And textFileDialog.FileName <> String.Empty Then
                    AppUtilities.DeleteFileIfExists(textFileDialog.FileName)
                    System.IO.File.WriteAllText(textFileDialog.FileName, formattedText)
                    Cursor.Current = Cursors.Default
                    MsgBox(EnvironmentProbe.dgh(-354058072))
                    Exit Sub
                Else
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
        End If

        Dim firstMessage As String = AppUtilities.Messages(1556)
        Dim secondMessage As String = AppUtilities.Messages(1557)
        ' The Yes/No box uses DefaultButton2, so pressing Enter answers No and cancels the
        ' per-case export.
        Dim answer As Integer = MsgBox(UCase(firstMessage) + EnvironmentProbe.dgh(-354037057) + UCase(secondMessage) + EnvironmentProbe.dgh(-354037057) + AppUtilities.Messages(1190), MsgBoxStyle.DefaultButton2 +
                                    MsgBoxStyle.YesNo)

        If answer = MsgBoxResult.No Then Exit Sub       'No

        ' This call with the dgh(-354196474) key is paired with the same call after the export
        ' loop.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354196474))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354263325) 'stringa di selezione
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354263436)

        Dim casesTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' ResultCount is set from the selected cases and bounds the write loop below.
        ResultCount = casesTable.Rows.Count    'conteggiatore

        Dim outputName As String
        outputName = AppUtilities.DomainName
        outputName = UCase(outputName) + EnvironmentProbe.dgh(-354263353)
        Me.SaveDialog.FileName = outputName
        Me.SaveDialog.Filter = EnvironmentProbe.dgh(-354263527)
        Me.SaveDialog.Title = EnvironmentProbe.dgh(-354263498)

        If Me.SaveDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or Me.SaveDialog.FileName = String.Empty Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        ' The shared dialog instance is reused as a non-modal progress window with only the
        ' message and marker visible. Refresh paints it before the loop blocks the UI thread.
        My.Forms.SelectionDialog.Text = AppUtilities.Messages(1319)
        My.Forms.SelectionDialog.HeadingLabel.Visible = False
        My.Forms.SelectionDialog.SubheadingLabel.Text = AppUtilities.Messages(424)    'messaggio in form
        My.Forms.SelectionDialog.SubheadingLabel.Visible = True
        My.Forms.SelectionDialog.DetailLabel.Visible = False
        My.Forms.SelectionDialog.DismissButton.Visible = False
        My.Forms.SelectionDialog.ApplyButton.Visible = False
        My.Forms.SelectionDialog.ExtraButton.Visible = False
        My.Forms.SelectionDialog.HelpIcon.Visible = False
        My.Forms.SelectionDialog.MarkerBox.Visible = True
        My.Forms.SelectionDialog.Show()
        My.Forms.SelectionDialog.Refresh()

        ' previousQuestionnaire is an Integer, so each questionnaire string is compared and stored
        ' as a number. Its starting value does not matter because the first row always writes a
        ' header.
        Dim previousQuestionnaire As Integer = 2
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354270776)
        Dim structureTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The number of columns in the structure query decides the header style: field names from
        ' the registry when there are more than 4, numbered placeholders otherwise.
        Dim columnCount As Object = structureTable.Columns.Count

        Try

            AppUtilities.DeleteFileIfExists(Me.SaveDialog.FileName)
            ' Append mode is harmless because the file was deleted just before. Encoding.UTF8
            ' writes a byte-order mark at the start of the file.
            Using writer As New System.IO.StreamWriter(Me.SaveDialog.FileName, True, System.Text.Encoding.UTF8)
                For _itemIndex = 0 To ResultCount - 1
                    Dim line As String = String.Empty
                    Dim questionnaire As String = casesTable.Rows(_itemIndex)(EnvironmentProbe.dgh(-354110238)).ToString    ' questionario
                    Dim writeHeader As Short = 0
                    ' A header line is written before the first case and whenever the
                    ' questionnaire changes. Rows are therefore expected to arrive grouped by
                    ' questionnaire.
                    If questionnaire <> previousQuestionnaire Or _itemIndex = 0 Then writeHeader = 1

                    Dim homeNumber As String = casesTable.Rows(_itemIndex)(EnvironmentProbe.dgh(-354149802)).ToString
                    ' Each case issues its own respondent, registry and scalar queries, so the
                    ' export makes several database round trips per row.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354270735) + questionnaire + EnvironmentProbe.dgh(-354270815) + homeNumber + EnvironmentProbe.dgh(-354095969)
                    Dim respondentTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)        'leggo rispondenti
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354270797) + questionnaire + EnvironmentProbe.dgh(-354095969)
                    Dim registryTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim registryCount As Integer = registryTable.Rows.Count

                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354110310)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    Dim scalarValue As Integer = AppUtilities.TotalBytes

                    ' When the scalar value is 1 or less, the header is written as an empty line
                    ' instead of being omitted.
                    If writeHeader = 1 Then
                        If scalarValue > 1 Then
                            line = EnvironmentProbe.dgh(-353919554)
                            For rowIndex As Integer = 0 To registryCount - 1
                                If columnCount > 4 Then
                                    line = line + EnvironmentProbe.dgh(-353922969) + Trim(registryTable.Rows(rowIndex)(EnvironmentProbe.dgh(-354079288))) + EnvironmentProbe.dgh(-354032587)
                                Else
                                    ' Str puts a leading space before non-negative numbers, and
                                    ' Trim removes it, so rowIndex 3 becomes "3".
                                    line = line + EnvironmentProbe.dgh(-354270868) + Trim(Str(rowIndex))
                                End If
                            Next
                        End If
                        writer.WriteLine(line)
                    End If

                    Dim rebuiltText As String = String.Empty

                    ' The respondent query must return at least one row. If it returns none, the
                    ' exception is caught by the outer handler, the rest of the file is not
                    ' written, and the cleanup after the Try still runs.
                    Dim sourceText As String = respondentTable.Rows(0)(EnvironmentProbe.dgh(-354110175)) + EnvironmentProbe.dgh(-354032587)
                    Dim position As Integer
                    position = 1

                    Dim lastToken As Short = 0

                    ' The loop walks through sourceText one separator-delimited token at a time.
                    ' For the text "ab", separator, "c", separator (with a one-character
                    ' separator): tokens "ab" and "c" are found first; then InStr returns 0, the
                    ' last pass takes an empty token, and the loop ends.
                    Do

                        Dim separatorPosition As Integer = InStr(position, sourceText, EnvironmentProbe.dgh(-354032587), CompareMethod.Binary)

                        If separatorPosition = 0 Then
                            lastToken = 1
                            ' When no separator is left, the end is moved past the last character
                            ' so that Mid takes the rest of the text as the final token.
                            separatorPosition = Len(sourceText) + 1
                        End If

                        Dim element As String = Trim(Replace(Mid(sourceText, position, separatorPosition - position), EnvironmentProbe.dgh(-354095969), String.Empty, 1, -1, CompareMethod.Binary))

                        ' Each token is looked up in the database. The first matching row's
                        ' dgh(-354079288) column replaces the token, and an unmatched token is
                        ' kept as it is.
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354270856) + element + EnvironmentProbe.dgh(-354029258)
                        Dim lookupTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        'sostituzione con il valore del DB
                        Dim replacementValue As String

                        If lookupTable.Rows.Count > 0 Then
                            replacementValue = lookupTable.Rows(0)(EnvironmentProbe.dgh(-354079288))
                        Else
                            replacementValue = element
                        End If

                        rebuiltText += replacementValue + EnvironmentProbe.dgh(-354032587)

                        ' The next search starts one character past the separator, which steps
                        ' over a one-character separator.
                        position = separatorPosition + 1

                    Loop Until lastToken = 1

                    Dim cleanedText As String = Trim(rebuiltText)
                    rebuiltText = String.Empty

                    ' CleanText receives the trimmed line and is expected to clean it before it is
                    ' written, one line per case.
                    AppUtilities.CleanText(cleanedText)
                    line = cleanedText
                    writer.WriteLine(line)
                    previousQuestionnaire = questionnaire
                Next
                writer.Close()
            End Using
            MessageBox.Show(AppUtilities.Messages(1709))
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

        ' This runs after both success and a caught exception. It closes the progress dialog and
        ' restores the cursor.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354196474))
        My.Forms.SelectionDialog.Close()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ShowGridMenu(sender As Object, e As EventArgs)

        ' MousePosition is in screen coordinates; PointToClient converts it so the menu opens
        ' under the pointer relative to this form.
        Me.NodeContextMenu.Show(Me, Me.PointToClient(MousePosition))

    End Sub

    '==================================================================================
    ' azioni dei menu :rclick
    '==================================================================================

    Private Sub ShowResultsMenu(sender As Object, e As EventArgs)

        ' Items 0 and 1 are enabled only when CasesGrid has at least one row, and the menu is
        ' shown in either case.
        Dim hasRows As Boolean = CasesGrid.Rows.Count >= 1
        If hasRows = True Then
            Me.GridContextMenu.Items(0).Enabled = True
            Me.GridContextMenu.Items(1).Enabled = True
            Me.GridContextMenu.Show(Me, Me.PointToClient(MousePosition))
        Else
            Me.GridContextMenu.Items(0).Enabled = False
            Me.GridContextMenu.Items(1).Enabled = False
        End If
        Me.GridContextMenu.Show(Me, Me.PointToClient(MousePosition))

    End Sub

    Private Sub OnFirstModeChecked(sender As Object, e As EventArgs) Handles ListModeRadio.Click

        ' Nothing happens while ColumnMode is 3. Otherwise ViewMode is set to 0, list mode is
        ' selected, and HandleExitClick is called with CancelButton as the sender.
        Dim isActive As Boolean = Not (AppUtilities.ColumnMode = 3)
        If isActive = True Then
            ViewMode = 0
            Me.ListModeRadio.Checked = True
            Me.DetailModeRadio.Checked = False
            If AppUtilities.IsAnimated = False Then
                Me.ListModeRadio.ForeColor = Color.White
                Me.DetailModeRadio.ForeColor = Color.DarkSlateGray
            End If
            HandleExitClick(Me.CancelButton, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' This reacts to CheckedChanged but does work only when the list radio becomes checked. It
    ''' sets the same controls that OnThirdModeChecked sets, but to the opposite states.
    ''' </summary>
    Private Sub OnSecondModeChecked(sender As Object, e As EventArgs) Handles ListModeRadio.CheckedChanged

        Dim isChecked As Boolean = Me.ListModeRadio.Checked
        If isChecked = True Then
            Me.SecondRadio.Enabled = False
            Me.FirstRadio.Enabled = False
            Me.ItemList.Enabled = False
            Me.NameTextBox.Enabled = False
            Me.ApplyButton.Enabled = False
            If AppUtilities.IsAnimated = False Then
                Me.ListModeRadio.ForeColor = Color.White
                Me.DetailModeRadio.ForeColor = Color.DarkSlateGray
            End If
            Me.ListButton.Enabled = True
            Me.CancelButton2.Enabled = True
            Me.DetailButton.Enabled = False
            Me.ClearButton.Enabled = False
            Me.BrowseButton.Enabled = False

            MainContextMenu.Enabled = True
            MainContextMenu.Items(0).Enabled = False
            MainContextMenu.Items(1).Enabled = False
            MainContextMenu.Items(2).Enabled = False
            MainContextMenu.Items(3).Enabled = False
            ' Item 4 is disabled in both modes; only RefreshResults turns it back on.
            MainContextMenu.Items(4).Enabled = False
            MainContextMenu.Items(5).Enabled = True
            MainContextMenu.Items(6).Enabled = True
            Me.ListPanel.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' ResetView calls this with Nothing for both arguments, which works because neither argument
    ''' is read. The method acts only when DetailModeRadio is checked.
    ''' </summary>
    Private Sub OnThirdModeChecked(sender As Object, e As EventArgs)

        Dim isChecked As Boolean = Me.DetailModeRadio.Checked
        If isChecked = True Then
            Me.SecondRadio.Enabled = True
            Me.FirstRadio.Enabled = True
            Me.ItemList.Enabled = True
            Me.NameTextBox.Enabled = True
            Me.ApplyButton.Enabled = True
            If AppUtilities.IsAnimated = False Then
                Me.ListModeRadio.ForeColor = Color.DarkSlateGray
                Me.DetailModeRadio.ForeColor = Color.White
            End If
            Me.ListButton.Enabled = False
            Me.CancelButton2.Enabled = False
            Me.DetailButton.Enabled = True
            Me.ClearButton.Enabled = True
            Me.BrowseButton.Enabled = True

            MainContextMenu.Enabled = True
            MainContextMenu.Items(0).Enabled = True
            MainContextMenu.Items(1).Enabled = True
            MainContextMenu.Items(2).Enabled = True
            MainContextMenu.Items(3).Enabled = True
            MainContextMenu.Items(4).Enabled = False
            MainContextMenu.Items(5).Enabled = True
            MainContextMenu.Items(6).Enabled = True
            Me.ListPanel.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Owner-draws each tab, giving the selected one a bold font and a colour that depends on its
    ''' index. Whether a brush or font was created here decides whether it is disposed at the end.
    ''' </summary>
    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs) Handles MainTabs.DrawItem

        Dim backBrush As Brush = Nothing
        Try

            Dim tabFont As Font
            Dim textBrush As Brush
            If e.Index = ModeTabControl.SelectedIndex Then
                tabFont = New Font(e.Font, FontStyle.Bold)
                If AppUtilities.IsAnimated = False Then
                    ' Only indexes 0 to 2 have a colour; other indexes leave backBrush as Nothing
                    ' when the tab is selected.
                    Select Case e.Index
                        Case 0
                            backBrush = New SolidBrush(Color.LightGreen)
                        Case 1
                            backBrush = New SolidBrush(Color.Yellow)
                        Case 2
                            backBrush = New SolidBrush(Color.Aqua)
                    End Select
                Else
                    backBrush = New SolidBrush(Color.Silver)
                End If
                textBrush = Brushes.Black
            Else
                ' Unselected tabs reuse e.Font, which belongs to the event and must not be
                ' disposed.
                tabFont = e.Font
                backBrush = New SolidBrush(e.BackColor)
                textBrush = New SolidBrush(e.ForeColor)
            End If

            Dim tabText As String = ModeTabControl.TabPages(e.Index).Text

            Dim format As New StringFormat
            format.Alignment = StringAlignment.Center

            e.Graphics.FillRectangle(backBrush, e.Bounds)

            Dim bounds As Rectangle = e.Bounds
            ' The text area is moved down 3 pixels and shortened by the same amount, so the text
            ' sits lower inside the filled tab.
            bounds = New Rectangle(bounds.X, bounds.Y + 3, bounds.Width, bounds.Height - 3)

            e.Graphics.DrawString(tabText, tabFont, textBrush, bounds, format)

            format.Dispose()

            ' For the selected tab, textBrush is the shared Brushes.Black and is left alone, while
            ' the new font and background brush are disposed. For other tabs, both brushes were
            ' created here and are disposed.
            If e.Index = ModeTabControl.SelectedIndex Then
                tabFont.Dispose()
                backBrush.Dispose()
            Else
                backBrush.Dispose()
                textBrush.Dispose()
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, EnvironmentProbe.dgh(-354271015), MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    ''' <summary>
    ''' TogglePanel calls this to expand the panel. It shows the toolbar at height 60, maximizes the
    ''' form and lays it out again, then fills the keyword box from a template.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs)

        Me.TopToolStrip.Height = 60
        Me.TopToolStrip.Visible = True
        Me.WindowState = FormWindowState.Maximized
        ArrangeLayout(Me, New EventArgs)
        ' Multiline is turned on before the box is moved to y 0, so the box can take the toolbar's
        ' height rather than a single-line height.
        Me.KeywordTextBox.TextBox.Multiline = True
        Me.KeywordTextBox.TextBox.Location = New Point(Me.KeywordTextBox.TextBox.Location.X, 0)
        Dim templateKey As String = EnvironmentProbe.dgh(-354238518)
        Dim templateText As String = String.Empty

        ' templateText starts empty and is passed along with the template key and
        ' AppUtilities.SearchKeyword. Whatever it holds after the call is shown uppercased.
        AppUtilities.BuildTemplate(templateKey, templateText, AppUtilities.SearchKeyword)
        Me.KeywordTextBox.TextBox.Text = UCase(templateText)

    End Sub

End Class
