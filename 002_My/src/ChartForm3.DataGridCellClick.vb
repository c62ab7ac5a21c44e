Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The click is routed by AppUtilities.LevelIndex (levels 1, 3, 4 and 5) and by prefixes of
    ''' column names, which tell apart the grid layouts a level can show. Every path ends in one
    ''' action or none: an HTML report, a chart, a repopulated grid, a modal ChartForm fed through
    ''' shared AppUtilities arrays, a text export with marked codes, or a detail dialog.
    ''' </summary>
    Private Sub HandleCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGrid.CellClick
        ' At level 4 a grid whose column 2 name starts with this five-character prefix takes no
        ' clicks at all. Strings.Left returns the whole name when it is shorter than the count
        ' asked for.
        If AppUtilities.LevelIndex = 4 AndAlso Strings.Left(DataGrid.Columns(2).Name, 5) = EnvironmentProbe.GetString(-354109620) Then
            Exit Sub
        End If
        ' And evaluates both sides, so the column count is read even at other levels. Column 4 is
        ' only looked at when there are more than five columns.
        If AppUtilities.LevelIndex = 4 And DataGrid.Columns.Count > 5 Then
            If Strings.Left(DataGrid.Columns(4).Name, 4) = EnvironmentProbe.GetString(-354091618) Then
                Exit Sub
            End If
        End If
        ' All handling sits in the Else branch, so a click on a column header, which reports row
        ' -1, ends the method here.
        If e.RowIndex < 0 Then ' To avoid a crash if one clicks out of cells
        Else
            ' Revert to original selection mode................
            DataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ' At level 3, when cell 1 parses as a whole number, its Str form is searched for a
            ' marker text, and a match ends the click before any other level 3 test runs.
            If AppUtilities.LevelIndex = 3 Then
                Dim parsedValue As Integer
                If Integer.TryParse(DataGrid.Rows(e.RowIndex).Cells(1).Value, parsedValue) Then
                    Dim cellText As String = Str(DataGrid.Rows(e.RowIndex).Cells(1).Value)
                    If cellText.Contains(EnvironmentProbe.GetString(-354028877)) Then Exit Sub
                End If
            End If
            ' At level 1 a grid whose column 2 name starts with this prefix switches to whole-row
            ' selection and hands the row's first two cells to BuildHtmlReport. Both outcomes
            ' exit, so no later test sees a level 1 click of this layout.
            If AppUtilities.LevelIndex = 1 AndAlso Strings.Left(DataGrid.Columns(2).Name, 3) = EnvironmentProbe.GetString(-354109616) Then
                DataGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Dim firstLabel As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                Dim secondLabel As String = DataGrid.Rows(e.RowIndex).Cells(1).Value
                Dim countText As String = Str(DataGrid.Rows(e.RowIndex).Cells(2).Value)
                Dim countValue As Integer = CInt(DataGrid.Rows(e.RowIndex).Cells(2).Value)
                ' The count in cell 2 caps the report. Example: 1000 still builds it, while 1001
                ' only shows a message quoting the count text.
                If countValue > 1000 Then
                    MsgBox(EnvironmentProbe.GetString(-354109606) & countText & EnvironmentProbe.GetString(-354109685), , _
                           Nothing)
                    Exit Sub
                Else
                    BuildHtmlReport(firstLabel, secondLabel)
                    Exit Sub
                End If
            End If
            ' Level 3 runs a chain of layout tests on column names. Each matching test ends the
            ' click, so their order decides which layout wins when a grid fits more than one.
            If AppUtilities.LevelIndex = 3 Then
                If Strings.Left(DataGrid.Columns(0).Name, 3) = EnvironmentProbe.GetString(-354109757) Then
                    ' The report for this layout is built only while InputLength is 0. The Exit
                    ' below runs either way, so the click never goes on to the tests after it.
                    If AppUtilities.InputLength = 0 Then
                        DataGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                        Dim rowLabel As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                        Dim rowDetail As String = DataGrid.Rows(e.RowIndex).Cells(1).Value
                        Dim rowCountText As String = Str(DataGrid.Rows(e.RowIndex).Cells(2).Value)
                        BuildHtmlReport(rowLabel, rowDetail)
                    End If
                    Exit Sub
                End If
                If Strings.Left(DataGrid.Columns(2).Name, 3) = EnvironmentProbe.GetString(-354109739) Then
                    Exit Sub
                End If
                ' Column index -1 is the row header. Clicking it selects the whole row and stops
                ' here, so the later Columns(e.ColumnIndex) lookups never receive -1.
                If e.ColumnIndex < 0 Then
                    DataGrid.Rows(e.RowIndex).Selected = True
                    Exit Sub
                End If
                If Strings.Left(DataGrid.Columns(e.ColumnIndex).Name, 3) = EnvironmentProbe.GetString(-354109729) Then
                    Exit Sub
                End If
                ' This test reads column 3, so it expects the grid to have at least four columns
                ' at this point.
                If Strings.Left(DataGrid.Columns(3).Name, 5) = EnvironmentProbe.GetString(-354109727) Then
                    Exit Sub
                End If
                ' When the last column's name has this prefix, the chart key comes from the third
                ' column from the end. Example: with 6 columns the last is index 5 and the key is
                ' read from index 3. The click ends whether or not that column matches.
                Dim columnCount As Integer = DataGrid.Columns.Count
                If Strings.Left(DataGrid.Columns(columnCount - 1).Name, 4) = EnvironmentProbe.GetString(-354091618) Then
                    If Strings.Left(DataGrid.Columns(columnCount - 3).Name, 3) = EnvironmentProbe.GetString(-354109707) Then
                        Dim chartKey As String = DataGrid.Rows(e.RowIndex).Cells(columnCount - 3).Value.ToString
                        BuildChart(chartKey)
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
                If Strings.Left(DataGrid.Columns(0).Name, 4) = EnvironmentProbe.GetString(-354109697) Or _
                   Strings.Left(DataGrid.Columns(0).Name, 4) = EnvironmentProbe.GetString(-354109822) Then
                    Exit Sub
                End If
                If e.RowIndex < 0 Then
                    Exit Sub
                End If
                ' Cell 1 of the clicked row decides the action below. The clicked cell itself must
                ' hold a value, and a DBNull there stops the click.
                Dim sampleText As String = DataGrid.Rows(e.RowIndex).Cells(1).Value
                If IsDBNull(DataGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    Exit Sub
                End If
                ' When cell 1 holds either marker, the clicked text is stored in ButtonCaptions(8)
                ' and shown uppercased in a Yes/No prompt. Only Yes passes it on to PopulateGrid,
                ' but the stored caption stays even after No.
                If sampleText.Contains(EnvironmentProbe.GetString(-354028885)) Or sampleText.Contains(EnvironmentProbe.GetString(-354028877)) Then
                    Dim selectedText As String = DataGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    ButtonCaptions(8) = selectedText
                    Dim confirmAnswer As Short = CShort(MsgBox(AppUtilities.Messages(499) & EnvironmentProbe.GetString(-354109803) & _
                    UCase(selectedText) & EnvironmentProbe.GetString(-354109800) & AppUtilities.Messages(1582), _
                    CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)))
                    If confirmAnswer = vbYes Then
                        PopulateGrid(ButtonCaptions(8))
                    End If
                    Exit Sub
                End If
            End If
            ' Level 5 has two paths, chosen by whether FontBox shows this exact composed caption.
            ' And evaluates both sides, so FontBox is read at every level.
            If AppUtilities.LevelIndex = 5 And FontBox.Text = AppUtilities.Messages(672) & _
                    EnvironmentProbe.GetString(-354060952) & AppUtilities.Messages(1427) Then
                ' IncludeTotals is set as soon as this path is taken, before the row and column
                ' tests, so it stays True even when no dialog opens.
                AppUtilities.IncludeTotals = True
                Dim whichRow As Integer = e.RowIndex
                If whichRow < 0 Then
                    Exit Sub
                End If
                Dim whichColumn As Integer = e.ColumnIndex
                ' Only a click in column 0 or on the row header opens the dialog. A click in any
                ' other column falls out of this If and, since this is not the Else branch, the
                ' method ends with nothing done.
                If whichColumn < 1 Then
                    Dim documentLabel As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                    AppUtilities.Labels(7) = documentLabel
                    AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354034566)
                    AppUtilities.ConnectFailureCode = 0
                    ' ReDim without Preserve gives fresh arrays with slots 0 to ColumnCount. Slot
                    ' 0 stays unused, slots 1 to ColumnCount-1 take the column names and the
                    ' clicked row's values, and ConnectFailureCode counts the slots filled.
                    ' Example: with 5 columns the arrays run 0 to 5, slots 1 to 4 are filled and
                    ' the count ends at 4.
                    ReDim AppUtilities.SearchTerms(DataGrid.ColumnCount)
                    ReDim AppUtilities.ColumnNames(DataGrid.ColumnCount)
                    For _rowIndex = 1 To DataGrid.ColumnCount - 1
                        AppUtilities.ColumnNames(_rowIndex) = DataGrid.Columns(_rowIndex).Name
                        AppUtilities.ConnectFailureCode += 1S
                    Next
                    For _columnIndex = 1 To DataGrid.ColumnCount - 1
                        AppUtilities.SearchTerms(_columnIndex) = DataGrid.Rows(e.RowIndex).Cells(_columnIndex).Value
                    Next
                    ' ShowDialog is modal, so the shared arrays stay filled while the ChartForm is
                    ' open. Once it closes, the slots up to the stored count are emptied and the
                    ' count goes back to 0, and the next click starts clean.
                    Dim documentDialog As New ChartForm
                    documentDialog.ShowDialog()
                    For _rowIndex = 1 To AppUtilities.ConnectFailureCode
                        AppUtilities.ColumnNames(_rowIndex) = String.Empty
                        AppUtilities.SearchTerms(_rowIndex) = String.Empty
                    Next
                    AppUtilities.ConnectFailureCode = 0
                    Exit Sub
                End If
            Else
                ' This branch covers every level that did not take the level 5 caption path,
                ' including level 5 under another FontBox caption. A highlighted state blocks it
                ' entirely.
                If AppUtilities.IsHighlighted Then
                    Exit Sub
                End If
                Dim thirdCellText As String = Str(DataGrid.Rows(e.RowIndex).Cells(2).Value)
                If thirdCellText.Contains(EnvironmentProbe.GetString(-354028877)) Then
                    Exit Sub
                End If
                If e.RowIndex < 0 Then
                    Exit Sub
                End If
                ' For level 5 under any other caption except Messages(1013), the trimmed cell 0 is
                ' tested for emptiness. The untrimmed value is then what stays in Labels(7).
                If AppUtilities.LevelIndex = 5 And FontBox.Text <> AppUtilities.Messages(1013) Then
                    AppUtilities.Labels(7) = Trim(DataGrid.Rows(e.RowIndex).Cells(0).Value)
                    If AppUtilities.Labels(7) = String.Empty Then
                        Exit Sub
                    End If
                    Dim documentId As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                    AppUtilities.Labels(7) = documentId
                    ' Labels(12) takes one of two texts depending on FontBox. The array setup,
                    ' modal ChartForm and cleanup that follow are the same as in the level 5
                    ' caption path above, with StateNames(2) also cleared.
                    If FontBox.Text = EnvironmentProbe.GetString(-354060963) Then
                        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354058697)
                    Else
                        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354034566)
                    End If
                    AppUtilities.StateNames(2) = String.Empty
                    AppUtilities.ConnectFailureCode = 0
                    ReDim AppUtilities.SearchTerms(DataGrid.ColumnCount)
                    ReDim AppUtilities.ColumnNames(DataGrid.ColumnCount)
                    For _rowIndex = 1 To DataGrid.ColumnCount - 1
                        AppUtilities.ColumnNames(_rowIndex) = DataGrid.Columns(_rowIndex).Name
                        AppUtilities.ConnectFailureCode += 1S
                    Next
                    For _columnIndex = 1 To DataGrid.ColumnCount - 1
                        AppUtilities.SearchTerms(_columnIndex) = DataGrid.Rows(e.RowIndex).Cells(_columnIndex).Value
                    Next
                    Dim fileDialogForm As New ChartForm
                    fileDialogForm.ShowDialog()
                    For _rowIndex = 1 To AppUtilities.ConnectFailureCode
                        AppUtilities.ColumnNames(_rowIndex) = String.Empty
                        AppUtilities.SearchTerms(_rowIndex) = String.Empty
                    Next
                    AppUtilities.ConnectFailureCode = 0
                    Exit Sub
                Else
                    ' Past this point only level 4 goes on. ThemeBox then picks between the export
                    ' path and the detail path further down.
                    If AppUtilities.LevelIndex <> 4 Then
                        Exit Sub
                    End If
                    If ThemeBox.Text <> UCase(AppUtilities.Messages(578)) Then
                        ' Column 0 holds the row item and the row header is -1, so a click on
                        ' either only shows a message. A count column has to be clicked to export.
                        If e.ColumnIndex < 1 Then
                            MsgBox(EnvironmentProbe.GetString(-354109780))
                        Else
                            ' CInt converts the clicked cell, and a count of 0 means there is
                            ' nothing to export.
                            Dim cellCount As Integer = CInt(DataGrid.Rows(e.RowIndex). _
                                                Cells(e.ColumnIndex).Value)
                            If cellCount = 0 Then
                                Exit Sub
                            End If
                            ' isFactor records whether this table exists. When it does, every code
                            ' line written below also carries the text id.
                            Dim isFactor As Short = 0
                            Dim tableName As String = EnvironmentProbe.GetString(-354110357)
                            If AppUtilities.TableExists(tableName) Then
                                isFactor = 1S
                            End If
                            ' The row item goes into Labels(4) and the clicked column's name into
                            ' Labels(3). Both are shown uppercased in the confirmation, and only
                            ' Yes goes on to the file dialog.
                            AppUtilities.Labels(4) = Trim(DataGrid.Rows(e.RowIndex).Cells(0).Value)
                            AppUtilities.Labels(3) = DataGrid.Columns(e.ColumnIndex).Name
                            Dim upperColumn As String = UCase(AppUtilities.Labels(3))
                            Dim exportAnswer As Object = MsgBox(AppUtilities.Messages(1207) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(507) & _
                                             EnvironmentProbe.GetString(-354109888) & UCase(AppUtilities.Labels(4)) & _
                                             EnvironmentProbe.GetString(-354109868) & AppUtilities.Messages(1254) & EnvironmentProbe.GetString(-354109888) & _
                                             upperColumn & EnvironmentProbe.GetString(-354109868) & AppUtilities.Messages(969), _
                                             CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle))
                            If exportAnswer = MsgBoxResult.Yes Then
                                ' The default file name is the uppercased row item, a separator,
                                ' the uppercased column name and a fixed ending, and it also
                                ' serves as the report title written into the file.
                                Dim defaultFileName As String = _
                                UCase(AppUtilities.Labels(4)) & EnvironmentProbe.GetString(-354029368) & upperColumn & EnvironmentProbe.GetString(-354110465)
                                Dim saveDialog As New SaveFileDialog
                                saveDialog.FileName = defaultFileName
                                saveDialog.Filter = EnvironmentProbe.GetString(-354109448)
                                saveDialog.Title = EnvironmentProbe.GetString(-354109545)
                                saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                                ' Or evaluates both sides. Cancel, or an OK with an empty file
                                ' name, stops the export before any table is touched.
                                If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then
                                    Exit Sub
                                End If
                                Cursor.Current = Cursors.WaitCursor
                                Dim upperName As String = UCase(Trim(upperColumn))
                                ' The working tables are prepared before reading. Which command
                                ' runs depends on whether Labels(1) is empty, and both forms embed
                                ' the row item. Then a command built from the column name and a
                                ' fixed command run, and the same conditional update follows both.
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354109857))
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069012))
                                If AppUtilities.Labels(1) = String.Empty Then
                                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354109853) & AppUtilities.Labels(4) & EnvironmentProbe.GetString(-354109034)
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354109073) & AppUtilities.Labels(4) & EnvironmentProbe.GetString(-354109034)
                                End If
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354109367))
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354109352) & upperName & EnvironmentProbe.GetString(-354108608)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354108568)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354109367))
                                Dim firstTable As New DataTable
                                Dim secondTable As New DataTable
                                ' Read the codes of both variables into two tables
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354111333) & AppUtilities.Labels(4) & EnvironmentProbe.GetString(-354110522)
                                firstTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354111333) & upperColumn & EnvironmentProbe.GetString(-354110522)
                                secondTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                Dim firstCount As Long = firstTable.Rows.Count
                                Dim secondCount As Long = secondTable.Rows.Count
                                Dim reportTitle As String = defaultFileName
                                Dim targetFile As String = saveDialog.FileName
                                ' The StreamWriter opens in append mode, so the old file is
                                ' deleted first. Without this, the report would be added after the
                                ' old contents.
                                AppUtilities.DeleteFileIfExists(targetFile)
                                Using writer As New StreamWriter(saveDialog.FileName, True)
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110589))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110821) & reportTitle & EnvironmentProbe.GetString(-354109521))
                                    writer.WriteLine(String.Empty)
                                    writer.WriteLine(String.Empty)
                                    ' CStr of Today and TimeOfDay follows the current culture's
                                    ' date and time formats.
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110874) & CStr(Today) & _
                                                  EnvironmentProbe.GetString(-354052025) & CStr(TimeOfDay))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110945) & _
                                                  UCase(AppUtilities.Labels(4)) & EnvironmentProbe.GetString(-354110080) & _
                                                  UCase(upperColumn) & EnvironmentProbe.GetString(-354110064))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    writer.WriteLine(New String("-"c, 80))
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    ' Each row of textTable becomes one block in the file: a
                                    ' spacer line, an optional code line, the text with its codes
                                    ' marked, and another spacer.
                                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354108787)
                                    Dim textTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    Dim textCount As Long = textTable.Rows.Count
                                    Dim secondIndex As Long
                                    For _columnIndex = 0 To CInt(textCount - 1)
                                        Dim textLine As String = CStr(textTable.Rows(_columnIndex)(EnvironmentProbe.GetString(-354110175)))
                                        writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                        ' For each code of the first variable, the code passes
                                        ' through a late-bound Strings member. The copy-back array
                                        ' writes any ByRef change back into the table row. The
                                        ' code, wrapped in delimiters, is then searched for in the
                                        ' delimiter-wrapped, uppercased line.
                                        For _columnIndex2 = 0 To CInt(firstCount - 1)
                                            Dim searchStart As Integer = 1
                                            Dim searchText As String = EnvironmentProbe.GetString(-354032587) & _
                                            UCase(textLine) & EnvironmentProbe.GetString(-354032587)
                                            Dim delimiter As String = EnvironmentProbe.GetString(-354032587)
                                            Dim codeRow As DataRow = firstTable.Rows(_columnIndex2)
                                            Dim callArgs As Object() = New Object() {codeRow(0)}
                                            Dim copyBack As Boolean() = New Boolean() {True}
                                            Dim codeValue As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), callArgs, Nothing, Nothing, copyBack)
                                            If copyBack(0) Then
                                                codeRow(0) = callArgs(0)
                                            End If
                                            Dim position As Integer = InStr(searchStart, searchText, CStr(delimiter & codeValue & EnvironmentProbe.GetString(-354032587)))
                                            If position > 0 Then
                                                Dim markStart As String = EnvironmentProbe.GetString(-354110160)
                                                ' The mark wraps Len(code) characters starting at
                                                ' the found position. Example: position 5 and a
                                                ' 3-character code keep characters 1 to 4, add the
                                                ' start mark, characters 5 to 7 and the end mark,
                                                ' then the rest from 8. searchText is rebuilt from
                                                ' the updated line for each code, so earlier marks
                                                ' are part of later searches.
                                                textLine = Strings.Left(textLine, position - 1) & markStart & _
                                                      Mid(textLine, position, Len(firstTable.Rows(_columnIndex2)(0))) & EnvironmentProbe.GetString(-354110256) & _
                                                      Mid(textLine, position + Len(firstTable.Rows(_columnIndex2)(0)))
                                            End If
                                        Next
                                        ' The second variable's codes go through the same search
                                        ' and marking, applied to the line already marked for the
                                        ' first variable.
                                        For secondIndex = 0 To secondCount - 1
                                            Dim searchStart As Integer = 1
                                            Dim searchText As String = EnvironmentProbe.GetString(-354032587) & _
                                            UCase(textLine) & EnvironmentProbe.GetString(-354032587)
                                            Dim delimiter As String = EnvironmentProbe.GetString(-354032587)
                                            Dim codeRow As DataRow = secondTable.Rows(CInt(secondIndex))
                                            Dim callArgs As Object() = New Object() {codeRow(0)}
                                            Dim copyBack As Boolean() = New Boolean() {True}
                                            Dim codeValue As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), callArgs, Nothing, Nothing, copyBack)
                                            If copyBack(0) Then
                                                codeRow(0) = callArgs(0)
                                            End If
                                            Dim position As Integer = InStr(searchStart, searchText, CStr(delimiter & codeValue & EnvironmentProbe.GetString(-354032587)))
                                            If position > 0 Then
                                                Dim markStart As String = EnvironmentProbe.GetString(-354110160)
                                                textLine = Strings.Left(textLine, position - 1) & markStart & _
                                                      Mid(textLine, position, Len(secondTable.Rows(CInt(secondIndex))(0))) & _
                                                      EnvironmentProbe.GetString(-354110256) & Mid(textLine, position + Len(secondTable.Rows(CInt(secondIndex))(0)))
                                            End If
                                        Next
                                        AppUtilities.CleanText(textLine)
                                        ' The text id selects the codes listed for this block. The
                                        ' scalar result decides whether a code line is written at
                                        ' all. Example: a result of 1 or less writes no code line,
                                        ' and 2 or more writes one.
                                        Dim textId As Long = CLng(textTable.Rows(_columnIndex)(EnvironmentProbe.GetString(-354110238)))
                                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354110229) & CStr(textId) + String.Empty
                                        Dim codeTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                        Dim codeCount As Long = codeTable.Rows.Count
                                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354108881)
                                        AppUtilities.FileSizeBytes = 0
                                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                        Dim scalarResult As Long = AppUtilities.FileSizeBytes
                                        If scalarResult > 1 Then
                                            Dim codeLine As String = Nothing
                                            codeLine = EnvironmentProbe.GetString(-354110398)
                                            If isFactor = 1 Then
                                                codeLine &= EnvironmentProbe.GetString(-354110337) & Trim(CStr(textId)) & EnvironmentProbe.GetString(-354110421)
                                            End If
                                            ' Each code row adds one entry wrapped in the same
                                            ' pair of fixed texts, in the order the query returned
                                            ' them.
                                            For lineIndex As Long = 0 To codeCount - 1
                                                codeLine &= EnvironmentProbe.GetString(-354110406) & Trim(CStr(codeTable.Rows(CInt(lineIndex))(EnvironmentProbe.GetString(-354079288)))) & EnvironmentProbe.GetString(-354110421)
                                            Next
                                            writer.WriteLine(codeLine)
                                        End If
                                        writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                        writer.WriteLine(textLine)
                                        writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    Next
                                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    ' The same two conditional updates that prepared the export
                                    ' run again after the last block, still inside the Using
                                    ' block.
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354109857))
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069012))
                                End Using
                                Cursor.Current = Cursors.Default
                            End If
                        End If
                    Else
                        ' Under the other theme, a grid whose column 0 header matches this text
                        ' only gets a message. Otherwise the row item from cell 0 is used, and an
                        ' empty one stops the click.
                        Dim headerText As String = DataGrid.Columns(0).HeaderText.ToString
                        If headerText = EnvironmentProbe.GetString(-354107945) Then
                            MsgBox(EnvironmentProbe.GetString(-354109780))
                        Else
                            AppUtilities.Labels(4) = Trim(DataGrid.Rows(e.RowIndex).Cells(0).Value)
                            If AppUtilities.Labels(4) = String.Empty Then
                                Exit Sub
                            End If
                            ' The row item goes into the command twice. CountRows puts the number
                            ' of matching rows in FileSizeBytes, and fewer than 1 shows a message
                            ' naming the uppercased item instead of opening a dialog.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354107932) & AppUtilities.Labels(4) & EnvironmentProbe.GetString(-354107925) & AppUtilities.Labels(4) & EnvironmentProbe.GetString(-354108009)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            If AppUtilities.FileSizeBytes < 1 Then
                                MsgBox(EnvironmentProbe.GetString(-354107996) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.GetString(-354096298))
                            Else
                                ' StateCounts(28) and Labels(12) are set before the modal
                                ' ChartForm opens, and they are not reset after it closes.
                                AppUtilities.StateCounts(28) = 3
                                AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354108090)
                                Dim detailDialog As New ChartForm
                                detailDialog.ShowDialog()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
