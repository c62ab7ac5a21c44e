Friend NotInheritable Class ExportOptionsForm

    Private Sub ExportOptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on every opening so that FormClosing can tell a close without a choice from OK.
        AppUtilities.LastErrorCode = 0
    End Sub

    ''' <summary>
    ''' RetryCount carries the position of the checked format, 1 to 4, which the caller turns into
    ''' the file format. With no format checked the dialog stays open.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If FormatOption1.Checked Then
            AppUtilities.RetryCount = 1
        ElseIf FormatOption2.Checked Then
            AppUtilities.RetryCount = 2
        ElseIf FormatOption3.Checked Then
            AppUtilities.RetryCount = 3
        ElseIf FormatOption4.Checked Then
            AppUtilities.RetryCount = 4
        Else
            Exit Sub
        End If
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub ExportOptionsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close without OK, including the title-bar button, reports 3, which ends the export.
        If AppUtilities.LastErrorCode < 1 Then AppUtilities.LastErrorCode = 3
    End Sub

    Friend Function GetOptionsPanel() As Panel
        Return OptionsPanel
    End Function

    Friend Function GetCaptionLabel() As Label
        Return CaptionLabel
    End Function

    Friend Function GetTitleLabel() As Label
        Return TitleLabel
    End Function

End Class
