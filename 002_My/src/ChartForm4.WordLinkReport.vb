' Builds and shows a word co-occurrence report on a grid and handles the grid menu, cell clicks,
' the search panel and the analysis workflow. BuildReport reads a numeric table into 1-based
' matrices and passes them to Statistics.ComputeCooccurrence. It ranks each word's strongest links
' and stores them in two database tables, which it then queries for display. The work is skipped
' when the second table already exists. Most steps go through the shared AppUtilities state:
' CommandText is set before each FillDataTable or ExecuteNonQuery call, and the Labels and flag
' fields are set before a dialog opens and reset after it closes.
Imports System.ComponentModel

Partial Friend Class ChartForm4
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handler with no Handles clause, so it runs only when wired up elsewhere; it shows the wait
    ''' cursor until the grid is ready.
    ''' </summary>
    Private Sub BuildReport(sender As Object, e As EventArgs)
        Cursor.Current = Cursors.WaitCursor
        Dim df As String = EnvironmentProbe.DecodeString(-354040497)
        ' The whole computation runs only when the gating table is absent, so a second call just
        ' shows the stored rows. That table is filled only by the final bulk copy. If anything
        ' fails earlier, it stays missing and the next call rebuilds everything.
        If Not AppUtilities.TableExists(df) Then
            Try
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053688)
                Dim cd As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                '=================================================
                'INIZIALIZE MATRIX AND DATATABLE
                '=================================================
                Dim iRowsCount As Integer = cd.Rows.Count
                ' The first three data columns are labels and ids, so with 8 columns in the query
                ' only 5 numeric columns (query columns 3 to 7) go into the matrix.
                Dim iColumnsCount As Integer = cd.Columns.Count - 3 'SKIP COLUMNS: RowLabels, RowID, Count
                ' Both matrices are used 1-based: index 0 of each dimension is allocated but never
                ' written here.
                Dim DoubleMATRIX(iRowsCount, iColumnsCount) As Double
                Dim RowVocaMATRIX(iRowsCount, iRowsCount) As Double
                '=================================================
                'SET DATA TABLE
                '=================================================
                For _rowIndex = 0 To cd.Rows.Count - 1
                    For _columnIndex = 3 To (iColumnsCount + 2)
                        ' Query row r goes to matrix row r+1 and query column c to matrix column
                        ' c-2, so query column 3 lands in matrix column 1.
                        DoubleMATRIX(_rowIndex + 1, _columnIndex - 2) = CType(cd.Rows(_rowIndex).Item(_columnIndex), Double)
                    Next
                Next

                '===================================================================================
                'INPUT TO CO-OCCURRENCE ANALYSIS
                'OUTPUT CALCULATION
                '===================================================================================
                Dim iRowsCount_long As Long = iRowsCount
                ' The counts are passed at the widths the call takes and read back afterwards, so
                ' the loops below use whatever values these variables hold after the call.
                Dim iColumnsCount_int16 As Int16 = iColumnsCount
                Statistics.ComputeCooccurrence(iRowsCount_long, iColumnsCount_int16, DoubleMATRIX, RowVocaMATRIX)
                iColumnsCount = iColumnsCount_int16
                iRowsCount = CInt(iRowsCount_long)
                '=================================================
                'COPY SYMMETRICAL
                '=================================================

                For _rowIndex = 1 To iRowsCount
                    For _columnIndex = 1 To iRowsCount
                        ' Walking the rows in order makes the value above the diagonal win for
                        ' each pair. Cell (1,2) is copied into (2,1) first, and the later step for
                        ' row 2 copies that same value back, so the matrix ends symmetric.
                        RowVocaMATRIX(_columnIndex, _rowIndex) = RowVocaMATRIX(_rowIndex, _columnIndex)
                    Next
                Next

                '*****************************************************************
                'sort RowVocaMATRIX: all row's link and value 
                '*****************************************************************
                Dim iMaxLinksPerRow As Integer = Math.Min(19, iRowsCount - 1)
                ' Holds, for each 1-based word row, the 0-based list positions of its ranked
                ' partners. A stored position p refers to matrix column and label index p+1.
                Dim aPosition(iRowsCount, iMaxLinksPerRow) As Integer
                For _rowIndex = 1 To iRowsCount

                    'create list 
                    Dim list = New List(Of Double)
                    For _columnIndex = 1 To iRowsCount
                        ' The list index is the matrix column minus one, which is why every later
                        ' lookup adds 1.
                        list.Add(RowVocaMATRIX(_rowIndex, _columnIndex))
                    Next
                    'sort list by value, keeping the original index
                    Dim listOrder = list.Select(Function(value, index) New KeyValuePair(Of Double, Double)(value, index)).OrderByDescending(Function(x) x.Key)
                    Dim listOrderByIndexAndValue = listOrder.ToList

                    'original indexes in sorted order
                    Dim listOrderByValue_only = (From row In listOrderByIndexAndValue
                                                 Select Val = row.Value
                                                ).ToList
                    '******************************
                    'first 20 positions
                    '************************
                    For i = 0 To iMaxLinksPerRow - 0
                        ' The index never passes iRowsCount-1 because iMaxLinksPerRow is capped at
                        ' one less than the word count. The diagonal cell is ranked like any other
                        ' column.
                        aPosition(_rowIndex, i) = CInt(listOrderByValue_only(i))
                    Next
                Next
                '======================================================================================================================================
                'CREATE DATA FOR WORD GRAPH IN DATAGRID
                '======================================================================================================================================
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040387))

                '*******************************
                'First: create datatable for: word, coword, weight
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053746)
                ' Runs before the DataTable below is filled, so the link table is prepared in the
                ' database before the bulk copy writes to it.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' In-memory link table with three columns (word, linked word, weight), named by
                ' the same decoded keys used when filling each row.
                Dim pt As New DataTable
                pt.Columns.Add(EnvironmentProbe.DecodeString(-354053789))
                pt.Columns.Add(EnvironmentProbe.DecodeString(-354053769))
                pt.Columns.Add(EnvironmentProbe.DecodeString(-354027557))
                '+++++++++++++++++++++++++++++++
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053884)
                Dim cdLabels As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Labels are stored 1-based to match the matrix rows, so label row r of the query
                ' sits at index r+1. This assumes the label query returns rows in the same order
                ' as the data query.
                Dim base_2 As String() = New String(iRowsCount + 1) {}
                For _rowIndex = 0 To cdLabels.Rows.Count - 1
                    base_2(_rowIndex + 1) = CType(cdLabels.Rows(_rowIndex).Item(0), String)
                Next
                '+++++++++++++++++++++++++++++++
                Dim aGRAPHlabels(iRowsCount + 1) As String
                For _rowIndex = 1 To iRowsCount
                    ' Only positions 0 to iMaxLinksPerRow - 1 are written here, so each word gets
                    ' one link row fewer than the positions ranked (19 of 20 when there are enough
                    ' words). For example, 50 words give 950 rows in the link table.
                    For _columnIndex = 0 To iMaxLinksPerRow - 1
                        ' Each row pairs the upper-cased word with the label and weight of one
                        ' ranked partner, both looked up through position+1.
                        Dim row As DataRow
                        row = pt.NewRow
                        row(EnvironmentProbe.DecodeString(-354053789)) = UCase$(base_2(_rowIndex))
                        row(EnvironmentProbe.DecodeString(-354053769)) = base_2(aPosition(_rowIndex, _columnIndex) + 1)
                        row(EnvironmentProbe.DecodeString(-354027557)) = RowVocaMATRIX(_rowIndex, aPosition(_rowIndex, _columnIndex) + 1)
                        ' Appends the partner in upper case, a separator, the weight formatted
                        ' with the same format string later applied to grid column 1, and a
                        ' closing separator. The string grows once per link.
                        aGRAPHlabels(_rowIndex) &= UCase$(base_2(aPosition(_rowIndex, _columnIndex) + 1)) & EnvironmentProbe.DecodeString(-354044420) & Format(RowVocaMATRIX(_rowIndex, aPosition(_rowIndex, _columnIndex) + 1), EnvironmentProbe.DecodeString(-354025613)) & EnvironmentProbe.DecodeString(-354053833)
                        pt.Rows.Add(row)
                    Next
                Next
                ' Writes all link rows at once into the table prepared above.
                AppUtilities.BulkCopyValue(pt, EnvironmentProbe.DecodeString(-354040387))
                '=================================================
                'Second: create datatable for: word, label_graph
                '=================================================
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040497))
                ' Prepares the gating table before it is filled, the step that marks the report as
                ' built.
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053831)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim pt_2 As New DataTable
                pt_2.Columns.Add(EnvironmentProbe.DecodeString(-354054006))
                pt_2.Columns.Add(EnvironmentProbe.DecodeString(-354053986))
                '****************************************
                For _rowIndex = 1 To iRowsCount
                    Dim row As DataRow
                    row = pt_2.NewRow
                    ' Word in upper case, matching the first column of the link rows, so both
                    ' tables key words the same way.
                    row(EnvironmentProbe.DecodeString(-354054006)) = UCase$(base_2(_rowIndex))
                    row(EnvironmentProbe.DecodeString(-354053986)) = aGRAPHlabels(_rowIndex)
                    pt_2.Rows.Add(row)
                Next
                AppUtilities.BulkCopyValue(pt_2, EnvironmentProbe.DecodeString(-354040497))
                '*****************************************
            Catch ex As Exception
                ' Errors only show their message. Display still runs, and because the gating table
                ' was not filled, the next call retries the build.
                MessageBox.Show(ex.Message)
            Finally
            End Try
        End If

        '=================================================
        'DISPLAY 
        '=================================================
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053975)
        ' Display reads back from the database rather than from the in-memory tables, so the same
        ' code serves freshly built and stored reports.
        Dim cdDisplay As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Clearing the data source before Rows.Clear lets the clear succeed on a bound grid; the
        ' new table is then bound in its place.
        DataGridMeta_SelectedRows.DataSource = Nothing
        DataGridMeta_SelectedRows.Rows.Clear()
        DataGridMeta_SelectedRows.DataSource = cdDisplay
        DataGridMeta_SelectedRows.Columns(2).HeaderText = EnvironmentProbe.DecodeString(-354053131)
        With DataGridMeta_SelectedRows.Columns(0).DefaultCellStyle
            ' A column style has no font of its own until one is set, so the grid's default font
            ' is the base for the bold copy.
            Dim oldFont As Font = .Font
            If oldFont Is Nothing Then
                oldFont = DataGridMeta_SelectedRows.DefaultCellStyle.Font
            End If
            .Font = New Font(oldFont, oldFont.Style Or FontStyle.Bold)
        End With

        With DataGridMeta_SelectedRows.Columns(1).DefaultCellStyle
            Dim oldFont As Font = .Font
            If oldFont Is Nothing Then
                oldFont = DataGridMeta_SelectedRows.DefaultCellStyle.Font
            End If
            .Font = New Font(oldFont, oldFont.Style Or FontStyle.Bold)
        End With

        With DataGridMeta_SelectedRows.Columns(2).DefaultCellStyle
            Dim oldFont As Font = .Font
            If oldFont Is Nothing Then
                oldFont = DataGridMeta_SelectedRows.DefaultCellStyle.Font
            End If
            .Font = New Font(oldFont, oldFont.Style Or FontStyle.Bold)
        End With

        With DataGridMeta_SelectedRows
            ' Column 1 uses the same number format as the weights written into the label strings.
            .Columns(1).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-354025613)
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
        End With
        DataGridMeta_SelectedRows.Columns(0).Width = 180
        DataGridMeta_SelectedRows.Columns(1).Width = 80
        ' The wide third column holds the long concatenated link strings.
        DataGridMeta_SelectedRows.Columns(2).Width = 1500

        '===================================================================
        Grid_CMI_file.Visible = False
        DataGridMeta_SuperObjects.Visible = False
        DataGridMeta_Vocabulary.Visible = False
        DataGridMeta_SelectedRows.Visible = True
        DataGridMeta_SelectedRows.Refresh()

        ' Re-enables the library control once a report is on screen.
        FormViewLibrary.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Same grid-swap pattern as the report display, with its query text chosen by the dirty flag.
    ''' </summary>
    Private Sub ShowSummaryGrid(sender As Object, e As EventArgs) Handles SummaryItem.Click
        Dim iT As String = String.Empty
        If Not AppUtilities.IsDirty Then
            ' The two fragments differ only in what goes between the fixed query start and end,
            ' depending on AppUtilities.IsDirty.
            iT = EnvironmentProbe.DecodeString(-354053233)
        Else
            iT = EnvironmentProbe.DecodeString(-354053229)
        End If

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053216) & iT & EnvironmentProbe.DecodeString(-354053309)
        Dim cd As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        DataGridMeta_SelectedRows.DataSource = Nothing
        DataGridMeta_SelectedRows.Rows.Clear()
        DataGridMeta_SelectedRows.DataSource = cd
        With DataGridMeta_SelectedRows.Columns(0).DefaultCellStyle
            Dim oldFont As Font = .Font
            If oldFont Is Nothing Then
                oldFont = DataGridMeta_SelectedRows.DefaultCellStyle.Font
            End If
            .Font = New Font(oldFont, oldFont.Style Or FontStyle.Bold)
        End With

        With DataGridMeta_SelectedRows
            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Both row styles get the same colour, so this view has no alternating bands.
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        DataGridMeta_SelectedRows.Columns(0).Width = 100
        For iCol As Integer = 0 To (DataGridMeta_SelectedRows.Columns.Count - 1)
            ' Right-aligns every column, the label column included.
            DataGridMeta_SelectedRows.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        '===================================================================
        Grid_CMI_file.Visible = False
        DataGridMeta_SuperObjects.Visible = False
        DataGridMeta_Vocabulary.Visible = False
        DataGridMeta_SelectedRows.Visible = True
        DataGridMeta_SelectedRows.Refresh()
        FormViewLibrary.Enabled = True

        ' Freezing column 0 keeps the row labels in view while scrolling horizontally.
        DataGridMeta_SelectedRows.Columns(0).Frozen = True
    End Sub

    Private Sub ShowSortedGrid(sender As Object, e As EventArgs)
        '======================================================
        'DIMENSIONS
        '====================================================== 
        Dim aSQL As String = EnvironmentProbe.DecodeString(-354053454)
        Dim iDim As Integer
        ' 21 dimensions normally, 51 when AppUtilities.IsExpanded is set; each one adds a fragment
        ' to the query.
        If Not AppUtilities.IsExpanded Then iDim = 21 Else iDim = 51
        For _rowIndex = 1 To iDim
            ' Str puts a leading space before positive numbers, so Trim is needed before the
            ' length test.
            Dim istr As String = Trim(Str(_rowIndex))
            ' One-digit numbers get a prefix in one spot of the fragment, while the bare number is
            ' used in the other.
            If istr.Length = 1 Then istr = EnvironmentProbe.DecodeString(-354053509) & istr
            aSQL &= EnvironmentProbe.DecodeString(-354037834) & Trim(Str(_rowIndex)) & EnvironmentProbe.DecodeString(-354053629) & istr
        Next
        ' Closes the query after the last dimension fragment has been appended.
        aSQL &= EnvironmentProbe.DecodeString(-354053614)
        AppUtilities.CommandText = aSQL
        Dim cd As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        DataGridMeta_SelectedRows.DataSource = Nothing
        DataGridMeta_SelectedRows.Rows.Clear()
        DataGridMeta_SelectedRows.DataSource = cd

        With DataGridMeta_SelectedRows.Columns(0).DefaultCellStyle
            Dim oldFont As Font = .Font
            If oldFont Is Nothing Then
                oldFont = DataGridMeta_SelectedRows.DefaultCellStyle.Font
            End If
            .Font = New Font(oldFont, oldFont.Style Or FontStyle.Bold)
        End With

        With DataGridMeta_SelectedRows
            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
        End With

        DataGridMeta_SelectedRows.Columns(0).Width = 150
        For iCol As Integer = 1 To (DataGridMeta_SelectedRows.Columns.Count - 1)
            DataGridMeta_SelectedRows.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' Sorting happens in the grid, descending on the third column, after binding; it does not
        ' change the query.
        DataGridMeta_SelectedRows.Sort(DataGridMeta_SelectedRows.Columns(2), ListSortDirection.Descending)
        Grid_CMI_file.Visible = False
        DataGridMeta_SuperObjects.Visible = False
        DataGridMeta_Vocabulary.Visible = False
        DataGridMeta_SelectedRows.Visible = True
        DataGridMeta_SelectedRows.Refresh()
        FormViewLibrary.Enabled = True

        ' Keeps the label column visible while the many dimension columns scroll.
        DataGridMeta_SelectedRows.Columns(0).Frozen = True
    End Sub

    ''' <summary>
    ''' The clicked item's text is compared with two message entries; any other item does nothing
    ''' beyond hiding the menu.
    ''' </summary>
    Private Sub OnMenuItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles LANGUAGE_type_segmentation.ItemClicked
        Dim asName As String = e.ClickedItem.ToString

        ' The menu is hidden before the export starts, so it is not left open over a long export.
        LANGUAGE_type_segmentation.Hide()

        Select Case asName
            Case AppUtilities.Messages(1737)
                Dim am As String = EnvironmentProbe.DecodeString(-354046209)
                Dim grid As DataGridView = DataGridMeta_SelectedRows
                ' Exports whatever the result grid currently shows, which could be the report, the
                ' summary or the sorted view.
                AppUtilities.ExportGridToExcel(grid, am)

            Case AppUtilities.Messages(1736)
                Dim am As String = EnvironmentProbe.DecodeString(-354052731)
                Dim grid As DataGridView = DataGridMeta_SelectedRows
                AppUtilities.ExportGridToDelimited(grid, am)
        End Select
    End Sub

    Private Sub OnGridCellClicked(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridMeta_SelectedRows.CellClick
        ' Row index -1 is the header row, so clicks on headers are ignored.
        If e.RowIndex = -1 Then Return
        '===============================================================================

        If DataGridMeta_SelectedRows.Columns(0).HeaderCell.Value = EnvironmentProbe.DecodeString(-354054006) Then
            Dim ROW As String = DataGridMeta_SelectedRows.Rows(e.RowIndex).Cells(0).Value
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354052725))
            ' The clicked word is escaped once and spliced twice into the statement.
            Dim rowLiteral As String = QuoteSqlText(ROW)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052692) & rowLiteral & EnvironmentProbe.DecodeString(-354052863) & rowLiteral & EnvironmentProbe.DecodeString(-354052828)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' These Labels slots pass the word and a mode string to the chart dialog. They are
            ' cleared only after the modal dialog closes, so the next dialog does not see stale
            ' values.
            AppUtilities.Labels(4) = UCase(ROW)
            AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354052807)
            Dim d = New ChartForm
            d.ShowDialog()
            AppUtilities.Labels(12) = String.Empty
            AppUtilities.Labels(4) = String.Empty
            ' Repeats the update run before the dialog, once the chart is closed.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354052725))
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function QuoteSqlText(value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub ExpandSearchPanel(sender As Object, e As EventArgs)
        ' Height 60 marks the expanded state; ToggleSearchPanel tests it against 30.
        ToolStripContainer_TABLES.Height = 60
        ToolStripContainer_TABLES.Visible = True
        Me.WindowState = FormWindowState.Maximized
        ' Controls are rearranged after the size and window state change, so the layout uses the
        ' new panel height.
        Call ArrangeControls(Me, New System.EventArgs())
        TextBoxContext.TextBox.Multiline = True
        TextBoxContext.TextBox.Location = New Point(TextBoxContext.TextBox.Location.X, 0)
        Dim acTextFilter As String = String.Empty
        ' After the call, whatever text acTextFilter holds is shown in upper case in the search
        ' box.
        AppUtilities.BuildTemplate(EnvironmentProbe.DecodeString(-354041737), acTextFilter, AppUtilities.SearchKeyword)
        TextBoxContext.TextBox.Text = UCase(acTextFilter)
    End Sub

    Private Sub CollapseSearchPanel(sender As Object, e As EventArgs)
        ' Height 20 is the collapsed state; the box is emptied before the panel is hidden.
        ToolStripContainer_TABLES.Height = 20
        TextBoxContext.TextBox.Text = String.Empty
        ToolStripContainer_TABLES.Visible = False
        Call ArrangeControls(Me, New System.EventArgs())
    End Sub

    Private Sub ToggleSearchPanel(sender As Object, e As EventArgs)
        ' Any height under 30 counts as collapsed, so the 20 set by the collapse routine opens the
        ' panel and the 60 set by expansion closes it.
        If ToolStripContainer_TABLES.Height < 30 Then
            Call ExpandSearchPanel(Me, New System.EventArgs())
            ' The button image follows the panel state, so it shows the opposite action.
            ButtonSaveTable.Image = Resources2.ResourceBitmap69
        Else
            Call CollapseSearchPanel(Me, New System.EventArgs())
            ButtonSaveTable.Image = Resources2.ResourceBitmap61
        End If
    End Sub

    ''' <summary>
    ''' Runs the analysis workflow. When AppUtilities.IsCollapsed is not set, the work goes to
    ''' OnRunAnalysisClick instead.
    ''' </summary>
    Private Sub RunWorkflow(sender As Object, e As EventArgs)
        '=========================================================================================
        If Not AppUtilities.IsCollapsed Then
            '=========================================================================================
            Call OnRunAnalysisClick(Nothing, Nothing)
            Exit Sub
            '=========================================================================================
        End If

        '=========================================================================================
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053688)

        Dim cd As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim aRowsCount As Integer = cd.Rows.Count
        ' The word count from the same query BuildReport uses is kept in AppUtilities.CharCount.
        AppUtilities.CharCount = aRowsCount

        If Not AppUtilities.IsRecording Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052920)
            AppUtilities.FileSizeBytes = 0
            ' FileSizeBytes serves only as a scratch counter: it is filled by CountRows, or set to
            ' 6 while recording, copied to TabIndex as a Short, then reset to 0.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Else
            AppUtilities.FileSizeBytes = 6
        End If

        '=========================================================================================
        Dim iCount As Integer = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.TabIndex = CShort(iCount)
        AppUtilities.FileSizeBytes = 0

        AppUtilities.IterationCount = 0
        AppUtilities.LastErrorCode = 0
        AppUtilities.ConnectFailureCode = 0
        ' The options dialog sets IterationCount, LastErrorCode and ConnectFailureCode, which is
        ' why all three are zeroed just before it opens.
        My.Forms.OptionsDialog.ShowDialog()
        My.Forms.OptionsDialog.Close()

        '=========================================================================================
        If AppUtilities.LastErrorCode = 3 Then Return
        '=========================================================================================

        '=========================================================================================
        iCount = AppUtilities.IterationCount
        Dim iRowsCount As Integer = AppUtilities.IterationCount
        '=========================================================================================
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354028174))

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052986)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        '=========================================================================================
        If AppUtilities.ConnectFailureCode <> 23 Then
            '=========================================================================================
            AppUtilities.TopMargin = 3
            AppUtilities.RedValue = 2
            AppUtilities.SortColumn = 2
            AppUtilities.PageCount = CShort(iRowsCount)
            AppUtilities.TabIndex = CShort(iRowsCount)
            AppUtilities.IsAutoSave = False
            My.Forms.FORM_CORPUS.Text = AppUtilities.Messages(1082)
            My.Forms.FORM_CORPUS.LabelFrom_title_LEMMA.Visible = False
            My.Forms.FORM_CORPUS.LabelPeriod_title.Text = AppUtilities.Messages(424)
            My.Forms.FORM_CORPUS.LabelPeriod_title.Visible = True
            My.Forms.FORM_CORPUS.LabelInfo1.Visible = False
            My.Forms.FORM_CORPUS.LabelInfo2.Visible = False
            My.Forms.FORM_CORPUS.LabelInfo3.Visible = False
            My.Forms.FORM_CORPUS.LabelInfo4.Visible = False
            My.Forms.FORM_CORPUS.LabelInfo5.Visible = False
            My.Forms.FORM_CORPUS.LabelTo_title_Item.Visible = True
            ' The progress form is shown and refreshed before the long step, so it is painted
            ' while the wait cursor is up.
            My.Forms.FORM_CORPUS.Show()
            My.Forms.FORM_CORPUS.Refresh()
            Cursor.Current = Cursors.WaitCursor
            '=========================================================================================
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354047420))
            AppUtilities.TopMargin = 3
            If Not AppUtilities.IsRecording Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053050)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354046704)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Both branches reset the excluded-name array to indices 0 to 50 before clustering.
            ReDim AppUtilities.ExcludedNames(50)
        Else
            AppUtilities.ConnectFailureCode = 0
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354053050)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            iCount = AppUtilities.IterationCount
            iRowsCount = iCount
            ReDim AppUtilities.ExcludedNames(50)
            AppUtilities.SortColumn = 1
            AppUtilities.PageCount = CShort(AppUtilities.IterationCount)
            AppUtilities.TopMargin = 1
            AppUtilities.RedValue = 2
        End If

        '===================================================================
        AppUtilities.IsLocked = True

        ' IsLocked is set to True just before RunClustering; if it is False afterwards, the
        ' workflow stops without opening the next form.
        Call ReportExporter2.RunClustering()
        If AppUtilities.IsLocked = False Then Return
        My.Forms.FORM_CORPUS.Close()
        AppUtilities.IsTrialMode = False
        ' IsDiagnosticMode is raised before the modal form opens. The form may clear it, and that
        ' choice decides below whether all forms close or this one comes back.
        AppUtilities.IsDiagnosticMode = True
        Dim frm1 As MainForm6 = New MainForm6
        frm1.ShowDialog()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052219)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052173)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' IsTrialMode is False only while the modal form and the two statements after it run.
        AppUtilities.IsTrialMode = True

        If Not AppUtilities.IsDiagnosticMode Then
            AppUtilities.CloseOpenForms()
        Else
            Me.Visible = True
            Me.WindowState = FormWindowState.Maximized
            ' Reset so a later run starts with the flag cleared.
            AppUtilities.IsDiagnosticMode = False
        End If

    End Sub

    Private Sub RunSelectedAction(sender As Object, e As EventArgs)
        ' Two actions only show a message, one runs Calculate with a Labels slot set for its
        ' duration, and any other text goes to ValidateAndCompute.
        If ComboBoxActions.Text = AppUtilities.Messages(667) Or ComboBoxActions.Text = AppUtilities.Messages(1360) Then
            MsgBox(EnvironmentProbe.DecodeString(-354052242))

        ElseIf ComboBoxActions.Text = AppUtilities.Messages(672) Then
            AppUtilities.Labels(60) = EnvironmentProbe.DecodeString(-354026392)
            Call Calculate()
            ' Cleared right after the call, so the slot is set only while Calculate runs.
            AppUtilities.Labels(60) = String.Empty

        Else
            Call ValidateAndCompute()
        End If
    End Sub

End Class
