Imports System.IO
Imports System.Text

Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on ColumnCount. When it is 1 and Fields(1) holds a word, it moves to state 3, hides the
    ''' logo, sets EndIndex and builds the report through LoadReport. When it is 1 and Fields(1) is
    ''' empty, nothing happens. With any other value, the ExportForm default instance opens as a
    ''' modal dialog.
    ''' </summary>
    Private Sub ConfirmEntry()
        If AppUtilities.ColumnCount = 1 Then
            If AppUtilities.Fields(1) = String.Empty Then
            Else
                AppUtilities.ColumnCount = 3
                Me.LogoBox.Visible = False
                ' EndIndex is set to 57 just before LoadReport runs, and closing the form puts it
                ' back to 0.
                AppUtilities.EndIndex = 57
                LoadReport()
            End If
        Else
            ' Labels(12) and StateNames(1) are set before the modal dialog opens. Labels(12) is
            ' cleared after ShowDialog returns, so its value exists only while the dialog is
            ' shown.
            AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-353957923)
            AppUtilities.StateNames(1) = Me.StatusLabel.Text
            Call My.Forms.ExportForm.ShowDialog()
            AppUtilities.Labels(12) = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Handles a ListMenu choice. It first works out IncludeTotals from the first menu caption,
    ''' then branches on the clicked caption. One fixed caption builds LastError and processes the
    ''' grid's table. The first item switches between two queries and rebinds the grid.
    ''' Messages(1735) and Messages(1734) export the grid to Excel or to a delimited file.
    ''' </summary>
    Private Sub OnMenuItemClicked2(sender As Object, e As ToolStripItemClickedEventArgs) Handles ListMenu.ItemClicked
        Dim stbNumbers As String
        Me.ListMenu.Hide()
        ' The caption is read before any branch rewrites it. The check below compares it with the
        ' upper-cased text of CheckBox9, or of CheckBox10 when 9 is unchecked: if the caption
        ' contains that text, IncludeTotals is False, otherwise True.
        Dim firstItemText As String = Me.ListMenu.Items(0).Text
        If Me.CheckBox9.Checked Then
            If firstItemText.Contains(UCase(Me.CheckBox9.Text)) Then
                AppUtilities.IncludeTotals = False
            Else
                AppUtilities.IncludeTotals = True
            End If
        Else
            If firstItemText.Contains(UCase(Me.CheckBox10.Text)) Then
                AppUtilities.IncludeTotals = False
            Else
                AppUtilities.IncludeTotals = True
            End If
        End If
        Dim text2 As String = String.Empty
        ' Cell (1,1) is read only when the grid has at least two rows and two columns and the cell
        ' holds a value. Otherwise text2 stays empty and flag_Integer stays True.
        If Me.DataGrid.Rows.Count > 1 AndAlso Me.DataGrid.Columns.Count > 1 AndAlso Me.DataGrid.Rows(1).Cells(1).Value IsNot Nothing Then
            text2 = Me.DataGrid.Rows(1).Cells(1).Value.ToString
        End If
        ' flag_Integer becomes False if text2 contains either marker. It only decides which suffix
        ' is added to LastError below.
        Dim flag_Integer As Boolean = True
        If text2.Contains(EnvironmentProbe.DecodeString(-354028885)) Then
            flag_Integer = False
        End If
        If text2.Contains(EnvironmentProbe.DecodeString(-354028877)) Then
            flag_Integer = False
        End If
        Dim clickedText As String = e.ClickedItem.ToString
        Dim gridview As DataGridView = Me.DataGrid
        Dim sfd_Save As New SaveFileDialog()
        Dim FileName As String = EnvironmentProbe.DecodeString(-353979112)
        ' These Case values are computed at run time and tested in order, so if the clicked text
        ' matches more than one of them, only the first matching branch runs.
        Select Case clickedText
            Case EnvironmentProbe.DecodeString(-354064971)
                ' Four outcomes: ExportFormat 2 or any other value, crossed with flag_Integer True
                ' or False. All four share the same prefix and the upper-cased DomainName, and
                ' differ only in the suffix.
                If AppUtilities.ExportFormat = 2 Then
                    If flag_Integer Then
                        AppUtilities.LastError = EnvironmentProbe.DecodeString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-353978468)
                    Else
                        AppUtilities.LastError = EnvironmentProbe.DecodeString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-353978546)
                    End If
                Else
                    If flag_Integer Then
                        AppUtilities.LastError = EnvironmentProbe.DecodeString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-353978510)
                    Else
                        AppUtilities.LastError = EnvironmentProbe.DecodeString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-353978577)
                    End If
                End If
                ' The table is processed only while this form is visible. TryCast yields Nothing
                ' when the DataSource is not a DataTable, and that Nothing is what gets passed on.
                If Me.Visible Then
                    gridview = Me.DataGrid
                    Dim gridTable As New DataTable
                    gridTable = TryCast(gridview.DataSource, DataTable)
                    Statistics.ProcessTable(gridTable, stbNumbers)
                End If
            Case Me.ListMenu.Items(0).Text
                ' With ExportFormat 1, clicking the first item does nothing at all.
                If AppUtilities.ExportFormat = 1 Then Exit Sub
                ' Switches between two views. From True, it uses one query, sets IncludeTotals to
                ' False and writes a caption containing the filter text for FileTypeCode 1 to 4.
                ' Because the opening check sees that filter text in the caption, the next click
                ' gets False and takes the Else branch. Any other FileTypeCode leaves the caption
                ' unchanged.
                If AppUtilities.IncludeTotals Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353978658)
                    AppUtilities.IncludeTotals = False
                    Dim stbFilter As String = String.Empty
                    If Me.CheckBox9.Checked Then
                        stbFilter = UCase(Me.CheckBox9.Text)
                    Else
                        stbFilter = UCase(Me.CheckBox10.Text)
                    End If
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353965665) & stbFilter & EnvironmentProbe.DecodeString(-353965661)
                        Case 2
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353965647) & stbFilter
                        Case 3
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353965746) & stbFilter
                        Case 4
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353965727) & stbFilter
                    End Select
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353978750)
                    AppUtilities.IncludeTotals = True
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353978700)
                            Exit Select
                        Case 2
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353978807)
                            Exit Select
                        Case 3
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353978762)
                            Exit Select
                        Case 4
                            Me.ListMenu.Items(0).Text = EnvironmentProbe.DecodeString(-353978856)
                            Exit Select
                        Case Else
                            Exit Select
                    End Select
                End If
                ' The grid is unbound and its rows are cleared before the new table is bound, so
                ' no rows from the previous table remain.
                Dim freqTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Me.DataGrid.DataSource = Nothing
                Me.DataGrid.Rows.Clear()
                Me.DataGrid.DataSource = freqTable

                ' Column 0 stays as the label column. Columns 1 onward get a number format chosen
                ' by IncludeTotals and are right-aligned. The field _rowIndex serves as the loop
                ' counter here.
                For _rowIndex = 1 To Me.DataGrid.Columns.Count - 1
                    If AppUtilities.IncludeTotals Then
                        Me.DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-354028890)
                    Else
                        Me.DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.DecodeString(-353977920)
                    End If
                Next
                ' Column 0 takes 1.5/5, or 30%, of the grid width. For an 800-pixel grid, CInt(800
                ' * 1.5 / 5) gives 240.
                Me.DataGrid.Columns(0).Width = CInt(Me.DataGrid.Width * 1.5 / 5)
                Dim X As Integer
                For X = 1 To Me.DataGrid.Columns.Count - 1
                    Me.DataGrid.Columns(X).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next
                ' Freezing keeps column 0 in view during horizontal scrolling. After the cells are
                ' coloured, rows are sorted in descending order by column 1, which requires the
                ' query to return at least two columns.
                Me.DataGrid.Columns(0).Frozen = True
                AppUtilities.ColorizeCellsByZScore(Me.DataGrid)
                Me.DataGrid.Sort(Me.DataGrid.Columns(Me.DataGrid.Columns(1).Name), System.ComponentModel.ListSortDirection.Descending)
                Me.DataGrid.Refresh()
                Me.DataGrid.Show()
            ' These captions come from the Messages table, so a menu item reaches its branch only
            ' if its text matches the message exactly.
            Case AppUtilities.Messages(1735)
                If Me._flagSetting02 Then
                    FileName = EnvironmentProbe.DecodeString(-353977911)
                End If
                AppUtilities.ExportGridToExcel(gridview, FileName)
            Case AppUtilities.Messages(1734)
                Dim FileName1 As String = EnvironmentProbe.DecodeString(-353939631)
                AppUtilities.ExportGridToDelimited(gridview, FileName1)
        End Select
    End Sub

    ''' <summary>
    ''' Does anything only while IsTrialMode is True. It clears both fields and ColumnCount, then
    ''' unchecks every item. IsTrialMode is set to False before each uncheck, so OnItemChecked just
    ''' restores the flag and returns instead of running an analysis. The assignment after the loop
    ''' makes sure the flag ends True either way.
    ''' </summary>
    Private Sub OnClearSelectionClick(sender As Object, e As EventArgs) Handles L_add1.Click
        If Not AppUtilities.IsTrialMode Then Exit Sub
        AppUtilities.Fields(1) = String.Empty
        AppUtilities.Fields(2) = String.Empty
        AppUtilities.ColumnCount = 0
        For Each ctr As Object In Me.ColumnList.Items
            AppUtilities.IsTrialMode = False
            ctr.Checked = False
        Next
        Me.ColumnList.Enabled = False
        AppUtilities.IsTrialMode = True
        Me.UndoButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Header text is drawn on white in bold underlined 8-point type. It is green while IsAnimated
    ''' is False and orange otherwise. The font and the format are disposed once the text is drawn.
    ''' </summary>
    Private Sub OnDrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles ColumnList.DrawColumnHeader

        '-------------------------------------------------------------
        'PURPOSE: Draw the column header (green or orange depending on the current state)
        '-------------------------------------------------------------
        Dim objStringFormat As New StringFormat
        'Store the column text alignment.
        Select Case (e.Header.TextAlign)
            ' Left-aligned headers match no case, so they keep the StringFormat default of Near.
            Case HorizontalAlignment.Center
                objStringFormat.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right
                objStringFormat.Alignment = StringAlignment.Far
        End Select

        'Draw the standard header background.
        e.DrawBackground()
        'Draw the header text.
        e.Graphics.FillRectangle(Brushes.White, e.Bounds)
        Dim objFont As New Font(EnvironmentProbe.DecodeString(-354029936), 8, FontStyle.Bold Or (FontStyle.Underline))

        If AppUtilities.IsAnimated = False Then
            e.Graphics.DrawString(e.Header.Text, objFont, Brushes.Green, CType(e.Bounds, RectangleF), objStringFormat)
        Else
            e.Graphics.DrawString(e.Header.Text, objFont, Brushes.Orange, CType(e.Bounds, RectangleF), objStringFormat)
        End If
        objFont.Dispose()
        objStringFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Only headers are custom-drawn; items are handed back to the default drawing.
    ''' </summary>
    Private Sub OnDrawItem(sender As Object, e As System.Windows.Forms.DrawListViewItemEventArgs) Handles ColumnList.DrawItem
        '-------------------------------------------------------------
        'PURPOSE: Draw the item with the default style
        '-------------------------------------------------------------
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' A False IsTrialMode marks a check change made by code: the flag is set back to True and
    ''' nothing else runs. Otherwise the handler uses the checked word or words in one of two ways.
    ''' It either runs a single-word query or builds a pair of words and calls LoadReport. After
    ''' that it opens ExportForm, unchecks everything and calls OnResetClick.
    ''' </summary>
    Private Sub OnItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ColumnList.ItemChecked
        '------------------------------------------------------------------------------
        '    PURPOSE: React to the checking of items in the list.
        '------------------------------------------------------------------------------
        If Not AppUtilities.IsTrialMode Then
            AppUtilities.IsTrialMode = True
            Exit Sub
        End If

        ' ContextWord ends up as the text of the last checked item in list order, and CheckedItems
        ' counts the checked items.
        Dim CheckedItems As Integer = 0
        Dim ContextWord As String
        For _rowIndex = 0 To Me.ColumnList.Items.Count - 1
            If Me.ColumnList.Items(_rowIndex).Checked Then
                ContextWord = Me.ColumnList.Items(_rowIndex).Text
                CheckedItems += 1
            End If
        Next

        ' In VB, a Nothing string compares equal to String.Empty, so this also returns when no
        ' item is checked and ContextWord was never assigned.
        If ContextWord = String.Empty Then
            Exit Sub
        End If

        ' With ckbActOnThis checked, a single checked item clears the earlier picks, so this word
        ' starts a new pair.
        If Me.ckbActOnThis.Checked Then
            If CheckedItems = 1 Then
                AppUtilities.Fields(1) = String.Empty
                AppUtilities.Fields(2) = String.Empty
            End If
        End If

        If Me.CheckBox9.Checked Then
            AppUtilities.StateNames(2) = UCase(Me.CheckBox9.Text)
        Else
            AppUtilities.StateNames(2) = UCase(Me.CheckBox10.Text)
        End If
        Me.LogoBox.Visible = False
        ' Labels(10) and Labels(3) both hold the word, and Labels(2) holds the trimmed marker
        ' text. The query below is built from Labels(2) and Labels(3).
        AppUtilities.Labels(10) = ContextWord
        AppUtilities.Labels(2) = Trim(Me.MarkerCombo.Text)
        AppUtilities.Labels(3) = AppUtilities.Labels(10)

        If Me.ckbAnalyzeAll.Checked Then
            Cursor.Current = Cursors.WaitCursor
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353977863) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-353978136)
            ' FileSizeBytes is set to 0 first, so a count left from an earlier run cannot pass the
            ' check below unless CountRows writes a new one.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' A count of 0, 1 or 2 shows the message and clears Labels(2) and Labels(3), leaving
            ' the item checked. Str(2) gives " 2", so the count appears with a leading space.
            If AppUtilities.FileSizeBytes < 3 Then
                MsgBox(EnvironmentProbe.DecodeString(-354106222) & UCase(AppUtilities.Labels(3)) & EnvironmentProbe.DecodeString(-353978211) & AppUtilities.Messages(672) & EnvironmentProbe.DecodeString(-353978207) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.DecodeString(-353978197) & AppUtilities.Messages(542), vbExclamation, EnvironmentProbe.DecodeString(-354033533))
                AppUtilities.Labels(2) = String.Empty
                AppUtilities.Labels(3) = String.Empty
                Exit Sub
            End If

            AppUtilities.StateCounts(15) = 2
            AppUtilities.StateNames(49) = EnvironmentProbe.DecodeString(-353978182)
            AppUtilities.Fields(1) = ContextWord
            Me.UndoButton.Enabled = True
            ' At most 10 characters of the word go into the caption. For example,
            ' Strings.Left("anticipation", 10) gives "anticipati".
            Me.UndoButton.Text = AppUtilities.Messages(316) & EnvironmentProbe.DecodeString(-353978296) & Strings.Left(AppUtilities.Labels(10), 10) & EnvironmentProbe.DecodeString(-354041183)
            AppUtilities.StateCodes(1) = 2
        Else
            Cursor.Current = Cursors.WaitCursor
            ' In pair mode the first word goes to Fields(1) and each later one to Fields(2).
            If AppUtilities.Fields(1) = String.Empty Then
                AppUtilities.Fields(1) = ContextWord
            Else
                AppUtilities.Fields(2) = ContextWord
            End If

            ' The checked items are counted again into the field _rowIndex, and that count decides
            ' the steps below.
            _rowIndex = 0
            For Each item As Object In Me.ColumnList.Items
                If item.Checked = True Then
                    _rowIndex += 1
                End If
            Next


            ' When exactly two items are checked but both fields hold the same word, the fields
            ' are rebuilt from list order. For example, with stored "B","B" and items A and B
            ' checked, the result is Fields(1)="A" and Fields(2)="B".
            If _rowIndex = 2 Then
                If AppUtilities.Fields(1) = AppUtilities.Fields(2) Then
                    AppUtilities.Fields(1) = String.Empty
                    AppUtilities.Fields(1) = String.Empty

                    For Each Fun As ListViewItem In Me.ColumnList.Items
                        If Fun.Checked = True Then
                            If AppUtilities.Fields(1) = String.Empty Then
                                AppUtilities.Fields(1) = Fun.Text
                            Else
                                AppUtilities.Fields(2) = Fun.Text
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If

            ' Two or more checked items lock the list, enable the undo button, set state 3 and
            ' build the report. With fewer than two, the handler waits for another check.
            If _rowIndex >= 2 Then
                Me.ColumnList.Enabled = False
                Me.UndoButton.Enabled = True
                Me.UndoButton.Text = UCase(AppUtilities.Messages(1530))
                Me.btnViewResults.Enabled = True
                AppUtilities.ColumnCount = 3
                AppUtilities.StateCodes(1) = 2
                Call LoadReport()
                If Me.DataGrid.Columns.Count < 4 Then
                    Me.lblNumberofVariables.Text = EnvironmentProbe.DecodeString(-353979075)
                Else
                    Me.lblNumberofVariables.Text = UCase(AppUtilities.Messages(1539) & EnvironmentProbe.DecodeString(-354044420) & AppUtilities.Messages(328) & EnvironmentProbe.DecodeString(-354033111))
                End If
                ' Error code 589 after LoadReport is cleared and ends the handler before the
                ' export dialog opens. The list stays disabled and its items stay checked.
                If AppUtilities.LastErrorCode = 589 Then
                    AppUtilities.LastErrorCode = 0
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            AppUtilities.StateNames(49) = EnvironmentProbe.DecodeString(-353978285)
        End If

        ' Both paths meet here. StateNames(49) and (50), Labels(12) and (20), StateNames(1) and
        ' StateCounts(15) are set before the modal dialog, and StateNames(49) and (50) are cleared
        ' after it closes.
        If Me.CheckBox9.Checked Then
            AppUtilities.StateNames(50) = EnvironmentProbe.DecodeString(-353966340)
        Else
            AppUtilities.StateNames(50) = EnvironmentProbe.DecodeString(-354041209)
        End If
        Me.ColumnList.Refresh()
        Cursor.Current = Cursors.WaitCursor
        Me.ColumnList.Refresh()
        AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-353957923)
        If Me.CheckBox9.Checked Then
            AppUtilities.Labels(20) = UCase(Me.CheckBox9.Text)
        Else
            AppUtilities.Labels(20) = UCase(Me.CheckBox10.Text)
        End If

        AppUtilities.StateNames(1) = ContextWord
        AppUtilities.StateCounts(15) = 2
        ' A new ExportForm is created and disposed here, whereas ConfirmEntry shows the default
        ' My.Forms instance.
        Dim voOption As New ExportForm()
        voOption.ShowDialog()
        voOption.Dispose()
        AppUtilities.StateNames(49) = String.Empty
        AppUtilities.StateNames(50) = String.Empty
        Cursor.Current = Cursors.Default
        ' The same flag step as in OnClearSelectionClick keeps these unchecks from starting an
        ' analysis. The False left behind is turned back to True at the end of OnResetClick.
        For Each ContextMap As ListViewItem In Me.ColumnList.CheckedItems
            AppUtilities.IsTrialMode = False
            ContextMap.Checked = False
        Next
        Me.ColumnList.Enabled = True
        AppUtilities.IsTrialMode = False
        Call OnResetClick(Me, New EventArgs)
        ' The row count comes from Str, so it shows with a leading space.
        Me.lblUnit.Text = AppUtilities.Messages(601) & EnvironmentProbe.DecodeString(-353956810) & Str(Me.DataGrid.Rows.Count) & EnvironmentProbe.DecodeString(-354033111)
        Return
    End Sub

    ''' <summary>
    ''' With CheckBox2 checked, only the level message is shown. Otherwise it writes one line per
    ''' grid value at or above a cut-off, but only when the checked table exists and a file name is
    ''' confirmed.
    ''' </summary>
    Private Sub OnExportClick(sender As Object, e As EventArgs) Handles ChiSquareExportButton.Click

        If Me.CheckBox2.Checked Then
            Call ShowLevelMessage()
            Exit Sub
        End If

        Dim point As Short = 0
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-353957533)) Then
            point = 1
        End If
        If point = 0 Then Exit Sub
        Dim SFILES As String = UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-353977874)
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.FileName = SFILES
        saveFileDialog1.Filter = EnvironmentProbe.DecodeString(-354135767)
        saveFileDialog1.Title = EnvironmentProbe.DecodeString(-354135860)
        saveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath
        ' Leaves when the dialog is not confirmed with OK or the chosen name is empty.
        If Not saveFileDialog1.ShowDialog() = DialogResult.OK Or saveFileDialog1.FileName = String.Empty Then Exit Sub
        Dim FileName As String = saveFileDialog1.FileName
        ' The file is deleted first, so the StreamWriter opened in append mode still starts an
        ' empty file.
        AppUtilities.DeleteFileIfExists(FileName)

        ' File number 1 is closed and reopened for output under the default name SFILES, and
        ' closed again after the loop. All lines are written through dev.
        Using dev As New StreamWriter(saveFileDialog1.FileName, True, Encoding.UTF8)
            FileClose(1)
            FileOpen(1, SFILES, OpenMode.Output)
            Dim dataTable2 As DataTable

            ' The cut-off is 3.84 when CheckBox9 is checked and 1.96 otherwise.
            Dim TAU As Single
            If Me.CheckBox9.Checked Then
                TAU = 3.84
            Else
                TAU = 1.96
            End If

            Dim IntRtows As Integer
            Dim FINTBank As String
            ' This is the same query as the IncludeTotals-True view of the menu handler.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353978750)
            dataTable2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Columns form the outer loop, so lines come out grouped by column. DBNull cells are
            ' skipped.
            For _rowIndex = 1 To dataTable2.Columns.Count - 1
                For IntRtows = 0 To dataTable2.Rows.Count - 1
                    If Not IsDBNull(dataTable2.Rows(IntRtows).Item(_rowIndex)) Then
                        If Val(dataTable2.Rows(IntRtows).Item(_rowIndex)) >= TAU Then
                            FINTBank = Nothing
                            ' A line is the column name from its fourth character on, then the
                            ' row's first cell, then the rounded value, with a separator between
                            ' each. For example, a column named "c__tree" gives "TREE".
                            FINTBank = Trim(UCase(Mid(dataTable2.Columns(_rowIndex).ColumnName, 4, Len(dataTable2.Columns(_rowIndex).ColumnName)))) & EnvironmentProbe.DecodeString(-354084397)
                            FINTBank += Trim(UCase(dataTable2.Rows(IntRtows).Item(0))) & EnvironmentProbe.DecodeString(-354084397)
                            Dim IvnBank As Short
                            ' Values above 999 are capped at 999. Math.Round rounds halves to
                            ' even, so the step below adds one when rounding went down. For
                            ' example, 4.5 rounds to 4 and then becomes 5, 5.5 rounds to 6 and
                            ' stays, and 998.5 becomes 999.
                            If Int(Math.Round(Val(dataTable2.Rows(IntRtows).Item(_rowIndex)))) > 999 Then
                                IvnBank = 999
                            Else
                                IvnBank = CShort(Int(Math.Round(Val(dataTable2.Rows(IntRtows).Item(_rowIndex)))))
                            End If
                            If IvnBank < 999 AndAlso dataTable2.Rows(IntRtows).Item(_rowIndex) - IvnBank >= 0.5 Then
                                IvnBank += 1
                            End If
                            ' Trim removes the leading space that Str puts before non-negative
                            ' numbers.
                            FINTBank += Trim(Str(IvnBank))
                            dev.WriteLine(FINTBank)
                        End If
                    End If
                Next

            Next
            FileClose(1)
        End Using
        MsgBox(AppUtilities.Messages(1709))
    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only when called, as at the end of
    ''' OnItemChecked. It resets ColumnCount when nothing is chosen, and it fully resets the state
    ''' when ckbAnalyzeAll is checked. It then unchecks every item without starting an analysis,
    ''' re-enables the list and leaves IsTrialMode True.
    ''' </summary>
    Private Sub OnResetClick(sender As Object, e As EventArgs)
        If Not Me.UndoButton.Enabled And AppUtilities.Fields(1) = String.Empty And AppUtilities.Fields(2) = String.Empty Then
            AppUtilities.Fields(1) = String.Empty
            AppUtilities.Fields(2) = String.Empty
            AppUtilities.ColumnCount = 0
        End If
        If Me.ckbAnalyzeAll.Checked Then
            AppUtilities.Fields(1) = String.Empty
            AppUtilities.Fields(2) = String.Empty
            AppUtilities.ColumnCount = 0
            AppUtilities.StateCodes(1) = 0
        End If

        For Each Fun As Object In Me.ColumnList.Items
            AppUtilities.IsTrialMode = False
            Fun.Checked = False
        Next
        Me.ColumnList.Enabled = True
        AppUtilities.IsTrialMode = True
    End Sub


End Class
