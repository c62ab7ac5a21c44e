' Prepares the result and statistics grids of the export form, recalculates share values through
' database commands, opens help topics, writes the ranked word grid to an HTML file and builds
' caption text. State is shared through AppUtilities: CommandText is overwritten before every
' FillDataTable, ExecuteNonQuery, CountRows or ReadFirstLong call, and FileSizeBytes is reused as
' the out value for both a row count and a total. Labels(12) selects the input format that drives
' both ShowHelpTopic and BuildCaption, and ResultTabs.SelectedIndex narrows the caption further
' per tab. SizeGridColumns reads _columnWidths(7) and the widths of WordGrid and ClusterGrid, so
' those must be set before it runs.
Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves a single result tab, fills ResultGrid from a command built on StateNames(5), then
    ''' sizes, labels and aligns exactly six columns.
    ''' </summary>
    Private Sub ConfigureResultGrid()

        ' The first tab is selected and titled before the other two pages are removed, so the grid
        ' stays on the one tab that remains.
        Me.ResultTabs.SelectedIndex = 0
        Me.ResultTabs.TabPages(0).Text = UCase(AppUtilities.StateNames(5))

        Me.ResultTabs.Controls.Remove(Me.SecondTabPage)
        Me.ResultTabs.Controls.Remove(Me.ThirdTabPage)

        ' The bound table must supply at least six columns, because every step below indexes
        ' Columns(0) to Columns(5) and a narrower table raises an out-of-range error.
        AppUtilities.CommandText = "" + AppUtilities.StateNames(5) + ""
        Dim table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Me.ResultGrid.DataSource = table

        ' Widths are percentages of the grid's current width. For a 1000-pixel grid the columns
        ' get 200, 80, 80, 80, 80 and 150 pixels, so they fill 67 percent of it.
        Me.ResultGrid.Columns(0).Width = CInt(Me.ResultGrid.Width * 20 / 100)
        Me.ResultGrid.Columns(1).Width = CInt(Me.ResultGrid.Width * 8 / 100)
        Me.ResultGrid.Columns(2).Width = CInt(Me.ResultGrid.Width * 8 / 100)
        Me.ResultGrid.Columns(3).Width = CInt(Me.ResultGrid.Width * 8 / 100)
        Me.ResultGrid.Columns(4).Width = CInt(Me.ResultGrid.Width * 8 / 100)
        Me.ResultGrid.Columns(5).Width = CInt(Me.ResultGrid.Width * 15 / 100)

        With Me.ResultGrid
            ' Row headers are hidden while the header cells are rewritten and shown again at the
            ' end, so they remain visible afterwards.
            .RowHeadersVisible = False
            .Columns(0).HeaderCell.Value = ""
            .Columns(1).HeaderCell.Value = ""
            .Columns(2).HeaderCell.Value = ""
            .Columns(3).HeaderCell.Value = ""
            .Columns(4).HeaderCell.Value = ""
            .Columns(5).HeaderCell.Value = ""
            .RowHeadersVisible = True
        End With

        ' The first column is left-aligned and the other five are right-aligned.
        Me.ResultGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.ResultGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultGrid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultGrid.Columns(3).DefaultCellStyle.Format = ""
        Me.ResultGrid.Columns(4).DefaultCellStyle.Format = ""

        Me.ResultGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Gives both statistics grids the same formatting for columns 3 and 4, right-aligns columns 1
    ''' to 4, and sizes and places the grids from _columnWidths(7) and the widths of WordGrid and
    ''' ClusterGrid.
    ''' </summary>
    Private Sub SizeGridColumns()

        Me.WordStatsGrid.Columns(3).DefaultCellStyle.Format = ""
        Me.ClusterStatsGrid.Columns(3).DefaultCellStyle.Format = ""
        Me.WordStatsGrid.Columns(4).DefaultCellStyle.Format = ""
        Me.ClusterStatsGrid.Columns(4).DefaultCellStyle.Format = ""

        Me.WordStatsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.WordStatsGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.WordStatsGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.WordStatsGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ClusterStatsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ClusterStatsGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ClusterStatsGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ClusterStatsGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The grids are sized from the reference width _columnWidths(7). For a value of 500,
        ' WordStatsGrid gets 500 - 65 = 435 pixels and ClusterStatsGrid gets 500 - 75 = 425.
        Me.WordStatsGrid.Width = CInt(Me._columnWidths(7) - Me._columnWidths(7) * 13 / 100)
        Me.ClusterStatsGrid.Width = CInt(Me._columnWidths(7) - Me._columnWidths(7) * 15 / 100)
        ' The left edge is 115 percent of the same reference width, 575 for a value of 500, so
        ' ClusterStatsGrid starts to the right of that width.
        Me.ClusterStatsGrid.Left = CInt(Me._columnWidths(7) + Me._columnWidths(7) * 15 / 100)

        ' Column widths are taken from WordGrid and ClusterGrid, not from the statistics grids
        ' themselves. A 600-pixel WordGrid gives 240, 90 and 90. Columns 3 and 4 keep whatever
        ' width they already had.
        Me.WordStatsGrid.Columns(0).Width = CInt(Me.WordGrid.Width * 40 / 100)
        Me.WordStatsGrid.Columns(1).Width = CInt(Me.WordGrid.Width * 15 / 100)
        Me.WordStatsGrid.Columns(2).Width = CInt(Me.WordGrid.Width * 15 / 100)
        Me.ClusterStatsGrid.Columns(0).Width = CInt(Me.ClusterGrid.Width * 40 / 100)
        Me.ClusterStatsGrid.Columns(1).Width = CInt(Me.ClusterGrid.Width * 15 / 100)
        Me.ClusterStatsGrid.Columns(2).Width = CInt(Me.ClusterGrid.Width * 15 / 100)

        Me.WordStatsGrid.Font = New Font("", 7.0F, FontStyle.Bold)
        Me.ClusterStatsGrid.Font = New Font("", 7.0F, FontStyle.Bold)

        ' Refresh redraws both grids right away so the new widths, alignment and font appear at
        ' once.
        Me.WordStatsGrid.Refresh()
        Me.ClusterStatsGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Counts the rows for StateNames(5). If the preconditions hold and the user confirms, the
    ''' method runs a fixed series of commands, reads a total, sets column 3 of each fetched row to
    ''' column 2 divided by that total, and writes the table back with BulkCopyValue.
    ''' </summary>
    Private Sub RecalculateShares()
        AppUtilities.CommandText = "" + AppUtilities.StateNames(5) + ""
        AppUtilities.FileSizeBytes = 0
        ' The row count comes back through FileSizeBytes, which is reset first and then narrowed
        ' to Integer below.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim table As DataTable
        Dim rowCount As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim answer As Integer
        Dim total As Single

        ' Fewer than four rows shows message 788 as a warning and changes nothing. The same
        ' message is shown when Labels(4) is empty.
        If rowCount < 4 Then
            MsgBox(AppUtilities.Messages(788) + "", MsgBoxStyle.Exclamation)
        ElseIf AppUtilities.Labels(4) = "" Then
            MsgBox(AppUtilities.Messages(788))
        Else
            ' The confirmation text combines several messages with the trimmed Labels(7) and
            ' StateNames(5). Only a Yes answer leads to any database change.
            answer = MsgBox(AppUtilities.Messages(1356) + " " + AppUtilities.Messages(625) + " " +
                            UCase(Trim(AppUtilities.Labels(7))) + "" + LCase(AppUtilities.Messages(725)) + " " +
                            UCase(AppUtilities.StateNames(5)) + "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
            If answer = MsgBoxResult.Yes Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                ' These commands are built from StateNames(5) and Labels(7) and run in this fixed
                ' order, with one conditional update between them, before the total is read.
                AppUtilities.CommandText = "" + AppUtilities.StateNames(5) + "" + AppUtilities.Labels(7) + ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" + AppUtilities.StateNames(5) + "" + AppUtilities.Labels(7) + ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = "" + AppUtilities.StateNames(5) + ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' FileSizeBytes still holds the row count from CountRows, so it is cleared before
                ' being reused as the out value for the total.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CommandText = ""
                AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                total = AppUtilities.FileSizeBytes

                AppUtilities.CommandText = ""
                table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Each share is the row's column 2 value divided by the total. For example, 25 out
                ' of 200 stores 0.125 in column 3.
                For _rowIndex = 0 To table.Rows.Count - 1
                    table.Rows(_rowIndex)(3) = table.Rows(_rowIndex)(2) / total
                Next

                ' After the command that runs before it, the recalculated table is bulk-copied
                ' back. One more command and two conditional updates follow.
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.BulkCopyValue(table, "")
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")

                ' The cursor is restored and LastErrorCode is set to 623 only on the confirmed
                ' path.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                AppUtilities.LastErrorCode = 623
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a help topic from the input format in Labels(12) and opens it with this form as owner.
    ''' A Labels(12) value not handled here opens no help.
    ''' </summary>
    Private Sub ShowHelpTopic(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoButton.Click
        Dim topic As String
        Dim owner As System.Windows.Forms.Form

        ' The format name in Labels(12) has two special cases that are checked first, TopMargin of
        ' 10 and then LevelIndex of 4. The plain case in the Select below is reached only when
        ' neither holds.
        If AppUtilities.Labels(12) = "LabelInputFormatPAT1" And AppUtilities.TopMargin = 10 Then
            topic = "LabelInputFormatROWS_COLUMN"
            owner = Me
            AppUtilities.ShowHelpTopic(topic, owner)
        ElseIf AppUtilities.Labels(12) = "LabelInputFormatPAT1" And AppUtilities.LevelIndex = 4 Then
            topic = "LabelInputFormatROWS_COLUMN_CHI_MAT"
            owner = Me
            AppUtilities.ShowHelpTopic(topic, owner)
        Else
            Select Case AppUtilities.Labels(12)
                Case "LabelInputFormatFREQ" : topic = "LabelInputFormatFREQ" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatWORD" : topic = "LabelInputFormatWORD_MULTIPLE_SPACEs" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatPROP" : topic = "LabelInputFormatPROP_MULTIPLE_SPACEs" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatTERM" : topic = "LabelInputFormatTERM" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatPAT1" : topic = "LabelInputFormatPAT1_400" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatPAT2" : topic = "LabelInputFormatPAT2_FERRANTE" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatPAT3"
                    ' This format is the only one whose topic depends on IsDirty.
                    If AppUtilities.IsDirty Then
                        topic = ""
                    Else
                        topic = "LabelInputFormatPAT3_THEME_VALENTE"
                    End If
                    owner = Me
                    AppUtilities.ShowHelpTopic(topic, owner)
                Case "LabelInputFormatDOXA_ADMIN" : topic = "LabelInputFormatDOXA_ADMIN" : owner = Me : AppUtilities.ShowHelpTopic(topic, owner)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the WordGrid rows as HTML table text to a file the user picks, then opens that file.
    ''' Grids with more than 500 rows are refused before any dialog appears.
    ''' </summary>
    Private Sub ExportToFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles RankingButton.Click

        If Me.WordGrid.RowCount > 500 Then
            MsgBox("")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The trimmed title is kept in _reportTitle. It is used in the suggested file name and
        ' written again into the footer row.
        Me._reportTitle = Trim(Me.TitleTextBox.Text)

        FileClose(3)
        Me._defaultFileName = "tabella_con_ranking" + Me._reportTitle + ".txt"


        Dim saveDialog As New SaveFileDialog()

        saveDialog.FileName = Me._defaultFileName
        saveDialog.Filter = "txt (*.txt)|*.txt"
        saveDialog.Title = "Save as"
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath

        ' Cancelling the dialog, or returning no file name, leaves without writing anything.
        If saveDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub

        Me.TopMost = False

        Try
            Dim targetFile As String = saveDialog.FileName
            ' The writer below opens in append mode, so an existing file is deleted first to make
            ' the output start fresh.
            AppUtilities.DeleteFileIfExists(targetFile)

            Using sw As IO.StreamWriter = New IO.StreamWriter(saveDialog.FileName, True)
                sw.WriteLine("<html>")
                sw.WriteLine("<head>")
                sw.WriteLine("<META http-equiv=Content-Type content=text/html; charset=windows-1252>")
                sw.WriteLine("<title>" + Me._defaultFileName + "</title>")
                sw.WriteLine("</head>")
                sw.WriteLine("<body text=#000000>")
                sw.WriteLine("<div align=left>")
                sw.WriteLine("<table width=100% border=0 cellpadding=0 cellspacing=1>")
                sw.WriteLine("<tr bgcolor=#BEA1F9>")

                ' The header row holds two cells, but each data line below joins three cell
                ' values.
                sw.WriteLine("<td width=40 nowrap><font color=#000000 face=Verdana, Arial, Helvetica, sans-serif" +
                             " size=2><strong>Word</strong></font></td>")

                sw.WriteLine("<td width=40 nowrap><font color=#000000 face=Verdana, Arial, Helvetica, sans-serif" +
                             " size=2><strong>Action</strong></font></td>")

                sw.WriteLine("")

                ' Each row joins cells 0, 1 and 2 with spaces into the _currentLine field. A cell
                ' whose Value is Nothing throws here, and the Catch then shows the error and skips
                ' opening the file.
                For _rowIndex = 0 To Me.WordGrid.RowCount - 1
                    Me._currentLine = Me.WordGrid.Rows(_rowIndex).Cells(0).Value.ToString
                    Me._currentLine = Me._currentLine + " " + Me.WordGrid.Rows(_rowIndex).Cells(1).Value.ToString

                    Me._currentLine = Me._currentLine + " " + Me.WordGrid.Rows(_rowIndex).Cells(2).Value.ToString
                    Me._currentLine = Replace(Me._currentLine, "", " ")
                    Me._currentLine = "" + Me._currentLine + ""
                    sw.WriteLine(Me._currentLine)
                Next

                ' The closing rows follow, and the report title goes into a highlighted footer
                ' row.
                sw.WriteLine("</td>")
                sw.WriteLine("<tr bgcolor=#FFFFCC>")
                sw.WriteLine("<td height = 26>")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("" + Me._reportTitle + "")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("")



                sw.WriteLine("</tr>")
                sw.WriteLine("</div>")
                sw.WriteLine("</table>")
                sw.WriteLine("</body>")
                FileClose(3)
                sw.Close()
            End Using
            ' Message 1709 is shown only after the writer has finished without an exception.
            MessageBox.Show(AppUtilities.Messages(1709))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Process.Start hands the saved file to the shell, which opens it with the program
        ' associated with its extension. This call sits outside the Try.
        Process.Start(saveDialog.FileName)

    End Sub


    ''' <summary>
    ''' Returns the caption through the ByRef caption parameter. Depending on Labels(12) and the
    ''' selected tab, the method also sets OptionLabel text and visibility, the CaptionPanel colour
    ''' and ClusterGrid visibility.
    ''' </summary>
    Public Sub BuildCaption(ByRef title As String, ByRef caption As String)
        Dim colorName As String = String.Empty

        ' The colour name is used only for one format on tab 0 and for the PAT3 format.
        ' FileTypeCode values outside 1 to 4 fall back to the same name as 1.
        Select Case AppUtilities.FileTypeCode
            Case 1 : colorName = "GRAY"
            Case 2 : colorName = "DARK_GRAY"
            Case 3 : colorName = "DARK_ORANGE"
            Case 4 : colorName = "PLUM"
            Case Else : colorName = "GRAY"
        End Select

        ' This default caption is kept for any Labels(12) value that has no Case below. For the
        ' PROP format it is also kept when the selected tab is not 0, 1 or 2.
        caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._statusText)
        caption += "_PRESENT_WORD_" + UCase(Me._dataSource)
        caption += "_ABSENT_WORD_" + UCase(Me._footerText)
        caption += "_ABSENT_WORD_" + UCase(Me._columnName)


        Select Case AppUtilities.Labels(12)
            Case "LabelInputFormatFREQ"
                ' The FREQ format swaps the order of _columnName and _footerText compared with the
                ' default, and it is the only case that sets CaptionPanel's colour.
                caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._statusText)
                caption += "_PRESENT_WORD_" + UCase(Me._dataSource)
                caption += "_ABSENT_WORD_" + UCase(Me._columnName)
                caption += "_ABSENT_WORD_" + UCase(Me._footerText)

                Me.CaptionPanel.BackColor = Color.White
            Case "LabelInputFormatWORD"
                caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._dataSource)
                caption += "_PRESENT_WORD_" + UCase(Me._columnName)

                ' On the first tab the third segment is _footerText. On any other tab it is
                ' message 1285.
                If Me.ResultTabs.SelectedIndex = 0 Then
                    caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                Else
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1285))
                End If

                caption += "_ABSENT_WORD_" + UCase(Me._statusText)

            Case "LabelInputFormatPROP"
                If Me.ResultTabs.SelectedIndex = 0 Then

                    ' On tab 0 the option label is hidden. On tabs 1 and 2 it is shown with the
                    ' status text.
                    Me.OptionLabel.Visible = False
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + UCase(Me._statusText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                    caption += "_ABSENT_WORD_"

                ElseIf Me.ResultTabs.SelectedIndex = 1 Then
                    Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                    Me.OptionLabel.Visible = True
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + UCase(Me._footerText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                    caption += "_ABSENT_WORD_"

                ElseIf Me.ResultTabs.SelectedIndex = 2 Then

                    Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                    Me.OptionLabel.Visible = True
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + UCase(AppUtilities.Messages(1404))
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                    caption += "_ABSENT_WORD_" + UCase(Me._columnName)
                End If

            Case "LabelInputFormatTERM"

                caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._dataSource)
                caption += "_PRESENT_WORD_" + UCase(Me._statusText)
                caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                ' The base TERM caption is replaced entirely when tab 1 is selected, and
                ' ClusterGrid is then shown.
                caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1476)) + "_OR_" + UCase(AppUtilities.Messages(1450))

                If Me.ResultTabs.SelectedIndex = 1 Then

                    caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._dataSource)
                    caption += "_PRESENT_WORD_" + UCase(Me._statusText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                    caption += "_ABSENT_WORD_"
                    Me.ClusterGrid.Visible = True
                End If

            Case "LabelInputFormatPAT1"

                Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                Me.OptionLabel.Visible = True
                caption = "CHOOSE_FROM_OPTIONS"
                caption += "_PRESENT_WORD_" + UCase(AppUtilities.Messages(1473)) + "_" + UCase(AppUtilities.Messages(1474))
                caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                caption += "_ABSENT_WORD_"

            Case "LabelInputFormatPAT2"
                Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                Me.OptionLabel.Visible = True
                caption = "CHOOSE_FROM_OPTIONS"


                ' Tab 0 keeps the option label and puts colorName before the data source. Every
                ' other tab hides the label, drops the colour and shows ClusterGrid.
                If Me.ResultTabs.SelectedIndex = 0 Then

                    caption += "_PRESENT_WORD_" + colorName + UCase(Me._dataSource)
                    caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))

                Else
                    Me.OptionLabel.Visible = False
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + UCase(Me._dataSource)
                    caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                    Me.ClusterGrid.Visible = True

                End If

                ' This closing segment is added after either branch.
                caption += "_ABSENT_WORD_"

            Case "LabelInputFormatPAT3"
                Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                Me.OptionLabel.Visible = True

                caption = "CHOOSE_FROM_OPTIONS"
                caption += "_PRESENT_WORD_" + colorName + UCase(Me._dataSource)
                caption += "_ABSENT_WORD_" + UCase(Me._footerText) + " " + UCase(AppUtilities.Messages(1550))
                caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))

                ' Tab 1 replaces the base PAT3 caption and hides the option label.
                If Me.ResultTabs.SelectedIndex = 1 Then
                    Me.OptionLabel.Visible = False
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + UCase(Me._dataSource)
                    caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                    caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                End If

                ' Tab 2 overrides the caption only when IsDirty is set. Without it, tab 2 keeps
                ' the base caption, including message 1550, and the label stays visible.
                If AppUtilities.IsDirty And Me.ResultTabs.SelectedIndex = 2 Then
                    Me.OptionLabel.Text = UCase(Me._statusText) + "_ABSENT_WORD_"
                    Me.OptionLabel.Visible = True
                    caption = "CHOOSE_FROM_OPTIONS"
                    caption += "_PRESENT_WORD_" + colorName + UCase(Me._dataSource)
                    caption += "_ABSENT_WORD_" + UCase(Me._footerText)
                End If


            Case "LabelInputFormatDOXA_ADMIN"
                caption = "CHOOSE_FROM_OPTIONS" + UCase(Me._statusText)
                caption += "_PRESENT_WORD_" + UCase(Me._dataSource)
                caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1450))
                caption += "_ABSENT_WORD_" + UCase(AppUtilities.Messages(1470))

        End Select

    End Sub
End Class
