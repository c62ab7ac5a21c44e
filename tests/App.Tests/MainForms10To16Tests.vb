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

    ' Runs job on form once it is shown by the program, with the dialogs answered as answers says.
    Private Shared Sub WhenShown(Of T As Form)(ByVal answers As Answers, ByVal job As Action(Of T))
        Dim earlier As Func(Of Form, Boolean) = answers.Other
        answers.Other = Function(f As Form) As Boolean
                            If TypeOf f Is T Then
                                answers.Keep.Add(f)
                                f.BeginInvoke(New MethodInvoker(Sub() job(CType(f, T))))
                                Return True
                            End If
                            Return earlier IsNot Nothing AndAlso earlier(f)
                        End Function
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
        answers.Other = Function(f As Form) AnswerFolder(f, target)
        WhenShown(Of MainForm16)(answers, Sub(form)
                                              opened = form
                                              seen.Add("panel " & form.MainPanel.Visible)
                                              Click(form.BrowseButton)
                                              seen.Add(form.ContentTextBox.Text & "|" & form.FilePathTextBox.Text & "|" & form.FolderTextBox.Text)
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
        OnUiThread(Sub()
                       StartProgram()
                       answers.Keep.Add(AppServices.Forms.ibl)
                       Using answerer As Timer = StartAnswering(answers)
                           Click(AppServices.Forms.ibl.MainForm16MenuItem)
                           Pump(5, Function() opened.IsDisposed)
                       End Using
                       Assert.True(opened.IsDisposed)
                       Assert.NotSame(opened, AppServices.Forms.MainForm16)
                   End Sub)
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
