' The option dialogs and small forms that the main window's Forms menu opens (ProgramRun): each is
' opened from its menu item as the user opens it, and the user's choices are made once it is shown,
' in its own message loop. The database server is not on this machine, so their Loads stop at the
' first query, reported by the main window (a SqlException); nothing else may be reported.
Public Class DialogsTests

    ' Opens dialog through item of the main window's Forms menu, and once it is shown runs steps
    ' on it, the user's choices; answers answers the windows they open. Returns when the menu
    ' item's handler has returned, True if the steps left the dialog open (it is closed after five
    ' seconds then).
    Private Shared Function OpenFromFormsMenu(ByVal item As ToolStripMenuItem, ByVal dialog As Form, ByVal answers As Answers, ByVal steps As Action) As Boolean
        Dim leftOpen As Boolean = False
        answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
        answers.Keep.Add(dialog)
        Using user As New Timer()
            user.Interval = 50
            AddHandler user.Tick, Sub()
                                      If user.Interval = 50 Then
                                          user.Interval = 5000
                                          steps()
                                      Else
                                          user.Stop()
                                          leftOpen = True
                                          dialog.Close()
                                      End If
                                  End Sub
            AddHandler dialog.Shown, Sub() user.Start()
            Using answerer As Timer = StartAnswering(answers)
                Click(item)
            End Using
        End Using
        Return leftOpen
    End Function

    ' Clicks button as the user's mouse does: a press and a release queued for the message loop
    ' of its window, which takes them once the job that queues them has returned. (Mono's
    ' Windows Forms queues them through its XplatUI.)
    Private Shared Sub MouseClick(ByVal button As Control)
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post As Reflection.MethodInfo = xplat.GetMethod("PostMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Dim centre As New IntPtr((button.Height \ 2) << 16 Or (button.Width \ 2))
        post.Invoke(Nothing, {button.Handle, [Enum].ToObject(msg, &H201), New IntPtr(1), centre})
        post.Invoke(Nothing, {button.Handle, [Enum].ToObject(msg, &H202), IntPtr.Zero, centre})
    End Sub

    ' A click whose handler throws: the main window's message loop reports what it throws.
    Private Shared Sub ClickReported(ByVal target As Object)
        Try
            Click(target)
        Catch ex As Exception
            Failures.Add(ex.ToString())
        End Try
    End Sub

    Private Shared Sub AssertOnlyTheDatabaseWasReported()
        Assert.All(Failures, Sub(f) Assert.StartsWith("System.Data.SqlClient.SqlException", f))
    End Sub

    ' Each dialog hands the choices back when OK is clicked: its ShowDialog returns to the menu
    ' item with the dialog still whole, which is disposed right after, so the next opening makes a
    ' fresh one.
    <Fact>
    Public Sub OptionDialogsHandTheirChoicesBackAndAreMadeAfreshForTheNextOpening()
        OnUiThread(Sub()
                             StartProgram()
                             Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow

                             Dim lexemes As OptionsDialog4 = Global.My.MyProject.Forms.OptionsDialog4
                             Assert.False(OpenFromFormsMenu(window.OptionsDialog4MenuItem, lexemes, New Answers(), Sub()
                                                                                                                      Click(lexemes.OptionNoRadio)
                                                                                                                      Click(lexemes.EnableLimitRadio)
                                                                                                                      lexemes.LimitUpDown.Value = 4
                                                                                                                      MouseClick(lexemes.OkButton)
                                                                                                                  End Sub))
                             Assert.False(lexemes.IsDisposed)
                             Assert.Equal(0S, AppUtilities.EndIndex)
                             Assert.True(AppUtilities.IsTimedOut)
                             Assert.Equal(CInt(lexemes.CountUpDown.Value), AppUtilities.StateCodes(48))
                             Assert.Equal(4, AppUtilities.StateCodes(49))

                             Dim analysis As OptionsForm3 = Global.My.MyProject.Forms.OptionsForm3
                             Assert.False(OpenFromFormsMenu(window.OptionsForm3MenuItem, analysis, New Answers(), Sub()
                                                                                                                    ClickReported(analysis.SecondModeRadio)
                                                                                                                    MouseClick(analysis.OkButton)
                                                                                                                End Sub))
                             Assert.False(analysis.IsDisposed)
                             Assert.Equal(21S, AppUtilities.EndIndex)
                             Assert.Equal(CByte(4), AppUtilities.ExportFormat)

                             Dim setup As OptionsForm4 = Global.My.MyProject.Forms.OptionsForm4
                             Assert.False(OpenFromFormsMenu(window.OptionsForm4MenuItem, setup, New Answers(), Sub()
                                                                                                                 Click(setup.LimitRadio)
                                                                                                                 setup.CountBox.Value = 5
                                                                                                                 MouseClick(setup.OkButton)
                                                                                                             End Sub))
                             Assert.False(setup.IsDisposed)
                             Assert.Equal(0S, AppUtilities.EndIndex)
                             Assert.True(AppUtilities.IsLocked)
                             Assert.Equal(3S, AppUtilities.ColumnCount)
                             Assert.Equal(5, AppUtilities.StateCodes(49))

                             Pump(1, Function() lexemes.IsDisposed AndAlso analysis.IsDisposed AndAlso setup.IsDisposed)
                             Assert.True(lexemes.IsDisposed AndAlso analysis.IsDisposed AndAlso setup.IsDisposed)
                             Assert.NotSame(lexemes, Global.My.MyProject.Forms.OptionsDialog4)
                         End Sub)
        AssertOnlyTheDatabaseWasReported()
    End Sub

    ' Without the list file (CUES_LMDB.txt in the user's Documents) the archive list says so and
    ' closes itself; with it, the list shows each archive, "?" saves the list to the file the user
    ' names, and the list opens again after that.
    <Fact>
    Public Sub ArchiveListWarnsWithoutItsFileAndOtherwiseSavesItsArchives()
        Dim archives As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "CUES_LMDB.txt")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tdlg_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim corpus As String = Path.Combine(folder, "Corpus.txt")
        Dim saved As String = Path.Combine(folder, "archivi.txt")
        Dim listed As String = Nothing
        Dim relisted As String = Nothing
        Dim warned As New Answers()
        Try
            If File.Exists(archives) Then File.Delete(archives)
            OnUiThread(Sub()
                                 StartProgram()
                                 Dim list As EntryListForm = Global.My.MyProject.Forms.EntryListForm
                                 Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.EntryListFormMenuItem, list, warned, Sub()
                                                                                                                           End Sub))
                                 Pump(1, Function() list.IsDisposed)
                                 Assert.True(list.IsDisposed)

                                 File.WriteAllText(archives, "Corpus.txt" & vbTab & corpus & vbCrLf)
                                 list = Global.My.MyProject.Forms.EntryListForm
                                 Dim answers As New Answers()
                                 answers.Files.Enqueue(saved)
                                 Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.EntryListFormMenuItem, list, answers, Sub()
                                                                                                                            listed = list.EntryGrid.Rows(0).Cells(0).Value & "|" & list.EntryGrid.Rows(0).Cells(1).Value
                                                                                                                            Click(list.RefreshButton)
                                                                                                                            list.Close()
                                                                                                                        End Sub))
                                 Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.EntryListFormMenuItem, list, New Answers(), Sub()
                                                                                                                                  relisted = list.EntryGrid.Rows(0).Cells(0).Value
                                                                                                                                  list.Close()
                                                                                                                              End Sub))
                             End Sub)
            AssertOnlyTheDatabaseWasReported()
            Assert.Single(warned.Shown)
            Assert.Equal("Corpus|" & corpus, listed)
            Assert.Equal("Corpus", relisted)
            Assert.Contains("Corpus" & corpus, File.ReadAllLines(saved))
        Finally
            If File.Exists(archives) Then File.Delete(archives)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' Opening a listed archive from the list's menu goes on to the database, which stops it. The
    ' menu's captions come from the language file, which is not here (each is " "): the removal's
    ' caption is told apart, as the language file tells it, so the opening's caption is its own.
    <Fact>
    Public Sub OpeningAListedArchiveGoesOnToTheDatabase()
        Dim archives As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "CUES_LMDB.txt")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tdlg_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim corpus As String = Path.Combine(folder, "Corpus.txt")
        Dim opened As Outcome = Nothing
        Try
            File.WriteAllText(corpus, "")
            File.WriteAllText(archives, "Corpus.txt" & vbTab & corpus & vbCrLf)
            OnUiThread(Sub()
                                 StartProgram()
                                 AppUtilities.Messages(1715) = "1715"
                                 Dim list As EntryListForm = Global.My.MyProject.Forms.EntryListForm
                                 Dim answers As New Answers()
                                 OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.EntryListFormMenuItem, list, answers, Sub()
                                                                                                                 opened = Run(answers, Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list.GridContextMenu, {New ToolStripItemClickedEventArgs(list.GridContextMenu.Items(0))}))
                                                                                                                 If Not list.IsDisposed Then list.Close()
                                                                                                             End Sub)
                             End Sub)
            Assert.True(ReachedDatabase(opened.Thrown), If(opened.Thrown Is Nothing, "nothing thrown", opened.Thrown.ToString()))
        Finally
            If File.Exists(archives) Then File.Delete(archives)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' The texts window (DocumentForm) with its saving panel shown (IsSorted): Save refuses the name
    ' "1corpus" for its leading digit, and its check of that digit leaves IsConnected set (here the
    ' database check before it stops Save, so the check is made as Save makes it). The save-folder
    ' button, which allows such a name, then saves the text under it.
    <Fact>
    Public Sub SaveFolderKeepsNoRefusalLeftBySave()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tdlg_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim answers As New Answers()
        Try
            OnUiThread(Sub()
                                 StartProgram()
                                 AppUtilities.IsSorted = True
                                 Dim texts As DocumentForm = Global.My.MyProject.Forms.DocumentForm
                                 Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.DocumentFormMenuItem, texts, answers, Sub()
                                                                                                                            texts.ContentBox.Text = "Una riga di testo."
                                                                                                                            texts.FolderBox.Text = folder
                                                                                                                            Dim name As Control = AllControls(texts).First(Function(c) c.Name = "NameBox")
                                                                                                                            name.Text = "1corpus"
                                                                                                                            AppUtilities.TryParseByte(Strings.Left(name.Text, 1), AppUtilities.IsConnected)
                                                                                                                            Click(AllControls(texts).First(Function(c) c.Name = "SaveFolderButton"))
                                                                                                                            texts.Close()
                                                                                                                        End Sub))
                             End Sub)
            Assert.DoesNotContain(answers.Shown, Function(m) m.StartsWith("Invalid character"))
            Assert.Equal("Una riga di testo.", File.ReadAllText(Path.Combine(folder, "1corpus", "1corpus.TXT")))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' The texts window (DocumentForm): a name of two words, typed key by key, stays as typed.
    <Fact>
    Public Sub DocumentFormKeepsANameOfTwoWordsAsTyped()
        Dim typed As String = Nothing
        OnUiThread(Sub()
                             StartProgram()
                             AppUtilities.IsSorted = True
                             Dim texts As DocumentForm = Global.My.MyProject.Forms.DocumentForm
                             Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.DocumentFormMenuItem, texts, New Answers(), Sub()
                                                                                                                                 Dim box As TextBox = CType(AllControls(texts).First(Function(c) c.Name = "NameBox"), TextBox)
                                                                                                                                 box.SelectAll()
                                                                                                                                 For Each key As Char In "my novel"
                                                                                                                                     box.SelectedText = key
                                                                                                                                 Next
                                                                                                                                 typed = box.Text
                                                                                                                                 texts.Close()
                                                                                                                             End Sub))
                         End Sub)
        Assert.Equal("my novel", typed)
    End Sub

    ' HELP... shows the help (its file is not on this machine: the message says so), then asks the
    ' database for the alternative mode; CLOSE & REPEAT hands the threshold back.
    <Fact>
    Public Sub ThresholdDialogShowsItsHelpAndHandsTheThresholdBack()
        Dim answers As New Answers()
        Dim help As New List(Of String)
        Dim reported As Integer
        OnUiThread(Sub()
                             StartProgram()
                             Dim dialog As ModeSelectDialog = Global.My.MyProject.Forms.ModeSelectDialog
                             Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.ModeSelectDialogMenuItem, dialog, answers, Sub()
                                                                                                                                reported = Failures.Count
                                                                                                                                answers.Shown.Clear()
                                                                                                                                ClickReported(dialog.HelpButton)
                                                                                                                                help.AddRange(answers.Shown)
                                                                                                                                reported = Failures.Count - reported
                                                                                                                                dialog.ValuePicker.UpButton()
                                                                                                                                Click(dialog.ConfirmButton)
                                                                                                                            End Sub))
                         End Sub)
        AssertOnlyTheDatabaseWasReported()
        Assert.Single(help)
        Assert.Equal(1, reported)
        Assert.Equal(2, AppUtilities.RetryCount)
        Assert.Equal(1S, AppUtilities.LastErrorCode)
    End Sub

    ' Once shown, the report options are fitted to the screen (the form's own scaling replaces the
    ' automatic one) and centred, and the spare button is shown disabled.
    <Fact>
    Public Sub ReportOptionsAreFittedToTheScreenOnceShown()
        Dim fitted As AutoScaleMode
        Dim centre As Drawing.Point
        Dim spare As Boolean() = Nothing
        OnUiThread(Sub()
                             StartProgram()
                             Dim options As OptionsForm5 = Global.My.MyProject.Forms.OptionsForm5
                             Assert.False(OpenFromFormsMenu(Global.My.MyProject.Forms.MainWindow.OptionsForm5MenuItem, options, New Answers(), Sub()
                                                                                                                                   fitted = options.AutoScaleMode
                                                                                                                                   centre = New Drawing.Point(options.Left + options.Width \ 2, options.Top + options.Height \ 2)
                                                                                                                                   spare = {options.Action04.Visible, options.Action04.Enabled}
                                                                                                                                   options.Close()
                                                                                                                               End Sub))
                         End Sub)
        AssertOnlyTheDatabaseWasReported()
        Assert.Equal(AutoScaleMode.None, fitted)
        Dim screen As Drawing.Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        Assert.InRange(centre.X, screen.Width \ 2 - 2, screen.Width \ 2 + 2)
        Assert.Equal({True, False}, spare)
    End Sub

End Class
