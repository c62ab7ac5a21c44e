' MainForm9, the workspace of an analysis's results, opened as its callers open it (ProgramRun):
' ChartForm3 (ChartForm3.AnalysisAndRecodeButtons.vb, .39.vb) and MainForm12 (MainForm12.WorkspaceAnalysis.vb) run the analysis, set
' IsSorted False and show it with ShowDialog, from a handler that runs only while IsTrialMode is
' True. Each control that starts a job is clicked in turn; the messages it shows are answered as a
' user would. What the steps before a job leave (the grid's table, the lists' items, a button
' enabled) comes from the database, which is not on this machine: where a job needs it, the test
' puts it there as those steps do.
Public Class MainForm9Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tmf9_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub JobsWithoutTheDatabaseGiveTheirResults()
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(notes, "la casa sul mare" & vbLf & "il gatto nero")
        Dim saved As String = Path.Combine(Folder, "ALLEGATO.TXT")
        OnMainForm9(Sub(form, answers)
                        ' The opening lays out the gallery of the analysis's format (not the new one).
                        Assert.Equal(12, form.ChartGallery.Items.Count)
                        ' Frequency list: with no word list in the grid it warns and turns itself off.
                        Assert.Single(See(answers, Sub() Click(form.StartButton)))
                        Assert.False(form.StartButton.Enabled)
                        ' Help: the help file is not installed here, and the program says so.
                        Assert.Single(See(answers, Sub() Click(form.HelpButton)))
                        ' Level information: its message, then the default view again.
                        Assert.Single(See(answers, Sub() Click(form.LevelInfoItem)))
                        Assert.True(form.DefaultViewItem.Checked)
                        ' The help picture and the text strip.
                        Click(form.HelpImageButton)
                        Assert.NotNull(form.HelpImageButton.Image)
                        Click(form.TextToggleButton)
                        Assert.Equal(60, form.TextPanel.Height)
                        ' Edit file (the gallery's ninth picture) shows the analysis's text; saving it
                        ' writes that text where the user says.
                        AppUtilities.FilterText = notes
                        form.ChartGallery.Items(8).Selected = True
                        Assert.Equal(File.ReadAllText(notes), form.NotesBox.Text)
                        answers.Buttons.Enqueue("Yes")
                        answers.Files.Enqueue(saved)
                        See(answers, Sub() Click(form.Mi0_File_Save))
                        Assert.Equal(File.ReadAllText(notes), File.ReadAllText(saved))
                        ' Reset the list: the two chosen words are let go and the list is locked.
                        AppUtilities.Fields(1) = "casa"
                        Click(form.L_add1)
                        Assert.Equal("", AppUtilities.Fields(1))
                        Assert.False(form.ColumnList.Enabled)
                        ' Imported data (the list of sources): the grid comes up, with its import.
                        Choose(form.WidthCombo, UCase(AppUtilities.Messages(1477)))
                        Assert.True(form.DataGrid.Visible)
                        Assert.False(form.SurfaceChart.Visible)
                        Assert.True(form.btn_importa_corpus.Enabled)
                        ' New item: the chart window opens.
                        Assert.Equal({"ChartForm: 3D Maps View"}, See(answers, Sub() Click(form.RemoveButton)))
                        ' Similarity report: worked out from the grid's columns, up to its file
                        ' dialog, whose filter is a hidden text.
                        Dim counts As New DataTable()
                        counts.Columns.Add("Tag")
                        For Each column As String In {"alfa", "beta", "gamma"}
                            counts.Columns.Add(column, GetType(Integer))
                        Next
                        counts.Rows.Add("casa", 3, 1, 0)
                        counts.Rows.Add("mare", 1, 2, 4)
                        counts.Rows.Add("gatto", 0, 5, 2)
                        form.DataGrid.DataSource = counts
                        Dim seen As List(Of String) = See(answers, Sub() Click(form.ReportButton))
                        Assert.Contains(seen, Function(s) s.Contains("System.ArgumentException") AndAlso s.Contains("FileDialog.set_Filter"))
                        Assert.Equal({"alfa", "beta", "gamma"}, AppUtilities.RowLabels.Skip(1).Take(3))
                    End Sub)
    End Sub

    <Fact>
    Public Sub JobsReachTheDatabase()
        OnMainForm9(Sub(form, answers)
                        Dim answer As String = Refusal()
                        ' The tables of the analysis's new format; three columns, the first two
                        ' chosen for the chart; the report and clustering buttons enabled, as the
                        ' steps before leave them.
                        AppUtilities.ExportFormat = 2
                        AppUtilities.ZoomLevel = 3
                        form.ZAxisCombo.Text = "1"
                        form.LegendCombo.Text = "2"
                        form.UndoButton.Enabled = True
                        form.ExportButton.Enabled = True
                        Dim jobs As New List(Of KeyValuePair(Of String, Action)) From {
                            Job("ApplyButton", Sub() Click(form.ApplyButton)),
                            Job("FilterOption", Sub() Click(form.FilterOption)),
                            Job("ViewAllItem", Sub() Click(form.ViewAllItem)),
                            Job("ViewSummaryItem", Sub() Click(form.ViewSummaryItem)),
                            Job("ViewDetailItem", Sub() Click(form.ViewDetailItem)),
                            Job("ViewTotalsItem", Sub() Click(form.ViewTotalsItem)),
                            Job("ViewBothItem", Sub() Click(form.ViewBothItem)),
                            Job("Button17a", Sub() Click(form.Button17a)),
                            Job("G_delete", Sub() Click(form.G_delete)),
                            Job("UndoButton", Sub() Click(form.UndoButton)),
                            Job("CountWordsButton", Sub() Click(form.CountWordsButton)),
                            Job("IndicatorsButton", Sub() Click(form.IndicatorsButton)),
                            Job("btnViewResults", Sub() Click(form.btnViewResults)),
                            Job("ExportButton", Sub() Click(form.ExportButton)),
                            Job("ChiSquareExportButton", Sub() Click(form.ChiSquareExportButton)),
                            Job("StyleCombo", Sub() Choose(form.StyleCombo, "1")),
                            Job("MarkerCombo", Sub() Choose(form.MarkerCombo, "TESTI")),
                            Job("XAxisCombo", Sub() Choose(form.XAxisCombo, "TESTI")),
                            Job("YAxisCombo", Sub() Choose(form.YAxisCombo, AppUtilities.Messages(1149))),
                            Job("ResetButton", Sub() Click(form.ResetButton))}
                        For Each j As KeyValuePair(Of String, Action) In jobs
                            Dim seen As List(Of String) = See(answers, j.Value)
                            Assert.True(seen.Any(Function(s) s.StartsWith(answer) OrElse s.Contains("System.Data.SqlClient.SqlException")), j.Key & ": " & String.Join(" | ", seen))
                        Next
                    End Sub)
    End Sub

    ' A marker whose table gives fewer than two rows (here none: the database refuses) is told to
    ' the user and taken off the list of markers.
    <Fact>
    Public Sub MarkerWithoutRowsIsTakenOffTheList()
        OnMainForm9(Sub(form, answers)
                        AppUtilities.ExportFormat = 2
                        See(answers, Sub() Choose(form.MarkerCombo, "TESTI"))
                        Assert.False(form.MarkerCombo.Items.Contains("TESTI"))
                    End Sub)
    End Sub

    ' The grid's menu with a list of one row in the grid: its first item runs, up to the database.
    <Fact>
    Public Sub GridMenuRunsOnAListOfOneRow()
        OnMainForm9(Sub(form, answers)
                        Dim answer As String = Refusal()
                        AppUtilities.ExportFormat = 2
                        Dim counts As New DataTable()
                        counts.Columns.Add("Tag")
                        counts.Columns.Add("alfa", GetType(Integer))
                        counts.Rows.Add("casa", 3)
                        form.DataGrid.DataSource = counts
                        Dim seen As List(Of String) = See(answers, Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.ListMenu, {New ToolStripItemClickedEventArgs(form.CopyMenuItem)}))
                        Assert.Contains(seen, Function(s) s.StartsWith(answer))
                    End Sub)
    End Sub

    ' Export with a login opens the lexicon options; here the word classes can't be counted, and
    ' the options open all the same.
    <Fact>
    Public Sub ExportOpensTheLexiconOptionsWhenNoWordClassIsCounted()
        Dim corpus As String = Path.Combine(Folder, "corpus.txt")
        File.WriteAllText(corpus, M_File.FNr_Y & vbCrLf & "1" & vbCrLf & "2" & vbCrLf & "a;b" & vbCrLf & "4" & vbCrLf & "uno" & vbCrLf & "due" & vbCrLf & vbCrLf)
        OnMainForm9(Sub(form, answers)
                        AppUtilities.IsLoggedIn = True
                        AppUtilities.FilterText = corpus
                        form.ExportButton.Enabled = True
                        Dim seen As List(Of String) = See(answers, Sub() Click(form.ExportButton))
                        Assert.Contains(seen, Function(s) s.StartsWith("OptionsDialog2"))
                        Assert.DoesNotContain(seen, Function(s) s.StartsWith("System.ArgumentOutOfRangeException"))
                    End Sub)
    End Sub

    Private Shared Function Job(ByVal name As String, ByVal act As Action) As KeyValuePair(Of String, Action)
        Return New KeyValuePair(Of String, Action)(name, act)
    End Function

    ' Opens MainForm9 as ChartForm3 does once its analysis has run, runs job when the form is
    ' shown, then hides the form, which ends its ShowDialog. The globals that the job sets are put
    ' back.
    Private Sub OnMainForm9(ByVal job As Action(Of MainForm9, Answers))
        OnUiThread(Sub()
                       StartProgram()
                       Dim failure As Exception = Nothing
                       Dim saved As Object() = {AppUtilities.ExportFormat, AppUtilities.ZoomLevel, AppUtilities.FilterText, AppUtilities.Fields(1)}
                       AppUtilities.IsTrialMode = True
                       AppUtilities.TopMargin = 13
                       AppUtilities.IsHighlighted = True
                       AppUtilities.IsSorted = False
                       Dim form As New MainForm9
                       Dim answers As New Answers()
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       answers.Keep.Add(form)
                       Dim answerer As Timer = StartAnswering(answers)
                       AddHandler form.Shown, Sub()
                                                  Try
                                                      job(form, answers)
                                                  Catch ex As Exception
                                                      failure = ex
                                                  End Try
                                                  form.Hide()
                                              End Sub
                       Try
                           form.ShowDialog()
                       Catch ex As SqlClient.SqlException
                           ' The form's closing asks the database first.
                       Finally
                           form.Dispose()
                           answerer.Dispose()
                           AppUtilities.IsHighlighted = False
                           AppUtilities.ExportFormat = CByte(saved(0))
                           AppUtilities.ZoomLevel = CShort(saved(1))
                           AppUtilities.FilterText = CStr(saved(2))
                           AppUtilities.Fields(1) = CStr(saved(3))
                       End Try
                       If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
                   End Sub)
    End Sub

    ' Does what the user does, and returns what it left: the texts of the messages shown, and the
    ' errors that reached the main window or that the handler threw (a user's click comes through
    ' the message loop, where the main window reports them).
    Private Shared Function See(ByVal answers As Answers, ByVal act As Action) As List(Of String)
        Dim shown As Integer = answers.Shown.Count
        Dim failed As Integer = Failures.Count
        Try
            act()
        Catch ex As Exception
            Failures.Add(ex.ToString())
        End Try
        Pump(0.5, Function() False)
        Return answers.Shown.Skip(shown).Concat(Failures.Skip(failed)).ToList()
    End Function

    ' Picks item in a list as the user does, which commits the choice. The list is enabled and
    ' given the item as the step before (which reads the database) does.
    Private Shared Sub Choose(ByVal list As ComboBox, ByVal item As String)
        list.Enabled = True
        If Not list.Items.Contains(item) Then list.Items.Add(item)
        list.SelectedItem = item
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {EventArgs.Empty})
    End Sub

End Class
