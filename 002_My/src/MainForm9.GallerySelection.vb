Imports System.IO
Imports System.Text
Imports Nevron.UI.WinForm.Controls

Partial Friend NotInheritable Class MainForm9
    Inherits Form

    Private Sub OnGalleryItemSelectionChanged(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.NGalleryItemSelectionChangedEventArgs) Handles ChartGallery.ItemSelectionChanged
        ' The wait cursor stays up until the reset at the end of the method; branches that leave
        ' through Exit Sub return before that reset runs.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim i, h, l, k As Integer

        ' Only a Selected change does any work, so deselecting an item just falls through to the
        ' cursor reset.
        If e.Change = GalleryItemSelectionChange.Selected Then

            ' ExportFormat = 2 picks one meaning for each gallery index; any other value uses the
            ' second mapping in the Else branch, where the same index numbers run different
            ' commands.
            If AppUtilities.ExportFormat = 2 Then
                If e.Item.Index = 0 Then
                    ' Index 0 only checks the first ColumnList entry, so whatever reacts to that
                    ' check does the actual work.
                    Me.ColumnList.Items(0).Checked = True
                ElseIf e.Item.Index = 1 Then
                    ' The grid is unbound before Rows.Clear because a DataGridView that still has
                    ' a DataSource refuses Rows.Clear and throws InvalidOperationException; the
                    ' new table is bound only after the clear.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353978658)
                    Dim SelectionBis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    DataGrid.DataSource = Nothing
                    DataGrid.Rows.Clear()
                    DataGrid.DataSource = SelectionBis

                    ' Column 0 holds the row labels and keeps its own format, so formatting starts
                    ' at column 1. The loop counter is the form field _rowIndex, which other
                    ' methods in this class also use, and it is left equal to Columns.Count
                    ' afterwards.
                    For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-353977920)
                    Next
                    ' The label column gets 30% of the grid width: a 500-pixel grid gives 500 *
                    ' 1.5 / 5 = 150, which is converted implicitly to the Integer Width.
                    DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

                    For i = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    Next
                    ' Freezing column 0 keeps the labels in view while the numeric columns scroll
                    ' sideways.
                    DataGrid.Columns(0).Frozen = True
                    ' Z-score colouring is applied to the freshly bound grid, and ResetCellColors
                    ' runs straight after it on the same grid, so this order decides which of the
                    ' two acts last.
                    AppUtilities.ColorizeCellsByZScore(DataGrid)

                    ResetCellColors(Me, New System.EventArgs)

                    DataGrid.Refresh()
                    DataGrid.Show()

                    ' A synthetic click on cell (0, 0) runs the grid's click handler as if the
                    ' user had picked the first cell of the new table.
                    Dim ei As New System.Windows.Forms.DataGridViewCellEventArgs(0, 0) : OnGridCellClicked(Me, ei)

                ElseIf e.Item.Index = 2 Then

                    ' IncludeTotals is set before the query runs and is not cleared again in this
                    ' method.
                    AppUtilities.IncludeTotals = True : AppUtilities.CommandText = EnvironmentProbe.GetString(-353978750)
                    Dim Selection_Table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    DataGrid.DataSource = Nothing
                    DataGrid.Rows.Clear()
                    DataGrid.DataSource = Selection_Table

                    For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
                    Next
                    DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

                    For l = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(l).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    Next
                    DataGrid.Columns(0).Frozen = True
                    ' The sort column is looked up through column 1's own name and ordered high to
                    ' low; on a bound grid this reorders the bound view, not the DataTable itself.
                    DataGrid.Sort(DataGrid.Columns(DataGrid.Columns(1).Name), System.ComponentModel.ListSortDirection.Descending)

                    DataGrid.Refresh()
                    DataGrid.Show()

                    ' LastError is built from fixed pieces around the upper-cased DomainName and
                    ' is filled before the report call below.
                    AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-353978546)
                    ' The table report opens only while the form is visible.
                    If Me.Visible Then
                        Dim Temp2table As DataTable = New DataTable
                        ' The freshly created DataTable is discarded straight away; TryCast yields
                        ' Nothing when the grid's source is not a DataTable.
                        Temp2table = TryCast(DataGrid.DataSource, DataTable)
                        Dim Smallfont As String ' select the default value for font size
                        ' Smallfont is never assigned, so the report receives Nothing as its font
                        ' argument.
                        Statistics.ShowTableReport(Temp2table, Smallfont)
                    End If
                    ' Returns early, so this branch skips the cursor reset at the end of the
                    ' method.
                    Exit Sub

                ElseIf e.Item.Index = 3 Then
                    BuildSummaryReport()

                ElseIf e.Item.Index = 4 Then
                    ' IsRefreshing is forced to False here, while index 9 runs the same export
                    ' with it set to True; that flag is the only difference between the two
                    ' branches.
                    AppUtilities.IsRefreshing = False
                    ' An empty Labels(1) gives the short text ending in the MarkerCombo text;
                    ' otherwise Labels(3) is inserted between two copies of the same separator
                    ' piece.
                    If AppUtilities.Labels(1) = String.Empty Then
                        AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
                    Else
                        AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
                    End If
                    ReportExporter2.ExportReport(1)

                ElseIf e.Item.Index = 5 Then
                    ' Index 5 uses the same query and number format as index 2 but colours the
                    ' cells instead of sorting, and it does not simulate a cell click.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353978750) ' clusters over time
                    Dim SelectionBis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    DataGrid.DataSource = Nothing
                    DataGrid.Rows.Clear()
                    DataGrid.DataSource = SelectionBis

                    For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
                    Next
                    DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

                    For k = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(k).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    Next
                    DataGrid.Columns(0).Frozen = True
                    AppUtilities.ColorizeCellsByZScore(DataGrid)

                    ResetCellColors(Me, New System.EventArgs)

                    DataGrid.Refresh()
                    DataGrid.Show()

                ElseIf e.Item.Index = 6 Then
                    ' Index 6 repeats index 5 step for step and then adds the synthetic click on
                    ' cell (0, 0).
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353978750) ' fixed clusters
                    Dim SelectionBis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    DataGrid.DataSource = Nothing
                    DataGrid.Rows.Clear()
                    DataGrid.DataSource = SelectionBis

                    For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
                    Next
                    DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

                    For l = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(l).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    Next
                    DataGrid.Columns(0).Frozen = True
                    AppUtilities.ColorizeCellsByZScore(DataGrid)

                    ResetCellColors(Me, New System.EventArgs)

                    DataGrid.Refresh()
                    DataGrid.Show()

                    Dim ei As New System.Windows.Forms.DataGridViewCellEventArgs(0, 0) : OnGridCellClicked(Me, ei)


                ElseIf e.Item.Index = 7 Then ' > Evolution
                    ' The export runs only while UndoButton is enabled, and UndoButton is passed
                    ' as the sender; otherwise a message is shown and nothing is loaded.
                    If Not UndoButton.Enabled Then
                        MsgBox(EnvironmentProbe.GetString(-353988420), MsgBoxStyle.OkOnly)
                    Else
                        ExportReportClick(UndoButton, New System.EventArgs)
                    End If

                ElseIf e.Item.Index = 8 Then
                    ' Index 8 matches index 1, with the same query and format, but leaves out the
                    ' synthetic cell click.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353978658) ' original corpus
                    Dim SelectionBis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    DataGrid.DataSource = Nothing
                    DataGrid.Rows.Clear()
                    DataGrid.DataSource = SelectionBis

                    For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-353977920)
                    Next
                    DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

                    For h = 1 To DataGrid.Columns.Count - 1
                        DataGrid.Columns(h).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    Next
                    DataGrid.Columns(0).Frozen = True
                    AppUtilities.ColorizeCellsByZScore(DataGrid)

                    ResetCellColors(Me, New System.EventArgs)

                    DataGrid.Refresh()
                    DataGrid.Show()

                ElseIf e.Item.Index = 9 Then
                    ' IsRefreshing is True only for the duration of this export and is set back to
                    ' False right after it.
                    AppUtilities.IsRefreshing = True
                    If AppUtilities.Labels(1) = String.Empty Then
                        AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
                    Else
                        AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354029097) & MarkerCombo.Text
                    End If
                    ReportExporter2.ExportReport(1) ' Heat_Map
                    AppUtilities.IsRefreshing = False

                ElseIf e.Item.Index = 10 Then

                End If
            Else
                ' While ProcessControl is enabled, every item in this mapping is refused with a
                ' message, and the method returns before the cursor is reset.
                If ProcessControl.Enabled Then
                    MsgBox(EnvironmentProbe.GetString(-353988527), MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    If e.Item.Index = 0 Then ' > View as Text
                        YAxisCombo.Text = AppUtilities.Messages(1149)
                        ' The chart-type handler is called directly with YAxisCombo as sender once
                        ' its text has been set from the message table; index 6 does the same with
                        ' a different message entry.
                        OnChartTypeChanged(YAxisCombo, New System.EventArgs())

                    ElseIf e.Item.Index = 1 Then  ' > Words or Expressions
                        ' A TopMargin of 4 or more blocks indices 1, 9, 10 and 11, while index 3
                        ' is blocked only when TopMargin equals exactly 13. For example, a
                        ' TopMargin of 5 refuses index 1 but still lets index 3 run.
                        If AppUtilities.TopMargin >= 4 Then
                            MsgBox(EnvironmentProbe.GetString(-353988481), MsgBoxStyle.OkOnly)
                            Exit Sub
                        Else
                            ' The combo text is the upper-cased message entry; index 11 repeats
                            ' this and then adds the synthetic cell click.
                            WidthCombo.Text = UCase(AppUtilities.Messages(1477))
                            OnNavigateClicked(WidthCombo, New System.EventArgs())
                        End If

                    ElseIf e.Item.Index = 2 Then  ' > Count words
                        ValidateEntry(CountWordsButton, New System.EventArgs())

                    ElseIf e.Item.Index = 3 Then  ' Other indicators
                        If AppUtilities.TopMargin = 13 Then
                            MsgBox(EnvironmentProbe.GetString(-353988481), MsgBoxStyle.OkOnly)
                            Exit Sub
                        Else
                            ' The aggregated view is loaded first, so the report below reads
                            ' whatever table that view bound to the grid.
                            LoadAggregatedView(IndicatorsButton, New System.EventArgs())
                            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354044862)
                            If Me.Visible Then
                                Dim Temp2table As DataTable = New DataTable
                                Temp2table = TryCast(DataGrid.DataSource, DataTable)
                                Dim Smallfont As String ' select the default value for font size
                                Statistics.ShowTableReport(Temp2table, Smallfont)
                            End If
                        End If

                    ElseIf e.Item.Index = 4 Then  ' Top/Bottom occurrencies
                        OnEditorCommit(StyleCombo, New System.EventArgs())

                    ElseIf e.Item.Index = 5 Then  ' >  First/Last occurrencies
                        OnNewItemClicked(RemoveButton, New System.EventArgs())

                    ElseIf e.Item.Index = 6 Then  ' > View as Text - unco
                        YAxisCombo.Text = AppUtilities.Messages(672)
                        OnChartTypeChanged(YAxisCombo, New System.EventArgs())

                    ElseIf e.Item.Index = 7 Then   ' >   Barplot, Piechart
                        If AppUtilities.Labels(1) = String.Empty Then
                            ' Same text rule as the export branches above, but built from
                            ' PaletteCombo and exported with mode 6.
                            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & PaletteCombo.Text
                        Else
                            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354029097) & PaletteCombo.Text
                        End If
                        ReportExporter2.ExportReport(6)

                    ElseIf e.Item.Index = 8 Then  '>  Edit file
                        ' Every other display surface is hidden before NotesBox loads the file
                        ' named by FilterText as plain text; Save is enabled and Close disabled
                        ' while the text is being edited.
                        DataGrid.Visible = False
                        SurfaceChart.Visible = False
                        PegoChart.Visible = False
                        ThreeDChart.Visible = False
                        Me.Mi0_File_Save.Enabled = True
                        Me.CloseButton.Enabled = False
                        NotesBox.LoadFile(AppUtilities.FilterText, RichTextBoxStreamType.PlainText)
                        NotesBox.Visible = True


                    ElseIf e.Item.Index = 9 Then

                        If AppUtilities.TopMargin >= 4 Then
                            MsgBox(EnvironmentProbe.GetString(-353988481), MsgBoxStyle.OkOnly)
                            Exit Sub
                        Else
                            ' Index 9 loads the same aggregated view as index 3, but under the
                            ' stricter TopMargin test and with no report afterwards.
                            LoadAggregatedView(IndicatorsButton, New System.EventArgs())
                        End If

                    ElseIf e.Item.Index = 10 Then

                        If AppUtilities.TopMargin >= 4 Then
                            MsgBox(EnvironmentProbe.GetString(-353988481), MsgBoxStyle.OkOnly)
                            Exit Sub
                        Else
                            RunCheckSequence(ExportButton, New System.EventArgs())
                        End If

                    ElseIf e.Item.Index = 11 Then

                        If AppUtilities.TopMargin >= 4 Then
                            MsgBox(EnvironmentProbe.GetString(-353988481), MsgBoxStyle.OkOnly)
                            Exit Sub
                        Else
                            WidthCombo.Text = UCase(AppUtilities.Messages(1477))
                            OnNavigateClicked(WidthCombo, New System.EventArgs())
                            ' counting taking parola as input
                            Dim ei As New System.Windows.Forms.DataGridViewCellEventArgs(0, 0) : OnGridCellClicked(Me, ei)
                        End If

                    End If
                End If
            End If

        End If
        ' The cursor is restored only when the method reaches this line.
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub OnShowSelectedPage(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The gallery is rebuilt before SummaryPageItem is selected, so the selection lands on an
        ' item of the current gallery.
        RebuildGalleryItems()
        ' repeating the previous settings
        SummaryPageItem.Selected = True
    End Sub

    ''' <summary>
    ''' Fills the grid like index 1, gathers the numeric cells into a 1-based matrix plus per-column
    ''' sums, and passes both to ComputeTableStatistics. The matrix it gets back is written into a
    ''' retyped copy of the table, which is then rebound, sorted and announced with a message.
    ''' </summary>
    Private Sub BuildSummaryReport()
        Dim j As Integer

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353978658)
        Dim SelectionBis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = SelectionBis

        For Me._rowIndex = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-353977920)
        Next
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For j = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(j).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Next
        DataGrid.Columns(0).Frozen = True
        AppUtilities.ColorizeCellsByZScore(DataGrid)

        ResetCellColors(Me, New System.EventArgs)

        DataGrid.Refresh()
        DataGrid.Show()

        ' The New DataTable is only a placeholder; it is replaced by the grid's source a few lines
        ' below.
        Dim Windowtable As DataTable = New DataTable, Newtable As DataTable
        Dim RowTotals(), m, ColTotals As Integer, SumMatrix(,) As Single

        Windowtable = TryCast(DataGrid.DataSource, DataTable)
        ' RowTotals is indexed by column, not by row.
        ReDim RowTotals(Math.Max(250, Windowtable.Columns.Count - 1))
        ' ColTotals holds the index of the last column, not a sum. Example: a label column plus 4
        ' numeric columns and 10 rows gives ColTotals = 4, m = 10, RowTotals with 251 slots
        ' (Math.Max(250, 4) + 1), and SumMatrix sized 5 x 11, where row 0 and column 0 are unused.
        ColTotals = Windowtable.Columns.Count - 1
        m = Windowtable.Rows.Count
        ReDim SumMatrix(ColTotals, m)

        For Me._rowIndex = 0 To Windowtable.Rows.Count - 1
            For Me._columnIndex = 1 To Windowtable.Columns.Count - 1
                ' Each cell is added into its column's slot through late-bound conversion, so
                ' fractions are rounded into the Integer sums and DBNull or non-numeric cells
                ' throw.
                RowTotals(_columnIndex) += Windowtable.Rows(_rowIndex)(_columnIndex)
                ' Rows are stored shifted by one, making the matrix 1-based in both dimensions.
                SumMatrix(_columnIndex, _rowIndex + 1) = Windowtable.Rows(_rowIndex)(_columnIndex)
            Next
        Next

        Dim im_ As Boolean = False
        AppUtilities.LastErrorCode = 1911 ' used as a flag
        ' Arrays are passed as references, so ComputeTableStatistics can rewrite SumMatrix in
        ' place; the loop further down reads those values back.
        Statistics.ComputeTableStatistics(RowTotals, SumMatrix, m, ColTotals, im_)

        ' Clone copies only the schema. Column DataType can be changed only while a table holds no
        ' rows, which is why the retyping comes before ImportRow.
        Newtable = Windowtable.Clone
        For Me._columnIndex = 1 To Windowtable.Columns.Count - 1
            Newtable.Columns(_columnIndex).DataType = System.Type.GetType(EnvironmentProbe.GetString(-354152292))
        Next

        For Each row As DataRow In Windowtable.Rows
            ' ImportRow copies each row into the retyped columns.
            Newtable.ImportRow(row)
        Next

        For Me._rowIndex = 0 To Newtable.Rows.Count - 1
            For Me._columnIndex = 1 To Newtable.Columns.Count - 1
                ' Every numeric cell is replaced by its SumMatrix value formatted as text, using
                ' the same row offset of one as the fill loop.
                Newtable.Rows(_rowIndex)(_columnIndex) = Format(SumMatrix(_columnIndex, _rowIndex + 1), EnvironmentProbe.GetString(-354028890))
            Next
        Next
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        ' The grid stays hidden while it is rebound and restyled, and the label column narrows to
        ' 20% of the grid width, for example 100 pixels on a 500-pixel grid.
        DataGrid.Visible = False
        DataGrid.DataSource = Newtable
        DataGrid.Columns(0).Width = DataGrid.Width * 20 / 100
        DataGrid.Columns(0).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft

        For Me._rowIndex = 1 To DataGrid.ColumnCount - 1
            DataGrid.Columns(_rowIndex).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Next
        ' Sorting follows the retyped column 1, so the descending order depends on the type set
        ' above rather than on the original numbers.
        DataGrid.Sort(DataGrid.Columns(1), System.ComponentModel.ListSortDirection.Descending)
        DataGrid.Visible = True

        MsgBox(EnvironmentProbe.GetString(-353988581), MsgBoxStyle.OkOnly)
    End Sub

End Class
