''' <summary>
''' Asks what to do with the results. The caller reads LastErrorCode after the dialog: 1 writes
''' them to a file, 2 shows the table, 3 cancels.
''' </summary>
Friend Class frmimp

    Private Sub TextBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub TextBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub TextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
