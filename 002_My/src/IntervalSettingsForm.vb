''' <summary>
''' Lets the user choose between both methods, MDS or PCA and, for MDS, a threshold whose range
''' comes from the count returned by the "GetLexiconElements" scalar query. The choice goes back to
''' callers through shared AppUtilities fields: SortColumn 0 on close, or 1, 2 or 3 on condensation,
''' with TabIndex carrying the MDS threshold. AppUtilities.IsTrialMode stays False while Load sets
''' up the controls, so the option handler returns early until Load raises it. Load then sets
''' optPCA, which runs the handler once.
''' </summary>
Friend NotInheritable Class IntervalSettingsForm
    Dim CurrentName As String
    Dim CurrentExperience As Integer
    Dim Z As Integer
    Dim CurrentValue As Integer

    Private Sub bnClose_Click(sender As Object, e As EventArgs) Handles bnClose.Click
        ' SortColumn 0 tells the caller the form was closed without choosing a method.
        AppUtilities.SortColumn = 0
        Me.Close()
    End Sub

    Private Sub fmMultidendrogram_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub fmMultidendrogram_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        AppUtilities.IsTrialMode = False

        ToolTip1.SetToolTip(bnClose, AppUtilities.Messages(439))
        ToolTip1.SetToolTip(bnCondensation, AppUtilities.Messages(442))

        optBoth.Checked = True
        optMDS.Enabled = True
        optPCA.Enabled = True

        ' The scalar count is only shown here; FileSizeBytes serves as a scratch value and is
        ' reset to 0 afterwards.
        AppUtilities.CommandText = "GetLexiconElements"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' Str leaves a leading space before a positive number.
        tbAnalysisUnit.Text = Str(AppUtilities.FileSizeBytes)
        Label6.Visible = False
        AppUtilities.FileSizeBytes = 0

        Dim Width As Int32 = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width()
        Dim Height As Int32 = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height()
        Dim Set_Position As New FormScaler
        Set_Position.Position_FORM(Me, Height, Width)

        Call AppUtilities.ApplyTheme(Me)

        AppUtilities.IsTrialMode = True

        ' IsTrialMode is now True, so these assignments run the option handler.
        optMDS.Checked = False
        optPCA.Checked = False
        optPCA.Checked = True
        nudThresholdMode1Correlation.Visible = False
        lbThresholdCorrelation.Visible = False

        ' Both delays are in milliseconds.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 100
    End Sub

    Private Sub OptPopulation_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optPCA.CheckedChanged, optMDS.CheckedChanged, optBoth.CheckedChanged
        ' Returns early during Load, before the controls are ready.
        If Not AppUtilities.IsTrialMode Then Return

        AppUtilities.CommandText = "GetLexiconElements"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        CurrentExperience = CInt(AppUtilities.FileSizeBytes)

        ' The default threshold grows with the count; for example, 350 gives 6 and 1500 gives 10.
        Dim LeftNumber As Short
        If CurrentExperience <= 100 Then
            LeftNumber = 4
        ElseIf (CurrentExperience > 100) And (CurrentExperience < 200) Then
            LeftNumber = 5
        ElseIf (CurrentExperience >= 200) And (CurrentExperience < 500) Then
            LeftNumber = 6
        ElseIf (CurrentExperience >= 500) And (CurrentExperience < 1000) Then
            LeftNumber = 8
        ElseIf (CurrentExperience >= 1000) Then
            LeftNumber = 10
        End If

        Dim RightNumber As Short
        ' This uses floating division, and Int truncates the result, so a count of 99 gives 19.
        ' Any count above 100 starts at 20.
        If (CurrentExperience / 5) <= 20 Then
            RightNumber = CShort(Int((CurrentExperience / 5)))
        Else
            RightNumber = 20
        End If

        ' Counts from 101 to 199 end at 15. Above 300, the value becomes 30 and the next line
        ' turns it back to 20, so every count over 200 ends at 20.
        If (RightNumber = 20) And (CurrentExperience < 200) Then RightNumber = 15
        If (RightNumber = 20) And (CurrentExperience > 300) Then RightNumber = 30
        If RightNumber >= 30 Then RightNumber = 20

        If optMDS.Checked Then
            nudThresholdMode1Correlation.Visible = True
            lbThresholdCorrelation.Visible = True

            nudThresholdMode1Correlation.Maximum = RightNumber
            nudThresholdMode1Correlation.Minimum = 3
            nudThresholdMode1Correlation.Increment = 1
            ' The default is capped at the maximum, so a count of 60 gives a maximum of 12 and a
            ' default of 4.
            nudThresholdMode1Correlation.Value = Math.Min(CDec(LeftNumber), nudThresholdMode1Correlation.Maximum)

            Label6.Visible = False
        Else
            nudThresholdMode1Correlation.Visible = False
            lbThresholdCorrelation.Visible = False
        End If

        If eventSender.Checked Then
        End If
    End Sub

    Private Sub Option_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        If Not AppUtilities.IsTrialMode Then Return

        If eventSender.Checked Then
        End If
    End Sub

    Private Sub bnCondensation_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles bnCondensation.Click
        ' In a single-line If, both statements after the colon are conditional.
        AppUtilities.PageCount = 0

        If optBoth.Checked Then AppUtilities.SortColumn = 1 : AppUtilities.TabIndex = 0
        ' The threshold has an increment of 1, so it converts to a whole Int16.
        If optMDS.Checked Then AppUtilities.SortColumn = 2 : AppUtilities.TabIndex = System.Convert.ToInt16(nudThresholdMode1Correlation.Value)
        If optPCA.Checked Then AppUtilities.SortColumn = 3 : AppUtilities.TabIndex = 0
        Me.Close()

    End Sub

    Private Sub bnHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles bnMDS.Click
        System.Diagnostics.Process.Start("https://nb.gallefen.it/t/multidendrogram-help")
    End Sub

    Private Sub nudThresholdMode1Correlation_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

    End Sub

End Class
