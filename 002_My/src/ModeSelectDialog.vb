' Lets the user pick a whole-number value and one of three outcomes, then reports both through
' shared AppUtilities fields rather than a return value. On load it runs ExecuteScalarInt to fill
' TotalBytes, shows that count, and sets ValuePicker's range and starting value from it.
' ConfirmButton, HelpButton and CancelButton each write LastErrorCode as 1, 2 or 3 and close the
' form; the first two also store the picked value in RetryCount. HelpButton has two Click
' handlers, so one click both shows help and runs the alternative path.
Partial Friend NotInheritable Class ModeSelectDialog
    Inherits System.Windows.Forms.Form

    Private Sub AllValidate(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label101MouseHover(sender As Object, e As EventArgs) Handles HiddenLabel.MouseHover

        ' The button caption changes only while LastErrorCode still holds 283 from earlier code;
        ' any other value leaves it as it is.
        If AppUtilities.LastErrorCode = 283 Then HelpButton.Text = "Language: " & AppUtilities.Labels(11) & " "
    End Sub

    Private Sub Label101_KeyDown(sender As Object, e As KeyEventArgs)
        Dim KeyCode As Short = e.KeyCode
        ' Modifier flags sit above the low 16 bits of KeyData, so integer division by &H10000
        ' shifts them down; for example, Shift+Up gives 1.
        Dim shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.Up Then
            KeyCode = 0

            Return
        ElseIf KeyCode = Keys.Down Then
            KeyCode = 0

            Return

        End If

    End Sub
    Private Sub Identikit_repert(sender As Object, e As EventArgs) Handles Me.Load

        AppUtilities.CommandText = ""
        AppUtilities.TotalBytes = 0
        ' TotalBytes is zeroed before the call, so it reads 0 if the call leaves it unchanged.
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

        Dim NumberOfCases As Integer = CInt(AppUtilities.TotalBytes)
        L_unticked.Text = "A selection of " & Str(NumberOfCases) & " CO-OCCURRENCES IS BEING USED."
        NameLabel.Text = "The corpus is: " & UCase(AppUtilities.DomainName) & "."
        TitleLabel.Text = UCase(TitleLabel.Text)
        ' Case Is <= 500 also catches 0 and negative counts. For example, 1500 cases gives a range
        ' of 1–5 starting at 1, 2500 starts at 2, and 5000 gives 3–10 starting at 3.
        Select Case NumberOfCases
            Case Is <= 500
                ValuePicker.Maximum = 3
                ValuePicker.Minimum = 1
                ValuePicker.Value = 1
                ValuePicker.Increment = 1
            Case 501 To 2000
                ValuePicker.Maximum = 5
                ValuePicker.Minimum = 1
                ValuePicker.Value = 1
                ValuePicker.Increment = 1
            Case 2001 To 3000
                ValuePicker.Maximum = 5
                ValuePicker.Minimum = 1
                ValuePicker.Value = 2
                ValuePicker.Increment = 1
            Case Else
                ValuePicker.Maximum = 10
                ValuePicker.Minimum = 3
                ValuePicker.Value = 3
                ValuePicker.Increment = 1
        End Select
        AppUtilities.ApplyTheme(Me)
    End Sub
    Private Sub HelpbuttonClick(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppUtilities.ShowHelpTopic(AppUtilities.TimeSourceName, Me)
    End Sub

    Private Sub OKbuttonClick(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        ' The caller must read RetryCount and LastErrorCode after Close, because the form returns
        ' nothing itself.
        AppUtilities.RetryCount = CInt(ValuePicker.Value)
        AppUtilities.LastErrorCode = 1

        Close()
    End Sub

    ''' <summary>
    ''' HelpButton's click also starts the alternative mode, after HelpbuttonClick has shown the help.
    ''' </summary>
    Private Sub AlternativeButtonClick(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppUtilities.CommandText = ""
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        ' When the count is 1, the dialog stays open and neither RetryCount nor LastErrorCode is
        ' written.
        If AppUtilities.TotalBytes = 1 Then
            MsgBox("Identikit have not been performed on tagged text" + Chr(13) + "Tagged text cannot be used.", MsgBoxStyle.OkOnly)
            Return
        End If
        AppUtilities.RetryCount = CInt(ValuePicker.Value)
        AppUtilities.LastErrorCode = 2

        Close()
    End Sub

    Private Sub CancelButtonClick(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Cancel leaves RetryCount at whatever value it held before.
        AppUtilities.LastErrorCode = 3

        Close()
    End Sub
End Class
