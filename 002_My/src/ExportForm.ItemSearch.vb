' Handles the value typed into ValueTextBox for several screens of ExportForm. It builds summary
' and footer text, fills the detail and results grids, runs a chain of update commands, writes a
' text report and reacts to clicks on result rows. AppUtilities.Labels(12) selects the mode that
' both the text-change handler and the cell-click handler branch on. Every query goes through the
' shared AppUtilities.CommandText, and scalar results come back through
' AppUtilities.FileSizeBytes, so each value is copied out before the next query reuses it.
' RunQuery runs its commands first and then calls BuildSummary, which reads the same typed value
' again.
Imports System.IO

Partial Public NotInheritable Class ExportForm
    Inherits Form
    '
    '
    '

    Private Sub BuildSummary()

        ' xnf stays 0 unless the probed table exists; the branches below test it to decide whether
        ' a name from that table (xxx) can be used in the text.
        Dim xnf As Short, xxx, xtn As String, a, b As Integer
        '
        If AppUtilities.StateNames(5) = EnvironmentProbe.dgh(-354347460) Then
            xtn = EnvironmentProbe.dgh(-354347481)
            ' Only TableExists decides xnf, so when the table is missing, xxx is never read from
            ' it.
            If AppUtilities.TableExists(xtn) = True Then
                xnf = 1
            End If

            If xnf = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354390717)
                Dim xtd2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                '
                For _rowIndex = 1 To If(Val(ValueTextBox.Text) > xtd2.Rows.Count, 0, Val(ValueTextBox.Text))
                    ' The loop stops at the row whose number was typed, so xxx ends up as column 1
                    ' of row Val(text) - 1. For example, "3" with 5 rows reads rows 0 to 2 and
                    ' keeps row 2. A value larger than the row count makes the upper bound 0, so
                    ' the loop is skipped and xxx stays unset.
                    xxx = xtd2.Rows(_rowIndex - 1).Item(1)
                Next
                '
                If ViewTabControl.SelectedIndex <> 2 Then
                    ' On tab 2 the data source is left as it was, because that tab later takes its
                    ' own footer and layout.
                    _dataSource = EnvironmentProbe.dgh(-353524896) & UCase(xxx) & EnvironmentProbe.dgh(-354096298)
                End If


            Else
                ' When the table is missing, this branch only acts if nothing has been set yet;
                ' tabs 0 and 1 do nothing here, and tab 3 gets a fixed footer.
                If _dataSource = "" Then

                    Select Case ViewTabControl.SelectedIndex
                        Case 0, 1
                        Case 3
                            _footerText = EnvironmentProbe.dgh(-354347481)
                    End Select
                End If
            End If
        Else
            xtn = EnvironmentProbe.dgh(-354131812)
            If AppUtilities.TableExists(xtn) = True Then
                xnf = 1
            End If
            If xnf = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388513)
                Dim xtd2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                '
                For _rowIndex = 1 To If(Val(ValueTextBox.Text) > xtd2.Rows.Count, 0, Val(ValueTextBox.Text))
                    xxx = xtd2.Rows(_rowIndex - 1).Item(1)
                Next
                '
                _dataSource = EnvironmentProbe.dgh(-353524896) & UCase(xxx) & EnvironmentProbe.dgh(-354096298)
            Else
                ' In this mode a missing table clears the data source, unlike the other mode,
                ' which keeps the previous value.
                _dataSource = String.Empty
            End If

        End If
        '
        If AppUtilities.StateNames(5) = EnvironmentProbe.dgh(-354347460) Then
            ' The command embeds FileIndex five times and the typed value once. Str puts a leading
            ' space before non-negative numbers, so Trim removes it. CDbl throws if the text is
            ' not numeric.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354390758) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-353524886) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354349024) & Trim(Str(CDbl(ValueTextBox.Text))) & EnvironmentProbe.dgh(-354076082)
            ' FileSizeBytes is zeroed before each call and copied into a or b straight after,
            ' because the next query reuses it.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            a = AppUtilities.FileSizeBytes
            '
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354341496)
            AppUtilities.FileSizeBytes = 0
            ' b is read after a here, while the other mode reads b first; the percentage below is
            ' a / b either way.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            b = AppUtilities.FileSizeBytes

        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354136050)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            b = AppUtilities.FileSizeBytes
            ' In this mode the numeric value is appended as CDbl(...) directly, not through
            ' Trim(Str(...)) as in the first mode.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354403851) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-353524974) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386313) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-353524957) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354349024) & CDbl(ValueTextBox.Text)

            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            a = AppUtilities.FileSizeBytes

        End If
        '
        If AppUtilities.StateNames(5) <> EnvironmentProbe.dgh(-354347460) Then
            If xnf = 1 Then
                ' The footer names the row picked from the table in upper case, and only when that
                ' table existed.
                _footerText = EnvironmentProbe.dgh(-354106222) & UCase(xxx) & EnvironmentProbe.dgh(-354041183)
                '
                _dataSource = EnvironmentProbe.dgh(-353524931) & Trim(Str(CDbl(Format(a / b * 100, EnvironmentProbe.dgh(-354028962))))) & EnvironmentProbe.dgh(-353525050) + Str(a) + EnvironmentProbe.dgh(-353525037) + Str(b) & EnvironmentProbe.dgh(-354033111)
            Else
                ' The percentage is a / b * 100 formatted, then turned back into a number and
                ' trimmed. For example, a = 30 and b = 120 gives 25. The raw counts a and b follow
                ' it.
                _dataSource = EnvironmentProbe.dgh(-353524931) & Trim(Str(CDbl(Format(a / b * 100, EnvironmentProbe.dgh(-354028962))))) & EnvironmentProbe.dgh(-353525050) + Str(a) + EnvironmentProbe.dgh(-353525037) + Str(b) & EnvironmentProbe.dgh(-354033111)
            End If
        Else
            ' The two modes build the same percentage text and differ only in the separator texts
            ' placed around a and b.
            If xnf = 1 Then
                _footerText = EnvironmentProbe.dgh(-354106222) & UCase(xxx) & EnvironmentProbe.dgh(-354041183)
                '
                _dataSource = EnvironmentProbe.dgh(-353524931) & Trim(Str(CDbl(Format(a / b * 100, EnvironmentProbe.dgh(-354028962))))) & EnvironmentProbe.dgh(-353525010) + Str(a) + EnvironmentProbe.dgh(-353525116) + Str(b) & EnvironmentProbe.dgh(-354033111)
            Else
                _dataSource = EnvironmentProbe.dgh(-353524931) & Trim(Str(CDbl(Format(a / b * 100, EnvironmentProbe.dgh(-354028962))))) & EnvironmentProbe.dgh(-353525010) + Str(a) + EnvironmentProbe.dgh(-353525116) + Str(b) & EnvironmentProbe.dgh(-354033111)
            End If
        End If
        '
        If ViewTabControl.SelectedIndex = 2 Then
            ' Tab 2 hides the summary view and shows the input box, and replaces any footer set
            ' above.
            _footerText = AppUtilities.Messages(1403) & EnvironmentProbe.dgh(-354188158) & UCase(AppUtilities.Messages(795))
            SummaryView.Visible = False
            ValueTextBox.Visible = True
        End If

        ' On tab 0 the labels and input box are moved to fixed positions, and the footer falls
        ' back to a message only when the table was missing.
        If ViewTabControl.SelectedIndex = 0 Then
            SummaryView.Visible = True
            If xnf <> 1 Then
                _footerText = UCase(AppUtilities.Messages(246))
            End If
            TitleLabel.Top = 10
            TitleLabel.Left = 1
            CaptionLabel.Top = 40
            CaptionLabel.Left = 1
            ValueTextBox.Top = 40
            ValueTextBox.Left = ValueTextBox.Left + ValueTextBox.Width + 10
        Else
            If ViewTabControl.SelectedIndex = 2 Then
                _footerText = UCase(AppUtilities.Messages(246))
            End If
        End If
        '
        ValueTextBox.ForeColor = Color.Blue
        ' Both controls are set to blue on every path, including after the error-free early
        ' branches.
        TitleLabel.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Stores the typed value in StateCounts(16) and reruns the view that matches the current mode
    ''' in Labels(12). Afterwards it always rebuilds the toolbar caption unless the unchanged-text
    ''' check exits early.
    ''' </summary>
    Private Sub OnSearchTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueTextBox.TextChanged
        Select Case AppUtilities.Labels(12)
            Case EnvironmentProbe.dgh(-354041685)
                AppUtilities.StateCounts(16) = Val(ValueTextBox.Text)
                RefreshView()
            Case EnvironmentProbe.dgh(-354115373)
                ' As in the other cases, Val reads non-numeric text as 0. CInt then rounds
                ' fractions to even, so 2.5 becomes 2.
                AppUtilities.StateCounts(16) = CInt(Val(ValueTextBox.Text))
                BuildDistributionReport()
            Case EnvironmentProbe.dgh(-354346553)
                AppUtilities.StateCounts(16) = Val(ValueTextBox.Text)
                LoadResultGrid()
            Case EnvironmentProbe.dgh(-354082927)
                ' The stored text in Labels(4) acts as a guard: if the text has not changed, the
                ' reload and the caption rebuild are skipped.
                If AppUtilities.Labels(4) = ValueTextBox.Text Then Exit Sub
                AppUtilities.Labels(4) = ValueTextBox.Text
                ' Tab 1 rebinds the initial data; any other tab merges and highlights rows
                ' instead.
                If ViewTabControl.SelectedIndex = 1 Then
                    BindInitialData()
                Else
                    MergeAndHighlightRows()
                End If
        End Select

        ' The caption rebuild runs after every mode, including when Labels(12) matches no case.
        ToolStripTextBox1.TextBox.Multiline = True
        ToolStripTextBox1.TextBox.Location = New Point(ToolStripTextBox1.TextBox.Location.X, 0)
        Dim sx As String = EnvironmentProbe.dgh(-354052731)
        Dim sx1 As String = ""
        ' sx1 is passed in empty, and the toolbar shows whatever it holds after BuildCaption
        ' returns, in upper case.
        BuildCaption(sx, sx1)
        ToolStripTextBox1.TextBox.Text = UCase(sx1)
    End Sub
    ''' <summary>
    ''' Loads the detail grid from one query and hides the other views. When TimestampBuffer(13) is
    ''' 3, it shows a message instead and loads nothing.
    ''' </summary>
    Private Sub LoadGridData()
        If AppUtilities.TimestampBuffer(13) = 3 Then
            DetailGrid.Visible = False
            ChartView.Visible = False
            MsgBox(EnvironmentProbe.dgh(-354347313))
        Else
            _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.dgh(-354188158) & AppUtilities.Messages(946)
            ValueTextBox.ForeColor = Color.Blue
            TitleLabel.ForeColor = Color.Blue
            ValueTextBox.Visible = False
            SummaryView.Visible = False
            Dim xtd, xtd2 As DataTable

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353525104)
            xtd = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Clone copies only the schema. Column 0's DataType can be changed only while the
            ' table has no rows, so it is retyped before the rows are imported and converted.
            xtd2 = xtd.Clone
            xtd2.Columns(0).DataType = GetType(String)
            For Each xtr As DataRow In xtd.Rows
                xtd2.ImportRow(xtr)
            Next
            '
            DetailGrid.Visible = False
            DetailGrid.DataSource = Nothing
            DetailGrid.Rows.Clear()
            ' The grid takes 97% of the tab control's width, so 1000 pixels gives 970.
            DetailGrid.Width = ViewTabControl.Width - ViewTabControl.Width * 3 / 100
            DetailGrid.DataSource = xtd2
            For _rowIndex = 0 To xtd2.Rows.Count - 1
                ' Column 0 is now a String, so + joins a suffix onto each value. Writing the cell
                ' updates the bound DataTable row.
                DetailGrid.Rows(_rowIndex).Cells(0).Value = xtd2.Rows(_rowIndex).Item(0) + EnvironmentProbe.dgh(-353525220)
            Next
            With DetailGrid
                .RowHeadersVisible = False
                ' The header setup expects the query to return at least six columns; Columns(5)
                ' throws otherwise.
                .Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-353519841)
                .Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-354083488)
                .Columns(2).HeaderCell.Value = AppUtilities.Messages(483)
                .Columns(3).HeaderCell.Value = AppUtilities.Messages(921)
                .Columns(4).HeaderCell.Value = EnvironmentProbe.dgh(-353519823)
                .Columns(5).HeaderCell.Value = EnvironmentProbe.dgh(-353519930)

                .RowHeadersVisible = True
            End With
            DetailGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DetailGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DetailGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DetailGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DetailGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DetailGrid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DetailGrid.Columns(1).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
            DetailGrid.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)

            DetailGrid.Visible = True
            ChartView.Visible = False
            ' The shown count is Rows.Count + 1, so 4 rows display as 5.
            _dataSource = UCase(AppUtilities.Messages(1480)) & EnvironmentProbe.dgh(-353525214) & Str(xtd2.Rows.Count + 1)
            ValueTextBox.Left = 1
        End If
    End Sub
    ''' <summary>
    ''' Runs only for non-empty input. It refreshes two tables, inserts rows for the typed value,
    ''' binds the results grid and then calls BuildSummary for the summary text.
    ''' </summary>
    Private Sub RunQuery()
        Dim tab, nr As String
        Dim nr1 As Integer
        If ValueTextBox.Text <> String.Empty Then
            _dataSource = UCase(AppUtilities.Messages(1446))
            ValueTextBox.ForeColor = ColorTranslator.FromOle(&HC00000)
            _footerText = EnvironmentProbe.dgh(-354067317) & UCase(AppUtilities.Messages(795)) & EnvironmentProbe.dgh(-354033111)
            TitleLabel.ForeColor = ColorTranslator.FromOle(&HC00000)
            nr = Trim(ValueTextBox.Text)
            AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354128875)
            Dim KJH As Integer = 0
            ' The column count read here decides which of the two insert commands is used below.
            AppUtilities.GetColumnCount(AppUtilities.SecondaryText, KJH)
            nr1 = KJH
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354341496)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' Both tables go through RunConditionalUpdate before the inserts, and the second one
            ' again after them.
            tab = EnvironmentProbe.dgh(-354355187)
            AppUtilities.RunConditionalUpdate(tab)
            tab = EnvironmentProbe.dgh(-353525193)
            AppUtilities.RunConditionalUpdate(tab)


            ' CDbl throws on text that is not numeric, even though the empty check above has
            ' passed.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353524286) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354349024) & Trim(Str(CDbl(ValueTextBox.Text))) & EnvironmentProbe.dgh(-353524303)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' A count of exactly 5 selects the first insert text; any other count selects the
            ' second.
            If nr1 = 5 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353524358) & Trim(Str(CDbl(ValueTextBox.Text))) & EnvironmentProbe.dgh(-353524638)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353524718) & Trim(Str(CDbl(ValueTextBox.Text))) & EnvironmentProbe.dgh(-353524638)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            tab = EnvironmentProbe.dgh(-353525193)
            AppUtilities.RunConditionalUpdate(tab)
            '
            If AppUtilities.PendingFiles.Count > 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353523845)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353524157)
            End If
            Dim itd As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ResultsGrid.DataSource = itd
            With ResultsGrid
                .RowHeadersVisible = False
                ' The first header joins a message with the trimmed typed text kept in nr.
                .Columns(0).HeaderCell.Value = AppUtilities.Messages(1020) & nr
                .Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-354025758)
                .Columns(2).HeaderCell.Value = EnvironmentProbe.dgh(-354123905)
                .RowHeadersVisible = True
            End With
            ResultsGrid.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
            ResultsGrid.Width = ViewTabControl.Width - ViewTabControl.Width * 3 / 100
            ' BuildSummary runs after the inserts, so its queries see the rows just written.
            BuildSummary()
            OptionsPanel.Visible = False
            SummaryGrid.Visible = False
            DetailGrid.Visible = False
            ChartView.Visible = False
            ContentPanel.Width = MainPanel.Width

        End If

    End Sub

    ''' <summary>
    ''' Writes a text report for item cgf to a file the user chooses, then opens it. cgf is only
    ''' read, although it is passed ByRef.
    ''' </summary>
    Private Sub ExportReport(ByRef cgf As Integer)

        ' Str(cgf) starts with a space for non-negative values, and that space becomes part of the
        ' default file name.
        Dim skk As String = Str(cgf), iii, jjj, kkk As String
        '
        iii = AppUtilities.DomainName
        Dim sgf = AppUtilities.DomainName
        jjj = sgf & EnvironmentProbe.dgh(-354029368) & skk & EnvironmentProbe.dgh(-353524163)
        kkk = jjj
        Dim SD As New SaveFileDialog
        SD.FileName = kkk
        SD.Filter = EnvironmentProbe.dgh(-354109448)
        SD.Title = EnvironmentProbe.dgh(-354109545)
        SD.InitialDirectory = AppUtilities.DataFolderPath
        ' Or evaluates both sides, and the dialog is shown once. On cancel or an empty name the
        ' empty branch leaves everything unchanged.
        If (SD.ShowDialog <> DialogResult.OK) Or SD.FileName = "" Then
        Else
            Cursor.Current = Cursors.WaitCursor
            ' The writer below opens in append mode, so the old file is deleted first to make the
            ' report start empty.
            AppUtilities.DeleteFileIfExists(SD.FileName)

            ' The Using block closes and flushes the file before Process.Start opens it.
            Using swtr As New StreamWriter(SD.FileName, True)
                With swtr
                    .WriteLine(EnvironmentProbe.dgh(-354110589))
                    .WriteLine(EnvironmentProbe.dgh(-353523244) & ValueTextBox.Text & EnvironmentProbe.dgh(-354118078))

                    .WriteLine(String.Empty)
                    .WriteLine(String.Empty)
                    .WriteLine(EnvironmentProbe.dgh(-354110874) & Today & EnvironmentProbe.dgh(-354052025) & TimeOfDay)
                    .WriteLine(EnvironmentProbe.dgh(-354110956))
                    .WriteLine(EnvironmentProbe.dgh(-354110956))

                    .WriteLine(EnvironmentProbe.dgh(-353523326) & ValueTextBox.Text)
                    .WriteLine(EnvironmentProbe.dgh(-354110956))

                    .WriteLine(EnvironmentProbe.dgh(-353523272) & Str(cgf) & EnvironmentProbe.dgh(-353523363))
                    .WriteLine(EnvironmentProbe.dgh(-354110956))
                    .WriteLine(EnvironmentProbe.dgh(-354110956))


                    ' RunConditionalUpdate runs with the same name before the rows are loaded and
                    ' again after the report is finished.
                    Dim cg = EnvironmentProbe.dgh(-353523343) : AppUtilities.RunConditionalUpdate(cg)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353523450) & CStr(cgf) & EnvironmentProbe.dgh(-353523555) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353523641)
                    Dim tlik As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' For each text row, the term query runs again and every term found is wrapped
                    ' in opening and closing texts before the row is written.
                    For _rowIndex = 0 To tlik.Rows.Count - 1
                        Dim sy As String = tlik.Rows(_rowIndex).Item(0)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353523651)
                        Dim td As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For ok = 0 To td.Rows.Count - 1
                            Dim u As Integer = 0
                            Do
                                ' Both sides are upper-cased and padded with the same delimiter
                                ' text, so the match ignores case and only matches whole delimited
                                ' terms; the search resumes after each hit.
                                u = InStr(u + 1, EnvironmentProbe.dgh(-354032587) & UCase(sy) & EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354032587) & UCase(td.Rows(ok).Item(0)) & EnvironmentProbe.dgh(-354032587))
                                ' The match is rebuilt from sy itself with Mid, so the original
                                ' casing is kept inside the inserted markers.
                                If u > 0 Then sy = Strings.Left(sy, u - 1) & EnvironmentProbe.dgh(-354110160) & Mid(sy, u, Len(td.Rows(ok).Item(0))) & EnvironmentProbe.dgh(-354110256) & Mid(sy, u + Len(td.Rows(ok).Item(0)))
                            Loop Until u = 0
                        Next
                        ' CleanText runs after the markers are inserted, just before the row is
                        ' written.
                        AppUtilities.CleanText(sy)
                        .WriteLine(EnvironmentProbe.dgh(-354119576))
                        .WriteLine(sy)
                        .WriteLine(EnvironmentProbe.dgh(-354110256))
                        .WriteLine(EnvironmentProbe.dgh(-354110956))

                    Next


                    .WriteLine(EnvironmentProbe.dgh(-354113626))
                    cg = EnvironmentProbe.dgh(-353523343) : AppUtilities.RunConditionalUpdate(cg)

                End With
            End Using

            ' Process.Start opens the file with whatever program the system links to its type.
            Process.Start(SD.FileName)

            ' The wait cursor is reset only on this path, because the cancel path never sets it.
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored. The other clicks export a report or
    ''' offer to switch items, depending on Labels(12).
    ''' </summary>
    Private Sub OnGridCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
        If e.RowIndex < 0 = True Then Exit Sub
        Select Case AppUtilities.Labels(12)
            Case EnvironmentProbe.dgh(-354346553)
                ResultsGrid.Rows(e.RowIndex).Selected = True
                ' Column 1 of the clicked row supplies the item number passed to ExportReport.
                ExportReport(CInt(ResultsGrid.CurrentRow.Cells(1).Value))
            Case EnvironmentProbe.dgh(-354115373)
                AppUtilities.RetryCount = ResultsGrid.CurrentRow.Cells(1).Value
                ' No prompt is shown when the clicked value equals FileIndex or is 2.
                If AppUtilities.RetryCount = AppUtilities.FileIndex Or AppUtilities.RetryCount = 2 Then
                Else
                    Dim cs As Integer = MsgBox(AppUtilities.Messages(805) & Str(AppUtilities.FileIndex) & EnvironmentProbe.dgh(-353518299) & AppUtilities.Messages(1399) & Str(AppUtilities.RetryCount) & EnvironmentProbe.dgh(-353518286), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    If cs = MsgBoxResult.No Then Exit Sub
                    ' Labels(12) is set before the form closes, so code that reads it after Close
                    ' sees the new value. Answering No leaves it unchanged.
                    AppUtilities.Labels(12) = EnvironmentProbe.dgh(-353940119)
                    Me.Close()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Prepares the first screen: the action button is shown but disabled, the input box is hidden
    ''' and SummaryGrid is bound to one query.
    ''' </summary>
    Private Sub InitializeForm()
        ActionButton.Visible = True
        ActionButton.Enabled = False

        _statusText = AppUtilities.Messages(968)
        ValueTextBox.Visible = False
        Dim tlike As DataTable
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353522834)
        tlike = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ViewTabControl.SelectedIndex = 0
        SummaryGrid.DataSource = tlike
        ' The first column takes 30% of the grid width, so an 800-pixel grid gives 240.
        SummaryGrid.Columns(0).Width = SummaryGrid.Width * 30 / 100
        ' The formatting expects the query to return at least seven columns; Columns(6) throws
        ' otherwise.
        SummaryGrid.Columns(4).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
        SummaryGrid.Columns(5).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
        SummaryGrid.Columns(6).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
        SummaryGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SummaryGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SummaryGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SummaryGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SummaryGrid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SummaryGrid.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        '
        SummaryGrid.Refresh()
    End Sub

End Class
