' Loads a tabular source file into RecordsTable and binds it to the Pages grid. Excel files are
' read through OLE DB and other formats through AppUtilities readers. Alongside it, the method
' builds a Detail grid whose single row holds each column's kind (Category, Numeric Category,
' Numeric, Year, Timing) and a Results grid whose single row holds the column headers.
' ExportAndShowResults then validates the grids using those kinds and the Release checkboxes,
' collecting messages in _userName, and writes each checked row into a text file and optionally a
' second, header-led file. The three grids share positions: grid column k in each describes the
' same data column, with index 0 reserved for Release.
Imports System.Data.OleDb
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public NotInheritable Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Start: loads the source file that OpenFile took into the grids. LoadSourceFile shows its own
    ''' message when the load fails.
    ''' </summary>
    Private Sub ReloadSourceFile(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButton.Click
        ' The Boolean result is discarded, since LoadSourceFile reports its own failures.
        ' ExportAndShowResults also calls this directly, passing Me and a new EventArgs, to
        ' rebuild the grids after writing a file.
        LoadSourceFile(_currentFilePath)
    End Sub

    ''' <summary>
    ''' Builds empty Pages, Detail and Results grids for records typed in by hand, as LoadSourceFile
    ''' builds them for a file: an empty RecordsTable and pending list, the Release check column at
    ''' index 0 of all three grids, and the single row of the Detail and Results grids.
    ''' </summary>
    Private Sub PrepareGrids()
        ' A fresh table and pending list are assigned rather than cleared, so the Pages grid binds
        ' to a table with no columns and no rows from an earlier load.
        RecordsTable = New DataTable : PendingItems = New List(Of String)
        GetPagesGrid().DataSource = RecordsTable
        GetPagesGrid().TopLeftHeaderCell.Value = "REL NUM"
        ' Inserting the check column at 0 shifts every bound data column one position right, which
        ' is why the rest of this class addresses data column i as grid column i + 1.
        GetPagesGrid().Columns.Insert(0, New DataGridViewCheckBoxColumn(True))
        GetPagesGrid().Columns(0).HeaderText = "Release"
        Dim newColumn As New DataGridViewCheckBoxColumn
        newColumn.Name = "Release"
        GetDetailGrid().Columns.Add(newColumn)
        GetResultsGrid().Columns.Add("Release", "Release")
        GetPagesGrid().Columns(0).Width = 25
        ' The unbound Results and Detail grids get their one row here. Disabling
        ' AllowUserToAddRows afterwards stops the Detail grid from showing a second, new-row line
        ' beneath row 0.
        GetResultsGrid().Rows.Add()
        GetDetailGrid().Rows.Add()
        GetDetailGrid().AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Returns True once the grids are built, even when the classification loop inside raised and
    ''' was reported. It returns False when the table is missing or has fewer than two rows, when
    ''' LastErrorCode is 97, or when the outer Try catches an exception. In that last case it shows
    ''' a message, uncollapses Panel2 and clears _isBusy. The extension decides the reader:
    ''' .XLS/.XLSX go through OLE DB, .TXT goes through LoadDelimitedFile, and other extensions go
    ''' through the remaining AppUtilities readers.
    ''' </summary>
    Private Function LoadSourceFile(ByVal filePath As String) As Boolean
        ' The export dialog's FileName is read first. The non-Excel readers below fall back to
        ' filePath only when this value is empty, so a non-empty dialog name is what they open.
        _currentProjectPath = GetExportDialog().FileName
        IO.Path.GetFileName(filePath)
        IO.Path.GetDirectoryName(filePath)
        Dim extension As String = IO.Path.GetExtension(filePath)
        Try
            Select Case GetVisibleCheck().Checked
                Case True
                Case False
                    AppUtilities.LastErrorCode = 2032
            End Select

            ' Both prefixes are looked up from AppUtilities tables and are only passed on to
            ' ReadWorksheetTable.
            Dim chunksPrefix As String = AppUtilities.Messages(1744) & "_#" : Dim wordsPrefix As String = AppUtilities.Labels(62)
            ' excel
            Dim cn As OleDbConnection = Nothing : Dim i, j As Integer
            Dim columnKind As Integer

            ' ToUpper makes the comparison case-insensitive, so .xls, .Xlsx and .XLS all take the
            ' OLE DB path.
            Dim isExcel As Boolean = (extension.ToUpper = ".XLSX" Or extension.ToUpper = ".XLS")
            If isExcel Then
                ' Any previous table and pending list are cleared and dropped before a new pair is
                ' made, so rows from an earlier file never mix with this one.
                If Not (RecordsTable Is Nothing) Then
                    RecordsTable.Clear()
                    RecordsTable.Dispose()
                    PendingItems.Clear()
                    PendingItems = Nothing
                End If
                RecordsTable = New DataTable : PendingItems = New List(Of String)
                cn = New OleDbConnection("" & filePath & "")
                Using cn
                cn.Open()
                cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
                ' The sheet name is the Mode combo's selected item, wrapped in square brackets so
                ' that names with spaces or a trailing $ are accepted in the SELECT.
                Using adap = New OleDbDataAdapter("select * from [" & GetModeCombo().SelectedItem.ToString & "]", cn)
                ' FillSchema runs before Fill so every column can be retyped to String while the
                ' table is still empty. A DataTable refuses a DataType change once a column holds
                ' data, so swapping the order would throw.
                adap.FillSchema(RecordsTable, SchemaType.Source)
                For i = 0 To RecordsTable.Columns.Count - 1
                    RecordsTable.Columns(i).DataType = GetType(String)
                Next
                adap.Fill(RecordsTable)
                End Using
                End Using
            Else
                Dim isOther As Boolean = (extension.ToUpper <> ".TXT" And extension.ToUpper <> "" And
                    extension.ToUpper <> "" And extension.ToUpper <> "")
                If isOther Then
                    AppUtilities.ReadWorksheetTable(filePath, RecordsTable, wordsPrefix, chunksPrefix)
                End If
            End If

            ' PendingItems is replaced with an empty list for every file type, so any entries it
            ' held before this load are gone afterwards.
            PendingItems = New List(Of String)
            If extension.ToUpper <> ".TXT" And extension.ToUpper <> "" And
                extension.ToUpper <> "" And extension.ToUpper <> "" Then
                If RecordsTable Is Nothing Then
                    MessageBox.Show(ReadSettingText("", ""))
                    Return False
                End If
                ' Forcing String columns lets the blank-row filter below treat each non-null value
                ' with TryCast(value, String) and Trim.
                For j = 0 To RecordsTable.Columns.Count - 1
                    RecordsTable.Columns(j).DataType = GetType(String)
                Next
                ' Only tables with at least two rows continue. A table with one row or none is
                ' reported and the load fails.
                If RecordsTable.Rows.Count > 1 Then
                    ' Keeps a row unless every value is DBNull or whitespace. For example,
                    ' {DBNull, "  "} is dropped and {DBNull, "A"} is kept. If no row survives,
                    ' CopyToDataTable throws, and the outer Catch reports the failure.
                    RecordsTable = (From row As DataRow In RecordsTable.Rows
                                    Where row.ItemArray.All(Function(value As Object) _
                                    TypeOf value Is System.DBNull _
                           OrElse String.Compare((TryCast(value, String)).Trim(), String.Empty) = 0) = False).CopyToDataTable()
                Else
                    MessageBox.Show(ReadSettingText("", ""))
                    Return False
                End If
            Else
                ' For .TXT files the Mode combo's selected item doubles as the field separator
                ' instead of a sheet name. The file read is _currentProjectPath, which becomes
                ' filePath only if the dialog name was empty.
                If extension.ToUpper = ".TXT" Then
                    Dim separator As String = Nothing
                    If GetModeCombo().SelectedItem.ToString = "" Then
                        separator = ""
                    Else
                        separator = GetModeCombo().SelectedItem.ToString
                    End If
                    If _currentProjectPath = "" Or _currentProjectPath = String.Empty Then
                        _currentProjectPath = filePath
                    End If
                    RecordsTable = AppUtilities.LoadDelimitedFile(_currentProjectPath, separator)
                ElseIf extension.ToUpper = "" Then
                    If _currentProjectPath = "" Or _currentProjectPath = String.Empty Then
                        _currentProjectPath = filePath
                    End If
                    RecordsTable = AppUtilities.LoadSpssFile(_currentProjectPath)
                ElseIf extension.ToUpper = "" Then
                    If _currentProjectPath = "" Or _currentProjectPath = String.Empty Then
                        _currentProjectPath = filePath
                    End If
                    Dim jsonText As String = IO.File.ReadAllText(_currentProjectPath)
                    RecordsTable = AppUtilities.ParseJsonToTable(jsonText)
                ElseIf extension.ToUpper = "" Then
                    If _currentProjectPath = "" Or _currentProjectPath = String.Empty Then
                        _currentProjectPath = filePath
                    End If
                    Dim xmlText As String = IO.File.ReadAllText(_currentProjectPath)
                    RecordsTable = AppUtilities.XmlToDataTable(xmlText)
                End If
            End If
            ' Error code 97 is cleared here so it does not affect the next load, and the method
            ' returns False without a message of its own.
            If AppUtilities.LastErrorCode = 97 Then
                AppUtilities.LastErrorCode = 0
                Return False
            End If


            ' The non-Excel readers can hand back Nothing, so the check is repeated before the
            ' table is bound to the grid.
            If RecordsTable Is Nothing Then
                MessageBox.Show(ReadSettingText("", ""))
                Return False
            End If
            GetPagesGrid().DataSource = RecordsTable

            GetPagesGrid().TopLeftHeaderCell.Value = "REL NUM"

            ' The same column layout as PrepareGrids: a Release check column at index 0 of the
            ' Pages, Detail and Results grids.
            GetPagesGrid().Columns.Insert(0, New DataGridViewCheckBoxColumn(True))
            GetPagesGrid().Columns(0).HeaderText = "Release"
            Dim newColumn As New DataGridViewCheckBoxColumn
            With newColumn
                .Name = "Release"
            End With
            GetDetailGrid().Columns.Add(newColumn)
            GetResultsGrid().Columns.Add("Release", "Release")
            GetPagesGrid().Columns(0).Width = 25
            ' One combo column in Detail and one text column in Results are added per data column.
            ' All three grids therefore end with RecordsTable.Columns.Count + 1 columns; for
            ' example, a 3-column table gives 4 grid columns in each.
            Dim columnNumber As Integer = 1
            For Each c As DataColumn In RecordsTable.Columns
                Dim dgc As New DataGridViewComboBoxColumn
                ' columnNumber starts at 1, so only the first data column's list offers Timing.
                If columnNumber = 1 Then
                    Dim s() = New Object() {"Category", "Numeric Category", "Numeric", "Year", "Timing"}
                    dgc.Items.AddRange(s)
                Else
                    Dim s = New Object() {"Category", "Numeric Category", "Numeric", "Year"}
                    dgc.Items.AddRange(s)
                End If
                GetDetailGrid().Columns.Add(dgc)
                Dim dgr As New DataGridViewTextBoxColumn
                GetResultsGrid().Columns.Add(dgr)
                columnNumber += 1
            Next
            ' These Rows.Add calls create row 0 of Results and Detail, which the loop below and
            ' ExportAndShowResults read and write.
            GetResultsGrid().Rows.Add()
            GetDetailGrid().Rows.Add()

            ' requestedChunck and requestedYear let only the first column of kind 2 become Numeric
            ' Category and only the first of kind 4 become Year. NavigationMode stays -1 when no
            ' column becomes Numeric Category. _isBusy is raised for the duration of the loop.
            Dim requestedChunck As Boolean = False : Dim requestedYear As Boolean = False : _isBusy = True : NavigationMode = -1

            Try
                ' i runs over data-table indexes, from 0 to Detail column count minus 2, and
                ' writes to grid column i + 1 because of Release at 0. For example, 4 Detail
                ' columns give i = 0, 1, 2.
                For i = 0 To GetDetailGrid().ColumnCount - 2
                    ' BuildColumnTable returns a kind code for the column. The Select maps 0 to
                    ' Timing, 1 to Category, 2 to Numeric Category (later 2s become Numeric), 3 to
                    ' Numeric, and 4 to Year for the first one only.
                    columnKind = BuildColumnTable(RecordsTable.Columns(i).ColumnName, i, RecordsTable)
                    Select Case columnKind
                        Case 0
                            GetDetailGrid().Rows(0).Cells(i + 1).Value = "Timing"
                            GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.Orange
                        Case 1
                            GetDetailGrid().Rows(0).Cells(i + 1).Value = "Category"
                            GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.LightBlue
                        Case 2
                            If Not requestedChunck Then
                                requestedChunck = True
                                GetDetailGrid().Rows(0).Cells(i + 1).Value = "Numeric Category"
                                GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.LightGreen
                                NavigationMode = i + 1   '---> column where there is the numeric category (min.,max,mean,etc)

                                ' TruncateColumnText receives the data-table index i, not the grid
                                ' index i + 1.
                                TruncateColumnText(i)
                            Else
                                GetDetailGrid().Rows(0).Cells(i + 1).Value = "Numeric"
                                GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.LightYellow
                            End If
                        Case 3
                            GetDetailGrid().Rows(0).Cells(i + 1).Value = "Numeric"
                            GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Case 4
                            ' A second column of kind 4 gets no value at all. ExportAndShowResults
                            ' reports a Detail cell left at Nothing as an error, so such a file
                            ' cannot be exported until that cell is chosen by hand.
                            If Not requestedYear Then
                                requestedYear = True
                                GetDetailGrid().Rows(0).Cells(i + 1).Value = "Year"
                                GetPagesGrid().Columns(i + 1).DefaultCellStyle.BackColor = Color.Aqua
                            End If
                    End Select

                    ' Category and Numeric Category result cells are coloured green and every
                    ' other kind khaki. Both receive the column header and stay editable.
                    If Convert.ToString(GetDetailGrid().Rows(0).Cells(i + 1).Value) = "Category" OrElse
                    Convert.ToString(GetDetailGrid().Rows(0).Cells(i + 1).Value) = "Numeric Category" Then
                        GetResultsGrid().Rows(0).Cells(i + 1).Style.BackColor = Color.LightGreen
                        GetResultsGrid().Rows(0).Cells(i + 1).Style.SelectionBackColor = Color.Green
                        GetResultsGrid().Rows(0).Cells(i + 1).Value = GetPagesGrid().Columns(i + 1).HeaderText

                        GetResultsGrid().Rows(0).Cells(i + 1).ReadOnly = False
                    Else
                        GetResultsGrid().Rows(0).Cells(i + 1).Style.BackColor = Color.Khaki
                        GetResultsGrid().Rows(0).Cells(i + 1).Style.SelectionBackColor = Color.Yellow
                        GetResultsGrid().Rows(0).Cells(i + 1).Value = GetPagesGrid().Columns(i + 1).HeaderText
                        GetResultsGrid().Rows(0).Cells(i + 1).ReadOnly = False
                    End If
                    ' Every row starts checked for release, so by default an export takes all
                    ' rows.
                    For j = 0 To GetPagesGrid().Rows.Count - 1
                        GetPagesGrid().Item(0, j).Value = True
                    Next
                Next
            Catch ex As Exception
                ' A failure during classification is shown but does not fail the load. Execution
                ' falls through to Return True, leaving the grids partly classified.
                MessageBox.Show(ex.Message)
                Trace.TraceError(ex.StackTrace)
                GetOutputTextBox().ForeColor = Color.Red : GetOutputTextBox().Text = ex.Message
            End Try

            ' AllowUserToAddRows is switched off only after Rows.Add, which keeps Detail at the
            ' single row 0 that ExportAndShowResults reads.
            _isBusy = False : GetDetailGrid().AllowUserToAddRows = False : Return True

        Catch ex As Exception
            ' .TXT failures show the settings text. Other extensions get a fixed warning, and the
            ' exception text appears in red in the output box.
            If extension.ToUpper = ".TXT" Then
                MessageBox.Show(ReadSettingText("", ""))
            Else
                MessageBox.Show("This file cannot be processed" & vbCrLf & "by the elaboration environment",
                      "",
                      MessageBoxButtons.OK,
                      MessageBoxIcon.Warning)
                GetOutputTextBox().ForeColor = Color.Red : GetOutputTextBox().Text = ex.Message
            End If
            ' Panel2 is uncollapsed so the output box holding the error is visible.
            GetMainSplit().Panel2Collapsed = False : _isBusy = False : Return False
        End Try

    End Function

    ''' <summary>
    ''' Validates the grids and writes every checked Pages row as a record, in three phases. First
    ''' come per-column checks on the Detail kinds, then a count of checked rows that sets size
    ''' switches, then the record loop that builds the shown text and the output files. Problems are
    ''' appended to _userName and set hasErrors, and the messages replace the normal output.
    ''' Requires Detail row 0 and one PendingItems entry per Pages row.
    ''' </summary>
    Private Sub ExportAndShowResults()
        Try
            Dim stringBuilder As New StringBuilder
            ' Save and Reset stay disabled until a run completes; SaveButton is re-enabled only in
            ' the branch without errors.
            SaveButton.Enabled = False : ResetButton.Enabled = False
            GetResultsGrid().DataSource = Nothing : GetFileList().ClearSelected() : GetDetailGrid().ClearSelection()
            GetPagesGrid().ClearSelection() : GetDetailGrid().Text = String.Empty : GetApplyButton().Visible = False : GetOutputTextBox().ReadOnly = True
            GetOutputTextBox().Text = String.Empty

            ' _userName serves as the accumulator for all error text in this method and is emptied
            ' at the start of each run.
            Dim hasErrors As Boolean = False : _userName = String.Empty
            If GetPagesGrid().Rows.Count > 0 Then

                Dim recordCount As Integer = 0 : GetLoadProgress().Maximum = GetPagesGrid().RowCount : GetLoadProgress().Step = 1
                GetLoadProgress().Value = 1
                Dim hasNumericCategory As Boolean = False : Dim categoryCount As Integer = 0
                Dim distinctTable As DataTable
                ' Walks data columns from last to first, skipping Release at 0. A Detail cell that
                ' is Nothing, or whose text is longer than 25 characters, is reported as an error.
                For colIndex As Integer = GetPagesGrid().Columns.Count - 1 To 1 Step -1
                    If (GetDetailGrid().Rows(0).Cells(colIndex).Value Is Nothing _
                    OrElse GetDetailGrid().Rows(0).Cells(colIndex).Value.ToString.Length > 25) Then
                        _userName &= ReadSettingText("", "") & "" &
                         GetPagesGrid().Columns(colIndex).Name & ""
                        hasErrors = True
                    Else
                        GetDetailGrid().Rows(0).Cells(colIndex).Style.BackColor = Color.White
                    End If
                    If GetDetailGrid().Rows(0).Cells(colIndex).Value IsNot Nothing _
                        AndAlso GetDetailGrid().Rows(0).Cells(colIndex).Value.ToString = "Numeric" Then
                        GetPagesGrid().Columns(colIndex).DefaultCellStyle.BackColor = Color.LightYellow
                    End If
                    If GetDetailGrid().Rows(0).Cells(colIndex).Value IsNot Nothing _
                    AndAlso GetDetailGrid().Rows(0).Cells(colIndex).Value.ToString = "Numeric Category" Then
                        GetPagesGrid().Columns(colIndex).DefaultCellStyle.BackColor = Color.LightGreen
                        ' At least one Numeric Category column is required; its absence is
                        ' reported once, after the loop.
                        hasNumericCategory = True
                    End If
                    If GetDetailGrid().Rows(0).Cells(colIndex).Value IsNot Nothing _
                    AndAlso GetDetailGrid().Rows(0).Cells(colIndex).Value.ToString = "Category" Then
                        ' A Category column must pass IsValidName, have between 2 and DefaultWidth
                        ' distinct values, and have a name of at most 25 characters.
                        If Not IsValidName(GetPagesGrid().Columns(colIndex).Name) Then
                            _userName &= ReadSettingText("", "") & "" &
                             GetPagesGrid().Columns(colIndex).Name & "" &
                             ReadSettingText("", "") & "}"
                            hasErrors = True
                        End If
                        GetPagesGrid().Columns(colIndex).DefaultCellStyle.BackColor = Color.LightBlue
                        categoryCount += 1
                        ' Distinct values are counted by copying the column into a one-column
                        ' table and calling ToTable with distinct set to True. For example, cells
                        ' A, B, A give 2 rows, which passes the lower bound.
                        Dim dt As New DataTable(GetPagesGrid().Columns(colIndex).Name)
                        dt.Columns.Add(GetPagesGrid().Columns(colIndex).Name, GetType(String))
                        For Each row As DataGridViewRow In GetPagesGrid().Rows
                            Dim dr As DataRow = dt.NewRow
                            dr(GetPagesGrid().Columns(colIndex).Name) = row.Cells(GetPagesGrid().Columns(colIndex).Name).Value
                            dt.Rows.Add(dr)
                        Next
                        distinctTable = dt.DefaultView.ToTable(True, GetPagesGrid().Columns(colIndex).Name)
                        If distinctTable.Rows.Count > AppUtilities.DefaultWidth Then
                            _userName &= ReadSettingText("", "") & "" &
                             GetPagesGrid().Columns(colIndex).Name & "" &
                             ReadSettingText("", "") & "}"
                            hasErrors = True
                        ElseIf distinctTable.Rows.Count < 2 Then
                            _userName &= ReadSettingText("", "") & "" &
                             GetPagesGrid().Columns(colIndex).Name & "" &
                             ReadSettingText("", "") & "}"
                            hasErrors = True
                        End If
                    End If
                    If GetDetailGrid().Rows(0).Cells(colIndex).Value IsNot Nothing _
                        AndAlso GetDetailGrid().Rows(0).Cells(colIndex).Value.ToString = "Category" _
                        AndAlso GetPagesGrid().Columns(colIndex).Name.Length > 25 Then
                        _userName &= ReadSettingText("", "") & "" & GetPagesGrid().Columns(colIndex).Name &
                         "" & ReadSettingText("", "") & "}"
                        hasErrors = True
                    End If
                Next colIndex
                If Not hasNumericCategory Then
                    _userName &= ReadSettingText("", "")
                    hasErrors = True
                End If

                ' More than 50 Category columns is an error; exactly 50 passes.
                If categoryCount > 50 Then
                    _userName &= ReadSettingText("", "") & "" & categoryCount.ToString & ""

                    hasErrors = True
                End If
                Dim mycheckBox As New DataGridViewCheckBoxCell
                ' stepOrig counts checked rows. riempiDrTable turns on once any row's pending text
                ' exceeds 2000 characters. stepList decides whether the second, header-led file is
                ' written. justTable is handed to FindLongToken for each row until it becomes
                ' True.
                Dim stepOrig As Integer = 0
                Dim riempiDrTable As Boolean = False
                Dim stepList As Boolean = True
                Dim justTable As Boolean = False

                Cursor.Current = Cursors.WaitCursor
                For i As Integer = 0 To GetPagesGrid().Rows.Count - 1

                    ' These length tests index PendingItems only when a Numeric Category column
                    ' exists, because AndAlso stops before the index otherwise.
                    If Not riempiDrTable AndAlso hasNumericCategory AndAlso
                           PendingItems(i).Length > 2000 Then
                        riempiDrTable = True
                    End If
                    If stepList AndAlso hasNumericCategory AndAlso
                               PendingItems(i).Length > 30000 Then
                        stepList = False
                    End If
                    ' Grid size alone can disable the second file. For example, a 15-row grid or a
                    ' 100000-row grid turns stepList off whatever the text lengths.
                    If GetPagesGrid().Rows.Count < 20 Or GetPagesGrid().Rows.Count > 99999 Then
                        stepList = False
                    End If
                    ' Once justTable is True, FindLongToken is no longer called for later rows.
                    If Not justTable Then
                        Dim wrd = String.Empty
                        Dim itemText As String = PendingItems(i)
                        DatabaseInstaller.FindLongToken(itemText, wrd, justTable)
                    End If
                    mycheckBox = CType(GetPagesGrid().Rows(i).Cells(0), DataGridViewCheckBoxCell)

                    ' A row counts as unchecked only when its box value is Nothing, "0", False or Unchecked.
                    If mycheckBox.Value Is Nothing OrElse
                                mycheckBox.Value.ToString = "0" OrElse False.Equals(mycheckBox.Value) OrElse CheckState.Unchecked.Equals(mycheckBox.Value) Then
                        ' Unchecked rows are skipped only after the size flags are updated, so
                        ' their pending text still influences riempiDrTable and stepList.
                        Continue For
                    End If
                    stepOrig += 1
                Next
                ' one more check
                If (riempiDrTable AndAlso stepOrig > 30000) OrElse
                (Not riempiDrTable AndAlso stepOrig > 99999) Then
                    If riempiDrTable Then
                        _userName &= ReadSettingText("", "" & Str(30000) & "") & "" &
                        stepOrig.ToString & ""
                    Else
                        _userName &= ReadSettingText("", "") &
                            "" & stepOrig.ToString & ""
                    End If
                    hasErrors = True
                End If
                ' Fewer than two checked rows is an error, and this includes zero.
                If stepOrig < 2 Then
                    _userName &= ReadSettingText("", "") & "" & stepOrig.ToString & ""
                    hasErrors = True
                End If
                ' Every path inside this block ends with Exit Sub, so the record loop runs only
                ' when no error was found. In particular, every Detail cell read below is known to
                ' be non-Nothing.
                If hasErrors Then
                    If Not riempiDrTable And stepOrig > 99999 Then
                        ' Only when errors exist and more than 99999 rows are checked without
                        ' riempiDrTable is the user asked whether to continue; any other
                        ' combination shows the collected messages.
                        Dim res As Short = MsgBox("" & Str(stepOrig) & "",
                       MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question)
                        If res = MsgBoxResult.Yes Then
                            ' On Yes, the pending text of every row, checked or not, is appended
                            ' once per Numeric Category column. Text starting with a double quote
                            ' first has '*' turned into spaces.
                            For Each row As DataGridViewRow In GetPagesGrid().Rows
                                For j As Integer = 1 To GetPagesGrid().ColumnCount - 1
                                    If GetDetailGrid().Rows(0).Cells(j).Value.ToString = "Numeric Category" Then
                                        Dim itemText As String = PendingItems(row.Index)
                                        If Microsoft.VisualBasic.Left(itemText, 1) = ChrW(34) Then
                                            itemText = itemText.Replace("*"c, " "c)
                                        End If
                                        stringBuilder.Append(itemText & "")
                                    End If
                                Next j
                            Next row
                            ' create the new wordList
                            Dim nlpList As String = GetExportDialog().FileName & ""
                            AppUtilities.DeleteFileIfExists(nlpList)


                            Using sw As New IO.StreamWriter(nlpList, True, Encoding.UTF8)
                                sw.Write(stringBuilder.ToString)
                            End Using
                            AppUtilities.Labels(19) = nlpList
                            ' The grids are rebuilt through LoadSourceFile. The written file is
                            ' deleted right after that reload.
                            ReloadSourceFile(Me, New EventArgs)
                            AppUtilities.DeleteFileIfExists(nlpList) : GetMainSplit().Panel2Collapsed = False
                            GetLoadProgress().Visible = False : GetCloseButton().Enabled = True : Exit Sub
                        Else
                            GetMainSplit().Panel2Collapsed = False
                            GetLoadProgress().Visible = False : GetCloseButton().Enabled = True : Exit Sub
                        End If
                    Else
                        MessageBox.Show(ReadSettingText("", ""),
                                      ReadSettingText("", ""),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                        GetOutputTextBox().ForeColor = Color.Red : GetOutputTextBox().Text = _userName : GetMainSplit().Panel2Collapsed = False
                        GetLoadProgress().Visible = False
                        GetCloseButton().Enabled = True
                        Exit Sub
                    End If
                End If
                _appTitle = "processing"
                ' The stop form is shown modeless, so the user can still interact while the record
                ' loop runs.
                _exportStopForm = New ExportStopForm(Me)
                _exportStopForm.Show(Me) : GetProcessButton().Enabled = False
                Dim TreatAsCategoricList As Boolean = False
                ' TreatAsCategoricList becomes True when any data column is Category. The extra
                ' per-record part added further down is built only when it stays False.
                For chox As Integer = GetDetailGrid().Columns.Count - 1 To 1 Step -1
                    If GetDetailGrid().Rows(0).Cells(chox).Value.ToString = "Category" Then
                        TreatAsCategoricList = True : Exit For
                    End If
                Next
                ' nx starts at 1001, so DoEvents first runs at row 3001 and then every 4002 rows.
                ' This lets the UI, including the stop form, process input during a long loop.
                Dim nx As Integer = 1001
                Dim textList As String = GetExportDialog().FileName & ""
                AppUtilities.DeleteFileIfExists(textList)
                IO.File.Create(textList).Close()
                ' Removes the last four characters of the dialog name before the suffix is added;
                ' for example, "report.txt" becomes "report". CByte limits the length to 255, so a
                ' longer name throws.
                Dim nameLength = CByte(Len(GetExportDialog().FileName) - 4)
                Dim trainLName As String = Microsoft.VisualBasic.Left(GetExportDialog().FileName, nameLength) &
                                     ""
                AppUtilities.DeleteFileIfExists(trainLName)
                ' Outside debug mode the second file is always created. In debug mode it is
                ' created only for grids under 21 rows; otherwise stepList is turned off.
                If Not AppUtilities.IsDebugMode Then
                    IO.File.Create(trainLName).Close()
                Else
                    If GetPagesGrid().Rows.Count < 21 Then
                        IO.File.Create(trainLName).Close()
                    Else
                        stepList = False
                    End If
                End If

                ' shdr builds one record for the first file, shdrtr one line for the second file,
                ' and rechdr the second file's header from column names. rechdr is reset per
                ' record only when IsQueued is set, or when the Enable check is on with stepList.
                Dim shdr As String = Nothing : Dim shdrtr As String = Nothing : Dim rechdr As String = Nothing
                Dim stringText, stringTrain As New StringBuilder
                Dim sbb As String = String.Empty
                Dim valCat As String
                Dim valNum As String
                For Each row As DataGridViewRow In GetPagesGrid().Rows
                    If nx > 4000 Then
                        Application.DoEvents() : nx = 0
                    Else
                        nx += 1
                    End If
                    mycheckBox = CType(row.Cells(0), DataGridViewCheckBoxCell)
                    If mycheckBox.Value Is Nothing OrElse
                                        mycheckBox.Value.ToString = "0" OrElse False.Equals(mycheckBox.Value) OrElse CheckState.Unchecked.Equals(mycheckBox.Value) Then
                        Continue For
                    End If
                    ' When _isDirty is set, the run closes the stop form, restores the buttons and
                    ' progress bar, and exits. If errors were already found, it shows them; no
                    ' output file is rewritten.
                    If _isDirty Then
                        _isDirty = False
                        _exportStopForm.Close()
                        _exportStopForm = Nothing
                        GetDetailGrid().Text = String.Empty
                        GetOutputTextBox().Text = String.Empty
                        GetOutputTextBox().ForeColor = Color.Black : GetLoadProgress().Value = 0 : GetLoadProgress().Visible = False
                        GetCloseButton().Enabled = True
                        GetProcessButton().Enabled = True
                        If hasErrors Then
                            GetOutputTextBox().ForeColor = Color.Red
                            GetOutputTextBox().Text = _userName
                            GetMainSplit().Panel2Collapsed = False
                        End If
                        Exit Sub
                    End If

                    ' stringBuilder and shdr receive the same pieces throughout, so the text shown
                    ' in the output box matches the first file record for record.
                    stringBuilder.Append("-------------------------------------")
                    shdr = "-------------------------------------"
                    recordCount += 1
                    sbb = String.Empty
                    ' In queued mode the Enable check is forced on. The first data column's value
                    ' is then added to PendingFiles and starts the second-file line.
                    If AppUtilities.IsQueued Then
                        rechdr = "-Doc-"
                        GetEnableCheck().Checked = True
                        shdrtr = row.Cells(1).Value.ToString & ""
                        AppUtilities.PendingFiles.Add(row.Cells(1).Value.ToString)
                    End If
                    If GetEnableCheck().Checked Then
                        stringBuilder.Append("IDnum: " & recordCount.ToString(""))
                        shdr &= "IDnum: " & recordCount.ToString("")
                        If stepList Then
                            If Not AppUtilities.IsQueued Then
                                rechdr = "-IDnum-"
                                shdrtr = recordCount.ToString("") & ""
                            Else
                                rechdr &= "-IDnum-"
                                shdrtr &= recordCount.ToString("") & ""
                            End If
                        End If
                    End If
                    ' Without Category columns each record gets an extra part. When stepOrig
                    ' exceeds DefaultWidth, records are split at stepOrig \ 2; for example,
                    ' stepOrig 11 puts records 1–5 in the first branch and 6–11 in the second.
                    ' Otherwise the record number is used.
                    If Not TreatAsCategoricList Then
                        If stepOrig > AppUtilities.DefaultWidth Then
                            If stepList Then
                                rechdr &= ""
                            End If
                            If recordCount <= stepOrig \ 2 Then
                                stringBuilder.Append("")
                                shdr &= ""
                                If stepList Then
                                    shdrtr &= ""
                                End If
                            Else
                                stringBuilder.Append("")
                                shdr &= ""
                                If stepList Then
                                    shdrtr &= ""
                                End If
                            End If
                        Else
                            If stepList Then
                                rechdr &= ""
                            End If
                            stringBuilder.Append("" & recordCount.ToString(""))
                            shdr &= "" & recordCount.ToString("")
                            If stepList Then
                                shdrtr &= recordCount.ToString("") & ""
                            End If
                        End If
                    End If
                    ' Only cells whose column has a name and whose value is not Nothing are
                    ' encoded. A Nothing cell is accepted only under a Numeric column.
                    For hsx As Integer = 1 To GetPagesGrid().ColumnCount - 1
                        If GetPagesGrid().Columns(hsx).Name <> String.Empty _
                            AndAlso row.Cells(GetPagesGrid().Columns(hsx).Name).Value IsNot Nothing Then
                            If GetDetailGrid().Rows(0).Cells(hsx).Value.ToString = "Numeric Category" Then
                                ' sbb keeps the last Numeric Category text of this record and is
                                ' written once the final grid column is reached. An all-blank text
                                ' is reported with the row number.
                                sbb = PendingItems(row.Index)
                                If sbb.Trim.Length = 0 Then
                                    _userName &= ReadSettingText("", "") & "" & (row.Index + 1).ToString & "" &
                                     ReadSettingText("", "") & GetPagesGrid().Columns(hsx).Name &
                                     "" & ReadSettingText("", "") & ""
                                    hasErrors = True
                                End If
                            ElseIf GetDetailGrid().Rows(0).Cells(hsx).Value.ToString = "Category" Then
                                ' Name and value are upper-cased, and '&' and runs of nine '=' are
                                ' removed, because '&' separates name from value in the record.
                                ' For example, column Region with value " north&west " appends
                                ' {REGION&NORTHWEST.
                                valCat = GetPagesGrid().Columns(hsx).Name.ToUpper
                                valNum = row.Cells(GetPagesGrid().Columns(hsx).Name).Value.ToString.Trim.ToUpper
                                valCat = valCat.Replace("&", String.Empty) : valCat = valCat.Replace(StrDup(9, "="), String.Empty)
                                valNum = valNum.Replace("&", String.Empty) : valNum = valNum.Replace(StrDup(9, "="), String.Empty)
                                stringBuilder.Append("{" & valCat & "&" & valNum)
                                shdr &= "{" & valCat & "&" & valNum
                                If stepList Then
                                    rechdr &= valCat & ""
                                    shdrtr &= valNum & ""
                                End If
                                ' Only the first failing check is reported: more than 25
                                ' characters, empty after trimming, or rejected by IsValidName.
                                If valNum.Length > 25 Then
                                    _userName &= ReadSettingText("", "") & "" & (row.Index + 1).ToString & "" &
                                     ReadSettingText("", "") & GetPagesGrid().Columns(hsx).Name &
                                     "" & ReadSettingText("", "") & ""
                                    hasErrors = True
                                ElseIf valNum.Length = 0 Then
                                    _userName &= ReadSettingText("", "") & "" & (row.Index + 1).ToString & "" &
                                     ReadSettingText("", "") & GetPagesGrid().Columns(hsx).Name &
                                      "" & ReadSettingText("", "") & ""
                                    hasErrors = True
                                ElseIf Not IsValidName(valNum) Then
                                    _userName &= ReadSettingText("", "") & "" & (row.Index + 1).ToString & "" &
                                    ReadSettingText("", "") & GetPagesGrid().Columns(hsx).Name &
                                    "" & ReadSettingText("", "") & ""
                                    hasErrors = True
                                End If
                            End If
                        Else
                            If GetDetailGrid().Rows(0).Cells(hsx).Value.ToString <> "Numeric" Then
                                _userName &= ReadSettingText("", "") & "" & (row.Index + 1).ToString & "" &
                             ReadSettingText("", "") & GetPagesGrid().Columns(hsx).Name &
                             "" & ReadSettingText("", "") & ""
                                hasErrors = True
                            End If
                        End If


                        ' This test sits outside the cell checks, so the record's Numeric Category
                        ' part is always closed off at the last grid column. Asterisks become '&'
                        ' first; for example, "a*b" is written as {a&b{.
                        If hsx = GetPagesGrid().ColumnCount - 1 Then
                            sbb = sbb.Replace("*"c, "&"c)
                            stringBuilder.Append("{" & sbb & "{")
                            shdr &= "{" & sbb & "{"
                            ' For the second file, each '|' becomes \,\ \ and text containing a
                            ' nine-'=' run or a newline is wrapped in double quotes. A nine-'='
                            ' run also gets a backslash added at each end. For example, "x|y"
                            ' becomes "x\,\ \y".
                            If stepList Then
                                If sbb.Contains(StrDup(1, ChrW(124))) Then
                                    sbb = sbb.Replace(StrDup(1, ChrW(124)), StrDup(1, ChrW(92)) & "," & StrDup(1, ChrW(92)) _
                                            & StrDup(1, ChrW(32)) & StrDup(1, ChrW(92)))
                                End If
                                If sbb.Contains(StrDup(9, "=")) Then
                                    sbb = String.Format(StrDup(1, ChrW(34)) & "{0}" & StrDup(1, ChrW(34)), sbb)
                                End If
                                If sbb.Contains(Environment.NewLine) Then
                                    sbb = String.Format(StrDup(1, ChrW(34)) & "{0}" & StrDup(1, ChrW(34)), sbb)
                                End If
                                Dim lcs As String = StrDup(1, ChrW(92)) : Dim txcs As String = sbb

                                If txcs.Contains(StrDup(9, "=")) Then
                                    txcs = lcs & txcs & lcs
                                End If
                                shdrtr &= LTrim(txcs)
                            End If
                            Exit For
                        End If
                    Next hsx
                    stringBuilder.Append("}")
                    shdr &= "}"
                    If stepList Then
                        ' Carriage returns, line feeds and tabs in the second-file line are turned
                        ' into spaces; for example, "a" CR LF "b" becomes "a  b".
                        shdrtr = shdrtr.Replace(ChrW(13), ChrW(32)) : shdrtr = shdrtr.Replace(ChrW(10), ChrW(32))
                        shdrtr = shdrtr.Replace(ChrW(9), ChrW(32))
                        shdrtr = Regex.Replace(shdrtr, "", "")
                        shdrtr &= ""
                    End If

                    stringText.Append(shdr)
                    shdr = String.Empty
                    If stepList Then
                        stringTrain.Append(shdrtr)
                        shdrtr = String.Empty
                    End If
                    GetLoadProgress().PerformStep()
                Next row
                ' A file is rewritten only when more than one character was built. With no checked
                ' rows, the empty file created earlier is left in place.
                If stringText.Length > 1 Then
                    AppUtilities.DeleteFileIfExists(textList)

                    IO.File.WriteAllText(textList, stringText.ToString, Encoding.UTF8)
                    stringText = Nothing
                End If
                If stringTrain.Length > 1 Then
                    AppUtilities.DeleteFileIfExists(trainLName)
                    IO.File.WriteAllText(trainLName, stringTrain.ToString, Encoding.UTF8)
                    stringTrain = Nothing
                End If
                ' When stepList is off, the second file is removed. Otherwise it is read back,
                ' deleted and rewritten with rechdr as its first line; for example, a body "r1r2"
                ' becomes rechdr, a newline, then "r1r2".
                If Not stepList Then
                    AppUtilities.DeleteFileIfExists(trainLName)
                Else
                    Dim sss As String
                    Using sr As New IO.StreamReader(trainLName)
                        sss = sr.ReadToEnd()
                    End Using
                    IO.File.Delete(trainLName)
                    rechdr &= "" : rechdr = rechdr.Trim()
                    Using sw As New IO.StreamWriter(trainLName, True, Encoding.UTF8)
                        sss = rechdr & Environment.NewLine & sss
                        sw.Write(sss)
                    End Using
                End If
                If _exportStopForm IsNot Nothing Then
                    _isDirty = False
                    _exportStopForm.Close()
                    _exportStopForm = Nothing
                    GetProcessButton().Enabled = True
                End If
                If stepList Then
                    MsgBox(AppUtilities.Messages(395) & "" & trainLName &
                           "", MsgBoxStyle.OkOnly)
                End If

                ' A run that encoded no records counts as an error even when nothing else was
                ' reported.
                If recordCount = 0 AndAlso Not hasErrors Then
                    hasErrors = True : _userName &= ReadSettingText("", "") & ""
                End If

                GC.Collect()
                If hasErrors Then
                    GetPagesGrid().Enabled = True
                    MessageBox.Show(ReadSettingText("", ""),
                                    ReadSettingText("", ""),
                              MessageBoxButtons.OK,
                              MessageBoxIcon.Warning)

                    GetOutputTextBox().ForeColor = Color.Red : GetOutputTextBox().Text = _userName : GetMainSplit().Panel2Collapsed = False
                Else
                    GetOutputTextBox().ForeColor = Color.Black
                    ' l5 is the character length of the shown text. CheckSizeLimit can end the run
                    ' here, before the output box, Save button and progress bar are updated.
                    Dim l5 As Long = stringBuilder.Length
                    If Not AppUtilities.CheckSizeLimit(l5) Then
                        Exit Sub
                    End If
                    ' Below 30,000,000 characters, and when justTable is False, the full text goes
                    ' to the output box; Connect is enabled only below 10,000,000. For example,
                    ' 15,000,000 characters are shown without enabling Connect.
                    If l5 < 30000000 And Not justTable Then
                        If l5 < 10000000 Then
                            ConnectButton.Enabled = True
                        End If
                        AppUtilities.Labels(19) = GetExportDialog().FileName & ""
                        GetOutputTextBox().Text = stringBuilder.ToString()
                    Else
                        ConnectButton.Enabled = False
                        Try
                            GetOutputTextBox().Text = Nothing
                        Catch ex As Exception
                            MessageBox.Show("" & ex.Message)
                        End Try
                        AppUtilities.Labels(19) = GetExportDialog().FileName & ""
                        Dim addtext As String
                        ' Too large a result is replaced by a text chosen from FileTypeCode 1 to
                        ' 4. Any other code leaves addtext as Nothing.
                        Select Case AppUtilities.FileTypeCode
                            Case Is = 1
                                addtext = ""
                            Case Is = 2
                                addtext = ""
                            Case Is = 3
                                addtext = ""
                            Case Is = 4
                                addtext = ""
                        End Select
                        If Not justTable Then
                            GetOutputTextBox().Text = addtext
                        Else
                            AppUtilities.LastScriptError = Regex.Replace(AppUtilities.LastScriptError, "", String.Empty)

                            Dim msg As String = AppUtilities.LastScriptError
                            Dim m As Match = Regex.Match(msg, "",
                                                            RegexOptions.IgnoreCase)
                            If m.Success Then
                                GetOutputTextBox().Text = stringBuilder.ToString
                            Else
                                GetOutputTextBox().Text =
                            "" & AppUtilities.LastScriptError & "" &
                            UCase(ResetButton.Text) & ""
                            End If
                        End If
                    End If

                    GetMainSplit().Panel2Collapsed = False : SaveButton.Enabled = True
                    AppUtilities.LastScriptError = Regex.Replace(AppUtilities.LastScriptError, "", String.Empty)
                    Dim msgZ As String = AppUtilities.LastScriptError
                    Dim ma As Match = Regex.Match(msgZ, "",
                                                             RegexOptions.IgnoreCase)
                    If ma.Success Or ma.Length = 0 Then
                        justTable = False
                    Else
                        justTable = True
                    End If
                    ' When justTable remains True, Reset is disabled and the user is asked whether
                    ' to accept the result anyway. Yes re-enables Reset, shows the text under the
                    ' same 30,000,000 and 10,000,000 limits, sets IsCalibrated and clears
                    ' justTable.
                    If Not justTable Then
                        ResetButton.Enabled = True
                    Else
                        ResetButton.Enabled = False
                        Dim msg3 As Short = MsgBox("" &
                            AppUtilities.LastScriptError & "" &
                                              UCase("") _
                                              & " No Numeric Category' in Code IDnum(s)?",
                                      MsgBoxStyle.YesNo + MsgBoxStyle.Critical +
                                      MsgBoxStyle.DefaultButton2)
                        ' LastScriptError is cleared once shown, so the next run does not show it
                        ' again.
                        AppUtilities.LastScriptError = String.Empty
                        If msg3 = MsgBoxResult.Yes Then
                            Cursor.Current = Cursors.WaitCursor
                            ResetButton.Enabled = True
                            Dim tttl As String
                            Select Case AppUtilities.FileTypeCode
                                Case Is = 1
                                    tttl = ""
                                Case Is = 2
                                    tttl = ""
                                Case Is = 3
                                    tttl = ""
                                Case Is = 4
                                    tttl = ""
                            End Select
                            If l5 < 30000000 Then
                                If l5 < 10000000 Then
                                    ConnectButton.Enabled = True
                                End If
                                AppUtilities.Labels(19) = GetExportDialog().FileName &
                                "" : GetOutputTextBox().Text = stringBuilder.ToString
                            Else
                                ConnectButton.Enabled = False
                                AppUtilities.Labels(19) = GetExportDialog().FileName & ""
                                GetOutputTextBox().Text = tttl
                            End If
                            AppUtilities.IsCalibrated = True
                            justTable = False
                        End If
                    End If


                    ' Without IsValidated, the settings dialog is offered when the export name's
                    ' extension check passes and justTable is False. With IsValidated, the Pages
                    ' grid is locked and the offer also depends on CheckImportSettings.
                    If Not AppUtilities.IsValidated Then
                        Dim extension As String = IO.Path.GetExtension(GetExportDialog().FileName)

                        If extension.ToUpper <> "" Then
                            If Not justTable Then
                                Dim result As Boolean = MessageBox.Show(ReadSettingText("", ""),
                                        ReadSettingText("", ""),
                                        MessageBoxButtons.YesNo) = DialogResult.Yes
                                If result Then
                                    ShowSettingsDialog()
                                End If
                            End If
                        End If
                    Else
                        GetPagesGrid().Enabled = False
                        Dim result As Boolean = CheckImportSettings()
                        If result Then
                            Dim extension As String = IO.Path.GetExtension(GetExportDialog().FileName)
                            If extension.ToUpper <> "" Then
                                Dim r As Boolean = MessageBox.Show(ReadSettingText("", ""),
                                     ReadSettingText("", ""),
                                     MessageBoxButtons.YesNo) = DialogResult.Yes
                                If r Then
                                    ShowSettingsDialog()
                                End If
                            End If
                        End If

                    End If
                End If
                ' Reached after both the error and the success display. The Exit Sub paths earlier
                ' in the method return before this reset.
                GetLoadProgress().Value = 0 : GetLoadProgress().Visible = False
                GetCloseButton().Enabled = True
            End If
        Catch ex As Exception
            ' Any unexpected failure is logged with its stack trace, shown as a warning, and
            ' written in red to the output box, with Panel2 uncollapsed so it is visible.
            Trace.TraceError(ex.StackTrace)
            MessageBox.Show(ReadSettingText("", ""),
                                 "",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetOutputTextBox().ForeColor = Color.Red : GetOutputTextBox().Text = ex.Message
            GetMainSplit().Panel2Collapsed = False
        End Try
    End Sub

End Class
