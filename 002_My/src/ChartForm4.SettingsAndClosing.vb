' Handles the settings action, two combo-box changes and form closing, sharing state through
' AppUtilities fields and text from EnvironmentProbe.GetText. The settings handler runs only in
' trial mode with a non-empty ThresholdBox. It may call CheckSelectionChanged, then writes
' StateCounts slots 15–17 and Labels(12) before showing ExportForm modally. Closing resets shared
' flags and restores MainForm.
Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    Public WithEvents ItemPanel As Nevron.UI.WinForm.Controls.NGalleryPanel
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents ApplyButton As System.Windows.Forms.Button

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            ' ORs in the Win32 extended style 0x02000000 (WS_EX_COMPOSITED) and keeps the base
            ' class's existing style bits.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub OnSettingsClick(sender As Object, e As EventArgs)
        Dim state As Short
        If AppUtilities.IsTrialMode Then
            If ThresholdBox.Text = String.Empty Then
                Exit Sub
            End If
            state = 0
            ' state becomes 1 only when the looked-up table exists, and that skips
            ' CheckSelectionChanged in both branches below.
            If AppUtilities.TableExists(EnvironmentProbe.GetText(-354028110)) Then
                state = 1
            End If
            If AppUtilities.IsReadOnly Then
                AppUtilities.ApplicationTitle = AppUtilities.ReportTitle
                If Not (state = 1) Then
                    CheckSelectionChanged()
                End If
            Else
                If Not (state = 1) And Not PrimaryPanel.Visible Then
                    CheckSelectionChanged()
                End If
            End If
            AppUtilities.StateCounts(17) = _baseLimit
            If ModeBox.Text = EnvironmentProbe.GetText(-354041689) Then
                AppUtilities.StateCounts(15) = 2
            Else
                AppUtilities.StateCounts(15) = 1
            End If
            ' Val reads the leading number and CInt rounds it, so "12abc" gives 12 and "2.5" gives
            ' 2 (banker's rounding).
            AppUtilities.StateCounts(16) = CInt(Val(ThresholdBox.Text))
            AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354041685)
            ' ExportForm is shown modally, so Labels(12) stays set only while the dialog is open
            ' and is cleared after it returns.
            My.Forms.ExportForm.ShowDialog()
            AppUtilities.EndIndex = 3
            AppUtilities.Labels(12) = String.Empty
        End If
    End Sub

    Private Sub RefreshSelection(sender As Object, e As EventArgs) Handles Combo_Top_Lista.SelectedIndexChanged
        If AppUtilities.IsTrialMode Then
            ' Compute reruns only while either result panel is showing. RefreshVisibility below
            ' does the same for the other combo.
            If PrimaryPanel.Visible Or SecondaryPanel.Visible Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354041672))
                OnComputeClick(ComputeButton, New EventArgs())
            End If
        End If
    End Sub

    Private Sub RefreshVisibility(sender As Object, e As EventArgs) Handles Combo_Uce_Context.SelectedIndexChanged
        If AppUtilities.IsTrialMode Then
            If PrimaryPanel.Visible Or SecondaryPanel.Visible Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354041672))
                OnComputeClick(ComputeButton, New EventArgs())
            End If
        End If
    End Sub

    Private Sub OnFormClosedRestore(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppUtilities.IsExpanded = False
        AppUtilities.IsTimedOut = False
        AppUtilities.TopMargin = 0
        ' The form is disposed before MainForm is shown again maximized, and IsTrialMode is set
        ' back to True last.
        MyBase.Dispose()
        My.Forms.MainForm.Visible = True
        My.Forms.MainForm.ShowInTaskbar = True
        My.Forms.MainForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AppUtilities.IsTrialMode = True
    End Sub
End Class
