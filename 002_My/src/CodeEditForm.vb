''' <summary>
''' Asks what to do with the coding. The caller reads LastErrorCode after the dialog: 1 prepares
''' the data, 2 opens the selected item for insertion, 3 closes (the caller asks first).
''' </summary>
Friend Class CodeEditForm

    Private Sub INTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INTE.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub NOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NOTE.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub CONDITION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CONDITION.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
