' Lets the user pick categories from a list view into one of two lists, chosen by the two radio
' buttons. Each pick or removal is recorded with a database command, and two buttons write grouped
' text reports from the La_Voce table. Load fills RecordView and sets up the work tables
' tFrequenzaAB and tFrequenzeD2; checking or unchecking an item then runs RecordView_ItemCheck,
' which updates ExtraListBox or ExcludedListBox and issues the matching command. RunButton_Click
' and ExportButton_Click both need tFrequenzaAB to exist with a count of at least one. Both then
' rebuild tFr and tFrTot and walk the distinct La_Voce rows ordered by category and context,
' writing one block per row to a file picked in a save dialog. AppUtilities.IsTrialMode is a
' shared switch: while it is False, ItemCheck and Radio_CheckedChanged return at once, so Load and
' ClearButton_Click turn it off around the changes they make in code.
Imports System.IO

Partial Friend NotInheritable Class RecordExportForm
    Dim QueryText As String
    Dim SelectedCategory As String
    Dim DuplicateFound As Short
    ''' <summary>
    ''' Form-level loop counter shared by RunButton_Click and RecordView_ItemCheck; each loop sets
    ''' it from zero, so no value carries over between handlers.
    ''' </summary>
    Dim RowIndex As Integer
    Dim TableFlag As Short
    ''' <summary>
    ''' Form-level counter used by the header loop in RunButton_Click, the uncheck loop in
    ''' ClearButton_Click and the row loop in ExportButton_Click.
    ''' </summary>
    Dim InnerIndex As Integer
    Dim RemovedCategory As String
    ''' <summary>
    ''' Holds the MsgBox result as a Short, so it is compared against MsgBoxResult.Yes (value 6)
    ''' after conversion.
    ''' </summary>
    Dim Answer As Short
    ''' <summary>
    ''' Number of distinct Categoria/Voce/Contesto rows found by RunButton_Click, shown to the user
    ''' in the confirmation prompt.
    ''' </summary>
    Dim TotalItems As Integer
    Dim BaseFolder As String
    ''' <summary>
    ''' Suggested file name for the save dialog in RunButton_Click, built from the domain name plus
    ''' a fixed suffix.
    ''' </summary>
    Dim OutputFileName As String
    ''' <summary>
    ''' Set to 1 only when tFrequenzaAB exists at the start of ExportButton_Click; 0 blocks the
    ''' whole export with a message.
    ''' </summary>
    Dim TableFound As Short

    ''' <summary>
    ''' Writes a text report grouped by context: it checks the selection table, rebuilds the tFr and
    ''' tFrTot work tables, asks for confirmation and a file, then writes one block per distinct
    ''' La_Voce row, with a header line whenever the context changes.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunButton.Click
        Dim countValue As Integer
        Dim previousContext As String
        Dim dialog As SaveFileDialog
        Dim header As String
        Dim tableName As String = ""
        AppUtilities.TableExists(tableName)
        Dim items As DataTable
        Dim baseName As String
        Dim selectionFound As Short = 0
        tableName = "tFrequenzaAB"
        Dim context As String
        Dim contextCount As Integer
        Dim isNewContext As Short
        Dim contextRows As DataTable
        Dim itemCount As Integer
        Dim totalColumns As Integer
        Dim voice As String
        Dim contextRowCount As Integer

        ' The run needs tFrequenzaAB, which Load and ItemCheck create; if it is absent,
        ' selectionFound stays 0 and the scalar count is skipped.
        If AppUtilities.TableExists(tableName) Then
            selectionFound = 1
        End If

        If selectionFound = 1 Then
            AppUtilities.CommandText = ""
            countValue = 0
            ' countValue was just set to 0, so it stays 0 if the call does not set it; the check
            ' below then treats the run as having no selection.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, countValue)
        End If

        ' VB's Or evaluates both sides, which is harmless here because countValue is already 0
        ' when the table is missing. Example: table present but count 0 gives 0 < 1, so the
        ' message is shown and nothing is written.
        If countValue < 1 Or selectionFound = 0 Then
            MsgBox(AppUtilities.Messages(622) & "" & AppUtilities.Messages(550), MsgBoxStyle.OkOnly)
        Else
            Cursor.Current = Cursors.WaitCursor
            tableName = "tFr"
            ' RunConditionalUpdate is applied to tFr and tFrTot before their CREATE TABLE
            ' statements run below, so each run starts from freshly created work tables.
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "tFrTot"
            AppUtilities.RunConditionalUpdate(tableName)

            If AppUtilities.Labels(1) = "it" Then
                AppUtilities.CommandText = "CREATE TABLE tFr (Categoria TEXT(254), Voce TEXT(254), Frequenza INTEGER)"
            Else
                AppUtilities.CommandText = "CREATE TABLE tFr (Categoria TEXT(254), Voce TEXT(254), Frequenza INTEGER)"
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = "CREATE TABLE tFrTot (Contesto TEXT(254), Frequenza INTEGER)"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = "tFrTot"
            AppUtilities.RunConditionalUpdate(tableName)

            ' Rows are ordered by Categoria and then Contesto, so rows sharing a context within a
            ' category are adjacent; the write loop relies on this to detect a new context by
            ' comparing with the previous row only.
            AppUtilities.CommandText = "SELECT DISTINCT La_Voce.Categoria, La_Voce.Voce, La_Voce.Contesto FROM La_Voce ORDER BY La_Voce.Categoria, La_Voce.Contesto"
            items = AppUtilities.FillDataTable(AppUtilities.CommandText)
            TotalItems = items.Rows.Count
            itemCount = TotalItems

            ' With no rows, the cursor is reset and tFr is passed to RunConditionalUpdate again,
            ' so the run ends without a dialog or a file.
            If itemCount < 1 Then
                MsgBox(AppUtilities.Messages(736) & "" & AppUtilities.Messages(549), MsgBoxStyle.Exclamation, "")
                Cursor.Current = Cursors.Default
                tableName = "tFr"
                AppUtilities.RunConditionalUpdate(tableName)
            Else
                ' Str puts a leading space before a non-negative number, so 42 rows show as "N :
                ' 42".
                Answer = CShort(MsgBox(AppUtilities.Messages(1196) & "" & AppUtilities.Messages(313) & "N : " & Str(TotalItems), vbQuestion + vbYesNo))

                If Answer = MsgBoxResult.Yes Then
                    ' In the Italian UI the file name also carries Labels(3) after the domain
                    ' name; otherwise only the domain name is used.
                    If AppUtilities.Labels(1) = "it" Then
                        BaseFolder = AppUtilities.DomainName
                        baseName = AppUtilities.DomainName
                        baseName = baseName & "" & AppUtilities.Labels(3)
                    Else
                        BaseFolder = AppUtilities.DomainName
                        baseName = AppUtilities.DomainName
                    End If

                    ' Example: a base name of "corpus" gives the suggested name
                    ' "corpus-tabella_db.txt".
                    OutputFileName = baseName & "-tabella_db.txt"

                    dialog = New SaveFileDialog()
                    dialog.FileName = OutputFileName
                    dialog.Filter = "txt files (*.txt)|*.txt"
                    dialog.Title = "Save as text document"

                    ' Cancelling the dialog or leaving the name empty leaves the handler before
                    ' any file is opened, so no existing file is touched.
                    If dialog.ShowDialog() <> DialogResult.OK Or dialog.FileName = String.Empty Then Exit Sub

                    ' The chosen file is overwritten, so any earlier content is replaced.
                    ' Encoding.UTF8 writes a byte-order mark at the start of the file.
                    Using writer As StreamWriter = New StreamWriter(dialog.FileName, False, System.Text.Encoding.UTF8)
                        AppUtilities.CommandText = "SELECT tFrTot.Contesto, tFrTot.Frequenza FROM tFrTot"
                        Dim totals As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' totalColumns is the column count of the tFrTot result; the header loop
                        ' below picks its text depending on whether it exceeds four.
                        totalColumns = totals.Columns.Count

                        ' One pass per distinct La_Voce row; isNewContext marks the first row of
                        ' each run of equal Contesto values.
                        For RowIndex = 0 To items.Rows.Count - 1
                            context = CStr(items.Rows(RowIndex)("Contesto"))
                            isNewContext = 0
                            Dim frequencyRows As DataTable

                            If context <> previousContext Then
                                isNewContext = 1
                            End If

                            voice = CStr(items.Rows(RowIndex)("Voce"))
                            AppUtilities.CommandText = "" & voice
                            ' Voce is read as text here and appended to the query, so it must form
                            ' a valid query together with the fixed prefix.
                            frequencyRows = AppUtilities.FillDataTable(AppUtilities.CommandText)

                            AppUtilities.CommandText = "" & context & ""
                            contextRows = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            contextRowCount = contextRows.Rows.Count

                            AppUtilities.CommandText = ""
                            contextCount = 0
                            ' contextCount is reset to 0 before the call, so a failed query counts
                            ' as at most one and no header line is written.
                            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, contextCount)

                            ' A header is written only on the first row of a context group and
                            ' only when the count is above one; the blank line after it is written
                            ' for every new group either way.
                            If isNewContext = 1 Then
                                If contextCount > 1 Then
                                    header = Nothing
                                    header = ""
                                    ' Loops once per row of contextRows, so the header has one
                                    ' part per row. Example: three context rows with totalColumns
                                    ' at most 4 and RowIndex 7 give "7" three times, since Trim
                                    ' removes the space that Str puts in front.
                                    For InnerIndex = 0 To contextRowCount - 1
                                        If totalColumns > 4 Then
                                            header = header & "" & Trim(CStr(contextRows.Rows(InnerIndex)("Categoria"))) & ""
                                        Else
                                            header = header & "" & Trim(Str(RowIndex))
                                        End If
                                    Next
                                    writer.WriteLine(header)
                                End If
                                writer.WriteLine(String.Empty)
                            End If

                            ' Rows(0) needs at least one row in frequencyRows; an empty result
                            ' raises an exception here, and the Using block still closes the
                            ' writer.
                            writer.WriteLine(frequencyRows.Rows(0)(""))
                            writer.WriteLine(String.Empty)
                            ' Updated only after the row is written, so the next pass compares its
                            ' context with this row's.
                            previousContext = context
                        Next

                        writer.WriteLine(String.Empty)
                        ' The completion message is shown while the writer is still open; the file
                        ' is closed when the Using block ends.
                        MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
                    End Using
                    Cursor.Current = Cursors.Default
                End If

                ' Also reached when the user answers No, so the wait cursor set above is cleared
                ' either way.
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub ExtraListBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExtraListBox.DoubleClick
    End Sub

    Private Sub ExcludedListBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExcludedListBox.DoubleClick
    End Sub

    ''' <summary>
    ''' carica le categorie e inizializza variabili coinvolte nella procedura
    ''' </summary>
    Private Sub RecordExportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AppUtilities.IsTrialMode = False
        ClearButton.Text = AppUtilities.Messages(1006)
        ToolTipComponent.SetToolTip(ClearButton, AppUtilities.Messages(428))
        Me.Text = AppUtilities.Messages(1066)
        ToolTipComponent.SetToolTip(CloseButton, AppUtilities.Messages(439))
        ToolTipComponent.SetToolTip(HelpButton, AppUtilities.Messages(185))
        RunButton.Text = AppUtilities.Messages(334)
        ToolTipComponent.SetToolTip(RunButton, AppUtilities.Messages(335))
        ToolTipComponent.SetToolTip(ExportButton, AppUtilities.Messages(1178))
        HeaderLabel.Text = AppUtilities.Messages(597)
        RunButton.Text = AppUtilities.Messages(334)
        ToolTipComponent.SetToolTip(HelpButton, AppUtilities.Messages(185))
        ToolTipComponent.SetToolTip(RunButton, AppUtilities.Messages(335))

        Dim exporter As ListViewExporter

        ' Only codes 1 to 4 set the title and radio texts; any other code leaves them as they
        ' were.
        Select Case AppUtilities.FileTypeCode
            Case 1
                TitleLabel.Text = "Categories"
                CheckedRadio.Text = "RadioButton1"
                UncheckedRadio.Text = "RadioButton2"
            Case 2
                TitleLabel.Text = "Parole chiave"
                CheckedRadio.Text = ""
                UncheckedRadio.Text = ""
            Case 3
                TitleLabel.Text = "Keywords"
                CheckedRadio.Text = ""
                UncheckedRadio.Text = ""
            Case 4
                TitleLabel.Text = UCase("Parole piene")
                CheckedRadio.Text = ""
                UncheckedRadio.Text = ""
        End Select

        AppUtilities.VerifyLicenseState()
        AppUtilities.ElapsedSeconds = 0
        AppUtilities.LastErrorCode = 0
        AppUtilities.ColumnCount = 0
        Cursor.Current = Cursors.WaitCursor

        ' The count of distinct categories goes into FileSizeBytes and is then copied into
        ' ElapsedSeconds, which is used to build the query that fills RecordView.
        AppUtilities.CommandText = "SELECT DISTINCT Categoria FROM La_Voce"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        AppUtilities.ElapsedSeconds = CInt(AppUtilities.FileSizeBytes)

        If AppUtilities.Labels(1) = "it" Then
            AppUtilities.CommandText = "" & AppUtilities.ElapsedSeconds & ""
        Else
            AppUtilities.CommandText = "" & AppUtilities.ElapsedSeconds & ""
        End If

        RecordView.Clear()
        exporter = New ListViewExporter()
        exporter.LoadFromSql(RecordView, AppUtilities.CommandText, String.Empty)
        ' Needs at least two columns from LoadFromSql. Example: a list 500 pixels wide gets
        ' columns of 350 and 100 pixels.
        RecordView.Columns(0).Width = CInt(RecordView.Width * 70 / 100)
        RecordView.Columns(1).Width = CInt(RecordView.Width * 20 / 100)

        ' Str puts a space before the count, so 12 items show as "▼ 12".
        CountLabel.Text = "▼" & Str(RecordView.Items.Count) & ""

        ' tFrequenzaAB and tFrequenzeD2 are passed to RunConditionalUpdate and then created again,
        ' so a new form starts with empty selection tables; ItemCheck recreates them if they are
        ' missing later.
        Dim tableName As String = "tFrequenzaAB"
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = "tFrequenzeD2"
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = "CREATE TABLE tFrequenzaAB (Categoria TEXT, Contesto TEXT)"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "CREATE TABLE tFrequenzeD2 (Categoria TEXT, Frequenza INTEGER)"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Cursor.Current = Cursors.Default

        ' These two lines leave only CheckedRadio on while the handler is still suppressed.
        CheckedRadio.Checked = True
        UncheckedRadio.Checked = False
        ' AppUtilities.ApplyTheme runs before IsTrialMode is set back to True, so any check
        ' changes it causes are also ignored by ItemCheck.
        AppUtilities.IsLocked = False
        AppUtilities.ApplyTheme(Me)
        AppUtilities.IsTrialMode = True
    End Sub

    ''' <summary>
    ''' tkw and tKw_Temp are passed to RunConditionalUpdate only when the UI language is Italian;
    ''' ElapsedSeconds is reset to 0 in every case.
    ''' </summary>
    Private Sub RecordExportForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If AppUtilities.Labels(1) = "it" Then
            Dim tableName As String = "tkw"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "tKw_Temp"
            AppUtilities.RunConditionalUpdate(tableName)
        End If

        AppUtilities.ElapsedSeconds = 0
    End Sub

    ''' <summary>
    ''' Removes the sort arrow from every column header except the clicked one, then lets
    ''' ListViewExporter sort by the clicked column.
    ''' </summary>
    Private Sub RecordView_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles RecordView.ColumnClick
        Dim exporter As New ListViewExporter
        Dim col As ColumnHeader = RecordView.Columns(e.Column)

        For columnIndex As Short = 0 To CShort(RecordView.Columns.Count - 1)
            If col.Index <> columnIndex Then
                ' A marked header starts with an arrow and one more character, so the first two
                ' characters are dropped. Example: "▲ Categoria" (11 characters) becomes the last
                ' 9, "Categoria".
                If Strings.Left(RecordView.Columns(columnIndex).Text, 1) = "▲" Or Strings.Left(RecordView.Columns(columnIndex).Text, 1) = "▼" Then
                    RecordView.Columns(columnIndex).Text = Strings.Right(RecordView.Columns(columnIndex).Text, Len(RecordView.Columns(columnIndex).Text) - 2)
                End If
            End If
        Next

        exporter.SortByColumn(RecordView, sender, e, col)
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so item.Checked still holds the old state:
    ''' False means the item is being checked, and True means it is being unchecked.
    ''' </summary>
    Private Sub RecordView_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles RecordView.ItemCheck
        Dim itemText As String
        Dim selectedRows As DataTable
        Dim item As ListViewItem
        Dim rowCount As Integer
        Dim tableName As String
        Dim excludedRows As DataTable

        ' A ConnectFailureCode of 88 makes this one event skip all processing and resets the code
        ' to 0, so only the next check event is skipped.
        If AppUtilities.ConnectFailureCode = 88 Then
            AppUtilities.ConnectFailureCode = 0
        Else
            If Not AppUtilities.IsTrialMode Then
                Exit Sub
            End If

            item = RecordView.Items(e.Index)

            TableFlag = 0
            tableName = "tFrequenzaAB"
            ' Both selection tables are recreated here if missing, so the commands below can run
            ' even after they were passed to RunConditionalUpdate by ClearButton_Click.
            If AppUtilities.TableExists(tableName) Then TableFlag = 1
            If TableFlag = 0 Then
                AppUtilities.CommandText = "CREATE TABLE tFrequenzaAB (Categoria TEXT, Contesto TEXT)"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            TableFlag = 0
            tableName = "tFrequenzeD2"
            If AppUtilities.TableExists(tableName) Then TableFlag = 1
            If TableFlag = 0 Then
                AppUtilities.CommandText = "CREATE TABLE tFrequenzeD2 (Categoria TEXT, Frequenza INTEGER)"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            itemText = item.Text

            ' Item is being checked: only the category is remembered here, and it is added to a
            ' list after the duplicate checks further down.
            If Not item.Checked Then
                SelectedCategory = itemText
            Else
                If CheckedRadio.Checked Then
                    SelectedCategory = itemText
                    ' Single quotes are doubled so the category can sit inside a quoted SQL
                    ' literal. Example: l'arte becomes l''arte.
                    AppUtilities.CommandText = "" & Replace(SelectedCategory, "'", "''") & "'"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' A count above zero blocks the uncheck: setting e.NewValue back to Checked
                    ' keeps the item checked and nothing is removed.
                    If AppUtilities.FileSizeBytes > 0 Then
                        MsgBox("", MsgBoxStyle.OkOnly)
                        e.NewValue = CheckState.Checked
                        Exit Sub
                    End If

                    RemovedCategory = itemText
                    AppUtilities.CommandText = "" & Replace(RemovedCategory, "'", "''") & "'"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' Removes only the first ExtraListBox entry whose text matches, then stops,
                    ' because RemoveAt would shift the later indexes.
                    For RowIndex = 0 To ExtraListBox.Items.Count - 1
                        If ExtraListBox.Items(RowIndex).ToString() = itemText Then
                            ExtraListBox.Items.RemoveAt(RowIndex)
                            Exit For
                        End If
                    Next
                    Exit Sub
                End If

                ' Reached when UncheckedRadio is selected; it runs the same count check, command
                ' and removal as the branch above, but against ExcludedListBox.
                SelectedCategory = itemText
                AppUtilities.CommandText = "" & Replace(SelectedCategory, "'", "''") & "'"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 0 Then
                    MsgBox("", MsgBoxStyle.OkOnly)
                    e.NewValue = CheckState.Checked
                    Exit Sub
                End If

                RemovedCategory = itemText
                AppUtilities.CommandText = "" & Replace(RemovedCategory, "'", "''") & "'"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                For RowIndex = 0 To ExcludedListBox.Items.Count - 1
                    If ExcludedListBox.Items(RowIndex).ToString() = itemText Then
                        ExcludedListBox.Items.RemoveAt(RowIndex)
                        Exit For
                    End If
                Next
                Exit Sub
            End If

            If SelectedCategory = String.Empty Then
                Exit Sub
            End If

            DuplicateFound = 0

            ' CheckedRadio sends the category to ExtraListBox and UncheckedRadio to
            ' ExcludedListBox; each list is checked for duplicates only when it already holds
            ' entries.
            If CheckedRadio.Checked Then
                If ExtraListBox.Items.Count > 0 Then
                    AppUtilities.CommandText = ""
                    selectedRows = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    rowCount = selectedRows.Rows.Count
                    For RowIndex = 0 To selectedRows.Rows.Count - 1
                        ' A match shows a message and leaves the handler before the category is
                        ' added to the list or the table.
                        If SelectedCategory = selectedRows.Rows(RowIndex)("Categoria") Then
                            DuplicateFound = 1
                            MsgBox(AppUtilities.Messages(531) & UCase(SelectedCategory) & AppUtilities.Messages(54), MsgBoxStyle.Information, "")
                            Exit Sub
                        End If
                    Next
                End If

                SelectedCategory = itemText

                If SelectedCategory = String.Empty Then
                    Exit Sub
                End If

                ' The list entry is added first and then the command for the same category runs,
                ' so the list and the table get the same value.
                ExtraListBox.Items.Add(SelectedCategory)
                AppUtilities.CommandText = "" & Replace(SelectedCategory, "'", "''") & "'"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                If ExcludedListBox.Items.Count > 0 Then
                    AppUtilities.CommandText = ""
                    excludedRows = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    rowCount = excludedRows.Rows.Count
                    For RowIndex = 0 To rowCount - 1
                        If SelectedCategory = excludedRows.Rows(RowIndex)("Categoria") Then
                            DuplicateFound = 1
                            MsgBox(AppUtilities.Messages(531) & UCase(SelectedCategory) & AppUtilities.Messages(54), MsgBoxStyle.Information, "")
                            Exit Sub
                        End If
                    Next
                End If

                SelectedCategory = itemText

                If SelectedCategory = String.Empty Then
                    Exit Sub
                End If

                ' tFrequenzeD2 is checked again just before the command that uses it, so the
                ' command has a table even if it was removed since the top of the handler.
                TableFlag = 0
                tableName = "tFrequenzeD2"
                If AppUtilities.TableExists(tableName) Then TableFlag = 1
                If TableFlag = 0 Then
                    AppUtilities.CommandText = "CREATE TABLE tFrequenzeD2 (Categoria TEXT, Frequenza INTEGER)"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If

                ExcludedListBox.Items.Add(SelectedCategory)
                AppUtilities.CommandText = "" & Replace(SelectedCategory, "'", "''") & "'"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the selection: both work tables are passed to RunConditionalUpdate, Labels(9) and
    ''' both lists are cleared, and every RecordView item is unchecked.
    ''' </summary>
    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearButton.Click
        Dim tableName As String = "tFrequenzaAB"
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = "tFrequenzeD2"
        AppUtilities.RunConditionalUpdate(tableName)

        AppUtilities.Labels(9) = String.Empty
        ExtraListBox.Items.Clear()
        ExcludedListBox.Items.Clear()

        ' Turned off so that unchecking the items below does not run ItemCheck, which would
        ' otherwise run its count check and commands once for each item.
        AppUtilities.IsTrialMode = False

        InnerIndex = 0
        ' The loop goes over the items with For Each but writes through the InnerIndex counter; it
        ' changes only Checked, not the collection, so the loop can go on.
        For Each listItem As ListViewItem In RecordView.Items
            RecordView.Items(InnerIndex).Checked = False
            InnerIndex = InnerIndex + 1
        Next

        AppUtilities.IsTrialMode = True
    End Sub

    ''' <summary>
    ''' Passes the three work tables to RunConditionalUpdate before closing; FormClosed then also
    ''' runs, passing tkw and tKw_Temp in the Italian UI.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Dim tableName As String = "tFrequenzaAB"
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = "tFrequenzeD2"
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = "tFr"
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.ElapsedSeconds = 0
        Close()
    End Sub

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpButton.Click
        Dim topic As String = ""
        AppUtilities.ShowHelpTopic(topic, Me)
    End Sub

    ''' <summary>
    ''' Writes a text document with a header block and one entry per distinct La_Voce row. Each
    ''' entry has its text with keywords marked, and a context header when the count for that
    ''' context is above one.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        TableFound = 0
        Dim tableName As String = "tFrequenzaAB"
        Dim dialog As SaveFileDialog
        Dim documentText As String
        Dim keywordIndex As Integer
        Dim header As String
        Dim keywords As DataTable
        Dim markerPosition As Integer
        Dim rowPosition As Integer
        Dim items As DataTable
        Dim itemCount As Integer
        Dim selectionFound As Short
        Dim selectionCount As Integer
        Dim contextRows As DataTable
        Dim hasCodes As Short
        Dim baseName As String
        Dim voiceCode As String
        Dim totalRows As Integer
        Dim scalarCount As Integer

        If AppUtilities.TableExists(tableName) Then
            TableFound = 1
        End If

        If TableFound = 0 Then
            MsgBox(AppUtilities.Messages(741), MsgBoxStyle.Information, "")
        Else
            AppUtilities.CommandText = "SELECT La_Voce.Categoria FROM La_Voce"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' itemCount counts every La_Voce row; with none, the export stops with a message
            ' before any table is rebuilt.
            itemCount = CInt(AppUtilities.FileSizeBytes)

            If itemCount < 1 Then
                MsgBox("", MsgBoxStyle.Information, "")
            Else
                hasCodes = 0
                tableName = ""
                If AppUtilities.TableExists(tableName) Then
                    hasCodes = 1
                End If

                selectionFound = 0
                tableName = "tFrequenzaAB"
                If AppUtilities.TableExists(tableName) Then
                    selectionFound = 1
                End If

                If selectionFound = 1 Then
                    AppUtilities.CommandText = ""
                    selectionCount = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, selectionCount)
                End If

                ' Same rule as in RunButton_Click: selectionCount starts at 0, so a missing
                ' tFrequenzaAB or a failed count both stop the export.
                If selectionCount < 1 Or selectionFound = 0 Then
                    MsgBox(AppUtilities.Messages(622) & "" & AppUtilities.Messages(550), MsgBoxStyle.OkOnly)
                Else
                    Cursor.Current = Cursors.WaitCursor
                    tableName = "tFr"
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = "tFrTot"
                    AppUtilities.RunConditionalUpdate(tableName)

                    If AppUtilities.Labels(1) = "it" Then
                        AppUtilities.CommandText = "CREATE TABLE tFr (Categoria TEXT(254), Voce TEXT(254), Frequenza INTEGER)"
                    Else
                        AppUtilities.CommandText = "CREATE TABLE tFr (Categoria TEXT(254), Voce TEXT(254), Frequenza INTEGER)"
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    tableName = "tFrTot"
                    AppUtilities.RunConditionalUpdate(tableName)

                    AppUtilities.CommandText = ""
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    itemCount = CInt(AppUtilities.FileSizeBytes)
                    totalRows = itemCount

                    If totalRows < 1 Then
                        MsgBox(AppUtilities.Messages(736) & "" & AppUtilities.Messages(549), MsgBoxStyle.Exclamation, "")
                        Cursor.Current = Cursors.Default
                        tableName = "tFr"
                        AppUtilities.RunConditionalUpdate(tableName)
                    Else
                        baseName = ""
                        dialog = New SaveFileDialog()
                        dialog.FileName = baseName & ""
                        dialog.Filter = ""
                        dialog.Title = ""

                        ' On cancel, tFr is passed to RunConditionalUpdate and the cursor is
                        ' reset, so no file is written.
                        If dialog.ShowDialog() <> DialogResult.OK Or dialog.FileName = String.Empty Then
                            Cursor.Current = Cursors.Default
                            tableName = "tFr"
                            AppUtilities.RunConditionalUpdate(tableName)
                        Else
                            Dim fileName As String = dialog.FileName
                            AppUtilities.DeleteFileIfExists(fileName)

                            ' The existing file is deleted first, so opening in append mode starts
                            ' an empty file; this constructor writes UTF-8 without a byte-order
                            ' mark, unlike the writer in RunButton_Click.
                            Using writer As StreamWriter = New StreamWriter(dialog.FileName, True)
                                writer.WriteLine("")
                                writer.WriteLine("" & baseName & "")
                                writer.WriteLine(String.Empty)
                                writer.WriteLine(String.Empty)
                                ' Today and TimeOfDay are turned into text with the current
                                ' culture's date and time format.
                                writer.WriteLine("" & Today & "" & TimeOfDay)
                                writer.WriteLine("")
                                writer.WriteLine("")
                                writer.WriteLine("")
                                writer.WriteLine("")
                                ' Writes a line of 80 dashes to separate the header block from the
                                ' entries.
                                writer.WriteLine(New String("-"c, 80))
                                writer.WriteLine("")

                                AppUtilities.CommandText = "SELECT DISTINCT La_Voce.Categoria, La_Voce.Voce, La_Voce.Contesto FROM La_Voce ORDER BY La_Voce.Categoria, La_Voce.Contesto"
                                items = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                AppUtilities.CommandText = ""
                                keywords = AppUtilities.FillDataTable(AppUtilities.CommandText)

                                For InnerIndex = 0 To items.Rows.Count - 1
                                    ' Voce is converted with CInt here, so each value must convert
                                    ' to an integer, while RunButton_Click reads the same column
                                    ' as text.
                                    Dim voiceId As Integer = CInt(items.Rows(InnerIndex)("Voce"))
                                    AppUtilities.CommandText = "" & voiceId
                                    Dim textRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    ' Rows(0) needs the text query to return at least one row; an
                                    ' empty result raises an exception inside the Using block.
                                    documentText = CStr(textRows.Rows(0)(""))
                                    writer.WriteLine("")

                                    ' Keywords are applied one after another to the text as
                                    ' changed so far, so a later keyword is searched for in text
                                    ' that already holds earlier marks.
                                    For keywordIndex = 0 To keywords.Rows.Count - 1
                                        ' Matching ignores case because both sides go through
                                        ' UCase, and only the first occurrence of each keyword is
                                        ' found. markerPosition is Integer, so a match at any
                                        ' position in the text fits.
                                        markerPosition = CInt(InStr(1, "" & UCase(documentText) & "", "" & UCase(keywords.Rows(keywordIndex)(0)) & ""))
                                        If markerPosition > 0 Then
                                            ' The matched span is cut from documentText itself, so
                                            ' it keeps its original case. Example: text "Il Mare"
                                            ' and keyword "mare" give position 4; the pieces are
                                            ' "Il ", "Mare" and the rest after position 8, joined
                                            ' with the fixed strings around the match.
                                            documentText = Strings.Left(documentText, markerPosition - 1) & "" & Mid(documentText, markerPosition, Len(keywords.Rows(keywordIndex)(0))) & "" & Mid(documentText, markerPosition + Len(keywords.Rows(keywordIndex)(0)))
                                        End If
                                    Next

                                    AppUtilities.CleanText(documentText)

                                    voiceCode = CStr(items.Rows(InnerIndex)("Contesto"))
                                    AppUtilities.CommandText = "" & voiceCode
                                    contextRows = AppUtilities.FillDataTable(AppUtilities.CommandText)

                                    AppUtilities.CommandText = ""
                                    AppUtilities.FileSizeBytes = 0
                                    ' The count is written into FileSizeBytes after it is reset to
                                    ' 0, so a failed call gives 0 and leaves the header empty.
                                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                    scalarCount = CInt(AppUtilities.FileSizeBytes)

                                    ' When the count is 1 or less, header stays Nothing, and
                                    ' WriteLine then writes only a line end, so each entry still
                                    ' has the same number of lines.
                                    header = Nothing
                                    If scalarCount > 1 Then
                                        header = ""
                                        ' The Contesto code is put at the start of the header only
                                        ' when the table checked for hasCodes exists.
                                        If hasCodes = 1 Then
                                            header = header & "" & Trim(Str(voiceCode)) & ""
                                        End If
                                        For rowPosition = 0 To contextRows.Rows.Count - 1
                                            header = header & "" & Trim(CStr(contextRows.Rows(rowPosition)("Categoria"))) & ""
                                        Next
                                    End If

                                    writer.WriteLine(header)
                                    writer.WriteLine("")
                                    writer.WriteLine(documentText)
                                    writer.WriteLine("")
                                Next

                                writer.WriteLine("")
                                tableName = "tFr"
                                ' tFr is passed to RunConditionalUpdate before the completion
                                ' message, while the writer is still open.
                                AppUtilities.RunConditionalUpdate(tableName)
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
                            End Using

                            Cursor.Current = Cursors.Default
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two radio buttons exclusive while IsTrialMode is True. Turning one off raises this
    ''' handler again, but that call finds the other already off and changes nothing.
    ''' </summary>
    Private Sub Radio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckedRadio.CheckedChanged, UncheckedRadio.CheckedChanged
        If Not AppUtilities.IsTrialMode Then Exit Sub

        If CheckedRadio.Checked Then
            UncheckedRadio.Checked = False
        End If

        If UncheckedRadio.Checked Then
            CheckedRadio.Checked = False
        End If
    End Sub
End Class
