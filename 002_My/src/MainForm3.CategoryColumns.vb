' Lets the user mark columns of an imported data grid as categorical variables and recode their
' values. A marker string in the first row of SetDetailGrid for a column drives
' UpdateColumnSelection. That method adds the column's distinct values to ColumnsTable and the
' variable list box, or removes them, and handles pending and identifier markers. Choosing a
' variable in the list binds its sorted distinct values to SetFilterList, and moving the grid's
' current cell selects the matching variable and value in the lists. _isInitialized, set on a
' mouse press, keeps those two handlers from driving each other in a loop. Width and scroll
' handlers keep the grids aligned, ApplyValueToSelectedCells writes a chosen value into cells of
' one column, and ResetForm drops all of this state.
Partial Public NotInheritable Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Adds or removes a column in the table of recoded variables and checks its values.
    ''' </summary>
    ''' <param name="columnName"></param>
    ''' <param name="sender"></param>
    ''' <param name="columnIndex"></param>
    Private Sub UpdateColumnSelection(ByVal columnName As String, ByVal sender As Object, ByVal columnIndex As Integer)
        Dim columnTable As DataTable
        Dim distinctTable As DataTable
        Dim newRow As DataRow

        ' A Boolean sender skips all work. Any other sender is compared by value with strings from
        ' EnvironmentProbe.dgh, and each match selects a different action below.
        If Not TypeOf sender Is Boolean Then

            ' On the first marker, _importStatus decides the outcome: 0 clears the text box, while
            ' 1 and 2 show a message, write red text and grey out grid column 1. Each of these
            ' returns early, and any other status falls through to the checks below.
            If sender = EnvironmentProbe.dgh(-353918738) Then
                If _importStatus = 0 Then
                    RichTextBox1_RAWTEXTS.Clear()
                    Return
                ElseIf _importStatus = 1 Then
                    RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                    MsgBox(EnvironmentProbe.dgh(-353920563))
                    RichTextBox1_RAWTEXTS.Text = EnvironmentProbe.dgh(-353920623)
                    dataGridView1_Variables.Columns(1).DefaultCellStyle.BackColor = Color.Gray
                    Return
                ElseIf _importStatus = 2 Then
                    RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                    MsgBox(EnvironmentProbe.dgh(-353920704))
                    RichTextBox1_RAWTEXTS.Text = EnvironmentProbe.dgh(-353920734)
                    dataGridView1_Variables.Columns(1).DefaultCellStyle.BackColor = Color.Gray
                    Return
                End If
            End If

            ' The rest runs only when RecordsTable exists or the count label is hidden.
            If RecordsTable IsNot Nothing OrElse Not GetCountLabel.Visible Then

                ' Adding path: the sender equals the add marker and ColumnsTable does not yet hold
                ' this column.
                If sender IsNot Nothing AndAlso sender.ToString() = EnvironmentProbe.dgh(-353918677) AndAlso Not ColumnsTable.Columns.Contains(columnName) Then

                    ' Copies column columnIndex of every grid row into a one-column string table,
                    ' so DefaultView.ToTable(True, columnName) can reduce it to its distinct
                    ' values.
                    columnTable = New DataTable(columnName)
                    columnTable.Columns.Add(columnName, GetType(String))

                    For Each gridRow As DataGridViewRow In dataGridView1_Variables.Rows
                        newRow = columnTable.NewRow()
                        newRow(columnName) = gridRow.Cells(columnIndex).Value
                        columnTable.Rows.Add(newRow)
                    Next gridRow

                    distinctTable = columnTable.DefaultView.ToTable(True, columnName)

                    ' The distinct count must lie between 2 and AppUtilities.DefaultWidth
                    ' inclusive. For example, if DefaultWidth were 10, eleven distinct values or
                    ' only one would append a red warning. These warnings are appended only and do
                    ' not stop the column from being added.
                    If distinctTable.Rows.Count > AppUtilities.DefaultWidth Then
                        RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                        RichTextBox1_RAWTEXTS.Text &= ReadSettingText(EnvironmentProbe.dgh(-353915532), EnvironmentProbe.dgh(-353915596)) & EnvironmentProbe.dgh(-354032587) & columnName & EnvironmentProbe.dgh(-354032587) &
                                                  ReadSettingText(EnvironmentProbe.dgh(-353915750), EnvironmentProbe.dgh(-353920779)) & EnvironmentProbe.dgh(-354026867)

                    ElseIf distinctTable.Rows.Count < 2 Then
                        RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                        RichTextBox1_RAWTEXTS.Text &= ReadSettingText(EnvironmentProbe.dgh(-353915532), EnvironmentProbe.dgh(-353915596)) & EnvironmentProbe.dgh(-354032587) & columnName & EnvironmentProbe.dgh(-354032587) &
                                                  ReadSettingText(EnvironmentProbe.dgh(-353915801), EnvironmentProbe.dgh(-353915904)) & EnvironmentProbe.dgh(-354026867)
                    End If

                    ' The column name gets the same character check that values get in
                    ' ApplyValueToSelectedCells, and a failure again only warns.
                    If Not IsValidName(columnName) Then
                        RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                        RichTextBox1_RAWTEXTS.Text &= ReadSettingText(EnvironmentProbe.dgh(-353915532), EnvironmentProbe.dgh(-353915596)) & EnvironmentProbe.dgh(-354032587) & columnName & EnvironmentProbe.dgh(-354032587) &
                                                  ReadSettingText(EnvironmentProbe.dgh(-353915589), EnvironmentProbe.dgh(-353915675)) & EnvironmentProbe.dgh(-354026867)
                    End If

                    ' A 26-character name warns, while 25 characters passes.
                    If columnName.Length > 25 Then
                        RichTextBox1_RAWTEXTS.ForeColor = Color.Red
                        RichTextBox1_RAWTEXTS.Text &= ReadSettingText(EnvironmentProbe.dgh(-353915872), EnvironmentProbe.dgh(-353914943)) & EnvironmentProbe.dgh(-354032587) & columnName & EnvironmentProbe.dgh(-354033120) &
                                                  ReadSettingText(EnvironmentProbe.dgh(-353914906), EnvironmentProbe.dgh(-353914996)) & EnvironmentProbe.dgh(-354026867)
                    End If

                    ' Merge brings the new column and its distinct rows into ColumnsTable. The
                    ' list entry and the light blue column mark the variable as selected, and
                    ' OnCellSelectionChanged relies on that list entry.
                    ColumnsTable.Merge(distinctTable)
                    tgs_name_lstBox.Items.Add(columnName)
                    dataGridView1_Variables.Columns(columnIndex).DefaultCellStyle.BackColor = Color.LightBlue

                ElseIf ColumnsTable IsNot Nothing AndAlso ColumnsTable.Columns.Contains(columnName) AndAlso (sender Is Nothing OrElse sender.ToString() <> EnvironmentProbe.dgh(-353918677)) Then

                    ' Removal path: the column is in ColumnsTable and the sender is Nothing or
                    ' anything but the add marker.
                    ColumnsTable.Columns.Remove(columnName)

                    ' Once the column is dropped, rows whose fields are all DBNull or blank are
                    ' filtered out. CopyToDataTable throws when no row remains, and a non-string
                    ' field makes Trim fail; the empty Catch then leaves ColumnsTable as it was
                    ' after the column was removed.
                    If ColumnsTable.Columns.Count > 0 Then
                        Try
                            ColumnsTable = ColumnsTable.Rows.Cast(Of DataRow)().Where(Function(row) Not row.ItemArray.All(
                                                Function(field) TypeOf field Is DBNull OrElse String.Compare((TryCast(field, String)).Trim(), String.Empty) = 0)).CopyToDataTable()
                        Catch ex As Exception
                        End Try
                    End If

                    ' Only the first matching entry is removed. Exit For is required because
                    ' RemoveAt shifts later items while the loop bound stays fixed.
                    For itemIndex As Integer = 0 To tgs_name_lstBox.Items.Count - 1
                        If tgs_name_lstBox.Items(itemIndex).ToString() = columnName Then
                            tgs_name_lstBox.Items.RemoveAt(itemIndex)
                            Exit For
                        End If
                    Next itemIndex

                End If

                ' _pendingRowIndex holds columnIndex - 1 of the column in the pending state. When
                ' that column now receives any marker other than the pending one,
                ' RestoreColumnValues is called for it and the pending state returns to -1.
                If sender IsNot Nothing AndAlso sender.ToString() <> EnvironmentProbe.dgh(-353918662) AndAlso _pendingRowIndex = columnIndex - 1 AndAlso _pendingRowIndex > -1 Then
                    RestoreColumnValues(_pendingRowIndex)
                    PendingItems.Clear()
                    _pendingRowIndex = -1
                End If

                ' When the pending marker is set on a column other than the current pending one,
                ' RestoreColumnValues runs for the old index, PendingItems is emptied and
                ' TruncateColumnText runs for the new index.
                If sender IsNot Nothing AndAlso sender.ToString() = EnvironmentProbe.dgh(-353918662) Then
                    If Not (columnIndex - 1 = _pendingRowIndex) Then
                        RestoreColumnValues(_pendingRowIndex)
                        PendingItems.Clear()
                        TruncateColumnText(columnIndex - 1)
                    End If
                End If

                ' For the identifier marker, the column's distinct values taken from RecordsTable
                ' must satisfy IsSequentialIdTable.
                If sender IsNot Nothing AndAlso sender.ToString() = EnvironmentProbe.dgh(-353918753) Then
                    Dim distinctValues As DataTable = RecordsTable.DefaultView.ToTable(True, columnName)

                    If Not IsSequentialIdTable(distinctValues) Then
                        MessageBox.Show(ReadSettingText(EnvironmentProbe.dgh(-353915532), EnvironmentProbe.dgh(-353915596)) & EnvironmentProbe.dgh(-354032587) & columnName & EnvironmentProbe.dgh(-354032587) &
                                        ReadSettingText(EnvironmentProbe.dgh(-353920874), EnvironmentProbe.dgh(-353920835)))
                        ' On failure, the cell in SetDetailGrid goes back to the default marker
                        ' and the column turns khaki.
                        SetDetailGrid.Rows(0).Cells(columnIndex).Value = EnvironmentProbe.dgh(-353918775)
                        dataGridView1_Variables.Columns(columnIndex).DefaultCellStyle.BackColor = Color.Khaki
                    Else
                        ' On success, at most one column may keep the identifier marker. Any other
                        ' column in SetDetailGrid's first row that holds it is reset to the
                        ' default marker and coloured khaki. This relies on SetDetailGrid and
                        ' dataGridView1_Variables having matching column indexes.
                        dataGridView1_Variables.Columns(columnIndex).DefaultCellStyle.BackColor = Color.Aqua

                        For cellIndex As Integer = 0 To SetDetailGrid.Rows(0).Cells.Count - 1
                            If Not (cellIndex = columnIndex) Then
                                If SetDetailGrid.Rows(0).Cells(cellIndex).Value IsNot Nothing AndAlso SetDetailGrid.Rows(0).Cells(cellIndex).Value.ToString() = EnvironmentProbe.dgh(-353918753) Then
                                    SetDetailGrid.Rows(0).Cells(cellIndex).Value = EnvironmentProbe.dgh(-353918775)
                                    dataGridView1_Variables.Columns(cellIndex).DefaultCellStyle.BackColor = Color.Khaki
                                End If
                            End If
                        Next cellIndex
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the width of a resized column to the other two grids.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CopyColumnWidthToSecondary(sender As Object, e As DataGridViewColumnEventArgs) Handles ExplorationGrid.ColumnWidthChanged
        ' The same index is used in all the grids, so they must keep the same column order and
        ' count, or the indexer throws.
        SetDetailGrid.Columns(e.Column.Index).Width = e.Column.Width
        SetResultsGrid.Columns(e.Column.Index).Width = e.Column.Width
    End Sub

    ''' <summary>
    ''' Copies the width of a resized column to the other two grids.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CopyColumnWidthToPrimary(sender As Object, e As DataGridViewColumnEventArgs) Handles DetailGrid.ColumnWidthChanged
        ' Mirrors the previous handler, starting from the detail grid.
        dataGridView1_Variables.Columns(e.Column.Index).Width = e.Column.Width
        SetResultsGrid.Columns(e.Column.Index).Width = e.Column.Width
    End Sub

    ''' <summary>
    ''' A method that adds the row number in the row header
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DrawRowNumber(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles ExplorationGrid.RowPostPaint
        ' RowIndex is zero-based, so the first row is labelled 1. The text is drawn at the
        ' top-left corner of the row bounds, which is inside the row header.
        e.Graphics.DrawString((e.RowIndex + 1).ToString(), dataGridView1_Variables.Font, Brushes.Black, e.RowBounds.Location)
    End Sub

    ''' <summary>
    ''' A method to adjust the other tables whenever a horizontal scroll event is triggered 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SyncHorizontalScroll(sender As Object, e As ScrollEventArgs) Handles ExplorationGrid.Scroll
        ' Only horizontal scrolling is mirrored, and SetResultsGrid follows only while it is
        ' visible.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            SetDetailGrid.HorizontalScrollingOffset = dataGridView1_Variables.HorizontalScrollingOffset
            If SetResultsGrid.Visible Then
                SetResultsGrid.HorizontalScrollingOffset = dataGridView1_Variables.HorizontalScrollingOffset
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the distinct values of the variable selected in the list.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub OnListSelectionChanged(sender As Object, e As EventArgs) Handles FileList.SelectedIndexChanged
        Try
            ' With no selected variable, the value panel is hidden instead.
            If tgs_name_lstBox.SelectedIndex > -1 Then
                GetPathPanel.Visible = True
                ' _logTable is rebuilt as the distinct values of the selected column of
                ' ColumnsTable.
                _logTable = New DataTable(tgs_name_lstBox.SelectedItem.ToString())
                _filteredView = New DataView(ColumnsTable)
                _logTable = _filteredView.ToTable(True, tgs_name_lstBox.SelectedItem.ToString())

                ' Blank or DBNull rows are dropped only when more than one distinct row exists, so
                ' a single blank row is kept as it is.
                If _logTable.Rows.Count > 1 Then
                    _logTable = _logTable.Rows.Cast(Of DataRow)().Where(Function(row) Not row.ItemArray.All(
                                        Function(field) TypeOf field Is DBNull OrElse String.Compare((TryCast(field, String)).Trim(), String.Empty) = 0)).CopyToDataTable()
                End If

                ' Binding a DataTable shows it through its DefaultView, so setting this sort makes
                ' SetFilterList list the values in sorted order.
                _logTable.DefaultView.Sort = tgs_name_lstBox.SelectedItem.ToString()

                ' With no rows, SetFilterList keeps whatever data source it had before.
                If _logTable.Rows.Count > 0 Then
                    SetFilterList.DataSource = _logTable
                    SetFilterList.DisplayMember = tgs_name_lstBox.SelectedItem.ToString()
                End If

                ' When the list change followed a mouse press and the current cell lies in another
                ' column, the current cell moves to the selected variable in the same row.
                ' _isInitialized is still True while the cell moves, so OnCellSelectionChanged
                ' leaves the lists untouched; the flag is cleared afterwards.
                If dataGridView1_Variables.CurrentCell IsNot Nothing AndAlso tgs_name_lstBox.SelectedItem.ToString() <> dataGridView1_Variables.Columns(dataGridView1_Variables.CurrentCell.ColumnIndex).Name AndAlso _isInitialized Then
                    dataGridView1_Variables.ClearSelection()
                    dataGridView1_Variables.Rows(dataGridView1_Variables.CurrentRow.Index).Cells(dataGridView1_Variables.Columns(tgs_name_lstBox.SelectedItem.ToString()).Index).Selected = True
                    dataGridView1_Variables.CurrentCell = dataGridView1_Variables(dataGridView1_Variables.Columns(tgs_name_lstBox.SelectedItem.ToString()).Index, dataGridView1_Variables.CurrentRow.Index)
                    _isInitialized = False
                End If
            Else
                GetPathPanel.Visible = False
            End If
        Catch ex As Exception
            ' On any failure the variable is reset: white column, default marker in SetDetailGrid,
            ' and UpdateColumnSelection is called with that marker.
            dataGridView1_Variables.Columns(tgs_name_lstBox.SelectedItem.ToString()).DefaultCellStyle.BackColor = Color.White
            SetDetailGrid.Rows(0).Cells(tgs_name_lstBox.SelectedItem.ToString()).Value = EnvironmentProbe.dgh(-353918775)
            UpdateColumnSelection(dataGridView1_Variables.Columns(tgs_name_lstBox.SelectedItem.ToString()).Name,
                                  SetDetailGrid.Rows(0).Cells(tgs_name_lstBox.SelectedItem.ToString()).Value,
                                  SetDetailGrid.Columns(tgs_name_lstBox.SelectedItem.ToString()).Index)
        End Try
    End Sub

    ''' <summary>
    ''' Selects in the lists the variable and the value of the current cell.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub OnCellSelectionChanged(sender As Object, e As EventArgs) Handles ExplorationGrid.SelectionChanged
        Dim found As Boolean = False
        Dim pendingColumn As Integer = -1

        ' Looks for the first column whose SetDetailGrid cell holds the pending marker.
        If SetDetailGrid.Rows.Count > 0 Then
            For Each cell As DataGridViewCell In SetDetailGrid.Rows(0).Cells
                If cell.Value IsNot Nothing AndAlso cell.Value.ToString() = EnvironmentProbe.dgh(-353918662) Then
                    found = True
                    pendingColumn = cell.ColumnIndex
                    Exit For
                End If
            Next cell
        End If

        If dataGridView1_Variables.SelectedCells.Count > 0 Then
            If found Then
                Try
                    ' When the current row has a value in the pending column, SetNameTextBox shows
                    ' the PendingItems entry at that row index. Any exception is ignored, and the
                    ' text then keeps its previous value.
                    If dataGridView1_Variables.Rows(dataGridView1_Variables.CurrentCell.RowIndex).Cells(pendingColumn).Value IsNot Nothing Then
                        SetNameTextBox.Text = PendingItems(dataGridView1_Variables.CurrentCell.RowIndex)
                    Else
                        SetNameTextBox.Text = String.Empty
                    End If
                Catch ex As Exception
                End Try
            Else
                SetNameTextBox.Text = String.Empty
            End If

            ' When the current column is a selected variable and no mouse-driven list change is in
            ' progress, that variable is selected in the list. The value list is then searched for
            ' the item whose display text equals the cell text, and only the first match is
            ' selected.
            If tgs_name_lstBox.Items.Contains(dataGridView1_Variables.Columns(dataGridView1_Variables.CurrentCell.ColumnIndex).Name) AndAlso Not _isInitialized Then
                For itemIndex As Integer = 0 To tgs_name_lstBox.Items.Count - 1
                    If tgs_name_lstBox.Items(itemIndex).ToString() = dataGridView1_Variables.Columns(dataGridView1_Variables.CurrentCell.ColumnIndex).Name Then
                        tgs_name_lstBox.SelectedIndex = itemIndex

                        For valueIndex As Integer = 0 To SetFilterList.Items.Count - 1
                            If dataGridView1_Variables.CurrentCell.Value IsNot Nothing AndAlso SetFilterList.GetItemText(SetFilterList.Items(valueIndex)) = dataGridView1_Variables.CurrentCell.Value.ToString() Then
                                SetFilterList.SelectedIndex = valueIndex
                                Exit For
                            End If
                        Next valueIndex
                    End If
                Next itemIndex
            Else
                ' The current column is not a variable, so both lists are cleared and
                ' SetFilterList is unbound.
                If Not _isInitialized Then
                    tgs_name_lstBox.SelectedIndex = -1
                    SetFilterList.SelectedIndex = -1
                    SetFilterList.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub OnGridMouseDown(sender As Object, e As MouseEventArgs) Handles FileList.MouseDown
        ' Marks that the next list change comes from the user, which allows OnListSelectionChanged
        ' to move the grid's current cell.
        _isInitialized = True
    End Sub

    Private Sub HandleNoOp(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' A method to test if the file is opened
    ''' </summary>
    ''' <param name="fi"></param>
    ''' <returns></returns>
    Protected Function IsFile_Locked(fi As IO.FileInfo) As Boolean
        ' Opening with FileShare.None fails with an IOException while another handle holds the
        ' file. A missing file raises FileNotFoundException, which derives from IOException, so it
        ' also returns True. Other exceptions, such as access denial, propagate. Finally closes
        ' the stream so the test does not itself keep the file locked.
        Dim stream As IO.FileStream = Nothing

        Try
            stream = fi.Open(IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
        Catch ex As IO.IOException
            Return True
        Finally
            If stream IsNot Nothing Then
                stream.Close()
            End If
        End Try

        Return False
        'file is not locked
    End Function

    ''' <summary>
    ''' A method to test a variable name or a value: it is refused when it holds a character that
    ''' DetectDelimiter reports. Length and emptiness are checked by the callers.
    ''' </summary>
    ''' <param name="name"></param>
    ''' <returns></returns>
    Friend Function IsValidName(ByVal name As String) As Boolean
        ' IsConnected and PendingText are shared fields, so they are reset before each call. The
        ' result is the negation of IsConnected after DetectDelimiter has examined the name.
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty
        AppUtilities.DetectDelimiter(name, AppUtilities.PendingText, AppUtilities.IsConnected)
        Return Not AppUtilities.IsConnected
    End Function

    ''' <summary>
    ''' A method to make the panel visible when a value is selected
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub UpdateDetailVisibility(sender As Object, e As EventArgs) Handles FilterList.SelectedIndexChanged
        ' The value buttons are shown only while a value is selected.
        If SetFilterList.SelectedIndex > -1 Then
            GetButtonPanel.Visible = True
        Else
            GetButtonPanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A method to copy the selected value to all the selected cells of one column
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ApplyValueToSelectedCells(sender As Object, e As EventArgs) Handles SaveButton2.Click
        Dim selectedValue As String

        If dataGridView1_Variables.SelectedCells.Count > 0 Then

            ' Every selected cell must share the column of the first selected cell; otherwise a
            ' message is shown and nothing is written.
            Dim unique_coll_Index As Integer = dataGridView1_Variables.SelectedCells(0).ColumnIndex

            For Each cell As DataGridViewCell In dataGridView1_Variables.SelectedCells
                If Not (cell.ColumnIndex = unique_coll_Index) Then
                    MessageBox.Show(EnvironmentProbe.dgh(-353920919))
                    Exit Sub 'not accepted to copy values from different columns
                End If
            Next cell

            ' The value is the display text of the selected item, which is the same text that
            ' OnCellSelectionChanged compares against the cells.
            selectedValue = SetFilterList.GetItemText(SetFilterList.SelectedItem).ToString()

            ' Values pass the same character check that variable names do.
            If Not IsValidName(selectedValue) Then
                MessageBox.Show(EnvironmentProbe.dgh(-353920986) & selectedValue & EnvironmentProbe.dgh(-354083468))
            Else
                ' Save and reset are disabled before the selected cells receive the value.
                SaveButton.Enabled = False
                ResetButton.Enabled = False

                For Each cell As DataGridViewCell In dataGridView1_Variables.SelectedCells
                    cell.Value = selectedValue
                Next cell
            End If
        End If
    End Sub

    ''' <summary>
    ''' A method that cleans the grids and the data of the form.
    ''' </summary>
    Private Sub ResetForm()
        dataGridView1_Variables.Enabled = True
        RichTextBox1_RAWTEXTS.Text = String.Empty
        SetNameTextBox.Text = String.Empty
        SaveButton.Enabled = False
        ResetButton.Enabled = False
        GetCloseButton.Enabled = False

        GetModeCombo.Text = String.Empty
        GetModeCombo.DataSource = Nothing
        tgs_name_lstBox.Items.Clear()
        SetFilterList.DataSource = Nothing
        SetFilterList.Items.Clear()

        ApplyAllButton.Enabled = False
        ' The progress panel is stretched to the full height of the main panel.
        GetProgressPanel.Height = MainPanel.Height
        GetTopPanel.Visible = False
        GetMenuPanel.Visible = False
        GetExitButton.Visible = False

        GetRefreshButton.Text = ReadSettingText(EnvironmentProbe.dgh(-353912210), EnvironmentProbe.dgh(-353912300))
        HelpToolTip.SetToolTip(GetRefreshButton, ReadSettingText(EnvironmentProbe.dgh(-353912275), EnvironmentProbe.dgh(-353912300)))
        SetResultsGrid.Visible = False
        GetApplyButton.Visible = False
        GetButtonPanel.Visible = False

        ' DataSource is cleared first because clearing the rows of a data-bound DataGridView
        ' throws.
        dataGridView1_Variables.DataSource = Nothing
        dataGridView1_Variables.Rows.Clear()
        dataGridView1_Variables.Columns.Clear()

        ' ColumnsTable becomes Nothing, so UpdateColumnSelection's removal path and
        ' OnListSelectionChanged need a new table before they can use it again.
        If ColumnsTable IsNot Nothing Then
            ColumnsTable.Clear()
            ColumnsTable = Nothing
        End If

        ' Pending state is reset only when RecordsTable existed. PendingItems is set to Nothing,
        ' so it has to be created again before OnCellSelectionChanged or UpdateColumnSelection use
        ' it.
        If RecordsTable IsNot Nothing Then
            RecordsTable.Clear()
            RecordsTable = Nothing
            _pendingRowIndex = -1
            PendingItems.Clear()
            PendingItems = Nothing
        End If

        SetDetailGrid.Rows.Clear()
        SetDetailGrid.Columns.Clear()
        SetResultsGrid.Rows.Clear()
        SetResultsGrid.Columns.Clear()

        ' Forces a collection so the released tables and grid rows are reclaimed at once.
        GC.Collect()
    End Sub
End Class
