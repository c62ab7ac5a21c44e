''' <summary>
''' Chooser for the supplementary categories table. The caller reads LastErrorCode after the
''' dialog: 1 the first layout, 2 the second, 3 cancels.
''' </summary>
Friend Class TableOptionsForm

    Private Sub FirstOptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstOptionButton.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub SecondOptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondOptionButton.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub CancelOptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdOptionButton.Click, CancelOptionButton.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
