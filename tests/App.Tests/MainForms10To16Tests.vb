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

    ' Starts the program, opens a form by clicking opener as the user does, and runs job on the
    ' form once the program shows it, with the other windows answered as answers says. Returns
    ' when the job has ended (for a dialog: when it is closed); a failure of the job is thrown.
    ' Call it on the program's thread (OnUiThread).
    Private Shared Sub RunOnShown(Of T As Form)(ByVal opener As Func(Of ibl, Object), ByVal answers As Answers, ByVal job As Action(Of T))
        Dim done As Boolean = False
        Dim failure As Exception = Nothing
        Dim earlier As Func(Of Form, Boolean) = answers.Other
        answers.Other = Function(f As Form) As Boolean
                            If TypeOf f Is T AndAlso Not answers.Keep.Contains(f) Then
                                answers.Keep.Add(f)
                                f.BeginInvoke(New MethodInvoker(Sub()
                                                                    Try
                                                                        job(CType(f, T))
                                                                    Catch ex As Exception
                                                                        failure = ex
                                                                    End Try
                                                                    done = True
                                                                End Sub))
                                Return True
                            End If
                            Return earlier IsNot Nothing AndAlso earlier(f)
                        End Function
        StartProgram()
        answers.Keep.Add(AppServices.Forms.ibl)
        Using answerer As Timer = StartAnswering(answers)
            Click(opener(AppServices.Forms.ibl))
            Pump(60, Function() done)
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' The type of the error that a click gives; the user sees it reported by the main window.
    Private Shared Function ErrorOf(ByVal click As Action) As String
        Try
            click()
        Catch ex As Exception
            Return ex.GetType().Name
        End Try
        Return ""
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
                       RunOnShown(Of MainForm10)(Function(window) window.MainForm10MenuItem, answers,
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
                       RunOnShown(Of MainForm16)(Function(window) window.MainForm16MenuItem, answers,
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
                       fresh = AppServices.Forms.MainForm16 IsNot opened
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

End Class
