' Exports data shown on the form to worksheet files, and in one case to a plain text file. The
' branch is chosen from AppUtilities.Labels(12), the selected tab of tb_contextualizz and several
' shared AppUtilities counters. Most branches read a grid's DataSource as a DataTable, ask for a
' path with a SaveFileDialog that starts in AppUtilities.DataFolderPath, pass the table to
' AppUtilities.WriteWorksheetFile and use its Boolean result to pick the success or failure
' message. Branches with two tables show two dialogs one after the other, and cancelling the first
' does not stop the second. Some cases hand off to SaveSummary, ExportData or
' AppUtilities.ExportGridToExcel, and one builds its rows from database queries run through
' AppUtilities.CommandText.
Imports System.IO

Partial Public NotInheritable Class ExportForm
    Inherits Form

    ''' <summary>
    ''' Click handler that dispatches in three stages: first an exact match of Labels(12) against
    ''' one string, then a second string combined with LevelIndex = 4, and otherwise a Select Case
    ''' on Labels(12). The string tested with LevelIndex at the ElseIf is also a Case label further
    ''' down, so that Case runs only when LevelIndex is not 4. The Select has no Case Else, so any
    ''' other Labels(12) value makes the click do nothing.
    ''' </summary>
    Private Sub OnExportRequested(sender As Object, e As EventArgs) Handles ExportButton.Click

        ' Used only in the text export loop, where it is reset to 0 for each row and set to 1 when
        ' that row's first column differs from the previous row's.
        Dim amax As Int16

        ' ************************************************************************
        If AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354115373) Then

            ' Tab index 1 exports a single table from DataGridView1; any other tab index falls
            ' through to the RedValue test below.
            If tb_contextualizz.SelectedIndex = 1 Then
                ' TryCast yields Nothing when the DataSource is not a DataTable, and that Nothing
                ' is passed on to WriteWorksheetFile unchanged; the New DataTable on the same line
                ' is replaced at once.
                Dim DT0 As New DataTable : DT0 = TryCast(DataGridView1.DataSource, DataTable)
                Dim saveDlg4 As New SaveFileDialog
                saveDlg4.Filter = EnvironmentProbe.GetString(-354069714)
                saveDlg4.Title = EnvironmentProbe.GetString(-354069819)
                ' The suggested name is DomainName followed by a fixed suffix; the user can still
                ' edit it in the dialog.
                saveDlg4.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520226)
                saveDlg4.InitialDirectory = AppUtilities.DataFolderPath

                ' The export runs only when the user confirms with a non-empty name; cancelling
                ' skips it silently, with no message box.
                If saveDlg4.ShowDialog() = DialogResult.OK And saveDlg4.FileName <> String.Empty Then

                    Cursor.Current = Cursors.WaitCursor

                    ' The fourth argument is the same text shown in the failure message below, so
                    ' WriteWorksheetFile gets the failure wording while the handler decides which
                    ' box to show from the returned Boolean.
                    If AppUtilities.WriteWorksheetFile(saveDlg4.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                        MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                    Else
                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                    End If

                    Cursor.Current = Cursors.Default
                End If


            Else
                ' With RedValue = 1 only DataGridView6 is exported, after its columns are renamed;
                ' any other value exports both DataGridView6 and DataGridView7 without renaming.
                If AppUtilities.RedValue = 1 Then
                    Dim DT0 As New DataTable : DT0 = TryCast(DataGridView6.DataSource, DataTable)

                    ' The cast returns the grid's own table, so these renames change the bound
                    ' table's column names and stay in place after the export. The table needs at
                    ' least five columns, otherwise indexing Columns(4) throws.
                    DT0.Columns(0).ColumnName = EnvironmentProbe.GetString(-353520208)
                    DT0.Columns(1).ColumnName = EnvironmentProbe.GetString(-353520305)
                    DT0.Columns(2).ColumnName = EnvironmentProbe.GetString(-353520292)
                    DT0.Columns(3).ColumnName = EnvironmentProbe.GetString(-353520287)
                    DT0.Columns(4).ColumnName = EnvironmentProbe.GetString(-354152279)

                    Dim saveDlg0 As New SaveFileDialog
                    saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                    saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                    saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520268)
                    saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                    If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                        Cursor.Current = Cursors.WaitCursor
                        If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                            MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                        End If

                        Cursor.Current = Cursors.Default
                    End If

                Else
                    ' The two tables are saved to separate files whose suggested names share
                    ' DomainName, a fixed part and the text of lb_doc_semplici_txt, and differ
                    ' only in the final suffix.
                    Dim DT0 As New DataTable : DT0 = TryCast(DataGridView6.DataSource, DataTable)
                    Dim DT1 As New DataTable : DT1 = TryCast(DataGridView7.DataSource, DataTable)

                    Dim saveDlg0 As New SaveFileDialog
                    saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                    saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                    saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520373) & lb_doc_semplici_txt.Text & EnvironmentProbe.GetString(-353520357)
                    saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                    If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                        Cursor.Current = Cursors.WaitCursor
                        If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                            MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                        End If


                        Cursor.Current = Cursors.Default
                    End If

                    ' The second dialog opens whether the first one was confirmed, cancelled or
                    ' failed.
                    Dim saveDlg1 As New SaveFileDialog
                    saveDlg1.Filter = EnvironmentProbe.GetString(-354069714)
                    saveDlg1.Title = EnvironmentProbe.GetString(-354069819)
                    saveDlg1.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520373) & lb_doc_semplici_txt.Text & EnvironmentProbe.GetString(-353520344)
                    saveDlg1.InitialDirectory = AppUtilities.DataFolderPath
                    If saveDlg1.ShowDialog() = DialogResult.OK And saveDlg1.FileName <> String.Empty Then
                        Cursor.Current = Cursors.WaitCursor
                        If AppUtilities.WriteWorksheetFile(saveDlg1.FileName, DT1, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                            MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                        End If


                        Cursor.Current = Cursors.Default
                    End If

                End If
            End If


            ' *************************************************************
        ElseIf AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354041685) And AppUtilities.LevelIndex = 4 Then
            ' With LevelIndex 4 the tables from dgv_cont_xls_semplice and dgv_cont_lemmi are
            ' exported to two files, using a dialog title different from the other branches.
            Dim DT0 As New DataTable : DT0 = TryCast(dgv_cont_xls_semplice.DataSource, DataTable)
            Dim DT1 As New DataTable : DT1 = TryCast(dgv_cont_lemmi.DataSource, DataTable)

            Dim saveDlg As New SaveFileDialog
            saveDlg.Filter = EnvironmentProbe.GetString(-354069714)
            saveDlg.Title = EnvironmentProbe.GetString(-353520327)
            saveDlg.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520432)
            saveDlg.InitialDirectory = AppUtilities.DataFolderPath

            If saveDlg.ShowDialog() = DialogResult.OK And saveDlg.FileName <> String.Empty Then
                Cursor.Current = Cursors.WaitCursor
                If AppUtilities.WriteWorksheetFile(saveDlg.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then

                    MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                End If

                Cursor.Current = Cursors.Default
            End If

            ' Shown after the first export whatever its outcome, so the user can save either table
            ' alone.
            Dim saveDlg2 As New SaveFileDialog
            saveDlg2.Filter = EnvironmentProbe.GetString(-354069714)
            saveDlg2.Title = EnvironmentProbe.GetString(-353520327)
            saveDlg2.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520414)
            saveDlg2.InitialDirectory = AppUtilities.DataFolderPath

            If saveDlg2.ShowDialog() = DialogResult.OK And saveDlg2.FileName <> String.Empty Then
                Cursor.Current = Cursors.WaitCursor
                If AppUtilities.WriteWorksheetFile(saveDlg2.FileName, DT1, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then

                    MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                End If

                Cursor.Current = Cursors.Default
            End If

            ' *************************************************************
        Else

            ' Each Case compares Labels(12) with a fixed string; the first match runs, and
            ' SaveSummary and ExportData do their own saving.
            Select Case AppUtilities.Labels(12)
                Case EnvironmentProbe.GetString(-354082941)
                    SaveSummary()

                Case EnvironmentProbe.GetString(-354080545)
                    ' Tab 0 exports one table from dgv_cont_tabellare; any other tab index exports
                    ' dgv_contextualizz and dgv_cont_sintetica to two files.
                    If tb_contextualizz.SelectedIndex = 0 Then

                        Dim DT0 As New DataTable : DT0 = TryCast(dgv_cont_tabellare.DataSource, DataTable)
                        Dim saveDlg As New SaveFileDialog
                        saveDlg.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg.Title = EnvironmentProbe.GetString(-354069819)
                        saveDlg.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520388)
                        saveDlg.InitialDirectory = AppUtilities.DataFolderPath

                        If saveDlg.ShowDialog() = DialogResult.OK And saveDlg.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor

                            If AppUtilities.WriteWorksheetFile(saveDlg.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If

                            Cursor.Current = Cursors.Default
                        End If

                    Else

                        ' No columns are renamed in this branch, so the files use the column names
                        ' the tables already have.
                        Dim DT0 As New DataTable : DT0 = TryCast(dgv_contextualizz.DataSource, DataTable)
                        Dim DT1 As New DataTable : DT1 = TryCast(dgv_cont_sintetica.DataSource, DataTable)

                        Dim saveDlg0 As New SaveFileDialog
                        saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                        saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520493)
                        saveDlg0.InitialDirectory = AppUtilities.DataFolderPath

                        If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If

                            Cursor.Current = Cursors.Default
                        End If

                        ' The second file's suggested name differs from the first only in its
                        ' fixed suffix.
                        Dim saveDlg1 As New SaveFileDialog
                        saveDlg1.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg1.Title = EnvironmentProbe.GetString(-354069819)
                        saveDlg1.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353520471)
                        saveDlg1.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDlg1.ShowDialog() = DialogResult.OK And saveDlg1.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor

                            If AppUtilities.WriteWorksheetFile(saveDlg1.FileName, DT1, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If

                            Cursor.Current = Cursors.Default
                        End If

                    End If

                Case EnvironmentProbe.GetString(-354082927)
                    ExportData()

                Case EnvironmentProbe.GetString(-354346553)

                    ' Holds the file names built for the tab-dependent exports below; it is
                    ' reassigned in each tab branch before use.
                    Dim num_characters As String = Nothing

                    ' The exports run only when tab 0's caption matches message 1479 in upper
                    ' case, or tab 1's caption matches message 807. The upper-casing applies to
                    ' the message side only, so a caption in mixed case fails the first test.
                    If tb_contextualizz.TabPages(0).Text = UCase(AppUtilities.Messages(1479)) _
                        Or tb_contextualizz.TabPages(1).Text = AppUtilities.Messages(807) Then
                        dgv_cont_tabellare.Refresh()
                        With dgv_cont_tabellare

                            ' Three separate If blocks follow, one per tab index 0, 1 and 2; at
                            ' most one of them runs for a given selection.
                            If tb_contextualizz.SelectedIndex = 0 Then
                                Dim DT As New DataTable : DT = TryCast(dgv_cont_tabellare.DataSource, DataTable)
                                ' Six columns are renamed on the bound table. The names for
                                ' positions 1 to 5 are the same strings the RedValue branch gives
                                ' to positions 0 to 4, with one extra name in front, so the table
                                ' needs at least six columns.
                                DT.Columns(0).ColumnName = EnvironmentProbe.GetString(-354341065)
                                DT.Columns(1).ColumnName = EnvironmentProbe.GetString(-353520208)
                                DT.Columns(2).ColumnName = EnvironmentProbe.GetString(-353520305)
                                DT.Columns(3).ColumnName = EnvironmentProbe.GetString(-353520292)
                                DT.Columns(4).ColumnName = EnvironmentProbe.GetString(-353520287)
                                DT.Columns(5).ColumnName = EnvironmentProbe.GetString(-354152279)

                                Dim saveDlg4 As New SaveFileDialog
                                saveDlg4.Filter = EnvironmentProbe.GetString(-354069714)
                                saveDlg4.Title = EnvironmentProbe.GetString(-354069819)
                                ' Unlike most branches, this suggested name has no DomainName
                                ' prefix: it is two fixed parts, the trimmed label text and a
                                ' fixed ending.
                                num_characters = EnvironmentProbe.GetString(-353520569)
                                num_characters &= EnvironmentProbe.GetString(-353520554) & Trim(lb_doc_semplici_txt.Text) & EnvironmentProbe.GetString(-354083876)
                                saveDlg4.FileName = num_characters
                                saveDlg4.InitialDirectory = AppUtilities.DataFolderPath
                                If saveDlg4.ShowDialog() = DialogResult.OK And saveDlg4.FileName <> String.Empty Then
                                    Cursor.Current = Cursors.WaitCursor

                                    If AppUtilities.WriteWorksheetFile(saveDlg4.FileName, DT, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                        MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                                    Else
                                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                                    End If

                                    Cursor.Current = Cursors.Default
                                End If

                                ' After the worksheet step, whether saved or cancelled, a Yes/No
                                ' question is asked when IsDirty is False; only Yes leads to the
                                ' text export.
                                If AppUtilities.IsDirty = False Then
                                    Dim numMAX As Integer = MsgBox(AppUtilities.Messages(1196) _
                                                            & EnvironmentProbe.GetString(-353520551) _
                                                            & Trim(lb_doc_semplici_txt.Text) & EnvironmentProbe.GetString(-354033111),
                                                            MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing)
                                    If numMAX = MsgBoxResult.Yes Then

                                        Dim saveDlg0 As New SaveFileDialog
                                        ' CDbl throws if the label text is not numeric. Str puts a
                                        ' leading space before non-negative numbers, which Trim
                                        ' removes, so a label of "12.50" gives CDbl 12.5, Str "
                                        ' 12.5" and finally "12.5" in the name.
                                        saveDlg0.FileName = EnvironmentProbe.GetString(-353520535) & Trim(Str(CDbl(lb_doc_semplici_txt.Text))) & EnvironmentProbe.GetString(-353943775)
                                        saveDlg0.Filter = EnvironmentProbe.GetString(-354046428)
                                        saveDlg0.Title = EnvironmentProbe.GetString(-354046415)
                                        saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                                        ' Cancelling here leaves the whole handler, which is
                                        ' harmless because the tab 1 and tab 2 blocks cannot apply
                                        ' while tab 0 is selected.
                                        If saveDlg0.ShowDialog() <> DialogResult.OK Or saveDlg0.FileName = String.Empty Then Exit Sub
                                        Cursor.Current = Cursors.WaitCursor
                                        Dim fileName01 = saveDlg0.FileName
                                        ' The writer below opens in append mode, so an existing
                                        ' file is removed first; without this, new lines would be
                                        ' appended after the old content.
                                        Call AppUtilities.DeleteFileIfExists(fileName01)

                                        ' The Finally block disposes the writer, flushing and
                                        ' closing the file even if a query or row conversion
                                        ' throws, while the exception still leaves the handler.
                                        Dim objWriter As StreamWriter = New StreamWriter(saveDlg0.FileName, True)
                                        Try
                                            Dim con_doc As String, ctx As String, occorr As Integer, chiave As Integer, precedente As Integer

                                            con_doc = Trim(lb_doc_semplici_txt.Text)
                                            ' The query text joins fixed parts, HeaderText twice
                                            ' and the trimmed label; the result rows supply the
                                            ' group key in column 0, a value in column 1 and the
                                            ' text in column 3.
                                            AppUtilities.CommandText = EnvironmentProbe.GetString(-353520519) & AppUtilities.HeaderText & EnvironmentProbe.GetString(-353520590) _
                                                    & AppUtilities.HeaderText & EnvironmentProbe.GetString(-353519801) _
                                                    & con_doc & EnvironmentProbe.GetString(-353519797)
                                            Dim DataTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                            ' precedente starts at 2, so a first row whose column
                                            ' 0 is 2 gets no header block. For column 0 values 2,
                                            ' 2, 5, 5, 3 the loop sets amax to 0, 0, 1, 0, 1.
                                            precedente = 2

                                            For _rowIndex = 0 To DataTable.Rows.Count - 1
                                                ' Columns 0 and 1 are converted implicitly to
                                                ' Integer, so a DBNull or non-numeric value in
                                                ' either throws and ends the export.
                                                occorr = DataTable.Rows(_rowIndex)(0)
                                                amax = 0
                                                If occorr <> precedente Then
                                                    amax = 1
                                                End If
                                                chiave = DataTable.Rows(_rowIndex)(1)

                                                ' ***
                                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354110229) & CStr(occorr)
                                                ' Runs for every row, with a query built from the
                                                ' row's column 0 value; its rows supply the text of
                                                ' the header block below.
                                                Dim DataTable2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                                Dim rowCount2 As Integer = DataTable2.Rows.Count

                                                ' ***
                                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354108881)
                                                ' Reset before the call, so the value read next
                                                ' comes from this call or stays at the reset value
                                                ' instead of one left by an earlier query.
                                                AppUtilities.FileSizeBytes = Nothing
                                                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                                ' The scalar query text does not depend on the row,
                                                ' so the same count is fetched on each iteration.
                                                Dim num_docuz As Integer = AppUtilities.FileSizeBytes

                                                ' ***
                                                ctx = Nothing

                                                ' A header block is built only on a group change and
                                                ' only when the count is greater than 1. It is one
                                                ' fixed opening plus, for each DataTable2 row, the
                                                ' trimmed value of the column named by a fixed
                                                ' string, wrapped in two fixed strings.
                                                If amax = 1 Then
                                                    If num_docuz > 1 Then
                                                        ctx = EnvironmentProbe.GetString(-353919554)
                                                        For _pointIndex = 0 To rowCount2 - 1
                                                            ctx = ctx & EnvironmentProbe.GetString(-353922969) & Trim(DataTable2.Rows(_pointIndex)(EnvironmentProbe.GetString(-354079288))) & EnvironmentProbe.GetString(-354032587)
                                                        Next
                                                    End If
                                                End If

                                                ' Comparing Nothing with String.Empty treats it as
                                                ' an empty string, so when ctx was never built no
                                                ' header line is written.
                                                If ctx > String.Empty Then objWriter.WriteLine(ctx)
                                                ' _currentLine is a field declared elsewhere in the
                                                ' class; the row's column 3 value goes through
                                                ' CleanText, is written, and is followed by a blank
                                                ' line that separates entries.
                                                _currentLine = DataTable.Rows(_rowIndex)(3)
                                                Call AppUtilities.CleanText(_currentLine)
                                                objWriter.WriteLine(_currentLine)
                                                objWriter.WriteLine(String.Empty)
                                                ' Updated after writing, so the next row's group
                                                ' test compares against this row.
                                                precedente = occorr
                                            Next

                                            ' Reached only when every row was written; an
                                            ' exception skips this message and leaves the handler.
                                            MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                                        Finally
                                            objWriter.Dispose()
                                        End Try
                                        Cursor.Current = Cursors.Default

                                    End If

                                End If

                            End If

                            ' ************
                            If tb_contextualizz.SelectedIndex = 1 Then
                                ' Tab 1 renames six columns of dgv_contextualizz's table, so that
                                ' table needs at least six columns; its suggested name is only a
                                ' fixed string, without the label or domain.
                                num_characters = EnvironmentProbe.GetString(-353519871)
                                Dim DT As New DataTable : DT = TryCast(dgv_contextualizz.DataSource, DataTable)

                                DT.Columns(0).ColumnName = EnvironmentProbe.GetString(-353519841)
                                DT.Columns(1).ColumnName = EnvironmentProbe.GetString(-354083488)
                                DT.Columns(2).ColumnName = EnvironmentProbe.GetString(-353519825)
                                DT.Columns(3).ColumnName = EnvironmentProbe.GetString(-354033304)
                                DT.Columns(4).ColumnName = EnvironmentProbe.GetString(-353519823)
                                DT.Columns(5).ColumnName = EnvironmentProbe.GetString(-353519930)

                                Dim saveDlg0 As New SaveFileDialog
                                saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                                saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                                num_characters = EnvironmentProbe.GetString(-353519871)
                                saveDlg0.FileName = num_characters
                                saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                                If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                                    Cursor.Current = Cursors.WaitCursor

                                    If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                        MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                                    Else
                                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                                    End If

                                    Cursor.Current = Cursors.Default
                                End If


                            End If

                            ' ***************************************         
                            If tb_contextualizz.SelectedIndex = 2 Then
                                ' Tab 2 builds its name from fixed parts and the trimmed
                                ' AppUtilities.TabIndex, and passes the grid itself to
                                ' ExportGridToExcel, which shows no dialog here.
                                num_characters = EnvironmentProbe.GetString(-353519926)
                                num_characters &= EnvironmentProbe.GetString(-353519911) & Trim(Str(AppUtilities.TabIndex)) & EnvironmentProbe.GetString(-354083876)
                                AppUtilities.ExportGridToExcel(dgv_cont_xls_semplice, num_characters)

                            End If

                        End With

                    End If

                Case EnvironmentProbe.GetString(-354058697)
                    ' Like tab 2 above, this hands dgv_cont_tabellare to ExportGridToExcel with a
                    ' name built from StateNames(5) between fixed strings.
                    Dim nomeFile As String = EnvironmentProbe.GetString(-354121708) & AppUtilities.StateNames(5) & EnvironmentProbe.GetString(-354083876)
                    AppUtilities.ExportGridToExcel(dgv_cont_tabellare, nomeFile)

                ' Reached only when LevelIndex is not 4, given the earlier ElseIf. DT0 and DT2
                ' come from two queries keyed by StateCounts(16), then DT2's rows are appended to
                ' DT0 below a separator, so a single file holds both result sets.
                Case EnvironmentProbe.GetString(-354041685)
                    Dim DT0 As New DataTable
                    Dim DT2 As New DataTable
                    ' x is a Short, so StateCounts(16) has to fit in -32768 to 32767 for the
                    ' assignment to succeed.
                    Dim x As Short
                    ' StateCounts(15) = 1 picks a query pair that inserts x three times through
                    ' LTrim(Str(x)); the other pair joins x with &. For x = 7 both give "7", since
                    ' LTrim removes the space Str adds.
                    If AppUtilities.StateCounts(15) = 1 Then
                        x = AppUtilities.StateCounts(16)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353519892) _
                            & LTrim(Str(x)) & EnvironmentProbe.GetString(-353519976) & LTrim(Str(x)) & EnvironmentProbe.GetString(-353520049) _
                            & LTrim(Str(x)) & EnvironmentProbe.GetString(-353520023)
                        DT0 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353520004) _
                            & LTrim(Str(x)) & EnvironmentProbe.GetString(-353519976) & LTrim(Str(x)) & EnvironmentProbe.GetString(-353520087) _
                            & LTrim(Str(x)) & EnvironmentProbe.GetString(-354384416)
                        DT2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Else
                        x = AppUtilities.StateCounts(16)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353519157) & x & EnvironmentProbe.GetString(-353519347)
                        DT0 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353519305) & x & EnvironmentProbe.GetString(-353519511)
                        DT2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    End If


                    ' *** crea nuova data table da far processare alla routine Excel
                    Dim rowA As DataRow = DT0.NewRow
                    ' A blank separator row: the two text columns get empty strings and column 2
                    ' gets 0, so DT0 needs at least three columns and column 2 must accept a
                    ' number.
                    rowA(0) = String.Empty : rowA(1) = String.Empty
                    rowA(2) = 0
                    DT0.Rows.Add(rowA)

                    ' A heading row of fixed strings placed between DT0's own rows and the DT2
                    ' rows. With 4 query rows in DT0 and 3 in DT2, the written table has 4 + 2 + 3
                    ' = 9 rows.
                    Dim rowA0 As DataRow = DT0.NewRow
                    rowA0(0) = EnvironmentProbe.GetString(-354341065)
                    rowA0(1) = EnvironmentProbe.GetString(-353519588)
                    rowA0(2) = 0
                    DT0.Rows.Add(rowA0)

                    ' Every row of DT2 is copied after the two added rows. With zero rows in DT2,
                    ' nothing is copied and DT0 ends with the two added rows.
                    For _rowIndex = 0 To DT2.Rows.Count - 1
                        Dim row As DataRow = DT0.NewRow
                        row(0) = DT2.Rows(_rowIndex)(0)
                        row(1) = DT2.Rows(_rowIndex)(1)
                        row(2) = DT2.Rows(_rowIndex)(2)
                        DT0.Rows.Add(row)
                    Next

                    ' The suggested name uses Str(x) without trimming, so for x = 7 it ends in "
                    ' 7", a space and the digit; it also has no DomainName prefix.
                    Dim saveDlg0 As New SaveFileDialog
                    saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                    saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                    If AppUtilities.StateCounts(15) = 1 Then
                        saveDlg0.FileName = EnvironmentProbe.GetString(-353519581) & Str(x)
                    Else
                        saveDlg0.FileName = EnvironmentProbe.GetString(-353519557) & Str(x)
                    End If
                    saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                    If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                        Cursor.Current = Cursors.WaitCursor
                        If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                            MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                        End If
                        Cursor.Current = Cursors.Default
                    End If

                ' StateCounts(15) = 1 exports DataGridView1 and then possibly DataGridView8; any
                ' other value exports DataGridView6 and DataGridView7.
                Case EnvironmentProbe.GetString(-353957923)
                    If AppUtilities.StateCounts(15) = 1 Then
                        Dim DT0 As New DataTable : DT0 = TryCast(DataGridView1.DataSource, DataTable)

                        Dim saveDlg0 As New SaveFileDialog
                        saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                        ' When StateNames(49) equals this fixed string the name ends with
                        ' Labels(3); otherwise it ends with Fields(1).
                        If AppUtilities.StateNames(49) = EnvironmentProbe.GetString(-353978182) Then
                            saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518639) & AppUtilities.Labels(3)
                        Else
                            saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518639) & AppUtilities.Fields(1)
                        End If
                        saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If
                            Cursor.Current = Cursors.Default
                        End If

                        ' With that same StateNames(49) value, Exit Select ends the Case after the
                        ' first file, so DataGridView8 is not exported.
                        If AppUtilities.StateNames(49) = EnvironmentProbe.GetString(-353978182) Then Exit Select

                        Dim DT1 As New DataTable : DT1 = TryCast(DataGridView8.DataSource, DataTable)

                        Dim saveDlg1 As New SaveFileDialog
                        saveDlg1.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg1.Title = EnvironmentProbe.GetString(-354069819)
                        ' Shares the middle string with the else-branch names at 498 and 517, and
                        ' differs from them only in the field appended.
                        saveDlg1.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518618) & AppUtilities.Fields(2)
                        saveDlg1.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDlg1.ShowDialog() = DialogResult.OK And saveDlg1.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WriteWorksheetFile(saveDlg1.FileName, DT1, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If
                            Cursor.Current = Cursors.Default
                        End If
                    Else
                        ' In this branch both tables are exported whatever StateNames(49) holds;
                        ' that value only changes the suggested names.
                        Dim DT0 As New DataTable : DT0 = TryCast(DataGridView6.DataSource, DataTable)
                        Dim DT1 As New DataTable : DT1 = TryCast(DataGridView7.DataSource, DataTable)

                        Dim saveDlg0 As New SaveFileDialog
                        saveDlg0.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg0.Title = EnvironmentProbe.GetString(-354069819)
                        ' With the StateNames(49) match the two files get distinct middle strings
                        ' and end with Labels(3). Otherwise both use one middle string and are
                        ' told apart only by Fields(1) and Fields(2).
                        If AppUtilities.StateNames(49) = EnvironmentProbe.GetString(-353978182) Then
                            saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518613) & AppUtilities.Labels(3)
                        Else
                            saveDlg0.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518618) & AppUtilities.Fields(1)
                        End If
                        saveDlg0.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDlg0.ShowDialog() = DialogResult.OK And saveDlg0.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WriteWorksheetFile(saveDlg0.FileName, DT0, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If
                            Cursor.Current = Cursors.Default
                        End If

                        ' Opened after the first dialog whatever its outcome, as in the other
                        ' two-file branches.
                        Dim saveDlg1 As New SaveFileDialog
                        saveDlg1.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDlg1.Title = EnvironmentProbe.GetString(-354069819)
                        If AppUtilities.StateNames(49) = EnvironmentProbe.GetString(-353978182) Then
                            saveDlg1.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518597) & AppUtilities.Labels(3)
                        Else
                            saveDlg1.FileName = AppUtilities.DomainName & EnvironmentProbe.GetString(-353518618) & AppUtilities.Fields(2)
                        End If
                        saveDlg1.InitialDirectory = AppUtilities.DataFolderPath
                        If saveDlg1.ShowDialog() = DialogResult.OK And saveDlg1.FileName <> String.Empty Then
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WriteWorksheetFile(saveDlg1.FileName, DT1, EnvironmentProbe.GetString(-354069972), AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966)) = True Then
                                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly, Nothing)
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966), MsgBoxStyle.OkOnly, Nothing)
                            End If
                            Cursor.Current = Cursors.Default
                        End If
                    End If

            End Select

        End If

    End Sub

End Class
