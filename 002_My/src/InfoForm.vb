''' <summary>
''' Dialog that, on load, copies the main window's icon, fills its title, labels and button captions
''' from AppUtilities.Messages by index, then applies the application theme. Each of its four link
''' buttons calls AppUtilities.ShowHelpTopic with the same arguments, and the close button closes
''' it.
''' </summary>
Friend NotInheritable Class InfoForm

    Private userState As Object

    Private Sub TopLinkButton_Click(sender As Object, e As EventArgs) Handles TopLinkButton.Click
        ' The second, third and fourth link handlers make this identical call, so all four links
        ' give ShowHelpTopic the same topic argument and this form.
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub FourthLinkButton_Click(sender As Object, e As EventArgs) Handles FourthLinkButton.Click
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    Private Sub ThirdLinkButton_Click(sender As Object, e As EventArgs) Handles ThirdLinkButton.Click
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    Private Sub SecondLinkButton_Click(sender As Object, e As EventArgs) Handles SecondLinkButton.Click
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    Private Sub InfoForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' My.Forms creates the default MainWindow instance if none exists yet.
        Me.Icon = My.Forms.MainWindow.Icon

        ' Every caption is looked up by a fixed message index, so changing the text means editing
        ' the message table, not this form.
        Me.FourthLinkButton.Text = AppUtilities.Messages(1139)
        Me.Text = AppUtilities.Messages(230)
        Me.CloseButton.Text = AppUtilities.Messages(254)
        Me.SecondLinkButton.Text = AppUtilities.Messages(458)
        Me.ThirdLinkButton.Text = AppUtilities.Messages(560)
        Me.TitleLabel.Text = AppUtilities.Messages(579)
        Me.TopLinkButton.Text = AppUtilities.Messages(580)
        Me.FooterLabel.Text = AppUtilities.Messages(769)

        ' ApplyTheme runs last, after the icon and all captions have been assigned.
        AppUtilities.ApplyTheme(Me)

    End Sub

End Class
