' MainForm10, MainForm13, MainForm15 and MainForm16 opened as the program opens them (the main
' window's Forms menu, or MainForm13 as its callers open it), each job control clicked in turn on
' the shown form, the dialogs answered as a user answers them (ProgramRun), with files made in a
' temporary folder. A job that needs the database reaches it: the stand-in answers with a
' SqlException, which the program shows or the main window reports.
Public Class MainForms10To16Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tmf10_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' MainForm13 leaves the text it counted as Nothing; the program's start wants it empty.
        AppUtilities.ExportBuffer = String.Empty
        Directory.Delete(Folder, True)
    End Sub

    ' Answers a folder dialog (Mono's FolderBrowserDialog runs in a dialog form of its own) with
    ' the given folder, as a user picks it and presses OK.
    Private Shared Function AnswerFolder(ByVal f As Form, ByVal folderName As String) As Boolean
        Dim owner As Reflection.FieldInfo = f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim dialog As FolderBrowserDialog = If(owner Is Nothing, Nothing, TryCast(owner.GetValue(f), FolderBrowserDialog))
        If dialog Is Nothing Then Return False
        dialog.SelectedPath = folderName
        Dim ok As Button = CType(GetType(FolderBrowserDialog).GetField("okButton", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog), Button)
        f.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
        Return True
    End Function

    Private Shared Function Named(ByVal form As Form, ByVal name As String) As Control
        Return AllControls(form).First(Function(c) c.Name = name)
    End Function

    ' Starts the program, opens a form as open does (the user's click on a menu item, or its
    ' caller's lines), and runs job on the form once the program shows it, with the other windows
    ' answered as answers says. Returns when the job has ended (for a dialog: when it is closed);
    ' a failure of the job is thrown. Call it on the program's thread (OnUiThread).
    Private Shared Sub RunOnShown(Of T As Form)(ByVal open As Action(Of MainWindow), ByVal answers As Answers, ByVal job As Action(Of T))
        Dim done As Boolean = False
        Dim failure As Exception = Nothing
        Dim earlier As Func(Of Form, Boolean) = answers.Other
        Dim windows As New List(Of Form)
        answers.Other = Function(f As Form) As Boolean
                            If Not windows.Contains(f) Then windows.Add(f)
                            If TypeOf f Is T AndAlso Not answers.Keep.Contains(f) Then
                                answers.Keep.Add(f)
                                ' The windows that the form's jobs opened and left (a file dialog's,
                                ' a login), and the text boxes of its tool strips (Mono leaves those of
                                ' an overflow undisposed), are disposed when it closes, while their
                                ' owner is there: Mono's finalizer can't dispose them once it is gone.
                                AddHandler f.FormClosing, Sub()
                                                              For Each w As Form In windows
                                                                  If w IsNot f AndAlso Not w.Visible Then w.Dispose()
                                                              Next
                                                              For Each strip As ToolStrip In AllControls(f).OfType(Of ToolStrip)().ToList()
                                                                  For Each host As ToolStripControlHost In strip.Items.OfType(Of ToolStripControlHost)().Concat(strip.OverflowButton.DropDownItems.OfType(Of ToolStripControlHost)()).ToList()
                                                                      host.Dispose()
                                                                  Next
                                                              Next
                                                          End Sub
                                ' The user goes on once the form is shown, its load over (Mono notes
                                ' when it has raised Shown), and the messages are answered: when no
                                ' other window has been open for a few ticks.
                                Dim quiet As Integer = 0
                                Dim waiter As New Timer()
                                waiter.Interval = 100
                                AddHandler waiter.Tick, Sub()
                                                            quiet = If(Application.OpenForms.Cast(Of Form)().Any(Function(o) o.Visible AndAlso Not answers.Keep.Contains(o)), 0, quiet + 1)
                                                            If quiet < 5 OrElse Not CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)) Then Return
                                                            waiter.Dispose()
                                                            f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                Try
                                                                                                    job(CType(f, T))
                                                                                                Catch ex As Exception
                                                                                                    ' A dialog left open would hold its opener for ever.
                                                                                                    failure = ex
                                                                                                    f.Close()
                                                                                                End Try
                                                                                                done = True
                                                                                            End Sub))
                                                        End Sub
                                waiter.Start()
                                Return True
                            End If
                            Return earlier IsNot Nothing AndAlso earlier(f)
                        End Function
        StartProgram()
        Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow
        answers.Keep.Add(window)
        Using answerer As Timer = StartAnswering(answers)
            open(window)
            Pump(60, Function() done)
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' The type of the error that a click gives; the user sees it reported by the main window.
    Private Shared Function ErrorOf(ByVal click As Action) As String
        Try
            click()
        Catch ex As Exception
            Return ex.GetBaseException().GetType().Name
        End Try
        Return ""
    End Function

    ' Whether a click reaches the database: the stand-in's refusal (a SqlException) is thrown to
    ' the main window, or shown by the program in a message box.
    Private Shared Function ReachesDatabase(ByVal answers As Answers, ByVal click As Action) As Boolean
        Dim shown As Integer = answers.Shown.Count
        Dim reported As Integer = Failures.Count
        ' The refusal's first line: the lines after it differ from one connection to the next.
        Dim refused As String = Refusal()
        Dim thrown As Boolean = False
        Try
            click()
        Catch ex As Exception
            thrown = TypeOf ex.GetBaseException() Is SqlClient.SqlException
        End Try
        Return thrown OrElse Failures.Skip(reported).Any(Function(f) f.Contains("System.Data.SqlClient.SqlException")) OrElse answers.Shown.Skip(shown).Any(Function(s) s IsNot Nothing AndAlso s.StartsWith(refused))
    End Function

    ' The rows of a grid as "cell0=cell1".
    Private Shared Function RowsOf(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToArray()
    End Function

    ' Clicks a column header of a list, as the user does.
    Private Shared Sub ClickHeader(ByVal list As ListView, ByVal column As Integer)
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {New ColumnClickEventArgs(column)})
    End Sub

    ' MainForm10 (search of words in the texts) from the Forms menu: its load reaches the database.
    ' With the word list that the database gives, a click on a column header sorts the list by
    ' that column (texts, then counts as numbers); the preview is saved as RTF and exported as an
    ' HTML list of its lines (comment lines left out) to the files the user names; the search
    ' stops at its hidden check, the refresh reaches the database, and Close closes the form.
    <Fact>
    Public Sub MainForm10SortsSavesAndExportsItsResults()
        Dim saved As String = Path.Combine(Folder, "preview.rtf")
        Dim exported As String = Path.Combine(Folder, "words.txt")
        Dim answers As New Answers()
        answers.Files.Enqueue(saved)
        answers.Files.Enqueue(exported)
        Dim loaded, sorted, errors As New List(Of String)
        Dim closed As Boolean
        OnUiThread(Sub()
                       RunOnShown(Of MainForm10)(Sub(window) Click(window.MainForm10MenuItem), answers,
                                                 Sub(form)
                                                     loaded.AddRange(Failures)
                                                     Dim list As ListView = form.ResultsListView
                                                     list.Columns.Add("WORD")
                                                     list.Columns.Add("COUNT")
                                                     For Each row As String() In {({"ZETA", "3"}), ({"ALFA", "12"}), ({"BETA", "5"})}
                                                         list.Items.Add(New ListViewItem(row))
                                                     Next
                                                     ClickHeader(list, 0)
                                                     sorted.Add(String.Join(",", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)))
                                                     ClickHeader(list, 1)
                                                     sorted.Add(String.Join(",", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text)))
                                                     form.PreviewTextBox.Text = "'the words found" & vbLf & "casa rossa" & vbLf & "mare blu"
                                                     Click(form.SaveButton)
                                                     form.ContainsMatchRadio.Checked = True
                                                     answers.Answered.Clear()
                                                     ' The written list is then opened with the program that the system has
                                                     ' for it: this machine has none.
                                                     errors.Add(ErrorOf(Sub() Click(form.ExportButton)))
                                                     answers.Shown.Clear()
                                                     form.SearchTextBox.Text = "casa"
                                                     errors.Add(ErrorOf(Sub() Click(form.SearchButton)))
                                                     errors.Add(String.Join("", answers.Shown))
                                                     errors.Add(ErrorOf(Sub() Click(form.RefreshButton)))
                                                     Click(form.CloseButton)
                                                     closed = form.IsDisposed
                                                 End Sub)
                   End Sub)
        Assert.Contains("System.Data.SqlClient.SqlException", Assert.Single(loaded))
        Assert.Equal({"ALFA,BETA,ZETA", "3,5,12"}, sorted)
        Using back As New RichTextBox()
            back.LoadFile(saved, RichTextBoxStreamType.RichText)
            Assert.Equal("'the words found" & vbLf & "casa rossa" & vbLf & "mare blu", back.Text.TrimEnd())
        End Using
        Dim html As String = File.ReadAllText(exported)
        Assert.StartsWith("<html>", html)
        Assert.Contains("     casa rossa," & vbCrLf & "     mare blu," & vbCrLf, html)
        Assert.DoesNotContain("the words found", html)
        Assert.Equal({"Win32Exception", "", AppUtilities.Messages(1231), "SqlException"}, errors)
        Assert.True(closed)
    End Sub

    ' MainForm10's export to a folder that is a file: the user is told that the list can't be
    ' written, and nothing is opened.
    <Fact>
    Public Sub MainForm10ExportThatCantBeWrittenIsOnlyReported()
        Dim notAFolder As String = Path.Combine(Folder, "notes")
        File.WriteAllText(notAFolder, "old")
        Dim answers As New Answers()
        answers.Files.Enqueue(Path.Combine(notAFolder, "words.txt"))
        Dim thrown As String = Nothing
        Dim shown As New List(Of String)
        OnUiThread(Sub()
                       RunOnShown(Of MainForm10)(Sub(window) Click(window.MainForm10MenuItem), answers,
                                                 Sub(form)
                                                     form.PreviewTextBox.Text = "casa rossa"
                                                     form.ContainsMatchRadio.Checked = True
                                                     answers.Shown.Clear()
                                                     thrown = ErrorOf(Sub() Click(form.ExportButton))
                                                     shown.AddRange(answers.Shown)
                                                     Click(form.CloseButton)
                                                 End Sub)
                   End Sub)
        Assert.Equal("", thrown)
        Assert.Contains("words.txt", Assert.Single(shown))
    End Sub

    ' MainForm13 (counts of the items of a text, their groups, concordances) opened as its
    ' callers open it. As MainForm3 opens it, with the text to count: the grid counts its lines;
    ' the n-gram choice counts the groups of three that come at least three times, and the word
    ' choice the words again; a word not in the text is reported, a word in it is found and found
    ' again further on; replace changes every occurrence, insert puts the new text in place of the
    ' selection; the counts are exported to the workbook the user names; the table load stops at
    ' its hidden file-name check (so apply stays disabled), save, concordance and document stop
    ' at their file dialogs' filters (blank or hidden texts); help reports its missing file; close
    ' closes it. As MainForm7 opens it, for a word of the database: its load and the choices,
    ' range, login reach the database; the report and the grid export write the files the user
    ' names, the concordance report stops at its hidden filter; help and close as above.
    <Fact>
    Public Sub MainForm13CountsFindsReplacesAndExports()
        Dim tags As String = Path.Combine(Folder, "expressions.txt")
        File.WriteAllText(tags, "alfa beta")
        Dim counts As String = Path.Combine(Folder, "counts.xlsx")
        Dim answers As New Answers()
        answers.Files.Enqueue(tags)
        answers.Files.Enqueue(counts)
        Dim text As String = String.Join(vbCrLf, {"alfa", "beta", "gamma", "alfa", "beta", "gamma", "alfa", "beta", "gamma", "delta"})
        Dim grids As New List(Of String())
        Dim found As New List(Of Integer)
        Dim shown As New List(Of String)
        Dim errors As New List(Of String)
        Dim edited As New List(Of String)
        Dim enabled As New List(Of Boolean)
        Dim closed As Boolean
        Dim opened As MainForm13 = Nothing
        Dim focus As Reflection.FieldInfo = GetType(MainForm13).GetField("_focusIndex", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        OnUiThread(Sub()
                       RunOnShown(Of MainForm13)(Sub(window)
                                                     ' MainForm3.RunWaitingOperation
                                                     AppUtilities.ExportBuffer = text
                                                     AppUtilities.IsTrialMode = False
                                                     AppUtilities.IsAdvanced = True
                                                     Dim resultsForm As New MainForm13
                                                     resultsForm.WindowState = FormWindowState.Minimized
                                                     resultsForm.ShowDialog()
                                                 End Sub, answers,
                                                 Sub(form)
                                                     opened = form
                                                     grids.Add(RowsOf(form.HistoryGrid))
                                                     enabled.AddRange({form.PrintButton.Enabled, form.ImportButton.Enabled})
                                                     form.EnabledRadio.PerformClick()
                                                     grids.Add(RowsOf(form.HistoryGrid))
                                                     form.DisabledRadio.PerformClick()
                                                     grids.Add(RowsOf(form.HistoryGrid))
                                                     form.SearchBox.Text = "alfa"
                                                     Click(form.FindButton)
                                                     found.Add(CInt(focus.GetValue(form)))
                                                     Click(form.FindButton)
                                                     found.Add(CInt(focus.GetValue(form)))
                                                     form.SearchBox.Text = "zebra"
                                                     Click(form.FindButton)
                                                     form.SearchBox.Text = "beta"
                                                     Click(form.FindButton)
                                                     found.Add(CInt(focus.GetValue(form)))
                                                     Click(form.DownButton)
                                                     found.Add(CInt(focus.GetValue(form)))
                                                     form.SearchBox.Text = "gamma"
                                                     form.FilterBox.Text = "omega"
                                                     Click(form.RemoveButton)
                                                     form.NotesBox.Select(0, 4)
                                                     form.FilterBox.Text = "ALPHA"
                                                     Click(form.AddButton)
                                                     edited.Add(form.NotesBox.Text.TrimEnd())
                                                     shown.AddRange(answers.Shown)
                                                     answers.Shown.Clear()
                                                     answers.Answered.Clear()
                                                     Click(form.PrintButton)
                                                     shown.Add(answers.Shown.Count.ToString())
                                                     enabled.Add(form.ImportButton.Enabled)
                                                     answers.Shown.Clear()
                                                     answers.Answered.Clear()
                                                     Click(form.ExportButton)
                                                     shown.AddRange(answers.Shown)
                                                     answers.Shown.Clear()
                                                     For Each blocked As Button In {form.PurgeButton, form.SubmitButton, form.DeleteButton}
                                                         errors.Add(ErrorOf(Sub() Click(blocked)))
                                                     Next
                                                     Click(form.CloseButton)
                                                     shown.Add(answers.Shown.Count.ToString())
                                                     Click(form.RefreshButton)
                                                 End Sub)
                       ' Closed, the form is disposed.
                       Pump(5, Function() opened.IsDisposed)
                       closed = opened.IsDisposed
                   End Sub)
        Assert.Empty(Failures)
        Assert.Equal({True, False, False}, enabled)
        Assert.Equal({"alfa=3", "beta=3", "gamma=3", "delta=1"}, grids(0))
        Dim group As String = Assert.Single(grids(1))
        Assert.StartsWith("alfa", group)
        Assert.EndsWith("gamma=3", group)
        Assert.Contains("beta", group)
        Assert.Equal(grids(0), grids(2))
        ' The word at the very start is found there, and then further on.
        Assert.Equal(0, found(0))
        Assert.InRange(found(1), 1, text.Length)
        Assert.InRange(found(2), 0, found(3) - 1)
        Assert.Equal("ALPHA" & vbCrLf & "beta" & vbCrLf & "omega" & vbCrLf & "alfa" & vbCrLf & "beta" & vbCrLf & "omega" & vbCrLf & "alfa" & vbCrLf & "beta" & vbCrLf & "omega" & vbCrLf & "delta", Assert.Single(edited))
        ' Not found (zebra), replaced, the table's name refused, the counts exported, the help file missing.
        Assert.Equal({AppUtilities.Messages(2226), AppUtilities.Messages(1709), "1", AppUtilities.Messages(1709), "1"}, shown)
        Dim sheets As String() = Nothing
        Dim back As DataTable = Nothing
        Assert.True(AppUtilities.ReadWorksheetNames(counts, sheets, ""))
        Assert.True(AppUtilities.ReadWorksheetTable(counts, back, sheets(0), ""))
        Assert.Equal({"alfa=3", "beta=3", "gamma=3", "delta=1"}, back.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "=" & r(1)))
        Assert.Equal({"ArgumentException", "ArgumentException", "ArgumentException"}, errors)
        Assert.True(closed)
        AppUtilities.ExportBuffer = String.Empty

        ' As MainForm7 opens it, for the word "casa" of the database.
        Dim report As String = Path.Combine(Folder, "report.txt")
        Dim grid As String = Path.Combine(Folder, "tags.xlsx")
        answers = New Answers()
        answers.Files.Enqueue(report)
        answers.Files.Enqueue(grid)
        Dim loaded As New List(Of String)
        Dim reached As New List(Of Boolean)
        errors.Clear()
        shown.Clear()
        Dim mode As String = AppUtilities.Labels(12)
        OnUiThread(Sub()
                       RunOnShown(Of MainForm13)(Sub(window)
                                                     ' MainForm7.HandleActionMenuClick
                                                     AppUtilities.Labels(10) = "casa"
                                                     AppUtilities.Labels(12) = "True"
                                                     AppUtilities.IsAdvanced = False
                                                     Dim implode As New MainForm13
                                                     implode.WindowState = FormWindowState.Minimized
                                                     implode.ShowDialog()
                                                 End Sub, answers,
                                                 Sub(form)
                                                     opened = form
                                                     loaded.AddRange(Failures)
                                                     form.HeightInput.Value = 5
                                                     form.BottomInput.Value = 60
                                                     For Each choice As Control In {form.ModeRadioFour, form.ModeRadioThree, form.ModeRadioTwo, form.ResetButton}
                                                         reached.Add(ReachesDatabase(answers, Sub() Click(choice)))
                                                     Next
                                                     answers.Shown.Clear()
                                                     answers.Answered.Clear()
                                                     errors.Add(ErrorOf(Sub() Click(form.ConfirmButton)))
                                                     errors.Add(ErrorOf(Sub() Click(form.SaveButton)))
                                                     answers.Answered.Clear()
                                                     errors.Add(ErrorOf(Sub() Click(form.ApplyButton)))
                                                     Click(form.CancelButton)
                                                     shown.AddRange(answers.Shown)
                                                     reached.Add(ReachesDatabase(answers, Sub() Click(form.ModeRadioOne)))
                                                     Click(form.BrowseButton)
                                                 End Sub)
                       ' Closed, the form is disposed.
                       Pump(5, Function() opened.IsDisposed)
                       closed = opened.IsDisposed
                   End Sub)
        AppUtilities.Labels(12) = mode
        Assert.Contains("System.Data.SqlClient.SqlException", Assert.Single(loaded))
        Assert.Equal({True, True, True, True, True}, reached)
        ' The report is opened with the program that the system has for it: this machine has none.
        Assert.Equal({"Win32Exception", "ArgumentException", ""}, errors)
        Assert.StartsWith("--", File.ReadAllText(report))
        Assert.True(File.Exists(grid))
        ' Written, exported, the help file missing.
        Assert.Equal(3, shown.Count)
        Assert.True(closed)
    End Sub

    ' MainForm13 as MainForm3 opens it, with a text that has the word "par": replace changes that
    ' word in the text and nothing else. A Word document that neither reader can read is reported,
    ' and no text is counted. (The file dialog's filter comes from the language file, which is not
    ' here: none is given.)
    <Fact>
    Public Sub MainForm13ReplacesInTheTextAndReportsAWordDocumentItCantRead()
        Dim document As String = Path.Combine(Folder, "notes.doc")
        File.WriteAllText(document, "not a Word document")
        Dim answers As New Answers()
        answers.Files.Enqueue(document)
        Dim before As String = Nothing
        Dim edited As String = Nothing
        Dim thrown As String = Nothing
        Dim counted As String() = Nothing
        Dim opened As MainForm13 = Nothing
        OnUiThread(Sub()
                       RunOnShown(Of MainForm13)(Sub(window)
                                                     ' MainForm3.RunWaitingOperation
                                                     AppUtilities.ExportBuffer = "par one" & vbCrLf & "par two"
                                                     AppUtilities.IsTrialMode = False
                                                     AppUtilities.IsAdvanced = True
                                                     Dim resultsForm As New MainForm13
                                                     resultsForm.WindowState = FormWindowState.Minimized
                                                     resultsForm.ShowDialog()
                                                 End Sub, answers,
                                                 Sub(form)
                                                     opened = form
                                                     before = form.NotesBox.Text
                                                     form.SearchBox.Text = "par"
                                                     form.FilterBox.Text = "per"
                                                     Click(form.RemoveButton)
                                                     edited = form.NotesBox.Text
                                                     AppUtilities.Messages(228) = String.Empty
                                                     thrown = ErrorOf(Sub() Click(form.DeleteButton))
                                                     counted = RowsOf(form.HistoryGrid)
                                                     Click(form.RefreshButton)
                                                 End Sub)
                       Pump(5, Function() opened.IsDisposed)
                   End Sub)
        Assert.Equal(before.Replace("par", "per"), edited)
        Assert.Equal("", thrown)
        Assert.Empty(counted)
    End Sub

    ' MainForm13 as MainForm7 opens it, once the program's setup has set the number of rows and no
    ' caller has capped it: the load starts the row-height choice at that number and goes on to
    ' the database.
    <Fact>
    Public Sub MainForm13StartsAtTheRowCountThatNoCallerCapped()
        Dim loaded As New List(Of String)
        Dim height As Decimal
        Dim opened As MainForm13 = Nothing
        OnUiThread(Sub()
                       RunOnShown(Of MainForm13)(Sub(window)
                                                     ' DatabaseInstaller's count, then MainForm7.HandleActionMenuClick
                                                     AppUtilities.ItemCount = 5
                                                     AppUtilities.Labels(10) = "casa"
                                                     AppUtilities.Labels(12) = "True"
                                                     AppUtilities.IsAdvanced = False
                                                     Dim implode As New MainForm13
                                                     implode.WindowState = FormWindowState.Minimized
                                                     implode.ShowDialog()
                                                 End Sub, New Answers(),
                                                 Sub(form)
                                                     opened = form
                                                     loaded.AddRange(Failures)
                                                     height = form.HeightInput.Value
                                                     Click(form.BrowseButton)
                                                 End Sub)
                       Pump(5, Function() opened.IsDisposed)
                   End Sub)
        Assert.Equal(5D, height)
        Assert.Contains("System.Data.SqlClient.SqlException", Assert.Single(loaded))
    End Sub

    ' MainForm15 (tables of counts and co-occurrences) from the Forms menu: its load reaches the
    ' database and stops there, so the options' handlers, which act only once the load is done,
    ' leave the choice as it is; with the state that a finished load leaves, each of the three
    ' option groups (analysis mode, rows, limit of the text rows) reads its sender's property by a
    ' hidden name, and stops there. Help reports its missing file; reload reaches the database;
    ' the tables, with no keyword chosen, warn and stop before it; the grid's menu, opened, sets
    ' its items' states from the boxes and the first header of the rows the database gives; close
    ' closes the form.
    <Fact>
    Public Sub MainForm15OptionsHelpReloadAndTablesFromTheFormsMenu()
        Dim answers As New Answers()
        Dim menu As New List(Of String)
        Dim loaded As New List(Of String)
        Dim errors As New List(Of String)
        Dim reached As New List(Of Boolean)
        Dim shown As New List(Of String)
        Dim closed As Boolean
        Dim trial As Boolean = AppUtilities.IsTrialMode
        OnUiThread(Sub()
                       RunOnShown(Of MainForm15)(Sub(window) Click(window.MainForm15MenuItem), answers,
                                                 Sub(form)
                                                     loaded.AddRange(Failures)
                                                     loaded.Add(AppUtilities.IsTrialMode.ToString())
                                                     Dim groups As CheckBox() = {form.box_standard, form.box_row_grouped, form.box_text_rows}
                                                     For Each box As CheckBox In groups
                                                         errors.Add(ErrorOf(Sub() Click(box)))
                                                     Next
                                                     AppUtilities.IsTrialMode = True
                                                     For Each box As CheckBox In groups
                                                         errors.Add(ErrorOf(Sub() Click(box)))
                                                     Next
                                                     answers.Shown.Clear()
                                                     Click(form.show_SepXL)
                                                     shown.AddRange(answers.Shown)
                                                     For Each job As Button In {form.ReloadButton, form.btnTables}
                                                         reached.Add(ReachesDatabase(answers, Sub() ErrorOf(Sub() Click(job))))
                                                     Next
                                                     Dim failed As Integer = Failures.Count
                                                     Dim rows As New DataTable()
                                                     rows.Columns.Add("Posizione in tabella")
                                                     form.DataGridView_1.DataSource = rows
                                                     For Each header As String In {"Posizione in tabella", "Parola"}
                                                         form.DataGridView_1.Columns(0).HeaderText = header
                                                         menu.Add(ErrorOf(Sub() form.ctxGrid.Show(form.gridResults, New Drawing.Point(5, 5))) & String.Join(" ", form.ctxGrid.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Enabled)))
                                                         form.ctxGrid.Close()
                                                     Next
                                                     menu.AddRange(Failures.Skip(failed))
                                                     Click(form._firstButton)
                                                     closed = form.IsDisposed
                                                 End Sub)
                   End Sub)
        AppUtilities.IsTrialMode = trial
        Assert.Equal(2, loaded.Count)
        Assert.Contains("System.Data.SqlClient.SqlException", loaded(0))
        Assert.Equal("False", loaded(1))
        Assert.Equal({"", "", "", "MissingMemberException", "MissingMemberException", "MissingMemberException"}, errors)
        Assert.Single(shown)
        Assert.Equal({True, False}, reached)
        Assert.Equal({"False False True True False", "False True True True False"}, menu)
        Assert.True(closed)
    End Sub

    ' MainForm16 ("add a document to processing") from the Forms menu: the panel with its job
    ' controls is shown; Browse reads a text and an RTF document into the preview and takes their
    ' folder as the destination; the folder button chooses another destination; the unsegmented
    ' save writes the text into a subfolder named by the user, and again, after the user agrees to
    ' replace it; Close closes the form without an error, and the next opening gets a fresh form.
    <Fact>
    Public Sub MainForm16AddsADocumentFromTheFormsMenu()
        Dim text As String = Path.Combine(Folder, "testo.txt")
        File.WriteAllText(text, "la casa sul mare" & vbCrLf & "il gatto nero", System.Text.Encoding.UTF8)
        Dim rtf As String = Path.Combine(Folder, "lettre.rtf")
        File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 Bonjour \b le monde\b0.\par Fin.}")
        Dim target As String = Path.Combine(Folder, "outdir")
        Directory.CreateDirectory(target)
        Dim seen As New List(Of String)
        Dim opened As MainForm16 = Nothing
        Dim answers As New Answers()
        answers.Files.Enqueue(text)
        answers.Files.Enqueue(rtf)
        answers.Buttons.Enqueue("OK")
        answers.Buttons.Enqueue("Yes")
        answers.Buttons.Enqueue("OK")
        answers.Other = Function(f) AnswerFolder(f, target)
        Dim disposed, fresh As Boolean
        OnUiThread(Sub()
                       RunOnShown(Of MainForm16)(Sub(window) Click(window.MainForm16MenuItem), answers,
                                                   Sub(form)
                                                       opened = form
                                                       seen.Add("panel " & form.MainPanel.Visible)
                                                       Click(form.BrowseButton)
                                                       seen.Add(form.ContentTextBox.Text & "|" & form.FilePathTextBox.Text & "|" & form.FolderTextBox.Text)
                                                       ' The file dialog is the same window again: it is answered afresh.
                                                       answers.Answered.Clear()
                                                       Click(form.BrowseButton)
                                                       seen.Add(form.ContentTextBox.Text.TrimEnd() & "|" & form.FilePathTextBox.Text)
                                                       Click(form.FolderButton)
                                                       seen.Add(form.FolderTextBox.Text)
                                                       Named(form, "TextBox1").Text = "casaout"
                                                       Click(Named(form, "Button4"))
                                                       seen.Add(File.ReadAllText(Path.Combine(target, "casaout", "casaout.txt")))
                                                       File.WriteAllText(Path.Combine(target, "casaout", "old.txt"), "old")
                                                       answers.Answered.Clear()
                                                       Click(Named(form, "Button4"))
                                                       seen.Add(String.Join(",", Directory.GetFiles(Path.Combine(target, "casaout")).Select(Function(p) Path.GetFileName(p))))
                                                       Click(Named(form, "Button2"))
                                                   End Sub)
                       Pump(5, Function() opened.IsDisposed)
                       disposed = opened.IsDisposed
                       fresh = Global.My.MyProject.Forms.MainForm16 IsNot opened
                   End Sub)
        ' Closed, the form is disposed, and the next opening makes a new one.
        Assert.True(disposed)
        Assert.True(fresh)
        Assert.Empty(Failures)
        Assert.False(AppUtilities.IsSorted)
        Assert.Equal({"panel True",
                      "la casa sul mare" & vbCrLf & "il gatto nero|" & text & "|" & Folder,
                      "Bonjour le monde." & vbLf & "Fin.|" & rtf,
                      target,
                      "Bonjour le monde." & vbLf & "Fin.",
                      "casaout.txt"}, seen)
        ' The user is told that the text is saved, asked whether to replace the earlier folder's
        ' contents, and told again.
        Assert.Equal(3, answers.Shown.Count)
        Assert.Equal(AppUtilities.Messages(1709), answers.Shown(0))
        Assert.Contains("already exists", answers.Shown(1))
        Assert.Equal(AppUtilities.Messages(1709), answers.Shown(2))
    End Sub

    ' MainForm16 from the Forms menu: a name of two words, typed key by key over the name box's
    ' text, stays as typed.
    <Fact>
    Public Sub MainForm16KeepsANameOfTwoWordsAsTyped()
        Dim typed As String = Nothing
        Dim opened As MainForm16 = Nothing
        OnUiThread(Sub()
                       RunOnShown(Of MainForm16)(Sub(window) Click(window.MainForm16MenuItem), New Answers(),
                                                 Sub(form)
                                                     opened = form
                                                     Dim box As TextBox = CType(Named(form, "TextBox1"), TextBox)
                                                     box.SelectAll()
                                                     For Each key As Char In "my novel"
                                                         box.SelectedText = key
                                                     Next
                                                     typed = box.Text
                                                     Click(Named(form, "Button2"))
                                                 End Sub)
                       Pump(5, Function() opened.IsDisposed)
                   End Sub)
        Assert.Equal("my novel", typed)
    End Sub

End Class
