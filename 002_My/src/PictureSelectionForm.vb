''' <summary>
''' Shows three clickable pictures and a button, choosing their images and captions on load from
''' shared AppUtilities state, then records the user's choice back into that state before closing.
''' Load picks an image set by LastErrorCode, Labels(14), SortColumn and Labels(52), and a title by
''' FileTypeCode. Each picture click writes its own tag into Labels(14), sets ExitCode to 0 and sets
''' two shared flags, while the button sets ExitCode to 3. Callers read these shared values after
''' the form closes.
''' </summary>
Friend Class PictureSelectionForm
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    Private Sub PictureSelectionForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Learning models (WH)"

        Me.Location = New Point(200, Me.Height - 200)


        ' LastErrorCode 1779 overrides everything else and selects the English title with its own
        ' image set; otherwise Labels(14) decides between the "G_Tree" sets and a default set.
        If AppUtilities.LastErrorCode <> 1779 Then
            If AppUtilities.Labels(14) = "G_Tree" Then
                Me.Text = "Mappe di apprendimento"
                ' A SortColumn other than 1, 2 or 3 changes no image, so the pictures keep
                ' whatever the designer assigned.
                If AppUtilities.SortColumn = 1 Then
                    Me.LeftPicture.Image = Resources2.ResourceBitmap08
                    Me.PictureBox2.Image = Resources2.ResourceBitmap15
                    Me.RightPicture.Image = Resources2.ResourceBitmap70
                ElseIf AppUtilities.SortColumn = 2 Then
                    Me.LeftPicture.Image = Resources2.ResourceBitmap08
                    Me.PictureBox2.Image = Resources2.ResourceBitmap63
                    Me.RightPicture.Image = Resources2.ResourceBitmap70
                ElseIf AppUtilities.SortColumn = 3 Then
                    Me.LeftPicture.Image = Resources2.ResourceBitmap08
                    Me.PictureBox2.Image = Resources2.ResourceBitmap77
                    Me.RightPicture.Image = Resources2.ResourceBitmap70

                    ' Both checks run only for SortColumn 3, after its base images, so a
                    ' Labels(52) of "ADA" replaces the middle picture even when code 927 has
                    ' already changed the title and right picture.
                    If AppUtilities.LastErrorCode = 927 Then
                        Me.Text = "Reti semantico lessicali (Italiano)"
                        Me.RightPicture.Image = Resources2.ResourceBitmap59
                    End If
                    If AppUtilities.Labels(52) = "ADA" Then
                        Me.PictureBox2.Image = Resources2.ResourceBitmap73
                    End If
                End If
            Else
                Me.LeftPicture.Image = Resources2.ResourceBitmap43
                Me.PictureBox2.Image = Resources2.ResourceBitmap57
                Me.RightPicture.Image = Resources2.ResourceBitmap38


            End If
        Else
            Me.Text = "Select the learning model"
            Me.LeftPicture.Image = Resources2.ResourceBitmap49
            Me.PictureBox2.Image = Resources2.ResourceBitmap45
            Me.RightPicture.Image = Resources2.ResourceBitmap65

        End If

        Me.LeftPicture.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        Me.RightPicture.SizeMode = PictureBoxSizeMode.StretchImage

        Me.LeftPicture.Refresh()
        Me.PictureBox2.Refresh()
        Me.RightPicture.Refresh()

        Me.ActionButton.Text = UCase(AppUtilities.Messages(254))

        ' Any FileTypeCode outside 1 to 4 leaves the title label's text unchanged.
        Select Case AppUtilities.FileTypeCode
            Case 1 : Me.TitleLabel.Text = "Select the learning model"
            Case 2 : Me.TitleLabel.Text = "Select the co-word analysis type"
            Case 3 : Me.TitleLabel.Text = UCase("select the co-word analysis type")
            Case 4 : Me.TitleLabel.Text = UCase("Modello Network")
        End Select

        Me.StartPosition = FormStartPosition.Manual
        ' Centres the form horizontally and puts its bottom edge on the bottom of the working
        ' area; a 1920x1040 area and a 600x400 form give (660, 640).
        Dim x As Integer = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
        Dim y As Integer = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        Me.Location = New Point(x, y)

        Call AppUtilities.ApplyTheme(Me)

    End Sub 'Form load

    Private Sub ActionButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ActionButton.Click
        ' ExitCode 3 tells the caller the button was used rather than a picture, and Labels(14)
        ' keeps the value it had on load.
        AppUtilities.ExitCode = 3
        Me.Close()

    End Sub
    ''' <summary>
    ''' The left picture is the only choice that clears IsRefreshing, and the right picture alone
    ''' sets IsHighlighted.
    ''' </summary>
    Private Sub LeftPicture_Click(sender As Object, e As EventArgs) Handles LeftPicture.Click
        AppUtilities.IsRefreshing = False
        AppUtilities.Labels(14) = "#01#"
        AppUtilities.ExitCode = 0
        AppUtilities.IsHighlighted = False
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        AppUtilities.Labels(14) = "#07#"
        AppUtilities.ExitCode = 0
        AppUtilities.IsRefreshing = True
        AppUtilities.IsHighlighted = False
        Me.Close()
    End Sub

    Private Sub RightPicture_Click(sender As Object, e As EventArgs) Handles RightPicture.Click
        AppUtilities.Labels(14) = "#08#"
        AppUtilities.ExitCode = 0
        AppUtilities.IsRefreshing = True
        AppUtilities.IsHighlighted = True
        Me.Close()
    End Sub

End Class
