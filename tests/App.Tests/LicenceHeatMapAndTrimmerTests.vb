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

    ' The activation form, opened twice from the Forms menu, shows the same machine code in its
    ' four boxes each time.
    <Fact>
    Public Sub ActivationFormShowsTheMachineCode()
        Dim codes As New List(Of String)
        OnUiThread(Sub()
                       StartProgram()
                       Dim answers As New Answers()
                       answers.Keep.Add(AppServices.Forms.ibl)
                       Dim answerer As Timer = StartAnswering(answers)
                       For opening As Integer = 1 To 2
                           Click(AppServices.Forms.ibl.ActivationFormMenuItem)
                           Dim form As ActivationForm = AppServices.Forms.ActivationForm
                           codes.Add(form.codePartOneTextBox.Text & form.codePartTwoTextBox.Text & form.codePartThreeTextBox.Text & form.codePartFourTextBox.Text)
                       Next
                       answerer.Dispose()
                   End Sub)
        Assert.NotEqual("", codes(0))
        Assert.Equal(codes(0), codes(1))
        Assert.Empty(Failures)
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
