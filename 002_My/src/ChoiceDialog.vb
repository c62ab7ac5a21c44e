''' <summary>
''' A dialog that shows two clickable pictures and an exit button, with its images picked from
''' AppUtilities.LastErrorCode and its title from AppUtilities.FileTypeCode. Each click records the
''' outcome in shared AppUtilities fields and then closes the form. Exit sets LastErrorCode to 3.
''' Either picture resets LastErrorCode to 0, with the left picture clearing IsRefreshing and the
''' right picture setting it.
''' </summary>
Friend NotInheritable Class ChoiceDialog

    Private Sub ChoiceDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' LastErrorCode is read here to pick the image pair and is overwritten by whichever click
        ' closes the dialog.
        If AppUtilities.LastErrorCode = 1171 Then
            LeftPicture.Image = Resources2.ResourceBitmap07()
            RightPicture.Image = Resources2.ResourceBitmap48()
        ElseIf AppUtilities.LastErrorCode = 1779 Then
            LeftPicture.Image = Resources2.ResourceBitmap49()
            RightPicture.Image = Resources2.ResourceBitmap45()

        ElseIf AppUtilities.LastErrorCode = 1172 Then
            LeftPicture.Image = Resources2.ResourceBitmap07()
            RightPicture.Image = Resources2.ResourceBitmap77()
        ElseIf AppUtilities.LastErrorCode = 5324 Then
            LeftPicture.Image = Resources2.ResourceBitmap07()
            RightPicture.Image = Resources2.ResourceBitmap70()
        ElseIf AppUtilities.LastErrorCode = 5325 Then
            LeftPicture.Image = Resources2.ResourceBitmap07()
            RightPicture.Image = Resources2.ResourceBitmap73()

        Else
            ' Any code not matched above, including 0, falls through to this default pair.
            LeftPicture.Image = Resources2.ResourceBitmap43()
            RightPicture.Image = Resources2.ResourceBitmap57()
        End If
        LeftPicture.SizeMode = PictureBoxSizeMode.StretchImage
        RightPicture.SizeMode = PictureBoxSizeMode.StretchImage
        LeftPicture.Refresh()
        RightPicture.Refresh()

        ExitButton.Text = UCase(AppUtilities.Messages(254))

        ' A FileTypeCode outside 1 to 4 leaves TitleLabel's designer text unchanged.
        Select Case AppUtilities.FileTypeCode
            Case 1 : TitleLabel.Text = "CONTINUA IN ENGLISH"
            Case 2 : TitleLabel.Text = "CONTINUE IN FRENCH"
            Case 3 : TitleLabel.Text = UCase("Going to continue in Italian")
            Case 4 : TitleLabel.Text = UCase("Going To continue In German")
        End Select

        StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Dim vble, hle As Integer
        ' The x position centres the form horizontally, but the y position below uses the full
        ' height difference, so the form sits flush with the bottom of the working area. For
        ' example, a working area 1040 high and a form 300 high give y = 740.
        vble = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
        hle = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        Location = New Point(vble, hle)
        AppUtilities.ApplyTheme(Me)
    End Sub

    Private Sub ExitButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitButton.Click
        AppUtilities.LastErrorCode = 3
        Close()
    End Sub

    Private Sub LeftPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LeftPicture.Click
        AppUtilities.IsRefreshing = False : AppUtilities.LastErrorCode = 0
        Close()
    End Sub
    Private Sub RightPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RightPicture.Click
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsRefreshing = True
        Close()
    End Sub

End Class
