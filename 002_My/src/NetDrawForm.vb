''' <summary>
''' The network map's next-step window. As a dialog it hands the choice back in LastErrorCode:
''' 1 builds, 2 rebuilds the data tables, 3 leaves (the caller then asks before deleting). The
''' caller also shows it without modality, with the choices hidden, while the tables are built.
''' </summary>
Friend Class NetDrawForm

    Private Sub LexicalMaskOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LexicalMaskOption.Click
        AppUtilities.LastErrorCode = 1
        Me.Close()
    End Sub

    Private Sub DatabaseFiltersOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseFiltersOption.Click
        AppUtilities.LastErrorCode = 2
        Me.Close()
    End Sub

    Private Sub GoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoButton.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
