Friend NotInheritable Class StudyOptionsForm

    Private _confirmed As Boolean

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        AppUtilities.ConnectFailureCode = 0
        _confirmed = True
        Me.Close()
    End Sub

    Private Sub StudyOptionsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close without OK, including the title-bar button, reports 3, which stops the
        ' caller. The flag is cleared so that the next opening starts unconfirmed.
        If Not _confirmed Then AppUtilities.ConnectFailureCode = 3
        _confirmed = False
    End Sub

End Class
