' MainForm12, opened from the main window's Forms menu as the program does. Its Load reads the
' corpus from the database, whose server is not on this machine: the open reports the stand-in's
' SqlException and shows the form as far as its Load got. Each job control of the shown form is
' then clicked in turn; the jobs answer their dialogs through ProgramRun's timer. Where a job
' needs the database, the test checks that it reaches it: the SqlException ends the job, or the
' program shows its text in a message box and goes on. The lists and grids that the database
' would have filled are given the rows a job needs, as the database would.
Public Class MainForm12Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tmf12_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly SavedTrialMode As Boolean = AppUtilities.IsTrialMode

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppUtilities.IsTrialMode = SavedTrialMode
        Directory.Delete(Folder, True)
    End Sub

    ' How a job ended: the exception that stopped it, if any, and the texts of the message boxes
    ' (and the names of the other windows) that it showed.
    Private Shared Function ReachedDatabase(ByVal job As Outcome, ByVal refused As String) As Boolean
        Return TypeOf job.Thrown Is SqlClient.SqlException OrElse job.Shown.Any(Function(text) text IsNot Nothing AndAlso text.StartsWith(refused))
    End Function

    ' Starts the program and opens MainForm12 from the Forms menu, answering the windows of its
    ' Load, and returns the shown form. IsTrialMode is cleared as at the program's start: the form
    ' lays itself out (and hides the other view's panels) on each resize while it is set.
    Private Shared Function OpenForm(ByVal answers As Answers) As MainForm12
        AppUtilities.IsTrialMode = False
        StartProgram()
        Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow
        Dim form As MainForm12 = Global.My.MyProject.Forms.MainForm12
        answers.Keep.Add(window)
        answers.Keep.Add(form)
        window.MainForm12MenuItem.PerformClick()
        Pump(5, Function() form.Visible)
        Return form
    End Function

    ' The word list of the left panel, as the database gives it: word and occurrences, checked.
    Private Shared Sub FillWordList(ByVal form As MainForm12, ByVal count As Integer)
        Dim list As ListView = form.ListView1
        list.Clear()
        list.Columns.Add("WORD")
        list.Columns.Add("OCC")
        For i As Integer = 1 To count
            list.Items.Add(New ListViewItem({"word" & i, CStr(10 * i)}) With {.Checked = True})
        Next
    End Sub

    <Fact>
    Public Sub OpensFromTheFormsMenuAndEachDatabaseJobReachesTheDatabase()
        Dim jobs As New Dictionary(Of String, Outcome)
        Dim refused As String = Nothing
        Dim openFailures As New List(Of String)
        OnUiThread(Sub()
                       Dim answers As New Answers()
                       Dim answerer As Timer = StartAnswering(answers)
                       Try
                           Dim form As MainForm12 = OpenForm(answers)
                           openFailures.AddRange(Failures)
                           refused = Refusal()
                           ' The table of categories by texts that the grid's buttons read, as the
                           ' supplementary categories query gives it.
                           Dim table As New DataTable()
                           table.Columns.Add("CATEGORY")
                           For c As Integer = 1 To 4
                               table.Columns.Add("T" & c, GetType(Integer))
                           Next
                           For r As Integer = 1 To 4
                               table.Rows.Add("cat" & r, r, r + 1, r + 2, r + 3)
                           Next

                           FillWordList(form, 5)
                           answers.Buttons.Enqueue("Yes")
                           jobs("Button9 save the category") = Run(answers, Sub() Click(form.Button9))

                           ' The compressed view's lists and buttons: the two choices of each list
                           ' are those that its Load gives them.
                           form.ComboBox2.Items.AddRange({UCase(AppUtilities.Messages(1380)), UCase(AppUtilities.Messages(1292))})
                           jobs("ComboBox2 list or filter") = Run(answers, Sub() form.ComboBox2.SelectedIndex = 0)
                           form.ComboBox1.Items.AddRange({EnvironmentProbe.GetString(-354036422), UCase(AppUtilities.Messages(979))})
                           jobs("ComboBox1 words of the corpus") = Run(answers, Sub() form.ComboBox1.SelectedIndex = 0)
                           jobs("Button8 report of the contexts") = Run(answers, Sub() Click(form.Button8))
                           jobs("Button26 reset the contexts") = Run(answers, Sub() Click(form.Button26))
                           jobs("_toolStripButtonNew new filter") = Run(answers, Sub() Click(form._toolStripButtonNew))

                           jobs("Button23 categories table") = Run(answers, Sub() Click(form.Button23))
                           form.DataGridView1.DataSource = table
                           Run(answers, Sub() Click(form.RadioButton1))
                           form.DataGridView1.ClearSelection()
                           For r As Integer = 0 To 2
                               form.DataGridView1.Rows(r).Selected = True
                           Next
                           jobs("Button22 charts of the selected rows") = Run(answers, Sub() Click(form.Button22))
                           jobs("Button25 categories by texts") = Run(answers, Sub() Click(form.Button25))
                           jobs("Button14 charts of the categories") = Run(answers, Sub() Click(form.Button14))
                           jobs("Button15 matrix of profiles") = Run(answers, Sub() Click(form.Button15))
                           jobs("Button13 edit the categories") = Run(answers, Sub() Click(form.Button13))
                           jobs("AnalysisButton classification metrics") = Run(answers, Sub() Click(form.AnalysisButton))
                           answers.Files.Enqueue(Path.Combine(Folder, "results.xlsx"))
                           jobs("Button12 results to Excel") = Run(answers, Sub() Click(form.Button12))
                           jobs("ReportButton report of the results") = Run(answers, Sub() Click(form.ReportButton))
                           jobs("OptionsButton report options") = Run(answers, Sub() Click(form.OptionsButton))
                           jobs("CorpusButton words of the corpus") = Run(answers, Sub() Click(form.CorpusButton))
                           form.TextBox1.Text = "casa"
                           jobs("_submitButton search a word") = Run(answers, Sub() Click(form._submitButton))
                           form.ComboBox4.Items.Add("C01")
                           jobs("ComboBox4 words of a category") = Run(answers, Sub() form.ComboBox4.SelectedIndex = 0)
                           jobs("Button18 undo the category") = Run(answers, Sub() Click(form.Button18))
                           ' After its results window the analysis lays the form out again.
                           jobs("Button16 analysis") = Run(answers, Sub() Click(form.Button16))
                           jobs("RadioButton4 words typed in") = Run(answers, Sub() Click(form.RadioButton4))
                           jobs("RadioButton3 categories from a file") = Run(answers, Sub() Click(form.RadioButton3))
                           jobs("RadioButton5 coded units") = Run(answers, Sub() Click(form.RadioButton5))
                           jobs("Button19 start the mode") = Run(answers, Sub() Click(form.Button19))
                       Finally
                           answerer.Dispose()
                       End Try
                   End Sub)
        Assert.Contains(openFailures, Function(f) f.StartsWith("System.Data.SqlClient.SqlException") AndAlso f.Contains("MainForm12.HandleFormLoad"))
        Assert.NotNull(refused)
        Dim missed As List(Of String) = jobs.Where(Function(j) Not ReachedDatabase(j.Value, refused)).Select(Function(j) j.Key & ": " & If(j.Value.Thrown Is Nothing, "no error", j.Value.Thrown.GetType().Name & " " & j.Value.Thrown.Message) & " [" & String.Join(" | ", j.Value.Shown) & "]").ToList()
        Assert.Empty(missed)
    End Sub

    ' The jobs that need no database give their results on the shown form; the file jobs stop
    ' where the program's save dialog is given its file types, a hidden text, and the word count
    ' where it calls the dictionary's method by a hidden name.
    <Fact>
    Public Sub JobsWithoutTheDatabaseGiveTheirResults()
        Dim jobs As New Dictionary(Of String, Outcome)
        Dim refused As String = Nothing
        Dim form As MainForm12 = Nothing
        Dim filter As String = Nothing
        Dim multiSelect As New List(Of Boolean)
        Dim submitReady As Boolean
        Dim closed As Boolean
        OnUiThread(Sub()
                       Dim answers As New Answers()
                       Dim answerer As Timer = StartAnswering(answers)
                       Try
                           form = OpenForm(answers)
                           refused = Refusal()
                           jobs("Button1 help") = Run(answers, Sub() Click(form.Button1))

                           jobs("RadioButton1 several rows") = Run(answers, Sub() Click(form.RadioButton1))
                           multiSelect.Add(form.DataGridView1.MultiSelect And form.Button22.Enabled)
                           jobs("RadioButton2 one row") = Run(answers, Sub() Click(form.RadioButton2))
                           multiSelect.Add(form.DataGridView1.MultiSelect Or form.Button22.Enabled)
                           jobs("Button20 charts of the table") = Run(answers, Sub() Click(form.Button20))

                           ' Words typed in: the mode is chosen first (its reset needs the database).
                           Run(answers, Sub() Click(form.RadioButton4))
                           jobs("TextBox2 words typed in") = Run(answers, Sub() form.TextBox2.Text = "casa mare casa")
                           submitReady = form.Button17.Enabled AndAlso form.Button17.BackColor = System.Drawing.Color.Gold
                           jobs("Button17 count the typed words") = Run(answers, Sub() Click(form.Button17))

                           FillWordList(form, 3)
                           jobs("Button9 save a category of three words") = Run(answers, Sub() Click(form.Button9))
                           jobs("Button5 save the word list") = Run(answers, Sub() Click(form.Button5))

                           form.T_filtro.Text = "casa mare"
                           jobs("Button_SCIVIAlClick save the filter") = Run(answers, Sub() Click(form.Button_SCIVIAlClick))
                           jobs("Button7 clear the filter") = Run(answers, Sub() Click(form.Button7))
                           filter = form.T_filtro.Text

                           jobs("_closeButton close") = Run(answers, Sub() Click(form._closeButton))
                           closed = form.IsDisposed OrElse Not form.Visible
                       Finally
                           answerer.Dispose()
                       End Try
                   End Sub)
        ' None of these reaches the database.
        Assert.Empty(jobs.Where(Function(j) ReachedDatabase(j.Value, refused)).Select(Function(j) j.Key))
        ' Help: the help file (a hidden name) is not beside the program, and the user is told so.
        Assert.Equal({EnvironmentProbe.dgh(-353593660)}, jobs("Button1 help").Shown)
        ' Several rows of the table can be chosen, with the button that charts them; then one.
        Assert.Equal({True, False}, multiSelect)
        Assert.Single(jobs("RadioButton1 several rows").Shown)
        ' The charts of the table open in their window.
        Assert.Equal({"ChartForm: 3D Maps View"}, jobs("Button20 charts of the table").Shown)
        ' Typing words makes the count button ready (enabled, gold).
        Assert.True(submitReady)
        Assert.IsType(Of MissingMemberException)(jobs("Button17 count the typed words").Thrown)
        Assert.Contains(EnvironmentProbe.GetString(-354301111), jobs("Button17 count the typed words").Thrown.Message)
        ' A category needs at least five checked words: the user is told, nothing is saved.
        Assert.Null(jobs("Button9 save a category of three words").Thrown)
        Assert.Single(jobs("Button9 save a category of three words").Shown)
        For Each fileJob As String In {"Button5 save the word list", "Button_SCIVIAlClick save the filter"}
            Assert.IsType(Of ArgumentException)(jobs(fileJob).Thrown)
            Assert.Contains("set_Filter", jobs(fileJob).Thrown.StackTrace)
        Next
        Assert.Equal("", filter)
        Assert.True(closed)
    End Sub

End Class
