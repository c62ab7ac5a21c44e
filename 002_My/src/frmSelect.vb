''' <summary>
''' Asked before a report or table is built; the caller sets the title. The caller reads
''' LastErrorCode after the dialog: 3 cancels, 2 goes on.
''' </summary>
Friend Class frmSelect

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
