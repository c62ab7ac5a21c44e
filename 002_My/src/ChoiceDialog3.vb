''' <summary>
''' A dialog that reads three counts (pages, words and English lemmas) through AppUtilities when it
''' loads, shows them, and offers two options. The counts decide whether the first option can be
''' picked and which option starts selected. Whichever button closes the dialog leaves its result in
''' AppUtilities.EndIndex: 1 or 2 from Confirm, 15 from Cancel. AppUtilities.CommandText and
''' FileSizeBytes act as a shared query slot, so each count is copied out before the next query
''' reuses them.
''' </summary>
Friend NotInheritable Class ChoiceDialog3
    Dim NewWords, OldWords As Integer
    Dim EN_lemmas As Integer
    Dim Threshold As Integer
    Dim Choice1 As Short
    Dim Choice2 As Short
    Dim Choice3 As Short
    Dim Choice4 As Short
    Dim Limit1 As Integer
    Dim Limit2 As Integer
    Dim Limit3 As Integer

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel writes 15, which differs from the 1 or 2 that Confirm writes, so the result shows
        ' which button closed the dialog.
        AppUtilities.EndIndex = 15
        Me.Close()
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' The form is disposed as soon as it has closed, so it cannot be shown again afterwards.
        Me.Dispose()

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub


    Private Sub CL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AppUtilities.CommandText = "# of PAGES"
        ' FileSizeBytes is cleared before each query and copied out right after it, so no count
        ' carries over into the next query.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        OldWords = AppUtilities.FileSizeBytes

        AppUtilities.CommandText = "# of WORDS"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        NewWords = AppUtilities.FileSizeBytes
        ' With fewer than 20 words the first option is disabled; for example, 15 words leaves only
        ' the second option. In both branches the second option starts checked.
        If NewWords < 20 Then
            FirstOptionRadio.Enabled = False
            SecondOptionRadio.Enabled = True
            SecondOptionRadio.Checked = True
        Else
            FirstOptionRadio.Enabled = True
            SecondOptionRadio.Enabled = True
            SecondOptionRadio.Checked = True
        End If

        AppUtilities.CommandText = "# EN_lemmas"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        EN_lemmas = AppUtilities.FileSizeBytes
        ' The first option is preselected only when both tests pass. With exactly 20 words it is
        ' enabled but not preselected, because the test needs more than 20.
        If EN_lemmas > 10000 And NewWords > 20 Then
            FirstOptionRadio.Checked = True
        End If

        Me.Text = AppUtilities.Messages(1029)

        ' TOOL TIPs *******************
        ToolTip.SetToolTip(CancelButton, AppUtilities.Messages(439))
        ToolTip.SetToolTip(InfoButton, AppUtilities.Messages(185))
        ToolTip.SetToolTip(ConfirmButton, AppUtilities.Messages(443))

        ' content *********************
        DetailsGroup.Text = AppUtilities.Messages(1434) & vbNewLine & LCase(AppUtilities.Messages(1436)) & vbCrLf & LCase(AppUtilities.Messages(271)) & ""

        TitleLabel.Text = "# of " & LCase(AppUtilities.Messages(313)) & ":" & LCase(AppUtilities.Messages(1380))
        SubtitleLabel.Text = "# of " & LCase(AppUtilities.Messages(1360)) & ":" & LCase(AppUtilities.Messages(1380))
        LevelLabel.Text = AppUtilities.Messages(1360) & " = " & Str(NewWords)
        SummaryLabel.Text = AppUtilities.Messages(1380) & " = " & Str(OldWords)
        ScoreLabel.Text = AppUtilities.Messages(308) & " = " & Str(EN_lemmas)

        Me.Text = ""
        AppUtilities.ApplyTheme(Me)
        ' This is set last, after the preselection above has already raised CheckedChanged; the
        ' radio handlers exit at once while it is False.
        AppUtilities.IsTrialMode = True

    End Sub

    Private Sub RadioButtons(sender As Object, e As EventArgs) Handles _
        FirstOptionRadio.CheckedChanged, SecondOptionRadio.CheckedChanged

        If AppUtilities.IsTrialMode = False Then Exit Sub

    End Sub

    Private Sub RadioButtons_CLICK(sender As Object, e As EventArgs)

        If AppUtilities.IsTrialMode = False Then Exit Sub

    End Sub

    Private Sub btnConfirm_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click

        ' Whichever option is checked when Confirm is pressed sets EndIndex to 1 for the first
        ' option and 2 otherwise.
        If FirstOptionRadio.Checked = True Then
            AppUtilities.EndIndex = 1
            Me.Close()
        Else
            AppUtilities.EndIndex = 2
            Me.Close()
        End If

    End Sub


    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles InfoButton.Click
        ' The help text opens from a relative file path, passed to ShowHelpTopic together with
        ' this form.
        Dim DESTIN = "PRIMES\000_CleaningDocs.txt"
        AppUtilities.ShowHelpTopic(DESTIN, Me)

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs)

    End Sub

End Class
