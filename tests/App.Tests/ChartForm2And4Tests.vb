' The results workspace that the dictionary import opens (ChartForm2), the segmentation window of
' the Forms menu (ChartForm4) and the export window that ChartForm2's sentence search opens
' (ExportForm), each opened as the program does, with each of its job controls clicked in turn
' (ProgramRun). Their Loads ask the database for the corpus tables: its server is not on this
' machine, so the Loads stop there and most jobs go as far as the database.
Public Class ChartForm2And4Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tcf24_" & Guid.NewGuid().ToString("N"))
    ' The program's state that the callers set before opening these forms, given back afterwards.
    Private ReadOnly Saved As Object() = {AppUtilities.TimestampBuffer(13), AppUtilities.IsDirty, AppUtilities.IsLocked, AppUtilities.IsTrialMode, AppUtilities.StateCounts(16), AppUtilities.StateCounts(17)}

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppUtilities.TimestampBuffer(13) = Saved(0)
        AppUtilities.IsDirty = Saved(1)
        AppUtilities.IsLocked = Saved(2)
        AppUtilities.IsTrialMode = Saved(3)
        AppUtilities.StateCounts(16) = Saved(4)
        AppUtilities.StateCounts(17) = Saved(5)
        AppUtilities.FilterText = Nothing
        AppUtilities.Labels(12) = String.Empty
        AppUtilities.StateNames(5) = String.Empty
        Directory.Delete(Folder, True)
    End Sub

    ' Runs a click as the user's, lets the windows it opens be answered, and returns what it threw.
    Private Shared Function Run(ByVal job As Action) As Exception
        Dim thrown As Exception = Record.Exception(job)
        Pump(0.3, Function() False)
        Return thrown
    End Function

    ' MainForm.ImportDictionary opens ChartForm2 once the imported selection is accepted
    ' (TimestampBuffer(13) = 3) and the texts are loaded. The Load stops at the database before its
    ' last step, which sets IsTrialMode (the form's "not busy" flag): it is set here as that step
    ' does, so that the jobs run.
    <Fact>
    Public Sub ChartForm2AsTheDictionaryImportOpensItRunsEachJobUpToTheDatabase()
        Dim refused As String = Nothing
        Dim loadFailures As New List(Of String)
        Dim thrown As New Dictionary(Of String, Exception)
        Dim shown As New Dictionary(Of String, List(Of String))
        Dim states As New List(Of Boolean)
        Dim itemsOfVariableBox As Integer
        OnUiThread(Sub()
                       StartProgram()
                       refused = Refusal()
                       Dim answers As New Answers()
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       Dim answerer As Timer = StartAnswering(answers)
                       AppUtilities.TimestampBuffer(13) = 3
                       AppUtilities.IsDirty = True
                       AppUtilities.LoadLocalizedTexts()
                       AppUtilities.IsLocked = True
                       AppUtilities.IsTrialMode = False
                       Dim chart As New ChartForm2
                       answers.Keep.Add(chart)
                       Dim press As Action(Of String, Action) = Sub(name, job)
                                                                    Dim count As Integer = answers.Shown.Count
                                                                    thrown(name) = Run(job)
                                                                    shown(name) = answers.Shown.Skip(count).ToList()
                                                                End Sub
                       AddHandler chart.Shown, Sub() chart.BeginInvoke(New MethodInvoker(
                           Sub()
                               loadFailures.AddRange(Failures)
                               AppUtilities.IsTrialMode = True
                               press("selection", Sub() Click(chart.Button4))
                               states.AddRange({chart.Button4.Enabled, chart.Button10.Enabled})
                               press("run", Sub() Click(chart.RunButton))
                               states.Add(chart.Button8.Enabled)
                               press("csv", Sub() Click(chart.Button7))
                               press("help", Sub() Click(chart.HelpTopicButton))
                               press("variables", Sub() Click(chart.VariablesRadio))
                               states.Add(chart.GridViewRadio.Checked)
                               For Each button As Button In {chart.StepButton, chart.CooccurrenceButton, chart.PositionalButton, chart.ExportButton}
                                   press(button.Name, Sub() Click(button))
                               Next
                               itemsOfVariableBox = chart.ExportCombo.Items.Count
                               press("coded variables", Sub() AllControls(chart).OfType(Of Nevron.UI.WinForm.Controls.NGalleryPanel)().First().Items(6).Selected = True)
                               chart.Close()
                           End Sub))
                       chart.ShowDialog()
                       answerer.Dispose()
                   End Sub)
        Assert.Contains(loadFailures, Function(f) f.Contains("System.Data.SqlClient.SqlException"))
        ' The selection is taken already: the word analysis and the sentence search say so and are
        ' switched off.
        Assert.Equal({EnvironmentProbe.GetString(-354347313)}, shown("selection"))
        Assert.Equal({False, False, False, True}, states)
        Assert.Equal({EnvironmentProbe.GetString(-354347313)}, shown("run"))
        ' The CSV export counts the units in the database, then stops at its hidden file filter.
        Assert.Contains(shown("csv"), Function(m) m.StartsWith(refused))
        Assert.IsType(Of ArgumentException)(thrown("csv"))
        ' No help file is installed here: the help says so (a hidden text).
        Assert.Equal({EnvironmentProbe.dgh(-353593660)}, shown("help"))
        ' The variables view asks for the documents' variables; with none chosen the grid view
        ' comes back.
        Assert.Contains(shown("variables"), Function(s) s.StartsWith("MainForm11"))
        ' The network map's next step, the co-occurrences, the positional analysis and the export
        ' of every table go to the database, as does the coded variables' chart (gallery item 6),
        ' which reads the variable box's first entry.
        For Each name As String In {"StepButton", "CooccurrenceButton", "PositionalButton", "ExportButton", "coded variables"}
            Assert.True(ReachedDatabase(thrown(name)), name & ": " & If(thrown(name) Is Nothing, "no error", thrown(name).ToString()))
        Next
        Assert.Equal(1, itemsOfVariableBox)
    End Sub

    ' Forms › ChartForm4. The corpus text that ChartForm4 clears its screen to is the imported file
    ' (AppUtilities.FilterText), made here.
    <Fact>
    Public Sub ChartForm4FromTheFormsMenuRunsEachJob()
        Dim corpus As String = Path.Combine(Folder, "corpus.txt")
        File.WriteAllText(corpus, "il gatto nero" & vbLf & "la casa sul mare")
        Dim refused As String = Nothing
        Dim loadFailures As New List(Of String)
        Dim thrown As New Dictionary(Of String, Exception)
        Dim shown As New Dictionary(Of String, List(Of String))
        Dim swapped As Boolean
        Dim cleared As String = Nothing
        Dim previewEnabled As Boolean = True
        Dim locked As Boolean = True
        Dim modes As String() = Nothing
        Dim mainShown As Boolean
        Dim stillOpen As Boolean = True
        OnUiThread(Sub()
                       StartProgram()
                       refused = Refusal()
                       Dim answers As New Answers()
                       Dim form As ChartForm4 = Global.My.MyProject.Forms.ChartForm4
                       answers.Keep.AddRange({Global.My.MyProject.Forms.MainWindow, form, Global.My.MyProject.Forms.MainForm})
                       Dim answerer As Timer = StartAnswering(answers)
                       Dim press As Action(Of String, Action) = Sub(name, job)
                                                                    Dim count As Integer = answers.Shown.Count
                                                                    thrown(name) = Run(job)
                                                                    shown(name) = answers.Shown.Skip(count).ToList()
                                                                End Sub
                       press("open", Sub() Click(Global.My.MyProject.Forms.MainWindow.ChartForm4MenuItem))
                       loadFailures.AddRange(Failures)
                       press("help", Sub() Click(form.btnHelp))
                       Dim image As System.Drawing.Image = form.ThumbnailBox.Image
                       press("lexicon", Sub() Click(form.ThumbnailBox))
                       swapped = form.ThumbnailBox.Image IsNot image
                       AppUtilities.FilterText = corpus
                       press("clear", Sub() Click(form.btnReset))
                       If form.ResultsTextBox.Visible Then cleared = form.ResultsTextBox.Text
                       previewEnabled = form.PreviewBox.Enabled
                       answers.Buttons.Enqueue("Yes")
                       press("export", Sub() Click(form.ExportMenuItem))
                       press("settings", Sub() Click(form.SettingsItem))
                       press("summary", Sub() Click(form.SummaryItem))
                       press("compute", Sub() Click(form.ComputeButton))
                       locked = AppUtilities.IsLocked
                       press("collocates", Sub() AllControls(form).OfType(Of Nevron.UI.WinForm.Controls.NGalleryPanel)().First().Items(7).Selected = True)
                       modes = {form.Labely.Text, form.GraphTitles.Text}
                       press("home", Sub() Click(form.btnHome))
                       stillOpen = form.Visible
                       mainShown = Global.My.MyProject.Forms.MainForm.Visible
                       answerer.Dispose()
                   End Sub)
        Assert.Null(thrown("open"))
        Assert.Contains(loadFailures, Function(f) f.Contains("System.Data.SqlClient.SqlException"))
        Assert.Equal({EnvironmentProbe.dgh(-353593660)}, shown("help"))
        Assert.True(swapped)
        ' Clearing the screen shows the corpus text and switches the chart preview off.
        Assert.Equal("il gatto nero" & vbLf & "la casa sul mare", cleared.Replace(vbCr, ""))
        Assert.False(previewEnabled)
        ' The text on screen is exported after a Yes, to a file dialog whose filter is a hidden text.
        Assert.Single(shown("export"))
        Assert.IsType(Of ArgumentException)(thrown("export"))
        Assert.True(ReachedDatabase(thrown("settings")), If(thrown("settings") Is Nothing, "no error", thrown("settings").ToString()))
        Assert.Contains(shown("summary"), Function(m) m.StartsWith(refused))
        ' Compute takes the mode from the mode list, whose first entry unlocks the tables.
        Assert.False(locked)
        Assert.Contains(shown("compute"), Function(m) m.StartsWith(refused))
        ' Gallery item 7 runs the collocates analysis: the graphs read it from these labels.
        Assert.Equal({AppUtilities.Messages(1247), AppUtilities.Messages(1247)}, modes)
        Assert.True(ReachedDatabase(thrown("collocates")), If(thrown("collocates") Is Nothing, "no error", thrown("collocates").ToString()))
        ' Home closes the window and brings the main form back.
        Assert.False(stillOpen)
        Assert.True(mainShown)
    End Sub

    ' ChartForm2's sentence search (OnSubmitClick) opens ExportForm with the settings below. It is
    ' shown modeless, so that its jobs are pressed in turn. The ranking table is written
    ' from WordGrid, which the database has not filled: an empty table with its title. The
    ' statistics grids are bound (RefreshGrids) behind queries that the database refuses: they get
    ' tables as the database would give them, then are sized as RefreshGrids does next.
    <Fact>
    Public Sub ExportFormAsTheSentenceSearchOpensItRunsEachJob()
        Dim ranking As String = Path.Combine(Folder, "ranking.txt")
        Dim loadFailures As New List(Of String)
        Dim thrown As New Dictionary(Of String, Exception)
        Dim shown As New Dictionary(Of String, List(Of String))
        Dim alignments As New List(Of DataGridViewContentAlignment)
        OnUiThread(Sub()
                       StartProgram()
                       Dim answers As New Answers()
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       Dim answerer As Timer = StartAnswering(answers)
                       AppUtilities.IsDirty = True
                       AppUtilities.StateCounts(17) = AppUtilities.FileIndex
                       AppUtilities.StateCounts(16) = 3
                       AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354346553)
                       AppUtilities.StateNames(5) = EnvironmentProbe.DecodeString(-354347460)
                       AppUtilities.IsTrialMode = False
                       Dim form As New ExportForm
                       answers.Keep.Add(form)
                       Dim press As Action(Of String, Action) = Sub(name, job)
                                                                    Dim count As Integer = answers.Shown.Count
                                                                    thrown(name) = Run(job)
                                                                    shown(name) = answers.Shown.Skip(count).ToList()
                                                                End Sub
                       press("open", Sub() form.Show())
                       loadFailures.AddRange(Failures)
                       form.pronuncia_group.Text = "2"
                       press("group report", Sub() Click(form.OptionsButton))
                       form.TitleTextBox.Text = "Capitoli"
                       answers.Files.Enqueue(ranking)
                       press("ranking", Sub() Click(form.RankingButton))
                       Dim stats As New DataTable()
                       For Each column As String In {"parola", "occ", "doc", "z", "p"}
                           stats.Columns.Add(column)
                       Next
                       stats.Rows.Add("casa", "3", "2", "1.5", "0.1")
                       press("statistics", Sub()
                                               form.DataGridView6.DataSource = stats
                                               form.DataGridView7.DataSource = stats.Copy()
                                               GetType(ExportForm).GetMethod("SizeGridColumns", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, Nothing)
                                           End Sub)
                       alignments.AddRange({form.DataGridView6.Columns(4).DefaultCellStyle.Alignment, form.DataGridView7.Columns(4).DefaultCellStyle.Alignment})
                       answerer.Dispose()
                   End Sub)
        Assert.Contains(loadFailures, Function(f) f.Contains("System.Data.SqlClient.SqlException"))
        Assert.True(ReachedDatabase(thrown("group report")), If(thrown("group report") Is Nothing, "no error", thrown("group report").ToString()))
        Dim lines() As String = File.ReadAllLines(ranking)
        Assert.Equal("<html>", lines(0))
        Assert.Equal("<title>tabella_con_rankingCapitoli.txt</title>", lines(3))
        Assert.Contains("Capitoli", lines)
        Assert.Equal("</body>", lines.Last())
        Assert.Null(thrown("statistics"))
        Assert.Equal({DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleRight}, alignments.ToArray())
    End Sub

    ' Forms › ChartForm5 in association mode (LastErrorCode 5555, as its caller sets it): the chart
    ' draws the association tables, and its export (NButton2) takes the same words from the
    ' database, not the report table of the other mode.
    <Fact>
    Public Sub ChartForm5InAssociationModeExportsTheAssociationWords()
        Dim refused As String = Nothing
        Dim thrown As Exception = Nothing
        Dim shown As List(Of String) = Nothing
        OnUiThread(Sub()
                       StartProgram()
                       refused = Refusal()
                       Dim answers As New Answers()
                       Dim form As ChartForm5 = Global.My.MyProject.Forms.ChartForm5
                       answers.Keep.AddRange({Global.My.MyProject.Forms.MainWindow, form})
                       Dim answerer As Timer = StartAnswering(answers)
                       AppUtilities.LastErrorCode = 5555
                       AppUtilities.ReportTable = New DataTable()
                       AppUtilities.ReportTable.Columns.Add("parola")
                       AppUtilities.ReportTable.Columns.Add("valore")
                       AppUtilities.ReportTable.Rows.Add("casa", "1.5")
                       AppUtilities.Labels(60) = "Parole, cluster"
                       Dim loaded As Boolean = False
                       AddHandler form.Shown, Sub() loaded = True
                       Click(Global.My.MyProject.Forms.MainWindow.ChartForm5MenuItem)
                       Pump(10, Function() loaded)
                       Dim count As Integer = answers.Shown.Count
                       thrown = Run(Sub() Click(AllControls(form).First(Function(c) c.Name = "NButton2")))
                       shown = answers.Shown.Skip(count).ToList()
                       answerer.Dispose()
                   End Sub)
        Assert.Null(thrown)
        Assert.Contains(shown, Function(m) m.StartsWith(refused))
    End Sub

End Class
