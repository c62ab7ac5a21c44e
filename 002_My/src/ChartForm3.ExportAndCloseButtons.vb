' Handles this chart form's results-view and close buttons, with all shared state kept in
' AppUtilities fields. On a results-view click, AppUtilities.LevelIndex first decides which label
' and state values get refreshed. At level 1 a three-button SelectionDialog is then shown, and
' AppUtilities.LastErrorCode after it closes picks the next step: close the main form, export, or
' reload the summary grid. Other levels go straight to ExportForm. Each export is shown with
' IsTrialMode cleared and then restored to True, and is followed by the same reset of EndIndex,
' Labels(12) and LastErrorCode.
Partial Class ChartForm3
    Inherits System.Windows.Forms.Form

#Region " REPETITIONS "

#End Region

#Disable Warning BC42105 ' Funzione priva di valore restituita
#Disable Warning BC42105 ' Funzione priva di valore restituita
    Private Sub LoadFrozenColumnTable(sender As Object, e As EventArgs) Handles ResultsViewButton.Click


        '========================================================================================

#Enable Warning BC42105 ' Funzione priva di valore restituita
#Enable Warning BC42105 ' Funzione priva di valore restituita


        ' Only levels 1 to 3 set anything here; any other LevelIndex leaves the labels as they
        ' were.
        Select Case AppUtilities.LevelIndex
            Case = 1
                _viewMode = 4 : AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354082941)
            Case = 2 : AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354080545)
                ' Everything after Then belongs to the single-line If, so both StateCounts slots
                ' are copied from StateCodes only when slot 1 is below 1, for example 0.
                If AppUtilities.StateCounts(1) < 1 Then AppUtilities.StateCounts(1) = AppUtilities.StateCodes(1) : AppUtilities.StateCounts(2) = AppUtilities.StateCodes(2)
                AppUtilities.StateNames(1) = NextButton2.Text : AppUtilities.StateNames(2) = PreviousButton.Text
                AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354080545)
            ' The current row's first cell goes into Labels(4); with no current row (an empty grid) it is empty.
            Case = 3 : AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354082927) : AppUtilities.Labels(4) = If(ResultsGrid.CurrentRow Is Nothing, String.Empty, Convert.ToString(ResultsGrid.CurrentRow.Cells(0).Value))
        End Select

        '=========================================================================================
        If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354062089) And AppUtilities.Labels(2) = String.Empty Then Exit Sub
        ' Only level 1 asks the user first; every other level that passes the check above opens
        ' the export form at once.
        If AppUtilities.LevelIndex = 1 Then

            Dim dialog As New SelectionDialog : dialog.Text = AppUtilities.Messages(1056)
            dialog.HeadingLabel.Text = AppUtilities.Messages(1010) + EnvironmentProbe.DecodeString(-354082912) : dialog.HeadingLabel.Visible = True
            dialog.SubheadingLabel.Text = EnvironmentProbe.DecodeString(-354082904) + UCase(AppUtilities.Messages(499)) + EnvironmentProbe.DecodeString(-354041185) + AppUtilities.Labels(4) + EnvironmentProbe.DecodeString(-354080709) + UCase(AppUtilities.Messages(1013)) : dialog.SubheadingLabel.Visible = True
            dialog.DetailLabel.Text = EnvironmentProbe.DecodeString(-354082904) + AppUtilities.Messages(1489) + EnvironmentProbe.DecodeString(-354052025) + UCase(AppUtilities.Messages(322)) : dialog.DetailLabel.Visible = True
            ' Strings.Left takes at most 15 characters, so a shorter Labels(4) is used whole.
            dialog.DismissButton.Text = Strings.Left(AppUtilities.Labels(4), 15)
            dialog.ApplyButton.Text = AppUtilities.Messages(1489) : dialog.ExtraButton.Text = AppUtilities.Messages(1255)
            dialog.DismissButton.Visible = True : dialog.ApplyButton.Visible = True : dialog.ExtraButton.Visible = True
            dialog.HelpIcon.Visible = False : dialog.MarkerBox.Visible = False
            ' The choice is read back from AppUtilities.LastErrorCode after the modal dialog
            ' returns, not from its DialogResult.
            dialog.ShowDialog(Me) : dialog.Dispose()
            AppUtilities.TimeSourceName = EnvironmentProbe.DecodeString(-354082895)
            ' 3 closes the main form, 1 exports, and any other code reloads the summary grid.
            If AppUtilities.LastErrorCode = 3 Then
                My.Forms.MainForm.Close()
            ElseIf AppUtilities.LastErrorCode = 1 Then
                ' IsTrialMode stays False only while ExportForm is open modally; there is no
                ' Try/Finally, so an exception inside it skips the restore.
                AppUtilities.IsTrialMode = False
                Dim exportForm As New ExportForm : exportForm.ShowDialog() : exportForm.Dispose()
                AppUtilities.IsTrialMode = True
                ' Overwrites LastErrorCode with 1111, so the value 1 from the dialog is no longer
                ' there afterwards.
                AppUtilities.EndIndex = 9 : AppUtilities.Labels(12) = String.Empty : AppUtilities.LastErrorCode = 1111
            Else
                LoadSummaryGrid()
            End If

        Else
            ' Same export and reset sequence as the level-1 export choice.
            AppUtilities.IsTrialMode = False
            Dim exportForm2 As New ExportForm : exportForm2.ShowDialog() : exportForm2.Dispose()
            AppUtilities.IsTrialMode = True
            AppUtilities.EndIndex = 9 : AppUtilities.Labels(12) = String.Empty : AppUtilities.LastErrorCode = 1111
        End If

    End Sub

    ''' <summary>
    ''' Closes only this form, unlike the level-1 dialog path, which can close the main form.
    ''' </summary>
    Private Sub LoadResultsView(sender As Object, e As EventArgs) Handles CloseButton.Click
        Close()
    End Sub

End Class
