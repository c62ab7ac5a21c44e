Friend NotInheritable Class Form_Prologue

    Private Sub Form_Prologue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on every opening so that FormClosing can tell a close without a choice from
        ' Continue.
        AppUtilities.LastErrorCode = 0
    End Sub

    ''' <summary>
    ''' The caller reads LastErrorCode after the dialog: 1 for the first option, 2 for the second.
    ''' With neither option checked the dialog stays open.
    ''' </summary>
    Private Sub Button_Continue_NO_ShowPrologue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Continue_NO_ShowPrologue.Click
        If RadioButton_OpenForm.Checked Then
            AppUtilities.LastErrorCode = 1
        ElseIf RadioButton_OpenGraph.Checked Then
            AppUtilities.LastErrorCode = 2
        Else
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub Form_Prologue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close without Continue, including the title-bar button, reports 3, which ends the
        ' caller's run. A choice has already set 1 or 2.
        If AppUtilities.LastErrorCode < 1 Then AppUtilities.LastErrorCode = 3
    End Sub

End Class
