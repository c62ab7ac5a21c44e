' MainForm7, opened from the main window's Forms menu as the program does. Its Load reads the
' corpus from the database, whose server is not on this machine: the open reports the stand-in's
' SqlException and shows the form as far as its Load got. Each job control of the shown form is
' then used in turn, its dialogs answered through ProgramRun's timer. A job that needs the
' database reaches it: the SqlException ends the job inside its handler, or the program shows
' the error's text and goes on. The word grid that the database would fill is given its rows here.
Public Class MainForm7Tests

    ' How a job ended: the exception that stopped it, if any, and the texts of the message boxes
    ' (and the names of the other windows) that it showed.
    ' The job's handler met the database: its SqlException came through that handler.
    Private Shared Function StoppedAtDatabase(ByVal job As Outcome, ByVal handler As String) As Boolean
        Return TypeOf job.Thrown Is SqlClient.SqlException AndAlso job.Thrown.StackTrace.Contains("MainForm7." & handler & " ")
    End Function

    Private Shared Function ShowedRefusal(ByVal job As Outcome, ByVal refused As String) As Boolean
        Return job.Shown.Any(Function(text) text IsNot Nothing AndAlso text.StartsWith(refused))
    End Function

    ' The file dialog of the job refuses its hidden filter: the job stops there.
    Private Shared Function StoppedAtFileDialog(ByVal job As Outcome, ByVal handler As String) As Boolean
        Return TypeOf job.Thrown Is ArgumentException AndAlso job.Thrown.StackTrace.Contains("AppUtilities.PickFile") AndAlso job.Thrown.StackTrace.Contains("MainForm7." & handler & " ")
    End Function

    ' Raises a grid's event as the grid does on the user's click or edit.
    Private Shared Sub RaiseGridEvent(ByVal grid As DataGridView, ByVal method As String, ByVal args As EventArgs)
        GetType(DataGridView).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {args.GetType()}, Nothing).Invoke(grid, {args})
    End Sub

    ' Clicks a cell of a shown grid as the user does: the press makes its row the current one,
    ' the click follows.
    Private Shared Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(column, row, False)
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)
        For Each method As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            RaiseGridEvent(grid, method, mouse)
        Next
    End Sub

    ' Starts the program and opens MainForm7 from the Forms menu, answering the windows of its
    ' Load, and returns the shown form in the first mode, as its Load leaves it with an empty
    ' database. ChoiceDialog3 is confirmed and the grouping dialog answered "remove".
    Private Shared Function OpenForm(ByVal answers As Answers) As MainForm7
        StartProgram()
        Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow
        Dim form As MainForm7 = Global.My.MyProject.Forms.MainForm7
        answers.Keep.Add(window)
        answers.Keep.Add(form)
        answers.Other = Function(w As Form)
                            If TypeOf w Is ChoiceDialog3 Then
                                CType(w, ChoiceDialog3).ConfirmButton.PerformClick()
                                Return True
                            ElseIf TypeOf w Is DateTimeTextEdit Then
                                Click(CType(w, DateTimeTextEdit).DateEditBox3)
                                Return True
                            End If
                            Return False
                        End Function
        Run(answers, Sub() window.MainForm7MenuItem.PerformClick())
        Pump(5, Function() form.Visible)
        Assert.True(form.Visible)
        AppUtilities.ColumnMode = 0
        Return form
    End Function

    ' The words of the corpus as the database lists them in MainGrid: the check, the word, its
    ' context, its count and the code columns.
    Private Shared Function Words() As DataTable
        Dim table As New DataTable()
        table.Columns.Add("SEL", GetType(Boolean))
        For Each name As String In {"WORD", "CONTEXT", "COUNT", "CODE", "TAG"}
            table.Columns.Add(name)
        Next
        table.Rows.Add(False, "alpha", "Apple", "3", "", "")
        table.Rows.Add(False, "beta", "Bread", "2", "", "")
        table.Rows.Add(False, "gamma", "Grapes", "1", "", "")
        Return table
    End Function

    ' The word grid's jobs: a word picked in the grid goes to the list of the new category (or,
    ' in the second mode, the list is read from the database), the list is cleared, the category
    ' is entered, a check is saved, the sort is kept, a row is found by its initial, the count
    ' chosen in the up-down goes to the count box, and the picked word names the grids' menus.
    <Fact>
    Public Sub WordGridFillsTheCategoryListAndItsJobsReachTheDatabase()
        Dim answers As New Answers()
        OnUiThread(Sub()
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim form As MainForm7 = OpenForm(answers)

                       ' The grid is filled again while it shows the words, as each reading does.
                       Assert.Null(Run(answers, Sub() form.MainGrid.DataSource = Words()).Thrown)
                       Assert.Null(Run(answers, Sub() form.MainGrid.DataSource = Words()).Thrown)

                       form.FirstRadio.Checked = True
                       Assert.Null(Run(answers, Sub() ClickCell(form.MainGrid, 1, 1)).Thrown)
                       Assert.EndsWith("BETA", form.MainContextMenu.Items(0).Text)
                       Assert.Null(Run(answers, Sub() RaiseGridEvent(form.MainGrid, "OnCellClick", New DataGridViewCellEventArgs(1, 2))).Thrown)
                       Assert.Equal({"beta", "gamma"}, form.ItemList.Items.Cast(Of String)())
                       Assert.Equal("gamma", form.NameTextBox.Text)
                       Assert.Null(Run(answers, Sub() form.ClearButton.PerformClick()).Thrown)
                       Assert.Empty(form.ItemList.Items)
                       Assert.Equal("", form.NameTextBox.Text)

                       form.SecondRadio.Checked = True
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() RaiseGridEvent(form.MainGrid, "OnCellClick", New DataGridViewCellEventArgs(1, 0))), "OnCellClick"))
                       form.ItemList.Items.Add("alpha")
                       form.NameTextBox.Text = "fruit"
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.ApplyButton.PerformClick()), "SubmitEntry"))
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() RaiseGridEvent(form.MainGrid, "OnCellEndEdit", New DataGridViewCellEventArgs(0, 1))), "UpdateTotalFromCell"))

                       form.MainGrid.Sort(form.MainGrid.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                       Assert.Null(Run(answers, Sub() RaiseGridEvent(form.MainGrid, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(1, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))).Thrown)
                       Assert.False(form.MainGrid.Columns(5).Visible)

                       ' The initials that the Load lists; in the first mode the row is found by its
                       ' context.
                       form.SortComboBox.Items.AddRange({"A", "B", "G"})
                       Assert.Null(Run(answers, Sub() form.SortComboBox.SelectedIndex = 1).Thrown)
                       Assert.Equal({1}, form.MainGrid.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index))

                       Assert.Null(Run(answers, Sub() form.CountUpDown.Value = 7).Thrown)
                       Assert.Equal("7", form.SearchTextBox.Text)

                       Dim results As New DataTable()
                       results.Columns.Add("WORD")
                       results.Rows.Add("delta")
                       results.Rows.Add("epsilon")
                       form.MainTabs.SelectedTab = form.LogTab
                       form.ResultGrid.DataSource = results
                       Assert.Null(Run(answers, Sub() ClickCell(form.ResultGrid, 0, 1)).Thrown)
                       Assert.EndsWith("EPSILON", form.MainContextMenu.Items(0).Text)
                       answerer.Dispose()
                   End Sub)
    End Sub

    ' A category entered while no row of the word grid is selected (its list filled from the
    ' other tabs) goes on to the database as any other.
    <Fact>
    Public Sub CategoryIsEnteredWithNoRowSelected()
        Dim answers As New Answers()
        OnUiThread(Sub()
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim form As MainForm7 = OpenForm(answers)
                       Assert.Empty(form.MainGrid.SelectedRows)
                       form.SecondRadio.Checked = True
                       form.ItemList.Items.Add("alpha")
                       form.NameTextBox.Text = "fruit"
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.ApplyButton.PerformClick()), "SubmitEntry"))
                       answerer.Dispose()
                   End Sub)
    End Sub

    ' The form's buttons and choices: each job reaches the database, or stops where the code has
    ' it stop (a file dialog refusing its hidden filter, the help file that isn't there), or gives
    ' its result (the export menu, the ribbon, the count option, the mode switches).
    <Fact>
    Public Sub EachButtonStartsItsJob()
        Dim answers As New Answers()
        OnUiThread(Sub()
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim form As MainForm7 = OpenForm(answers)
                       Dim refused As String = Refusal()
                       Assert.NotNull(refused)

                       answers.Buttons.Enqueue("Yes")
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.SaveButton.PerformClick()), "OnAddEntryClick"))
                       form.TypeComboBox.Items.Add("Document:Press")
                       form.TypeComboBox.SelectedIndex = 0
                       Assert.True(ShowedRefusal(Run(answers, Sub() form.EditorButton.PerformClick()), refused))
                       Assert.Empty(form.TypeComboBox.Items)
                       form.SearchTextBox.Text = "12"
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.CloseButton.PerformClick()), "OnSubmitCountClick"))
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.BackButton.PerformClick()), "OnResetCountClick"))
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.DeselectButton.PerformClick()), "OnClearCountClick"))
                       Assert.Equal("0", form.PathTextBox.Text)
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form._exportButton.PerformClick()), "OnExportClick"))
                       form.OptionComboBox.Items.Add(AppUtilities.Messages(1121))
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() form.OptionComboBox.SelectedIndex = 0), "RefreshResults"))

                       ' The subset of categories is chosen in MainForm17; closed unchosen, all cases
                       ' stay; choosing all cases computes the statistics.
                       form.AllCasesRadio.Checked = False
                       Dim chosen As Outcome = Run(answers, Sub() form.PositiveCaseButton.PerformClick())
                       Assert.Contains(chosen.Shown, Function(text) text.StartsWith("MainForm17"))
                       Assert.True(form.AllCasesRadio.Checked)
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() Click(form.AllCasesRadio)), "OnClearClick"))
                       Assert.False(form.PositiveCaseButton.Enabled)
                       ' Computed again while the grid shows the results of an earlier run.
                       For Each pass As Integer In {1, 2}
                           Dim results As New DataTable()
                           results.Columns.Add("WORD")
                           results.Rows.Add("delta")
                           form.ResultGrid.DataSource = results
                           Assert.True(StoppedAtDatabase(Run(answers, Sub() Click(form.AllCasesRadio)), "OnClearClick"))
                       Next

                       ' The modes: the list mode resets to it; its radio sets the list controls
                       ' and asks to leave with all words; the grid mode sets the detail controls.
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() Click(form.ListModeOption)), "ResetDataViews"))
                       Dim listMode As Outcome = Run(answers, Sub() Click(form.ListModeRadio))
                       Assert.True(ShowedRefusal(listMode, refused))
                       Assert.False(form.ItemList.Enabled)
                       Assert.True(form.ListButton.Enabled)
                       Assert.True(StoppedAtDatabase(Run(answers, Sub() Click(form.GridModeOption)), "ResetView"))
                       Assert.True(form.DetailModeRadio.Checked)
                       Assert.True(form.ItemList.Enabled)

                       ' Leaving with all the words or with the checked ones: the word counts are
                       ' empty, so the form stays open.
                       Assert.True(ShowedRefusal(Run(answers, Sub() form.ContinueButton.PerformClick()), refused))
                       Assert.True(ShowedRefusal(Run(answers, Sub() form.ResetButton.PerformClick()), refused))
                       Assert.True(form.Visible)

                       Assert.True(StoppedAtFileDialog(Run(answers, Sub() form.Bsn_dico.PerformClick()), "ImportFile"))
                       Assert.True(StoppedAtFileDialog(Run(answers, Sub() form.OpenTextButton.PerformClick()), "OnLoadFileClick"))
                       Assert.Equal({EnvironmentProbe.dgh(-353593660)}, Run(answers, Sub() form.HelpButton.PerformClick()).Shown)

                       Assert.Null(Run(answers, Sub() form.BrowseButton2.PerformClick()).Thrown)
                       Assert.True(form.TreeContextMenu.Visible)
                       form.TreeContextMenu.Close()
                       ' The ribbon opens and closes (a window less than 1300 pixels wide keeps it
                       ' closed).
                       form.Width = 1400
                       Assert.Null(Run(answers, Sub() form._TextBox_Icon_Expand.PerformClick()).Thrown)
                       Assert.True(form.SideToolStrip.Visible)
                       Assert.Equal(60, form.SideToolStrip.Height)
                       Assert.Null(Run(answers, Sub() form._TextBox_Icon_Expand.PerformClick()).Thrown)
                       Assert.False(form.SideToolStrip.Visible)
                       form.CountUpDown.Value = 9
                       ' The count option chosen in ChoiceDialog3 takes the count of the up-down.
                       AppUtilities.ItemCount = 0
                       Assert.Null(Run(answers, Sub() form.ModeControl.PerformClick()).Thrown)
                       Assert.Equal(9, AppUtilities.ItemCount)
                       Assert.Equal(0, AppUtilities.EndIndex)
                       answerer.Dispose()
                   End Sub)
    End Sub

    ' The export menu's first entry, clicked (raised as the menu raises it) while the word grid is
    ' empty, says that the grid is too small.
    <Fact>
    Public Sub ExportMenuOnAnEmptyGridSaysSo()
        Dim answers As New Answers()
        OnUiThread(Sub()
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim form As MainForm7 = OpenForm(answers)
                       Assert.Equal(0, form.MainGrid.RowCount)
                       Assert.Null(Run(answers, Sub() form.BrowseButton2.PerformClick()).Thrown)
                       Dim export As Outcome = Run(answers, Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.TreeContextMenu, {New ToolStripItemClickedEventArgs(form.TreeContextMenu.Items(0))}))
                       Assert.Null(export.Thrown)
                       Assert.Equal({EnvironmentProbe.GetString(-354084450)}, export.Shown)
                       answerer.Dispose()
                   End Sub)
    End Sub

    ' A key released while the form has focus (its KeyUp, raised as the form raises it) leaves the
    ' loaded form as it is: the Load does not run again.
    <Fact>
    Public Sub KeyReleasedOnTheFormLeavesItAsLoaded()
        Dim answers As New Answers()
        OnUiThread(Sub()
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim form As MainForm7 = OpenForm(answers)
                       Dim columns As Integer = form.MainGrid.ColumnCount
                       Dim released As Outcome = Run(answers, Sub() GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {New KeyEventArgs(Keys.A)}))
                       Assert.Null(released.Thrown)
                       Assert.Equal(columns, form.MainGrid.ColumnCount)
                       Assert.True(form.Visible)
                       answerer.Dispose()
                   End Sub)
    End Sub

End Class
