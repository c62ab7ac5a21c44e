Imports System.IO

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>Visualizza i dati in tabella</summary>
    Private Sub RefreshGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears the highlight flag first. HandleCellClick, ShowCellTooltip and
        ' HandleContextMenuClick all read this flag, so every refresh returns them to their
        ' non-highlighted behaviour.
        AppUtilities.IsHighlighted = False
        Dim Dg As DataGridView : Dim Data1 As DataTable
        Dim riga As Short
        Dim Data As DataTable

        ' The refresh goes on only when AppUtilities.IsTrialMode is True. Otherwise the method
        ' returns before any button state or view is touched.
        If AppUtilities.IsTrialMode = False Then Exit Sub
        ' Buttons are disabled before branching. Only the frequency branch and the text branch
        ' turn PrimaryButton or PrimaryButton2 back on.
        GetButton17().Enabled = False : GetButton15().Enabled = False : SecondaryButton.Enabled = False
        GetButton17().Enabled = False : GetButton18().Enabled = False : GetButton19().Enabled = False
        TertiaryButton.Enabled = False

        ' The combo text is compared with uppercased strings, so the combo items must be uppercase
        ' for a match. The first branch hands control entirely to BuildReport2.
        If GetDefaultComboBox().Text = UCase(_searchText) Then ' CONTESTI
            BuildReport2() : Exit Sub

        ElseIf GetDefaultComboBox().Text = UCase(AppUtilities.Messages(1477)) Then ' con frequenze
            PrimaryButton2.Enabled = True
            GetDataGridView1().Visible = True : GetGraphSheet().Visible = False : GetGraphControl().Visible = False
            GetChartControl().Visible = False : GetRichTextBox().Visible = False
            PrimaryButton.Enabled = True : PrimaryButton.Focus()

            ' When the column-names checkbox is ticked and that table exists, one query feeds the
            ' grid directly. The method then returns, skipping both column-renaming paths below.
            If GetColumnNamesCheckBox().Checked = True AndAlso AppUtilities.TableExists(EnvironmentProbe.dgh(-354341860)) = True Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354159966)
                Data = AppUtilities.FillDataTable(AppUtilities.CommandText)

                GetDataGridView1().DataSource = Data
                GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-353956584)
                GetDataGridView1().Columns(0).Frozen = True
                ' The grid is taken out, coloured by z-score and stored back with
                ' SetDataGridView1. FormatGridView runs last, after Refresh, so it works on the
                ' coloured grid.
                Dg = GetDataGridView1() : AppUtilities.ColorizeCellsByZScore(Dg) : SetDataGridView1(Dg)
                GetDataGridView1().Refresh() : GetDataGridView1().Visible = True : FormatGridView()
                Exit Sub
            End If

            ' riga is a 0/1 flag for whether the table named by _filePaths(1) exists. It chooses
            ' between naming columns from that table's rows and naming them with a generic prefix
            ' plus index.
            riga = 0
            If AppUtilities.TableExists(_filePaths(1)) = True Then riga = 1
            If riga = 1 Then
                ' IsDirty selects which of two queries supplies the column names.
                If AppUtilities.IsDirty = False Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354377550)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354377698)
                End If

                Data = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' TimestampBuffer(15) = 2 selects an alternative query for the grid data. The else
                ' branch repeats the same test.
                If AppUtilities.TimestampBuffer(15) = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354160009) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354417487)
                Data1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Column 0 keeps its name, and column i takes the text in column 1 of row i-1 of
                ' Data. Data therefore needs at least Data1.Columns.Count - 1 rows; for example,
                ' with 4 columns in Data1, columns 1..3 are named from Data rows 0..2.
                For _rowIndex = 1 To Data1.Columns.Count - 1
                    Data1.Columns(_rowIndex).ColumnName = _
                   Data.Rows(_rowIndex - 1).Item(1)
                Next _rowIndex
                ' DataSource is cleared and the rows removed before rebinding, so nothing from the
                ' previous binding remains in the grid.
                GetDataGridView1().DataSource = Nothing : GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = Data1
                GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354046326)
                GetDataGridView1().Columns(0).Frozen = True
                Dg = GetDataGridView1() : AppUtilities.ColorizeCellsByZScore(Dg)
                SetDataGridView1(Dg)
                GetDataGridView1().Refresh() : GetDataGridView1().Visible = True : FormatGridView()
                Exit Sub
            Else
                If AppUtilities.TimestampBuffer(15) = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354160009) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354417487)
                Data = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Without the names table, columns from 1 up get a fixed prefix plus Str(index).
                ' Str puts a leading space before positive numbers, so column 3 becomes the prefix
                ' followed by " 3".
                For _rowIndex = 1 To Data.Columns.Count - 1
                    Data.Columns(_rowIndex).ColumnName = EnvironmentProbe.dgh(-354026533) & Str(_rowIndex)
                Next _rowIndex
                GetDataGridView1().DataSource = Nothing : GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = Data
                GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354046326)
                GetDataGridView1().Columns(0).Frozen = True
                Dg = GetDataGridView1() : AppUtilities.ColorizeCellsByZScore(Dg)
                SetDataGridView1(Dg)
                GetDataGridView1().Refresh() : GetDataGridView1().Visible = True : FormatGridView()
                Exit Sub
            End If

        Else
            ' Any other combo choice hides the grid and charts and shows the file named by
            ' AppUtilities.FilterText as plain text in the rich text box. LoadFile raises an
            ' exception if that file cannot be read.
            GetDataGridView1().Visible = False : GetGraphSheet().Visible = False : GetGraphControl().Visible = False
            GetChartControl().Visible = False
            PrimaryButton2.Enabled = False
            GetRichTextBox().LoadFile(AppUtilities.FilterText, RichTextBoxStreamType.PlainText) : GetRichTextBox().Visible = True
            PrimaryButton2.Enabled = True : PrimaryButton2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds a small HTML report for one grid row. It fetches up to five lines of context for
    ''' address and for docPar, writes them to a file the user picks, then opens that file. The
    ''' ByRef parameters are not reassigned here.
    ''' </summary>
    Private Sub ExportRecord(ByRef address As String, ByRef docPar As String, ByRef DocPar2 As String)
        Dim v As String = String.Empty : Dim v2 As String = String.Empty
        Dim dt1 As DataTable : Dim dt2 As DataTable
        Dim riga2 As String : riga2 = "Doc. = " & DocPar2 & " / Par. " & docPar
        Dim nr As Short = 5 : Dim FOut As StreamWriter
        Dim c0 As Boolean = False
        Dim c1 As Boolean = False
        Dim NomeFile_output As String
        Dim Riga As String = UCase(AppUtilities.Messages(499)) & " = " & address

        ' With more than one pending file, a different query template wraps the value. The value
        ' is concatenated directly into the command text.
        If AppUtilities.PendingFiles.Count > 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354159224) & address & EnvironmentProbe.dgh(-354159306) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354159404) & address & EnvironmentProbe.dgh(-354159446)
        dt1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' nr caps the lines at five, and c0 is set whenever the cap is reached. For example, 3
        ' rows give nr = 3 and c0 False, 5 rows give nr = 5 and c0 True, and 8 rows give nr = 5
        ' and c0 True.
        If dt1.Rows.Count < nr Then nr = dt1.Rows.Count Else c0 = True

        For _rowIndex = 0 To nr - 1
            ' Each line is a fixed separator followed by column 2 of the row.
            v &= EnvironmentProbe.dgh(-354032587) + dt1.Rows(_rowIndex).Item(2)
        Next _rowIndex

        If AppUtilities.PendingFiles.Count > 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354159224) & docPar & EnvironmentProbe.dgh(-354159306) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354159404) & docPar & EnvironmentProbe.dgh(-354159446)

        dt2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' nr must be reset to 5 because the first block may have lowered it.
        nr = 5
        If dt2.Rows.Count < nr Then nr = dt2.Rows.Count Else c1 = True
        For _rowIndex = 0 To nr - 1
            v2 &= EnvironmentProbe.dgh(-354032587) + dt2.Rows(_rowIndex).Item(2)
        Next _rowIndex

        NomeFile_output = EnvironmentProbe.dgh(-354159544)
        NomeFile_output &= ".html"
        Dim saveDlg As New SaveFileDialog : saveDlg.FileName = NomeFile_output
        saveDlg.Filter = EnvironmentProbe.dgh(-354109448) : saveDlg.Title = EnvironmentProbe.dgh(-354109545)
        saveDlg.InitialDirectory = AppUtilities.DataFolderPath
        ' A cancelled dialog or an empty file name ends the method before anything is written.
        If saveDlg.ShowDialog <> DialogResult.OK Or saveDlg.FileName = String.Empty Then Exit Sub
        ' Any existing file is deleted first because the StreamWriter below opens in append mode
        ' (True). Without the delete, the new report would be added after the old content.
        Dim NomeFileWord As String = saveDlg.FileName : AppUtilities.DeleteFileIfExists(NomeFileWord)
        FOut = New StreamWriter(saveDlg.FileName, True)
        Try
            With FOut
                .WriteLine(EnvironmentProbe.dgh(-354110589))
                .WriteLine(EnvironmentProbe.dgh(-354159520) & NomeFile_output & EnvironmentProbe.dgh(-354109521))
                .WriteLine(String.Empty) : .WriteLine(String.Empty)
                ' Stamps the report with today's date and the current time of day.
                .WriteLine(EnvironmentProbe.dgh(-354110874) & Today & EnvironmentProbe.dgh(-354052025) & TimeOfDay)
                .WriteLine("</p>") : .WriteLine(EnvironmentProbe.dgh(-354159489))
                .WriteLine(Riga)
                .WriteLine(EnvironmentProbe.dgh(-354159592)) : .WriteLine(v)
                .WriteLine("</p>")
                ' c0 and c1 add an extra line only when the five-line cap was reached, marking
                ' that more context may exist.
                If c0 = True Then .WriteLine(EnvironmentProbe.dgh(-354159562))
                .WriteLine(EnvironmentProbe.dgh(-354159489)) : .WriteLine(riga2)
                .WriteLine(EnvironmentProbe.dgh(-354159592)) : .WriteLine(v2)
                If c1 = True Then .WriteLine(EnvironmentProbe.dgh(-354159562))
                .WriteLine("</p>") : .WriteLine("</p>") : .WriteLine(EnvironmentProbe.dgh(-354110256))
                .WriteLine("</p>") : .WriteLine("</p>")
                .WriteLine(EnvironmentProbe.dgh(-354119672))
                Cursor.Current = Cursors.Default
            End With
        Finally
            ' Finally disposes the writer even if a write throws. Disposing flushes and closes the
            ' file before Process.Start opens it.
            FOut.Dispose()
        End Try
        ' Process.Start opens the saved file with the shell's default program for its extension.
        Process.Start(saveDlg.FileName) : Exit Sub
    End Sub


    ''' <summary>
    ''' The click handler works in three modes, chosen by the header of column 0 and by which row
    ''' and column were clicked.
    ''' </summary>
    Private Sub HandleCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim row, col, col0, RR As Integer : Dim lab As String
        Dim addr, doc, par As String : Dim arr As String

        ' In the "Va-Context" view, a click on a data row passes that row's first three cells to
        ' ExportRecord. A header-row click (RowIndex -1) is ignored.
        If GetDataGridView1().Columns(0).HeaderCell.Value = "Va-Context" Then
            If e.RowIndex < 0 Then Exit Sub
            addr = GetDataGridView1().Rows(e.RowIndex).Cells(0).Value.ToString
            doc = GetDataGridView1().Rows(e.RowIndex).Cells(1).Value.ToString
            par = GetDataGridView1().Rows(e.RowIndex).Cells(2).Value.ToString
            ExportRecord(addr, doc, par)
            Exit Sub
        End If
        ' Other views are blocked while highlighted or when column 0 carries the second header
        ' checked here.
        If AppUtilities.IsHighlighted = True Or GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354053229) Or _
            GetDataGridView1().Columns(0).HeaderCell.Value = "Va-Context" Then Exit Sub
        row = e.RowIndex : If row < 0 Then Exit Sub
        col = e.ColumnIndex
        ' A click in column 0 opens ChartForm for the whole row. Clicks on other columns go to the
        ' export prompt instead.
        If col < 1 Then
            ' The third cell's value is converted with Str, and the row is skipped if that text
            ' contains the marker string.
            arr = Str(GetDataGridView1().Rows(e.RowIndex).Cells(2).Value)
            If arr.Contains(EnvironmentProbe.dgh(-354028877)) Then Exit Sub
            Dim voce As String : voce = GetDataGridView1().Rows(e.RowIndex).Cells(0).Value
            ' Labels(7), Labels(12) and the two arrays filled below are the hand-off to ChartForm.
            ' The form is shown modally, so it reads them before the cleanup runs.
            AppUtilities.Labels(7) = voce : AppUtilities.Labels(12) = "video"
            AppUtilities.ConnectFailureCode = 0
            ' ReDim sizes both arrays to ColumnCount and drops their earlier contents. For
            ' example, 5 columns give elements 0..5, of which only 1..4 are filled.
            ReDim AppUtilities.SearchTerms(GetDataGridView1().ColumnCount)
            ReDim AppUtilities.ColumnNames(GetDataGridView1().ColumnCount)
            For _rowIndex = 1 To GetDataGridView1().ColumnCount - 1
                AppUtilities.ColumnNames(_rowIndex) = GetDataGridView1().Columns(_rowIndex).Name
                ' ConnectFailureCode is reused as a count of filled slots, so the cleanup loop
                ' after the dialog clears exactly those slots.
                AppUtilities.ConnectFailureCode += 1
            Next
            For RR = 1 To GetDataGridView1().ColumnCount - 1
                AppUtilities.SearchTerms(RR) = GetDataGridView1().Rows(e.RowIndex).Cells(RR).Value
            Next RR
            Dim frm As New ChartForm
            frm.ShowDialog()
            ' After the modal form closes, the filled slots are blanked and the counter is reset
            ' to 0.
            For _rowIndex = 1 To AppUtilities.ConnectFailureCode
                AppUtilities.ColumnNames(_rowIndex) = String.Empty : AppUtilities.SearchTerms(_rowIndex) = String.Empty
            Next _rowIndex : AppUtilities.ConnectFailureCode = 0 : Exit Sub
        Else
            ' For columns other than 0, clicks do nothing while IsDirty is set or when the column
            ' carries the name checked next.
            If AppUtilities.IsDirty = True Then Exit Sub

            If GetDataGridView1().Columns(col).Name = EnvironmentProbe.dgh(-354079288) Then Exit Sub
            ' The cell value is converted implicitly to Integer, so a cell that cannot convert
            ' throws here. A zero or negative count ends the handler.
            Dim val As Integer : val = GetDataGridView1().Rows(e.RowIndex).Cells(col).Value
            If val <= 0 Then Exit Sub
            lab = Str(GetDataGridView1().Rows(e.RowIndex).Cells(col).Value)
            If lab.Contains(EnvironmentProbe.dgh(-354028877)) Then Exit Sub

            Dim v0 As String = GetDataGridView1().Rows(e.RowIndex).Cells(0).Value
            ' Labels(4) keeps the trimmed row key, which appears uppercased in the prompt.
            AppUtilities.Labels(4) = Trim(GetDataGridView1().Rows(e.RowIndex).Cells(0).Value)

            col0 = e.ColumnIndex

            ' lab is reused here. It held the Str text of the value and now holds the column name
            ' shown in the prompt and passed to the export.
            lab = GetDataGridView1().Columns(col).Name
            Dim mB0 As Object : mB0 = MsgBox(AppUtilities.Messages(499) & EnvironmentProbe.dgh(-354109803) & _
              UCase(AppUtilities.Labels(4)) & EnvironmentProbe.dgh(-354109800) & LCase(AppUtilities.Messages(979)) & _
              EnvironmentProbe.dgh(-354109803) & lab & EnvironmentProbe.dgh(-353979011) & LCase(AppUtilities.Messages(785)) & _
              EnvironmentProbe.dgh(-354064331) & Str(val) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1207) & _
              EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1466) & EnvironmentProbe.dgh(-354032587) & _
              LCase(AppUtilities.Messages(313)) & EnvironmentProbe.dgh(-354119769), _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo)

            ' Only a Yes answer exports. ReportExporter2 receives the column name and the clicked
            ' column index.
            If mB0 = MsgBoxResult.Yes Then
                ReportExporter2.ExportRecordsToFile(EnvironmentProbe.dgh(-354346553), lab, col0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows a tooltip on mouse move, using the same highlight and dirty guards as the click
    ''' handler.
    ''' </summary>
    Private Sub ShowCellTooltip(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        If AppUtilities.IsHighlighted = True Then Exit Sub
        If AppUtilities.IsDirty = True Then Exit Sub

        Dim row, col As Integer : Dim lab As String
        row = e.RowIndex : If row < 0 Then Exit Sub
        col = e.ColumnIndex
        If col < 0 Then Exit Sub
        ' Only columns from index 2 up show a tooltip, so columns 0 and 1 show none.
        If col > 1 Then
            Dim v0 As String = GetDataGridView1().Rows(e.RowIndex).Cells(0).Value
            lab = GetDataGridView1().Columns(col).Name
            ' The tooltip is shown again on every mouse-move event over a qualifying cell.
            GetToolTip1().Show(UCase(v0) & " - " & UCase(lab) & EnvironmentProbe.dgh(-354158629), GetDataGridView1()) : Exit Sub
        End If
    End Sub


    Private Sub OpenHelp(ByVal sender As Object, ByVal e As EventArgs) Handles HelpTopicButton.Click

        Dim dp As String
        ' The help topic is chosen by IsDirty, the same flag that switches the grid's click
        ' behaviour.
        If AppUtilities.IsDirty = True Then dp = EnvironmentProbe.dgh(-354158613) Else dp = EnvironmentProbe.dgh(-354347370)
        AppUtilities.ShowHelpTopic(dp, Me)

        Exit Sub
    End Sub

    Private Sub SaveContent(ByVal sender As Object, ByVal e As EventArgs) Handles PrimaryButton2.Click
        ' PrimaryButton2 has two roles. When the text view is visible it offers to save the text;
        ' otherwise, if the grid is visible, it opens the context menu at the mouse pointer.
        If GetRichTextBox().Visible = True Then
            Dim rp As Short = MsgBox(AppUtilities.Messages(1206), _
              MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If rp = MsgBoxResult.Yes Then

                Dim saveDlg As New SaveFileDialog : saveDlg.FileName = EnvironmentProbe.dgh(-354046449)
                saveDlg.Filter = _
                 EnvironmentProbe.dgh(-354046428) : saveDlg.Title = "OUTPUT"
                saveDlg.InitialDirectory = AppUtilities.DataFolderPath
                If saveDlg.ShowDialog = DialogResult.OK And saveDlg.FileName _
                    <> String.Empty Then
                    Dim NomeFileWord As String = saveDlg.FileName : AppUtilities.DeleteFileIfExists(NomeFileWord)

                    ' The rich text box's text is written as is, replacing any file with that
                    ' name.
                    IO.File.WriteAllText(saveDlg.FileName, GetRichTextBox().Text)
                End If
            End If
            Exit Sub
        Else
            If GetDataGridView1().Visible = False Then Exit Sub
        End If
        ' Control.MousePosition is in screen coordinates and Show(Me, point) expects form
        ' coordinates, so the position is converted with PointToClient.
        GetMainContextMenu().Show(Me, Me.PointToClient(Control.MousePosition))
    End Sub

    Private Sub HandleContextMenuClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainContextMenu.ItemClicked
        ' The clicked item's caption is matched against Messages entries, so menu captions must
        ' equal those strings exactly.
        Dim VoMn As String : VoMn = e.ClickedItem.ToString : GetMainContextMenu().Hide()

        Dim CsvD As String
        Dim g As DataGridView = GetDataGridView1()
        Dim saveDlg As New SaveFileDialog : CsvD = EnvironmentProbe.dgh(-354046209)

        If AppUtilities.IsHighlighted = True Then CsvD = EnvironmentProbe.dgh(-354046209)
        ' The Excel export uses CsvD, and the delimited export uses a fixed separator string. Any
        ' other item does nothing.
        Select Case VoMn
            Case AppUtilities.Messages(1735) : AppUtilities.ExportGridToExcel(g, CsvD)
            Case AppUtilities.Messages(1734) : AppUtilities.ExportGridToDelimited(g, EnvironmentProbe.dgh(-353939631))
            Case Else
                Exit Sub
        End Select

        Exit Sub

    End Sub


End Class
