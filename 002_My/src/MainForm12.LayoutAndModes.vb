' Arranges the form's panels for two layouts and switches it between three working modes chosen by
' RadioButton3, RadioButton4 and RadioButton5. HandleResize positions controls relative to
' BottomBar, Panel6, LeftPanel and Panel4, with one arrangement when AppUtilities.IsCompressed is
' False and another when it is True. HandleActionClick clears input, calls ApplyMode, then enables
' or disables controls for the checked button; ApplyMode asks for confirmation, runs
' RunConditionalUpdate over a fixed list of tables and clears the grids and per-row state, and
' LoadRecords rebuilds the case list and sets _currentStage to 3. Shared AppUtilities values act
' as guards: ApplyMode sets IsTrialMode to False on entry and back to True on each of its exit
' paths, and both handlers return early while it is False; the codes 1144, 745, 8754, 112 and
' EndIndex 41 mark radio-button events raised by the code's own changes so those re-entries are
' skipped.
Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    Private Sub HandleResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Panel6 and ModePanel are placed relative to BottomBar before the guard, so they move on
        ' every resize, even while ApplyMode is running.
        Panel6.Top = BottomBar.Height - 10
        ModePanel.Top = BottomBar.Height - 20

        ' While IsTrialMode is False, which ApplyMode sets while it runs, the rest of the layout
        ' is left as it is.
        If Not AppUtilities.IsTrialMode Then Exit Sub

        ' Only widths strictly between 500 and 1300 hide InfoPanel and clear the search text; a
        ' width of exactly 500 or 1300 leaves them unchanged.
        If Me.Width > 500 And Me.Width < 1300 Then
            InfoPanel.Height = 20
            SearchToolStripTextBox.TextBox.Text = String.Empty
            InfoPanel.Visible = False
        End If
        ' The two layouts hide complementary sets: the uncompressed one hides ModePanel, Button26
        ' and SidePanel; the compressed one hides Panel6, ActionPanel, Button5 and ComboBox4.
        If Not AppUtilities.IsCompressed Then
            ModePanel.Visible = False
            Button26.Visible = False
            SidePanel.Visible = False
        Else
            Panel6.Visible = False
            ActionPanel.Visible = False
            Button5.Visible = False
            ComboBox4.Visible = False
        End If

        ' The uncompressed branch recomputes both positions after moving LeftPanel; in the
        ' compressed layout they keep values based on LeftPanel as it was before this call changed
        ' it.
        ActionPanel.Top = LeftPanel.Top + LeftPanel.Height + 10
        Button5.Top = ActionPanel.Top + ActionPanel.Height + 5


        If Not AppUtilities.IsCompressed Then
            ' Each Top reads the control placed just before it, so this order stacks TopPanel
            ' under Panel6, ComboBox4 at TopPanel's top and LeftPanel under ComboBox4.
            TopPanel.Top = Panel6.Top + Panel6.Height

            ComboBox4.Top = TopPanel.Top

            LeftPanel.Top = ComboBox4.Top + ComboBox4.Height

            ' LeftPanel takes the height left after Panel6, BottomBar and three Panel1 heights: a
            ' form 800 high with Panel6 40, BottomBar 60 and Panel1 30 gives 800 - 40 - 60 - 90 =
            ' 610, and Panel4 then gets 630.
            LeftPanel.Height = Me.Height - Panel6.Height - BottomBar.Height - Panel1.Height * 3

            Panel4.Height = LeftPanel.Height + 20
            Panel4.Width = Me.Width - LeftPanel.Width - 250
            ActionPanel.Top = LeftPanel.Top + LeftPanel.Height
            Button5.Top = ActionPanel.Top + ActionPanel.Height + 2
            ModePanel.Visible = False
            Panel4.Top = TopPanel.Top
            Panel1.Top = ActionPanel.Top
            Panel1.Left = Panel4.Left

        Else

            ' The compressed layout uses a fixed 250-pixel margin instead: a form 800 high gives
            ' LeftPanel 550 and Panel4 570.
            LeftPanel.Height = Me.Height - 250
            Panel4.Height = LeftPanel.Height + 20
            Panel4.Width = Me.Width - LeftPanel.Width - 250

            ' TopPanel overlaps ModePanel's bottom edge by 10 pixels and is hidden just below; it
            ' only serves as the anchor for Panel4 and LeftPanel.
            TopPanel.Top = ModePanel.Top + ModePanel.Height - 10


            Panel4.Top = TopPanel.Top
            LeftPanel.Top = TopPanel.Top
            Panel4.Visible = True
            TopPanel.Visible = False
            LeftPanel.Width = 230
            ModePanel.Left = 10
            ModePanel.Visible = True
            SidePanel.Top = Panel4.Top
            ' SidePanel sits 16 pixels right of ListView1 with its height, and Button26 and Panel1
            ' stack under it with 5-pixel gaps, so SidePanel's geometry must be set first.
            SidePanel.Left = ListView1.Left + ListView1.Width + 16
            SidePanel.Height = ListView1.Height
            SidePanel.Visible = True
            Button26.Left = SidePanel.Left
            Button26.Top = SidePanel.Top + SidePanel.Height + 5
            Button26.Visible = True
            Panel1.Top = Button26.Top + Button26.Height + 5
            Panel1.Left = LeftPanel.Left
            Panel1.Visible = True
            ' This overwrites the height set above, so in the compressed layout LeftPanel ends 20
            ' pixels taller than the value computed from the form height.
            LeftPanel.Height = Panel4.Height
            Button3.Enabled = True

        End If
        ' TextBox shows OutputPath2 in upper case across the full form width, placed under Panel1
        ' with a 5-pixel gap in the uncompressed layout and none in the compressed one.
        TextBox.Text = UCase(AppUtilities.OutputPath2)
        TextBox.Width = Me.Width
        If Not AppUtilities.IsCompressed Then
            TextBox.Top = Panel1.Top + Panel1.Height + 5
        Else
            TextBox.Top = Panel1.Top + Panel1.Height

            ' Panel4 moves right of SidePanel only in the compressed layout, where SidePanel.Left
            ' has already been set above.
            Panel4.Left = SidePanel.Left + SidePanel.Width + 5

        End If
    End Sub

    ''' <summary>
    ''' A leading "a " or "A " is stripped from every header except the clicked one, keeping all but
    ''' the first two characters, so "A Name" becomes "Name"; the clicked header reaches
    ''' ListViewExporter.SortByColumn unchanged.
    ''' </summary>
    Private Sub HandleColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        Dim clickedColumn As ColumnHeader = ListView1.Columns(e.Column)
        Dim exporter As New ListViewExporter
        Dim sortColumn As ColumnHeader = ListView1.Columns(e.Column)
        Dim i As Short
        For i = 0 To ListView1.Columns.Count - 1
            If sortColumn.Index <> i Then
                If Strings.Left(ListView1.Columns(i).Text, 2) = "a " Or Strings.Left(ListView1.Columns(i).Text, 2) = "A " Then
                    ListView1.Columns(i).Text = Strings.Right(ListView1.Columns(i).Text, Len(ListView1.Columns(i).Text) - 2)
                End If
            End If
        Next i

        exporter.SortByColumn(ListView1, sender, e, sortColumn)

    End Sub

    ''' <summary>
    ''' Handles CheckedChanged for three radio buttons, so one switch between them runs this handler
    ''' both for the button being unchecked and for the one being checked.
    ''' </summary>
    Private Sub HandleActionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged

        ' ApplyMode checks radio buttons itself, which raises this event again; while it runs,
        ' IsTrialMode is False and the handler returns at once.
        If Not AppUtilities.IsTrialMode Then Exit Sub

        AppUtilities.Labels(62) = String.Empty
        InputTextBox.Text = String.Empty

        Dim xx As Short

        ' Code 112 is set at the end of the RadioButton4 branch; the next run of this handler only
        ' clears it and returns.
        If AppUtilities.ConnectFailureCode = 112 Then
            AppUtilities.ConnectFailureCode = 0
            Exit Sub
        End If

        If Not AppUtilities.IsTrialMode Then Exit Sub


        ' ApplyMode leaves 1144 after a completed reset; while it stands, the handler returns
        ' before calling ApplyMode again.
        If AppUtilities.LastErrorCode = 1144 Then Exit Sub

        ' ApplyMode runs before the branch-specific settings, so the enabled states below override
        ' the resets it makes.
        ApplyMode()

        RadioButton1.Enabled = False
        RadioButton2.Enabled = False

        Button22.Enabled = False

        ComboBox4.Items.Clear()
        ComboBox4.Refresh()
        ' RadioButton3 disables input, the list, the grid and most buttons, leaving Button19
        ' enabled with message 1516 as its text.
        If RadioButton3.Checked Then
            AppUtilities.LastErrorCode = 0
            Button19.Enabled = True
            Button19.Text = UCase(AppUtilities.Messages(1516))

            Button17.Enabled = False
            Button25.Enabled = False
            ExtraButton.Enabled = False
            Button23.Enabled = False
            InputTextBox.Text = String.Empty
            ActionPanel.Enabled = False
            InputTextBox.Enabled = False
            ListView1.Enabled = False
            Button5.Enabled = False
            ResultsGridView.Enabled = False
            Button15.Enabled = False
            ComboBox4.Enabled = False
            Button3.Enabled = False
            Button17.BackColor = Color.White
        End If

        If RadioButton5.Checked Then
            ' 745 is left by ApplyMode after a declined confirmation; in that case this mode is
            ' not set up.
            If AppUtilities.LastErrorCode = 745 Then Exit Sub

            If AppUtilities.LastErrorCode <> 1144 Then AppUtilities.LastErrorCode = 0
            Button19.Enabled = True
            Button19.Text = UCase(AppUtilities.Messages(1412)) & " the " & UCase(AppUtilities.Messages(1134))

            Button17.Enabled = False
            Button25.Enabled = False
            ExtraButton.Enabled = False
            Button23.Enabled = False
            InputTextBox.Text = String.Empty
            ActionPanel.Enabled = False
            InputTextBox.Enabled = False
            ListView1.Enabled = True
            Button5.Enabled = True
            ResultsGridView.Enabled = False
            Button15.Enabled = False
            ComboBox4.Enabled = False
            ResultsGridView.Visible = False
            Button3.Enabled = False
            Button17.BackColor = Color.White
            ' ApplyMode runs a second time here, after this mode's controls are set; the codes it
            ' leaves decide the steps below.
            ApplyMode()

            ' 745 and 8754 only reset the code; otherwise the "OPEN" table must exist, and the
            ' handler either shows MainForm11 modally or shows message 571 and falls back to
            ' RadioButton3, which raises this event again.
            If AppUtilities.LastErrorCode = 745 Then
                AppUtilities.LastErrorCode = 0
            ElseIf AppUtilities.LastErrorCode = 8754 Then
                AppUtilities.LastErrorCode = 0
            Else
                AppUtilities.LastErrorCode = 0
                xx = 0
                If AppUtilities.TableExists("OPEN") Then xx = 1

                If xx = 1 Then
                    ResultsGridView.Visible = True
                    Dim frm As New MainForm11
                    frm.ShowDialog()
                Else

                    MsgBox(AppUtilities.Messages(571), MsgBoxStyle.OkOnly)
                    RadioButton3.Checked = True
                    Exit Sub

                End If

                ' With no units named in Labels(2), the code 8754 is set before falling back to
                ' RadioButton3.
                If AppUtilities.Labels(2) = String.Empty Then
                    AppUtilities.LastErrorCode = 8754

                    RadioButton3.Checked = True
                    ListView1.Enabled = True
                    ResultsGridView.Visible = True
                Else

                    ' On any answer but Yes the selection is dropped and the form returns to
                    ' RadioButton3; on Yes, Labels(2) becomes the filter text and LoadRecords
                    ' rebuilds the case list.
                    _dialogResult = MsgBox(AppUtilities.Messages(301) & " " & "dictionary of working corpus" & " " & UCase(AppUtilities.Messages(1228)) & " the " & AppUtilities.Labels(2) & " coded units?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                    If _dialogResult <> MsgBoxResult.Yes Then

                        SelectionControl.Enabled = False
                        RadioButton3.Checked = True
                        AppUtilities.Labels(2) = String.Empty
                        ListView1.Enabled = True
                    Else

                        _filterText = AppUtilities.Labels(2)
                        SelectionControl.Enabled = True


                        LoadRecords()


                        Button18.Enabled = True

                    End If

                End If
            End If

        Else

            ' The Else branch runs whenever RadioButton5 is unchecked, including right after the
            ' RadioButton3 branch above.
            If RadioButton4.Checked Then

                AppUtilities.LastErrorCode = 0

                Button19.Enabled = True
                Button19.Text = UCase(AppUtilities.Messages(1518))
                Button19.Refresh()

                Button17.Enabled = False
                Button18.Enabled = True
                Button25.Enabled = False
                ExtraButton.Enabled = False
                Button23.Enabled = False
                ActionPanel.Enabled = False
                InputTextBox.Visible = True
                InputTextBox.Enabled = True
                ListView1.Enabled = True
                Button5.Enabled = True
                ResultsGridView.Enabled = False
                Button15.Enabled = False
                ComboBox4.Enabled = False
                ResultsGridView.Visible = False
                Button3.Enabled = False
                AppUtilities.IsEnabled = False
                ' Code 112 makes the next run of this handler return at once.
                AppUtilities.ConnectFailureCode = 112

            End If

            ' For every case but RadioButton4, ApplyMode runs again here, and any 745 it leaves is
            ' cleared.
            If Not RadioButton4.Checked Then ApplyMode()
            If AppUtilities.LastErrorCode = 745 Then AppUtilities.LastErrorCode = 0

        End If

    End Sub

    ''' <summary>
    ''' Resets the working state only when the "open" table exists and the confirmation is accepted;
    ''' IsTrialMode is False for the whole call so the resize and radio-button handlers stay
    ''' inactive.
    ''' </summary>
    Private Sub ApplyMode()

        AppUtilities.IsTrialMode = False

        ' EndIndex 41 and code 1144 each make one following call return without resetting, and
        ' each is cleared as it is read.
        If AppUtilities.EndIndex = 41 Then
            AppUtilities.EndIndex = 0
            AppUtilities.IsTrialMode = True
            Exit Sub
        End If

        If AppUtilities.LastErrorCode = 1144 Then
            AppUtilities.LastErrorCode = 0
            AppUtilities.IsTrialMode = True
            Exit Sub
        End If


        ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList

        Dim xx As Short = 0
        If AppUtilities.TableExists("open") Then xx = 1


        If xx = 1 Then

            Dim w As Short = 10

            RunStep(w)
            ' _dialogResult, as it stands after RunStep(10), is compared with 6, the value of
            ' MsgBoxResult.Yes.
            If _dialogResult <> 6 Then
                ' Re-checking the radio button for _currentStage (0 or 1 gives RadioButton3, 2
                ' RadioButton4, 3 RadioButton5) raises CheckedChanged while IsTrialMode is still
                ' False, so HandleActionClick returns at once; EndIndex 41 stays for the next call
                ' and LastErrorCode ends as 745.
                AppUtilities.EndIndex = 41
                AppUtilities.LastErrorCode = 1144
                If _currentStage = 0 Then RadioButton3.Checked = True

                If _currentStage = 1 Then RadioButton3.Checked = True
                If _currentStage = 2 Then RadioButton4.Checked = True
                If _currentStage = 3 Then RadioButton5.Checked = True
                AppUtilities.LastErrorCode = 745
                AppUtilities.IsTrialMode = True
                Exit Sub
            End If


            Cursor.Current = Cursors.WaitCursor

            ' The tab handler is called directly after selecting the first tab.
            MainTabControl.SelectedIndex = 0

            OnTabSelectionChanged(MainTabControl, New System.EventArgs)
            AppUtilities.IsRecording = False
            SelectionControl.Enabled = False
            SelectionControl.Enabled = False

            ListView1.Items.Clear()
            ListView1.Columns.Clear()
            InputTextBox.Text = String.Empty

            ' RunConditionalUpdate runs on twenty fixed table names in this order; LoadRecords
            ' runs the first fourteen of the same list.
            Dim tableName As String = "januar"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "giugno"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "luglio"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "agosto"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "open"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "open_import_pdf"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "import_pdf"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "emf"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "long_project"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "contexts"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "nlp"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "lemmatized"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "rdrop"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "minimal"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "bt"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "pivot"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "editor"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "arphp"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "tmn"
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = "sha"
            AppUtilities.RunConditionalUpdate(tableName)

            ' Nearly every action button is disabled and RadioButton2 is checked while disabled;
            ' Button19 is the only one of these left enabled.
            Button10.Enabled = False
            Button17.Enabled = False

            Button23.Enabled = False

            Button25.Enabled = False

            ExtraButton.Enabled = False

            ActionPanel.Enabled = False

            Button13.Enabled = False
            Button11.Enabled = False

            AnalysisButton.Enabled = False
            Button16.Enabled = False

            Button20.Enabled = False
            Button21.Enabled = False

            RunButton.Enabled = False
            Button15.Enabled = False
            Button12.Enabled = False

            Button14.Enabled = False

            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton2.Checked = True
            Button22.Enabled = False
            ComboBox4.Items.Clear()

            Button19.Enabled = True


            ' _rowValues entries 1 through 50 are cleared, leaving index 0 untouched, and the
            ' three grids are unbound before PopulateListView refills the list.
            AppUtilities.ColumnCount = 0
            Label5.Visible = False
            Label4.Visible = False
            Label7.Text = String.Empty
            Dim i As Integer
            For i = 1 To 50
                _rowValues(i) = String.Empty
            Next i

            _columnWidth = 0
            _filterState = 0

            ResultsGridView.DataSource = Nothing
            ResultsGridView.Refresh()

            DetailsGridView.DataSource = Nothing
            DetailsGridView.Refresh()

            SummaryGridView.DataSource = Nothing
            SummaryGridView.Refresh()

            PopulateListView()


            ' 1144 marks a completed reset: HandleActionClick returns early while it stands, and
            ' the next ApplyMode call consumes it.
            AppUtilities.LastErrorCode = 1144

            Cursor.Current = Cursors.Default
        End If

        ' Unless RadioButton3 is checked, a non-query runs only when TableExists reports no
        ' "lemmatized" table.
        If Not RadioButton3.Checked = True Then
            xx = 0

            If AppUtilities.TableExists("lemmatized") Then xx = 1


            If xx = 0 Then
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If
        If RadioButton4.Checked Then
            ResultsGridView.Visible = False
            InputTextBox.Visible = True
            InputTextBox.Enabled = True
            InputTextBox.BackColor = Color.FromArgb(255, 255, 224)

            Dim ext As String
            Dim choose_fonte_analisi As String
            ' A FileTypeCode outside 1 to 4 matches no Case, so both strings stay Nothing and join
            ' the message as empty text.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    ext = "" & Button15.Text & ""
                    choose_fonte_analisi = "BOTH "
                Case 2
                    ext = "" & Button15.Text & ""
                    choose_fonte_analisi = "ONLY VERBATIM "
                Case 3
                    ext = "" & Button15.Text & ""
                    choose_fonte_analisi = "ONLY TEXT COLUMN OF "

                Case 4
                    ext = "" & Button15.Text & ""
                    choose_fonte_analisi = "ONLY OUTPUT COLUMN of "
            End Select

            MsgBox("Choosen functions: Measurement of " & AppUtilities.Messages(1501) & " and cooccurrences included in into the " & AppUtilities.Messages(1510) & ChrW(10) & "The first column contains the items to analyze, the second column contains the presence or the " & AppUtilities.Messages(1502) & " the " & choose_fonte_analisi & "'s " & Button17.Text & " dictionary of working corpus " & ext, MsgBoxStyle.OkOnly)

            ' EndIndex 41 makes the next ApplyMode call return at its first check.
            AppUtilities.EndIndex = 41
        End If

        AppUtilities.IsTrialMode = True

    End Sub


    ''' <summary>
    ''' Runs the first fourteen table updates, then builds a numbered CODE, CASES, # table from a
    ''' query and fills ComboBox4 with the same cases.
    ''' </summary>
    Private Sub LoadRecords()

        Cursor.Current = Cursors.WaitCursor

        Dim tableName As String = "januar"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "giugno"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "luglio"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "agosto"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "open"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "open_import_pdf"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "import_pdf"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "emf"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "long_project"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "contexts"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "nlp"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "lemmatized"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "rdrop"
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = "minimal"
        AppUtilities.RunConditionalUpdate(tableName)

        ' Labels(2), the units confirmed in HandleActionClick, is copied into Labels(0) and used
        ' in the command below.
        AppUtilities.Labels(0) = AppUtilities.Labels(2)

        Dim i As Integer
        Dim dt As DataTable
        Dim dr As DataRow
        Dim dt_tmp As DataTable
        Dim N_string As String

        If AppUtilities.Labels(2) = "" Then
            AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(2) & ""
        Else
            AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(2) & ""
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        tableName = "lemmatized"
        AppUtilities.RunConditionalUpdate(tableName)

        ComboBox4.Items.Clear()

        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = ""
        ' The first column of each row in dt_tmp becomes both the CASES value and a ComboBox4
        ' item, in the same order.
        dt_tmp = AppUtilities.FillDataTable(AppUtilities.CommandText)

        dt = New DataTable

        dt.Columns.Add("CODE")
        dt.Columns.Add("CASES")
        dt.Columns.Add("#")


        ' CODE is zero-padded to two digits for the first nine rows: i = 0 gives "01", i = 8 "09",
        ' i = 9 "10"; Trim removes the leading space Str puts before positive numbers, while "#"
        ' keeps it, as in " 1".
        For i = 0 To dt_tmp.Rows.Count - 1
            If i < 9 Then
                N_string = "0" & Format(Trim(Str(i + 1)), String.Empty)
            Else
                N_string = Format(Trim(Str(i + 1)), String.Empty)
            End If

            dr = dt.NewRow
            dr("CODE") = "" & N_string
            dr("CASES") = dt_tmp.Rows(i).Item(0)
            dr("#") = Str(i + 1)
            ComboBox4.Items.Add(dt_tmp.Rows(i).Item(0))
            dt.Rows.Add(dr)

        Next

        ' The numbered table is written into "lemmatized" with BulkCopyValue.
        AppUtilities.BulkCopyValue(dt, "lemmatized")

        AppUtilities.LastErrorCode = 1578

        ' Items(0) assumes the query returned at least one row; with none, the indexer throws.
        ComboBox4.Text = ComboBox4.Items(0).ToString

        ComboBox4.Enabled = True
        RunStep(31)

        InputTextBox.Visible = False

        MainTabControl.SelectedIndex = 0
        OnTabSelectionChanged(MainTabControl, New System.EventArgs)
        ResultsGridView.Visible = True

        SelectionOption.Checked = True
        SelectionOption.Enabled = True

        AlternateOption.Enabled = False
        Label7.Text = UCase(AppUtilities.Messages(1520)) & " THE " & UCase(AppUtilities.Messages(1427))
        Label6.Visible = False

        ' Stage 3 is the value ApplyMode maps back to RadioButton5 when its confirmation is
        ' declined.
        _currentStage = 3

        Button14.Enabled = True
        Button11.Enabled = True
        AnalysisButton.Enabled = True
        ResultsGridView.Enabled = True
        Button25.Enabled = True
        Button23.Enabled = False

        ' LoadGridData is called directly with Button25 as sender, then LoadListItems runs.
        LoadGridData(Button25, New System.EventArgs)
        LoadListItems()

        Button19.Enabled = False
        Cursor.Current = Cursors.Default
        ' RadioButton1 and RadioButton2, disabled in HandleActionClick, are enabled again only
        ' once the case list has loaded.
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        Button22.Enabled = False
        Button14.BackColor = Color.White

    End Sub

End Class
