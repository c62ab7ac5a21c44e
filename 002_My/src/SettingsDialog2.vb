''' <summary>
''' Dialog that shows four counts from AppUtilities and lets the user edit the shared settings
''' StartValue, EndValue, StepSize and IterationCount, with one of two layouts chosen by
''' AppUtilities.IsStopped. Load fills the labels with text from EnvironmentProbe.GetString, sets
''' each spinner's range and then loads its value from AppUtilities. OK copies the spinner values
''' back and sets LastErrorCode to 2; Cancel sets it to 3 and writes nothing back. Both buttons
''' close and dispose the form, so the caller reads the outcome from AppUtilities after the dialog
''' ends.
''' </summary>
Friend NotInheritable Class SettingsDialog2
    Private Sub SettingsDialog2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If AppUtilities.IsStopped = False Then
            Text = UCase(EnvironmentProbe.GetString(-353584450))
            ' Each info label is built as prefix, Str(count), suffix; Str puts a leading space
            ' before non-negative numbers, so a count of 42 appears as " 42".
            FirstInfoLabel.Text = EnvironmentProbe.GetString(-354184715) & Str(AppUtilities.LineCount) & EnvironmentProbe.GetString(-353584632)
            SecondInfoLabel.Text = EnvironmentProbe.GetString(-354184715) & Str(AppUtilities.CharCount) & EnvironmentProbe.GetString(-353584601)
            ' A LastErrorCode of 3174 picks a different suffix for the word-count label.
            If AppUtilities.LastErrorCode = 3174 Then
                ThirdInfoLabel.Text = EnvironmentProbe.GetString(-354184715) & Str(AppUtilities.WordCount) & EnvironmentProbe.GetString(-353583674)
                ' Clearing the code here means the alternate suffix appears only on this one load.
                AppUtilities.LastErrorCode = 0
            Else
                ThirdInfoLabel.Text = EnvironmentProbe.GetString(-354184715) & Str(AppUtilities.WordCount) & EnvironmentProbe.GetString(-353583641)
            End If
            FourthInfoLabel.Text = EnvironmentProbe.GetString(-354184715) & Str(AppUtilities.PixelCount) & EnvironmentProbe.GetString(-353583739)
            WarningLabel.Text = UCase(EnvironmentProbe.GetString(-353583714))
            StatusLabel.Text = UCase(EnvironmentProbe.GetString(-353583747))
            ' The range is set before Value because a NumericUpDown throws when Value falls
            ' outside Minimum and Maximum, so StartValue must already lie within 0.01 to 0.2.
            FirstNumeric.Maximum = 0.2D
            FirstNumeric.Minimum = 0.01D
            FirstNumeric.Increment = 0.01D
            FirstNumeric.Value = AppUtilities.StartValue
            ' Two decimal places let the 0.01 steps show; with none, every value would display
            ' rounded.
            FirstNumeric.DecimalPlaces = 2
            SecondNumeric.Maximum = 2
            SecondNumeric.Minimum = 0.01D
            SecondNumeric.Increment = 0.01D
            SecondNumeric.Value = AppUtilities.EndValue
            SecondNumeric.DecimalPlaces = 2
            ' 100 to 1000 in steps of 50 gives nineteen choices for StepSize.
            ThirdNumeric.Maximum = 1000
            ThirdNumeric.Minimum = 100
            ThirdNumeric.Increment = 50
            ThirdNumeric.Value = AppUtilities.StepSize
            FourthNumeric.Maximum = 50
            FourthNumeric.Minimum = 3
            FourthNumeric.Increment = 1
            FourthNumeric.Value = AppUtilities.IterationCount
        Else
            ' The second layout replaces the text, hides the fourth spinner and places the three
            ' remaining spinners on one row.
            Text = UCase(EnvironmentProbe.GetString(-353583936))
            FirstInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353583999))
            StatusLabel.Visible = False
            ThirdInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353584040))
            FourthInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353584104))
            WarningLabel.Text = UCase(EnvironmentProbe.GetString(-353583152))
            StatusLabel.Text = UCase(EnvironmentProbe.GetString(-353583188))
            FirstInfoLabel.AutoSize = True
            SecondInfoLabel.AutoSize = True
            ThirdInfoLabel.AutoSize = True
            FourthInfoLabel.AutoSize = True
            SecondInfoLabel.Left = FirstInfoLabel.Left
            FourthInfoLabel.Left = ThirdInfoLabel.Left
            ' Stacks the second label 13 pixels under the first, and likewise the fourth under the
            ' third.
            SecondInfoLabel.Top = FirstInfoLabel.Top + 13
            FourthInfoLabel.Top = ThirdInfoLabel.Top + 13
            ' The ranges differ from the first layout, so the stored values must fit whichever
            ' layout is shown.
            FirstNumeric.Maximum = 50
            FirstNumeric.Minimum = 10
            FirstNumeric.Increment = 10
            FirstNumeric.Value = AppUtilities.StartValue
            SecondNumeric.Maximum = 100
            SecondNumeric.Minimum = 10
            SecondNumeric.Increment = 10
            SecondNumeric.Value = AppUtilities.EndValue
            ThirdNumeric.Maximum = 2000
            ThirdNumeric.Minimum = 500
            ThirdNumeric.Increment = 500
            ThirdNumeric.Value = AppUtilities.StepSize
            FirstNumericLabel.Text = EnvironmentProbe.GetString(-353583251)
            SecondNumericLabel.Text = EnvironmentProbe.GetString(-353583234)
            ThirdNumericLabel.Text = EnvironmentProbe.GetString(-353583350)
            ' Moves the first label 10 pixels down, then lines the other labels up with it and
            ' puts each spinner 5 pixels higher.
            FirstNumericLabel.Top = FirstNumericLabel.Top + 10
            SecondNumericLabel.Top = FirstNumericLabel.Top
            ThirdNumericLabel.Top = FirstNumericLabel.Top
            FirstNumeric.Top = FirstNumericLabel.Top - 5
            SecondNumeric.Top = FirstNumericLabel.Top - 5
            ThirdNumeric.Top = FirstNumericLabel.Top - 5
            ' AutoSize must be on before the widths are read below, so the gaps follow each
            ' label's text.
            FirstNumericLabel.AutoSize = True
            SecondNumericLabel.AutoSize = True
            ThirdNumericLabel.AutoSize = True
            FourthNumericLabel.Visible = False
            FourthNumeric.Visible = False
            FirstNumericLabel.Left = FourthNumericLabel.Left
            ' Lays the row out left to right: with a label at Left 12 and Width 40, the spinner
            ' starts at 62, and with a spinner Width of 60 the next label starts at 142.
            FirstNumeric.Left = FirstNumericLabel.Left + FirstNumericLabel.Width + 10
            SecondNumericLabel.Left = FirstNumeric.Left + FirstNumeric.Width + 20
            SecondNumeric.Left = SecondNumericLabel.Left + SecondNumericLabel.Width + 10
            ThirdNumericLabel.Left = SecondNumeric.Left + SecondNumeric.Width + 20
            ThirdNumeric.Left = ThirdNumericLabel.Left + ThirdNumericLabel.Width + 10
            ' IsCollapsed takes precedence over the table check; each of the three branches sets
            ' the second label's text and shows StatusLabel.
            If AppUtilities.IsCollapsed = True Then
                SecondInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353583333))
                StatusLabel.Visible = True
            ElseIf AppUtilities.TableExists(EnvironmentProbe.GetString(-354068052)) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353583395)
                ' TotalBytes is cleared before the query so no earlier figure carries into the
                ' label.
                AppUtilities.TotalBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                SecondInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353583483) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.GetString(-353583466))
                StatusLabel.Visible = True
                ' Cleared again after display, so the count does not stay in the shared state.
                AppUtilities.TotalBytes = 0
            Else
                SecondInfoLabel.Text = UCase(EnvironmentProbe.GetString(-353583523))
                StatusLabel.Visible = True
                AppUtilities.TotalBytes = 0
            End If
        End If
        ' Theming runs last, in both layouts, after all text and positions are set.
        AppUtilities.ApplyTheme(Me)
    End Sub

    Private Sub CancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        ' A code of 3 tells the caller the dialog was cancelled, and the settings stay as they
        ' were.
        AppUtilities.LastErrorCode = 3
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        AppUtilities.StartValue = FirstNumeric.Value
        AppUtilities.EndValue = SecondNumeric.Value
        AppUtilities.StepSize = ThirdNumeric.Value
        ' In the second layout FourthNumeric is never loaded, so IterationCount keeps its earlier
        ' value there.
        If AppUtilities.IsStopped = False Then
            AppUtilities.IterationCount = FourthNumeric.Value
        End If
        ' A code of 2 tells the caller the values were accepted.
        AppUtilities.LastErrorCode = 2
        Me.Close()
        Me.Dispose()
    End Sub
End Class
