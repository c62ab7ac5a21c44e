''' <summary>
''' The Load handler sets the preset spinner's upper bound from the text count and expansion flag,
''' staged in AppUtilities.TabIndex. The two option buttons decide which spinner is enabled. OK or
''' Cancel then writes a result code, and on OK the chosen count, to AppUtilities before closing.
''' </summary>
Friend Class OptionsDialog
    Private Sub remuovi_estensione_testo(ByVal sender As Object, ByVal e As System.EventArgs) _
                       Handles MyBase.Load

        Me.Text = UCase("keywords")

        SummaryLabel.Text = "KEYWORDS IN " & Str(AppUtilities.CharCount) & " Text(s) "
        ThresholdLabel.Text = UCase("Soglie di presenza (DF) ")
        LimitLabel.Text = UCase("Soglie di IDF ")
        HintLabel.Text = UCase("Numero di contesti")

        If Not AppUtilities.IsExpanded Then
            ExtendedOption.Enabled = False
            CustomValueBox.Enabled = False
            LimitLabel.Enabled = False
            ExtendedOption.Text = ExtendedOption.Text & " (opzione non disponibile)"
        End If

        ' TabIndex holds the preset spinner's maximum here; when not expanded, only counts under
        ' 500 set it, e.g. 400 gives 10.
        If AppUtilities.CharCount < 500 Then
            AppUtilities.TabIndex = 10
        End If

        ' When expanded, the maximum is 20 by default, 15 under 500 and 30 above 1000, so 1200
        ' gives 30 while 500 to 1000 keeps 20.
        If AppUtilities.IsExpanded Then
            AppUtilities.TabIndex = 20
            If AppUtilities.CharCount < 500 Then
                AppUtilities.TabIndex = 15
            End If

            If AppUtilities.CharCount > 1000 Then
                AppUtilities.TabIndex = 30
            End If
        End If

        If AppUtilities.IsExpanded Then

            CustomValueBox.Maximum = 50
            CustomValueBox.Minimum = 3
            CustomValueBox.Increment = 1
            CustomValueBox.Value = 10
        End If

        PresetValueBox.Maximum = AppUtilities.TabIndex
        PresetValueBox.Minimum = 3
        PresetValueBox.Increment = 1


        ' The starting value is the smaller of the maximum and 6, e.g. maximum 15 starts at 6.
        If AppUtilities.TabIndex < 6 Then
            PresetValueBox.Value = AppUtilities.TabIndex
        Else
            PresetValueBox.Value = 6
        End If

        ' The custom spinner starts disabled whatever the flag; ExtendedOption_CheckedChanged
        ' enables it once the preset option is unchecked.
        CustomValueBox.Enabled = False

        Call AppUtilities.ApplyTheme(Me)

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        ' Code 3 marks cancel, against 2 set by OK, so the caller can tell the outcomes apart.
        AppUtilities.LastErrorCode = 3
        Me.Close()
        MyBase.Dispose()
        Exit Sub
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        ' The checked option picks the spinner read; only the custom path also sets
        ' ConnectFailureCode.
        If PresetOption.Checked Then
            AppUtilities.IterationCount = Me.PresetValueBox.Value
        Else
            AppUtilities.ConnectFailureCode = 23
            AppUtilities.IterationCount = Me.CustomValueBox.Value
        End If

        AppUtilities.LastErrorCode = 2
        Me.Close()
        MyBase.Dispose()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Both option buttons share this handler, so each change leaves exactly one spinner enabled.
    ''' </summary>
    Private Sub ExtendedOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ExtendedOption.CheckedChanged, PresetOption.CheckedChanged

        If PresetOption.Checked Then
            PresetValueBox.Enabled = True
            CustomValueBox.Enabled = False
        Else
            PresetValueBox.Enabled = False
            CustomValueBox.Enabled = True
        End If

    End Sub
End Class
