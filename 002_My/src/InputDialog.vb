''' <summary>
''' Asks which way to go on. The caller reads LastErrorCode after the dialog: 1 opens the
''' options, 2 runs the main flow, 3 cancels.
''' </summary>
Friend Class InputDialog

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub Text3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text3.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub Text1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
