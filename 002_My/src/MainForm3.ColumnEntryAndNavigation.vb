' Manages column and record entry for the form: it adds columns to the grids, stores text values
' as records, opens the import and editor dialogs, loads files through the shared file dialog,
' steps the current record up or down, and shows help or about text. A new column is added to
' several places together: a combo column in the detail grid whose row-0 cell marks the column's
' role, a text column in the results grid, and a column in a backing DataTable or in the records
' grid. The detail-grid column whose row-0 cell holds one particular list entry (the marker) is
' the text column. AddValueToTable writes to it and both navigation handlers read from it. Both
' file-loading paths reset the form before calling OpenFile and then enable the import button.
Option Strict Off
Imports System.IO

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With more than two pending files the user must confirm first. Yes drops the queue, disables
    ''' reset and greys column 1 of the records grid. No returns without opening the dialog. With
    ''' two or fewer pending files the dialog opens straight away.
    ''' </summary>
    Private Sub ConfirmAndAddColumn(ByVal sender As Object, ByVal e As EventArgs)
        Dim pendingCount As Integer = PendingFiles.Count
        If pendingCount > 2 Then
            If MessageBox.Show(EnvironmentProbe.GetText(-353926210), EnvironmentProbe.GetText(-353926400), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                _importStatus = Nothing
                IsQueued = False
                PendingFiles.Clear()
                Me.ResetButton.Enabled = False
                ' Indexes column 1 before the empty-grid check below, so at this point the records
                ' grid is expected to have at least two columns.
                GetRecordsGrid().Columns(1).DefaultCellStyle.BackColor = Color.Gray
            Else
                Exit Sub
            End If
        End If
        ' PrepareGrids runs only while the records grid has no columns, so later calls skip it.
        If GetRecordsGrid().Columns.Count = 0 Then PrepareGrids()
        ' The import dialog is created once, kept in _entryDialog and reused on later calls
        ' instead of being recreated.
        If _entryDialog Is Nothing Then _entryDialog = New TextImportForm(Me)
        _entryDialog.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Reads at most the first five bytes and matches them against byte-order marks, returning
    ''' Encoding.Default when none match. Example: a file starting EF BB BF gives UTF8, and one
    ''' starting FF FE 00 00 gives little-endian UTF-32.
    ''' </summary>
    Public Shared Function DetectFileEncoding(fileName As String) As System.Text.Encoding
        Dim encoding As System.Text.Encoding = System.Text.Encoding.[Default]
        Dim buffer(4) As [Byte]
        ' FileShare.ReadWrite lets the probe open a file that another process still has open for
        ' writing.
        Dim stream As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        ' Read may return fewer than five bytes, and unread slots stay zero. A two-byte file
        ' holding FE FF still matches big-endian UTF-16, while an empty file matches nothing and
        ' keeps the default.
        stream.Read(buffer, 0, 5)
        stream.Close()
        If buffer(0) = &HEF AndAlso buffer(1) = &HBB AndAlso buffer(2) = &HBF Then
            encoding = System.Text.Encoding.UTF8
        ElseIf buffer(0) = &HFE AndAlso buffer(1) = &HFF Then
            encoding = System.Text.Encoding.BigEndianUnicode
        ElseIf buffer(0) = 0 AndAlso buffer(1) = 0 AndAlso buffer(2) = &HFE AndAlso buffer(3) = &HFF Then
            ' 00 00 FE FF is the big-endian UTF-32 mark, so the encoder is built big-endian and
            ' emitting a byte-order mark.
            encoding = New System.Text.UTF32Encoding(True, True)

        ElseIf buffer(0) = &H2B AndAlso buffer(1) = &H2F AndAlso buffer(2) = &H76 Then
            encoding = System.Text.Encoding.UTF7

        ElseIf buffer(0) = &HFE AndAlso buffer(1) = &HFF Then
            encoding = System.Text.Encoding.GetEncoding(1201) ' unicodeFFFE

        ElseIf buffer(0) = &HFF AndAlso buffer(1) = &HFE AndAlso buffer(2) = 0 AndAlso buffer(3) = 0 Then
            encoding = System.Text.Encoding.UTF32

        ElseIf buffer(0) = &HFF AndAlso buffer(1) = &HFE Then
            ' Code page 1200 is little-endian UTF-16.
            encoding = System.Text.Encoding.GetEncoding(1200) ' utf-16
        End If
        Return encoding
    End Function

    ''' <summary>
    ''' Adds value as a new record. If a detail-grid column carries the marker, the value goes into
    ''' the matching RecordsTable column. If none does, the method first creates the marker column
    ''' set: a combo column in the detail grid, a text column in the results grid and a new string
    ''' column in RecordsTable. Either way, column 0 of the last records-grid row is then set to
    ''' True.
    ''' </summary>
    Private Sub AddValueToTable(ByVal value As String)
        Dim columnIndex As Integer
        Dim tableColumn As Integer
        Dim suffix As Integer
        ' ---  cerca la colonna contrassegnata nella prima riga della griglia
        Dim foundIndex As Integer = -1
        For columnIndex = 0 To GetDetailGrid().Columns.Count - 1
            ' There is no Exit For, so when several columns carry the marker, the last one found
            ' is used.
            If GetDetailGrid().Rows(0).Cells(columnIndex).Value IsNot Nothing AndAlso GetDetailGrid().Rows(0).Cells(columnIndex).Value.ToString = EnvironmentProbe.GetText(-353918662) Then foundIndex = columnIndex
        Next
        If foundIndex > -1 Then
            Dim row As DataRow = RecordsTable.NewRow
            ' Detail-grid columns are offset by one from RecordsTable: a marker in grid column 3
            ' writes table column 2.
            row(foundIndex - 1) = value
            RecordsTable.Rows.Add(row)
            GetRecordsGrid()(0, GetRecordsGrid().RowCount - 1).Value = True
        Else
            ' ---  aggiunge la colonna con la lista dei 4 valori
            Dim comboColumn As New DataGridViewComboBoxColumn
            ' These are the same four entries that AddNewColumnFromText uses. The second entry is
            ' the marker searched for above.
            comboColumn.Items.AddRange(EnvironmentProbe.GetText(-353918677), EnvironmentProbe.GetText(-353918662), EnvironmentProbe.GetText(-353918775), EnvironmentProbe.GetText(-353918753))
            GetDetailGrid().Columns.Add(comboColumn)
            GetDetailGrid().Rows(0).Cells(GetDetailGrid().Columns.Count - 1).Value = EnvironmentProbe.GetText(-353918662)
            ' ---  aggiunge una variabile di tipo testuale alla tabella dei record
            Dim newColumnName As String = EnvironmentProbe.GetText(-353926372)
            Dim lastIndex As Integer = 0
            ' Finds which suffix from 0 to 19 already follows the base name in the table's column
            ' names. lastIndex ends as the suffix of the last matching column in table order, and
            ' is then incremented. Example: columns base1 and base2 give lastIndex 2 and a new
            ' name of base3. With no match, or only base0, the new name gets suffix 1. Suffixes of
            ' 20 or more are not counted.
            For tableColumn = 0 To Me.RecordsTable.Columns.Count - 1
                suffix = 0
                Do
                    If Me.RecordsTable.Columns(tableColumn).ColumnName = EnvironmentProbe.GetText(-353926372) & suffix.ToString Then lastIndex = suffix
                    suffix += 1
                Loop Until suffix > 19
            Next tableColumn
            lastIndex += 1
            newColumnName += lastIndex.ToString
            Dim textColumn As New DataGridViewTextBoxColumn
            GetResultsGrid().Columns.Add(textColumn)
            ' The table column is added after the grid columns and becomes the last one, which
            ' Columns.Count - 1 below relies on.
            Me.RecordsTable.Columns.Add(newColumnName, GetType(String))
            ' ---  aggiunge il nuovo record alla tabella
            Dim newRow As DataRow = Me.RecordsTable.NewRow()
            newRow(Me.RecordsTable.Columns.Count - 1) = value
            Me.RecordsTable.Rows.Add(newRow)
            GetRecordsGrid()(0, GetRecordsGrid().RowCount - 1).Value = True
        End If
    End Sub

    ''' <summary>
    ''' Runs only once the records grid has columns. A new, non-empty name from the path box adds a
    ''' string column to ColumnsTable, a combo column in the detail grid, a text column in the
    ''' results grid, a titled column in the records grid and an entry in the meta list, then clears
    ''' the box. An empty or duplicate name shows a message instead and changes nothing.
    ''' </summary>
    Private Sub AddNewColumnFromText(ByVal sender As Object, ByVal e As EventArgs)
        If GetRecordsGrid().ColumnCount > 0 Then
            Dim isDuplicate As Boolean = False
            ' The trimmed text is written back, so the name checked, stored and shown is the same
            ' string.
            GetPathTextBox().Text = GetPathTextBox().Text.Trim
            If GetPathTextBox().Text <> String.Empty Then
                For Each item As Object In GetMetaList().Items
                    ' Se Meta è uguale ad una voce presente si segnala il doppione con un messaggio
                    If GetMetaList().GetItemText(item).ToUpper = GetPathTextBox().Text.ToUpper Then
                        isDuplicate = True
                        Exit For
                    End If
                Next item
                If Not isDuplicate Then
                    Me.ColumnsTable.Columns.Add(GetPathTextBox().Text, GetType(String))
                    ' ---  imposta la lista
                    Dim comboColumn As New DataGridViewComboBoxColumn
                    comboColumn.Items.AddRange(EnvironmentProbe.GetText(-353918677), EnvironmentProbe.GetText(-353918662), EnvironmentProbe.GetText(-353918775), EnvironmentProbe.GetText(-353918753))
                    GetDetailGrid().Columns.Add(comboColumn)
                    ' User columns start on the first list entry, while AddValueToTable presets
                    ' the marker. Navigation reads only marker columns.
                    GetDetailGrid().Rows(0).Cells(GetDetailGrid().Columns.Count - 1).Value = EnvironmentProbe.GetText(-353918677)
                    ' ---  aggiunge la colonna alla griglia Numeri  
                    Dim textColumn As New DataGridViewTextBoxColumn
                    GetResultsGrid().Columns.Add(textColumn)
                    '---  aggiunge la colonna e il titolo alla griglia Records  
                    GetRecordsGrid().Columns.Add(GetPathTextBox().Text, GetPathTextBox().Text)
                    ' Clicking this column's header does not reorder the rows.
                    GetRecordsGrid().Columns(GetRecordsGrid().Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Adding the name here makes it part of the duplicate check on later calls.
                    GetMetaList().Items.Add(GetPathTextBox().Text)
                    GetPathTextBox().Text = String.Empty
                Else
                    ' The message is a settings text, a separator, the rejected name, the
                    ' separator again and a second settings text.
                    MessageBox.Show(ReadSettingText(EnvironmentProbe.GetText(-353926366), EnvironmentProbe.GetText(-353926459)) & EnvironmentProbe.GetText(-354032587) & GetPathTextBox().Text & EnvironmentProbe.GetText(-354032587) & ReadSettingText(EnvironmentProbe.GetText(-353927155), EnvironmentProbe.GetText(-353927124)))
                End If
            Else
                MessageBox.Show(ReadSettingText(EnvironmentProbe.GetText(-353926442), EnvironmentProbe.GetText(-353926404)))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same as the tail of ConfirmAndAddColumn, but with no pending-file check.
    ''' </summary>
    Private Sub OpenEntryDialog(ByVal sender As Object, ByVal e As EventArgs)
        If GetRecordsGrid().Columns.Count = 0 Then PrepareGrids()
        If _entryDialog Is Nothing Then _entryDialog = New TextImportForm(Me)
        _entryDialog.ShowDialog(Me)
    End Sub


    Private Sub OpenEditorDialog(ByVal sender As Object, ByVal e As EventArgs)
        If GetRecordsGrid().Columns.Count = 0 Then PrepareGrids()
        ' The editor dialog is also created once and reused through _editorDialog.
        If _editorDialog Is Nothing Then _editorDialog = New RecordEditorForm(Me)
        _editorDialog.ShowDialog(Me)
    End Sub


    Private Sub PasteFromClipboard(ByVal sender As Object, ByVal e As EventArgs)
        Dim data As IDataObject = Clipboard.GetDataObject
        ' Only text clipboard content is used, and it replaces the detail grid's Text. Other
        ' formats are ignored.
        If data.GetDataPresent(DataFormats.[Text]) Then GetDetailGrid().Text = CType(data.GetData(DataFormats.[Text]), String)
    End Sub


    Private Sub CopyToClipboard(ByVal sender As Object, ByVal e As EventArgs)
        ' Empty text is skipped because Clipboard.SetText rejects an empty string.
        If GetDetailGrid().Text <> String.Empty Then Clipboard.SetText(GetDetailGrid().Text)
    End Sub


    ''' <summary>
    ''' Lets the user pick a file, checks its size limit, reads it whole and validates it before
    ''' loading. The first six characters must equal a fixed header, and a separator character must
    ''' occur at least 10 times. Only a file that passes resets the form and is opened.
    ''' </summary>
    Private Sub LoadFileFromDialog(ByVal sender As Object, ByVal e As EventArgs)
        ' ---  procede se i dati vengono correttamente caricati, altrimenti li scarta
        GetExportDialog().Filter = ReadSettingText(EnvironmentProbe.GetText(-353926511), EnvironmentProbe.GetText(-353926587)) & EnvironmentProbe.GetText(-353926575)
        GetExportDialog().FileName = String.Empty
        If GetExportDialog().ShowDialog = DialogResult.OK Then
            If CheckFileSizeLimit(GetExportDialog().FileName) Then
                Dim tooFewMessage As String
                Dim formatMessage As String
                ' FileTypeCode picks both failure messages. Any code outside 1 to 4 uses the same
                ' texts as code 1.
                Select Case FileTypeCode
                    Case 1
                        tooFewMessage = EnvironmentProbe.GetText(-353926546)
                        formatMessage = EnvironmentProbe.GetText(-353925673)
                    Case 2
                        tooFewMessage = EnvironmentProbe.GetText(-353925816)
                        formatMessage = EnvironmentProbe.GetText(-353925829)
                    Case 3
                        tooFewMessage = EnvironmentProbe.GetText(-353926077)
                        formatMessage = EnvironmentProbe.GetText(-353925181)
                    Case 4
                        tooFewMessage = EnvironmentProbe.GetText(-353925287)
                        formatMessage = EnvironmentProbe.GetText(-353925417)
                    Case Else
                        tooFewMessage = EnvironmentProbe.GetText(-353926546)
                        formatMessage = EnvironmentProbe.GetText(-353925673)
                End Select
                Dim fileText As String = System.IO.File.ReadAllText(GetExportDialog().FileName)
                ' ---  verifica se il numero di record raggiunge la soglia minima di 10
                Dim recordCount As Integer = fileText.Split(CChar(EnvironmentProbe.GetText(-353925541))).Length - 1
                ' The length test keeps Substring from throwing on text shorter than six
                ' characters. Because the header is checked first, a file failing both checks
                ' shows only the format message.
                If fileText.Length < 6 OrElse fileText.Substring(0, 6) <> EnvironmentProbe.GetText(-353925526) Then
                    MsgBox(formatMessage)
                ElseIf recordCount < 10 Then
                    MsgBox(tooFewMessage)
                Else
                    ' Drops the reference to the full file text before the form is reset and the
                    ' file is opened.
                    fileText = String.Empty
                    ResetForm()
                    OpenFile(GetExportDialog().FileName)
                    Me.ImportButton.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub ClearInputText(ByVal sender As Object, ByVal e As EventArgs)
        GetDetailGrid().Text = String.Empty
    End Sub


    ''' <summary>
    ''' Acts only when NavigationMode is positive and the current row is not the first. It moves the
    ''' current cell up one row in the same column and leaves that cell selected. The marker
    ''' column's value for the new row is copied into the detail grid's Text, or empty text if the
    ''' cell holds Nothing. Without a marker column the text is left unchanged.
    ''' </summary>
    Private Sub MovePreviousRow(ByVal sender As Object, ByVal e As EventArgs) Handles PrevButton.Click
        ' ---  il testo del record precedente viene copiato nel riquadro di testo
        If NavigationMode > 0 AndAlso GetRecordsGrid().CurrentCell.RowIndex > 0 Then
            Dim rowIndex As Integer = GetRecordsGrid().CurrentCell.RowIndex
            Dim colIndex As Integer = GetRecordsGrid().CurrentCell.ColumnIndex
            ' ClearSelection plus the two Selected assignments keep the highlight on the target
            ' cell alone.
            GetRecordsGrid().ClearSelection()
            GetRecordsGrid().CurrentCell = GetRecordsGrid().Rows((rowIndex - 1)).Cells(colIndex)
            GetRecordsGrid().Rows(rowIndex).Cells(colIndex).Selected = False
            GetRecordsGrid().Rows((rowIndex - 1)).Cells(colIndex).Selected = True
            ' ---  cerca la colonna corrispondente a txt
            Dim found As Boolean = False
            Dim textColumn As Integer = -1
            ' Under Option Strict Off the count converts to Boolean, so row 0 is read only when at
            ' least one row exists.
            If GetDetailGrid().Rows.Count Then
                For Each cell As DataGridViewCell In GetDetailGrid().Rows.Item(0).Cells
                    If cell.Value IsNot Nothing AndAlso cell.Value.ToString = EnvironmentProbe.GetText(-353918662) Then
                        found = True
                        ' Exit For makes the first marker column win here, unlike the last-match
                        ' scan in AddValueToTable. The detail-grid index is used unchanged as the
                        ' records-grid column index.
                        textColumn = cell.ColumnIndex
                        Exit For
                    End If
                Next
            End If
            If found Then
                If GetRecordsGrid().Rows(GetRecordsGrid().CurrentCell.RowIndex).Cells(textColumn).Value IsNot Nothing Then
                    GetDetailGrid().Text = GetRecordsGrid().Rows(GetRecordsGrid().CurrentCell.RowIndex).Cells(textColumn).Value.ToString
                Else
                    GetDetailGrid().Text = String.Empty
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors MovePreviousRow, moving down. The guard stops at RowCount - 1: with 5 rows the move
    ''' works from rows 0 to 3 and does nothing on row 4.
    ''' </summary>
    Private Sub MoveNextRow(ByVal sender As Object, ByVal e As EventArgs) Handles NextButton.Click
        ' ---  il testo del prossimo record viene copiato nel riquadro di testo
        If NavigationMode > 0 AndAlso GetRecordsGrid().CurrentCell.RowIndex < (GetRecordsGrid().RowCount() - 1) Then
            Dim rowIndex As Integer = GetRecordsGrid().CurrentCell.RowIndex
            Dim colIndex As Integer = GetRecordsGrid().CurrentCell.ColumnIndex
            GetRecordsGrid().ClearSelection()
            GetRecordsGrid().CurrentCell = GetRecordsGrid().Rows((rowIndex + 1)).Cells(colIndex)
            GetRecordsGrid().Rows((rowIndex)).Cells(colIndex).Selected = False
            GetRecordsGrid().Rows((rowIndex + 1)).Cells(colIndex).Selected = True
            ' ---  Cerca la colonna corrispondente a txt
            Dim found As Boolean = False
            Dim textColumn As Integer = -1
            If GetDetailGrid().Rows.Count Then
                For Each cell As DataGridViewCell In GetDetailGrid().Rows.Item(0).Cells
                    If cell.Value IsNot Nothing AndAlso cell.Value.ToString = EnvironmentProbe.GetText(-353918662) Then
                        found = True
                        textColumn = cell.ColumnIndex
                        Exit For
                    End If
                Next
            End If
            If found Then
                If GetRecordsGrid().Rows(GetRecordsGrid().CurrentCell.RowIndex).Cells(textColumn).Value IsNot Nothing Then
                    GetDetailGrid().Text = GetRecordsGrid().Rows(GetRecordsGrid().CurrentCell.RowIndex).Cells(textColumn).Value.ToString
                Else
                    GetDetailGrid().Text = String.Empty
                End If
            End If
        End If
    End Sub


    Private Sub ShowAbout(ByVal sender As Object, ByVal e As EventArgs)
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        ' Looks up a named string in a resource set embedded in this assembly. GetString without a
        ' culture argument resolves against the current UI culture.
        Dim resources As New System.Resources.ResourceManager(EnvironmentProbe.GetText(-353925505), GetType(MainForm3).Assembly)
        Dim aboutText As String = resources.GetString(EnvironmentProbe.GetText(-353925630))
        MessageBox.Show(aboutText)
    End Sub

    Private Sub HandleCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' The help path joins the startup folder, a fixed segment, FallbackDelimiter and a file name,
    ''' and the same path is built for the existence check, the viewer and the error message. If the
    ''' file exists, Help.ShowHelp opens it with a fixed keyword. Otherwise the message shows the
    ''' path that was tried. Any exception is reported in a message box.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If File.Exists(Application.StartupPath & EnvironmentProbe.GetText(-353925610) & FallbackDelimiter & EnvironmentProbe.GetText(-353925605)) Then
                Help.ShowHelp(Me, Application.StartupPath & EnvironmentProbe.GetText(-353925610) & FallbackDelimiter & EnvironmentProbe.GetText(-353925605), EnvironmentProbe.GetText(-353925586))
            Else
                MessageBox.Show(ReadSettingText(EnvironmentProbe.GetText(-353925575), EnvironmentProbe.GetText(-353924646)) & EnvironmentProbe.GetText(-354032587) & Application.StartupPath & EnvironmentProbe.GetText(-353925610) & FallbackDelimiter & EnvironmentProbe.GetText(-353925605))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the top and menu panels as tall as the main grid and caps the left panel at the form
    ''' width minus 307 pixels, with a 2000-pixel height cap. Example: a 1000-pixel-wide form lets
    ''' the left panel grow to 693 pixels. RunWaitingOperation also calls this directly.
    ''' </summary>
    Private Sub ResizeLayout(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

        Me.ShowInTaskbar = True

        GetTopPanel().Height = GetMainGrid().Height
        GetMenuPanel().Height = GetMainGrid().Height
        GetLeftPanel().MaximumSize = New System.Drawing.Size(Me.Width - 307, 2000)

    End Sub

    ''' <summary>
    ''' When IsValidated is set, a garbage collection runs first. Settings are then shown if
    ''' LoadProjectData succeeds, or a message if it fails. Without validation, settings are shown
    ''' directly. Either way, a LastErrorCode of 999 set by then closes the form.
    ''' </summary>
    Private Sub SaveAndExit(ByVal sender As Object, ByVal e As EventArgs) Handles ConnectButton.Click
        If IsValidated Then
            GC.Collect()
            If LoadProjectData() Then
                ShowSettingsDialog()

            Else
                MessageBox.Show(ReadSettingText(EnvironmentProbe.GetText(-353924614), EnvironmentProbe.GetText(-353924705)), EnvironmentProbe.GetText(-353919312))
            End If
        Else
            ShowSettingsDialog()
            If LastErrorCode = 999 Then Me.Close()
        End If

        If LastErrorCode = 999 Then Me.Close()

    End Sub

    ''' <summary>
    ''' Assigns through the ByRef parameter and returns the same value, so an assignment can sit
    ''' inside an expression. Example: If AssignValue(x, 5) &gt; 3 sets x to 5 and then tests 5.
    ''' </summary>
    Private Shared Function AssignValue(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return target
    End Function

    ''' <summary>
    ''' Copies the records grid's text into ExportBuffer, sets IsTrialMode to False and IsAdvanced
    ''' to True, and shows a minimized MainForm13 modally. After it closes, the form is shown again
    ''' and its layout recomputed, and IsAdvanced and ExportBuffer are cleared. Those two values
    ''' therefore hold their set state only while the child form is open.
    ''' </summary>
    Private Sub RunWaitingOperation(ByVal sender As Object, ByVal e As EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ExportBuffer = GetRecordsGrid().Text
        IsTrialMode = False
        IsAdvanced = True
        Me.TopMost = False
        Dim resultsForm As New MainForm13
        resultsForm.WindowState = FormWindowState.Minimized
        resultsForm.ShowDialog()
        Show()
        ResizeLayout(Me, New EventArgs)
        IsAdvanced = False
        ExportBuffer = String.Empty
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends text to fileName as UTF-8, creating the file if it is missing. StreamWriter writes
    ''' the UTF-8 byte-order mark only when the file starts out empty. Errors appear in a message
    ''' box and are not raised to the caller.
    ''' </summary>
    Private Sub WriteTextFile(ByVal text As String, ByVal fileName As String)
        Dim append As Boolean = True
        Try
            Using writer As New StreamWriter(fileName, append, System.Text.Encoding.UTF8)
                writer.Write(text)
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub OnEmptyClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shared file picker for the six menu handlers below: the filter is a settings text followed
    ''' by the suffix passed in. On OK it clears the import status, pending files and the preview
    ''' and queue flags, resets the form, opens the file and enables the import button. An exception
    ''' from the dialog or from OpenFile resets the form again. A message then appears unless the
    ''' upper-cased extension of the chosen file equals one of two fixed values.
    ''' </summary>
    Private Sub OpenFileWithFilter(ByVal filter As String)
        Try
            GetExportDialog().Filter = ReadSettingText(EnvironmentProbe.GetText(-353924768), EnvironmentProbe.GetText(-353924853)) & filter
            GetExportDialog().FileName = String.Empty
            If GetExportDialog().ShowDialog = DialogResult.OK Then
                _importStatus = 0
                PendingFiles.Clear()
                IsPrintPreview = False
                IsQueued = False
                ResetForm()
                OpenFile(GetExportDialog().FileName)
                Me.ImportButton.Enabled = True
            End If
        Catch
            ResetForm()
            Dim extension As String = IO.Path.GetExtension(GetExportDialog().FileName)
            If extension.ToUpper <> EnvironmentProbe.GetText(-353911150) And extension.ToUpper <> EnvironmentProbe.GetText(-353911131) Then MessageBox.Show(ReadSettingText(EnvironmentProbe.GetText(-353924826), EnvironmentProbe.GetText(-353924922)))
        End Try
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which menu item opens which filter. This
    ''' handler runs for FileMenuItem and passes its own fixed suffix, as do the five below.
    ''' </summary>
    Private Sub OpenFirstFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353924889))

    End Sub

    Private Sub OpenSecondFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles ExitMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353924868))
    End Sub

    Private Sub OpenThirdFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles CopyMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353924983))
    End Sub

    Private Sub OpenFourthFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles PasteMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353924939))
    End Sub

    Private Sub OpenFifthFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353925037))
    End Sub

    Private Sub OpenSixthFilterFile(ByVal sender As Object, ByVal e As EventArgs) Handles AboutMenuItem.Click
        OpenFileWithFilter(EnvironmentProbe.GetText(-353925014))
    End Sub

End Class
