Imports System.IO

Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result grid that BuildResultGrid binds and sizes. ConfigureView hides it in its third branch
    ''' and shows DataGridView1, 2, 4 and 5 in its place.
    ''' </summary>
    Friend WithEvents DataGridView10 As DataGridView
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents DataGridView5 As DataGridView
    ''' <summary>
    ''' ConfigureView positions TextBox1, TextBox3, TextBox9 and TextBox10 relative to one another,
    ''' while it writes their text into the _statusText, _dataSource, _footerText and _columnName
    ''' fields.
    ''' </summary>
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox10 As TextBox
    ''' <summary>
    ''' ConfigureView sets the captions of the first two tab pages, and SelectedIndex decides which
    ''' pair of grids gets new column headers.
    ''' </summary>
    Friend WithEvents TabControl2 As TabControl

    ''' <summary>
    ''' Fills DataGridView10 from one of two query paths chosen by AppUtilities.LevelIndex. Where an
    ''' extra column is added, it fills it row by row, then applies alignment, number formats and
    ''' widths that are fractions of the grid's current width. The caller must have set
    ''' CommandText's inputs (ColumnCount, FileTypeCode, StateNames) first.
    ''' </summary>
    Private Sub BuildResultGrid()
        Dim xrc As Double
        Dim x, m As Double
        Dim dtkw As DataTable
        Dim cokc As DataColumn
        ' LevelIndex = 1 picks one of three fixed queries: one when ColumnCount is 2, otherwise
        ' one of two by FileTypeCode being 1 or not.
        If AppUtilities.LevelIndex = 1 Then
            If AppUtilities.ColumnCount = 2 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353509705)
            Else
                If AppUtilities.FileTypeCode = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353517113)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353517127)
                End If
            End If
            dtkw = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' The derived column is added only when ColumnCount is not 2. The block at the end of
            ' the method tests the same condition before touching Columns(5).
            If AppUtilities.ColumnCount <> 2 Then
                cokc = New DataColumn()
                cokc.ColumnName = EnvironmentProbe.DecodeString(-354152279)
                dtkw.Columns.Add(cokc)
                ' SetOrdinal(5) places the new column right after column 4, whose value it is
                ' computed from. This needs the query to return at least five columns.
                cokc.SetOrdinal(5)
                m = 0
                xrc = 0
                For _rowIndex = 0 To dtkw.Rows.Count - 1
                    ' CDbl throws InvalidCastException if column 4 holds DBNull, so every row must
                    ' carry a number there.
                    m = CDbl(dtkw.Rows(_rowIndex).Item(4))
                    xrc = 1
                    ' xrc is fixed at 1 for every row, so only m varies. For example, if
                    ' CumulativeProbability returns 0.3 for a row, the cell receives 0.7.
                    x = Finance.CumulativeProbability(xrc, m)
                    x = 1 - x
                    ' A DataColumn created without a DataType is a String column, so the cell
                    ' stores the already formatted text rather than a number.
                    dtkw.Rows(_rowIndex).Item(5) = Format(x, EnvironmentProbe.DecodeString(-354025613))
                Next
            End If

            ' Binding auto-generates the grid columns from the table, so the column indexes used
            ' below follow the query's column order plus the inserted column.
            DataGridView10.DataSource = dtkw
            DataGridView10.Columns(0).HeaderCell.Value = EnvironmentProbe.DecodeString(-353517278)
        Else
            ' Both state names are spliced into the query, so the grid is left as it was when
            ' either one is empty.
            If AppUtilities.StateNames(1) = String.Empty Or AppUtilities.StateNames(2) = String.Empty Then Exit Sub
            ' The query text interleaves StateNames(1) and StateNames(2), each used twice, between
            ' fixed fragments.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353517257) & AppUtilities.StateNames(1) & EnvironmentProbe.DecodeString(-353517336) & AppUtilities.StateNames(2) & EnvironmentProbe.DecodeString(-353517419) & AppUtilities.StateNames(1) & EnvironmentProbe.DecodeString(-353517545) & AppUtilities.StateNames(2) & EnvironmentProbe.DecodeString(-353517507)
            Dim DtWtk As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' This path always adds the derived column, with no ColumnCount test, using the same
            ' name and computation as the LevelIndex = 1 path.
            Dim wtk As DataColumn = New DataColumn()
            wtk.ColumnName = EnvironmentProbe.DecodeString(-354152279)
            DtWtk.Columns.Add(wtk)
            wtk.SetOrdinal(5)
            m = 0
            xrc = 0
            For _rowIndex = 0 To DtWtk.Rows.Count - 1
                m = CDbl(DtWtk.Rows(_rowIndex).Item(4))
                xrc = 1
                x = Finance.CumulativeProbability(xrc, m)
                x = 1 - x
                DtWtk.Rows(_rowIndex).Item(5) = Format(x, EnvironmentProbe.DecodeString(-354025613))
            Next
            DataGridView10.DataSource = DtWtk
            ' The header of column 0 differs between the two paths; the remaining headers come
            ' from the query's column names.
            DataGridView10.Columns(0).HeaderCell.Value = EnvironmentProbe.DecodeString(-354046326)
        End If
        DataGridView10.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Only the LevelIndex = 1 result gets a number format on column 1; column 4, the input to
        ' the derived column, is formatted on both paths.
        If AppUtilities.LevelIndex = 1 Then DataGridView10.Columns(1).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-354025613)
        DataGridView10.Columns(4).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-354025613)
        ' Widths are fractions of the grid width, rounded by CInt. With a width of 800, level 1
        ' gives 300 then four columns of 100 (7/8 in total); the other path gives 300, 125, 125,
        ' 100 and 100 (7.5/8). Column 5, when present, adds another 100.
        If AppUtilities.LevelIndex = 1 Then
            DataGridView10.Columns(0).Width = CInt(DataGridView10.Width * 3 / 8)
            DataGridView10.Columns(1).Width = CInt(DataGridView10.Width * 1 / 8)
            DataGridView10.Columns(2).Width = CInt(DataGridView10.Width * 1 / 8)
            DataGridView10.Columns(3).Width = CInt(DataGridView10.Width * 1 / 8)
            DataGridView10.Columns(4).Width = CInt(DataGridView10.Width * 1 / 8)
        Else
            DataGridView10.Columns(0).Width = CInt(DataGridView10.Width * 3 / 8)
            DataGridView10.Columns(1).Width = CInt(DataGridView10.Width * 1.25 / 8)
            DataGridView10.Columns(2).Width = CInt(DataGridView10.Width * 1.25 / 8)
            DataGridView10.Columns(3).Width = CInt(DataGridView10.Width * 1 / 8)
            DataGridView10.Columns(4).Width = CInt(DataGridView10.Width * 1 / 8)
        End If
        DataGridView10.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft 'align left
        DataGridView10.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        ' This runs only when column 5 exists: on the LevelIndex = 1 path it was added under this
        ' same condition, and on the other path it is always added.
        If AppUtilities.ColumnCount <> 2 Then
            DataGridView10.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView10.Columns(5).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-354025613)
            DataGridView10.Columns(5).Width = CInt(DataGridView10.Width * 1 / 8)
            DataGridView10.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    ''' <summary>
    ''' Builds the display texts and arranges the text boxes and grids for one of three layouts,
    ''' chosen by comparing AppUtilities.Labels(12) with three decoded strings. If none matches,
    ''' only sUtr is computed and nothing on the form changes. The texts are stored in form fields
    ''' rather than assigned to controls here.
    ''' </summary>
    Private Sub ConfigureView()
        Dim sUtr As String = String.Empty
        ' sUtr depends on FileTypeCode (1 to 4, anything else falls to the default). It is used
        ' only in the first layout when StateCodes(49) is 0.
        Select Case AppUtilities.FileTypeCode
            Case 1
                sUtr = EnvironmentProbe.DecodeString(-353516545)
            Case 2
                sUtr = EnvironmentProbe.DecodeString(-353516629)
            Case 3
                sUtr = EnvironmentProbe.DecodeString(-353516701)
            Case 4
                sUtr = EnvironmentProbe.DecodeString(-353516788)
            Case Else
                sUtr = EnvironmentProbe.DecodeString(-354058838)
        End Select
        Dim sT13 As String = AppUtilities.Labels(12)
        Select Case sT13
            Case EnvironmentProbe.DecodeString(-354082941)
                _statusText = AppUtilities.Messages(1470)
                ' ColorTranslator.FromOle reads the value as 0x00BBGGRR, so &HC00000 is a blue of
                ' intensity 192 with no red or green.
                TextBox3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
                ' A zero StateCodes(49) appends sUtr. Any other value is written as a number
                ' instead; Trim removes the leading space that Str adds to non-negative values,
                ' for example Str(5) is " 5" and becomes "5".
                If AppUtilities.StateCodes(49) = 0 Then
                    _dataSource = AppUtilities.Messages(1471) & EnvironmentProbe.DecodeString(-353919805) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-354064331) & AppUtilities.Messages(1472) & sUtr
                Else
                    _dataSource = AppUtilities.Messages(1471) & EnvironmentProbe.DecodeString(-353919805) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-354064331) & AppUtilities.Messages(1472) & EnvironmentProbe.DecodeString(-353516860) & Trim(Str(AppUtilities.StateCodes(49))) & EnvironmentProbe.DecodeString(-354032587) & LCase(AppUtilities.Messages(672)) & EnvironmentProbe.DecodeString(-354033111)
                End If
                TextBox1.Height = 15
                ' The footer is shorter when ColumnCount is 2 and gains extra message parts
                ' otherwise.
                If AppUtilities.ColumnCount = 2 Then
                    _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.DecodeString(-354188158) & AppUtilities.Messages(795) & EnvironmentProbe.DecodeString(-353516841)
                Else
                    _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.DecodeString(-354188158) & AppUtilities.Messages(795) & EnvironmentProbe.DecodeString(-354044420) & AppUtilities.Messages(1302) & EnvironmentProbe.DecodeString(-354064331) & UCase(AppUtilities.Messages(322)) & EnvironmentProbe.DecodeString(-354033111)
                End If
                TextBox9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
                TextBox9.Refresh()
                ' Str is used here without Trim, so non-negative _firstCount and _lineCount values
                ' appear with a leading space.
                _columnName = AppUtilities.Messages(1300) & EnvironmentProbe.DecodeString(-354108159) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeString(-353516809) & Str(_firstCount) & EnvironmentProbe.DecodeString(-353516807) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-354058393) & Str(_lineCount)
                ' TextBox10 and TextBox9 are stacked 15 pixels apart below TextBox1 and aligned to
                ' TextBox3's left edge. With TextBox1.Top = 10, TextBox10 lands at 25 and TextBox9
                ' at 40.
                TextBox10.Left = TextBox3.Left
                TextBox10.Top = TextBox1.Top + 15
                TextBox9.Left = TextBox3.Left
                TextBox9.Top = TextBox10.Top + 15
            Case EnvironmentProbe.DecodeString(-354080545)
                _statusText = AppUtilities.Messages(1470)
                TextBox3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
                ' Unlike the first layout, the data-source text here never includes sUtr or
                ' StateCodes(49).
                _dataSource = AppUtilities.Messages(1471) & EnvironmentProbe.DecodeString(-353919805) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-354064331) & AppUtilities.Messages(1472)
                TextBox1.Height = 15
                TextBox10.Left = TextBox3.Left
                TextBox10.Top = TextBox1.Top + 15
                ' The column text reports both state names, each followed by its count from
                ' StateCounts(1) and StateCounts(2).
                _columnName = EnvironmentProbe.DecodeString(-353516914) & AppUtilities.StateNames(1) & EnvironmentProbe.DecodeString(-354033120) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-353919169) & Str(AppUtilities.StateCounts(1)) & EnvironmentProbe.DecodeString(-353516911) & AppUtilities.StateNames(2) & EnvironmentProbe.DecodeString(-354033120) & AppUtilities.Messages(1303) & EnvironmentProbe.DecodeString(-353919169) & Str(AppUtilities.StateCounts(2))
                TextBox10.Height = 15
                TextBox9.Top = TextBox10.Top + 15
                TextBox9.Left = TextBox3.Left
                _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.DecodeString(-354188158) & AppUtilities.Messages(795) & EnvironmentProbe.DecodeString(-353516890) & LCase(AppUtilities.Messages(322)) & EnvironmentProbe.DecodeString(-354033111)
                TextBox9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
                TextBox9.Refresh()
            ' The third layout sets the form caption and places the text boxes at fixed positions
            ' (tops 10, 30, 50 at left 1) instead of stacking them relative to TextBox1.
            Case EnvironmentProbe.DecodeString(-353957923)
                Me.Text = AppUtilities.Messages(1052)
                Dim smw1, smw2 As String
                smw1 = Nothing : smw2 = Nothing
                ' With ColumnCount 3, each line names its own field (Fields(1), Fields(2)).
                ' Otherwise both lines name Fields(1) under different messages.
                If AppUtilities.ColumnCount = 3 Then
                    smw1 = UCase(AppUtilities.Messages(1703)) & EnvironmentProbe.DecodeString(-354029097) & AppUtilities.Fields(1)
                    smw2 = UCase(AppUtilities.Messages(1704)) & EnvironmentProbe.DecodeString(-354029097) & AppUtilities.Fields(2)
                Else
                    smw1 = UCase(AppUtilities.Messages(1705)) & EnvironmentProbe.DecodeString(-354029097) & AppUtilities.Fields(1)
                    smw2 = UCase(AppUtilities.Messages(1706)) & EnvironmentProbe.DecodeString(-354029097) & AppUtilities.Fields(1)
                End If
                _dataSource = UCase(AppUtilities.Messages(302)) & EnvironmentProbe.DecodeString(-353516875) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354096298)
                TextBox1.Top = 10
                TextBox1.Left = 1
                _statusText = smw1
                TextBox3.Left = 1
                TextBox3.Top = 30
                _footerText = smw2
                ' For ColumnCount 3, this replaces the data-source text assigned a few lines
                ' above.
                If AppUtilities.ColumnCount = 3 Then _dataSource = UCase(AppUtilities.Messages(303)) & EnvironmentProbe.DecodeString(-354052025) & AppUtilities.Fields(1) & EnvironmentProbe.DecodeString(-354029097) & AppUtilities.Fields(2)
                TextBox9.Top = 50
                TextBox9.Left = 1
                TabControl2.TabPages(0).Text = AppUtilities.Messages(988)
                TabControl2.TabPages(1).Text = AppUtilities.Messages(987)
                ' Only the grids on the selected tab get new headers; the other tab's headers keep
                ' their old text until this runs with that tab selected. Each grid touched must
                ' already have a column 0.
                If TabControl2.SelectedIndex = 0 Then
                    If AppUtilities.ColumnCount = 3 Then
                        DataGridView1.Columns(0).HeaderText = AppUtilities.Fields(1) & EnvironmentProbe.DecodeString(-353516872)
                        DataGridView2.Columns(0).HeaderText = AppUtilities.Fields(2) & EnvironmentProbe.DecodeString(-353516872)
                    Else
                        DataGridView1.Columns(0).HeaderText = AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-353516872)
                        DataGridView2.Columns(0).HeaderText = AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-353516989)
                    End If
                Else
                    If AppUtilities.ColumnCount = 3 Then
                        DataGridView4.Columns(0).HeaderText = AppUtilities.Fields(1)
                        DataGridView5.Columns(0).HeaderText = AppUtilities.Fields(2)
                    Else
                        ' With ColumnCount other than 3, only DataGridView4 gets a header;
                        ' DataGridView5's header is left unchanged.
                        DataGridView4.Columns(0).HeaderText = AppUtilities.Labels(3)
                    End If
                End If
                ' Swaps the single result grid for the four per-tab grids.
                DataGridView10.Visible = False
                DataGridView1.Visible = True
                DataGridView2.Visible = True
                DataGridView4.Visible = True
                DataGridView5.Visible = True
                ' This check comes after the grids are made visible, so it can override both the
                ' status text and DataGridView5's visibility. DataGridView5 stays visible when
                ' ColumnCount is 3.
                If AppUtilities.StateCounts(15) = 1 Then
                    _statusText = AppUtilities.Messages(987)
                    If AppUtilities.ColumnCount <> 3 Then DataGridView5.Visible = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Writes a text report for one of two state names, chosen by StateNames(3), and returns that
    ''' name through bknkt. After the user confirms, it loads two word tables, asks for a target
    ''' file and writes a header. For each listed line it marks the words found from either table,
    ''' adds detail rows and writes the line. The file is then opened.
    ''' </summary>
    Private Sub ExportReport(ByRef bknkt As String)
        Dim km As Integer
        Dim matchPos As Integer
        Dim sfDlgx As SaveFileDialog
        Dim bkken, bknk As String
        Dim rowCount As Integer
        Dim Dt, DtX As DataTable
        Dim fileName As String
        Dim listTable As DataTable
        Dim showFileName As Short = 0
        Dim Pri, Rip, fileCount As Integer
        ' StateNames(3) is cleared right after it is read, so a second call exits here until it is
        ' set again.
        If AppUtilities.StateNames(3) = String.Empty Then Exit Sub
        If AppUtilities.StateNames(3) = EnvironmentProbe.DecodeString(-354084212) Then bknkt = AppUtilities.StateNames(1) Else bknkt = AppUtilities.StateNames(2)
        AppUtilities.StateNames(3) = String.Empty
        AppUtilities.LastErrorCode = 0
        Cursor.Current = Cursors.WaitCursor
        bkken = AppUtilities.Labels(4)
        bknk = bknkt
        ' Only a Yes answer continues; No leaves the method without running any query or writing
        ' anything.
        If MsgBox(AppUtilities.Messages(1207) & EnvironmentProbe.DecodeString(-354026867) & AppUtilities.Messages(507) & EnvironmentProbe.DecodeString(-354109888) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeString(-354109868) & AppUtilities.Messages(1254) & EnvironmentProbe.DecodeString(-354109888) & bknkt & EnvironmentProbe.DecodeString(-354109868) & AppUtilities.Messages(969), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            _reportTitle = UCase(bkken) & EnvironmentProbe.DecodeString(-354029368) & UCase(bknk)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354111333) & AppUtilities.Labels(4) & EnvironmentProbe.DecodeString(-354110522)
            AppUtilities.FileSizeBytes = 0
            ' FileSizeBytes is reset to 0 and passed to CountRows, and its value afterwards is
            ' used as the row count. Pri bounds the loop over Dt, and Rip, obtained the same way,
            ' bounds the loop over DtX.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Pri = CInt(AppUtilities.FileSizeBytes)
            Dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354111333) & bknk & EnvironmentProbe.DecodeString(-354110522)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Rip = CInt(AppUtilities.FileSizeBytes)
            DtX = AppUtilities.FillDataTable(AppUtilities.CommandText)
            _defaultFileName = _reportTitle & EnvironmentProbe.DecodeString(-354110465)
            sfDlgx = New SaveFileDialog
            sfDlgx.FileName = _defaultFileName
            sfDlgx.Filter = EnvironmentProbe.DecodeString(-354109448)
            sfDlgx.Title = EnvironmentProbe.DecodeString(-354109545)
            sfDlgx.InitialDirectory = AppUtilities.DataFolderPath
            ' A cancelled dialog or an empty file name jumps to the label at the end, skipping the
            ' file writing.
            If sfDlgx.ShowDialog() <> Windows.Forms.DialogResult.OK Or sfDlgx.FileName = String.Empty Then GoTo littleBug
            Try
                Dim targetPath As String = sfDlgx.FileName
                ' The existing file is deleted first, so the StreamWriter opened in append mode
                ' starts from an empty file.
                AppUtilities.DeleteFileIfExists(targetPath)
                ' The Using block closes and flushes the file before the success message and
                ' before the file is opened below.
                Using sw As StreamWriter = New StreamWriter(sfDlgx.FileName, True)
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110589))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-353516970) & _defaultFileName & EnvironmentProbe.DecodeString(-354109521))
                    sw.WriteLine("")
                    sw.WriteLine("")
                    ' CStr of Today and TimeOfDay uses the current culture's date and time
                    ' formats.
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110874) & CStr(Today) & EnvironmentProbe.DecodeString(-354052025) & CStr(TimeOfDay))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-353516942) & UCase(bkken) & EnvironmentProbe.DecodeString(-354110080) & UCase(bknk) & EnvironmentProbe.DecodeString(-354117164))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    sw.WriteLine(New String("-"c, 80))
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    ' One of three list queries is chosen by Labels(1) and Labels(2). Each splices
                    ' in both bkken and bknk.
                    If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354058381) Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353516070) & bkken & EnvironmentProbe.DecodeString(-353516378) & bknk & EnvironmentProbe.DecodeString(-354061197)
                    Else
                        If AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353516473) & bkken & EnvironmentProbe.DecodeString(-353515762) & bknk & EnvironmentProbe.DecodeString(-354029258)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353515729) & bkken & EnvironmentProbe.DecodeString(-353515762) & bknk & EnvironmentProbe.DecodeString(-354029258)
                        End If
                    End If
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    rowCount = CInt(AppUtilities.FileSizeBytes)
                    listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' VB evaluates the For bound once, so reassigning rowCount inside this loop
                    ' does not change how many lines are written. The bound comes from CountRows,
                    ' not listTable.Rows.Count, and a larger count makes Rows(i) throw into the
                    ' Catch below.
                    For _pointIndex = 0 To rowCount - 1
                        _currentLine = CStr(listTable.Rows(_pointIndex).Item(EnvironmentProbe.DecodeString(-354110175)))
                        sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        For _columnIndex = 0 To Pri - 1
                            ' The upper-cased line and each candidate are padded with the same
                            ' decoded string on both sides before InStr. The candidate first goes
                            ' through a Strings method invoked by name through reflection. InStr
                            ' returns a 1-based position, or 0 when there is no match.
                            matchPos = InStr(1, EnvironmentProbe.DecodeString(-354032587) & UCase(_currentLine) & EnvironmentProbe.DecodeString(-354032587), CStr(EnvironmentProbe.DecodeString(-354032587) & GetType(Strings).InvokeMember(EnvironmentProbe.DecodeString(-354037125), Reflection.BindingFlags.InvokeMethod, Nothing, Nothing, New Object() {Dt.Rows(_columnIndex).Item(0)}) & EnvironmentProbe.DecodeString(-354032587)))
                            If matchPos > 0 Then
                                ' Only the first occurrence of each candidate is wrapped, using
                                ' Len of the cell value as the span. Later candidates search the
                                ' already wrapped line.
                                _currentLine = Strings.Left(_currentLine, matchPos - 1) & EnvironmentProbe.DecodeString(-354110160) & Mid(_currentLine, matchPos, Len(Dt.Rows(_columnIndex).Item(0))) & EnvironmentProbe.DecodeString(-354110256) & Mid(_currentLine, matchPos + Len(Dt.Rows(_columnIndex).Item(0)))
                            End If
                        Next
                        ' Repeats the same marking with the words from DtX. km is reused for the
                        ' detail loop below, which is safe because the two loops run one after the
                        ' other.
                        For km = 0 To Rip - 1
                            matchPos = InStr(1, EnvironmentProbe.DecodeString(-354032587) & UCase(_currentLine) & EnvironmentProbe.DecodeString(-354032587), CStr(EnvironmentProbe.DecodeString(-354032587) & GetType(Strings).InvokeMember(EnvironmentProbe.DecodeString(-354037125), Reflection.BindingFlags.InvokeMethod, Nothing, Nothing, New Object() {DtX.Rows(km).Item(0)}) & EnvironmentProbe.DecodeString(-354032587)))
                            If matchPos > 0 Then
                                _currentLine = Strings.Left(_currentLine, matchPos - 1) & EnvironmentProbe.DecodeString(-354110160) & Mid(_currentLine, matchPos, Len(DtX.Rows(km).Item(0))) & EnvironmentProbe.DecodeString(-354110256) & Mid(_currentLine, matchPos + Len(DtX.Rows(km).Item(0)))
                            End If
                        Next
                        ' The listed row's file name is spliced into a query whose count becomes
                        ' rowCount for the detail loop.
                        fileName = CStr(listTable.Rows(_pointIndex).Item(EnvironmentProbe.DecodeString(-354110238)))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353515027) & fileName & EnvironmentProbe.DecodeString(-354095969)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        rowCount = CInt(AppUtilities.FileSizeBytes)
                        ' This second count uses a fixed command and does not reset FileSizeBytes
                        ' first. Its result is fileCount, and detailTable is filled from this same
                        ' command.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353515107)
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        fileCount = CInt(AppUtilities.FileSizeBytes)
                        Dim detailTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' Detail rows are written only when fileCount is greater than 1. Their
                        ' number comes from rowCount, the count of the file-name query, not from
                        ' detailTable.
                        If fileCount > 1 Then
                            sw.WriteLine(EnvironmentProbe.DecodeString(-354110398))
                            If showFileName = 1 Then
                                sw.WriteLine(EnvironmentProbe.DecodeString(-354110337) & Trim(fileName) & EnvironmentProbe.DecodeString(-354110421))
                            End If
                            For km = 0 To rowCount - 1
                                sw.WriteLine(EnvironmentProbe.DecodeString(-354110406) & Trim(CStr(detailTable.Rows(km).Item(EnvironmentProbe.DecodeString(-354079288)))) & EnvironmentProbe.DecodeString(-354110421))
                            Next
                        End If
                        AppUtilities.CleanText(_currentLine)
                        sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        ' The marked line is written after CleanText has been called on it,
                        ' between separator lines.
                        sw.WriteLine(_currentLine)
                        sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    Next
                    sw.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                End Using
                MessageBox.Show(AppUtilities.Messages(1709))
                ' The saved path is handed to Process.Start so the report opens once it has been
                ' written.
                System.Diagnostics.Process.Start(sfDlgx.FileName)
            Catch Ex As Exception
                ' Any failure while querying or writing shows only the exception message, and the
                ' file is not opened.
                MessageBox.Show(Ex.Message)
            End Try
            Cursor.Current = Cursors.Default
        End If
' Target of the cancel jump above, so nothing after the dialog runs when no file is chosen.
littleBug:
    End Sub
End Class
