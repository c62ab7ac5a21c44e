Partial Friend NotInheritable Class MainForm9
    Inherits Form

#Region "Common Words"

#Region "New Format 10.5"

    ''' <summary>
    ''' Builds the report grid. It chooses a selection query from ExportFormat, ColumnCount,
    ''' IncludeHeaders, Labels(1) and bnm_ok, then loads the FooterText table and sets its null
    ''' cells to 0. When ExportFormat is 2, it also builds frequency and summary tables, fills a
    ''' numeric matrix from Enhanced_TAB, passes it to Statistics.ProcessMatrix and writes the
    ''' result back. It ends by sizing the grid and enabling the controls it disabled at the start.
    ''' LastErrorCode 589 or 1999 marks an early return, and ReloadGridData closes the form on 1999.
    ''' </summary>
    Private Sub LoadReport()

        Dim sourceTable As DataTable

        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("Common Words")
        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")

        ' The letter list and the continue button are disabled here with a grey border. They are
        ' enabled again, with a green border, only at the end of the method, so both early returns
        ' leave them disabled.
        Arrange_ListView_Letter.Enabled = False
        Arrange_ListView_Letter.Border.BaseColor = Color.LightGray

        cmdContinue.Enabled = False

        AppUtilities.RunConditionalUpdate("Model A/C_Matrices")
        AppUtilities.RunConditionalUpdate("")

        Dim connector As String = String.Empty
        Dim newRow, matrixRow, summaryRow As DataRow
        Dim enhancedTable As DataTable

        ' The connector goes between the 'C' test and the next OR in several queries. With
        ' ColumnMode 1 the text reads "...(Record)='C' the OR(...", and any other mode gives
        ' "...(Record)='C' OR(...".
        If (AppUtilities.ColumnMode = 1) Then connector = " the " Else connector = " "

        ' The wait cursor is reset at the 1999 exit and at the end of the method, but the 589 exit
        ' returns without resetting it.
        Cursor.Current = Cursors.WaitCursor

        ' ExportFormat 1 only chooses a query here, and its grid is bound straight to sourceTable
        ' near the end. Every other value takes the Else branch, but only the value 2 runs the
        ' frequency and matrix section below.
        If (AppUtilities.ExportFormat = 1) Then

            ' When Labels(1) is "SELECT", a query on table Labels(2) filtered by [A/C] = Labels(3)
            ' runs first. The query kept for the shared run then filters on [A/C] instead of
            ' Record.
            If (AppUtilities.Labels(1) <> "SELECT") Then
                AppUtilities.CommandText = "SELECT * FROM " + PaletteCombo.Text + " WHERE(((Record)='A' OR(Record)='C'" + connector + "OR(" + PaletteCombo.Text + ".Record)='NEW'));"
            Else

                AppUtilities.CommandText = "SELECT * FROM " + AppUtilities.Labels(2) + " WHERE(((" + AppUtilities.Labels(2) + ".[A/C])='" + AppUtilities.Labels(3) + "'));"

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = "SELECT * FROM " + PaletteCombo.Text + " WHERE((([A/C])='A' OR([A/C])='C'" + connector + "OR(" + PaletteCombo.Text + ".Record)='NEW'));"

            End If

        Else

            ' StateNames(2) takes the upper-cased caption of bknum_ok when it is checked and the
            ' text of tbTKN otherwise. The header text is chosen the same way further down.
            If bknum_ok.Checked Then
                AppUtilities.StateNames(2) = UCase(bknum_ok.Text)
            Else
                AppUtilities.StateNames(2) = UCase(tbTKN.Text)
            End If

            ' In this ColumnCount 3 branch, both bnm_ok branches build the same query text, so the
            ' checkbox does not change which rows are selected here.
            If AppUtilities.ColumnCount = 3 Then ' MATRIX

                If (AppUtilities.IncludeHeaders = True) Then      ' cosine

                    If (AppUtilities.Labels(1) <> "Conversation") Then

                        ' The cosine branches call the "Select Type" update before their query.
                        ' The same update is called again after the shared run below.
                        AppUtilities.RunConditionalUpdate("Select Type")

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            ' CommandText is cleared after the query runs, so in every cosine
                            ' branch the shared ExecuteNonQuery further down receives an empty
                            ' string.
                            AppUtilities.CommandText = ""

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        End If

                    Else

                        AppUtilities.RunConditionalUpdate("Select Type")

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        End If

                    End If

                Else

                    ' The jaccard branches only build the query and leave it in CommandText. The
                    ' shared ExecuteNonQuery after the branches is what runs it.
                    If (AppUtilities.Labels(1) <> "Conversation") Then

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((Record)='A' OR(Record)='C'" + connector + "OR(" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((Record)='A' OR(Record)='C'" + connector + "OR(" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                        End If

                    Else

                        ' For "Conversation", the filter on records Fields(1) and Fields(2) runs
                        ' at once. CommandText is then replaced by the [A/C] query, which the
                        ' shared call runs.
                        AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(1) + "' OR(" + MarkerCombo.Text + ".record) = '" + AppUtilities.Fields(2) + "')); "

                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE((([A/C])='A' OR([A/C])='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW'));"

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE((([A/C])='A' OR([A/C])='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW')); "

                        End If

                    End If

                End If

            Else                       ' NON MATRIX

                ' Without a matrix, the cosine branch selects co_type 'ROW vs. COLUMN', and the
                ' "Conversation" label switches it to 'ROW AS CASE'.
                If (AppUtilities.IncludeHeaders = True) Then      ' cosine

                    If (AppUtilities.Labels(1) <> "Conversation") Then

                        AppUtilities.RunConditionalUpdate("Select Type")

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW vs. COLUMN'));"

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW vs. COLUMN')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        End If

                    Else

                        AppUtilities.RunConditionalUpdate("Select Type")

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE'));"

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((" + MarkerCombo.Text + ".co_type) = 'ROW AS CASE')); "

                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = ""

                        End If

                    End If

                Else   'jaccard

                    If (AppUtilities.Labels(1) <> "Conversation") Then

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((Record)='A' OR(Record)='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW'));"

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE(((Record)='A' OR(Record)='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW')); "

                        End If

                    Else

                        ' This mirrors the "SELECT" path of ExportFormat 1: a filter on Labels(2)
                        ' by [A/C] = Labels(3) runs first, then the [A/C] query is left for the
                        ' shared run.
                        AppUtilities.CommandText = "SELECT * FROM " + AppUtilities.Labels(2) + " WHERE(((" + AppUtilities.Labels(2) + ".[A/C])='" + AppUtilities.Labels(3) + "'));"

                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        If bnm_ok.Checked Then

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE((([A/C])='A' OR([A/C])='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW'));"

                        Else

                            AppUtilities.CommandText = "SELECT * FROM " + MarkerCombo.Text + " WHERE((([A/C])='A' OR([A/C])='C'" + connector + "OR(" + MarkerCombo.Text + ".Record)='NEW')); "

                        End If

                    End If

                End If

            End If

        End If

        ' Runs whatever query the branches above left in CommandText. In the cosine branches this
        ' is the empty string set after their own run.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)     ' ../POPULATION

        AppUtilities.RunConditionalUpdate("Select Type")
        AppUtilities.RunConditionalUpdate("")

        ' sourceTable is filled from FooterText after LoadColumnValues, not from the query built
        ' above.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, String.Empty)

        sourceTable = AppUtilities.FillDataTable(AppUtilities.FooterText)

        ' Column 0 holds the record key and is left as it is. Every DBNull cell from column 1 on
        ' becomes 0, so the sums below get numbers; for example, a row ("x", DBNull, 3) becomes
        ' ("x", 0, 3).
        For _rowIndex = 0 To sourceTable.Rows.Count - 1
            For _columnIndex = 1 To sourceTable.Columns.Count - 1
                If IsDBNull(sourceTable.Rows(_rowIndex)(_columnIndex)) Then
                    sourceTable.Rows(_rowIndex)(_columnIndex) = 0
                End If
            Next
        Next

        If (AppUtilities.ExportFormat = 2) Then   ' new

            AppUtilities.RunConditionalUpdate("Frequency Table")
            AppUtilities.RunConditionalUpdate("")

            ' This builds the text "SELECT Record, Trim c1, ..." and the frequencyTable columns in
            ' the same order. The loop stops one column short, and because a For variable ends one
            ' past its limit, _rowIndex then points at the last column, which is added with the
            ' closing ";". With the columns Record, a, b, c, the loop adds a and b, then c is
            ' added with _rowIndex = 3. sourceTable needs at least two columns for this.
            AppUtilities.CommandText = "SELECT Record"

            Dim frequencyTable As New DataTable
            frequencyTable.Columns.Add("Record")

            For _rowIndex = 1 To sourceTable.Columns.Count - 2
                AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " + Trim(sourceTable.Columns(_rowIndex).ColumnName.ToString) + ""
                frequencyTable.Columns.Add(sourceTable.Columns(_rowIndex).ColumnName.ToString)
            Next

            AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " + Trim(sourceTable.Columns(_rowIndex).ColumnName.ToString) + ";"

            frequencyTable.Columns.Add(sourceTable.Columns(_rowIndex).ColumnName.ToString)

            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Each row is copied cell by cell, with column 0 going into "Record" and the other
            ' columns going to the same-named columns added above.
            For _rowIndex = 0 To sourceTable.Rows.Count - 1

                newRow = frequencyTable.NewRow

                newRow("Record") = sourceTable.Rows(_rowIndex)(0)

                For _columnIndex = 1 To sourceTable.Columns.Count - 1
                    newRow(sourceTable.Columns(_columnIndex).ColumnName.ToString) = sourceTable.Rows(_rowIndex)(_columnIndex)
                Next
                frequencyTable.Rows.Add(newRow)

            Next

            AppUtilities.BulkCopyValue(frequencyTable, "")

            AppUtilities.CommandText = "Matrices from database writes here"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' BUILD the Matrix (FULL COPY)

            If (AppUtilities.IncludeHeaders = True) Then    ' cosine

                ' All four branches reload sourceTable from the Enhanced_TAB rows with co_type
                ' 'ROW vs. COLUMN'. Each leaves the matching "Enhanced_TAB.*" query in
                ' CommandText, so selectionTable below reads the same rows in the same order. Only
                ' the cosine branch with bnm_ok unchecked also runs an extra update and an empty
                ' command.
                If bnm_ok.Checked Then
                    AppUtilities.CommandText = "SELECT * FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN'));"
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = "SELECT Enhanced_TAB.* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN'));"
                Else
                    AppUtilities.CommandText = "SELECT * FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN')); "
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.RunConditionalUpdate("")
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "SELECT Enhanced_TAB.* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN')); "
                End If

            Else    ' jaccard

                If bnm_ok.Checked Then
                    AppUtilities.CommandText = "SELECT* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN'));"
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = "SELECT Enhanced_TAB.* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN'));"
                Else
                    AppUtilities.CommandText = "SELECT* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN')); "
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = "SELECT Enhanced_TAB.* FROM Enhanced_TAB WHERE(((Enhanced_TAB.co_type) = 'ROW vs. COLUMN')); "
                End If

            End If

            Dim selectionTable As DataTable
            selectionTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' A table with fewer than 3 columns lacks the OC and RF values read below. The method
            ' returns with code 589 only if AbortRequested is set after RequestClose; otherwise it
            ' goes on to the summary build.
            If sourceTable.Columns.Count < 3 Then

                MsgBox("You haven't a fully structured database! " + AppUtilities.Labels(3) + vbCrLf &
                           "Please, click ""Menu..."" and make ""Update Analysis Indexes"" in order to continue.")

                RequestClose()

                If AbortRequested Then  ' return to previous form
                    AppUtilities.LastErrorCode = 589
                    Exit Sub
                End If

            End If

            ' For each row, OC is column 1 and RF is column 2, and CF is always 0. SF is their sum
            ' in the matrix case, so a row ("w", 4, 6) gives SF = 10; otherwise SF is column 1 of
            ' the selectionTable row at the same index.
            Dim summaryTable As New DataTable
            summaryTable.Columns.Add("Record")
            summaryTable.Columns.Add("OC")
            summaryTable.Columns.Add("RF")
            summaryTable.Columns.Add("SF")
            summaryTable.Columns.Add("CF")

            For _rowIndex = 0 To sourceTable.Rows.Count - 1

                summaryRow = summaryTable.NewRow
                summaryRow("Record") = sourceTable.Rows(_rowIndex)(0)
                summaryRow("OC") = sourceTable.Rows(_rowIndex)(1)
                summaryRow("RF") = sourceTable.Rows(_rowIndex)(2)
                If AppUtilities.ColumnCount = 3 Then
                    summaryRow("SF") = sourceTable.Rows(_rowIndex)(1) + sourceTable.Rows(_rowIndex)(2)
                Else
                    summaryRow("SF") = selectionTable.Rows(_rowIndex)(1)
                End If
                summaryRow("CF") = 0

                summaryTable.Rows.Add(summaryRow)
            Next

            AppUtilities.BulkCopyValue(summaryTable, "Frequency Table")

            AppUtilities.CommandText = "SELECT * FROM Enhanced_TAB "

            ' enhancedTable holds all of Enhanced_TAB. recordCount is its row count and formCount
            ' is its column count minus the key column.
            enhancedTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim recordCount As Long
            Dim formCount As Long

            recordCount = enhancedTable.Rows.Count

            formCount = enhancedTable.Columns.Count - 1

            ' More than 50000 rows stops the build with code 1999. ReloadGridData resets that code
            ' and closes the form.
            If recordCount > 50000 Then

                MsgBox("The total specified records " + Str(recordCount) + " is too big! " &
                       "Maximum allowed is 50000" & vbNewLine & vbNewLine, MsgBoxStyle.Exclamation, "Operation CANCELLED")

                Cursor.Current = Cursors.Default
                AppUtilities.LastErrorCode = 1999
                Exit Sub

            End If

            ' resize the TYPES boundary
            Dim columnTotals(Math.Max(250, formCount)) As Integer

            ' resize the FORMS boundary
            Dim matrix(formCount, recordCount) As Single

            ' Both arrays are indexed from 1, and columnTotals always has at least 251 slots. Row
            ' r of the table is stored at matrix(column, r + 1), so index 0 is unused on both
            ' axes. With 3 rows and 4 columns, formCount is 3, and row 0, column 2 goes to
            ' matrix(2, 1). columnTotals(c) sums column c, so column values 1, 2 and 5 give 8.
            For _rowIndex = 0 To enhancedTable.Rows.Count - 1
                For _columnIndex = 1 To enhancedTable.Columns.Count - 1
                    columnTotals(_columnIndex) = columnTotals(_columnIndex) + enhancedTable.Rows(_rowIndex)(_columnIndex)
                    matrix(_columnIndex, _rowIndex + 1) = enhancedTable.Rows(_rowIndex)(_columnIndex)
                Next
            Next

            ' useNumbers is the same as bknum_ok.Checked.
            Dim useNumbers As Boolean

            If bknum_ok.Checked Then
                useNumbers = True
            Else
                useNumbers = False
            End If

            ' LastErrorCode stays 1911 after ProcessMatrix returns, because this method does not
            ' reset it later. The values written to matrixTable further down are read from matrix
            ' after this call.
            AppUtilities.LastErrorCode = 1911
            Statistics.ProcessMatrix(columnTotals, matrix, recordCount, formCount, useNumbers)

            AppUtilities.RunConditionalUpdate("Write database on disk")

            ' GET the STRUCTURED TYPES table, prepare the columns

            Dim matrixTable As New DataTable

            ' Both Labels(1) branches build the same query. The matrixTable value columns are
            ' named after the first cell of each MarkerCombo row and typed Int32. For
            ' StateCodes(1) = 2, they are named Fields(1) and Fields(2) instead.
            If AppUtilities.StateCodes(1) <> 2 Then        '2 == Propositions uploaded with apostrophe
                If AppUtilities.Labels(1) <> "Conversation" Then

                    AppUtilities.CommandText = "SELECT [" + MarkerCombo.Text + "]." + MarkerCombo.Text + " FROM [" + MarkerCombo.Text + "];"

                Else

                    AppUtilities.CommandText = "SELECT [" + MarkerCombo.Text + "]." + MarkerCombo.Text + " FROM [" + MarkerCombo.Text + "];"

                End If

                Dim formsTable As DataTable
                formsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                AppUtilities.CommandText = "SELECT Record"
                matrixTable.Columns.Add("Record")

                '' prepare the forms as
                For SeriesIndex = 0 To formsTable.Rows.Count - 2

                    AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " & formsTable.Rows(SeriesIndex)(0) & " as F"
                    matrixTable.Columns.Add(formsTable.Rows(SeriesIndex)(0), Type.GetType("System.Int32"))

                Next

                ' This uses the same loop-then-last pattern as the frequency query, so formsTable
                ' needs at least one row. With none, SeriesIndex is -1.
                SeriesIndex = formsTable.Rows.Count - 1

                AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " & formsTable.Rows(SeriesIndex)(0) & " as F"
                matrixTable.Columns.Add(formsTable.Rows(SeriesIndex)(0), Type.GetType("System.Int32"))

                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Else
                AppUtilities.CommandText = "SELECT Record"
                matrixTable.Columns.Add("Record")
                AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " + AppUtilities.Fields(1) + " as F"
                matrixTable.Columns.Add(AppUtilities.Fields(1), Type.GetType("System.Int32"))
                AppUtilities.CommandText = AppUtilities.CommandText + ", Trim " + AppUtilities.Fields(2) + " as F"
                matrixTable.Columns.Add(AppUtilities.Fields(2), Type.GetType("System.Int32"))
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            ' Redo and Import are enabled only on this path. ReloadGridData disables both before
            ' it calls LoadReport.
            RedoButton.Enabled = True
            ImportButton.Enabled = True

            ' fill the datatable with the correlations

            For _rowIndex = 0 To enhancedTable.Rows.Count - 1

                ' Each enhancedTable row becomes a matrixTable row, and column c takes matrix(c, r
                ' + 1), matching the layout filled above. Every enhancedTable column name must
                ' also be a column of matrixTable.
                matrixRow = matrixTable.NewRow

                matrixRow("Record") = enhancedTable.Rows(_rowIndex)(0)

                For _columnIndex = 1 To enhancedTable.Columns.Count - 1

                    matrixRow(enhancedTable.Columns(_columnIndex).ColumnName.ToString) = matrix(_columnIndex, _rowIndex + 1)

                Next

                matrixTable.Rows.Add(matrixRow)

            Next

            Dim tableName As String = "Write database on disk"
            Dim headerText As String = String.Empty

            ' TABLE HEADER

            If bknum_ok.Checked Then
                headerText = UCase(bknum_ok.Text)
            Else
                headerText = UCase(tbTKN.Text)
            End If

            ' FileTypeCode 1 leaves the caption ending in " - (". Values outside 1 to 4 keep the
            ' previous caption.
            Select Case AppUtilities.FileTypeCode
                Case 1 : ListMenu.Items(0).Text = "Summary STATISTICS on " + headerText + " - ("
                Case 2 : ListMenu.Items(0).Text = "Summary STATISTICS on the " + headerText
                Case 3 : ListMenu.Items(0).Text = "Summary STATISTICS on the MATRIX of " + headerText
                Case 4 : ListMenu.Items(0).Text = "Summary STATISTICS on the selected MATRIX " + headerText
            End Select

            ' matrixTable is written under the same name passed to the update call after
            ' ProcessMatrix.
            AppUtilities.BulkCopyValue(matrixTable, tableName)

            AppUtilities.IncludeTotals = True

            ' The data source is removed before Rows.Clear, because a DataGridView does not allow
            ' clearing rows while it is bound. The grid stays hidden until it is sized further
            ' down.
            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()
            DataGrid.Visible = False

            ' The grid shows enhancedTable as read before ProcessMatrix, not matrixTable.
            DataGrid.DataSource = enhancedTable

            DataGrid.Columns(0).HeaderCell.Value = "Tag"

            DataGrid.Columns(0).Frozen = True

            Refresh()                                           '' IMPORTANT TO REFRESH

            RefreshListView()

            ' ConfirmEntry runs only when EndIndex is 57.
            If AppUtilities.EndIndex = 57 Then

                ConfirmEntry()

            End If

            Refresh()

            AppUtilities.RunConditionalUpdate("")

        End If      ' NEW

        ' The old format binds the grid to sourceTable, which was loaded from FooterText and had
        ' its nulls set to 0.
        If (AppUtilities.ExportFormat = 1) Then   ' old

            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()
            DataGrid.Visible = False
            DataGrid.DataSource = sourceTable
            DataGrid.Columns(0).HeaderCell.Value = "Tag"
            DataGrid.Columns(0).Frozen = True
            ResetCellColors(Me, New System.EventArgs)

        End If

        ' The first column gets 30 percent of the grid width and each other column gets a third of
        ' that. A 1000-pixel grid gives 300 and 100. With an ExportFormat other than 1 or 2, this
        ' sizes whatever the grid was already showing.
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For _rowIndex = 1 To (DataGrid.ColumnCount - 1)
            DataGrid.Columns(_rowIndex).Width = DataGrid.Columns(0).Width / 3
        Next

        ' Every column after the key column is right-aligned.
        For gridColumn As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(gridColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        DataGrid.Refresh()
        DataGrid.Visible = True

        ResetCellColors(Me, New System.EventArgs)

        ' For a "SELECT" run, two more commands are executed: one built from Labels(2) and
        ' Labels(3), and one separator line.
        If AppUtilities.Labels(1) = "SELECT" Then

            AppUtilities.RunConditionalUpdate("")

            AppUtilities.CommandText = "Type " + AppUtilities.Labels(2) + " = " + AppUtilities.Labels(3) + " forms selected " +
                      "internally to reduce search time on GALLEFEN's database. (See the previous steps for iterative selections.)"

            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = "-----------------------------------------------------------------------------------------"

            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        End If

        ' The notes box is hidden and the controls disabled at the start are enabled again. This
        ' happens only when the method reaches its end.
        NotesBox.Visible = False
        Arrange_ListView_Letter.Visible = True
        Arrange_ListView_Letter.Enabled = True

        cmdContinue.Enabled = True
        Arrange_ListView_Letter.Border.BaseColor = Color.Green
        Arrange_ListView_Letter.Refresh()

        TokenPanel.Enabled = True

        Cursor.Current = Cursors.Default

    End Sub

#End Region
#End Region

End Class
