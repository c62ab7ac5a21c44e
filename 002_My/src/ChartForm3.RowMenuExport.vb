Imports System.Text

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Handles clicks on RowMenu and picks an export by comparing the clicked item's text against
    ''' fixed strings and message-table entries. When LevelIndex is 3 and DataGrid is visible,
    ''' DataGrid is exported as it stands. Otherwise ResultsGrid gates the choice, and most cases
    ''' query the database and write a delimited UTF-8 text file line by line.
    ''' </summary>
    Private Sub ExportMenuItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles RowMenu.ItemClicked
        Dim rawMatrix As Object
        Dim factor As Single
        Dim resultMatrix As Double(,)
        ' The clicked item's text is the only key for both Select Case blocks below, so menu texts
        ' and these case labels must stay identical, including labels built from
        ' language-dependent message entries.
        Dim clicked As String = e.ClickedItem.ToString
        Dim separator As String = Nothing
        ' Delimiter kinds 0, 1 and 2 each pick their own separator, and any other value falls back
        ' to the one used for kind 0. The chosen separator goes into every header and data line
        ' written below.
        If AppUtilities.DelimiterKind = 0 Then
            separator = EnvironmentProbe.dgh(-354084397)
        ElseIf AppUtilities.DelimiterKind = 1 Then
            separator = EnvironmentProbe.dgh(-354028885)
        ElseIf AppUtilities.DelimiterKind = 2 Then
            separator = EnvironmentProbe.dgh(-354029541)
        Else
            separator = EnvironmentProbe.dgh(-354084397)
        End If
        ' And evaluates both sides, so DataGrid.Visible is read even when LevelIndex is not 3. In
        ' this branch only two items do anything, and other texts fall through with no effect.
        If AppUtilities.LevelIndex = 3 And DataGrid.Visible = True Then
            HeaderMenu.Hide()
            Select Case clicked
                Case EnvironmentProbe.dgh(-354084389) : AppUtilities.ExportGridToExcel(DataGrid, EnvironmentProbe.dgh(-354046209))
                Case EnvironmentProbe.dgh(-354084359) : AppUtilities.ExportGridToDelimited(DataGrid, EnvironmentProbe.dgh(-354052731))
                Case Else
            End Select
        Else
            Dim dgv As DataGridView = ResultsGrid
            Dim currentValue As String = If(dgv.CurrentRow Is Nothing, Nothing, dgv.CurrentRow.Cells(1).Value)
            ' With fewer than 10 rows in ResultsGrid the message is shown and no case runs, so a
            ' short grid blocks every export below, even the ones that never read the grid.
            If dgv.RowCount < 10 Then MsgBox(EnvironmentProbe.dgh(-354084450)) : Exit Sub
            RowMenu.Hide()
            ' One dialog serves whichever case runs, and each case sets its own file name, filter,
            ' title and folder before showing it.
            Dim file_save_dialog As New SaveFileDialog() : Dim table_name As String
            Select Case clicked
                Case EnvironmentProbe.dgh(-354084359)
                    ' At level 2 the suggested name joins the texts of NextButton2 and
                    ' PreviousButton. At other levels it comes from Labels(4).
                    If AppUtilities.LevelIndex = 2 Then file_save_dialog.FileName = NextButton2.Text & EnvironmentProbe.dgh(-354029368) & PreviousButton.Text & EnvironmentProbe.dgh(-354084436) Else file_save_dialog.FileName = AppUtilities.Labels(4) & EnvironmentProbe.dgh(-354084425)
                    file_save_dialog.Filter = EnvironmentProbe.dgh(-354084530)
                    file_save_dialog.Title = EnvironmentProbe.dgh(-354084517)
                    file_save_dialog.InitialDirectory = AppUtilities.DataFolderPath
                    ' Or evaluates both tests. A cancelled dialog or an empty name exits before
                    ' the wait cursor is set and before any query runs.
                    If file_save_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Or file_save_dialog.FileName = String.Empty Then Exit Sub
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' CommandText is shared state in AppUtilities, so it must be set right before
                    ' FillDataTable reads it. The level decides which query feeds the file.
                    If AppUtilities.LevelIndex = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354084494) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354084732)
                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' With zero rows the loop runs 0 To -1 with no passes, so the file holds only
                    ' the header line.
                    Dim tot_hubs As Long = dt.Rows.Count()
                    Try
                        ' The writer opens in append mode, so deleting the old file first is what
                        ' makes the result a fresh file instead of new lines after old content.
                        AppUtilities.DeleteFileIfExists(file_save_dialog.FileName)
                        Using output_file_sw As New System.IO.StreamWriter(file_save_dialog.FileName, True, System.Text.Encoding.UTF8)
                            Dim s As String = String.Empty
                            If AppUtilities.LevelIndex = 2 Then
                                ' The header has five fields to match the five columns written per
                                ' data row. The level selects which set of names is used.
                                s = EnvironmentProbe.dgh(-354053789) & separator & EnvironmentProbe.dgh(-354053769) & separator & EnvironmentProbe.dgh(-354084861) & separator & EnvironmentProbe.dgh(-354084842) & separator & EnvironmentProbe.dgh(-354084839)
                            Else
                                s = EnvironmentProbe.dgh(-354084818) & separator & EnvironmentProbe.dgh(-354059737) & separator & EnvironmentProbe.dgh(-354084815) & separator & EnvironmentProbe.dgh(-354083899) & separator & EnvironmentProbe.dgh(-354083895)
                            End If
                            output_file_sw.WriteLine(s)
                            s = String.Empty
                            For _rowIndex = 0 To tot_hubs - 1
                                ' Columns 0 and 1 are joined as they are, while columns 2 to 4 go
                                ' through Str. Str puts a leading space before non-negative
                                ' numbers and uses a dot as decimal point regardless of culture,
                                ' so 12.5 becomes " 12.5".
                                s = dt.Rows(_rowIndex)(0) + separator + dt.Rows(_rowIndex)(1) + separator + Str(dt.Rows(_rowIndex)(2)) + separator + Str(dt.Rows(_rowIndex)(3)) + separator + Str(dt.Rows(_rowIndex)(4))
                                output_file_sw.WriteLine(s)
                            Next
                            output_file_sw.Close()
                        End Using
                        ' The success message appears only after the Using block has finished. Any
                        ' failure in deleting, opening or writing skips it and shows the exception
                        ' text instead.
                        System.Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709))
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                    ' This line runs after both success and failure, so the wait cursor is
                    ' restored either way.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                ' This case uses DataGrid as a temporary carrier: the query result is bound,
                ' exported under the table name built above, then unbound.
                Case EnvironmentProbe.dgh(-354084389)
                    If AppUtilities.LevelIndex = 2 Then
                        table_name = NextButton2.Text & EnvironmentProbe.dgh(-354029368) & PreviousButton.Text & EnvironmentProbe.dgh(-354083876)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354084494)
                    Else
                        table_name = AppUtilities.Labels(4) & EnvironmentProbe.dgh(-354083872)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354084732)
                    End If
                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The binding is removed before Rows.Clear because DataGridView refuses to
                    ' clear the rows of a bound grid. The new table is bound only afterwards.
                    DataGrid.DataSource = Nothing : DataGrid.Rows.Clear() : DataGrid.DataSource = dt
                    AppUtilities.ExportGridToExcel(DataGrid, table_name)
                    ' Clearing after the export leaves DataGrid empty instead of still showing the
                    ' exported data.
                    DataGrid.DataSource = Nothing : DataGrid.Rows.Clear()
                ' These two exports write dgv as displayed, not a fresh query, and their labels
                ' come from the message table.
                Case AppUtilities.Messages(1733)
                    AppUtilities.ExportGridToExcel(dgv, EnvironmentProbe.dgh(-354083848))
                Case AppUtilities.Messages(1732)
                    AppUtilities.ExportGridToDelimited(dgv, EnvironmentProbe.dgh(-354052731))
                ' This label ends with the Str form of StateCodes(48), including Str's leading
                ' space, so the menu text must be built the same way. That makes it a different
                ' string from the plain Messages(1728) label below.
                Case AppUtilities.Messages(1728) & EnvironmentProbe.dgh(-354058392) & Str(AppUtilities.StateCodes(48))
                    file_save_dialog.FileName = EnvironmentProbe.dgh(-354083958)
                    file_save_dialog.Filter = EnvironmentProbe.dgh(-354084530)
                    file_save_dialog.Title = EnvironmentProbe.dgh(-354084517)
                    file_save_dialog.InitialDirectory = AppUtilities.DataFolderPath
                    If file_save_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Or file_save_dialog.FileName = String.Empty Then Exit Sub
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' The query embeds StateCodes(48) between two fixed parts, so this export
                    ' covers only the rows tied to that code.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354083932) & AppUtilities.StateCodes(48) & EnvironmentProbe.dgh(-354084130)
                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim tot_hubs As Long = dt.Rows.Count()
                    Try
                        AppUtilities.DeleteFileIfExists(file_save_dialog.FileName)
                        Using output_file_sw As New System.IO.StreamWriter(file_save_dialog.FileName, True, System.Text.Encoding.UTF8)
                            Dim OUT As String = String.Empty
                            OUT = EnvironmentProbe.dgh(-354084212) & separator & EnvironmentProbe.dgh(-354084208) & separator & EnvironmentProbe.dgh(-354084187)
                            output_file_sw.WriteLine(OUT)
                            OUT = String.Empty
                            For _rowIndex = 0 To tot_hubs - 1
                                ' Each line has three fields: the first two columns as they are,
                                ' and column 2 through Str, matching the three-field header.
                                OUT = dt.Rows(_rowIndex)(0) + separator + dt.Rows(_rowIndex)(1) + separator + Str(dt.Rows(_rowIndex)(2))
                                output_file_sw.WriteLine(OUT)
                            Next
                            output_file_sw.Close()
                        End Using
                        System.Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709))
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                ' Unlike the previous case, this one reads a grid-shaped table and flattens it
                ' into one line per cell.
                Case AppUtilities.Messages(1728)
                    file_save_dialog.FileName = EnvironmentProbe.dgh(-354083958)
                    file_save_dialog.Filter = EnvironmentProbe.dgh(-354084530)
                    file_save_dialog.Title = EnvironmentProbe.dgh(-354084517)
                    file_save_dialog.InitialDirectory = AppUtilities.DataFolderPath
                    If file_save_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Or file_save_dialog.FileName = String.Empty Then Exit Sub
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354084177)
                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim tot_hubs As Long = dt.Rows.Count()
                    Try
                        AppUtilities.DeleteFileIfExists(file_save_dialog.FileName)
                        Using output_file_sw As New System.IO.StreamWriter(file_save_dialog.FileName, True, System.Text.Encoding.UTF8)
                            Dim OUT As String = String.Empty
                            OUT = EnvironmentProbe.dgh(-354084212) & separator & EnvironmentProbe.dgh(-354084208) & separator & EnvironmentProbe.dgh(-354084187)
                            output_file_sw.WriteLine(OUT)
                            OUT = String.Empty
                            For _rowIndex = 0 To tot_hubs - 1
                                ' Columns 1 up to the row count minus one are read, with column 0
                                ' holding the row label. With 4 rows, columns 1 to 3 are read, so
                                ' the table needs at least as many columns as rows.
                                For _columnIndex = 1 To tot_hubs - 1
                                    ' Null cells are skipped before the comparison, and only
                                    ' values above zero produce a line, so zero and negative
                                    ' entries are left out of the list.
                                    If IsDBNull(dt.Rows(_rowIndex)(_columnIndex)) = False Then
                                        If dt.Rows(_rowIndex)(_columnIndex) > 0 Then
                                            ' Each line is row label, column name and value. A row
                                            ' "a" holding 2.5 under column "b" gives a, b and "
                                            ' 2.5", joined by the separator.
                                            OUT = dt.Rows(_rowIndex)(0) + separator + dt.Columns(_columnIndex).ColumnName.ToString + separator + Str(dt.Rows(_rowIndex)(_columnIndex))
                                            output_file_sw.WriteLine(OUT)
                                        End If
                                    End If
                                Next
                            Next
                            output_file_sw.Close()
                        End Using
                        System.Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709))
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                ' At levels other than 4, the pairs come from weight matrices computed in memory,
                ' after a confirmation. At level 4 they come from a query that is flattened like
                ' the previous case.
                Case AppUtilities.Messages(1729)
                    If AppUtilities.LevelIndex <> 4 Then
                        Dim s1 As String = AppUtilities.Messages(1555)
                        Dim s2 As String = AppUtilities.Messages(1556)
                        Dim s3 As String = AppUtilities.Messages(1557)
                        ' The prompt joins three upper-cased messages and a fourth. Answering No
                        ' exits before the file dialog is shown.
                        Dim answer As Integer = MsgBox(UCase(s1) & EnvironmentProbe.dgh(-354037057) & UCase(s2) & EnvironmentProbe.dgh(-354037057) & UCase(s3) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1190), MsgBoxStyle.YesNo, EnvironmentProbe.dgh(-354033533))
                        If answer = MsgBoxResult.No Then Exit Sub
                        ' B holds 5001 by 5001 Doubles, about 200 MB. This allocation sits outside
                        ' the Try, while the ReDim inside it allocates the same size again.
                        Dim B(5000, 5000) As Double
                        ' The suggested name includes the SortBox text in upper case, the same key
                        ' passed to LoadWeightMatrix.
                        file_save_dialog.FileName = EnvironmentProbe.dgh(-354084234) & UCase(SortBox.Text) & EnvironmentProbe.dgh(-354084349)
                        file_save_dialog.Filter = EnvironmentProbe.dgh(-354084530)
                        file_save_dialog.Title = EnvironmentProbe.dgh(-354084517)
                        file_save_dialog.InitialDirectory = AppUtilities.DataFolderPath
                        If file_save_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Or file_save_dialog.FileName = String.Empty Then Exit Sub
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        Try
                            AppUtilities.DeleteFileIfExists(file_save_dialog.FileName)
                            Using output_file_sw As New System.IO.StreamWriter(file_save_dialog.FileName, True, System.Text.Encoding.UTF8)
                                Dim OUT As String = String.Empty
                                OUT = EnvironmentProbe.dgh(-354084212) & separator & EnvironmentProbe.dgh(-354084208) & separator & EnvironmentProbe.dgh(-354084329)
                                output_file_sw.WriteLine(OUT)
                                OUT = String.Empty
                                Dim IN_() As String
                                Dim TOT As Integer
                                ReDim B(5000, 5000)
                                ' With ColumnCount 1 the weights go straight into the 5001-square
                                ' B. Otherwise they go into A, sized to the row count, and
                                ' ComputeScoreMatrix derives BB from them.
                                If AppUtilities.ColumnCount = 1 Then
                                    ' factor and rawMatrix are not assigned in this method before
                                    ' this call, so they hold 0 and Nothing when it starts.
                                    Statistics.LoadWeightMatrix(UCase(SortBox.Text), factor, rawMatrix, B)
                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354084320)
                                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    TOT = dt.Rows.Count
                                    ' IN_ has TOT+1 slots and slot 0 is never filled, so names sit
                                    ' at 1 to TOT, the indices the matrix loops use. With 3 rows,
                                    ' names land in IN_(1) to IN_(3).
                                    ReDim IN_(TOT)
                                    For _rowIndex = 0 To TOT - 1
                                        IN_(_rowIndex + 1) = dt.Rows(_rowIndex)(0)
                                    Next
                                    ' Only indices 1 to TOT of B are read, so matrix entries must
                                    ' be 1-based and in query row order. Anything past TOT is
                                    ' ignored.
                                    For _rowIndex = 1 To TOT
                                        OUT = String.Empty
                                        For _columnIndex = 1 To TOT
                                            ' Every ordered pair is checked, so (1,2) and (2,1)
                                            ' each get their own line when both are positive.
                                            If B(_rowIndex, _columnIndex) > 0 Then
                                                ' The value is formatted with a fixed pattern
                                                ' instead of Str, so these lines do not get Str's
                                                ' leading space.
                                                OUT = IN_(_rowIndex) & separator & IN_(_columnIndex) & separator & Format(B(_rowIndex, _columnIndex), EnvironmentProbe.dgh(-354025613))
                                                output_file_sw.WriteLine(OUT)
                                            End If
                                        Next
                                    Next
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354084320)
                                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    TOT = dt.Rows.Count
                                    ReDim IN_(TOT)
                                    For _rowIndex = 1 To TOT
                                        IN_(_rowIndex) = dt.Rows(_rowIndex - 1)(0)
                                    Next
                                    ' A and BB are sized from the query count plus one, so indices
                                    ' 1 to TOT fit before the matrix is loaded.
                                    Dim A(TOT, TOT) As Double
                                    Dim BB(TOT, TOT) As Double
                                    Statistics.LoadWeightMatrix(UCase(SortBox.Text), factor, rawMatrix, A)
                                    ' The same factor and rawMatrix that LoadWeightMatrix received
                                    ' are passed on here, and BB is what gets written below.
                                    Statistics.ComputeScoreMatrix(factor, rawMatrix, A, BB, resultMatrix)
                                    For _rowIndex = 1 To TOT
                                        OUT = String.Empty
                                        For _columnIndex = 1 To TOT
                                            If BB(_rowIndex, _columnIndex) > 0 Then
                                                OUT = IN_(_rowIndex) & separator & IN_(_columnIndex) & separator & Format(BB(_rowIndex, _columnIndex), EnvironmentProbe.dgh(-354025613))
                                                output_file_sw.WriteLine(OUT)
                                            End If
                                        Next
                                    Next
                                End If
                            End Using
                            ' This case has no explicit Close. End Using disposes the writer,
                            ' which flushes the file before the message appears.
                            System.Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709))
                        Catch ex As Exception
                            System.Windows.Forms.MessageBox.Show(ex.Message)
                        End Try
                    Else
                        ' Level 4 uses its own file name, query and third header field, but
                        ' otherwise repeats the grid flattening of the Messages(1728) case.
                        file_save_dialog.FileName = EnvironmentProbe.dgh(-354083448)
                        file_save_dialog.Filter = EnvironmentProbe.dgh(-354084530)
                        file_save_dialog.Title = EnvironmentProbe.dgh(-354084517)
                        file_save_dialog.InitialDirectory = AppUtilities.DataFolderPath
                        If file_save_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Or file_save_dialog.FileName = String.Empty Then Exit Sub
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354083417)
                        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim tot_hubs As Long = dt.Rows.Count()
                        Try
                            AppUtilities.DeleteFileIfExists(file_save_dialog.FileName)
                            Using output_file_sw As New System.IO.StreamWriter(file_save_dialog.FileName, True, System.Text.Encoding.UTF8)
                                Dim OUT As String = String.Empty
                                OUT = EnvironmentProbe.dgh(-354084212) & separator & EnvironmentProbe.dgh(-354084208) & separator & EnvironmentProbe.dgh(-354083488)
                                output_file_sw.WriteLine(OUT)
                                OUT = String.Empty
                                For _rowIndex = 0 To tot_hubs - 1
                                    ' The bound is the same as in the earlier flattening: columns
                                    ' 1 to the row count minus one.
                                    For _columnIndex = 1 To tot_hubs - 1
                                        If IsDBNull(dt.Rows(_rowIndex)(_columnIndex)) = False Then
                                            If dt.Rows(_rowIndex)(_columnIndex) > 0 Then
                                                OUT = dt.Rows(_rowIndex)(0) + separator + dt.Columns(_columnIndex).ColumnName.ToString + separator + Str(dt.Rows(_rowIndex)(_columnIndex))
                                                output_file_sw.WriteLine(OUT)
                                            End If
                                        End If
                                    Next
                                Next
                                output_file_sw.Close()
                            End Using
                            System.Windows.Forms.MessageBox.Show(AppUtilities.Messages(1709))
                        Catch ex As Exception
                            System.Windows.Forms.MessageBox.Show(ex.Message)
                        End Try
                    End If
                    ' This restores the cursor for both branches of this case. The early exits on
                    ' No or a cancelled dialog return before it, but they also return before the
                    ' wait cursor is set.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Asks before removing the entry named in Labels(8), runs one command with that name embedded,
    ''' refreshes the chart and clears Labels(8). An empty Labels(8) returns at once, which also
    ''' stops a repeat call after a completed removal.
    ''' </summary>
    Private Sub ConfirmAndRemoveEntry()
        If AppUtilities.Labels(8) = String.Empty Then Exit Sub
        My.Forms.SimilarityForm().Hide()
        ' The upper-cased name sits between two message entries, so the prompt shows which entry
        ' is affected.
        Dim msg1 As String = AppUtilities.Messages(1356) & EnvironmentProbe.dgh(-354041185) & UCase(AppUtilities.Labels(8)) & EnvironmentProbe.dgh(-354083468) & AppUtilities.Messages(1357)
        Dim answer As Integer = MsgBox(msg1, MsgBoxStyle.YesNo, EnvironmentProbe.dgh(-354033533))
        ' Answering No returns with Labels(8) still set, so a later call asks again about the same
        ' entry.
        If answer = MsgBoxResult.No Then Exit Sub
        ' At level 1 the chart is rebuilt afterwards in one of its two forms. At other levels it
        ' is reloaded only when SecondaryChart is visible.
        If AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354083458) & AppUtilities.Labels(8) & EnvironmentProbe.dgh(-354061197)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If SecondaryChart.Visible = True Then BuildChart() Else BuildPolarPlot()
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354083603) & AppUtilities.Labels(8) & EnvironmentProbe.dgh(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' In a single-line If, every statement after Then belongs to it, so IsDiagnosticMode
            ' is set only when SecondaryChart is visible, and before LoadChartData2 runs.
            If SecondaryChart.Visible = True Then AppUtilities.IsDiagnosticMode = True : LoadChartData2()
        End If
        AppUtilities.Labels(8) = String.Empty
    End Sub

    ''' <summary>
    ''' Follows the same flow as ConfirmAndRemoveEntry, with a shorter prompt and other commands.
    ''' The non-level-1 reload leaves IsDiagnosticMode unchanged.
    ''' </summary>
    Private Sub ConfirmAndRemoveRecord()
        If AppUtilities.Labels(8) = String.Empty Then Exit Sub
        My.Forms.SimilarityForm().Hide()
        Dim msg1 As String = AppUtilities.Messages(1456) & EnvironmentProbe.dgh(-354041185) & UCase(AppUtilities.Labels(8)) & EnvironmentProbe.dgh(-354083468)
        Dim answer As Integer = MsgBox(msg1, MsgBoxStyle.YesNo, EnvironmentProbe.dgh(-354033533))
        If answer = MsgBoxResult.No Then Exit Sub
        If AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354083771) & AppUtilities.Labels(8) & EnvironmentProbe.dgh(-354061197)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If SecondaryChart.Visible = True Then BuildChart() Else BuildPolarPlot()
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354083797) & AppUtilities.Labels(8) & EnvironmentProbe.dgh(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If SecondaryChart.Visible = True Then LoadChartData2()
        End If
        AppUtilities.Labels(8) = String.Empty
    End Sub

End Class
