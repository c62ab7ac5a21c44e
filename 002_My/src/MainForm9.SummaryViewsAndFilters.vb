' Drives the analysis screen. Its toolbar handlers open help, run a gated clustering pass, export
' filtered reports, and load two grid views that end as a frequency table. PopulateGrid runs the
' query in AppUtilities.FooterText and binds it to DataGrid. BuildSummaryTable then reads that
' bound DataTable back, so it must run second. It passes column totals and a cell matrix to
' Statistics.Count_Language, bulk-copies the returned matrix to the database and rebinds the grid
' to a reload. Handlers share state through AppUtilities fields such as TopMargin, SortColumn,
' CommandText, FileSizeBytes, LastErrorCode and Labels, and modal dialogs update these fields
' before control returns.
Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ExportFormat equal to 1 picks the first help topic, and any other value picks the second.
    ''' </summary>
    Private Sub ShowHelpDocument(sender As Object, e As EventArgs) Handles HelpButton.Click
        Dim message As String
        If AppUtilities.ExportFormat = 1 Then
            message = EnvironmentProbe.GetString(-354047636)
        Else
            message = EnvironmentProbe.GetString(-353981069)
        End If
        AppUtilities.ShowHelpTopic(message, Me)
    End Sub
    Private Sub RunCheckSequence(sender As Object, e As EventArgs) Handles ExportButton.Click
        ' The row-count gate applies only when TopMargin is below 5, so a value such as 10 goes
        ' straight to the login branch.
        If AppUtilities.TopMargin < 5 Then
            ' Values 1 and 2 share one count query, and 3 picks between two queries depending on
            ' Labels(11). A value of 0 or below matches no case, so CommandText keeps whatever it
            ' held before.
            Select Case AppUtilities.TopMargin
                Case 1
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354047164)
                Case 2
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354047164)
                Case 3
                    If (AppUtilities.Labels(11) <> EnvironmentProbe.GetString(-354026898)) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354047183)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354040668)
                    End If
                Case 4
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354047265)
            End Select

            ' FileSizeBytes is zeroed before the call, so if CountRows writes nothing the count
            ' below is 0 and the run stops.
            AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            Dim NumDocs As Integer = CInt(AppUtilities.FileSizeBytes)
            ' Fewer than 20 rows aborts with a message. For example, 19 stops and 20 proceeds. Str
            ' gives a leading space for non-negative numbers, so 12 is shown as " 12".
            If (NumDocs < 20) Then
                MsgBox(EnvironmentProbe.GetString(-354047337) & Str(NumDocs) & EnvironmentProbe.GetString(-354047319), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        ' When not logged in, SortColumn and RedValue get fixed values and PageCount depends on a
        ' scalar query. When logged in, OptionsDialog2 runs modally and its outcome is read from
        ' SortColumn.
        If Not (AppUtilities.IsLoggedIn) Then
            AppUtilities.SortColumn = 1
            AppUtilities.RedValue = 2

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353981171)
            ' A scalar result of 3 or more gives PageCount 3, and anything smaller gives 2. For
            ' example, 5 gives 3 and 1 gives 2.
            AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If (AppUtilities.FileSizeBytes >= 3) Then
                AppUtilities.PageCount = 3
            Else
                AppUtilities.PageCount = 2
            End If
        Else
            AppUtilities.IsTrialMode = False
            Dim lexicon As New OptionsDialog2
            lexicon.ShowDialog()
            AppUtilities.IsTrialMode = False
            ' SortColumn is read after the modal dialog returns. A value below 1 cancels the run,
            ' setting PageCount to 0 and IsTrialMode back to True.
            If (AppUtilities.SortColumn < 1) Then
                AppUtilities.PageCount = 0
                AppUtilities.IsTrialMode = True
                Exit Sub
            End If
        End If
        AppUtilities.ConnectFailureCode = 0
        If AppUtilities.SortColumn <> 0 Then
            AppUtilities.IsAutoSave = False
            ' frmFinestra is set up as a progress window: Cancel is hidden, Ready and Thesaurus
            ' are shown, and the other listed buttons are hidden.
            My.Forms.frmFinestra.Text = AppUtilities.Messages(1082)
            My.Forms.frmFinestra.butCancel.Visible = False
            My.Forms.frmFinestra.butReady.Text = AppUtilities.Messages(424)
            My.Forms.frmFinestra.butReady.Visible = True

            My.Forms.frmFinestra.butCha_Ran.Visible = False
            My.Forms.frmFinestra.cmdPar.Visible = False
            My.Forms.frmFinestra.butword_free_association.Visible = False
            My.Forms.frmFinestra.butTri.Visible = False

            My.Forms.frmFinestra.butComparative_Lexicon_Occurrences.Visible = False
            My.Forms.frmFinestra.butThesaurus.Visible = True

            ' Show is non-modal and Refresh forces a paint, so the window appears before the long
            ' work below runs on the UI thread.
            My.Forms.frmFinestra.Show()
            My.Forms.frmFinestra.Refresh()

            Cursor.Current = Cursors.WaitCursor
            ' TopMargin values 1 to 4 and 10 each select a statement. Any other value executes
            ' whatever CommandText still holds from earlier.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354047420))
            If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046704)
            If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046479)
            If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-353981130)
            If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046807)
            If AppUtilities.TopMargin = 10 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-353981316)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' ReDim without Preserve leaves ExcludedNames as 51 empty slots (0 to 50) before
            ' clustering starts.
            ReDim AppUtilities.ExcludedNames(50)
            ' IsLocked is set True before RunClustering and read after it returns. If it is False
            ' afterwards, the progress window closes and the results dialog is skipped.
            AppUtilities.IsLocked = True
            ReportExporter2.RunClustering()
            If (Not (AppUtilities.IsLocked)) Then
                My.Forms.frmFinestra.Close()
                Exit Sub
            Else
                My.Forms.frmFinestra.Close()
                AppUtilities.IsTrialMode = False
                AppUtilities.IsDiagnosticMode = True
                ' MainForm6 runs modally with IsDiagnosticMode True. If the flag is False when the
                ' dialog returns, all open forms are closed. Otherwise this form is shown again
                ' and the flag is cleared.
                Dim id As New MainForm6
                id.ShowDialog()
                AppUtilities.IsTrialMode = True
                If Not (AppUtilities.IsDiagnosticMode) Then
                    AppUtilities.CloseOpenForms()
                    Exit Sub
                Else
                    Me.Show()
                    AppUtilities.IsDiagnosticMode = False

                End If
            End If
        End If

    End Sub
    Private Sub ApplyCheckedFilter(sender As Object, e As EventArgs) Handles FilterOption.Click
        ' When LevelOption is checked, only the level message is shown and no selection or export
        ' happens.
        If LevelOption.Checked Then
            ShowLevelMessage()
        Else
            FilterOption.Checked = True
            My.Forms.frmSelect.Text = EnvironmentProbe.GetString(-354136880)
            My.Forms.frmSelect.ShowDialog()
            ' frmSelect reports an abandoned selection as LastErrorCode 3. The code is reset to 0
            ' so later checks of LastErrorCode do not see the stale value.
            If (AppUtilities.LastErrorCode = 3) Then
                AppUtilities.LastErrorCode = 0
                Exit Sub
            End If
            ' LastError becomes a caption made of a prefix, the upper-cased DomainName, a
            ' separator and MarkerCombo's text. When Labels(1) is not empty, Labels(3) and a
            ' second separator are inserted before the combo text.
            If AppUtilities.Labels(1) = String.Empty Then
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
            Else
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
            End If
            ' The caption is built in LastError before ExportReport(1) is called.
            ReportExporter2.ExportReport(1)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same selection and caption steps as the filter option, with no LevelOption
    ''' check. It uses PaletteCombo's text and export kind 6.
    ''' </summary>
    Private Sub ApplyTextFilter(sender As Object, e As EventArgs) Handles ApplyButton.Click
        My.Forms.frmSelect.Text = EnvironmentProbe.GetString(-354136880)
        My.Forms.frmSelect.ShowDialog()
        If (AppUtilities.LastErrorCode = 3) Then
            AppUtilities.LastErrorCode = 0
            Exit Sub
        End If

        If AppUtilities.Labels(1) = String.Empty Then
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & PaletteCombo.Text
        Else
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354029097) & PaletteCombo.Text
        End If
        ReportExporter2.ExportReport(6)

    End Sub
    ''' <summary>
    ''' Each visible chart opens its own popup menu, so several menus can open if several charts are
    ''' visible.
    ''' </summary>
    Private Sub ShowPopupMenus(sender As Object, e As EventArgs)
        If SurfaceChart.Visible Then SurfaceChart.PeFunction.Dialog.PopupMenu(1, 1)
        If PegoChart.Visible Then PegoChart.PeFunction.Dialog.PopupMenu(1, 1)
        If ThreeDChart.Visible Then ThreeDChart.PeFunction.Dialog.PopupMenu(1, 1)
    End Sub
    ''' <summary>
    ''' AbortRequested is set only after Close returns, so closing handlers that run inside Close
    ''' still see its earlier value.
    ''' </summary>
    Private Sub RequestClose()
        Me.Close()
        AbortRequested = True
    End Sub
    ''' <summary>
    ''' When IsVisible is set, colouring is handed to ColorizeCellsByZScore. Otherwise every cell
    ''' from column 1 onward is painted white and the label column 0 is left as it is. An empty grid
    ''' runs no iterations.
    ''' </summary>
    Private Sub ResetCellColors(sender As Object, e As EventArgs)
        If AppUtilities.IsVisible Then
            AppUtilities.ColorizeCellsByZScore(DataGrid)
        Else
            Dim rows As Integer
            rows = DataGrid.RowCount
            Dim cols As Integer
            cols = DataGrid.ColumnCount - 1
            With Me
                For _rowIndex = 0 To (rows - 1)
                    For _columnIndex = 1 To cols
                        DataGrid.Rows(_rowIndex).Cells(_columnIndex).Style.BackColor = Color.White
                    Next
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' The aggregated view and the detail view share the same steps and differ only in the flag
    ''' passed to BuildSummaryTable: True here, False in LoadDetailView.
    ''' </summary>
    Private Sub LoadAggregatedView(sender As Object, e As EventArgs) Handles IndicatorsButton.Click
        NotesBox.Visible = False
        _flagSetting02 = True
        PopulateGrid()
        Call BuildSummaryTable(True)
    End Sub


    Private Sub LoadDetailView(sender As Object, e As EventArgs) Handles btnViewResults.Click
        NotesBox.Visible = False
        _flagSetting02 = True
        PopulateGrid()
        Call BuildSummaryTable(False)
    End Sub


    ''' <summary>
    ''' Fills DataGrid from the FooterText query. DBNull in any column except the first is replaced
    ''' with 0, because BuildSummaryTable adds these cells as integers and a DBNull there would fail
    ''' conversion.
    ''' </summary>
    Private Sub PopulateGrid()
        Dim dtblTable As DataTable
        Dim chrMat1 As String = String.Empty
        Dim contOmphalitic As Boolean
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, chrMat1)
        dtblTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        For _rowIndex = 0 To (dtblTable.Rows.Count - 1)
            For _columnIndex = 1 To (dtblTable.Columns.Count - 1)
                contOmphalitic = IsDBNull(dtblTable.Rows(_rowIndex)(_columnIndex))
                If contOmphalitic Then dtblTable.Rows(_rowIndex)(_columnIndex) = 0
            Next
        Next

        ' The grid is unbound before Rows.Clear because a DataGridView refuses to clear rows while
        ' it is data-bound. It stays hidden until widths and alignment are set.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.Visible = False
        DataGrid.DataSource = dtblTable

        DataGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326)

        ' Freezing column 0 keeps the row labels in view during horizontal scrolling.
        DataGrid.Columns(0).Frozen = True

        ResetCellColors(Me, New EventArgs())

        ' For example, a 1000-pixel grid gives column 0 a width of 300 (1.5/5 of the grid) and
        ' each other column 100 (a third of that). The Double result is converted to Integer.
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For _rowIndex = 1 To DataGrid.ColumnCount - 1
            DataGrid.Columns(_rowIndex).Width = DataGrid.Columns(0).Width / 3
        Next

        For ii As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        DataGrid.Refresh()
        DataGrid.Visible = True
        ResetCellColors(Me, New EventArgs())
    End Sub
    ''' <summary>
    ''' Needs DataGrid bound to a DataTable, as PopulateGrid leaves it. It builds totals and a
    ''' matrix, calls Count_Language, writes one row per source row to the database, then rebinds to
    ''' a reloaded table sorted descending on its first data column.
    ''' </summary>
    Private Sub BuildSummaryTable(ByRef HasFirstColumn As Boolean)

        Cursor.Current = Cursors.WaitCursor

        Dim dtb_table As New DataTable
        ' If DataSource is not a DataTable, TryCast yields Nothing and the Rows access below
        ' fails. The New DataTable created above is replaced either way.
        dtb_table = TryCast(DataGrid.DataSource, DataTable)
        Dim numRows_base As Long = dtb_table.Rows.Count
        ' numcols_base counts only data columns. For example, a table with 6 columns gives 5,
        ' because column 0 holds the labels.
        Dim numcols_base As Long = dtb_table.Columns.Count - 1
        ' A table over 10000 rows stops with a warning before any arrays are allocated.
        If (numRows_base > 10000) Then
            MsgBox(AppUtilities.Messages(253), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
            Exit Sub
        End If

        ' Column totals are indexed from 1. The array has at least 251 slots, so with 5 data
        ' columns indices 0 to 250 exist but only 1 to 5 are filled.
        Dim int_partialForm(CInt(Math.Max(250, numcols_base))) As Integer
        ' Both dimensions are used from index 1. For example, with 3 rows and 5 data columns the
        ' bounds are (0..5, 0..3), and the cell at DataTable row 0, column 2 lands at (2, 1).
        Dim sngFrequencyTable(CInt(numcols_base), CInt(numRows_base)) As Single

        With Me
            For _rowIndex = 0 To (dtb_table.Rows.Count - 1)
                For _columnIndex = 1 To (dtb_table.Columns.Count - 1)
                    ' Values are converted late-bound, so a non-numeric cell throws. An integer
                    ' total past Int32.MaxValue raises OverflowException.
                    int_partialForm(_columnIndex) += dtb_table.Rows(_rowIndex)(_columnIndex)
                    sngFrequencyTable(_columnIndex, _rowIndex + 1) = dtb_table.Rows(_rowIndex)(_columnIndex)
                Next
            Next
        End With

        AppUtilities.LastErrorCode = 1911
        ' Arrays are passed as references, so any values Count_Language writes into
        ' sngFrequencyTable are the values copied into dtblFrequencies below.
        Statistics.Count_Language(int_partialForm, sngFrequencyTable, numRows_base, numcols_base, HasFirstColumn)

        Dim strCovNoUt As String = EnvironmentProbe.GetString(-353957533)
        ' This receives the same string that is later the BulkCopyValue destination.
        AppUtilities.RunConditionalUpdate(strCovNoUt)
        Dim dtblFrequencies As New DataTable
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For _rowIndex = 1 To DataGrid.ColumnCount - 1
            DataGrid.Columns(_rowIndex).Width = DataGrid.Columns(0).Width / 3
        Next

        For ii As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        DataGrid.Refresh()
        DataGrid.Visible = True
        ResetCellColors(Me, New EventArgs)

        ' One text fragment is appended per data column. The last column is added outside the loop
        ' with its own closing fragment, so with 5 data columns the loop covers columns 1 to 4 and
        ' column 5 follows separately.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353965598)
        dtblFrequencies.Columns.Add(EnvironmentProbe.GetString(-354121106))
        With Me
            For SeriesIndex = 1 To (dtb_table.Columns.Count - 2)
                AppUtilities.CommandText += EnvironmentProbe.GetString(-354077902) & dtb_table.Columns(SeriesIndex).ColumnName.ToString() & EnvironmentProbe.GetString(-354121043)
                ' dtblFrequencies mirrors the source column names, so the bulk copy below can
                ' match columns by name.
                dtblFrequencies.Columns.Add(dtb_table.Columns(SeriesIndex).ColumnName.ToString(), Type.GetType(EnvironmentProbe.GetString(-354075104)))
            Next : SeriesIndex = dtb_table.Columns.Count - 1
            AppUtilities.CommandText += EnvironmentProbe.GetString(-354077902) & dtb_table.Columns(SeriesIndex).ColumnName.ToString() & EnvironmentProbe.GetString(-354121027)
            dtblFrequencies.Columns.Add(dtb_table.Columns(SeriesIndex).ColumnName.ToString(), Type.GetType(EnvironmentProbe.GetString(-354075104)))
        End With
        ' The built statement runs before any rows are bulk-copied into the destination.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim dtrow0 As DataRow
        ' Each output row takes its label from source column 0 and its values from
        ' sngFrequencyTable at (column, row + 1), the same 1-based mapping used when the matrix
        ' was filled.
        For _rowIndex = 0 To (dtb_table.Rows.Count - 1)
            dtrow0 = dtblFrequencies.NewRow()
            dtrow0(EnvironmentProbe.GetString(-354121106)) = dtb_table.Rows(_rowIndex)(0)
            For _columnIndex = 1 To (dtb_table.Columns.Count - 1)
                dtrow0(dtb_table.Columns(_columnIndex).ColumnName.ToString()) = sngFrequencyTable(_columnIndex, _rowIndex + 1)
            Next
            dtblFrequencies.Rows.Add(dtrow0)
        Next
        AppUtilities.BulkCopyValue(dtblFrequencies, EnvironmentProbe.GetString(-353957533))
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353980486)
        Dim dtb_table_FRE As DataTable
        ' The grid shows the result of this reload query rather than dtblFrequencies itself.
        dtb_table_FRE = AppUtilities.FillDataTable(AppUtilities.CommandText)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.Visible = False
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = dtb_table_FRE
        For _rowIndex = 1 To DataGrid.Columns.Count - 1
            ' Every column except the label column gets the same display format.
            DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
        Next
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For ii As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' The grid is sorted descending on the first data column, which requires at least one data
        ' column. The name lookup returns Columns(1) itself.
        DataGrid.Sort(DataGrid.Columns(DataGrid.Columns(1).Name), System.ComponentModel.ListSortDirection.Descending)

        ' All three charts are hidden so the grid panel is shown on its own.
        SurfaceChart.Visible = False
        ThreeDChart.Visible = False
        PegoChart.Visible = False
        DataGrid.Refresh()
        DataGrid.Visible = True

        ResetCellColors(Me, New EventArgs)
        DataGrid.Columns(0).Frozen = True

        PreviewPanel.Visible = True
        DataGrid.Visible = True

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' A resize re-runs the text box layout at the new form size.
    ''' </summary>
    Private Sub OnResizeRefresh(sender As Object, e As EventArgs) Handles Me.Resize
        RefreshTextBox(Me, New EventArgs())
    End Sub
    ''' <summary>
    ''' Expanding sets the panel height to 60 and maximises the form. The header is then filled with
    ''' the BuildTemplate result for SearchKeyword, in upper case.
    ''' </summary>
    Private Sub ExpandTextPanel(sender As Object, e As EventArgs)
        TextPanel.Height = 60
        TextPanel.Visible = True
        WindowState = FormWindowState.Maximized
        RefreshTextBox(Me, New EventArgs())
        HeaderTextBox.TextBox.Multiline = True
        HeaderTextBox.TextBox.Location =
            New Point(HeaderTextBox.TextBox.Location.X, 0)
        Dim Mystring As String = String.Empty
        AppUtilities.BuildTemplate(EnvironmentProbe.GetString(-353957686), Mystring, AppUtilities.SearchKeyword)
        HeaderTextBox.TextBox.Text = UCase(Mystring)
    End Sub
    ''' <summary>
    ''' Collapsing sets the height back to 20 and clears the header text.
    ''' </summary>
    Private Sub CollapseTextPanel(sender As Object, e As EventArgs)
        TextPanel.Height = 20
        HeaderTextBox.TextBox.Text = String.Empty
        TextPanel.Visible = False
        RefreshTextBox(Me, New EventArgs())
    End Sub
    Private Sub ToggleTextPanel(sender As Object, e As EventArgs) Handles TextToggleButton.Click
        ' Panel height serves as the state: below 30 means collapsed (20) and anything else means
        ' expanded (60). A collapsed height of 30 or more would stop this toggle from ever
        ' expanding the panel.
        If TextPanel.Height < 30 Then
            ExpandTextPanel(Me, New EventArgs())
            TextToggleButton.Image = Resources2.ResourceBitmap69
        Else
            CollapseTextPanel(Me, New EventArgs())
            TextToggleButton.Image = Resources2.ResourceBitmap61
        End If
    End Sub
    ''' <summary>
    ''' When LegendCombo's text equals ZoomLevel, a message is shown and ConfirmButton is disabled,
    ''' and nothing here re-enables it. Otherwise the chart is generated when YAxisCombo shows
    ''' Messages(672), and a saved chart is loaded when it does not.
    ''' </summary>
    Private Sub ValidateEntry(sender As Object, e As EventArgs) Handles CountWordsButton.Click
        If LegendCombo.Text = AppUtilities.ZoomLevel Then
            MsgBox(EnvironmentProbe.GetString(-353980557), MsgBoxStyle.OkOnly)
            ConfirmButton.Enabled = False
        Else
            If YAxisCombo.Text = AppUtilities.Messages(672) Then
                GenerateChart()
            Else
                LoadSelectedChart()
            End If
        End If

    End Sub
    ''' <summary>
    ''' All 48 gallery items are removed, then a fixed set is added back in array order.
    ''' ExportFormat 2 adds 10 items and any other value adds 12.
    ''' </summary>
    Private Sub RebuildGalleryItems()
        ChartGallery.Items.Remove(GalleryItem1)
        ChartGallery.Items.Remove(GalleryItem2)
        ChartGallery.Items.Remove(GalleryItem3)
        ChartGallery.Items.Remove(GalleryItem4)
        ChartGallery.Items.Remove(GalleryItem5)
        ChartGallery.Items.Remove(GalleryItem6)
        ChartGallery.Items.Remove(GalleryItem7)
        ChartGallery.Items.Remove(GalleryItem8)
        ChartGallery.Items.Remove(GalleryItem9)
        ChartGallery.Items.Remove(GalleryItem10)
        ChartGallery.Items.Remove(GalleryItem11)
        ChartGallery.Items.Remove(GalleryItem12)
        ChartGallery.Items.Remove(GalleryItem13)
        ChartGallery.Items.Remove(GalleryItem14)
        ChartGallery.Items.Remove(GalleryItem15)
        ChartGallery.Items.Remove(GalleryItem16)
        ChartGallery.Items.Remove(GalleryItem17)
        ChartGallery.Items.Remove(GalleryItem18)
        ChartGallery.Items.Remove(GalleryItem19)
        ChartGallery.Items.Remove(GalleryItem20)
        ChartGallery.Items.Remove(GalleryItem21)
        ChartGallery.Items.Remove(GalleryItem22)
        ChartGallery.Items.Remove(GalleryItem23)
        ChartGallery.Items.Remove(GalleryItem24)
        ChartGallery.Items.Remove(GalleryItem25)
        ChartGallery.Items.Remove(GalleryItem26)
        ChartGallery.Items.Remove(GalleryItem27)
        ChartGallery.Items.Remove(GalleryItem28)
        ChartGallery.Items.Remove(GalleryItem29)
        ChartGallery.Items.Remove(GalleryItem30)
        ChartGallery.Items.Remove(GalleryItem31)
        ChartGallery.Items.Remove(GalleryItem32)
        ChartGallery.Items.Remove(GalleryItem33)
        ChartGallery.Items.Remove(GalleryItem34)
        ChartGallery.Items.Remove(GalleryItem35)
        ChartGallery.Items.Remove(GalleryItem36)
        ChartGallery.Items.Remove(GalleryItem37)
        ChartGallery.Items.Remove(GalleryItem38)
        ChartGallery.Items.Remove(GalleryItem39)
        ChartGallery.Items.Remove(GalleryItem40)
        ChartGallery.Items.Remove(GalleryItem41)
        ChartGallery.Items.Remove(GalleryItem42)
        ChartGallery.Items.Remove(GalleryItem43)
        ChartGallery.Items.Remove(GalleryItem44)
        ChartGallery.Items.Remove(GalleryItem45)
        ChartGallery.Items.Remove(GalleryItem46)
        ChartGallery.Items.Remove(GalleryItem47)
        ChartGallery.Items.Remove(GalleryItem48)
        If (AppUtilities.ExportFormat = 2) Then
            ChartGallery.Items.AddRange({
                                        GalleryItem10,
                                        GalleryItem46,
                                        GalleryItem48,
                                        GalleryItem47,
                                        GalleryItem44,
                                        GalleryItem12,
                                        GalleryItem45,
                                        GalleryItem42,
                                        GalleryItem38,
                                        GalleryItem23
                                        })
        Else
            ChartGallery.Items.AddRange({
                                        GalleryItem1,
                                        GalleryItem38,
                                        GalleryItem2,
                                        GalleryItem48,
                                        GalleryItem10,
                                        GalleryItem21,
                                        GalleryItem26,
                                        GalleryItem44,
                                        GalleryItem31,
                                        GalleryItem12,
                                        GalleryItem16,
                                        GalleryItem46
                                        })
        End If
        ' Tooltips are set only on the items added above. Items 38, 44 and 48 get the same text in
        ' both sets, while items 10, 12 and 46 get different text for ExportFormat 2.
        If (AppUtilities.ExportFormat = 2) Then
            GalleryItem10.Label.TooltipText = EnvironmentProbe.GetString(-353980708)
            GalleryItem46.Label.TooltipText = EnvironmentProbe.GetString(-353980789)
            GalleryItem48.Label.TooltipText = EnvironmentProbe.GetString(-354064971)
            GalleryItem47.Label.TooltipText = EnvironmentProbe.GetString(-353980858)
            GalleryItem44.Label.TooltipText = EnvironmentProbe.GetString(-353980815)
            GalleryItem12.Label.TooltipText = EnvironmentProbe.GetString(-353980896)
            GalleryItem45.Label.TooltipText = EnvironmentProbe.GetString(-353988158)
            GalleryItem42.Label.TooltipText = EnvironmentProbe.GetString(-353988101)
            GalleryItem38.Label.TooltipText = EnvironmentProbe.GetString(-353988170)
            GalleryItem23.Label.TooltipText = EnvironmentProbe.GetString(-353988252)
        Else
            GalleryItem1.Label.TooltipText = EnvironmentProbe.GetString(-353988336)
            GalleryItem38.Label.TooltipText = EnvironmentProbe.GetString(-353988170)
            GalleryItem48.Label.TooltipText = EnvironmentProbe.GetString(-354064971)
            GalleryItem2.Label.TooltipText = EnvironmentProbe.GetString(-354050094)
            GalleryItem10.Label.TooltipText = EnvironmentProbe.GetString(-353894640)
            GalleryItem21.Label.TooltipText = EnvironmentProbe.GetString(-354050641)
            GalleryItem26.Label.TooltipText = EnvironmentProbe.GetString(-353988414)
            GalleryItem44.Label.TooltipText = EnvironmentProbe.GetString(-353980815)
            GalleryItem31.Label.TooltipText = EnvironmentProbe.GetString(-354050164)
            GalleryItem12.Label.TooltipText = EnvironmentProbe.GetString(-353988362)
            GalleryItem16.Label.TooltipText = EnvironmentProbe.GetString(-354050972)
            GalleryItem46.Label.TooltipText = EnvironmentProbe.GetString(-353988457)
        End If

    End Sub
    Private Sub ToggleHelpImage(sender As Object, e As EventArgs) Handles HelpImageButton.Click

        ' _flagSetting05 and the button image change together. True shows ResourceBitmap24 and
        ' False shows ResourceBitmap14, and the text box layout is then refreshed.
        If _flagSetting05 Then
            HelpImageButton.Image = Resources2.ResourceBitmap14
            _flagSetting05 = False
        Else
            HelpImageButton.Image = Resources2.ResourceBitmap24
            _flagSetting05 = True
        End If
        RefreshTextBox(Me, New EventArgs())
    End Sub
End Class
