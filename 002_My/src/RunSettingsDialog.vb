Friend NotInheritable Class RunSettingsDialog

    Private Sub RunSettingsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on every opening so that FormClosing can tell a close without OK.
        AppUtilities.LastErrorCode = 0
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub RunSettingsDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close without OK reports 3, which abandons the caller's run.
        If AppUtilities.LastErrorCode < 1 Then AppUtilities.LastErrorCode = 3
    End Sub

End Class
