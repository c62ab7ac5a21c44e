' These handlers manage named "Document:" groupings and the view mode used to report them. Each
' one sends command strings through ExecuteNonQuery and RunConditionalUpdate, and reads numbers
' back through ReadFirstLong, TryExecuteScalarInt and CountRows. Form-level fields carry results
' from step to step: CommandText holds the next command, FileSizeBytes receives every numeric
' read, and ViewMode, ColumnMode and LastErrorCode pass choices between the mode buttons,
' ApplyViewMode and WriteReport. Adding a grouping checks how many exist, validates the name, and
' then registers it in TypeComboBox and sends it as a command. The count handler validates
' SearchTextBox, keeps it in step with CountUpDown and retries itself with 4 when too few rows
' come back.
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The confirmation defaults to No, so pressing Enter cancels; after that, names from
    ''' LoadColumnValues that start with "Document:" are counted and a new grouping is refused once
    ''' ten or more exist.
    ''' </summary>
    Private Sub OnAddEntryClick(sender As Object, e As EventArgs) Handles SaveButton.Click

        Dim totDocAll As Int16, qNames() As String, nQuan As Int16
        Dim IOTname As String, cc As Object

        Dim answer As DialogResult = MessageBox.Show(UCase(Messages(1341)) & Chr(13) & Messages(1305) & "", "GALLEFEN", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer = DialogResult.No Then Exit Sub

        Call LoadColumnValues(qNames, nQuan)

        ' The loop runs 0 To nQuan inclusive, so LoadColumnValues must fill qNames up to and
        ' including index nQuan.
        For _itemIndex = 0 To nQuan
            If Strings.Left(qNames(_itemIndex), 9) = "Document:" Then
                totDocAll += 1
            End If
        Next
        Connection.Close()

        If totDocAll >= 10 Then
            MsgBox("" & Str(totDocAll) & "")
            Exit Sub
        End If

        Connection.Close()

        'Inserire un nuovo IOT ...
        IOTname = InputBox("")
        If IOTname = "" Then Exit Sub      'empty input

        ' DetectDelimiter reports through IsConnected and PendingText, and resetting both first
        ' keeps a value left by an earlier call from rejecting this name.
        IsConnected = False : PendingText = "" : DetectDelimiter(IOTname, PendingText, IsConnected)
        If IsConnected = True Then
            MsgBox(Messages(1338) & " " & UCase(PendingText) & " )")
            Exit Sub
        End If

        ' The 25-character limit is measured before LTrim, so leading spaces count: "  abc" is
        ' length 5 and is stored as "Document:abc".
        If Len(IOTname) > 25 Then
            MsgBox("")
            Exit Sub
        End If

        cc = "Document:" & LTrim(IOTname)
        ' For a name that already exists, Yes passes the full prefixed name to
        ' RunConditionalUpdate before it is added to the list again, and No abandons the whole
        ' add.
        If TableExists(cc) = True Then
            Select Case MessageBox.Show("" & UCase(IOTname) & " ", "GALLEFEN", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                Case DialogResult.Yes
                    RunConditionalUpdate(cc)
                Case DialogResult.No
                    Exit Sub
            End Select
        End If

        TypeComboBox.Items.Add(cc)
        DetailsGroup.Visible = True
        TypeComboBox.Visible = True

        ' cc already starts with "Document:", so for input abc the command becomes
        ' "Document:Document:abc ".
        CommandText = "Document:" + cc + " "
        ExecuteNonQuery(CommandText)
        Cursor.Current = Cursors.Default


        MsgBox(Messages(645) & " (" & Messages(281) & ") " & IOTname, MsgBoxStyle.Information)

    End Sub
    ''' <summary>
    ''' The DateTimeTextEdit dialog is set up and shown modally, and then LastErrorCode is read: 3
    ''' stops, 2 sends the selected grouping to RunConditionalUpdate and drops it from TypeComboBox,
    ''' and any other value goes on to a second Yes/No before the grouping is rebuilt.
    ''' </summary>
    Private Sub OnEditEntryClick(sender As Object, e As EventArgs) Handles EditorButton.Click

        Dim id As String, wo, wo1 As String, da As String, nv As Int16

        If TypeComboBox.Text = "" Then Exit Sub

        DateTimeTextEdit.Text = Messages(1072)
        DateTimeTextEdit.CaptionLabel1.Text = "( " & Messages(882) & " )"
        DateTimeTextEdit.CaptionLabel2.Text = "( " & Messages(1714) & " )"
        DateTimeTextEdit.CaptionLabel1.Visible = True
        DateTimeTextEdit.CaptionLabel2.Visible = True
        DateTimeTextEdit.OptionsPanel.Visible = False
        DateTimeTextEdit.DateEditBox1.Text = Messages(882)
        DateTimeTextEdit.DateEditBox3.Text = Messages(1714)
        DateTimeTextEdit.DateEditBox5.Text = Messages(1255)
        DateTimeTextEdit.DateEditBox1.Visible = True
        DateTimeTextEdit.DateEditBox3.Visible = True
        DateTimeTextEdit.DateEditBox5.Visible = True
        DateTimeTextEdit.LinkButton1.Visible = False
        DateTimeTextEdit.LinkButton2.Visible = False
        DateTimeTextEdit.ShowDialog()
        DateTimeTextEdit.Refresh()
        If LastErrorCode = 3 Then
            DateTimeTextEdit.Close()
            Exit Sub
        ElseIf LastErrorCode = 2 Then
            DateTimeTextEdit.Close()
            RunConditionalUpdate(TypeComboBox.Text)
            ' Items.Remove takes the item equal to the current text, which has to still hold the
            ' name passed to RunConditionalUpdate just above.
            TypeComboBox.Items.Remove(TypeComboBox.Text)
            Exit Sub
        Else
            DateTimeTextEdit.Close()
        End If

        nv = MsgBox(Messages(546) & Chr(13) & Messages(173) & Chr(13) & Messages(920), MsgBoxStyle.YesNo, "GALLEFEN")
        If nv = vbNo Then Exit Sub

        ' ItemList stays disabled while the command sequence runs and is enabled again only after
        ' the final message.
        ItemList.Items.Clear()
        NameTextBox.Text = ""
        ItemList.Enabled = False

        id = TypeComboBox.Text
        da = TypeComboBox.Text
        wo = LTrim(id)
        ' Labels(9) holds "000" for the length of the rebuild and is cleared near the end.
        Labels(9) = "000"

        Cursor.Current = Cursors.WaitCursor

        wo1 = "Document" : RunConditionalUpdate(wo1)
        wo1 = "status:" : RunConditionalUpdate(wo1)
        CommandText = "status:" : ExecuteNonQuery(CommandText)
        CommandText = "Document:" & " " & wo & "" : ExecuteNonQuery(CommandText)
        wo1 = "status:" : RunConditionalUpdate(wo1)
        wo1 = "document:ALL" : RunConditionalUpdate(wo1)
        wo1 = "sort=QrWrd" : RunConditionalUpdate(wo1)
        wo1 = "sort=NR" : RunConditionalUpdate(wo1)
        wo1 = "sort=CH" : RunConditionalUpdate(wo1)
        wo1 = "" : RunConditionalUpdate(wo1)
        wo1 = "" : RunConditionalUpdate(wo1)

        ' da is repeated into one command, so for da = X the text is "document:X #delXXXXXX"; the
        ' later commands repeat it in the same way.
        CommandText = "document:" & da & " #del" & da & "" & da & "" & da & "" & da & "" & da & "" & da & ""
        ExecuteNonQuery(CommandText)
        wo1 = "" : RunConditionalUpdate(wo1)
        CommandText = "document:" & da & "" & da & "" & da & "" & da & "" & da & "" & da & "" & da & "" & da & ""
        ExecuteNonQuery(CommandText)
        wo1 = "" : RunConditionalUpdate(wo1)
        CommandText = "varlabel Document:" & da & "" & da & "" & da & "" & da & "" & da & "" & da & "" & da & ""
        ExecuteNonQuery(CommandText)
        EnsureSchema()
        wo1 = "" : RunConditionalUpdate(wo1)
        ' CInt rounds ItemCount to the nearest integer before it is turned into command text.
        CommandText = "" & CStr(CInt(ItemCount)) & ""
        ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        wo1 = "" : RunConditionalUpdate(wo1)
        CommandText = "document:" & da & " #del" & da & "" & da & "" & da & "" & da & "" & da & "" & da & "" & da & "" & da & " #del" & da & "" & da & "" & da & "" & da & "" & da & "" & da & ""
        ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)

        ' Rows and the item list are cleared before ReloadGrid so the grid is filled only from the
        ' updated data, and UpdateControlStates then refreshes the controls.
        ItemsGrid.Rows.Clear()
        ItemList.Items.Clear()
        NameTextBox.Text = ""

        'Refresh IOT lists and selection ...
        Call ReloadGrid()
        Call UpdateControlStates()

        ItemList.Items.Clear()
        NameTextBox.Text = ""
        Labels(9) = ""
        Cursor.Current = Cursors.Default

        MsgBox(Messages(547) & " " & da & " " & Messages(412), MsgBoxStyle.Information, "GALLEFEN")
        ItemList.Enabled = True


    End Sub

    ''' <summary>
    ''' SearchTextBox is normalised through Val, Str and Trim, so "12abc" becomes "12". Values below
    ''' 1 are refused, 1 to 99 are copied to CountUpDown, and larger values are replaced by
    ''' Str(ItemCount). Because OnCopyCountToInput copies CountUpDown back into SearchTextBox, a
    ''' request of 150 ends up as Str(ItemCount) in both boxes.
    ''' </summary>
    Private Sub OnSubmitCountClick(sender As Object, e As EventArgs) Handles CloseButton.Click

        Dim d1 As String, totDocAll, rowCount As Integer
        SecondaryLevel = 0
        SearchTextBox.Text = Trim(Str(Val(SearchTextBox.Text)))

        If Val(SearchTextBox.Text) < 1 Then
            MsgBox(Messages(1146))
            SearchTextBox.Text = ""
            Exit Sub
        ElseIf Val(SearchTextBox.Text) <= 99 Then
            CountUpDown.Text = SearchTextBox.Text
        Else
            CountUpDown.Text = Str(ItemCount)
        End If

        d1 = "Document"
        ' When "Document" exists, a request below the value read by ReadFirstLong is raised to
        ' that value and the handler stops. For example, asking for 5 when 8 is read sets both
        ' boxes to " 8".
        If TableExists(d1) = True Then
            totDocAll = CInt(Val(CountUpDown.Text))

            CommandText = "limit=0,0" : FileSizeBytes = 0 : ReadFirstLong(CommandText, FileSizeBytes)
            If totDocAll < FileSizeBytes Then
                MsgBox("")
                CountUpDown.Text = Str(FileSizeBytes)
                SearchTextBox.Text = CountUpDown.Text
                Exit Sub
            End If
        End If

        ' FileSizeBytes is scratch space for every numeric read here, so each result has to be
        ' copied out, as ResultCount and rowCount are, before the next read overwrites it.
        CommandText = "limit=0,0" : FileSizeBytes = 0 : ReadFirstLong(CommandText, FileSizeBytes)

        d1 = "status:" : RunConditionalUpdate(d1)
        Cursor.Current = Cursors.WaitCursor
        d1 = "" : RunConditionalUpdate(d1)

        d1 = "Document"
        If TableExists(d1) = True Then
            ' The command form depends on whether the "Document" table exists; the prefixed form
            ' adds a #tot term after the count.
            CommandText = "document:#" & SearchTextBox.Text & " {3,#tot}"
        Else
            CommandText = "" & SearchTextBox.Text & ""
        End If
        ExecuteNonQuery(CommandText)

        CommandText = "" : ExecuteNonQuery(CommandText)
        d1 = "" : RunConditionalUpdate(d1)
        CommandText = "mxRows:" & SearchTextBox.Text : ExecuteNonQuery(CommandText)
        CommandText = "" & SearchTextBox.Text & "" : ExecuteNonQuery(CommandText)
        CommandText = "[QCNT -MxDOC- AWD2]" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        CommandText = "" : ExecuteNonQuery(CommandText)
        d1 = "" : RunConditionalUpdate(d1)

        ' ResultCount and rowCount come from separate reads, and a third CountRows result is shown
        ' in PathTextBox only when it is positive.
        CommandText = "" : FileSizeBytes = 0 : TryExecuteScalarInt(CommandText, FileSizeBytes)
        ResultCount = CInt(FileSizeBytes)
        CommandText = "" : FileSizeBytes = 0 : CountRows(CommandText, FileSizeBytes)
        rowCount = CInt(FileSizeBytes)
        CommandText = "" : FileSizeBytes = 0 : CountRows(CommandText, FileSizeBytes)
        If FileSizeBytes > 0 Then
            PathTextBox.Text = CStr(FileSizeBytes)
            PathTextBox.Refresh()
        End If

        ' There are three outcomes: no results gives a warning; fewer than 10 rows gives a warning
        ' and a retry with 4; otherwise the counts are shown and the layout is rebuilt.
        If ResultCount = 0 Then
            MsgBox(Messages(627), MsgBoxStyle.Exclamation, "GALLEFEN")
            Cursor.Current = Cursors.Default
        ElseIf rowCount < 10 Then
            MsgBox(LCase(Messages(959)) & "" & SearchTextBox.Text & "" & LCase(Messages(601)) & "" & Str(rowCount) & "" & Strings.Left(Messages(788), Len(Messages(788)) - 1) & "", MsgBoxStyle.Exclamation)
            ' The retry calls this handler again with "4", and since normalising "4" gives "4"
            ' again, the check stops a second retry.
            If SearchTextBox.Text <> CStr(4) Then
                SearchTextBox.Text = CStr(4)
                CountUpDown.Text = SearchTextBox.Text
                OnSubmitCountClick(CloseButton, New EventArgs())
            End If
            Cursor.Current = Cursors.Default
        Else
            ' ResultCount goes into PatternTextBox, where ApplyViewMode reads it when ViewMode is
            ' 1.
            PatternTextBox.Text = CStr(ResultCount)
            ReloadGrid()
            PathTextBox.BackColor = ColorTranslator.FromOle(12648384)
            PatternTextBox.BackColor = ColorTranslator.FromOle(12648384)
            ItemList.Items.Clear()
            NameTextBox.Text = ""
            ArrangeLayout(Me, New EventArgs())
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' This fires on every change to CountUpDown, including the assignments made by
    ''' OnSubmitCountClick, so both boxes always end up with the same text.
    ''' </summary>
    Private Sub OnCopyCountToInput(sender As Object, e As EventArgs) Handles CountUpDown.TextChanged
        SearchTextBox.Text = CountUpDown.Text
    End Sub

    ''' <summary>
    ''' WinForms raises MouseWheel with HandledMouseEventArgs, and setting Handled stops the wheel
    ''' from changing the count.
    ''' </summary>
    Private Sub SuppressMouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CountUpDown.MouseWheel
        CType(e, HandledMouseEventArgs).Handled = True

    End Sub

    ''' <summary>
    ''' This runs only when IsTrialMode is True. It picks the grid from the current tab and a column
    ''' to test: MainGrid uses column 1 when ColumnMode is above 1 and column 2 otherwise, while the
    ''' other two grids use column 0. The first row whose cell begins with the SortComboBox text,
    ''' after uppercasing the cell, is selected and scrolled into view. For example, a cell "beta"
    ''' matches the text "B".
    ''' </summary>
    Private Sub SelectRowByInitial(sender As Object, e As EventArgs) Handles SortComboBox.SelectedIndexChanged
        Dim cc As String
        Dim idx As Integer
        Dim grid As DataGridView
        Dim searchMode As Short
        If IsTrialMode = False Then Exit Sub
        cc = SortComboBox.Text
        idx = 0

        Select Case MainTabs.SelectedIndex
            Case 0
                grid = MainGrid
                If ColumnMode > 1 Then
                    searchMode = 1
                Else
                    searchMode = 3
                End If
            Case 1
                grid = PreviewGrid
                searchMode = 2
            Case 2
                grid = ResultGrid
                searchMode = 2
        End Select

        grid.ClearSelection()

        Select Case searchMode

            Case 1
                For Each row As DataGridViewRow In grid.Rows
                    ' Only the cell is uppercased, so a lowercase entry in SortComboBox never
                    ' matches, and an entry longer than one character cannot match a one-character
                    ' prefix.
                    If UCase(Strings.Left(CStr(grid.Rows(idx).Cells(1).Value), 1)) = cc Then
                        grid.Rows(idx).Selected = True
                        grid.FirstDisplayedScrollingRowIndex = idx
                        Exit For
                    End If
                    idx = idx + 1
                Next

            Case 2
                For Each row As DataGridViewRow In grid.Rows
                    If UCase(Strings.Left(CStr(grid.Rows(idx).Cells(0).Value), 1)) = cc Then
                        grid.Rows(idx).Selected = True
                        grid.FirstDisplayedScrollingRowIndex = idx
                        Exit For
                    End If
                    idx = idx + 1
                Next

            Case 3
                For Each row As DataGridViewRow In grid.Rows
                    If UCase(Strings.Left(CStr(grid.Rows(idx).Cells(2).Value), 1)) = cc Then
                        grid.Rows(idx).Selected = True
                        grid.FirstDisplayedScrollingRowIndex = idx
                        Exit For
                    End If
                    idx = idx + 1
                Next

        End Select

    End Sub

    ''' <summary>
    ''' With ModeCheckBox unchecked, mode 0 is promoted to 1. Mode 0 runs ExecuteNumbered(1), sets
    ''' ColumnMode to 1 and returns. The other modes switch to ColumnMode 2 unless it is already 3,
    ''' and then check a count: PatternTextBox for mode 1 and PathTextBox otherwise. It must lie
    ''' between 10 and 10000 inclusive. A value outside that range, or a No at the confirmation,
    ''' sets LastErrorCode to 0; for example, 12000 fails the upper check.
    ''' </summary>
    Private Sub ApplyViewMode()

        Dim id As String, cmd As String

        If ModeCheckBox.Checked = False And ViewMode = 0 Then ViewMode = 1
        Select Case ViewMode
            Case 0
                FileSizeBytes = 1 : ExecuteNumbered(FileSizeBytes) : ColumnMode = 1
                Exit Sub
        End Select

        If Not ColumnMode = 3 Then
            FileSizeBytes = 2 : ExecuteNumbered(FileSizeBytes) : ColumnMode = 2
        End If

        If ViewMode = 1 Then
            id = PatternTextBox.Text
            Mode = 1
        Else
            id = PathTextBox.Text
            Mode = 2
        End If

        If Val(id) < 10 Then
            MsgBox(Messages(669), MsgBoxStyle.Exclamation, "GALLEFEN")
            LastErrorCode = 0
        ElseIf Val(id) > 10000 Then
            MsgBox(Messages(642), MsgBoxStyle.Exclamation, "GALLEFEN")
            LastErrorCode = 0
        Else
            If ColumnMode > 1 Then
                cmd = "" : RunConditionalUpdate(cmd)
            End If
            If MessageBox.Show(Messages(301) & "" & Messages(620) & id & Messages(134), "GALLEFEN", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                LastErrorCode = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each mode button stores its ViewMode before HandleExitClick runs, so the value is already
    ''' set for whatever HandleExitClick triggers.
    ''' </summary>
    Private Sub OnSetModeAll(sender As Object, e As EventArgs)
        ViewMode = 0
        HandleExitClick(CancelButton, New EventArgs)
    End Sub

    Private Sub OnSetModeOne(sender As Object, e As EventArgs) Handles ContinueButton.Click
        ViewMode = 1
        HandleExitClick(CancelButton, New EventArgs)
    End Sub

    Private Sub OnSetModeTwo(sender As Object, e As EventArgs) Handles ResetButton.Click
        ViewMode = 2
        HandleExitClick(CancelButton, New EventArgs)
    End Sub

    Private Sub WriteReport()

        Dim d1 As String

        ' This applies the same promotion of mode 0 to 1 as ApplyViewMode, so both methods see the
        ' same ViewMode.
        If ModeCheckBox.Checked = False And ViewMode = 0 Then ViewMode = 1
        Select Case ColumnMode
            Case 1
                Call InitializeDatabase()
            Case Else
                CommandText = "QC COLUMN AW1 COLOR rge:1-15"
                ExecuteNonQuery(CommandText)
                CommandText = "QC ROW AW2"
                ExecuteNonQuery(CommandText)
                CommandText = "Q AW1 AND AW2"
                ExecuteNonQuery(CommandText)
                CommandText = "distribution"
                ExecuteNonQuery(CommandText)

                ' ViewMode 1 asks for a single range of 1-500, while the other modes send a pair
                ' of narrower ranges and two further commands.
                If ViewMode = 1 Then
                    CommandText = "& currentfr:1-500"
                    ExecuteNonQuery(CommandText)
                Else
                    CommandText = "& currentcl:1-011 & currentfr:1-010"
                    ExecuteNonQuery(CommandText)
                    CommandText = "{-currentcl:0}"
                    ExecuteNonQuery(CommandText)
                    CommandText = ""
                    ExecuteNonQuery(CommandText)
                End If

                EnsureSchema()
        End Select

        ' The redisplay and sort commands run only when LastViewMode differs from ColumnMode; this
        ' method never updates LastViewMode itself.
        If LastViewMode <> ColumnMode Then
            d1 = "status:only REDISPLAY:ALL"
            RunConditionalUpdate(d1)

            d1 = "status:"
            RunConditionalUpdate(d1)
            d1 = "sort=QrWrd"
            RunConditionalUpdate(d1)
            d1 = "varlabel"
            RunConditionalUpdate(d1)
            d1 = "sort=NR"
            RunConditionalUpdate(d1)
            d1 = "sort=CH"
            RunConditionalUpdate(d1)
            d1 = ""
            RunConditionalUpdate(d1)

        End If

    End Sub

    ''' <summary>
    ''' CountRows is passed the same CommandText that was just executed, and its result is shown in
    ''' PathTextBox in yellow before the grid reloads.
    ''' </summary>
    Private Sub OnResetCountClick(sender As Object, e As EventArgs) Handles BackButton.Click
        CommandText = ""
        ExecuteNonQuery(CommandText)
        FileSizeBytes = 0
        CountRows(CommandText, FileSizeBytes)
        PathTextBox.Text = CStr(FileSizeBytes)
        PathTextBox.BackColor = Color.Yellow
        ReloadGrid()
    End Sub

    ''' <summary>
    ''' Unlike OnResetCountClick, this handler does not count rows and always shows 0.
    ''' </summary>
    Private Sub OnClearCountClick(sender As Object, e As EventArgs) Handles DeselectButton.Click
        CommandText = ""
        ExecuteNonQuery(CommandText)
        FileSizeBytes = 0
        PathTextBox.Text = CStr(FileSizeBytes)
        PathTextBox.BackColor = Color.Yellow
        ReloadGrid()
    End Sub
End Class
