' Lets the form switch between a chart-and-grid view and a variable table built from a user-chosen
' selection, and dispatches the toolbar gallery, search panel and preview-icon clicks.
' ToggleDataLoad sits on both radio buttons: the grid branch calls LoadPlotData, which fills a
' score matrix from SQL tables and hands it to StatisticsReport.RunAnalysis; the other branch
' calls LoadGridFromQuery, which binds a query result to DataGridView1, copies it into a table and
' may analyse it. IsTrialMode and IsFocused are shared flags that keep the radio buttons' own
' CheckedChanged events from re-entering this work. SQL text comes from EnvironmentProbe.GetString
' and runs through helpers such as FillDataTable, ExecuteNonQuery and CountRows.
Imports AppUtilities

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recolours the grid: when the form is visible and column 0's header differs from a fixed
    ''' string, ColorizeCellsByZScore does the work; otherwise every row is reset to white.
    ''' </summary>
    Private Sub ResetGridCellColors(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim columnIndex As Integer
        If IsVisible And DataGridView1.Columns(0).HeaderCell.Value <> EnvironmentProbe.GetString(-354053229) Then
            ColorizeCellsByZScore(DataGridView1)
            Return
        End If
        'spegne i colori di sfondo sulle righe
        Dim rowCount As Integer = DataGridView1.RowCount
        Dim lastColumn As Integer = DataGridView1.ColumnCount - 1
        ' Column 0 is skipped because it holds the row labels, the frozen name column set up in
        ' LoadGridFromQuery.
        For _rowIndex = 0 To rowCount - 1
            For columnIndex = 1 To lastColumn
                DataGridView1.Rows(_rowIndex).Cells(columnIndex).Style.BackColor = Color.White
            Next columnIndex
        Next _rowIndex
    End Sub
    ''' <summary>
    ''' Handles both radio buttons, so selecting one raises CheckedChanged twice, once for the
    ''' button being unchecked and once for the button being checked.
    ''' </summary>
    Private Sub ToggleDataLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewRadio.CheckedChanged, VariablesRadio.CheckedChanged
        ' IsTrialMode False disables the handler, which lets the code below set
        ' GridViewRadio.Checked without re-entering this method.
        If IsTrialMode = False Then Return
        ' IsFocused is a one-shot skip: it is set True after the work is done so that the second
        ' CheckedChanged of the same switch returns here and clears it.
        If IsFocused = True Then 'il valore della variabile serve a bypassare l'evento
            IsFocused = False
            Return
        End If
        ' Held False for the whole switch so that radio changes made by LoadPlotData or
        ' LoadGridFromQuery are ignored.
        IsTrialMode = False 'serve ad annullare l'evento tutte le volte che la tabella viene aggiornata
        If GridViewRadio.Checked = True Then 'se è vero visualizza i dati in forma di tabella
            Cursor.Current = Cursors.WaitCursor
            LoadPlotData()
            Statistics.ClearWorkingSet()
            SelectionCombo.Items.Clear()
            SelectionCombo.Items.Add(Messages(266))
            SelectionCombo.Items.Add(Messages(1223))
            SelectionCombo.Items.Add(Messages(672))
            SelectionCombo.Items.Add(Messages(1248))
            'se il numero di elementi è <= 3000 aggiunge l'analisi di similarità
            CommandText = EnvironmentProbe.GetString(-354340924)
            TotalBytes = 0
            CountRows(CommandText, TotalBytes)
            If TotalBytes <= 3000 Then SelectionCombo.Items.Add(Messages(1360))
            SelectionCombo.Text = Messages(266) 'torna ad impostare il valore originale 
            RunConditionalUpdate(EnvironmentProbe.GetString(-354341860))
            GridViewRadio.ForeColor = Color.Yellow
            VariablesRadio.ForeColor = Color.White
            IsDragging = False
            ChartGeneratorButton.Enabled = True 'abilita il generatore dei grafici
            ' Re-arms the handler and sets the skip flag for the paired event of the other radio
            ' button.
            IsTrialMode = True
            IsFocused = True
            RenderChart()
            Cursor.Current = Cursors.Default
        Else
            ' The flags are restored after LoadGridFromQuery returns, including when it returns
            ' early because the dialog was cancelled or the user declined the analysis.
            LoadGridFromQuery()
            IsDragging = True
            IsTrialMode = True
            IsFocused = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the selection dialog, builds a query from its result, loads and cleans the rows, binds
    ''' them to DataGridView1, names the columns, stores them in a table, and if the user agrees
    ''' runs StatisticsReport.RunAnalysis and a fixed series of cleanup commands.
    ''' </summary>
    Private Sub LoadGridFromQuery()
        Cursor.Current = Cursors.WaitCursor
        Dim queryText, parameterText, tableName, prefix, updateText As String
        Dim gridTable As DataTable

        Dim variableDialog As New MainForm11
        variableDialog.ShowDialog()
        'legge i criteri di selezione dei documenti
        If Labels(2) = "" Then
            GridViewRadio.Checked = True
            GridViewRadio.ForeColor = Color.Yellow
            VariablesRadio.ForeColor = Color.White
            LastErrorCode = 0
            IsFocused = True
            Return
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim queryLength As Short
        Dim resultTable As DataTable
        Dim answer As Short
        Dim columnIndex As Integer
        VariablesRadio.ForeColor = Color.Yellow
        GridViewRadio.ForeColor = Color.White
        ChartGeneratorButton.Enabled = False
        queryLength = 0
        queryText = ""
        tableName = ""
        prefix = ""
        IsFocused = True
        queryText = EnvironmentProbe.GetString(-354029368) & Labels(2)
        queryLength = Len(queryText)
        ' Mid from position 2 with the full length drops the first character of queryText, so a
        ' 6-character queryText gives a 5-character tableName.
        tableName = Mid(queryText, 2, queryLength)
        CommandText = EnvironmentProbe.GetString(-353931404) & tableName & EnvironmentProbe.GetString(-353931507)
        Dim fileTable As DataTable
        fileTable = FillDataTable(CommandText)
        Dim lastRow, rowTotal As Integer
        ' lastRow is the index of fileTable's final row, read just below to take a 3-character
        ' prefix from its first column.
        lastRow = fileTable.Rows.Count - 1
        CommandText = EnvironmentProbe.GetString(-354365079)
        FileSizeBytes = 0
        ' TryExecuteScalarInt writes its result into FileSizeBytes, which was zeroed first so a
        ' value left over from another call is not reused.
        TryExecuteScalarInt(CommandText, FileSizeBytes)
        rowTotal = CInt(FileSizeBytes)
        ' Outside the matching Labels(1) case the prefix is taken from data; in that case prefix
        ' stays empty and queryText is replaced only when exactly one row was counted.
        If Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
            prefix = Microsoft.VisualBasic.Left(fileTable.Rows(lastRow).Item(0), 3)
        Else
            If rowTotal = 1 Then
                queryText = EnvironmentProbe.GetString(-354377433)
            End If
            queryLength = Len(queryText)
        End If
        ' This override sets queryLength to 3 directly instead of using Len, so the length sent in
        ' the command below is 3 whatever the new text is.
        If prefix = EnvironmentProbe.GetString(-353931484) Then
            queryLength = 3
            queryText = EnvironmentProbe.GetString(-353931474)
        End If
        If queryText = EnvironmentProbe.GetString(-353931472) Then
            queryText = EnvironmentProbe.GetString(-353931583)
            queryLength = Len(queryText)
        End If
        ' Str adds a leading space to non-negative numbers, so a length of 3 is inserted as " 3".
        CommandText = EnvironmentProbe.GetString(-354377420) & Str(queryLength) & EnvironmentProbe.GetString(-353931600) & queryText & EnvironmentProbe.GetString(-354029258)
        resultTable = FillDataTable(CommandText)
        Dim rowCount, columnTotal As Integer
        rowCount = resultTable.Rows.Count
        columnTotal = resultTable.Columns.Count
        'aggiorna la tabella
        For _rowIndex = 0 To resultTable.Rows.Count - 1
            For columnIndex = 1 To resultTable.Columns.Count - 1
                If IsDBNull(resultTable.Rows(_rowIndex).Item(columnIndex)) Then resultTable.Rows(_rowIndex).Item(columnIndex) = 0
            Next columnIndex
        Next _rowIndex
        gridTable = New DataTable
        ' Copy gives gridTable its own schema and rows, so later changes to gridTable do not touch
        ' resultTable.
        gridTable = resultTable.Copy
        ' DataSource is cleared first because Rows.Clear throws on a bound DataGridView; the grid
        ' stays hidden while it is rebound and reformatted.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Visible = False
        DataGridView1.DataSource = gridTable
        DataGridView1.Columns(0).Width = 250
        Dim alignColumn As Integer
        For alignColumn = 1 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(alignColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next alignColumn
        DataGridView1.Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-353956584)
        ' Freezing column 0 keeps the names visible while scrolling across the value columns.
        DataGridView1.Columns(0).Frozen = True
        DataGridView1.Visible = True
        Panel1.Visible = True
        ResetGridCellColors(Me, New System.EventArgs())
        DataGridView1.Refresh()
        Dim variableValues() As Single
        ReDim variableValues(0)
        ApplicationTitle = EnvironmentProbe.GetString(-354135036)
        'legge l'elenco delle variabili
        ReDim RowLabels(gridTable.Rows.Count)
        For _rowIndex = 0 To gridTable.Rows.Count - 1
            RowLabels(_rowIndex + 1) = gridTable.Rows(_rowIndex).Item(0)
        Next _rowIndex
        Dim hasLabels As Boolean = False
        parameterText = EnvironmentProbe.GetString(-354164484)
        RunConditionalUpdate(parameterText)
        parameterText = EnvironmentProbe.GetString(-354041154)
        RunConditionalUpdate(parameterText)
        parameterText = EnvironmentProbe.GetString(-354041244)
        RunConditionalUpdate(parameterText)
        parameterText = EnvironmentProbe.GetString(-354041272)
        RunConditionalUpdate(parameterText)
        CommandText = EnvironmentProbe.GetString(-354164594)
        ExecuteNonQuery(CommandText)
        ' hasLabels can become True only in the IsDirty branch when the checked table exists; in
        ' every other case the columns get the generic prefixes below.
        If IsDirty = False Then
            parameterText = EnvironmentProbe.GetString(-354131812)
            If TableExists(parameterText) = True Then CommandText = EnvironmentProbe.GetString(-354377550)
        Else
            If IsDirty = True Then
                parameterText = EnvironmentProbe.GetString(-354347481)
                If TableExists(parameterText) = True Then
                    hasLabels = True
                    CommandText = EnvironmentProbe.GetString(-354377698)
                End If
            End If
        End If
        Try
            ' Each value column gets one of two prefixes, chosen by whether its trimmed name is
            ' one character long.
            If hasLabels = False Then
                'qui aggiunge un carattere alla prima colonna in caso di nomi di variabile ad 1 carattere
                For _rowIndex = 1 To gridTable.Columns.Count - 1
                    If Len(Trim(gridTable.Columns(_rowIndex).ColumnName)) = 1 Then
                        gridTable.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetString(-354368227) & Trim(gridTable.Columns(_rowIndex).ColumnName)
                    Else
                        gridTable.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetString(-354026533) & Trim(gridTable.Columns(_rowIndex).ColumnName)
                    End If
                Next _rowIndex
            Else
                Dim labelTable As DataTable
                labelTable = FillDataTable(CommandText)
                ' labelTable row i-1 supplies the name for grid column i from its second column;
                ' if it has fewer rows, the exception is caught below with the earlier columns
                ' already renamed.
                For _rowIndex = 1 To gridTable.Columns.Count - 1
                    gridTable.Columns(_rowIndex).ColumnName = labelTable.Rows(_rowIndex - 1).Item(1)
                Next _rowIndex
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        parameterText = EnvironmentProbe.GetString(-354341860)
        RunConditionalUpdate(parameterText)

        ' Builds the column list from column 1 on; column 0 is left out of it.
        updateText = EnvironmentProbe.GetString(-354164627)
        For _rowIndex = 1 To gridTable.Columns.Count - 2
            updateText &= EnvironmentProbe.GetString(-354077902) & Trim(gridTable.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.GetString(-354077894)
        Next
        ' _rowIndex keeps its value after the loop, which is Count-1, so the last column gets the
        ' closing suffix; with 4 columns, columns 1 and 2 are joined in the loop and column 3 is
        ' added here.
        updateText &= EnvironmentProbe.GetString(-354077902) & Trim(gridTable.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.GetString(-354025791)
        Dim tableLabel As String
        tableLabel = EnvironmentProbe.GetString(-354341860)
        ' The table is created with the name just passed to RunConditionalUpdate before
        ' BulkCopyValue fills it from gridTable, so the create must run first.
        CommandText = EnvironmentProbe.GetString(-354025770) & tableLabel & updateText
        ExecuteNonQuery(CommandText)
        BulkCopyValue(gridTable, tableLabel)
        answer = MsgBox(EnvironmentProbe.GetString(-354164728) & Labels(2) & EnvironmentProbe.GetString(-354163729), vbYesNo, EnvironmentProbe.GetString(-354033533))
        ' On No the grid view is restored without analysis and without the cleanup commands below,
        ' so the new table is kept.
        If answer = MsgBoxResult.No Then
            ResetGridCellColors(Me, New System.EventArgs())
            DataGridView1.Refresh()
            GridViewRadio.Checked = True
            GridViewRadio.ForeColor = Color.Yellow
            VariablesRadio.ForeColor = Color.White
            LastErrorCode = 0
            IsFocused = True
            Cursor.Current = Cursors.Default
            IsDragging = True
            Return
        End If
        'se va direttamente al grafico
        Dim showChart As Boolean = True
        parameterText = EnvironmentProbe.GetString(-353970530)
        ' Only the table and a single-element variableValues are passed; matrix, names and count
        ' are Nothing because no correlation data was built here.
        StatisticsReport.RunAnalysis(gridTable, Nothing, Nothing, Nothing, variableValues, parameterText, showChart)
        HasRunOnce = False
        ' gridTable is disposed after the analysis has used it; the commands below then run in a
        ' fixed order.
        gridTable.Dispose()  'cancella le tabelle dalla memoria di lavoro 
        Statistics.ClearWorkingSet()
        CommandText = EnvironmentProbe.GetString(-354163836)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.GetString(-354163963)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.GetString(-354164081)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.GetString(-354164150)
        ExecuteNonQuery(CommandText)
        parameterText = EnvironmentProbe.GetString(-354164484)
        RunConditionalUpdate(parameterText)
        CommandText = EnvironmentProbe.GetString(-354164208)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.GetString(-354163236)
        ExecuteNonQuery(CommandText)
        'alla fine resetta al valore originale
        SelectionCombo.Items.Clear()
        SelectionCombo.Items.Add(Messages(266))
        SelectionCombo.Items.Add(Messages(1223))
        SelectionCombo.Text = Messages(1223)
        RenderChart()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts rows into keywordCount; with more than one it builds a name list, a value matrix and
    ''' per-variable scores for StatisticsReport.RunAnalysis, otherwise it passes small zeroed
    ''' placeholders.
    ''' </summary>
    Private Sub LoadPlotData() 'se è checked
        CommandText = EnvironmentProbe.GetString(-354361954)
        TotalBytes = 0
        ExecuteScalarInt(CommandText, TotalBytes)
        Dim variableTable As DataTable
        Dim statusText As String
        Dim variableCount As Integer
        Dim nameTable, valueTable As DataTable
        Dim textCount As Integer
        Dim documentNames() As String
        Dim variableScores() As Single
        Dim matrix(,) As Single
        Dim columnLimit As Integer
        Dim keywordCount As Integer = CInt(TotalBytes)
        variableCount = 0
        ' With a count of 0 or 1 no scores are computed and the placeholder arrays are used.
        If keywordCount > 1 Then
            statusText = EnvironmentProbe.GetString(-353965472)
            RunConditionalUpdate(statusText)
            If IsDirty = False Then
                If Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                    CommandText = EnvironmentProbe.GetString(-354361925)
                Else
                    CommandText = EnvironmentProbe.GetString(-354362283)
                End If
            Else
                CommandText = EnvironmentProbe.GetString(-354361486)
            End If
            ExecuteNonQuery(CommandText)
            statusText = EnvironmentProbe.GetString(-353971539)
            RunConditionalUpdate(statusText)
            statusText = EnvironmentProbe.GetString(-353971646)
            RunConditionalUpdate(statusText)
            CommandText = EnvironmentProbe.GetString(-354361832)
            ExecuteNonQuery(CommandText)
            CommandText = EnvironmentProbe.GetString(-353971660)
            FileSizeBytes = 0
            ' The same CommandText is counted and then filled, so variableCount matches the rows
            ' loaded into nameTable.
            CountRows(CommandText, FileSizeBytes)
            Dim rowTotal As Integer = CInt(FileSizeBytes)
            variableCount = rowTotal
            nameTable = FillDataTable(CommandText)
            BulkCopyValue(nameTable, EnvironmentProbe.GetString(-353971539))
            ' documentNames is 1-based: name table row i-1 goes to slot i, and slot 0 stays empty.
            ReDim documentNames(variableCount)
            'carica i nomi delle variabili in documentNames
            For _rowIndex = 1 To nameTable.Rows.Count
                documentNames(_rowIndex) = nameTable.Rows(_rowIndex - 1).Item(0)
            Next _rowIndex
            ReDim variableScores(variableCount)
            textCount = 0
            ' textCount comes from a scalar query whose source depends on IsDirty; it sets the
            ' first dimension of the matrix.
            If IsDirty = False Then
                statusText = EnvironmentProbe.GetString(-354369025)
                RunConditionalUpdate(statusText)
                CommandText = EnvironmentProbe.GetString(-354369132)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.GetString(-354369254)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.GetString(-354369318)
                TotalBytes = 0
                ExecuteScalarInt(CommandText, TotalBytes)
                textCount = CInt(TotalBytes)
                CommandText = EnvironmentProbe.GetString(-354369396)
            Else
                CommandText = EnvironmentProbe.GetString(-353995476)
                TotalBytes = 0
                ExecuteScalarInt(CommandText, TotalBytes)
                textCount = CInt(TotalBytes)
                CommandText = EnvironmentProbe.GetString(-354368670)
            End If
            valueTable = FillDataTable(CommandText)
            ' Each valueTable row holds row index, column index and value in its first three
            ' columns; the indices are used directly, so they must lie in 0 to textCount and 0 to
            ' variableCount, and cells with no row stay 0.
            ReDim matrix(textCount, variableCount)
            For _rowIndex = 0 To valueTable.Rows.Count - 1
                matrix(CInt(valueTable.Rows(_rowIndex).Item(0)), CInt(valueTable.Rows(_rowIndex).Item(1))) = CSng(valueTable.Rows(_rowIndex).Item(2))
            Next _rowIndex
            statusText = EnvironmentProbe.GetString(-354369025)
            RunConditionalUpdate(statusText)
            CommandText = EnvironmentProbe.GetString(-354368967)
            Dim measureTable As DataTable
            measureTable = FillDataTable(CommandText)
            ' columnLimit is measureTable's column count minus 4 with a floor of 2: 10 columns
            ' give 6, while 5 columns give 1, which is raised to 2.
            columnLimit = measureTable.Columns.Count - 4
            ' Reallocating clears any scores before ComputeVariableScores fills them.
            ReDim variableScores(variableCount)
            If columnLimit < 2 Then columnLimit = 2
            Statistics.ComputeVariableScores(variableCount, textCount, variableScores, matrix, columnLimit)
            statusText = EnvironmentProbe.GetString(-353971539)
            RunConditionalUpdate(statusText)
            statusText = EnvironmentProbe.GetString(-353971646)
            RunConditionalUpdate(statusText)
        Else 'se non sono disponibili misure di correlazione crea array fittizi
            ' ReDim bounds are upper bounds, so each placeholder has two zeroed slots.
            ReDim matrix(1, 1)
            ReDim documentNames(1)
            ReDim variableScores(1)
            BatchIndex = 1
        End If

        ' When IsReadOnly, the progress window is closed and the wait cursor is set again for the
        ' rest of the load.
        If IsReadOnly = True Then
            ProgressForm.Close()
            Cursor.Current = Cursors.WaitCursor
        Else
            SelectionCombo.Text = Messages(266)
        End If
        SelectionCombo.Text = "" 'riconverte nella stringa nulla
        If IsDirty = False Then
            CommandText = EnvironmentProbe.GetString(-354368029)
        Else
            CommandText = EnvironmentProbe.GetString(-354368070)
        End If

        variableTable = FillDataTable(CommandText)
        ' Uses the same column-renaming rule as LoadGridFromQuery, so both analysis paths see
        ' names in the same format.
        For _rowIndex = 1 To variableTable.Columns.Count - 1
            If Len(Trim(variableTable.Columns(_rowIndex).ColumnName)) = 1 Then
                variableTable.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetString(-354368227) & Trim(variableTable.Columns(_rowIndex).ColumnName)
            Else
                variableTable.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetString(-354026533) & Trim(variableTable.Columns(_rowIndex).ColumnName)
            End If
        Next _rowIndex
        Dim showChart As Boolean = True
        statusText = EnvironmentProbe.GetString(-353970530)
        StatisticsReport.RunAnalysis(variableTable, matrix, documentNames, variableCount, variableScores, statusText, showChart)
        HasRunOnce = False
        variableTable.Dispose()  'cancella le tabelle dalla memoria di lavoro 
    End Sub
    ''' <summary>
    ''' Works out whether VariablesRadio may be used: the first table's row count sets it, and the
    ''' later checks can only disable it; if the first table is missing, its state is left as it
    ''' was.
    ''' </summary>
    Private Sub UpdateButtonStates()
        Dim similarityFlag As Integer
        Dim tableName As String = EnvironmentProbe.GetString(-354066012)
        If TableExists(tableName) = True Then
            CommandText = EnvironmentProbe.GetString(-354163299)
            FileSizeBytes = 0
            CountRows(CommandText, FileSizeBytes)
            If FileSizeBytes > 0 Then
                VariablesRadio.Enabled = True
            Else
                VariablesRadio.Enabled = False
            End If
        End If
        ' This Labels(1) value turns the variable view off whatever the row count was.
        If Labels(1) = EnvironmentProbe.GetString(-354341835) Then VariablesRadio.Enabled = False
        'solo nel caso in cui si parte da qui per una analisi della similarita
        'abilita la funzione
        similarityFlag = 0
        tableName = EnvironmentProbe.GetString(-354124227)
        If TableExists(tableName) = True Then similarityFlag = 1
        ' If the second table exists but has no rows, the variable view is disabled as well.
        If similarityFlag = 1 Then
            CommandText = EnvironmentProbe.GetString(-354163364)
            FileSizeBytes = 0
            CountRows(CommandText, FileSizeBytes)
            If FileSizeBytes = 0 Then
                VariablesRadio.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' BoldButton.Height doubles as the panel state: 60 means expanded and 20 means collapsed,
    ''' which TogglePanel tests against 30.
    ''' </summary>
    Private Sub ExpandPanel(ByVal sender As System.Object, ByVal e As System.EventArgs)

        BoldButton.Height = 60
        BoldButton.Visible = True
        Me.WindowState = FormWindowState.Maximized
        OnFormResize(Me, New System.EventArgs())
        ' Width*80/100 uses floating division, so a 1000-pixel form gives an 800-pixel search box.
        SearchTextBox.Width = Me.Width * 80 / 100
        SearchTextBox.TextBox.Multiline = True
        SearchTextBox.TextBox.Location = New System.Drawing.Point(SearchTextBox.TextBox.Location.X, 0)
        Dim templateName As String = EnvironmentProbe.GetString(-354356236)
        Dim sampleText As String = ""
        ' sampleText starts empty, and whatever BuildTemplate leaves in it is shown in upper case.
        BuildTemplate(templateName, sampleText, SearchKeyword)
        SearchTextBox.TextBox.Text = UCase(sampleText)
    End Sub
    Private Sub CollapsePanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BoldButton.Height = 20
        SearchTextBox.TextBox.Text = "" 'riconverte nella stringa nulla
        BoldButton.Visible = False
        ' The layout is recomputed after the height change so the other controls take up the space
        ' that was freed.
        OnFormResize(Me, New System.EventArgs())
    End Sub
    Private Sub TogglePanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ' Heights below 30 count as collapsed, so the click expands the panel; the button image is
        ' swapped to match the new state.
        If BoldButton.Height < 30 Then
            ExpandPanel(Me, New System.EventArgs())
            RefreshButton.Image = Resources2.ResourceBitmap69()
        Else
            CollapsePanel(Me, New System.EventArgs())
            RefreshButton.Image = Resources2.ResourceBitmap61()
        End If
    End Sub
    Private Sub OnAnnotationHotSpot(ByVal sender As System.Object, ByVal e As Gigasoft.ProEssentials.EventArg.GraphAnnotHotSpotEventArgs) Handles GraphSheet.PeGraphAnnotHotSpot
        ' The export runs only when the main title starts with a given 2-character string and the
        ' combo shows Messages(266), and not while RefreshTimer is running.
        If Microsoft.VisualBasic.Left(GraphSheet.PeString.MainTitle, 2) = EnvironmentProbe.GetString(-354025749) And SelectionCombo.Text = Messages(266) Then
            If RefreshTimer.Enabled = False Then
                ' The annotations are made immovable before the report is exported.
                GraphSheet.PeAnnotation.Graph.Moveable = False
                ReportExporter2.ExportReport(4)
            End If
        End If
    End Sub

    Private Sub RefreshModeSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigateButton.Click
        ' Labels(7) is set before either analysis runs; any other combo text does nothing.
        If SelectionCombo.Text = Messages(672) Then
            Labels(7) = EnvironmentProbe.GetString(-354354299)
            RunAnalysis2()
        ElseIf SelectionCombo.Text = Messages(266) Or SelectionCombo.Text = Messages(1223) Then
            Labels(7) = EnvironmentProbe.GetString(-354354299)
            RunAnalysisWithOptions()
        End If
    End Sub
    ''' <summary>
    ''' Maps gallery item indexes 0 to 14 to other form commands; e.Change 0 is the only case
    ''' handled, and some branches return before the cursor is reset.
    ''' </summary>
    Private Sub OnGalleryItemSelected(ByVal sender As System.Object, ByVal e As Nevron.UI.WinForm.Controls.NGalleryItemSelectionChangedEventArgs) Handles GalleryPanel.ItemSelectionChanged
        Dim reportTitle As String
        Cursor.Current = Cursors.WaitCursor
        If e.Change = 0 Then
            If e.Item.Index = 0 Then
                OnCommandClicked(SelectionCombo, New System.EventArgs())

            ElseIf e.Item.Index = 1 Then
                ' The message adds Labels(3) only when Labels(1) is not empty.
                If Labels(1) = "" Then
                    LastError = EnvironmentProbe.GetString(-354029760) & UCase(DomainName) & EnvironmentProbe.GetString(-354156950)
                Else
                    LastError = EnvironmentProbe.GetString(-354029760) & UCase(DomainName) & EnvironmentProbe.GetString(-354029097) & Labels(3) & EnvironmentProbe.GetString(-354156950)
                End If
                ReportExporter2.ExportReport(4)
            ElseIf e.Item.Index = 2 Then
                RefreshModeSelection(NavigateButton, New System.EventArgs())
            ElseIf e.Item.Index = 3 Then
                ' Labels(62) is set only for this BuildReport2 call and cleared right after it.
                Labels(62) = EnvironmentProbe.GetString(-353901893)
                BuildReport2()
                Labels(62) = ""
                LastError = EnvironmentProbe.GetString(-354029760) & UCase(DomainName) & EnvironmentProbe.GetString(-354164535)
                If Me.Visible = True Then
                    Dim grid As System.Windows.Forms.DataGridView
                    grid = DataGridView1
                    Dim gridTable As New DataTable
                    ' TryCast gives Nothing if the grid is not bound to a DataTable, and that
                    ' value is what ShowTableReport receives.
                    gridTable = TryCast(grid.DataSource, DataTable)
                    Statistics.ShowTableReport(gridTable, reportTitle)
                End If
                Return
            ElseIf e.Item.Index = 4 Then
                ExportMetrics()
                Return
            ElseIf e.Item.Index = 5 Then
                ExportReport2(Button9, New System.EventArgs())
            ElseIf e.Item.Index = 6 Then
                ExportCombo.Text = ExportCombo.Items(0).ToString
                OnExportClick(ExportCombo, New System.EventArgs())
            ElseIf e.Item.Index = 7 Then
                ToolCommandButton.Text = UCase(Messages(1477))
                RefreshGridView(ToolCommandButton, New System.EventArgs())
            ElseIf e.Item.Index = 8 Then
                OpenDataDialog(DataDialogButton, New System.EventArgs())
            ElseIf e.Item.Index = 9 Then
                OnOptionsClick(Button6, New System.EventArgs())
            ElseIf e.Item.Index = 10 Then
                ' When TimestampBuffer(13) is 3 a message is shown and the dialog is not opened.
                If TimestampBuffer(13) = 3 Then
                    MsgBox(EnvironmentProbe.GetString(-354347313))
                    Return
                End If
                OpenDataDialog(DataDialogButton, New System.EventArgs())
                Return
            ElseIf e.Item.Index = 11 Then
                BuildReport2()
                Return
            ElseIf e.Item.Index = 12 Then
                SelectionCombo.Text = Messages(672)
                OnCommandClicked(SelectionCombo, New System.EventArgs())
            ElseIf e.Item.Index = 13 Then
                ' When IsDirty is True the export is refused with a message.
                If IsDirty = True Then
                    MsgBox(EnvironmentProbe.GetString(-354163426))
                    Return
                Else
                    ExportReport(ReportButton, New System.EventArgs())
                End If
            ElseIf e.Item.Index = 14 Then
                ' RefreshGridView reads ToolCommandButton.Text to know which command to run, so
                ' the text is set first, as in the index 7 branch.
                ToolCommandButton.Text = Messages(1013)
                RefreshGridView(ToolCommandButton, New System.EventArgs())
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ToggleIconState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPicture.Click
        ' Flips _autoUpdate and shows the matching image, then relayouts the form.
        If _autoUpdate = True Then

            PreviewPicture.Image = Resources2.ResourceBitmap14()
            _autoUpdate = False
        Else
            PreviewPicture.Image = Resources2.ResourceBitmap24()
            _autoUpdate = True
        End If
        OnFormResize(Me, New System.EventArgs())
    End Sub
End Class
