Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays the window out again after a resize, after the search box in the tool strip is
    ''' expanded or collapsed, and after the gallery is shown or hidden (_autoUpdate, switched by
    ''' ToggleIconState). The panels start 10 pixels below the tool strip, the chart panel reaches
    ''' down to the path line above the header panel, and the four charts and the text view take
    ''' the size of the chart panel, so they occupy the same area. When the gallery is hidden the
    ''' chart panel also takes its place.
    ''' </summary>
    Private Sub OnFormResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        Dim panelTop As Integer = MainToolStrip.Top + MainToolStrip.Height + 10
        BodyPanel.Top = panelTop : Panel1.Top = panelTop : ContentPanel.Top = panelTop

        ' Below 120 pixels the chart panel keeps its previous height.
        If HeaderPanel.Top - panelTop - TextBox1.Height - 12 > 120 Then
            Panel1.Height = HeaderPanel.Top - panelTop - TextBox1.Height - 12
            ContentPanel.Height = Panel1.Height
        End If
        ' The path line sits 6 pixels below the chart panel.
        TextBox1.Left = Panel1.Left : TextBox1.Top = Panel1.Top + Panel1.Height + 6

        If _autoUpdate = True Then
            Panel1.Width = ContentPanel.Left - Panel1.Left - 8
            ContentPanel.Visible = True
            PreviewPicture.Image = Resources2.ResourceBitmap24()
        Else
            Panel1.Width = ContentPanel.Left + ContentPanel.Width - Panel1.Left
            ContentPanel.Visible = False
            PreviewPicture.Image = Resources2.ResourceBitmap14()
        End If

        Dim chartSize As New System.Drawing.Size(Panel1.ClientSize.Width - 16, Panel1.ClientSize.Height - 12)
        GraphSheet.Size = chartSize : GraphControl.Size = chartSize : ChartControl.Size = chartSize : PepcoControl.Size = chartSize
        RichTextBox1.Size = New System.Drawing.Size(Panel1.ClientSize.Width - 2, Panel1.ClientSize.Height - 2)
    End Sub

    ''' <summary>
    ''' ComboBox4 holds two entries: Messages(1495) unlocks and the other entry locks
    ''' (AppUtilities.IsLocked), which decides how RenderChart, LoadChartData, BuildChart and the
    ''' bubble chart read their tables. The chosen command is then run again, so the chart follows
    ''' the new setting.
    ''' </summary>
    Private Sub ComboBox4Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub
        If GetComboBox4().Text = AppUtilities.Messages(1495) Then AppUtilities.IsLocked = False Else AppUtilities.IsLocked = True
        OnCommandClicked(GetCommandComboBox(), New System.EventArgs())
    End Sub

    ''' <summary>
    ''' First choice of the selection dialog opened from the map menu (its first option shows
    ''' Messages(672)): the command list is set to that view and the command runs, as gallery item
    ''' 12 does.
    ''' </summary>
    Private Sub ApplyFirstSelection()
        SelectionCombo.Text = AppUtilities.Messages(672)
        OnCommandClicked(SelectionCombo, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Second choice of the selection dialog (Messages(266)): the command list goes back to that
    ''' view and the command runs.
    ''' </summary>
    Private Sub ApplySecondSelection()
        SelectionCombo.Text = AppUtilities.Messages(266)
        OnCommandClicked(SelectionCombo, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Repaints the chart panel and the chart or grid it shows.
    ''' </summary>
    Private Sub UpdatePanel()
        Panel1.Refresh()
    End Sub

    ''' <summary>
    ''' The gallery whose first item OnTabClicked selects.
    ''' </summary>
    Private Function PrepareTabPage7() As Nevron.UI.WinForm.Controls.NGalleryPanel
        Return GalleryPanel
    End Function

End Class
