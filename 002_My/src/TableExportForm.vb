' Shows a checkbox grid of items drawn from a query chosen by the shared AppUtilities flags, and
' lets the user export data to an .xlsx file, confirm with Ok, or cancel. Load fixes tableName as
' "text1" or "text2" from IsWordTable, fills a DataTable from a query chosen by IsWordTable,
' TopMargin and IsCollapsed, and copies it into a newly created ek10_windows_panels table, which
' LoadGrid then binds to DataGrid. Ticking a checkbox runs updates against vars_and_vals and
' archivio, and sorting the grid resets IsWordTable from tableName and rebinds it. Save picks one
' of four export branches, while Ok and Cancel run table work, set EndIndex to 3 and close. Every
' database call reads the shared AppUtilities.CommandText, so each step sets it just before the
' call that uses it.
Partial Friend NotInheritable Class TableExportForm

    ''' <summary>
    ''' Form-level outer loop counter used by both Load and the Save export loops, so each loop
    ''' resets it before use.
    ''' </summary>
    Dim loopIndex As Integer
    ''' <summary>
    ''' Holds the last MsgBox result, compared against vbYes or vbNo by Ok and Save.
    ''' </summary>
    Dim answer As Short
    ''' <summary>
    ''' Set to "" just before three of the Save dialogs and used as their starting file name.
    ''' </summary>
    Dim fileText As String
    Dim spareValue As Integer
    ''' <summary>
    ''' Inner column counter for the Save export loops; it is separate from loopIndex because the
    ''' two loops nest.
    ''' </summary>
    Dim columnIndex As Integer
    ''' <summary>
    ''' Either "text1" or "text2", set once in Load; it is used as a table name in SQL, as a column
    ''' name in archivio updates, and by DataGrid_Sorted to restore IsWordTable.
    ''' </summary>
    Dim tableName As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks a row count, runs table work on highlighted for the current mode, and then either
    ''' closes the form or asks the user. Example: found = 1 and highlighted reporting 5 rows reach
    ''' the Else branch and close at once; found = 0 always reaches the Yes/No prompt.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        Dim command As String
        Dim found As Short
        Dim rowCount As Integer

        AppUtilities.CommandText = "select * from words_dictionary"
        ' FileSizeBytes is zeroed and then passed to CountRows, and the value it holds afterwards
        ' is read as the words_dictionary count for the limit check below.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' At 298 or more the handler stops before any table is touched and the form stays open.
        If AppUtilities.FileSizeBytes >= 298 Then
            MsgBox("THE NUMBER OF USED WINDOWS CANNOT EXCEED 298!?")
            Exit Sub
        End If

        ' found becomes 1 only when TableExists reports the table named by tableName; otherwise it
        ' keeps the 0 set here.
        found = 0
        If AppUtilities.TableExists(tableName) Then
            found = 1
        End If
        ' VB's And evaluates all three tests; the block runs only when the table exists, the count
        ' is above 3 and LevelIndex is not 3, for example found 1, count 4 and LevelIndex 2.
        If found = 1 And AppUtilities.FileSizeBytes > 3 And Not AppUtilities.LevelIndex = 3 Then
            command = "text1"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "select * from words_dictionary where tally_words = 1"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' IsWordTable is shared and may change after Load; this realigns the flag whenever tableName says
        ' non-word mode.
        If tableName = "text1" Then
            AppUtilities.IsWordTable = False
        End If

        'Creates the table "highlighted"
        If AppUtilities.IsWordTable = False Then
            ' Non-word mode: highlighted is rebuilt with one row per attributo of
            ' dict_2_word_columns_1, with sel0 and frequenzy both 0, and rowCount then takes the
            ' count query's result from FileSizeBytes.
            rowCount = 0
            command = "drop table if exists highlighted"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "create table highlighted(sel0 INTEGER, seq TEXT, frequenzy INTEGER) "
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            command = "text1"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "insert into highlighted select 0 as sel0, attributo as seq, 0 as frequenzy from dict_2_word_columns_1 "
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            command = "drop table if exists highlighted"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "select count(*) from highlighted"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowCount = CInt(AppUtilities.FileSizeBytes)
        ElseIf found = 1 Then
            command = "highlighted_selection"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "update highlighted set sel0 = 0"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            command = "text2"
            AppUtilities.RunConditionalUpdate(command)
            AppUtilities.CommandText = "create table highlighted_selection as select * from highlighted"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            command = "highlighted_selection"
            AppUtilities.RunConditionalUpdate(command)
            rowCount = 0
            AppUtilities.CommandText = "select count(*) from highlighted"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowCount = CInt(AppUtilities.FileSizeBytes)
        End If
        ' Or evaluates both sides, so the prompt appears when no rows were counted or the
        ' tableName table was not found.
        If rowCount < 1 Or found = 0 Then
            answer = MsgBox(AppUtilities.Messages(629) & vbCrLf & AppUtilities.Messages(1201), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' Only a No answer closes the form, after RunConditionalUpdate is called with
            ' tableName; Yes returns to the open form without further changes.
            If answer = vbNo Then
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.EndIndex = 3
                Me.Close()
            End If
        Else
            ' Every closing path in Ok and Cancel sets EndIndex to 3 before Close.
            AppUtilities.EndIndex = 3
            Me.Close()
        End If
    End Sub

    Private Sub OkButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OkButton.MouseMove
        Dim buttonValue As Short = 0
        Dim shiftValue As Short = 0
        buttonValue = CShort(CInt(e.Button) \ &H100000)
        shiftValue = CShort(CInt(ModifierKeys) \ &H10000)
        ' Gives the button its hover color; the form's own MouseMove handler puts all four buttons
        ' back to a common color when the pointer leaves them.
        OkButton.BackColor = System.Drawing.ColorTranslator.FromOle(15130800)
    End Sub

    ''' <summary>
    ''' The export is chosen in this order: TopMargin 77, then TopMargin 51, then IsWordTable, and
    ''' otherwise the codes table. Each branch offers an .xlsx SaveFileDialog in DataFolderPath and
    ''' passes one DataTable to WriteWorksheetFile with "COMMA". It shows Messages(1709) when the
    ''' call returns True and Messages(1744) otherwise.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        Dim wordFound As Short
        Dim codeFound As Short
        Dim longDialog As SaveFileDialog
        Dim panelDialog As SaveFileDialog
        Dim wordDialog As SaveFileDialog
        Dim codeDialog As SaveFileDialog
        Dim sourceTable As System.Data.DataTable
        Dim exportTable As System.Data.DataTable
        Dim newRow As DataRow
        Dim longFileName As String
        Dim codebookTable As System.Data.DataTable
        Dim sheetText As String
        Dim saved As Boolean
        Dim tableText As String

        ' The 77 branch writes the codebook rows with attribute = 0 as they come, in idorder.
        ' Unlike the other branches, it has no confirmation prompt and starts from a default file
        ' name built from Labels(4).
        If AppUtilities.TopMargin = 77 Then
            'only the variables and the coded data of responses are saved
            longFileName = AppUtilities.Labels(4) & " LONG.sav"
            AppUtilities.CommandText = "Select * from codebook where attribute = 0 order by idorder"
            codebookTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            fileText = ""
            longDialog = New SaveFileDialog
            longDialog.FileName = longFileName
            longDialog.Filter = "EXCEL FILES (*.xlsx)|*.xlsx"
            longDialog.Title = "Save As"
            longDialog.InitialDirectory = AppUtilities.DataFolderPath
            ' Or evaluates both tests, so a cancelled dialog or an empty file name ends the
            ' handler with nothing written.
            If longDialog.ShowDialog() <> DialogResult.OK Or longDialog.FileName = String.Empty Then
                Exit Sub
            End If

            sheetText = "COMMA"
            saved = AppUtilities.WriteWorksheetFile(longDialog.FileName, codebookTable, sheetText, AppUtilities.Messages(1744) & vbCrLf)
            If saved = True Then
                MsgBox(AppUtilities.Messages(1709))
            Else
                MsgBox(AppUtilities.Messages(1744) & vbCrLf)
            End If
        ElseIf AppUtilities.TopMargin = 51 Then
            ' The 51 branch first asks for confirmation, and any answer other than Yes exits
            ' before the dialog opens.
            answer = MsgBox(AppUtilities.Messages(1366), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Export")
            If answer <> vbYes Then Exit Sub
            fileText = ""
            panelDialog = New SaveFileDialog
            panelDialog.FileName = fileText
            panelDialog.Filter = "EXCEL FILES (*.xlsx)|*.xlsx"
            panelDialog.Title = "Save As"
            panelDialog.InitialDirectory = AppUtilities.DataFolderPath
            If panelDialog.ShowDialog() <> DialogResult.OK Or panelDialog.FileName = String.Empty Then
                Exit Sub
            End If

            ' Reshapes show_zerobased: DOC_ID comes from column 0, followed by source columns 2
            ' through Count - 2, so column 1 and the last column are left out. Example: 6 source
            ' columns (0 to 5) give DOC_ID plus columns 2, 3 and 4; 3 or fewer columns give DOC_ID
            ' alone, because the loop from 2 to Count - 2 does not run.
            AppUtilities.CommandText = "select * from show_zerobased"
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            exportTable = New DataTable()
            exportTable.Columns.Add("DOC_ID")
            For loopIndex = 2 To sourceTable.Columns.Count() - 2
                exportTable.Columns.Add(sourceTable.Columns(loopIndex).ColumnName)
            Next
            ' Rows are copied in the order the query returns them, one export row per source row.
            For loopIndex = 0 To sourceTable.Rows.Count - 1
                newRow = exportTable.NewRow
                'the document number starting from 1
                newRow("DOC_ID") = sourceTable.Rows(loopIndex).Item(0)
                For columnIndex = 2 To sourceTable.Columns.Count() - 2
                    ' Values are placed by column name, so the source names must be distinct and
                    ' none may be DOC_ID; a repeated name makes Columns.Add throw
                    ' DuplicateNameException.
                    newRow(sourceTable.Columns(columnIndex).ColumnName) = sourceTable.Rows(loopIndex).Item(columnIndex)
                Next
                exportTable.Rows.Add(newRow)
            Next
            sheetText = "COMMA"
            saved = AppUtilities.WriteWorksheetFile(panelDialog.FileName, exportTable, sheetText, AppUtilities.Messages(1744) & vbCrLf)
            If saved = True Then
                MsgBox(AppUtilities.Messages(1709))
            Else
                MsgBox(AppUtilities.Messages(1744) & vbCrLf)
            End If
        ElseIf AppUtilities.IsWordTable = True Then
            tableText = "highlighted"
            If AppUtilities.TableExists(tableText) Then
                wordFound = 1
            End If
            ' wordFound is a Short local starting at 0, so a missing highlighted table ends the
            ' handler silently before any prompt.
            If wordFound = 0 Then
                Exit Sub
            End If
            answer = MsgBox(AppUtilities.Messages(1366), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Export")
            If answer <> vbYes Then Exit Sub
            fileText = ""
            wordDialog = New SaveFileDialog
            wordDialog.FileName = fileText
            wordDialog.Filter = "EXCEL FILES (*.xlsx)|*.xlsx"
            wordDialog.Title = "Save As"
            wordDialog.InitialDirectory = AppUtilities.DataFolderPath
            If wordDialog.ShowDialog() <> DialogResult.OK Or wordDialog.FileName = String.Empty Then
                Exit Sub
            End If

            AppUtilities.CommandText = "select * from dict_2_word_columns_1"
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            exportTable = New DataTable()
            exportTable.Columns.Add("DOC_ID")
            For loopIndex = 2 To sourceTable.Columns.Count() - 2
                exportTable.Columns.Add(sourceTable.Columns(loopIndex).ColumnName)
            Next
            For loopIndex = 0 To sourceTable.Rows.Count - 1
                newRow = exportTable.NewRow
                'the document number starting from 1
                newRow("DOC_ID") = sourceTable.Rows(loopIndex).Item(0)
                For columnIndex = 2 To sourceTable.Columns.Count() - 2
                    newRow(sourceTable.Columns(columnIndex).ColumnName) = sourceTable.Rows(loopIndex).Item(columnIndex)
                Next
                exportTable.Rows.Add(newRow)
            Next
            sheetText = "COMMA"
            saved = AppUtilities.WriteWorksheetFile(wordDialog.FileName, exportTable, sheetText, AppUtilities.Messages(1744) & vbCrLf)
            If saved = True Then
                MsgBox(AppUtilities.Messages(1709))
            Else
                MsgBox(AppUtilities.Messages(1744) & vbCrLf)
            End If
        Else
            ' The last branch requires dict_3_codes and writes it unchanged, with no column
            ' reshaping.
            tableText = "dict_3_codes"
            If AppUtilities.TableExists(tableText) Then
                codeFound = 1
            End If
            ' codeFound also starts at 0, so a missing dict_3_codes table exits silently.
            If codeFound = 0 Then
                Exit Sub
            End If
            answer = MsgBox(AppUtilities.Messages(1366), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Export")
            If answer <> vbYes Then Exit Sub
            fileText = ""
            codeDialog = New SaveFileDialog
            codeDialog.FileName = fileText
            codeDialog.Filter = "EXCEL FILES (*.xlsx)|*.xlsx"
            codeDialog.Title = "Save As"
            codeDialog.InitialDirectory = AppUtilities.DataFolderPath
            If codeDialog.ShowDialog() <> DialogResult.OK Or codeDialog.FileName = String.Empty Then
                Exit Sub
            End If

            AppUtilities.CommandText = "select * from dict_3_codes"
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            sheetText = "COMMA"
            saved = AppUtilities.WriteWorksheetFile(codeDialog.FileName, sourceTable, sheetText, AppUtilities.Messages(1744) & vbCrLf)
            If saved = True Then
                MsgBox(AppUtilities.Messages(1709))
            Else
                MsgBox(AppUtilities.Messages(1744) & vbCrLf)
            End If
        End If
    End Sub

    Private Sub SaveButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SaveButton.MouseMove
        Dim buttonValue As Short = 0
        Dim shiftValue As Short = 0
        buttonValue = CShort(CInt(e.Button) \ &H100000)
        shiftValue = CShort(CInt(ModifierKeys) \ &H10000)
        SaveButton.BackColor = System.Drawing.ColorTranslator.FromOle(15130800)
    End Sub

    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        ' Sends "begin transaction" through ExecuteNonQuery and then rebinds the grid from
        ' ek10_windows_panels with row 0 selected.
        AppUtilities.CommandText = "begin transaction"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim selectedRow As Short = 0
        LoadGrid(selectedRow)
    End Sub

    Private Sub AddButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AddButton.MouseMove
        Dim buttonValue As Short = 0
        Dim shiftValue As Short = 0
        buttonValue = CShort(CInt(e.Button) \ &H100000)
        shiftValue = CShort(CInt(ModifierKeys) \ &H10000)
        AddButton.BackColor = System.Drawing.ColorTranslator.FromOle(15130800)
    End Sub

    ''' <summary>
    ''' Calls RunConditionalUpdate with tableName on every path. In word mode it also drops one
    ''' helper table if it exists: table_case_selection_invisible when IsEnabled is True, otherwise
    ''' ek4_words_list_selected. It then sets EndIndex to 3 and closes.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        Dim found As Short
        Dim tableText As String

        If AppUtilities.LevelIndex = 4 Then
            ' LastErrorCode is set to 572 only at LevelIndex 4, before any table work.
            AppUtilities.LastErrorCode = 572
        End If
        AppUtilities.RunConditionalUpdate(tableName)
        If AppUtilities.IsWordTable = True Then
            If AppUtilities.IsEnabled = True Then
                tableText = "table_case_selection_invisible"
                If AppUtilities.TableExists(tableText) Then
                    found = 1
                End If
                ' found starts at 0 and only one of the two checks runs per call, so a result
                ' cannot carry over from the other branch.
                If found = 1 Then
                    tableText = "text2"
                    AppUtilities.RunConditionalUpdate(tableText)
                    AppUtilities.CommandText = "drop table table_case_selection_invisible"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            Else
                tableText = "ek4_words_list_selected"
                If AppUtilities.TableExists(tableText) Then
                    found = 1
                End If
                If found = 1 Then
                    AppUtilities.CommandText = "drop table ek4_words_list_selected"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
        End If
        AppUtilities.EndIndex = 3
        Me.Close()
    End Sub

    Private Sub CancelButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CancelButton.MouseMove
        Dim buttonValue As Short = 0
        Dim shiftValue As Short = 0
        buttonValue = CShort(CInt(e.Button) \ &H100000)
        shiftValue = CShort(CInt(ModifierKeys) \ &H10000)
        CancelButton.BackColor = System.Drawing.ColorTranslator.FromOle(15130800)
    End Sub

    Private Sub IconCancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IconCancelButton.Click
        ' Runs the same path as the text Cancel button, passing CancelButton as the sender.
        CancelButton_Click(CancelButton, New System.EventArgs)
    End Sub

    Private Sub TableExportForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form is disposed as soon as it closes, so showing it again needs a new
        ' TableExportForm.
        Me.Dispose()
    End Sub

    Private Sub TableExportForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' The order matters: tableName is set first, the source query is chosen, ek10_windows_panels
    ''' is rebuilt from it, the text tables are prepared, and only then is the grid bound.
    ''' </summary>
    Private Sub TableExportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim selectedRow As Short
        Dim panelTable As System.Data.DataTable
        Dim newRow As System.Data.DataRow
        Dim sourceTable As System.Data.DataTable
        Dim tableText As String

        ' tableName is fixed here for the form's lifetime; later changes to IsWordTable do
        ' not change it.
        If AppUtilities.IsWordTable = False Then
            tableName = "text1"
        Else
            tableName = "text2"
        End If
        ' Captions and tooltips come from fixed Messages indexes, and the Save caption is forced
        ' to upper case.
        Me.Text = AppUtilities.Messages(1101)
        ToolTips.SetToolTip(CancelButton, AppUtilities.Messages(171))
        ToolTips.SetToolTip(OkButton, AppUtilities.Messages(180))
        OkButton.Text = AppUtilities.Messages(181)
        AddButton.Text = AppUtilities.Messages(227)
        TitleLabel.Text = AppUtilities.Messages(1470)
        ToolTips.SetToolTip(AddButton, AppUtilities.Messages(428))
        CancelButton.Text = AppUtilities.Messages(438)
        ToolTips.SetToolTip(IconCancelButton, AppUtilities.Messages(439))
        SaveButton.Text = UCase(AppUtilities.Messages(1375))
        ToolTips.SetToolTip(SaveButton, AppUtilities.Messages(906))

        ' The wait cursor stays in place until the theme has been applied at the end of Load.
        Cursor.Current = Cursors.WaitCursor

        ' Word mode always reads dict_2_word_columns_1. Otherwise TopMargin selects the query, and
        ' a TopMargin value with no Case leaves CommandText holding whatever text the previous
        ' database call set.
        If AppUtilities.IsWordTable = True Then
            AppUtilities.CommandText = "SELECT null as sel0, sequ, attributo from dict_2_word_columns_1"
        Else
            Select Case AppUtilities.TopMargin
                Case 1
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations from vars_and_vals"
                Case 3
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations from vars_and_vals"
                Case 2
                    AppUtilities.CommandText = "SELECT null as sel0, sequ, attributo from dict_1_ut_columns"
                Case 4
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations from table_code_request_attributes"
                Case 8
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations from vars_and_vals"
                Case 21
                    AppUtilities.CommandText = "SELECT null as sel0, idword as sequ, attributo from dict_2_word_columns_2"
                Case 22
                    AppUtilities.CommandText = "SELECT null as sel0, idword as sequ, attributo from dict_2_word_columns_2"
                Case 10
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations from vars_and_vals"
                Case 13
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, null as abbreviations, reference FROM codebook WHERE attribute = 0 order by idorder "
                Case 14
                    AppUtilities.CommandText = "SELECT null as sel0, attribute, abbreviations FROM codebook WHERE attribute = 0 order by idorder "
                Case 15
                    ' Cases 15 and 51 return no sel0 column, so firstColumn stays 0 for them; the
                    ' other queries start with sel0 and shift the read to column 1.
                    AppUtilities.CommandText = "SELECT attribute, abbreviations FROM codebook WHERE attribute = 0 order by idorder "
                Case 51
                    AppUtilities.CommandText = "SELECT attribute, abbreviations FROM codebook WHERE attribute = 0 and levels > 0 order by idorder "
                Case 77
                    AppUtilities.CommandText = "SELECT null as sel0, sequ,  AS " & AppUtilities.Labels(4) & " LONG CHAR(254) FROM (select A1.SEQU,  from archivio A1 WHERE  is not null or  <> '' ) AS TEMP"
                Case 78
                    AppUtilities.CommandText = "SELECT null as sel0, sequ,  AS " & AppUtilities.Labels(4) & ", AS " & AppUtilities.Labels(5) & " LONG CHAR(254) FROM (select A1.SEQU,  from archivio A1 WHERE  is not null or  <> '' ) AS TEMP"
            End Select
        End If
        'If window = values of sql join
        If AppUtilities.IsCollapsed = True Then
            ' IsCollapsed overrides any query chosen above.
            AppUtilities.CommandText = "select * from archivio_simple_join"
        End If

        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        tableText = "ek10_windows_panels"
        AppUtilities.RunConditionalUpdate(tableText)
        ' The panel table is created fresh on each load with three columns, and only attribute is
        ' NOT NULL.
        AppUtilities.CommandText = "create table ek10_windows_panels( attribute text NOT NULL, abbreviations text, myorder integer ) "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        panelTable = New System.Data.DataTable
        panelTable.Columns.Add("attribute")
        panelTable.Columns.Add("abbreviations")
        panelTable.Columns.Add("myorder")
        Dim firstColumn As Integer = 0
        ' Skips a leading sel0 column, so "attribute" always takes the first real data column.
        If sourceTable.Columns.Count > 0 AndAlso sourceTable.Columns(0).ColumnName = "sel0" Then
            firstColumn = 1
        End If
        For loopIndex = 0 To sourceTable.Rows.Count - 1
            newRow = panelTable.NewRow
            newRow.Item("attribute") = sourceTable.Rows(loopIndex).Item(firstColumn)
            ' abbreviations holds the 1-based row position in word mode, at TopMargin 51 or when
            ' collapsed; it holds 0 at TopMargin 77 or 78; otherwise it copies the next source
            ' column. Example: the third row at TopMargin 51 gets 3, while at TopMargin 1 it gets
            ' column 2 of the sel0, attribute, abbreviations query.
            If AppUtilities.IsWordTable = True Or AppUtilities.TopMargin = 51 Or AppUtilities.IsCollapsed = True Then
                newRow.Item("abbreviations") = loopIndex + 1
            ElseIf AppUtilities.TopMargin = 77 Or AppUtilities.TopMargin = 78 Then
                newRow.Item("abbreviations") = 0
            Else
                newRow.Item("abbreviations") = sourceTable.Rows(loopIndex).Item(firstColumn + 1)
            End If
            ' myorder is always 0 here, so LoadGrid ticks no boxes right after a load.
            newRow.Item("myorder") = 0
            panelTable.Rows.Add(newRow)
        Next
        ' The in-memory rows are handed to BulkCopyValue together with the target table name
        ' ek10_windows_panels.
        AppUtilities.BulkCopyValue(panelTable, "ek10_windows_panels")
        If Not AppUtilities.IsWordTable Then
            ' At TopMargin 51, an empty row goes into text2 only when TableExists reports no
            ' text1; other non-word modes call RunConditionalUpdate with "text1" first and always
            ' insert the row.
            If AppUtilities.TopMargin = 51 Then
                tableText = "text1"
                If AppUtilities.TableExists(tableText) = False Then
                    AppUtilities.CommandText = "insert into text2(text) values('') "
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            Else
                tableText = "text1"
                AppUtilities.RunConditionalUpdate(tableText)
                AppUtilities.CommandText = "insert into text2(text) values('') "
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If
        ' There is no WHERE clause, so every row of the tableName table gets its name plus a
        ' trailing space, for example "text1 ".
        AppUtilities.CommandText = " update " & tableName & " set text = '" & tableName & " '"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' selectedRow is an unassigned Short, so it is 0 and LoadGrid selects the first row.
        LoadGrid(selectedRow)

        AppUtilities.ApplyTheme(Me)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Word mode lists every panel row, while other modes leave out rows whose attribute is empty.
    ''' selectedRow is passed ByRef but only read.
    ''' </summary>
    Private Sub LoadGrid(ByRef selectedRow As Short)
        Dim rowIndex As Integer
        Dim checkColumn As DataGridViewCheckBoxColumn
        Dim panelTable As System.Data.DataTable

        If AppUtilities.IsWordTable = True Then
            AppUtilities.CommandText = "select * from ek10_windows_panels"
        Else
            AppUtilities.CommandText = "select * from ek10_windows_panels where attribute <> ''"
        End If
        panelTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' At LevelIndex 3 with fewer than two rows, the handler reports the problem, sets
        ' ConnectFailureCode to 53 and returns, leaving the grid as it was.
        If AppUtilities.LevelIndex = 3 And panelTable.Rows.Count < 2 Then
            MsgBox("Not enough items to continue.")
            AppUtilities.ConnectFailureCode = 53
            Exit Sub
        End If

        ' The DataSource must be cleared before Rows.Clear, because clearing the rows of a
        ' data-bound DataGridView throws InvalidOperationException.
        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.Columns.Clear()
        ' creo le checkboxcolumn per le righe 
        checkColumn = New DataGridViewCheckBoxColumn
        Me.DataGrid.Columns.Add(CType(checkColumn, DataGridViewColumn))
        checkColumn.HeaderText = String.Empty
        checkColumn.Name = "sel0"
        Me.DataGrid.Columns(0).Resizable = DataGridViewTriState.False
        Me.DataGrid.DataSource = panelTable
        For rowIndex = 0 To Me.DataGrid.Rows.Count() - 1
            ' Cells(3) is myorder, and a value of 1 ticks that row's checkbox.
            If Me.DataGrid.Rows(rowIndex).Cells(3).Value = 1 Then
                Me.DataGrid.Rows(rowIndex).Cells(0).Value = True
            End If
        Next rowIndex
        Me.DataGrid.Columns(0).Visible = True
        Me.DataGrid.Columns(1).Visible = True
        Me.DataGrid.Columns(2).Visible = False
        Me.DataGrid.Columns(3).Visible = False
        ' Column widths are 5% and 80% of the grid width; a 400-pixel grid gives 20 and 320.
        Me.DataGrid.Columns(0).Width = Me.DataGrid.Width * 5 / 100
        Me.DataGrid.Columns(1).Width = Me.DataGrid.Width * 80 / 100

        Me.DataGrid.Refresh()
        ' The grid must contain row selectedRow, so with the default 0 at least one row is needed.
        Me.DataGrid.Rows(selectedRow).Selected = True
    End Sub

    Private Sub TableExportForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim buttonValue As Short = 0
        Dim shiftValue As Short = 0
        buttonValue = CShort(CInt(e.Button) \ &H100000)
        shiftValue = CShort(CInt(ModifierKeys) \ &H10000)
        ' All four buttons go back to the same color whenever the pointer moves over the form
        ' itself.
        OkButton.BackColor = System.Drawing.ColorTranslator.FromOle(16777215)
        SaveButton.BackColor = System.Drawing.ColorTranslator.FromOle(16777215)
        AddButton.BackColor = System.Drawing.ColorTranslator.FromOle(16777215)
        CancelButton.BackColor = System.Drawing.ColorTranslator.FromOle(16777215)
    End Sub

    Private Sub DataGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellClick
        ' A RowIndex of -1 is the header row, which is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Only clicks on the checkbox column do anything.
        If e.ColumnIndex = 0 Then
            Dim attributeText As String

            attributeText = CStr(Me.DataGrid.Rows(e.RowIndex).Cells(1).Value)
            ' Doubling single quotes keeps the value inside the SQL string literal, so O'Neil
            ' becomes O''Neil.
            attributeText = Replace(attributeText, "'", "''")

            ' EditedFormattedValue is read because the checkbox's Value has not been committed
            ' when CellClick fires, while the edited value already shows the new state.
            If Me.DataGrid.Rows(e.RowIndex).Cells(0).EditedFormattedValue = True Then
                AppUtilities.CommandText = "update vars_and_vals set  = 1 where attribute = '" & attributeText & "'"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' archivio's column named by tableName is then set from vars_and_vals for the same
                ' attribute, so both tables follow each click.
                AppUtilities.CommandText = "update archivio set " & tableName & " = (select  from vars_and_vals where attribute = '" & attributeText & "')"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = "update vars_and_vals set  = 0 where attribute = '" & attributeText & "'"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "update archivio set " & tableName & " = (select  from vars_and_vals where attribute = '" & attributeText & "')"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            Dim rowNumber As Short
            rowNumber = CShort(e.RowIndex)
        End If
    End Sub

    Private Sub DataGrid_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DataGrid.Sorted
        ' Each sort keeps the shared IsWordTable flag at the mode tableName was set for in Load,
        ' so LoadGrid's row filter and the Ok and Save paths stay; the reload keeps the sort.
        Dim sortText As String = ""
        Dim rowIndex As Integer
        If TypeOf Me.DataGrid.DataSource Is DataTable Then
            ' The sort is captured before LoadGrid binds a new DataTable, because the new view
            ' would otherwise come back unsorted.
            sortText = CType(Me.DataGrid.DataSource, DataTable).DefaultView.Sort
        End If
        If tableName = "text2" Then
            AppUtilities.IsWordTable = True
        Else
            AppUtilities.IsWordTable = False
        End If
        Dim selectedRow As Short = 0
        LoadGrid(selectedRow)
        ' The saved sort is reapplied only when one existed, and only to a DataTable source.
        If sortText <> "" AndAlso TypeOf Me.DataGrid.DataSource Is DataTable Then
            CType(Me.DataGrid.DataSource, DataTable).DefaultView.Sort = sortText
            ' Reordering the view rebuilds the bound rows, which clears the unbound checkbox
            ' cells, so boxes are ticked again from myorder.
            For rowIndex = 0 To Me.DataGrid.Rows.Count() - 1
                If Me.DataGrid.Rows(rowIndex).Cells(3).Value = 1 Then
                    Me.DataGrid.Rows(rowIndex).Cells(0).Value = True
                End If
            Next rowIndex
        End If
    End Sub

End Class
