' Drives the form's grid context menus and list-building actions against the WORKING and
' INFO_WORDS tables. Each handler picks its grid (MainGrid, PreviewGrid or ResultGrid) from
' MainTabs.SelectedIndex, reads a word from the current row, and then either exports the grid,
' builds ItemList and NameTextBox, marks or deletes rows in WORKING, or opens MainForm13. The
' stop-list grid Me_DataGridView_STOPlist mirrors WORKING rows whose DELword is TRUE, so every
' change to WORKING is followed by ReloadGrid and, where needed, a rebuild of that grid. Shared
' state passes through fields such as CommandText, FileSizeBytes, LastErrorCode, ColumnMode and
' Labels, which are overwritten before each use. UpdateControlStates enables or disables controls
' from the active tab, CheckBox_Collapse and ColumnMode.
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the help topic for the active tab. For a tab index outside 0 to 2, myText stays
    ''' Nothing when it is passed to ShowHelpTopic.
    ''' </summary>
    Private Sub SetTargetNameFromSelection(ByVal sender As Object, ByVal e As EventArgs) Handles HelpButton.Click
        Dim myText As String


        Select Case MainTabs.SelectedIndex
            Case 0
                myText = s273
            Case 1
                myText = s429
            Case 2
                myText = s372
        End Select

        ShowHelpTopic(myText, Me)

    End Sub

    Private Sub ShowContextMenuAtCursor(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton2.Click
        ' MousePosition is in screen coordinates, so PointToClient converts it so the menu opens
        ' under the cursor relative to this form.
        TreeContextMenu.Show(Me, Me.PointToClient(MousePosition))
    End Sub

    Private Sub HandleExitClick(ByVal sender As Object, ByVal e As EventArgs)

        ' ColumnMode above 1 sets IsLoggedIn before ApplyViewMode runs, so that call sees the flag
        ' already set.
        If ColumnMode > 1 Then IsLoggedIn = True
        ' LastErrorCode is set to 555 as a marker. The form closes only if it is still nonzero
        ' after ApplyViewMode returns, so ApplyViewMode can stop the close by clearing it.
        LastErrorCode = 555

        Call ApplyViewMode()

        If LastErrorCode Then Me.Close() Else LastErrorCode = Nothing
    End Sub
    Private Sub ClearFirstItemTextIfUnselected(ByVal sender As Object, ByVal e As EventArgs)

        Dim MyDataGrid As DataGridView

        ' The same tab-to-grid mapping is used here and in HandleActionMenuClick: 0 is MainGrid, 1
        ' is PreviewGrid, 2 is ResultGrid.
        Select Case MainTabs.SelectedIndex

            Case 0
                MyDataGrid = MainGrid
            Case 1
                MyDataGrid = PreviewGrid
            Case 2
                MyDataGrid = ResultGrid
        End Select

        ' This requires a tab index from 0 to 2; otherwise MyDataGrid is Nothing.
        If MyDataGrid.CurrentRow Is Nothing OrElse Not MyDataGrid.CurrentRow.Selected Then
            ' Blanking the first menu item's text marks that no row is selected in the active
            ' grid.
            MainContextMenu.Items(0).Text = String.Empty
        End If

    End Sub
    Private Sub HandleActionMenuClick(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles MainContextMenu.ItemClicked
        Dim myItem, myWord As String

        myItem = e.ClickedItem.ToString

        ' The two export items are handled first and return before any current-row checks, so they
        ' work even when no row is selected. The IN/OUT tag passed with each export is fixed per
        ' item.
        If myItem = Messages(1735) Or myItem = Messages(1734) Then
            MainContextMenu.Hide()

            Dim MyDataGrid As DataGridView

            Select Case MainTabs.SelectedIndex
                Case 0
                    MyDataGrid = MainGrid
                Case 1
                    MyDataGrid = PreviewGrid
                Case 2
                    MyDataGrid = ResultGrid
            End Select
            Dim mySFD As New SaveFileDialog
            Select Case myItem
                Case Messages(1735)
                    ExportGridToExcel(MyDataGrid, "IN")
                Case Messages(1734)
                    ExportGridToDelimited(MyDataGrid, "OUT")
            End Select

        Else
            ' The first item's text is compared with Messages(1718) followed by two spaces. On a
            ' match, the user sees a message and no action runs.
            If MainContextMenu.Items(0).Text = Messages(1718) + "  " Then
                MsgBox(Messages(1739))
                Exit Sub
            End If
            ' With CheckBox_Collapse checked on the first tab, all word actions are ignored.
            If CheckBox_Collapse.Checked = True And MainTabs.SelectedIndex = 0 Then
                Exit Sub
            End If
            MainContextMenu.Hide()
            Dim myRecord, myWord_OLD As String
            myItem = e.ClickedItem.ToString

            Dim MyDataGrid As DataGridView
            ' The word comes from column 1 of MainGrid on tab 0. On any other tab it comes from
            ' column 0 of PreviewGrid, even when ResultGrid is showing. Case Messages(1719) reads
            ' it again from the correct grid.
            If MainTabs.SelectedIndex = 0 Then
                myWord_OLD = MainGrid.CurrentRow.Cells(1).Value
            Else
                myWord_OLD = PreviewGrid.CurrentRow.Cells(0).Value
            End If

            Select Case myItem

                Case Messages(1723)
                    ' Marking a word needs MainGrid to hold at least 10 rows. For example, with 9
                    ' rows the user sees s268 and WORKING is left unchanged.
                    If MainGrid.RowCount < 10 Then
                        MsgBox(s268)
                        Exit Sub
                    Else
                        ' The stop-list row holds the upper-cased word and the trimmed text of
                        ' MainGrid column 2. The two updates then flag every WORKING row whose
                        ' INword or OUTword equals the word, with single quotes doubled for the
                        ' SQL literal.
                        Me_DataGridView_STOPlist.Rows.Add(New String() {UCase(myWord_OLD), Trim(Str(MainGrid.CurrentRow.Cells(2).Value))})
                        CommandText = "UPDATE WORKING SET DELword = TRUE WHERE INword ='" & Replace(myWord_OLD, "'", "''") & "'"
                        Call ExecuteNonQuery(CommandText)
                        CommandText = "UPDATE WORKING SET DELword = TRUE WHERE OUTword ='" & Replace(myWord_OLD, "'", "''") & "'"
                        Call ExecuteNonQuery(CommandText)
                        ReloadGrid()
                        GridContextMenu.Enabled = True
                    End If


                Case Messages(1716)
                    ' Adding to ItemList needs FirstRadio. Labels(9) equal to "?" or an empty word
                    ' cancels the step before Labels(10) and Labels(11) are set.
                    If FirstRadio.Checked = True Then
                        myRecord = myWord_OLD
                        If Labels(9) = "?" Then Exit Sub
                        If myRecord = String.Empty Then Exit Sub
                        Labels(11) = String.Empty
                        Labels(10) = myRecord
                        Labels(11) = myRecord

                        Dim count As Long
                        count = ItemList.Items.Count

                        If count > 0 Then
                            ' A word already in ItemList ends the handler, so the list never holds
                            ' duplicates added this way.
                            For _itemIndex = 0 To ItemList.Items.Count - 1
                                If ItemList.Items(_itemIndex) = myRecord Then Exit Sub
                            Next _itemIndex
                        End If

                        ItemList.Items.Add(myRecord)
                        NameTextBox.Text = myRecord
                        count = ItemList.Items.Count
                        ' ApplyButton is enabled only once ItemList holds two or more entries. For
                        ' example, the first word added leaves it disabled and the second enables
                        ' it.
                        If count < 2 Then
                            ApplyButton.Enabled = False
                        Else
                            ApplyButton.Enabled = True
                        End If
                    Else
                        MsgBox(s423)
                    End If

                Case Messages(1725)
                    If SecondRadio.Checked Then
                        ' With SecondRadio checked, tab 0 replaces ItemList with query results
                        ' through LoadItemsForPath. Other tabs append the single word through
                        ' AddItemToListBox.
                        If MainTabs.SelectedIndex = 0 Then LoadItemsForPath(myWord_OLD) Else AddItemToListBox(myWord_OLD)
                    Else
                        MsgBox(Messages(1438) & vbNewLine & OptionsGroup.Text)
                        Exit Sub
                    End If

                Case Messages(1719)

                    ' This action has no effect on the first tab.
                    If MainTabs.SelectedIndex = 0 Then Exit Sub

                    If MainTabs.SelectedIndex = 1 Then
                        myWord_OLD = PreviewGrid.CurrentRow.Cells(0).Value.ToString
                        ' LastErrorCode takes the numeric value of column 2 of the current row.
                        ' Only the ResultGrid path tests it against 1000, and it is reset to 0
                        ' after the dialog closes.
                        LastErrorCode = PreviewGrid.CurrentRow.Cells(2).Value
                    Else
                        myWord_OLD = ResultGrid.CurrentRow.Cells(0).Value.ToString
                        LastErrorCode = ResultGrid.CurrentRow.Cells(2).Value
                        FileSizeBytes = 0
                        CommandText = "SELECT OUTword FROM INFO_WORDS WHERE OUTword ='" & Replace(myWord_OLD, "'", "''") & "'"
                        ' CountRows puts the number of INFO_WORDS rows whose OUTword equals the
                        ' word into FileSizeBytes. Any match shows a message and stops before the
                        ' dialog opens.
                        Call CountRows(CommandText, FileSizeBytes)
                        If FileSizeBytes >= 1 Then
                            MsgBox(s698 & UCase(myWord_OLD) & s269)
                            Exit Sub
                        End If

                        If LastErrorCode > 1000 Then
                            MsgBox(s287)
                            LastErrorCode = 0
                            Exit Sub

                        End If

                    End If
                    ' Labels(10), Labels(12) and IsAdvanced are set before MainForm13 opens, so
                    ' the dialog reads these values when it starts.
                    Labels(10) = myWord_OLD
                    Labels(12) = "True"
                    IsAdvanced = False

                    Dim implode As New MainForm13
                    ' The dialog is shown modally but starts minimized. It is disposed right after
                    ' ShowDialog returns, and LastErrorCode is then cleared.
                    implode.WindowState = FormWindowState.Minimized
                    implode.ShowDialog()
                    implode.Dispose()
                    LastErrorCode = 0

            End Select
        End If
    End Sub
    Private Sub HandleRowMenuClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles GridContextMenu.ItemClicked

        Dim i As Short, Riga As String, nr1 As Integer
        Dim myDataGrid As DataTable

        ' A stop list with one row whose first cell is empty counts as empty, and the handler
        ' exits without changing anything.
        If Me_DataGridView_STOPlist.Rows.Count = 1 _
            AndAlso Me_DataGridView_STOPlist.Rows(0).Cells(0).Value = String.Empty Then
            Exit Sub
        End If

        ' With no rows at all, the first two menu items are disabled and nothing else runs.
        If Me_DataGridView_STOPlist.Rows.Count < 1 Then
            GridContextMenu.Items(0).Enabled = False
            GridContextMenu.Items(1).Enabled = False
            Exit Sub
        Else
            GridContextMenu.Items(0).Enabled = True
            GridContextMenu.Items(1).Enabled = True

        End If
        GridContextMenu.Show(Me, Me.PointToClient(MousePosition))

        Dim myItem As String
        myItem = e.ClickedItem.ToString
        GridContextMenu.Hide()

        Select Case myItem
            Case Messages(1727)
                ' This uses the first selected row, so at least one row must be selected. A row
                ' with an empty word shows Messages(1738) and leaves WORKING unchanged.
                nr1 = Me_DataGridView_STOPlist.SelectedRows.Item(0).Index
                If Me_DataGridView_STOPlist.Rows(nr1).Cells(0).Value = String.Empty Then
                    MsgBox(Messages(1738))
                    Exit Sub
                End If
                Riga = Me_DataGridView_STOPlist.Rows(nr1).Cells(0).Value
                ' The word's WORKING rows are deleted where it appears as INword or as OUTword,
                ' which covers both columns the mark step flagged.
                CommandText = "DELETE * FROM WORKING WHERE INword ='" & Replace(Riga, "'", "''") & "'"
                Call ExecuteNonQuery(CommandText)
                CommandText = "DELETE * FROM WORKING WHERE OUTword ='" & Replace(Riga, "'", "''") & "'"
                Call ExecuteNonQuery(CommandText)

            Case Messages(1726)
                ' Each listed word has its WORKING rows deleted in both columns, one row of the
                ' stop list at a time.
                For i = 0 To Me_DataGridView_STOPlist.Rows.Count - 1
                    Riga = Me_DataGridView_STOPlist.Rows(i).Cells(0).Value

                    CommandText = "DELETE * FROM WORKING WHERE INword ='" & Replace(Riga, "'", "''") & "'"
                    Call ExecuteNonQuery(CommandText)

                    CommandText = "DELETE * FROM WORKING WHERE OUTword ='" & Replace(Riga, "'", "''") & "'"
                    Call ExecuteNonQuery(CommandText)
                Next
        End Select

        ' The stop list is cleared and the main grid reloaded for every clicked item. Only the
        ' single-row delete rebuilds the stop list after that.
        Me_DataGridView_STOPlist.Rows.Clear()

        Call ReloadGrid()

        If myItem <> Messages(1727) Then Exit Sub
        Me_DataGridView_STOPlist.Rows.Clear()

        ' The stop list is rebuilt from the WORKING rows still flagged DELword, using INword
        ' upper-cased and the trimmed text of TAKEword. This matches the format used when a word
        ' is marked.
        CommandText = "SELECT INword, OUTword, TAKEword FROM WORKING WHERE DELword =TRUE"
        myDataGrid = FillDataTable(CommandText)

        For _itemIndex = 0 To myDataGrid.Rows.Count - 1
            Me_DataGridView_STOPlist.Rows.Add(New String() {UCase(myDataGrid.Rows(_itemIndex).Item(0)), Trim(Str(myDataGrid.Rows(_itemIndex).Item(2)))})
        Next

    End Sub
    Private Sub LoadItemsForPath(ByRef myWord As String)

        ' An empty word leaves ItemList and the labels untouched.
        If myWord = String.Empty Then Exit Sub

        Labels(10) = myWord
        Labels(11) = myWord
        ItemList.Items.Clear()

        ' With CheckBox_Collapse checked, NameTextBox is disabled and keeps its old text.
        ' Otherwise it shows the chosen word.
        If CheckBox_Collapse.Checked Then
            NameTextBox.Enabled = False
        Else
            NameTextBox.Enabled = True
            NameTextBox.Text = myWord
        End If

        ' ItemList is cleared first and then filled with the INFO_WORDS rows whose OUTword equals
        ' the word. With no match it stays empty.
        CommandText = "SELECT OUTword FROM INFO_WORDS WHERE OUTword ='" & Replace(myWord, "'", "''") & "'"
        Call PopulateFromQuery(CommandText, ItemList)

    End Sub

    Private Sub AddItemToListBox(ByRef myWord As String)

        If myWord = String.Empty Then Exit Sub

        Labels(10) = myWord
        Labels(11) = myWord

        If CheckBox_Collapse.Checked Then
            NameTextBox.Enabled = False
        Else
            NameTextBox.Enabled = True
            NameTextBox.Text = myWord
        End If

        ' Unlike LoadItemsForPath, this appends to the existing ItemList without clearing it or
        ' checking for duplicates.
        ItemList.Items.Add(myWord)

    End Sub

    Private Sub ResetAndReloadData(ByVal sender As Object, ByVal e As EventArgs)

        ' Nothing runs unless IsTrialMode is set.
        If Not IsTrialMode Then Exit Sub

        Dim lastID As Short
        FileSizeBytes = 0

        ' ExecuteNumbered takes the value 2 by reference. Its possibly changed result is copied
        ' back into FileSizeBytes, and ColumnMode is then set to 2.
        FileSizeBytes = 2
        lastID = FileSizeBytes
        Call ExecuteNumbered(lastID)
        FileSizeBytes = lastID

        ColumnMode = 2

        CommandText = "CountRecords"
        FileSizeBytes = 0
        ' When the CountRecords query returns zero, DIC3phrases is emptied before the sequence
        ' number is refreshed.
        Call CountRows(CommandText, FileSizeBytes)

        If FileSizeBytes = 0 Then
            CommandText = "DELETE FROM DIC3phrases"
            Call ExecuteNonQuery(CommandText)
        End If

        lastID = CShort(FileSizeBytes)
        ' RefreshSequenceNumber receives the record count and returns a value by reference. A
        ' result of 3 locks CheckBox_Collapse unchecked and selects Me_RadioButton_LOAD_Yes.
        Call RefreshSequenceNumber(lastID)
        FileSizeBytes = CLng(lastID)

        If FileSizeBytes = 3 Then
            CheckBox_Collapse.Enabled = False
            CheckBox_Collapse.Checked = False
            Me_RadioButton_LOAD_Yes.Checked = True
        End If
        GridContextMenu.Enabled = False

        ItemList.Items.Clear()
        NameTextBox.Text = String.Empty

        CommandText = "SELECT INword FROM WORKING WHERE DELword =TRUE"
        Me_DataGridView_STOPlist.Rows.Clear()
        FileSizeBytes = 0
        ' The stop list is reloaded and its menu enabled only when at least one WORKING row has
        ' DELword TRUE. Otherwise the list stays empty and the menu stays disabled.
        Call CountRows(CommandText, FileSizeBytes)
        If FileSizeBytes >= 1 Then
            Call LoadRowsFromDatabase()
            GridContextMenu.Enabled = True
        End If

        Call ReloadGrid()
    End Sub
    Private Sub ResetDataViews(ByVal sender As Object, ByVal e As EventArgs) Handles ListModeOption.Click
        ' Nothing runs unless IsTrialMode is set.
        If Not IsTrialMode Then Exit Sub

        Dim lastID As Short
        FileSizeBytes = 0
        lastID = FileSizeBytes
        ' RefreshSequenceNumber starts from 0 here. If it returns 3, CheckBox_Collapse is
        ' disabled, which also skips the ExecuteNumbered(1) step below.
        Call RefreshSequenceNumber(lastID)
        FileSizeBytes = lastID

        If FileSizeBytes = 3 Then
            CheckBox_Collapse.Enabled = False
            CheckBox_Collapse.Checked = False
            Me_RadioButton_LOAD_Yes.Checked = True
        End If

        ' ExecuteNumbered(1) and ColumnMode = 1 apply only while CheckBox_Collapse is still
        ' enabled.
        If CheckBox_Collapse.Enabled Then
            FileSizeBytes = 1
            lastID = FileSizeBytes
            Call ExecuteNumbered(lastID)
            FileSizeBytes = lastID
            ColumnMode = 1
        End If

        ' ItemList, the stop list, its menu and NameTextBox are all reset before the grid is
        ' reloaded, so no earlier selection remains.
        ItemList.Items.Clear()
        Me_DataGridView_STOPlist.Rows.Clear()

        GridContextMenu.Enabled = False
        NameTextBox.Text = String.Empty


        Call ReloadGrid()
    End Sub

    Private Sub ClearItemsAndText(ByVal sender As Object, ByVal e As EventArgs) Handles ClearButton.Click
        ' Empties ItemList and NameTextBox, as ClearItemsAndTextOnReset does.
        ItemList.Items.Clear()
        NameTextBox.Text = String.Empty
    End Sub

    Private Sub ClearItemsAndTextOnReset(ByVal sender As Object, ByVal e As EventArgs)
        ItemList.Items.Clear()
        NameTextBox.Text = String.Empty
    End Sub

    Private Sub UpdateControlStates()


        If MainTabs.SelectedIndex = 0 Then

            ResultGroup.Enabled = True
            FilterGroup.Enabled = True
            DetailsGroup.Enabled = True
            FirstRadio.Enabled = True

            ' With CheckBox_Collapse checked, almost every input is disabled and only RunButton
            ' and CollapseControl stay usable. The Else branch reverses each setting.
            If CheckBox_Collapse.Checked Then
                InputControl1.Enabled = False
                ClearButton.Enabled = False
                BrowseButton.Enabled = False
                InputControl2.Enabled = False
                InputControl3.Enabled = False
                PatternTextBox.Enabled = False
                PathTextBox.Enabled = False
                SearchTextBox.Enabled = False
                CountUpDown.Enabled = False
                CloseButton.Enabled = False
                ResetButton.Enabled = False
                NameTextBox.Enabled = False
                ApplyButton.Enabled = False
                FirstRadio.Enabled = False
                SecondRadio.Enabled = False
                CountUpDown.Enabled = False
                RunButton.Enabled = True
                CollapseControl.Enabled = True
                BackButton.Enabled = False
                InputControl4.Enabled = False
                SaveButton.Enabled = False
                TypeComboBox.Enabled = False
            Else
                InputControl1.Enabled = True
                ClearButton.Enabled = True
                BrowseButton.Enabled = True
                InputControl2.Enabled = True
                InputControl3.Enabled = True
                PatternTextBox.Enabled = True
                PathTextBox.Enabled = True
                SearchTextBox.Enabled = True
                CountUpDown.Enabled = True
                CloseButton.Enabled = True
                ResetButton.Enabled = True
                NameTextBox.Enabled = True
                ApplyButton.Enabled = True
                FirstRadio.Enabled = True
                SecondRadio.Enabled = True
                ' Leaving collapsed mode always selects SecondRadio, so the menu's append or load
                ' action is the one available.
                SecondRadio.Checked = True
                CountUpDown.Enabled = True
                RunButton.Enabled = False
                CollapseControl.Enabled = False
                BackButton.Enabled = True
                InputControl4.Enabled = True
                SaveButton.Enabled = True
                TypeComboBox.Enabled = True
            End If

            ' ColumnMode 3 also locks the collapse checkbox, mode, cancel and status controls, and
            ' the status control is painted white.
            If ColumnMode = 3 Then
                CheckBox_Collapse.Enabled = False
                ModeControl.Enabled = False
                CancelButton2.Enabled = False
                StatusControl.Enabled = False
                StatusControl.BackColor = Color.White
            End If

        Else
            ResultGroup.Enabled = False
            FilterGroup.Enabled = False
            DetailsGroup.Enabled = False
            ' On tabs 1 and 2, both radio buttons are unchecked and disabled. After this runs, the
            ' menu actions that need FirstRadio or SecondRadio only show their messages.
            FirstRadio.Checked = False
            FirstRadio.Enabled = False
            SecondRadio.Checked = False
            SecondRadio.Enabled = False
            ItemList.Enabled = True
            NameTextBox.Enabled = True
            ApplyButton.Enabled = True

        End If
    End Sub

End Class
