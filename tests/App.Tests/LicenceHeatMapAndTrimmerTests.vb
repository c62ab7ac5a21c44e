' The licence check of the start and the machine code of the activation form (ProgramRun); the heat
' map that ChartForm3 opens; the Greek suffix trimmer's passes.
Public Class LicenceHeatMapAndTrimmerTests

    ' A made-up licence file at the licence path (the path built as InitializeConfiguration builds
    ' it) does not match this machine's key: the start removes it and the copy is in demo mode.
    <Fact>
    Public Sub MadeUpLicenceFileIsRemovedAndTheCopyIsInDemoMode()
        Dim licence As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903278)
        File.WriteAllText(licence, "[1]" & vbCrLf & "2=ABCDE-FGHIJ-KLMNO-PQRST" & vbCrLf)
        Try
            OnUiThread(Sub()
                           ' As in a fresh start of the program.
                           AppUtilities.IsDebugMode = False
                           StartProgram()
                       End Sub)
            Assert.True(AppUtilities.IsDebugMode)
            Assert.False(File.Exists(licence))
        Finally
            File.Delete(licence)
        End Try
    End Sub

    ' Opens the activation form from the Forms menu, and runs job on it once it is shown, the other
    ' windows answered as answers says; then closes it. Call it on the program's thread, once the
    ' program has started.
    Private Shared Sub OnActivationForm(ByVal answers As Answers, ByVal job As Action(Of ActivationForm))
        Dim form As ActivationForm = Global.My.MyProject.Forms.ActivationForm
        answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
        answers.Keep.Add(form)
        Dim shown As EventHandler = Sub() form.BeginInvoke(New MethodInvoker(Sub()
                                                                               job(form)
                                                                               form.Close()
                                                                           End Sub))
        AddHandler form.Shown, shown
        Using answerer As Timer = StartAnswering(answers)
            Click(Global.My.MyProject.Forms.MainWindow.ActivationFormMenuItem)
        End Using
        RemoveHandler form.Shown, shown
    End Sub

    ' The activation form, opened twice from the Forms menu, stays open once shown (its text, one
    ' of the program's data files, is there) and shows the same machine code in its four boxes
    ' each time.
    <Fact>
    Public Sub ActivationFormShowsTheMachineCode()
        Dim codes As New List(Of String)
        OnUiThread(Sub()
                       StartProgram()
                       For opening As Integer = 1 To 2
                           OnActivationForm(New Answers(), Sub(form) codes.Add(form.codePartOneTextBox.Text & form.codePartTwoTextBox.Text & form.codePartThreeTextBox.Text & form.codePartFourTextBox.Text))
                       Next
                   End Sub)
        Assert.Equal(2, codes.Count)
        Assert.NotEqual("", codes(0))
        Assert.Equal(codes(0), codes(1))
        Assert.Empty(Failures)
    End Sub

    ' A made-up licence file chosen in the activation form's install, once the user confirms, gets
    ' the code's refusal: its message, the copy not licensed, nothing copied and no registry value.
    <Fact>
    Public Sub ActivationFormRefusesAMadeUpLicenceFile()
        Dim madeUp As String = Path.Combine(Path.GetTempPath(), "GalleFen-LabApp.th")
        File.WriteAllText(madeUp, "[Section1]" & vbCrLf & "Key1=ABCDE-FGHIJ-KLMNO-PQRST" & vbCrLf)
        Dim licence As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\My_Registry\GalleFen-LabApp.th"
        Dim install As Outcome = Nothing
        Try
            OnUiThread(Sub()
                           StartProgram()
                           Dim answers As New Answers()
                           answers.Buttons.Enqueue("Yes")
                           answers.Files.Enqueue(madeUp)
                           OnActivationForm(answers, Sub(form) install = Run(answers, Sub() Click(form.loadButton)))
                       End Sub)
            Assert.Contains("Specified file is not valid", install.Shown)
            Assert.False(AppUtilities.LicenseChecked)
            Assert.False(File.Exists(licence))
            Assert.True(File.Exists(madeUp))
            Assert.Null(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "PasswordKey", Nothing))
        Finally
            File.Delete(madeUp)
        End Try
    End Sub

    ' ChartForm3's gallery opens the heat map of the labels (paused, not recording) as a dialog,
    ' once the program has started. Its load fills the lists and reads the labels from the
    ' database; with no database here the label table is empty, and the load stops at the heat
    ' map's grid of no rows. The dialog runs on a thread of its own: Mono leaves a dialog whose
    ' showing failed as its thread's running dialog.
    <Fact>
    Public Sub HeatMapOpensAsChartForm3OpensItAndReadsTheDatabase()
        Dim answers As New Answers()
        Dim stopped As Exception = Nothing
        Dim refusal As String = Nothing
        OnUiThread(Sub() StartProgram())
        Dim worker As New Threading.Thread(Sub()
                                               Try
                                                   AppUtilities.Connection.Open()
                                               Catch ex As SqlClient.SqlException
                                                   refusal = ex.Message
                                               End Try
                                               Dim answerer As Timer = StartAnswering(answers)
                                               AppUtilities.IsPaused = True
                                               AppUtilities.IsRecording = False
                                               Using hb As New HeatMapForm
                                                   Try
                                                       hb.ShowDialog()
                                                   Catch ex As Exception
                                                       stopped = ex
                                                   End Try
                                               End Using
                                               answerer.Dispose()
                                               AppUtilities.IsPaused = False
                                           End Sub, 16 * 1024 * 1024)
        worker.SetApartmentState(Threading.ApartmentState.STA)
        worker.Start()
        worker.Join()
        Assert.IsType(Of OverflowException)(stopped)
        Assert.NotNull(refusal)
        Assert.Equal(refusal.Split(ControlChars.Lf)(0), answers.Shown(0).Split(ControlChars.Lf)(0))
    End Sub

    ' The trimmer's passes that compare endings of several letters: a listed ending of a long word
    ' is cut ("ΗΚΑΜΕ" before and after the main pass, "ΙΚΗ" in the pass of four and five letters);
    ' a word of three letters is left as it is.
    <Fact>
    Public Sub TrimmerCutsListedEndingsOfLongWordsAndKeepsShortWords()
        Dim trimmer As New SuffixTrimmer()
        Dim original As String = Nothing
        Dim word As String = "ΑΦΗΚΑΜΕ"
        trimmer.TrimSuffixes(word, original)
        Assert.Equal("ΑΦ", word)
        word = "ΗΘΙΚΗ"
        trimmer.TrimSuffixes(word, original)
        Assert.Equal("ΗΘ", word)
        word = "ΙΚΗ"
        trimmer.TrimSuffixes(word, original)
        Assert.Equal("ΙΚΗ", word)
    End Sub

End Class
