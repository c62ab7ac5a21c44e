' The program's start and the tool forms that the main window's Forms menu opens (ProgramRun). A
' timer closes each window that the start or a menu item opens, message boxes included.
Public Class MainWindowTests

    <Fact>
    Public Sub StartOpensTheMainWindowInDemoModeWithoutALicence()
        OnUiThread(Sub()
                       Dim shown As List(Of String) = StartProgram()
                       Assert.Contains("AboutDialog", shown)
                       Assert.True(Global.My.MyProject.Forms.MainWindow.Visible)
                       Assert.Equal(System.Drawing.Color.Black, Global.My.MyProject.Forms.MainWindow.HomeSectionLabel.ForeColor)
                   End Sub)
        Assert.True(AppUtilities.IsDebugMode)
        Assert.Empty(Failures)
    End Sub

    ' Each form opens, or the database (its server is not on this machine) is what stops it. The
    ' archive list that EntryListForm reads is the user's own file: an empty one is there.
    <Fact>
    Public Sub EveryToolFormOpensFromTheFormsMenu()
        Dim archives As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "CUES_LMDB.txt")
        If Not File.Exists(archives) Then File.WriteAllText(archives, "")
        Dim notOpened As New List(Of String)
        OnUiThread(Sub() OpenEveryToolForm(notOpened))
        For Each f As String In Failures
            Console.Error.WriteLine("Reported by the main window: " & f.Split(ControlChars.Lf)(0))
        Next
        Assert.Empty(notOpened)
    End Sub

    ' IntervalSettingsForm, opened from the Forms menu: choosing MDS with a lexicon of fewer than 20
    ' elements (none here, as the database is not on this machine) sets the threshold inside its
    ' range, which is then 3 to 3.
    <Fact>
    Public Sub IntervalSettingsMdsChoiceWithASmallLexiconKeepsTheThresholdInRange()
        Dim choice As Outcome = Nothing
        Dim threshold As Decimal = -1
        OnUiThread(Sub()
                       StartProgram()
                       Dim form As IntervalSettingsForm = Global.My.MyProject.Forms.IntervalSettingsForm
                       Dim answers As New Answers()
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       answers.Keep.Add(form)
                       AddHandler form.Shown, Sub() form.BeginInvoke(New MethodInvoker(Sub()
                                                                                             choice = Run(answers, Sub() Click(form.optMDS))
                                                                                             threshold = form.nudThresholdMode1Correlation.Value
                                                                                             form.Close()
                                                                                         End Sub))
                       Using answerer As Timer = StartAnswering(answers)
                           Click(Global.My.MyProject.Forms.MainWindow.IntervalSettingsFormMenuItem)
                       End Using
                   End Sub)
        Assert.Null(choice.Thrown)
        Assert.Equal(3D, threshold)
    End Sub

    Private Sub OpenEveryToolForm(ByVal notOpened As List(Of String))
        StartProgram()
        Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow
        Dim keep As New List(Of Form) From {window}
        For Each item As ToolStripMenuItem In window.FormsMenuItem.DropDownItems
            Dim closed As New List(Of String)
            Dim closer As Timer = StartCloser(keep, closed)
            Dim count As Integer = Failures.Count
            Try
                item.PerformClick()
                Pump(5, Function() closed.Count > 0)
            Catch ex As Exception
                ' A click from a user comes through the message loop, where the main window
                ' reports what its handler throws.
                Failures.Add(ex.ToString())
            End Try
            closer.Stop()
            Dim reported As List(Of String) = Failures.Skip(count).ToList()
            If Not closed.Contains(item.Text) AndAlso (reported.Count = 0 OrElse Not reported.All(Function(r) r.Contains("System.Data.SqlClient.SqlException"))) Then
                notOpened.Add(item.Text & " did not open (closed: " & String.Join(", ", closed) & ")")
            End If
            For i As Integer = count To Failures.Count - 1
                Failures(i) = "[" & item.Text & "] " & Failures(i)
            Next
        Next
    End Sub

End Class
