' Exports the current network of labels and weighted pairs to a file the user picks, in one of six
' formats chosen by radio buttons. It first checks that a source table exists and has rows. It
' then builds working tables along one of two paths: stored word data, or a symbol matrix read
' through Statistics. Both paths derive a weight threshold from the opacity track bar. The method
' builds a default file name from StatusText and ColumnCount, shows a save dialog and assembles
' the text in memory. It writes the file, then passes the working tables to RunConditionalUpdate.
Imports System.IO
Imports System.Reflection
Imports System.Text

Partial Friend Class MainForm5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads form-level state (DelimiterKind, LevelIndex, ColumnCount, WarningCount, LicenseFlags,
    ''' StateCodes, Labels) and writes FileSizeBytes, TotalBytes, StatusText, _currentPath and
    ''' _currentName as side effects. It can also close the form, or leave early without writing any
    ''' file.
    ''' </summary>
    Private Sub OnExportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Files.Click
        Dim extension As String = Nothing
        Dim formatIndex As Short
        Dim fileName As String = Nothing
        Dim rowCount As Integer
        Dim prefix As String = Nothing
        Dim tableFlag As Short
        Dim weights(,) As Single = Nothing
        Dim delimiter As String
        Dim content As String
        Dim sql As String
        Dim labelTable As DataTable = Nothing
        Dim labelCount As Integer
        Dim pairTable As DataTable = Nothing
        Dim pairCount As Integer
        Dim threshold As Single
        Dim symbolNames() As String
        Dim distances(,) As Double
        Dim newRow As DataRow
        Dim column, targetIndex, columnIndex As Integer
        Dim cellValue As Double
        Dim buildFlag As Boolean
        ' Calls a public static member of the Visual Basic Strings module by reflection, with the
        ' member name supplied at run time. Every label and name that goes into the output passes
        ' through it.
        Dim applyTextFunction As Func(Of Object, Object) = Function(value As Object) GetType(Strings).InvokeMember(EnvironmentProbe.dgh(-354037125), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {value})

        ' The delimiter is used only by format 5. A DelimiterKind other than 1 or 2, including
        ' negative values, gets the same string as kind 0.
        If DelimiterKind = 0 Then
            delimiter = EnvironmentProbe.dgh(-354084397)
        ElseIf DelimiterKind = 1 Then
            delimiter = EnvironmentProbe.dgh(-354028885)
        ElseIf DelimiterKind = 2 Then
            delimiter = EnvironmentProbe.dgh(-354029541)
        Else
            delimiter = EnvironmentProbe.dgh(-354084397)
        End If

        ' Forcing ColumnCount to 0 sends LevelIndex 5 down the ColumnCount < 3 branches below and
        ' into the first file-name case.
        If LevelIndex = 5 Then ColumnCount = 0

        ' The buttons are tested in sequence, so if more than one were checked the last match
        ' would win. If none is checked, formatIndex stays 0 and extension stays Nothing.
        If GetFifthRadioButton().Checked = True Then
            formatIndex = 0
            extension = EnvironmentProbe.dgh(-354360857)
        End If

        If GetFourthRadioButton().Checked = True Then
            formatIndex = 1
            extension = EnvironmentProbe.dgh(-354360855)
        End If

        If GetThirdRadioButton().Checked = True Then
            formatIndex = 2
            extension = EnvironmentProbe.dgh(-354210591)
        End If

        If GetSecondRadioButton().Checked = True Then
            formatIndex = 3
            extension = EnvironmentProbe.dgh(-354360836)
        End If

        If GetFirstRadioButton().Checked = True Then
            formatIndex = 4
            extension = EnvironmentProbe.dgh(-354360953)
        End If

        If GetDefaultRadioButton().Checked = True Then
            formatIndex = 5
            extension = EnvironmentProbe.dgh(-353913209)
        End If

        ' tableFlag becomes 1 only when the table exists. The row count is then read back from
        ' FileSizeBytes after CountRows, so rowCount stays 0 when the table is missing.
        Dim tableFound As Boolean = TableExists(EnvironmentProbe.dgh(-354041672)) : If tableFound = True Then tableFlag = 1
        If tableFlag = 1 Then
            FileSizeBytes = 0 : CountRows(EnvironmentProbe.dgh(-354210576), FileSizeBytes) : rowCount = FileSizeBytes
        End If
        content = Nothing
        ' An empty or missing source table leads to a Yes/No prompt instead of an export.
        ' Answering Yes skips the Else branch, so the method returns without exporting.
        If rowCount < 1 Or tableFlag = 0 Then
            _zoomLevel = MsgBox(Messages(629) & EnvironmentProbe.dgh(-354037057) & Messages(1201), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' On No, the table is passed to RunConditionalUpdate, EndIndex is set to 3 and the
            ' form closes.
            If _zoomLevel = MsgBoxResult.No Then
                RunConditionalUpdate(EnvironmentProbe.dgh(-354041672))
                EndIndex = 3 : Me.Close() : Exit Sub
            End If
        Else
            ' A WarningCount of 4 takes the symbol path, which computes the matrix through
            ' Statistics.ReadCorrelationMatrix. Any other value builds the tables from stored word data.
            If WarningCount <> 4 Then
                ' Word-data path. The working tables are reset through RunConditionalUpdate before
                ' the statements that rebuild them, so a previous export leaves nothing behind.
                RunConditionalUpdate(EnvironmentProbe.dgh(-354089534)) : RunConditionalUpdate(EnvironmentProbe.dgh(-354090775))
                ExecuteNonQuery(EnvironmentProbe.dgh(-354210722)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354209855))
                If ColumnCount >= 3 Then
                    ExecuteNonQuery(EnvironmentProbe.dgh(-354209814))
                Else
                    RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
                    ExecuteNonQuery(EnvironmentProbe.dgh(-354210026)) : ExecuteNonQuery(EnvironmentProbe.dgh(-353900652)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354210062))
                End If
                If ColumnCount < 3 Then
                    ' names is filled 1-based from the query rows; index 0 is never assigned.
                    Dim nameCount As Integer = rowCount : Dim names() As String : ReDim names(nameCount)
                    Dim nameTable As DataTable = FillDataTable(EnvironmentProbe.dgh(-353906326)) : nameCount = nameTable.Rows.Count
                    For _rowIndex = 0 To nameCount - 1 : names(_rowIndex + 1) = nameTable.Rows(_rowIndex)(0) : Next
                    If LevelIndex = 5 Then
                        ' With LevelIndex 5 the edge table is built by Statistics only when it is
                        ' missing. buildFlag is set just for that call and cleared afterwards.
                        If TableExists(EnvironmentProbe.dgh(-354068574)) = False Then buildFlag = True : Statistics.PrepareCorrelationTable(buildFlag) : buildFlag = False
                    Else
                        RunConditionalUpdate(EnvironmentProbe.dgh(-354068574)) : ExecuteNonQuery(EnvironmentProbe.dgh(-353906374))
                        ' When StateCodes(17) is 12, the query result is copied straight into the
                        ' edge table. Otherwise a square matrix query is turned into an edge list
                        ' first.
                        If StateCodes(17) = 12 Then
                            Dim weightTable As DataTable = FillDataTable(EnvironmentProbe.dgh(-354210196)) : BulkCopyValue(weightTable, EnvironmentProbe.dgh(-354068574))
                        Else
                            Dim matrixTable As DataTable = FillDataTable(EnvironmentProbe.dgh(-354083417))
                            Dim edgeTable As New DataTable : edgeTable.Columns.Add(EnvironmentProbe.dgh(-353906551)) : edgeTable.Columns.Add(EnvironmentProbe.dgh(-353906531)) : edgeTable.Columns.Add(EnvironmentProbe.dgh(-353906525))
                            ' Row r of the matrix is source r + 1, and column c (column 0 is
                            ' skipped) is target c. For example, row 0, column 3 holding 0.4
                            ' becomes the edge (1, 3, 0.4). The diagonal, where c equals r + 1, is
                            ' skipped.
                            For _rowIndex = 0 To matrixTable.Rows.Count - 1
                                For column = 1 To matrixTable.Columns.Count - 1
                                    ' AndAlso keeps null cells away from the > 0 comparison. Only
                                    ' positive weights become edges.
                                    If column <> _rowIndex + 1 AndAlso Not IsDBNull(matrixTable.Rows(_rowIndex)(column)) Then
                                        If matrixTable.Rows(_rowIndex)(column) > 0 Then
                                            newRow = edgeTable.NewRow()
                                            newRow(EnvironmentProbe.dgh(-353906551)) = _rowIndex + 1 : newRow(EnvironmentProbe.dgh(-353906531)) = column : newRow(EnvironmentProbe.dgh(-353906525)) = matrixTable.Rows(_rowIndex)(column)
                                            edgeTable.Rows.Add(newRow)
                                        End If
                                    End If
                                Next
                            Next : BulkCopyValue(edgeTable, EnvironmentProbe.dgh(-354068574))
                        End If
                    End If
                End If
                Dim levelTable As DataTable = FillDataTable(EnvironmentProbe.dgh(-354217606))
                Dim lastIndex As Integer = levelTable.Rows.Count - 1
                Dim levels() As Double : ReDim levels(lastIndex)
                For _rowIndex = 0 To lastIndex
                    levels(_rowIndex) = levelTable.Rows(_rowIndex)(0)
                Next
                ' For example, a track bar value of 3 gives cutLevel 7 and percent 70; with
                ' lastIndex 99 the position is Int(69.3) = 69. A value of 0 gives cutLevel 10,
                ' which is capped at 80 percent.
                Dim cutLevel As Integer = 10 - GetOpacityTrackBar().Value
                Dim percent As Integer = cutLevel * 10
                If cutLevel > 7 Then percent = 80
                ' Threshold taken at the chosen percentile of the sorted values
                Dim position As Integer = Int(percent * lastIndex / 100)
                threshold = levels(position)
                RunConditionalUpdate(EnvironmentProbe.dgh(-354090753))
                ' TotalBytes is reset and then filled by ExecuteScalarInt, and that count replaces
                ' rowCount for the check that follows.
                ExecuteNonQuery(EnvironmentProbe.dgh(-354217797)) : TotalBytes = 0 : ExecuteScalarInt(EnvironmentProbe.dgh(-354217114), TotalBytes) : rowCount = TotalBytes
                ' Fewer than two rows cannot form a pair. The user gets an error and the form's
                ' close handler runs with the save button as sender.
                If rowCount < 2 Then
                    MsgBox(Messages(738) & EnvironmentProbe.dgh(-354037057) & Messages(686), MsgBoxStyle.Critical, EnvironmentProbe.dgh(-354033533))
                    OnCloseClick(GetSaveButton(), New System.EventArgs()) : Exit Sub
                End If
                ExecuteNonQuery(EnvironmentProbe.dgh(-354217203)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354217154)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354217304))
                RunConditionalUpdate(EnvironmentProbe.dgh(-354017409))
                ExecuteNonQuery(EnvironmentProbe.dgh(-354217439)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354216559)) : ExecuteNonQuery(EnvironmentProbe.dgh(-354216630))
                RunConditionalUpdate(EnvironmentProbe.dgh(-354017409))
                ' When LicenseFlags is 3, a dendrogram dialog or Statistics.OpenMap runs instead of a
                ' file export. The flags are then reset and the method leaves before the save
                ' dialog. Only the dendrogram branch drops the working tables.
                If LicenseFlags = 3 Then
                    ' The dendrogram is shown when the server is unreachable or when Labels(0)
                    ' equals a fixed string. Otherwise Statistics.OpenMap handles the display.
                    If IsServerReachable = False Or Labels(0) = EnvironmentProbe.dgh(-354030486) Then
                        Dim dendrogram As New DendrogramForm()
                        dendrogram.ShowDialog()
                        RunConditionalUpdate(EnvironmentProbe.dgh(-354089534)) : RunConditionalUpdate(EnvironmentProbe.dgh(-354090775)) : RunConditionalUpdate(EnvironmentProbe.dgh(-354090753)) : RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
                    Else
                        Statistics.OpenMap()
                    End If
                    LicenseFlags = 0 : RetryCount = 0
                    Exit Sub
                End If
                sql = EnvironmentProbe.dgh(-354216764)
                labelTable = FillDataTable(sql)
                labelCount = labelTable.Rows.Count
                ' Str always writes a period as the decimal separator and puts a leading space
                ' before non-negative numbers, so the threshold reads the same in the SQL text
                ' whatever the culture.
                sql = EnvironmentProbe.dgh(-354216782) & Str(threshold) & EnvironmentProbe.dgh(-354216050)
                pairTable = FillDataTable(sql)
                pairCount = pairTable.Rows.Count

            Else
                ' Symbol path. The symbol table is reset and filled with one column copied from a
                ' query that has RetryCount spliced into it three times.
                RunConditionalUpdate(EnvironmentProbe.dgh(-354067798))
                ExecuteNonQuery(EnvironmentProbe.dgh(-354216113))
                Dim symbolTable As New DataTable : symbolTable.Columns.Add(EnvironmentProbe.dgh(-354054006))
                Dim countText As String = Trim(Str(RetryCount))
                ' IsDirty only changes the second SQL fragment; the RetryCount values and the
                ' remaining fragments are identical in both branches.
                If IsDirty = False Then
                    sql = EnvironmentProbe.dgh(-354216154) & Trim(countText) & EnvironmentProbe.dgh(-354216225) & Trim(countText) & EnvironmentProbe.dgh(-354216373) & Trim(countText) & EnvironmentProbe.dgh(-354384416)
                Else
                    sql = EnvironmentProbe.dgh(-354216154) & Trim(countText) & EnvironmentProbe.dgh(-354216324) & Trim(countText) & EnvironmentProbe.dgh(-354216373) & Trim(countText) & EnvironmentProbe.dgh(-354384416)
                End If
                Dim symbolRows As DataTable = FillDataTable(sql)
                For _rowIndex = 0 To symbolRows.Rows.Count - 1
                    newRow = symbolTable.NewRow() : newRow(EnvironmentProbe.dgh(-354054006)) = symbolRows.Rows(_rowIndex)(0) : symbolTable.Rows.Add(newRow)
                Next
                BulkCopyValue(symbolTable, EnvironmentProbe.dgh(-354067798))
                sql = EnvironmentProbe.dgh(-354215438) & Trim(countText) & EnvironmentProbe.dgh(-354215605)
                Dim pairRows As DataTable = FillDataTable(sql)
                Dim symbolCount As Integer = pairRows.Rows.Count

                If TableExists(EnvironmentProbe.dgh(-354133517)) = False Then
                    Statistics.CreateCorrelationTable()
                End If
                ' The matrix is sized 0 to symbolCount in each dimension, and the loops below use
                ' indices 1 to symbolCount, so row and column 0 stay unused.
                Dim matrix(symbolCount, symbolCount) As Double
                ' The correlation table is created beforehand only if it is missing, so this call
                ' always finds it. weights is passed in as Nothing.
                Statistics.ReadCorrelationMatrix(matrix, weights)
                sql = EnvironmentProbe.dgh(-354215701)
                labelTable = FillDataTable(sql)
                labelCount = labelTable.Rows.Count
                RunConditionalUpdate(EnvironmentProbe.dgh(-354068574))
                ExecuteNonQuery(EnvironmentProbe.dgh(-353906374))
                symbolTable = New DataTable
                symbolTable.Columns.Add(EnvironmentProbe.dgh(-353906551))
                symbolTable.Columns.Add(EnvironmentProbe.dgh(-353906531))
                symbolTable.Columns.Add(EnvironmentProbe.dgh(-353906525))
                ' Same edge-list rule as the word-data path: no self-pairs, and only positive
                ' matrix values. Both conditions are evaluated because And does not short-circuit.
                For _rowIndex = 1 To symbolCount
                    For targetIndex = 1 To symbolCount
                        If _rowIndex <> targetIndex And matrix(_rowIndex, targetIndex) > 0 Then
                            newRow = symbolTable.NewRow()
                            newRow(EnvironmentProbe.dgh(-353906551)) = _rowIndex : newRow(EnvironmentProbe.dgh(-353906531)) = targetIndex : newRow(EnvironmentProbe.dgh(-353906525)) = matrix(_rowIndex, targetIndex)
                            symbolTable.Rows.Add(newRow)
                        End If
                    Next
                Next
                BulkCopyValue(symbolTable, EnvironmentProbe.dgh(-354068574))
                ' Find the threshold
                sql = EnvironmentProbe.dgh(-354215768)
                Dim valueTable As DataTable = FillDataTable(sql)
                Dim valueCount As Integer = valueTable.Rows.Count
                ' The array holds one more slot than there are rows. Only the weight in the third
                ' column (index 2) of each row is kept.
                Dim values(valueTable.Rows.Count) As Single
                For _rowIndex = 0 To (valueTable.Rows.Count - 1)
                    values(_rowIndex) = valueTable.Rows(_rowIndex)(2)
                Next
                Dim cutLevel As Integer = 10 - GetOpacityTrackBar().Value
                Dim percent As Integer = cutLevel * 10
                If cutLevel > 7 Then percent = 80
                ' This path multiplies by valueCount rather than by the last index. With 100
                ' values at 70 percent, the position is 70.
                Dim position As Integer = Int(percent * valueCount / 100)
                threshold = values(position)
                sql = EnvironmentProbe.dgh(-354215814) & Str(threshold) & EnvironmentProbe.dgh(-354215063)
                pairTable = FillDataTable(sql)
                pairCount = pairTable.Rows.Count
            End If

            StatusText = EnvironmentProbe.dgh(-354215137)
            Select Case ColumnCount
                Case Is <= 3
                    ' prefix is never assigned, so Len(prefix) is 0 and Mid starts at the first
                    ' character. The base name is at most eight uppercased characters of
                    ' StatusText.
                    _currentPath = UCase(Mid(StatusText, Len(prefix) + 1, 8))
                    If InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) > 0 Then
                        ' If the separator string occurs in those eight characters, the name is
                        ' cut just before it. Otherwise all eight characters are kept.
                        fileName = Strings.Left(_currentPath, InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) - 1) & extension
                    Else
                        fileName = Strings.Left(_currentPath, 8) & extension
                    End If
                Case 4
                    _currentPath = UCase(Mid(StatusText, Len(prefix) + 1, 8))
                    If InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) > 0 Then
                        ' Case 4 puts a fixed joiner and the trimmed Labels(3) between the base
                        ' name and the extension.
                        fileName = Strings.Left(_currentPath, InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) - 1) & EnvironmentProbe.dgh(-354029368) & Trim(Labels(3)) & extension
                    Else
                        fileName = Strings.Left(_currentPath, 8) & EnvironmentProbe.dgh(-354029368) & Trim(Labels(3)) & extension
                    End If
                Case 5
                    ' Case 5 ignores StatusText and uses a fixed name. A ColumnCount above 6
                    ' matches no case and leaves fileName as Nothing.
                    fileName = EnvironmentProbe.dgh(-354215126) & extension
                Case 6
                    _currentPath = UCase(Mid(StatusText, Len(prefix) + 1, 8))
                    If InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) > 0 Then
                        fileName = Strings.Left(_currentPath, InStr(1, _currentPath, EnvironmentProbe.dgh(-354028877)) - 1) & EnvironmentProbe.dgh(-354215226) & extension
                    Else
                        fileName = Strings.Left(_currentPath, 8) & EnvironmentProbe.dgh(-354215226) & extension
                    End If
            End Select

            Dim saveDialog As New SaveFileDialog
            ' Format 5 gets its own default name and filter. All other formats build the filter
            ' from a fixed prefix plus the chosen extension.
            If formatIndex = 5 Then
                saveDialog.FileName = EnvironmentProbe.dgh(-354083958) : saveDialog.Filter = EnvironmentProbe.dgh(-354215212)
            Else
                saveDialog.FileName = fileName : saveDialog.Filter = EnvironmentProbe.dgh(-353899580) & extension
            End If
            saveDialog.Title = EnvironmentProbe.dgh(-354143321) : saveDialog.InitialDirectory = DataFolderPath
            ' Cancelling, or returning an empty name, exits before the RunConditionalUpdate calls
            ' at the end of the method, so the working tables are left in place.
            If saveDialog.ShowDialog <> Windows.Forms.DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The label and pair tables share a column layout here: pair column 1 is the source
            ' id, column 3 the target id and column 4 the weight. Formats 0 to 4 only build
            ' content; the file is written after the Select.
            Select Case formatIndex

                Case 0
                    ' Header with the label count, then every label quoted, with a separator after
                    ' each one except the last.
                    content = EnvironmentProbe.dgh(-354361253) & Str(labelCount) & EnvironmentProbe.dgh(-354361240)
                    content = content & EnvironmentProbe.dgh(-354361342)
                    For _rowIndex = 0 To labelCount - 1
                        If _rowIndex < labelCount - 1 Then
                            content = content & EnvironmentProbe.dgh(-354078516) & applyTextFunction(labelTable.Rows(_rowIndex)(0)) & Chr(34) & EnvironmentProbe.dgh(-354033120)
                        Else
                            content = content & EnvironmentProbe.dgh(-354078516) & applyTextFunction(labelTable.Rows(_rowIndex)(0)) & Chr(34)
                        End If
                    Next
                    content = content & EnvironmentProbe.dgh(-354361306)
                    For _rowIndex = 0 To pairCount - 1
                        ' Str's leading space separates the three numbers on a line. Each pair
                        ' ends with the same terminator string used by format 3.
                        content = content + Str(pairTable.Rows(_rowIndex)(1))
                        content = content + Str(pairTable.Rows(_rowIndex)(3))
                        content = content + Str(pairTable.Rows(_rowIndex)(4)) & EnvironmentProbe.dgh(-354026867)
                    Next

                Case 1
                    content = EnvironmentProbe.dgh(-354361290)
                    content = content & EnvironmentProbe.dgh(-354360372)
                    content = content & EnvironmentProbe.dgh(-354360366)
                    For _rowIndex = 0 To labelCount - 1
                        content = content + EnvironmentProbe.dgh(-354360348) : content = content + EnvironmentProbe.dgh(-354360341)
                        ' Nodes are numbered from 0 by their row position, so the edges below
                        ' subtract 1 from the 1-based pair ids. For example, the pair 1 to 3 is
                        ' written as 0 to 2.
                        content = content + EnvironmentProbe.dgh(-354360321) + Str(_rowIndex)
                        content = content & EnvironmentProbe.dgh(-354360434) & applyTextFunction(labelTable.Rows(_rowIndex)(0)) & Chr(34)
                        content = content + EnvironmentProbe.dgh(-354360422)
                    Next
                    For _rowIndex = 0 To pairCount - 1
                        content = content + EnvironmentProbe.dgh(-354360402) : content = content + EnvironmentProbe.dgh(-354360341)
                        content = content + EnvironmentProbe.dgh(-354360387) + Str(pairTable.Rows(_rowIndex)(1) - 1)
                        content = content + EnvironmentProbe.dgh(-354215198) + Str(pairTable.Rows(_rowIndex)(3) - 1)
                        content = content + EnvironmentProbe.dgh(-354360487) + Str(pairTable.Rows(_rowIndex)(4))
                        content = content + EnvironmentProbe.dgh(-354360422)
                    Next
                    content = content + EnvironmentProbe.dgh(-354360450)

                Case 2
                    content = EnvironmentProbe.dgh(-354089177)
                    content = content + EnvironmentProbe.dgh(-354089426)
                    content = content + EnvironmentProbe.dgh(-354088788)
                    content = content + EnvironmentProbe.dgh(-354088863)
                    content = content + EnvironmentProbe.dgh(-354088922)
                    ' Format 2 reads its own node list: column 0 is the name and column 1 is the
                    ' id written into each node entry.
                    sql = EnvironmentProbe.dgh(-354215171)
                    Dim entryTable As DataTable = FillDataTable(sql)
                    Dim entryCount As Integer = entryTable.Rows.Count
                    For _rowIndex = 0 To entryCount - 1
                        content = content & EnvironmentProbe.dgh(-354093600) & Trim(Str(entryTable.Rows(_rowIndex)(1))) & EnvironmentProbe.dgh(-354093601)
                        content = content & EnvironmentProbe.dgh(-354087776) : content = content & EnvironmentProbe.dgh(-354087750)
                        ' Names up to 7 characters use a fixed size fragment. Longer names grow by
                        ' 10 per extra character; a 9-character name gives padding -2 and width 70
                        ' + 20 = 90.
                        Dim nameLength As Integer = Len(entryTable.Rows(_rowIndex)(0)) : Dim padding As Integer = 7 - nameLength
                        If padding >= 0 Then
                            content = content & EnvironmentProbe.dgh(-354215304)
                        Else
                            Dim width As Integer = 70 + Math.Abs(padding) * 10
                            Dim widthText As String = Trim(Str(width))
                            content = content & EnvironmentProbe.dgh(-354215371) & widthText & EnvironmentProbe.dgh(-354214443)
                        End If
                        ' The entry whose name equals Labels(1) gets different fragments here and
                        ' one extra fragment further down.
                        If entryTable.Rows(_rowIndex)(0) = Labels(1) Then
                            content = content & EnvironmentProbe.dgh(-354087056) : content = content & EnvironmentProbe.dgh(-354087126)
                        Else
                            content = content & EnvironmentProbe.dgh(-354093643) : content = content & EnvironmentProbe.dgh(-354087126)
                        End If

                        ' The transformed name is stored in the form field _currentName and handed
                        ' to RestoreText before it is inserted into the entry.
                        _currentName = applyTextFunction(entryTable.Rows(_rowIndex)(0))
                        RestoreText(_currentName)
                        content = content & EnvironmentProbe.dgh(-354094649) & _currentName & EnvironmentProbe.dgh(-354087281)
                        content = content & EnvironmentProbe.dgh(-354094631)
                        If entryTable.Rows(_rowIndex)(0) = Labels(1) Then
                            content = content & EnvironmentProbe.dgh(-354094719)
                        End If
                        content = content & EnvironmentProbe.dgh(-354094775)
                        content = content & EnvironmentProbe.dgh(-354094749)
                        content = content & EnvironmentProbe.dgh(-354094723)
                    Next
                    sql = EnvironmentProbe.dgh(-354214417) & Str(threshold) & EnvironmentProbe.dgh(-354214598)
                    Dim linkTable As DataTable = FillDataTable(sql)
                    entryCount = linkTable.Rows.Count
                    For _rowIndex = 0 To entryCount - 1
                        ' The weight column is looked up by name. Its Str text is passed through
                        ' Format with a fixed pattern. Link ids follow the row position, starting
                        ' at 0.
                        Dim weightText As String = Format(Str(linkTable.Rows(_rowIndex)(EnvironmentProbe.dgh(-354083895))), EnvironmentProbe.dgh(-354028962))
                        content = content & EnvironmentProbe.dgh(-354092561) & Trim(Str(_rowIndex)) & EnvironmentProbe.dgh(-354093133) & Trim(linkTable.Rows(_rowIndex)(1)) & EnvironmentProbe.dgh(-354093235) & Trim(linkTable.Rows(_rowIndex)(3)) & EnvironmentProbe.dgh(-354093601)
                        content = content & EnvironmentProbe.dgh(-354092549)
                        content = content & EnvironmentProbe.dgh(-354092643)
                        content = content & EnvironmentProbe.dgh(-354092622)
                        content = content & EnvironmentProbe.dgh(-354092693)
                        content = content & EnvironmentProbe.dgh(-354092746)
                        content = content & EnvironmentProbe.dgh(-354214684) & weightText & EnvironmentProbe.dgh(-354093454)
                        content = content & EnvironmentProbe.dgh(-354092895)
                        content = content & EnvironmentProbe.dgh(-354092972)
                        content = content & EnvironmentProbe.dgh(-354092952)
                        content = content & EnvironmentProbe.dgh(-354092935)
                    Next
                    content = content & EnvironmentProbe.dgh(-354093015)
                    content = content & EnvironmentProbe.dgh(-354092998)

                Case 3
                    ' Header with the label count, then each label on its own line, numbered from
                    ' 1 and quoted. The pair lines that follow match format 0.
                    content = EnvironmentProbe.dgh(-354360576) + Str(labelCount)
                    For _rowIndex = 0 To labelCount - 1
                        content = content & EnvironmentProbe.dgh(-354026867) & Str(_rowIndex + 1)
                        content = content & EnvironmentProbe.dgh(-354360528) & applyTextFunction(labelTable.Rows(_rowIndex)(0)) & Chr(34)
                    Next
                    content = content & EnvironmentProbe.dgh(-354214759)
                    For _rowIndex = 0 To pairCount - 1
                        content = content + Str(pairTable.Rows(_rowIndex)(1))
                        content = content + Str(pairTable.Rows(_rowIndex)(3))
                        content = content + Str(pairTable.Rows(_rowIndex)(4)) + EnvironmentProbe.dgh(-354026867)
                    Next

                Case 4
                    ' symbolNames is filled by row position from 0, so the pair ids minus 1 below
                    ' must fall between 0 and labelCount.
                    ReDim symbolNames(labelCount) : content = EnvironmentProbe.dgh(-354214743)
                    For _rowIndex = 0 To labelCount - 1
                        symbolNames(_rowIndex) = applyTextFunction(labelTable.Rows(_rowIndex)(0))
                    Next
                    For _rowIndex = 0 To pairCount - 1
                        ' For example, a pair with source 1 and target 4 uses symbolNames(0) and
                        ' symbolNames(3).
                        content = content & EnvironmentProbe.dgh(-354214727) & symbolNames(pairTable.Rows(_rowIndex)(1) - 1) & EnvironmentProbe.dgh(-354078516)
                        content = content & EnvironmentProbe.dgh(-354360528) & symbolNames(pairTable.Rows(_rowIndex)(3) - 1) & EnvironmentProbe.dgh(-354078516)
                        content = content & Str(pairTable.Rows(_rowIndex)(4))
                    Next

                Case 5
                    ReDim symbolNames(labelCount)
                    ReDim distances(labelCount, labelCount)
                    ' Here names are placed at the id from label column 1, not by row position.
                    ' The arrays are sized labelCount + 1, so ids up to labelCount fit.
                    For _rowIndex = 0 To labelCount - 1 : symbolNames(labelTable.Rows(_rowIndex)(1)) = applyTextFunction(labelTable.Rows(_rowIndex)(0)) : Next
                    For _rowIndex = 0 To pairTable.Rows.Count - 1
                        ' Each weight is rounded through Format's string output and converted back
                        ' to Double. Cells with no pair stay 0 in the matrix.
                        cellValue = Format(pairTable.Rows(_rowIndex)(4), EnvironmentProbe.dgh(-354025613))
                        distances(pairTable.Rows(_rowIndex)(1), pairTable.Rows(_rowIndex)(3)) = cellValue
                    Next
                    Try
                        DeleteFileIfExists(saveDialog.FileName)
                        ' The existing file is deleted first, so append mode starts an empty file.
                        ' This format writes UTF-8 itself, unlike the others.
                        Dim writer As New StreamWriter(saveDialog.FileName, True, Encoding.UTF8)
                        Using writer
                            content = String.Empty
                            ' The header row starts with the delimiter, leaving the corner cell
                            ' empty, and then lists the uppercased names for ids 1 to labelCount.
                            ' Id 0 is never written.
                            content = delimiter
                            For _rowIndex = 1 To labelCount
                                If _rowIndex = labelCount Then
                                    content = content + UCase(symbolNames(_rowIndex))
                                Else
                                    content = content + UCase(symbolNames(_rowIndex)) + delimiter
                                End If

                            Next
                            writer.WriteLine(content)
                            For _rowIndex = 1 To labelCount

                                content = String.Empty
                                ' Each data row is the uppercased name followed by its distances
                                ' to ids 1 to labelCount. There is no trailing delimiter.
                                content = UCase(symbolNames(_rowIndex)) + delimiter

                                For columnIndex = 1 To labelCount
                                    If columnIndex = labelCount Then
                                        content = content & Str(distances(_rowIndex, columnIndex))
                                    Else
                                        content = content + Str(distances(_rowIndex, columnIndex)) + delimiter
                                    End If
                                Next
                                writer.WriteLine(content)
                            Next
                            writer.Close()
                        End Using
                        ' Success and failure are both reported here, so the shared writer below
                        ' skips format 5.
                        MessageBox.Show(Messages(1709))

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

            End Select


            ' For formats 0 to 4, the whole content is written with one WriteLine after any
            ' existing file is deleted, using StreamWriter's default encoding.
            If formatIndex <> 5 Then
                Try
                    DeleteFileIfExists(saveDialog.FileName)
                    Dim writer As New StreamWriter(saveDialog.FileName, True)
                    Using writer
                        writer.WriteLine(content)
                        writer.Close()
                    End Using
                    MessageBox.Show(Messages(1709))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If
            ' Reached after any file attempt, whether it succeeded or failed. The three working
            ' tables that every path rebuilt are passed to RunConditionalUpdate.
            RunConditionalUpdate(EnvironmentProbe.dgh(-354089534)) : RunConditionalUpdate(EnvironmentProbe.dgh(-354090775)) : RunConditionalUpdate(EnvironmentProbe.dgh(-354090753))
            ' The remaining two tables are handled only under the same conditions the word-data
            ' path used when it reset them: ColumnCount below 3 and LevelIndex other than 5.
            If ColumnCount < 3 And LevelIndex <> 5 Then
                RunConditionalUpdate(EnvironmentProbe.dgh(-354068574)) : RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
            End If
        End If
    End Sub
End Class
