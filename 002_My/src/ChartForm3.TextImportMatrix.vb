' Imports a set of texts into database tables and shows the resulting codes in the form's grid. It
' also computes per-row ratios for an information table. LoadReport runs its import only when the
' AppUtilities.TableExists check on "Table_Setup_Check" is false. In that case it stops if the
' counted texts exceed 50. Otherwise it fills three in-memory tables (vocabulary, numbered
' columns, and documents gathered per text number) and bulk-copies each into its own database
' table, with Statistics.BuildTextMatrix called in between, then runs a fixed series of
' RunConditionalUpdate calls. The grid fill at the end runs on every call. Every database step
' goes through AppUtilities shared members such as CommandText and FileSizeBytes, so each one must
' be set immediately before the call that reads it.
Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "Fields"
#End Region

#Region "Import the texts"
    Private Sub LoadReport()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim tableName As String = "Table_Setup_Check"

        ' The whole import block is skipped once "Table_Setup_Check" exists, so later calls only
        ' reload and restyle the grid.
        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.CommandText = "File_Col_AN_T"
            AppUtilities.FileSizeBytes = 0
            ' FileSizeBytes is zeroed first, so the limit check below reads only what this call
            ' leaves in it.
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' For example, 51 texts show the message, clear the counter and leave without
            ' importing; 50 texts continue.
            If AppUtilities.FileSizeBytes > 50 Then
                MsgBox("No more than 50 texts")
                AppUtilities.FileSizeBytes = 0
                Exit Sub
            End If
            tableName = "File_TXT_Import"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "File_Col_AN_T"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '=======================================
            'Create the Table with Values in the grid
            '=======================================
            Dim textTable As DataTable = New DataTable()
            textTable.Columns.Add("AN_T_Text_Label")
            textTable.Columns.Add("Is_Label")
            textTable.Columns.Add("Dimensions_Label")

            AppUtilities.CommandText = "Var_LE_Col_Vocabulary_AN_Texts"
            Dim vocabulary As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To vocabulary.Rows.Count - 1
                Dim textRow As DataRow = textTable.NewRow()
                ' Column 1 of the vocabulary row, trimmed and upper-cased, becomes the text label;
                ' column 0, trimmed, becomes Is_Label.
                textRow("AN_T_Text_Label") = UCase(Trim(vocabulary.Rows(_rowIndex)(1)))    'Variable
                textRow("Is_Label") = Trim(vocabulary.Rows(_rowIndex)(0))                  'Name
                'THE DIMENSION IS ONLY UP TO 999
                If Int(Math.Round(Val(vocabulary.Rows(_rowIndex)(2)))) > 999 Then
                    ' Val reads the leading number and Math.Round rounds half to even, so "1200.4"
                    ' gives 1200 and is capped to 999, while "12.5" gives 12.
                    textRow("Dimensions_Label") = 999
                Else
                    textRow("Dimensions_Label") = CInt(Int(Math.Round(Val(vocabulary.Rows(_rowIndex)(2)))))
                End If
                textTable.Rows.Add(textRow)
            Next
            ' The vocabulary rows are written in a single bulk copy after the loop, into the same
            ' table handled before the loop.
            AppUtilities.BulkCopyValue(textTable, "File_TXT_Import")       'Memoriz. Var.
            '=======================================
            'Create the Table with Values in the grid
            '=======================================
            tableName = "File_Col_Import_Cols"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "Cmd_Create_Import_Cols"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim columnTable As DataTable = New DataTable()
            columnTable.Columns.Add("ANT_CL_Label")
            columnTable.Columns.Add("Is_Label")
            columnTable.Columns.Add("ANT_CL_ID_Label")

            AppUtilities.CommandText = "Var_NumS_upto_99"
            Dim numbers As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To numbers.Rows.Count - 1
                Dim numberText As String = String.Empty
                ' Numbers below 10 get a leading zero, so row index 2 gives "03" and row index 9
                ' gives "10" (Str adds a leading space, which Trim removes).
                If _rowIndex + 1 < 10 Then
                    numberText = "0" + Format(Trim(Str(_rowIndex + 1)), String.Empty)
                Else
                    numberText = Format(Trim(Str(Str(_rowIndex + 1))), String.Empty)
                End If

                Dim columnRow As DataRow = columnTable.NewRow()
                ' The column label is a double-quote character followed by the two-digit number;
                ' ANT_CL_ID_Label keeps the same number as an integer starting at 1.
                columnRow("ANT_CL_Label") = Chr(34) + Trim(numberText) 'Variable
                columnRow("Is_Label") = Trim(numbers.Rows(_rowIndex)(0))  'Name
                columnRow("ANT_CL_ID_Label") = _rowIndex + 1
                columnTable.Rows.Add(columnRow)
            Next
            AppUtilities.BulkCopyValue(columnTable, "File_Col_Import_Cols")      'Memoriz. Var.
            '==========================================================================
            '  MEMORIZE THE TABLES WITH TXT AND COLS IN THE MATRIX
            '==========================================================================
            AppUtilities.RetryCount = CInt(AppUtilities.FileSizeBytes)
            ' BuildTextMatrix runs with RetryCount holding the text count, ColumnCount forced to 1
            ' and IsUpdateAvailable true; the flag is cleared right after, and ColumnCount is
            ' restored once "An_T_s_Says" has been processed.
            Dim previousColumnCount As Integer = AppUtilities.ColumnCount
            AppUtilities.ColumnCount = 1
            AppUtilities.IsUpdateAvailable = True
            Statistics.BuildTextMatrix()
            AppUtilities.IsUpdateAvailable = False
            AppUtilities.LeftMargin = 0
            tableName = "An_T_s_Says"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.ColumnCount = previousColumnCount
            '==========================================================================
            '  CREATE THE TABLE WITH THE TEXTS
            '==========================================================================
            AppUtilities.CommandText = "Table_VOC_AN_Texts_SETUP"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.LeftMargin = 0                                      'Reset Value
            tableName = "Matrix_Data_AN_Texts"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "Cmd_Create_Data_AN_Texts"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim documentTable As DataTable = New DataTable()
            documentTable.Columns.Add("AN_T_Text_Label")
            documentTable.Columns.Add("Is_Label")
            AppUtilities.CommandText = "Var_NumS_upto_9999"
            Dim textNumbers As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            '             ======================================================
            For _rowIndex = 0 To textNumbers.Rows.Count - 1
                Dim textNumber As String
                textNumber = textNumbers.Rows(_rowIndex)(0)
                ' The command name is built from each value in the first column of the number
                ' list; for example, a value of 12 gives "Var_Da12_Texts".
                AppUtilities.CommandText = "Var_Da" + textNumber + "_Texts"
                Dim documents As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Rows from every per-number query accumulate in one documentTable, so the matrix
                ' table receives them all in the single bulk copy that follows the loops.
                For _columnIndex = 0 To documents.Rows.Count - 1
                    Dim documentRow As DataRow = documentTable.NewRow()
                    documentRow("AN_T_Text_Label") = Trim(documents.Rows(_columnIndex)(0))       'VARIABLE document.
                    documentRow("Is_Label") = documents.Rows(_columnIndex)(1)                    'Name of the document.
                    documentTable.Rows.Add(documentRow)
                Next
            Next
            '==========================================================================
            '  MEMORIZE THE MATRIX
            '==========================================================================
            AppUtilities.BulkCopyValue(documentTable, "Matrix_Data_AN_Texts")
            ' "Table_Setup_Check" is the name the guard at the top tests; this step and the setup
            ' command follow the matrix bulk copy.
            tableName = "Table_Setup_Check"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "Table_VOC_AN_Texts_SETUP"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '==========================================================================
            '   RESET TABLES
            '==========================================================================
            tableName = "Matrix_Data_AN_Texts"
            ' A fixed sequence of RunConditionalUpdate calls runs over the matrix, the reset
            ' tables, "An_T_s_Says" and the import column table, in this order.
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_01"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_02"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "An_T_s_Says"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_03"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_04"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "File_Col_Import_Cols"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_05"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_06"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_07"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_08"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = "Table_Reset_09"
            AppUtilities.RunConditionalUpdate(tableName)
        End If

        ' This part runs on every call, whether or not the import ran; the query must return at
        ' least four columns, because columns 0 to 3 are styled by index.
        AppUtilities.CommandText = "File_Col_Codes_~AN"
        Dim codes As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Rows.Clear is only allowed on an unbound DataGridView, so the old DataSource is released
        ' before clearing and rebinding.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = codes
        ' "N0" shows column 2 with thousands separators and no decimals.
        DataGrid.Columns(2).DefaultCellStyle.Format = "N0"
        DataGrid.Columns(0).Width = 150
        DataGrid.Columns(1).Width = 50
        DataGrid.Columns(2).Width = 50
        DataGrid.Columns(3).Width = 1500

        DataGrid.Refresh()

        ' Row 0 always starts a group, so it is highlighted without a comparison; at least one row
        ' is expected here.
        DataGrid.Rows(0).Cells(0).Style.BackColor = Color.Yellow
        DataGrid.Rows(0).Cells(3).Style.BackColor = Color.Yellow
        DataGrid.Rows(0).Cells(3).Value = DataGrid.Rows(0).Cells(3).Value.ToString().ToUpper()
        ' A row is highlighted when its column-0 value differs from the row above. For example,
        ' codes A, A, B highlight rows 0 and 2, and the column-3 text of those rows is
        ' upper-cased.
        For _rowIndex = 1 To DataGrid.Rows.Count - 1
            If DataGrid.Rows(_rowIndex).Cells(0).Value <> DataGrid.Rows(_rowIndex - 1).Cells(0).Value Then
                DataGrid.Rows(_rowIndex).Cells(0).Style.BackColor = Color.Yellow
                DataGrid.Rows(_rowIndex).Cells(3).Style.BackColor = Color.Yellow
                DataGrid.Rows(_rowIndex).Cells(3).Value = DataGrid.Rows(_rowIndex).Cells(3).Value.ToString().ToUpper()
            End If
        Next
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "NOT USED"

    Private Sub DoNothing()
    End Sub
#End Region

    ''' <summary>
    ''' Runs a chain of commands to prepare the initial matrix and context tables, then divides each
    ''' information row's count by the word count and stores the result in
    ''' Matrix_Information_Target.
    ''' </summary>
    Private Sub NormalizeAndComputeRatios()
        '==========================================================================
        '   SE CI SONO CASELLE CON IL VALORE ZERO  DEVE ESSERE CREATO IL VALORE "ORIGINALE"
        '   DA INSERIRE NEILE DIMENSION CON FREQ. ZER0 (AS SOTTO)
        '==========================================================================
        AppUtilities.CommandText = "Var_Limit_per_COOCC"
        AppUtilities.FileIndex = 0
        ' FileIndex is zeroed before CountRows reads the limit query, and Labels(20) is cleared
        ' afterwards.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileIndex)                  'Take the limit for the Chi2 
        AppUtilities.Labels(20) = String.Empty    '<-20 CHI2
        Dim tableName As String
        tableName = "Num_of_Contexts_at_0"
        AppUtilities.RunConditionalUpdate(tableName)                              'reset tables: clear()
        AppUtilities.CommandText = "Greater_than_0"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "Table_Initial_Matr_~AN"
        ' "Matrix_Dimensions_Sum_upto_~AN" runs once before and once after "Table_Initial_Matrix"
        ' is processed, so its order relative to that step is kept.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "Matrix_Dimensions_Sum_upto_~AN"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = "Table_Initial_Matrix"
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = "Matrix_Dimensions_Sum_upto_~AN"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = "Num_of_Contexts_at_0"
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = "Matrix_Information_Target"
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = "Cmd_Contexts_Query"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
        ' The query text is whatever AppUtilities.FooterText holds after LoadColumnValues runs.
        Dim contexts As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        For _rowIndex = 0 To contexts.Rows.Count - 1
            For _columnIndex = 1 To contexts.Columns.Count - 1
                ' Convert.ToString turns DBNull into an empty string, so both empty and null cells
                ' from column 1 onward become 0; column 0 is left as it is, and the change stays
                ' in this in-memory table.
                Dim isEmpty As Boolean = Convert.ToString(contexts.Rows(_rowIndex)(_columnIndex)) = String.Empty 'Empty cell?
                If isEmpty = True Then
                    contexts.Rows(_rowIndex)(_columnIndex) = 0
                End If
            Next
        Next
        '=========================================================================================
        '   NORMALIZE THE VALUES
        '=========================================================================================
        AppUtilities.CommandText = "Variety_upto_~AN"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "Var_Rows_in_Tab_Var_in_AN_~AN"
        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes is zeroed before ReadFirstLong, and its value becomes the word count used
        ' as the divisor below.
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim wordCount As Integer = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = "TableTXT_Information_~AN"
        Dim information As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim rowCount As Integer = information.Rows.Count
        For _rowIndex = 0 To rowCount - 1
            ' Column 3 receives column 2 divided by the word count; for example, 30 occurrences
            ' among 600 words gives 0.05.
            information.Rows(_rowIndex)(3) = information.Rows(_rowIndex)(2) / wordCount
        Next
        AppUtilities.CommandText = "Matrix_TXT_Information_~AN"
        ' This command runs before the bulk copy, and the filled information table is then written
        ' into "Matrix_Information_Target", which was processed earlier in this method.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)                          'Reset Var.
        AppUtilities.BulkCopyValue(information, "Matrix_Information_Target")                     'Memoriz. Table with fields
    End Sub

End Class
