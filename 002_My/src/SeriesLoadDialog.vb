''' <summary>
''' Asks how to load the selected series. The caller reads LastErrorCode after the dialog: 1 loads
''' them all, 3 cancels, any other code filters the checked columns.
''' </summary>
Friend Class SeriesLoadDialog

    Private Sub rbt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt1.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub rbt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt2.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub rbt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt3.Click
        AppUtilities.LastErrorCode = 4
        Me.Close()
    End Sub

    Private Sub rbt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt4.Click
        AppUtilities.LastErrorCode = 5
        Me.Close()
    End Sub

    Private Sub rbt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt5.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
