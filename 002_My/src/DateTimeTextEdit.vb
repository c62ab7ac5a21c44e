''' <summary>
''' Asks what to do with the selected grouping. The caller reads LastErrorCode after the dialog:
''' 1 rebuilds it, 2 removes it, 3 cancels.
''' </summary>
Friend Class DateTimeTextEdit

    Private Sub DateEditBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateEditBox1.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub DateEditBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateEditBox3.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub DateEditBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateEditBox5.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
