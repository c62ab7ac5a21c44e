Imports System.IO
Imports System.Text

Partial Friend NotInheritable Class MainForm15
    Inherits Form

    ''' <summary>
    ''' Dispatches on the clicked item's text. A fixed decoded label saves all contexts, the strip's
    ''' first item reformats the grid, and the Messages(1735) and Messages(1734) entries export the
    ''' grid. The menu is hidden before any of these run.
    ''' </summary>
    Private Sub ExportMenuClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ContextMenuStrip1.Hide()
        Dim strCount As String = e.ClickedItem.ToString()
        Dim dgw As DataGridView = TabellaCo
        Dim sfdPAJEK As New SaveFileDialog
        ' SCH starts as a one-character string holding Chr(0). That value is the schema passed to
        ' ExportGridToExcel unless the Labels(62) switch selects "Schema3".
        Dim SCH As String = Chr(0)
        ' Case expressions are tested top to bottom and only the first match runs, so if two
        ' entries ever share the same text, the later branch is never reached.
        Select Case strCount
            Case EnvironmentProbe.DecodeText(-354064971)

                ' The table title is built from a literal prefix, the upper-cased DomainName and a
                ' decoded suffix. It is left in the shared LastError field before the contexts are
                ' saved.
                AppUtilities.LastError = "CO-OCCURRENCES TABLE " & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeText(-353541892)

                ' Saving only happens while this form is visible; on a hidden form this entry does
                ' nothing.
                If Me.Visible = True Then
                    dgw = TabellaCo
                    Dim DTBB As New DataTable
                    ' The new DataTable is immediately replaced. TryCast yields the grid's
                    ' DataSource when it is a DataTable and Nothing otherwise, and that result is
                    ' what SaveAllContexts receives.
                    DTBB = TryCast(dgw.DataSource, DataTable)
                    Dim outName As String = Nothing
                    Statistics.SaveAllContexts(DTBB, outName)

                End If

            ' The comparison uses the live text of the strip's first item, so this branch stays
            ' matched if that item is renamed.
            Case ContextMenuStrip1.Items(0).Text

                ' Columns from index 1 on hold numbers and get two decimals, so 3.14159 displays
                ' as 3.14. Column 0 keeps its label text unformatted. The format changes only the
                ' display, not the stored values.
                For _rowIndex = 1 To TabellaCo.Columns.Count - 1
                    TabellaCo.Columns(_rowIndex).DefaultCellStyle.Format = "0.00"
                Next

                ' The label column takes 40 percent of the grid width. The division yields a
                ' Double that is rounded on assignment, so a 901-pixel grid gives 360.4 and a
                ' width of 360.
                TabellaCo.Columns(0).Width = TabellaCo.Width * 40 / 100

                For i As Integer = 1 To TabellaCo.Columns.Count - 1
                    TabellaCo.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next

                TabellaCo.Refresh()
                TabellaCo.Show()

            ' Labels(62) works as a one-shot switch. The value "1" makes this export use "Schema3"
            ' and is then cleared, so the next export falls back to the Chr(0) schema.
            Case AppUtilities.Messages(1735)

                Select Case AppUtilities.Labels(62)

                    Case "1"

                        SCH = "Schema3"

                        AppUtilities.ExportGridToExcel(dgw, SCH)

                        AppUtilities.Labels(62) = String.Empty

                    Case Else

                        AppUtilities.ExportGridToExcel(dgw, SCH)

                End Select

            ' Both branches pass the same schema; the "1" branch differs only in clearing the
            ' Labels(62) switch afterwards.
            Case AppUtilities.Messages(1734)
                Select Case AppUtilities.Labels(62)
                    Case "1"
                        AppUtilities.ExportGridToDelimited(dgw, "Schema5CORpdf")
                        AppUtilities.Labels(62) = String.Empty
                    Case Else
                        AppUtilities.ExportGridToDelimited(dgw, "Schema5CORpdf")
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Exports from the second strip but refuses to run on an empty grid. With no rows it shows a
    ''' message and returns before hiding the strip or reading the clicked item. Unlike the first
    ''' strip, it ignores the Labels(62) switch.
    ''' </summary>
    Private Sub PrintMenuClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        If TabellaCo.Rows.Count < 1 Then
            MsgBox(EnvironmentProbe.DecodeText(-354002527))
            Exit Sub
        End If

        Dim strCount As String = e.ClickedItem.ToString()
        Dim dgw As DataGridView = TabellaCo
        ContextMenuStrip2.Hide()
        Dim sfdPAJEK As New SaveFileDialog
        Dim SCH As String = Chr(0)
        Select Case strCount
            Case AppUtilities.Messages(1735)

                AppUtilities.ExportGridToExcel(dgw, SCH)

            Case AppUtilities.Messages(1734)

                AppUtilities.ExportGridToDelimited(dgw, "Schema5CORpdf")

        End Select

    End Sub

    ''' <summary>
    ''' Opens the second strip at the mouse position, which is relative to the clicked control.
    ''' CType throws if the sender is not a Control.
    ''' </summary>
    Private Sub ShowContextMenu(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ContextMenuStrip2.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Writes two delimited files in turn, each behind its own save dialog and query. The second
    ''' dialog appears even when the first was cancelled or its write failed.
    ''' </summary>
    Private Sub SaveDataFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_SAVE.Click

        Dim exSep As String = Nothing

        ' DelimiterKind picks the separator: 0 gives a tab, 1 a semicolon, 2 a space, and any
        ' other value falls back to a tab.
        If AppUtilities.DelimiterKind = 0 Then
            exSep = Chr(9)
        ElseIf AppUtilities.DelimiterKind = 1 Then
            exSep = ";"
        ElseIf AppUtilities.DelimiterKind = 2 Then
            exSep = " "
        Else
            exSep = Chr(9)
        End If

        Dim sfde As New SaveFileDialog

        With sfde

            .FileName = EnvironmentProbe.DecodeText(-354112745)
            .Filter = EnvironmentProbe.DecodeText(-354084530)
            .Title = EnvironmentProbe.DecodeText(-354084517)
            .InitialDirectory = AppUtilities.DataFolderPath

        End With

        ' The export needs both an OK result and a non-empty file name; otherwise this block is
        ' skipped without querying.
        If (sfde.ShowDialog() = System.Windows.Forms.DialogResult.OK) AndAlso sfde.FileName <> String.Empty Then

            Dim dyn As DataTable
            ' The query text passes through the shared CommandText field, which every later query
            ' in this class overwrites.
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353542076)
            dyn = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim ln As String = Nothing

            Try

                Dim EnT As String = sfde.FileName
                ' The old file is deleted first because the writer below opens in append mode.
                ' Without the delete, new rows would follow the earlier file's contents.
                AppUtilities.DeleteFileIfExists(EnT)

                Using sw As New StreamWriter(sfde.FileName, True, Encoding.UTF8)

                    sw.WriteLine(EnvironmentProbe.DecodeText(-354112902) & exSep & EnvironmentProbe.DecodeText(-354112998) & exSep & EnvironmentProbe.DecodeText(-354349895))

                    For _rowIndex = 0 To dyn.Rows.Count - 1
                        ln = Nothing
                        ' Str gives non-negative numbers a leading space and throws on non-numeric
                        ' values, which the Catch below reports. Each line also ends with a
                        ' separator. With a tab separator, the values 5, 7 and 2 become " 5", " 7"
                        ' and " 2", each followed by a tab.
                        ln = Str(dyn.Rows(_rowIndex)(0)) & exSep & Str(dyn.Rows(_rowIndex)(1)) & exSep & Str(dyn.Rows(_rowIndex)(2)) & exSep
                        sw.WriteLine(ln)
                    Next

                    ' The Using block disposes the writer on exit in any case, including when an
                    ' exception jumps to the Catch.
                    sw.Close()
                End Using

            Catch ex As Exception

                ' Any failure in deleting, opening or writing is shown as a message, and execution
                ' continues to the second export.
                MessageBox.Show(ex.Message)

            End Try

        End If

        ' The second file repeats the pattern with its own default name and query, sharing the
        ' filter, title and folder of the first dialog.
        Dim sfd2 As New SaveFileDialog

        With sfd2

            .FileName = EnvironmentProbe.DecodeText(-354349117)
            .Filter = EnvironmentProbe.DecodeText(-354084530)
            .Title = EnvironmentProbe.DecodeText(-354084517)
            .InitialDirectory = AppUtilities.DataFolderPath

        End With

        If (sfd2.ShowDialog() = System.Windows.Forms.DialogResult.OK) AndAlso sfd2.FileName <> String.Empty Then

            Dim dyn2 As DataTable
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353541188)
            dyn2 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim ln2 As String = Nothing

            Try

                Dim EnT2 As String = sfd2.FileName
                AppUtilities.DeleteFileIfExists(EnT2)

                Using sw2 As New StreamWriter(sfd2.FileName, True, Encoding.UTF8)

                    ' Two headings here; the first reuses the second heading of the earlier file.
                    sw2.WriteLine(EnvironmentProbe.DecodeText(-354112998) & exSep & EnvironmentProbe.DecodeText(-354112981))

                    For _rowIndex = 0 To dyn2.Rows.Count - 1
                        ln2 = Nothing
                        ' Only the first value passes through Str. The second is appended as the
                        ' table holds it, and these lines carry no trailing separator.
                        ln2 = Str(dyn2.Rows(_rowIndex)(0)) + exSep + dyn2.Rows(_rowIndex)(1)
                        sw2.WriteLine(ln2)
                    Next

                    sw2.Close()
                End Using

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Header-row clicks arrive with RowIndex -1 and are ignored. The SaveContextsItem check splits
    ''' the behaviour: unchecked, column 0 opens a chart and other columns offer a record export;
    ''' checked, a data cell writes a highlighted context report.
    ''' </summary>
    Private Sub GridCellClicked(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TabellaCo.CellClick

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If SaveContextsItem.Checked = False Then

            Dim citem1 As Integer = e.RowIndex
            If citem1 >= 0 Then
                Dim citem2 As Integer = e.ColumnIndex
                ' Column 0 holds the row label; clicks there pass the whole row to the chart
                ' dialog.
                If citem2 < 1 Then

                    Dim strC1 As String = TabellaCo.Rows(e.RowIndex).Cells(0).Value
                    ' The clicked label and a fixed tag are placed in shared Labels slots before
                    ' the dialog opens.
                    AppUtilities.Labels(7) = strC1

                    AppUtilities.Labels(12) = "TW_IN_CO"

                    ' ConnectFailureCode serves here as a count of filled slots. It starts at 0,
                    ' grows by one per column name, and is reset after the dialog, so the cleanup
                    ' loop knows how far to clear.
                    AppUtilities.ConnectFailureCode = 0
                    ' A VB array bound of ColumnCount creates ColumnCount+1 elements. With 5
                    ' columns the indexes run 0 to 5, the loops fill 1 to 4, and indexes 0 and 5
                    ' stay unset.
                    AppUtilities.SearchTerms = New String(TabellaCo.ColumnCount) {}
                    AppUtilities.ColumnNames = New String(TabellaCo.ColumnCount) {}

                    ' Copies column names from index 1 onward; with 5 columns this fills four
                    ' names and leaves the counter at 4.
                    For _rowIndex = 1 To TabellaCo.ColumnCount - 1
                        AppUtilities.ColumnNames(_rowIndex) = TabellaCo.Columns(_rowIndex).Name
                        AppUtilities.ConnectFailureCode += 1
                    Next
                    For _columnIndex = 1 To TabellaCo.ColumnCount - 1
                        AppUtilities.SearchTerms(_columnIndex) = TabellaCo.Rows(e.RowIndex).Cells(_columnIndex).Value
                    Next

                    Dim myONE As New ChartForm

                    ' ShowDialog is modal, so the arrays stay filled while the chart is open, and
                    ' the cleanup below runs only after it closes.
                    myONE.ShowDialog()

                    ' Clears exactly the slots the counter recorded, then zeroes the counter, so
                    ' no later reader sees this row's names or values.
                    For _rowIndex = 1 To AppUtilities.ConnectFailureCode
                        AppUtilities.ColumnNames(_rowIndex) = String.Empty
                        AppUtilities.SearchTerms(_rowIndex) = String.Empty
                    Next
                    AppUtilities.ConnectFailureCode = 0
                Else

                    ' A column whose name matches this decoded name offers no export.
                    If TabellaCo.Columns(e.ColumnIndex).Name = EnvironmentProbe.DecodeText(-354079288) Then

                        Exit Sub
                    End If

                    ' CType rounds a fractional cell value half to even. So 0.4 and 0.5 become 0
                    ' and return here, while 0.6 becomes 1 and continues. A non-numeric cell
                    ' throws.
                    Dim val As Integer = CType(TabellaCo.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Integer)

                    If val = 0 Then

                        Exit Sub
                    End If

                    Dim strC0 As String

                    strC0 = (TabellaCo.Rows(e.RowIndex).Cells(0).Value)

                    ' Labels(4) receives the trimmed row label and Labels(2) the main keyword
                    ' before the prompt is built.
                    AppUtilities.Labels(4) = Trim(TabellaCo.Rows(e.RowIndex).Cells(0).Value)

                    AppUtilities.Labels(2) = KeywordBox.Text

                    Dim ofwd As String = Nothing

                    ' The keyword option decides which box supplies the keyword; the alternate
                    ' path also sets Labels(1) to "ITA".
                    If UseKeywordItem.Checked = True Then
                        ofwd = KeywordBox.Text
                    Else
                        AppUtilities.Labels(1) = "ITA"
                        ofwd = AlternateKeywordBox.Text

                    End If
                    Dim uKnow = e.ColumnIndex
                    Dim strT As String = TabellaCo.Columns(e.ColumnIndex).Name
                    ' The prompt names the row label, the column name and the cell count; Str
                    ' gives the count a leading space.
                    Dim lw As Object = MsgBox(AppUtilities.Messages(499) & "  " & UCase(AppUtilities.Labels(4)) & "  " & LCase(AppUtilities.Messages(979)) & "  " & strT & "  " & LCase(AppUtilities.Messages(785)) & "  " & Str(val) & "  " & AppUtilities.Messages(1207) & "  " & AppUtilities.Messages(1466) & "  " & LCase(AppUtilities.Messages(313)) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                    Dim oink As String = "FEcxDOC"
                    If lw = vbYes Then
                        ' Labels(2) is replaced by the chosen keyword only on Yes; after No it
                        ' keeps the main box text set above.
                        AppUtilities.Labels(2) = ofwd
                        ReportExporter2.ExportRecordsToFile(oink, strT, uKnow)
                    End If
                End If
            End If
        Else

            ' In this mode, column 0 clicks only show a message.
            If e.ColumnIndex < 1 Then
                MsgBox(EnvironmentProbe.DecodeText(-354109780))
            Else
                ' CInt applies the same rounding as above, so a zero or near-zero cell returns
                ' without prompting.
                Dim cellValue As Integer = CInt(TabellaCo.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                If cellValue = 0 Then
                    Exit Sub
                End If

                Dim withIds As Short = 0
                ' withIds is 1 when the named table exists; it later adds the context id to each
                ' member line.
                If AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354110357)) Then
                    withIds = 1
                End If

                AppUtilities.Labels(4) = Trim(TabellaCo.Rows(e.RowIndex).Cells(0).Value)
                ' The row label is the first word and the column name the second. Both are
                ' upper-cased for titles and searches.
                AppUtilities.Labels(3) = TabellaCo.Columns(e.ColumnIndex).Name
                Dim secondWord As String = UCase(AppUtilities.Labels(3))

                Dim answer As Object = MsgBox(AppUtilities.Messages(1207) & EnvironmentProbe.DecodeText(-354026867) & AppUtilities.Messages(507) & EnvironmentProbe.DecodeText(-354109888) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeText(-354109868) & AppUtilities.Messages(1254) & EnvironmentProbe.DecodeText(-354109888) & secondWord & EnvironmentProbe.DecodeText(-354109868) & AppUtilities.Messages(969), MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                If answer = vbYes Then
                    ' The default file name joins both upper-cased words between decoded parts.
                    Dim fileTitle As String = UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeText(-354029368) & secondWord & EnvironmentProbe.DecodeText(-354110465)

                    Dim sfd As New SaveFileDialog
                    With sfd
                        .FileName = fileTitle
                        .Filter = EnvironmentProbe.DecodeText(-354109448)
                        .Title = EnvironmentProbe.DecodeText(-354109545)
                        .InitialDirectory = AppUtilities.DataFolderPath
                    End With

                    ' Cancelling, or leaving the name empty, returns before any database statement
                    ' runs.
                    If Not (sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK) Or sfd.FileName = String.Empty Then
                        Exit Sub
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    Dim upperWord As String = UCase(Trim(secondWord))

                    ' These two conditional updates run here and again at the end, inside the
                    ' writer block, bracketing the statements below.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354109857))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354069012))

                    ' The keyword option picks the statement prefix. The row label is spliced
                    ' between fixed parts and the statement is executed directly.
                    If UseKeywordItem.Checked Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353541489) & AppUtilities.Labels(4) & EnvironmentProbe.DecodeText(-353541577)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353540724) & AppUtilities.Labels(4) & EnvironmentProbe.DecodeText(-353541577)
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim firstWord As String = AppUtilities.Labels(4)

                    ' The same conditional update runs before and after the two statements built
                    ' from the upper-cased second word.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354109367))

                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353540893) & upperWord & EnvironmentProbe.DecodeText(-354108608)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354108568)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354109367))

                    firstWord = AppUtilities.Labels(4)

                    Dim firstTable As New DataTable
                    Dim secondTable As New DataTable

                    ' The lemma option picks the query prefix. The same prefix and suffix are
                    ' applied to both words, and the first column of each result gives the forms
                    ' searched for in every context.
                    If UseLemmasItem.Checked Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354111333) & AppUtilities.Labels(4) & EnvironmentProbe.DecodeText(-354110522)
                        firstTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354111333) & secondWord & EnvironmentProbe.DecodeText(-354110522)
                        secondTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353540152) & AppUtilities.Labels(4) & EnvironmentProbe.DecodeText(-354110522)
                        firstTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353540152) & secondWord & EnvironmentProbe.DecodeText(-354110522)
                        secondTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    End If

                    ' These counts bound the two highlighting loops; an empty result means no
                    ' marking for that word.
                    Dim firstCount As Long = firstTable.Rows.Count
                    Dim secondCount As Long = secondTable.Rows.Count
                    Dim reportTitle As String = fileTitle

                    Dim outFile As String = sfd.FileName
                    ' Deleted first for the same reason as in SaveDataFiles: the writer appends.
                    ' No encoding is given, so StreamWriter writes UTF-8 without a byte order
                    ' mark.
                    AppUtilities.DeleteFileIfExists(outFile)

                    Using sw As New StreamWriter(sfd.FileName, True)
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110589))
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110821) & reportTitle & EnvironmentProbe.DecodeText(-354109521))
                        sw.WriteLine(String.Empty)
                        sw.WriteLine(String.Empty)
                        ' Today and TimeOfDay are turned into text with the current culture's
                        ' formats.
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110874) & Today & EnvironmentProbe.DecodeText(-354052025) & TimeOfDay)
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110945) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeText(-354110080) & UCase(secondWord) & EnvironmentProbe.DecodeText(-354110064))
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))
                        sw.WriteLine(New String("-"c, 80))
                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))

                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354108787)
                        ' Each row of this result produces one block of the report: an optional
                        ' member line, then the highlighted context text framed by separator
                        ' lines.
                        Dim contexts As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim rowCount As Long = contexts.Rows.Count

                        Dim contextText As String
                        Dim firstPos As Short
                        Dim secondPos As Short
                        Dim wordIndex As Long
                        Dim memberIndex As Long
                        Dim memberLine As String

                        ' Although named _columnIndex, this counter walks the rows of the contexts
                        ' table.
                        For _columnIndex = 0 To rowCount - 1
                            contextText = contexts.Rows(_columnIndex)(EnvironmentProbe.DecodeText(-354110175))
                            sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))

                            For _indexB = 0 To firstCount - 1
                                ' The context text and the form are both upper-cased and padded on
                                ' each side with the same decoded string, so the search ignores
                                ' case and matches only whole delimited forms. InStr returns the
                                ' first match position, or 0. Because both strings get the same
                                ' pad, a match at padded position p puts the form's first
                                ' character at original position p.
                                firstPos = InStr(1, EnvironmentProbe.DecodeText(-354032587) & UCase(contextText) & EnvironmentProbe.DecodeText(-354032587), EnvironmentProbe.DecodeText(-354032587) & UCase(firstTable.Rows(_indexB)(0)) & EnvironmentProbe.DecodeText(-354032587))
                                If firstPos > 0 Then
                                    ' The matched span is cut from the original text with Left and
                                    ' Mid, so its original case is kept, and it is wrapped in two
                                    ' decoded markers. Only the first occurrence of each form is
                                    ' wrapped.
                                    contextText = Strings.Left(contextText, firstPos - 1) & EnvironmentProbe.DecodeText(-354110160) & Mid(contextText, firstPos, Len(firstTable.Rows(_indexB)(0))) & EnvironmentProbe.DecodeText(-354110256) & Mid(contextText, firstPos + Len(firstTable.Rows(_indexB)(0)))
                                End If
                            Next

                            ' The second word's forms are searched in text that already carries
                            ' the first word's markers.
                            For wordIndex = 0 To secondCount - 1
                                secondPos = InStr(1, EnvironmentProbe.DecodeText(-354032587) & UCase(contextText) & EnvironmentProbe.DecodeText(-354032587), EnvironmentProbe.DecodeText(-354032587) & UCase(secondTable.Rows(wordIndex)(0)) & EnvironmentProbe.DecodeText(-354032587))
                                If secondPos > 0 Then
                                    contextText = Strings.Left(contextText, secondPos - 1) & EnvironmentProbe.DecodeText(-354110160) & Mid(contextText, secondPos, Len(secondTable.Rows(wordIndex)(0))) & EnvironmentProbe.DecodeText(-354110256) & Mid(contextText, secondPos + Len(secondTable.Rows(wordIndex)(0)))
                                End If
                            Next

                            AppUtilities.CleanText(contextText)

                            Dim contextId As Long = contexts.Rows(_columnIndex)(EnvironmentProbe.DecodeText(-354110238))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354110229) & contextId
                            Dim members As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' Reusing rowCount for the member count does not shorten the outer
                            ' loop, because a VB For loop evaluates its upper bound once on entry.
                            ' The member loop below reads the new value.
                            rowCount = members.Rows.Count

                            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354108881)
                            AppUtilities.FileSizeBytes = 0
                            ' FileSizeBytes is zeroed first, so a failed scalar query leaves 0,
                            ' which suppresses the member line.
                            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            Dim total As Long = AppUtilities.FileSizeBytes

                            ' The member line is written only when the count exceeds 1.
                            If total > 1 Then
                                memberLine = Nothing
                                memberLine = EnvironmentProbe.DecodeText(-354110398)
                                If withIds = 1 Then
                                    memberLine = memberLine & EnvironmentProbe.DecodeText(-354110337) & Trim(contextId) & EnvironmentProbe.DecodeText(-354110421)
                                End If
                                ' Each member row adds its trimmed value between a decoded prefix
                                ' and the shared closing string.
                                For memberIndex = 0 To rowCount - 1
                                    memberLine = memberLine & EnvironmentProbe.DecodeText(-354110406) & Trim(members.Rows(memberIndex)(EnvironmentProbe.DecodeText(-354079288))) & EnvironmentProbe.DecodeText(-354110421)
                                Next
                                sw.WriteLine(memberLine)
                            End If

                            sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))
                            sw.WriteLine(contextText)
                            sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))
                        Next

                        sw.WriteLine(EnvironmentProbe.DecodeText(-354110956))

                        ' Repeats the opening pair of updates while the writer is still open.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354109857))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354069012))
                    End Using

                    Cursor.Current = Cursors.Default
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a help topic when show_SepXL is clicked, passing this form as the owner.
    ''' </summary>
    Private Sub CloseCurrentForm(sender As System.Object, e As System.EventArgs) Handles show_SepXL.Click
        AppUtilities.ShowHelpTopic(EnvironmentProbe.DecodeText(-353540245), Me)
    End Sub

    ''' <summary>
    ''' With IsVisible set, cells are coloured by z-score. Otherwise every data cell from column 1
    ''' is reset to white, and column 0 keeps its colour.
    ''' </summary>
    Private Sub ResetCellColors(sender As System.Object, e As System.EventArgs)
        If AppUtilities.IsVisible Then
            AppUtilities.ColorizeCellsByZScore(TabellaCo)
        Else
            Dim rowCount As Integer = TabellaCo.RowCount
            Dim lastColumn As Integer = TabellaCo.ColumnCount - 1
            For _rowIndex = 0 To rowCount - 1
                For _columnIndex = 1 To lastColumn
                    TabellaCo.Rows(_rowIndex).Cells(_columnIndex).Style.BackColor = Color.White
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Forwards to ExportButtonClick with this form as sender and empty event data.
    ''' </summary>
    Private Sub OnRefreshRequested(sender As System.Object, e As System.EventArgs)
        ExportButtonClick(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' A panel height of 60 marks the panel as shown; ToggleSearchPanel compares the height against
    ''' 30 to tell the two states apart.
    ''' </summary>
    Private Sub ShowSearchPanel(sender As System.Object, e As System.EventArgs)


        SearchPanel.Height = 60
        SearchPanel.Visible = True
        Me.WindowState = FormWindowState.Maximized


        ' Relayout runs after maximising, so sizes follow the new window bounds.
        Call OnResizeLayout(Me, New EventArgs())

        ' Making the toolstrip text box multiline lets it be moved to the top edge.
        Me.SearchTextBox.TextBox.Multiline = True

        Me.SearchTextBox.TextBox.Location = New Point(Me.SearchTextBox.TextBox.Location.X, 0)
        Dim instru As String = "CONTEXTi0201"
        Dim cont As String = String.Empty
        ' The template name and the shared search keyword go to BuildTemplate along with cont;
        ' whatever cont then holds is shown upper-cased.
        AppUtilities.BuildTemplate(instru, cont, AppUtilities.SearchKeyword)

        SearchTextBox.TextBox.Text = UCase(cont)

    End Sub


    Private Sub HideSearchPanel(sender As System.Object, e As System.EventArgs)


        ' Height 20 is below the toggle threshold of 30, so the next toggle shows the panel again.
        SearchPanel.Height = 20
        SearchTextBox.TextBox.Text = String.Empty
        SearchPanel.Visible = False
        Call OnResizeLayout(Me, New EventArgs())

    End Sub

    Private Sub ToggleSearchPanel(sender As System.Object, e As System.EventArgs) Handles ToggleSearchButton.Click
        ' Heights 20 and 60 act as the hidden and shown states, and the button icon is swapped to
        ' match.
        If SearchPanel.Height < 30 Then

            ShowSearchPanel(Me, New EventArgs())

            ToggleSearchButton.Image = Resources2.ResourceBitmap69

        Else

            HideSearchPanel(Me, New EventArgs())

            ToggleSearchButton.Image = Resources2.ResourceBitmap61

        End If

    End Sub


    ''' <summary>
    ''' Has an empty body, so any event wired to it does nothing.
    ''' </summary>
    Private Sub NoOpHandler(sender As System.Object, e As System.EventArgs)


    End Sub

End Class
